Option Strict Off
Option Explicit On 
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class Segnalazioni
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint
    ''' <summary>
    ''' Starts False as a field default, and nothing here sets it back, so once Dispose sets it True
    ''' it stays True for this instance.
    ''' </summary>
    Public Chiusa As Boolean

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can attach to its print events; the PrintDocument
    ''' property hands out this object, typed as its base class.
    ''' </summary>
    Private WithEvents rtfPrintDocument As RichTextPrintDocument

    ''' <summary>
    ''' Despite its name, DT is a whole DataSet, not a single table; DV is created empty with no
    ''' Table assigned.
    ''' </summary>
    Private DT As New DataSet
    Private DV As New DataView
    Private PrintDialog As New PrintDialog()
    ''' <summary>
    ''' These print-tracking fields are instance state, so their values carry over from one print
    ''' run to the next while the same form stays open.
    ''' </summary>
    Private StartPosInRTFBox As Integer
    Private StopPosInRTFBox As Integer
    Private SomePagesActive As Boolean = False
    ''' <summary>
    ''' Page numbering starts from 1, while FromPage and ToPage start at 0.
    ''' </summary>
    Private PageCounter As Integer = 1
    Private Loopmore As Boolean = False
    Private FromPage As Integer = 0
    Private ToPage As Integer = 0

    ''' <summary>
    ''' Twips per hundredth of an inch: 1440 twips per inch / 100 = 14.4.
    ''' </summary>
    Private Const AnInch As Single = 14.4F  '    1/100th inch


    ''' <summary>
    ''' Every parameter and the result are IntPtr, so no string marshalling happens and the ANSI
    ''' entry point named in Alias behaves like any other for these calls.
    ''' </summary>
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" _
 (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wp As IntPtr, _
 ByVal lp As IntPtr) As IntPtr

    ''' <summary>
    ''' Returns the document bound to RichTextBox1. The constructor always assigns it, so any caller
    ''' using ISupportPrint prints the contents of that hidden box.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument Implements ISupportPrint.PrintDocument
        Get
            ' Always the object created in the constructor, never PrintDocument1.
            Return rtfPrintDocument
        End Get
    End Property

    Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata InitializeComponent()

        rtfPrintDocument = New RichTextPrintDocument(components)
        ' RichTextBox1 is hidden and only 38x22, so it serves purely as the print source. Text
        ' must be loaded into it before printing, or the printout is empty.
        rtfPrintDocument.RichTextBox = RichTextBox1
        ' The footer is set only here, once per form, so a later change to Demo does not affect a
        ' form that is already open.
        If Demo Then
            ' Only the centre slot of the footer is set, so any left or right footer text is left
            ' at whatever the print document defaults to.
            rtfPrintDocument.Footer.TextCenter = "Versione Dimostrativa"
        End If
    End Sub

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, where other managed objects
        ' may already be gone, so the container is released only on an explicit Dispose.
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        ' Set on every Dispose path, including disposing = False, so callers can test Chiusa to
        ' see whether the form is gone.
        Chiusa = True
        ' The base call comes after Chiusa is set, so handlers of the form's Disposed event
        ' already see it as True.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l''editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim BandLabelAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim PromptAppearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Segnalazioni))
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.UltraGridBagLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TSBAggiorna = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBVariazione = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBElimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBRettifica = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBStampa = New System.Windows.Forms.ToolStripButton
        Me.TSBVisualizzazione = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSBNormale = New System.Windows.Forms.ToolStripMenuItem
        Me.TSBStorico = New System.Windows.Forms.ToolStripMenuItem
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(636, 398)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(38, 22)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.Visible = False
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'UltraGrid1
        '
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance5
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        BandLabelAppearance1.BackColor = System.Drawing.SystemColors.ActiveBorder
        BandLabelAppearance1.BackColor2 = System.Drawing.SystemColors.ControlDark
        BandLabelAppearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        BandLabelAppearance1.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = BandLabelAppearance1
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        PromptAppearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        PromptAppearance1.BackColor2 = System.Drawing.SystemColors.Control
        PromptAppearance1.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        PromptAppearance1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = PromptAppearance1
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance8.BackColor = System.Drawing.SystemColors.Highlight
        Appearance8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance8
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance13.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance13
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance14
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance15
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGrid1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(780, 395)
        Me.UltraGrid1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "7.gif")
        '
        'TSBAggiorna
        '
        Me.TSBAggiorna.AutoToolTip = False
        Me.TSBAggiorna.Image = CType(resources.GetObject("TSBAggiorna.Image"), System.Drawing.Image)
        Me.TSBAggiorna.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBAggiorna.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBAggiorna.Name = "TSBAggiorna"
        Me.TSBAggiorna.Size = New System.Drawing.Size(76, 26)
        Me.TSBAggiorna.Text = "Aggiorna"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBAggiorna, Me.ToolStripSeparator2, Me.TSBVariazione, Me.ToolStripSeparator3, Me.TSBElimina, Me.ToolStripSeparator4, Me.TSBRettifica, Me.ToolStripSeparator5, Me.TSBStampa, Me.ToolStripSeparator6, Me.TSBVisualizzazione})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 395)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 29)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSBChiudi
        '
        Me.TSBChiudi.AutoToolTip = False
        Me.TSBChiudi.Image = CType(resources.GetObject("TSBChiudi.Image"), System.Drawing.Image)
        Me.TSBChiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBChiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBChiudi.Name = "TSBChiudi"
        Me.TSBChiudi.Size = New System.Drawing.Size(62, 26)
        Me.TSBChiudi.Text = "Chiudi"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'TSBVariazione
        '
        Me.TSBVariazione.AutoToolTip = False
        Me.TSBVariazione.Image = CType(resources.GetObject("TSBVariazione.Image"), System.Drawing.Image)
        Me.TSBVariazione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBVariazione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBVariazione.Name = "TSBVariazione"
        Me.TSBVariazione.Size = New System.Drawing.Size(82, 26)
        Me.TSBVariazione.Text = "Variazione"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'TSBElimina
        '
        Me.TSBElimina.AutoToolTip = False
        Me.TSBElimina.Image = CType(resources.GetObject("TSBElimina.Image"), System.Drawing.Image)
        Me.TSBElimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBElimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBElimina.Name = "TSBElimina"
        Me.TSBElimina.Size = New System.Drawing.Size(65, 26)
        Me.TSBElimina.Text = "Elimina"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'TSBRettifica
        '
        Me.TSBRettifica.AutoToolTip = False
        Me.TSBRettifica.Image = CType(resources.GetObject("TSBRettifica.Image"), System.Drawing.Image)
        Me.TSBRettifica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBRettifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRettifica.Name = "TSBRettifica"
        Me.TSBRettifica.Size = New System.Drawing.Size(93, 26)
        Me.TSBRettifica.Text = "Crea Rettifica"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'TSBStampa
        '
        Me.TSBStampa.AutoToolTip = False
        Me.TSBStampa.Image = CType(resources.GetObject("TSBStampa.Image"), System.Drawing.Image)
        Me.TSBStampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBStampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBStampa.Name = "TSBStampa"
        Me.TSBStampa.Size = New System.Drawing.Size(69, 26)
        Me.TSBStampa.Text = "Stampa"
        '
        'TSBVisualizzazione
        '
        Me.TSBVisualizzazione.AutoToolTip = False
        Me.TSBVisualizzazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBNormale, Me.TSBStorico})
        Me.TSBVisualizzazione.Image = CType(resources.GetObject("TSBVisualizzazione.Image"), System.Drawing.Image)
        Me.TSBVisualizzazione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBVisualizzazione.Name = "TSBVisualizzazione"
        Me.TSBVisualizzazione.Size = New System.Drawing.Size(106, 26)
        Me.TSBVisualizzazione.Text = "Visualizzazione"
        '
        'TSBNormale
        '
        Me.TSBNormale.Checked = True
        Me.TSBNormale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSBNormale.Name = "TSBNormale"
        Me.TSBNormale.Size = New System.Drawing.Size(153, 22)
        Me.TSBNormale.Text = "Normale"
        '
        'TSBStorico
        '
        Me.TSBStorico.Name = "TSBStorico"
        Me.TSBStorico.Size = New System.Drawing.Size(153, 22)
        Me.TSBStorico.Text = "Storico rettifiche"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(676, 398)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(38, 22)
        Me.RichTextBox2.TabIndex = 3
        Me.RichTextBox2.Text = ""
        Me.RichTextBox2.Visible = False
        '
        'Segnalazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Segnalazioni"
        Me.Text = "Gestione segnalazioni"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' A second print document, separate from rtfPrintDocument; the ISupportPrint property never
    ''' returns it.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents UltraGridBagLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    ''' <summary>
    ''' Built with the components container, so the components.Dispose call in Dispose releases it
    ''' along with the form.
    ''' </summary>
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TSBAggiorna As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBVariazione As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBElimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBRettifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBStampa As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBVisualizzazione As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSBNormale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBStorico As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Hidden and only 38x22 like RichTextBox1, but it is not the box bound to rtfPrintDocument.
    ''' </summary>
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
