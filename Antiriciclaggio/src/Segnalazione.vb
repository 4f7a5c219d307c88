' Partial form class that declares the controls and data holders for the Segnalazione window and
' handles its disposal. The constructor only runs InitializeComponent, which builds the controls.
' Dispose frees the designer container and raises the public Chiusa flag before handing off to the
' base Form. Other code that keeps a reference to the form can read that flag. The
' DataSet/DataView pairs and the edit-mode field are shared by the class's other members.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose (disposing True), not on the
        ' finalizer path, and only if the designer created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Set on every Dispose call, whichever path triggered it, and before base disposal. A
        ' holder of the reference can then tell the form is gone instead of reusing it.
        Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public and False until Dispose runs.
    ''' </summary>
    Public Chiusa As Boolean
    Friend WithEvents BTNRimuovi2 As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi2 As System.Windows.Forms.Button
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents BTNRimuovi3 As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi3 As System.Windows.Forms.Button
    Friend WithEvents UltraGrid3 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents lblQuadroC As System.Windows.Forms.Label
    Friend WithEvents GroupBoxQC1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQCDATA As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QCDATA As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents QCSTATO As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblQCSTATO As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QCCAUSALE As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblQCCAUSALE As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QCIMPORTO As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents lblQCIMPORTO As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QCDIVISA As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblQCDIVISA As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBoxQC2 As System.Windows.Forms.GroupBox
    Friend WithEvents QCDESCRIZIONEMOTIVI As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQCDESCRIZIONEMOTIVI As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QCDESCRIZIONEOPERAZIONE As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQCDESCRIZIONEOPERAZIONE As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents GroupBoxQB9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These three buttons share GroupBoxQB9 as their parent, so with the default AutoCheck,
    ''' checking one clears the others.
    ''' </summary>
    Friend WithEvents QBTIPODI As System.Windows.Forms.RadioButton
    Friend WithEvents QBTIPOPF As System.Windows.Forms.RadioButton
    Friend WithEvents QBTIPOSO As System.Windows.Forms.RadioButton

    Private ProgRettifica As Long
    ''' <summary>
    ''' These fields are initialized before the constructor body calls InitializeComponent, so they
    ''' are never Nothing once the form exists.
    ''' </summary>
    Private DT As New DataSet
    Private DV As New DataView
    Private DT2 As New DataSet
    Private DV2 As New DataView
    Private DT3 As New DataSet
    Private DV3 As New DataView
    Private mEditMode As DataEditMode
End Class
