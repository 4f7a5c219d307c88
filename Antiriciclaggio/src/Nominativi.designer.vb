Partial Class Nominativi
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nominativi))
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
        Me.TSBPrivacy = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSBStampa = New System.Windows.Forms.ToolStripMenuItem
        Me.TSBRistampa = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TSDStampa = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSMScheda = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMIdentificazioneCliente = New System.Windows.Forms.ToolStripMenuItem
        Me.SMIdentificazioneClienteStandard = New System.Windows.Forms.ToolStripMenuItem
        Me.SMIdentificazioneClienteRegistroAgentiImmobiliari = New System.Windows.Forms.ToolStripMenuItem
        Me.SMIdentificazioneClienteRegistroMediatoriCreditizi = New System.Windows.Forms.ToolStripMenuItem
        Me.ModelloValutazioneRischioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListaNominativiattiviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListaNominativiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBVisualizzazione = New System.Windows.Forms.ToolStripDropDownButton
        Me.TSBNormale = New System.Windows.Forms.ToolStripMenuItem
        Me.TSBStorico = New System.Windows.Forms.ToolStripMenuItem
        Me.TSBPrestazioni = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.UltraGridBagLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument
        Me.picSchedaIdentificazioneCliente = New System.Windows.Forms.PictureBox
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument4 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument5 = New System.Drawing.Printing.PrintDocument
        Me.PrintDocument6 = New System.Drawing.Printing.PrintDocument
        Me.picAdeguataVerificaDellaClientela1 = New System.Windows.Forms.PictureBox
        Me.picAdeguataVerificaDellaClientela2 = New System.Windows.Forms.PictureBox
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2 = New System.Windows.Forms.PictureBox
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1 = New System.Windows.Forms.PictureBox
        Me.PrintDocument7 = New System.Drawing.Printing.PrintDocument
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSchedaIdentificazioneCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdeguataVerificaDellaClientela1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdeguataVerificaDellaClientela2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBAggiorna, Me.ToolStripSeparator2, Me.TSBInserimento, Me.ToolStripSeparator3, Me.TSBVariazione, Me.ToolStripSeparator4, Me.TSBElimina, Me.ToolStripSeparator5, Me.TSBPrivacy, Me.ToolStripSeparator6, Me.TSDStampa, Me.ToolStripSeparator7, Me.TSBVisualizzazione})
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
        'TSBInserimento
        '
        Me.TSBInserimento.AutoToolTip = False
        Me.TSBInserimento.Image = CType(resources.GetObject("TSBInserimento.Image"), System.Drawing.Image)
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
        Me.TSBVariazione.Image = CType(resources.GetObject("TSBVariazione.Image"), System.Drawing.Image)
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
        Me.TSBElimina.Image = CType(resources.GetObject("TSBElimina.Image"), System.Drawing.Image)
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
        'TSBPrivacy
        '
        Me.TSBPrivacy.AutoToolTip = False
        Me.TSBPrivacy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBStampa, Me.TSBRistampa})
        Me.TSBPrivacy.Image = CType(resources.GetObject("TSBPrivacy.Image"), System.Drawing.Image)
        Me.TSBPrivacy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBPrivacy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBPrivacy.Name = "TSBPrivacy"
        Me.TSBPrivacy.Size = New System.Drawing.Size(115, 26)
        Me.TSBPrivacy.Text = "Lettera Privacy"
        '
        'TSBStampa
        '
        Me.TSBStampa.Image = CType(resources.GetObject("TSBStampa.Image"), System.Drawing.Image)
        Me.TSBStampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBStampa.Name = "TSBStampa"
        Me.TSBStampa.Size = New System.Drawing.Size(158, 28)
        Me.TSBStampa.Text = "Stampa"
        '
        'TSBRistampa
        '
        Me.TSBRistampa.Image = CType(resources.GetObject("TSBRistampa.Image"), System.Drawing.Image)
        Me.TSBRistampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBRistampa.Name = "TSBRistampa"
        Me.TSBRistampa.Size = New System.Drawing.Size(158, 28)
        Me.TSBRistampa.Text = "Ristampa"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'TSDStampa
        '
        Me.TSDStampa.AutoToolTip = False
        Me.TSDStampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMScheda, Me.TSMIdentificazioneCliente, Me.ModelloValutazioneRischioToolStripMenuItem, Me.ListaNominativiattiviToolStripMenuItem, Me.ListaNominativiToolStripMenuItem})
        Me.TSDStampa.Image = CType(resources.GetObject("TSDStampa.Image"), System.Drawing.Image)
        Me.TSDStampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSDStampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSDStampa.Name = "TSDStampa"
        Me.TSDStampa.Size = New System.Drawing.Size(78, 26)
        Me.TSDStampa.Text = "Stampa"
        '
        'TSMScheda
        '
        Me.TSMScheda.Image = CType(resources.GetObject("TSMScheda.Image"), System.Drawing.Image)
        Me.TSMScheda.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSMScheda.Name = "TSMScheda"
        Me.TSMScheda.Size = New System.Drawing.Size(279, 28)
        Me.TSMScheda.Text = "Scheda nominativo (selezionato)"
        '
        'TSMIdentificazioneCliente
        '
        Me.TSMIdentificazioneCliente.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SMIdentificazioneClienteStandard, Me.SMIdentificazioneClienteRegistroAgentiImmobiliari, Me.SMIdentificazioneClienteRegistroMediatoriCreditizi})
        Me.TSMIdentificazioneCliente.Image = CType(resources.GetObject("TSMIdentificazioneCliente.Image"), System.Drawing.Image)
        Me.TSMIdentificazioneCliente.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSMIdentificazioneCliente.Name = "TSMIdentificazioneCliente"
        Me.TSMIdentificazioneCliente.Size = New System.Drawing.Size(279, 28)
        Me.TSMIdentificazioneCliente.Text = "Identificazione cliente / Adeguata verifica"
        '
        'SMIdentificazioneClienteStandard
        '
        Me.SMIdentificazioneClienteStandard.Name = "SMIdentificazioneClienteStandard"
        Me.SMIdentificazioneClienteStandard.Size = New System.Drawing.Size(202, 22)
        Me.SMIdentificazioneClienteStandard.Text = "Standard"
        Me.SMIdentificazioneClienteStandard.Visible = False
        '
        'SMIdentificazioneClienteRegistroAgentiImmobiliari
        '
        Me.SMIdentificazioneClienteRegistroAgentiImmobiliari.Name = "SMIdentificazioneClienteRegistroAgentiImmobiliari"
        Me.SMIdentificazioneClienteRegistroAgentiImmobiliari.Size = New System.Drawing.Size(202, 22)
        Me.SMIdentificazioneClienteRegistroAgentiImmobiliari.Text = "Registro Agenti Immobiliari"
        '
        'SMIdentificazioneClienteRegistroMediatoriCreditizi
        '
        Me.SMIdentificazioneClienteRegistroMediatoriCreditizi.Name = "SMIdentificazioneClienteRegistroMediatoriCreditizi"
        Me.SMIdentificazioneClienteRegistroMediatoriCreditizi.Size = New System.Drawing.Size(202, 22)
        Me.SMIdentificazioneClienteRegistroMediatoriCreditizi.Text = "Registro Mediatori Creditizi"
        '
        'ModelloValutazioneRischioToolStripMenuItem
        '
        Me.ModelloValutazioneRischioToolStripMenuItem.Image = CType(resources.GetObject("ModelloValutazioneRischioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModelloValutazioneRischioToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ModelloValutazioneRischioToolStripMenuItem.Name = "ModelloValutazioneRischioToolStripMenuItem"
        Me.ModelloValutazioneRischioToolStripMenuItem.Size = New System.Drawing.Size(279, 28)
        Me.ModelloValutazioneRischioToolStripMenuItem.Text = "Scheda valutazione rischio (selezionato)"
        '
        'ListaNominativiattiviToolStripMenuItem
        '
        Me.ListaNominativiattiviToolStripMenuItem.Image = CType(resources.GetObject("ListaNominativiattiviToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ListaNominativiattiviToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ListaNominativiattiviToolStripMenuItem.Name = "ListaNominativiattiviToolStripMenuItem"
        Me.ListaNominativiattiviToolStripMenuItem.Size = New System.Drawing.Size(279, 28)
        Me.ListaNominativiattiviToolStripMenuItem.Text = "Lista nominativi"
        '
        'ListaNominativiToolStripMenuItem
        '
        Me.ListaNominativiToolStripMenuItem.Image = CType(resources.GetObject("ListaNominativiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ListaNominativiToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ListaNominativiToolStripMenuItem.Name = "ListaNominativiToolStripMenuItem"
        Me.ListaNominativiToolStripMenuItem.Size = New System.Drawing.Size(279, 28)
        Me.ListaNominativiToolStripMenuItem.Text = "Lista nominativi (filtrati)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 29)
        '
        'TSBVisualizzazione
        '
        Me.TSBVisualizzazione.AutoToolTip = False
        Me.TSBVisualizzazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBNormale, Me.TSBStorico, Me.TSBPrestazioni})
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
        Me.TSBNormale.Image = CType(resources.GetObject("TSBNormale.Image"), System.Drawing.Image)
        Me.TSBNormale.Name = "TSBNormale"
        Me.TSBNormale.Size = New System.Drawing.Size(153, 22)
        Me.TSBNormale.Text = "Normale"
        '
        'TSBStorico
        '
        Me.TSBStorico.Image = CType(resources.GetObject("TSBStorico.Image"), System.Drawing.Image)
        Me.TSBStorico.Name = "TSBStorico"
        Me.TSBStorico.Size = New System.Drawing.Size(153, 22)
        Me.TSBStorico.Text = "Storico rettifiche"
        '
        'TSBPrestazioni
        '
        Me.TSBPrestazioni.Image = CType(resources.GetObject("TSBPrestazioni.Image"), System.Drawing.Image)
        Me.TSBPrestazioni.Name = "TSBPrestazioni"
        Me.TSBPrestazioni.Size = New System.Drawing.Size(153, 22)
        Me.TSBPrestazioni.Text = "Prestazioni"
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
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "7.gif")
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(911, 399)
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
        'picSchedaIdentificazioneCliente
        '
        Me.picSchedaIdentificazioneCliente.Image = CType(resources.GetObject("picSchedaIdentificazioneCliente.Image"), System.Drawing.Image)
        Me.picSchedaIdentificazioneCliente.Location = New System.Drawing.Point(12, 39)
        Me.picSchedaIdentificazioneCliente.Name = "picSchedaIdentificazioneCliente"
        Me.picSchedaIdentificazioneCliente.Size = New System.Drawing.Size(50, 50)
        Me.picSchedaIdentificazioneCliente.TabIndex = 3
        Me.picSchedaIdentificazioneCliente.TabStop = False
        Me.picSchedaIdentificazioneCliente.Visible = False
        '
        'picAdeguataVerificaDellaClientela1
        '
        Me.picAdeguataVerificaDellaClientela1.ErrorImage = CType(resources.GetObject("picAdeguataVerificaDellaClientela1.ErrorImage"), System.Drawing.Image)
        Me.picAdeguataVerificaDellaClientela1.Image = CType(resources.GetObject("picAdeguataVerificaDellaClientela1.Image"), System.Drawing.Image)
        Me.picAdeguataVerificaDellaClientela1.Location = New System.Drawing.Point(12, 151)
        Me.picAdeguataVerificaDellaClientela1.Name = "picAdeguataVerificaDellaClientela1"
        Me.picAdeguataVerificaDellaClientela1.Size = New System.Drawing.Size(50, 50)
        Me.picAdeguataVerificaDellaClientela1.TabIndex = 4
        Me.picAdeguataVerificaDellaClientela1.TabStop = False
        Me.picAdeguataVerificaDellaClientela1.Visible = False
        '
        'picAdeguataVerificaDellaClientela2
        '
        Me.picAdeguataVerificaDellaClientela2.Image = CType(resources.GetObject("picAdeguataVerificaDellaClientela2.Image"), System.Drawing.Image)
        Me.picAdeguataVerificaDellaClientela2.Location = New System.Drawing.Point(68, 151)
        Me.picAdeguataVerificaDellaClientela2.Name = "picAdeguataVerificaDellaClientela2"
        Me.picAdeguataVerificaDellaClientela2.Size = New System.Drawing.Size(50, 50)
        Me.picAdeguataVerificaDellaClientela2.TabIndex = 5
        Me.picAdeguataVerificaDellaClientela2.TabStop = False
        Me.picAdeguataVerificaDellaClientela2.Visible = False
        '
        'picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2
        '
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.Image = CType(resources.GetObject("picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.Image"), System.Drawing.Image)
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.Location = New System.Drawing.Point(68, 95)
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.Name = "picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2"
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.Size = New System.Drawing.Size(50, 50)
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.TabIndex = 9
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.TabStop = False
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2.Visible = False
        '
        'picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1
        '
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.Image = CType(resources.GetObject("picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.Image"), System.Drawing.Image)
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.Location = New System.Drawing.Point(12, 95)
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.Name = "picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1"
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.Size = New System.Drawing.Size(50, 50)
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.TabIndex = 8
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.TabStop = False
        Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1.Visible = False
        '
        'Nominativi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2)
        Me.Controls.Add(Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1)
        Me.Controls.Add(Me.picAdeguataVerificaDellaClientela2)
        Me.Controls.Add(Me.picAdeguataVerificaDellaClientela1)
        Me.Controls.Add(Me.picSchedaIdentificazioneCliente)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Nominativi"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Gestione nominativi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGridBagLayoutManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSchedaIdentificazioneCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdeguataVerificaDellaClientela1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdeguataVerificaDellaClientela2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
