<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prestazioni
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The view of DT.Tables(0) the grid is bound to; RiempiGrid makes a new one on every refill.
    ''' </summary>
    Private DV As DataView

    ''' <summary>
    ''' InitializeComponent runs first; then the DataSet, the print dialog and the list of filtered
    ''' sheets that the pieces declare without New are made here, once per form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        DT = New DataSet
        PrintDialog = New PrintDialog()
        listStampaSchedePrestazioneFiltrate = New List(Of StampaSchedePrestazioneFiltrate)
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Set on every call, so Main and the other forms can tell the window is gone and make a
        ' new one.
        Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBAggiorna = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBInserimento = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBVariazione = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBElimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TSDStampa = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSMScheda = New System.Windows.Forms.ToolStripMenuItem
        Me.SchedaCompletaconStampaNominativiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModelloValutazioneRischioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMLista = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBVisualizzazione = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSBNormale = New System.Windows.Forms.ToolStripMenuItem
        Me.TSBStorico = New System.Windows.Forms.ToolStripMenuItem
        Me.TSBNominativi = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument4 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument5 = New System.Drawing.Printing.PrintDocument
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBAggiorna, Me.ToolStripSeparator2, Me.TSBInserimento, Me.ToolStripSeparator3, Me.TSBVariazione, Me.ToolStripSeparator4, Me.TSBElimina, Me.ToolStripSeparator5, Me.TSDStampa, Me.ToolStripSeparator6, Me.TSBVisualizzazione})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 395)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 29)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSBChiudi
        '
        Me.TSBChiudi.AutoToolTip = False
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
        'TSBAggiorna
        '
        Me.TSBAggiorna.AutoToolTip = False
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
        'TSBInserimento
        '
        Me.TSBInserimento.AutoToolTip = False
        Me.TSBInserimento.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBInserimento.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBInserimento.Name = "TSBInserimento"
        Me.TSBInserimento.Size = New System.Drawing.Size(90, 26)
        Me.TSBInserimento.Text = "Inserimento"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'TSBVariazione
        '
        Me.TSBVariazione.AutoToolTip = False
        Me.TSBVariazione.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBVariazione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBVariazione.Name = "TSBVariazione"
        Me.TSBVariazione.Size = New System.Drawing.Size(82, 26)
        Me.TSBVariazione.Text = "Variazione"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'TSBElimina
        '
        Me.TSBElimina.AutoToolTip = False
        Me.TSBElimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBElimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBElimina.Name = "TSBElimina"
        Me.TSBElimina.Size = New System.Drawing.Size(65, 26)
        Me.TSBElimina.Text = "Elimina"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'TSDStampa
        '
        Me.TSDStampa.AutoToolTip = False
        Me.TSDStampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMScheda, Me.SchedaCompletaconStampaNominativiToolStripMenuItem, Me.SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem, Me.ModelloValutazioneRischioToolStripMenuItem, Me.ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem, Me.TSMLista})
        Me.TSDStampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSDStampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDStampa.Name = "TSDStampa"
        Me.TSDStampa.Size = New System.Drawing.Size(78, 26)
        Me.TSDStampa.Text = "Stampa"
        '
        'TSMScheda
        '
        Me.TSMScheda.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSMScheda.Name = "TSMScheda"
        Me.TSMScheda.Size = New System.Drawing.Size(379, 28)
        Me.TSMScheda.Text = "Scheda prestazione (selezionata)"
        '
        'SchedaCompletaconStampaNominativiToolStripMenuItem
        '
        Me.SchedaCompletaconStampaNominativiToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SchedaCompletaconStampaNominativiToolStripMenuItem.Name = "SchedaCompletaconStampaNominativiToolStripMenuItem"
        Me.SchedaCompletaconStampaNominativiToolStripMenuItem.Size = New System.Drawing.Size(379, 28)
        Me.SchedaCompletaconStampaNominativiToolStripMenuItem.Text = "Scheda completa con stampa nominativi (selezionata)"
        '
        'SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem
        '
        Me.SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem.Name = "SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem"
        Me.SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem.Size = New System.Drawing.Size(379, 28)
        Me.SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem.Text = "Scheda completa con stampa nominativi (prestazioni filtrate)"
        '
        'ModelloValutazioneRischioToolStripMenuItem
        '
        Me.ModelloValutazioneRischioToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ModelloValutazioneRischioToolStripMenuItem.Name = "ModelloValutazioneRischioToolStripMenuItem"
        Me.ModelloValutazioneRischioToolStripMenuItem.Size = New System.Drawing.Size(379, 28)
        Me.ModelloValutazioneRischioToolStripMenuItem.Text = "Modello valutazione rischio (acquirente/conduttore)"
        '
        'ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem
        '
        Me.ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem.Name = "ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem"
        Me.ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem.Size = New System.Drawing.Size(379, 28)
        Me.ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem.Text = "Modello valutazione rischio (venditore/locatore)"
        '
        'TSMLista
        '
        Me.TSMLista.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSMLista.Name = "TSMLista"
        Me.TSMLista.Size = New System.Drawing.Size(379, 28)
        Me.TSMLista.Text = "Lista prestazioni (filtrate)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'TSBVisualizzazione
        '
        Me.TSBVisualizzazione.AutoToolTip = False
        Me.TSBVisualizzazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBNormale, Me.TSBStorico, Me.TSBNominativi})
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
        'TSBNominativi
        '
        Me.TSBNominativi.Name = "TSBNominativi"
        Me.TSBNominativi.Size = New System.Drawing.Size(153, 22)
        Me.TSBNominativi.Text = "Nominativi"
        '
        'UltraGrid1
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance9.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance9
        Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance10
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance11.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance11.BackColor2 = System.Drawing.SystemColors.Control
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance11
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance12
        Appearance13.BackColor = System.Drawing.SystemColors.Highlight
        Appearance13.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance13
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance14
        Appearance15.BorderColor = System.Drawing.Color.Silver
        Appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance15
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance16.BackColor = System.Drawing.SystemColors.Control
        Appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance16.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance16
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance2
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance3
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance4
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
        ' The four state icons the grid shows (0 definitive, 1 privacy printed, 2 anomalies,
        ' 3 definitive with anomalous data) have no art here: blank placeholders keep the indexes
        ' that RiempiGrid and ScriviRigaNominativo read.
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'Prestazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Prestazioni"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Gestione prestazioni"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBAggiorna As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBInserimento As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBVariazione As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBElimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSDStampa As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSMScheda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchedaCompletaconStampaNominativiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchedaCompletaconStampaNominativiPrestazioniFiltrateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMLista As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBVisualizzazione As System.Windows.Forms.ToolStripDropDownButton
End Class
