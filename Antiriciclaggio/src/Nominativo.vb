' Declares the fields of a Windows Forms form: Infragistics labels and combo, text and date
' editors, along with standard radio buttons and a group box. After the controls come public
' values that other code can read or set, and private state that only this class can reach.
Imports Infragistics.Win.UltraWinGrid
Imports ChilkatDotNet2
Imports System.Drawing.Printing
Imports CometaManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    Public Chiusa As Boolean
    ''' <summary>
    ''' Container the Windows Forms designer uses to track components that the form owns.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods in this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GBResidenzaDomicilio As System.Windows.Forms.GroupBox
    Friend WithEvents TipoIndirizzoD As System.Windows.Forms.RadioButton
    Friend WithEvents TipoIndirizzoR As System.Windows.Forms.RadioButton
    Friend WithEvents lblLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Stato As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents PartitaIva As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelProvincia As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Provincia As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblLabelComune As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Comune As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Indirizzo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Natoil As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Public fields with no checks on assignment; the Long values start at 0 and the Boolean at
    ''' False until set.
    ''' </summary>
    Public IDNominativo As Long
    Public Progressivo As Long
    Public NominativoProvvisorio As Boolean

    ''' <summary>
    ''' Private state: the Date keeps its default value and the String stays Nothing until assigned.
    ''' </summary>
    Private StampatoPrivacy As Boolean
    Private DataStampatoPrivacy As Date
    Private StatoDelNominativo As String

    ''' <summary>
    ''' Holds the form's DataEditMode, starting at that type's default value.
    ''' </summary>
    Private mEditMode As DataEditMode

End Class
