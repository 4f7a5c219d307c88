' Partial designer part of a Windows Forms form holding a toolbar, expandable group boxes with
' three Infragistics grids, two group boxes with pictures and links, and three timers. The
' WithEvents fields are filled by InitializeComponent, which the constructor calls first, so any
' handler bound with Handles only fires after that call. Three DataSet and DataView pairs are
' created with the instance. Dispose releases the component container and raises the public Chiusa
' flag, which other code can read to learn the form is disposed.
Imports CometaClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Avvisi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defaults to False and is set to True only inside Dispose, on both the explicit and the
    ''' finalizer path, so a caller holding a reference can test it instead of touching a disposed
    ''' control.
    ''' </summary>
    Public Chiusa As Boolean

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so handlers attached with Handles clauses are rewired automatically
    ''' whenever the field is assigned.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBAggiorna As System.Windows.Forms.ToolStripButton
    Friend WithEvents UltraExpandableGroupBox1 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents UltraExpandableGroupBoxPanel4 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents UltraExpandableGroupBoxPanel2 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UltraExpandableGroupBox2 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBox4 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel3 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents UltraExpandableGroupBox5 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel6 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents UltraExpandableGroupBox3 As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel5 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGrid3 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents PictureBoxLiveUpdate As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxSalvataggi As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBoxSalvataggi As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxLiveUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblVersioneLiveUpdate As System.Windows.Forms.Label
    Friend WithEvents lnkLiveUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNumeroVersioneLiveUpdate As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lnkSalvataggi As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSalvataggiData As System.Windows.Forms.Label
    Friend WithEvents lblSalvataggi As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    Private AvvisoScadenze As Integer
    Private PeriodoSalvataggi As Integer
    Private VersioneLiveUpdate As String
    ''' <summary>
    ''' Each DataSet and DataView is created here at construction, so code using them never meets
    ''' Nothing, though they start empty until filled.
    ''' </summary>
    Private DT1 As New DataSet
    Private DV1 As New DataView
    Private DT2 As New DataSet
    Private DV2 As New DataView
    Private DT3 As New DataSet
    Private DV3 As New DataView

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; components stays Nothing
        ' when no designer component needed a container, hence the check.
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        ' Set before the base call and outside the disposing test, so the flag is raised even when
        ' the form is finalized rather than closed.
        Chiusa = True
        ' The base Form still has to run to free its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
