<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Allegati
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Allegati))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.imgp7m = New RALNEZO.Windows.Forms.PictureBox
        Me.BtnVisualizzaPdf = New System.Windows.Forms.Button
        Me.BtnAcrobat = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imgacrobat = New RALNEZO.Windows.Forms.PictureBox
        Me.chkEliminadadisco = New System.Windows.Forms.CheckBox
        Me.btnPrecedente = New System.Windows.Forms.Button
        Me.btnSalvaImg = New System.Windows.Forms.Button
        Me.btnEliminaImg = New System.Windows.Forms.Button
        Me.PictureBox1 = New RALNEZO.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NomeFoto = New System.Windows.Forms.TextBox
        Me.ProgressivoFoto = New System.Windows.Forms.TextBox
        Me.lblNomeFoto = New Infragistics.Win.Misc.UltraLabel
        Me.pckTipoFoto = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtDescriFoto = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.btnGestImg = New System.Windows.Forms.Button
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pckTipoFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescriFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.imgp7m)
        Me.GroupBox1.Controls.Add(Me.BtnVisualizzaPdf)
        Me.GroupBox1.Controls.Add(Me.BtnAcrobat)
        Me.GroupBox1.Controls.Add(Me.imgacrobat)
        Me.GroupBox1.Controls.Add(Me.chkEliminadadisco)
        Me.GroupBox1.Controls.Add(Me.btnPrecedente)
        Me.GroupBox1.Controls.Add(Me.btnSalvaImg)
        Me.GroupBox1.Controls.Add(Me.btnEliminaImg)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.btnGestImg)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(0, 191)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 178)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'imgp7m
        '
        Me.imgp7m.AutoRepaint = True
        Me.imgp7m.BackErase = True
        Me.imgp7m.BackgroundImage = CType(resources.GetObject("imgp7m.BackgroundImage"), System.Drawing.Image)
        Me.imgp7m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgp7m.RALNEZOImage = Nothing
        Me.imgp7m.LeftButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
        Me.imgp7m.Location = New System.Drawing.Point(337, 31)
        Me.imgp7m.Name = "imgp7m"
        Me.imgp7m.RightButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
        Me.imgp7m.Size = New System.Drawing.Size(103, 117)
        Me.imgp7m.SizeMode = RALNEZO.Windows.Forms.PictureBox.PictureBoxSizeMode.Normal
        Me.imgp7m.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.imgp7m.SystemImage = Nothing
        Me.imgp7m.TabIndex = 21
        Me.imgp7m.Visible = False
        Me.imgp7m.Zoom = 1
        '
        'BtnVisualizzaPdf
        '
        Me.BtnVisualizzaPdf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnVisualizzaPdf.Image = CType(resources.GetObject("BtnVisualizzaPdf.Image"), System.Drawing.Image)
        Me.BtnVisualizzaPdf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnVisualizzaPdf.Location = New System.Drawing.Point(478, 77)
        Me.BtnVisualizzaPdf.Name = "BtnVisualizzaPdf"
        Me.BtnVisualizzaPdf.Size = New System.Drawing.Size(67, 24)
        Me.BtnVisualizzaPdf.TabIndex = 16
        Me.BtnVisualizzaPdf.Text = "Apri"
        Me.BtnVisualizzaPdf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnVisualizzaPdf.Visible = False
        '
        'BtnAcrobat
        '
        Me.BtnAcrobat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAcrobat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAcrobat.ImageIndex = 1
        Me.BtnAcrobat.ImageList = Me.ImageList1
        Me.BtnAcrobat.Location = New System.Drawing.Point(617, 10)
        Me.BtnAcrobat.Name = "BtnAcrobat"
        Me.BtnAcrobat.Size = New System.Drawing.Size(144, 44)
        Me.BtnAcrobat.TabIndex = 19
        Me.BtnAcrobat.Text = "Seleziona PDF"
        Me.BtnAcrobat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAcrobat.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icona2.gif")
        Me.ImageList1.Images.SetKeyName(1, "pdf.gif")
        '
        'imgacrobat
        '
        Me.imgacrobat.AutoRepaint = True
        Me.imgacrobat.BackErase = True
        Me.imgacrobat.BackgroundImage = CType(resources.GetObject("imgacrobat.BackgroundImage"), System.Drawing.Image)
        Me.imgacrobat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgacrobat.RALNEZOImage = Nothing
        Me.imgacrobat.LeftButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
        Me.imgacrobat.Location = New System.Drawing.Point(332, 22)
        Me.imgacrobat.Name = "imgacrobat"
        Me.imgacrobat.RightButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
        Me.imgacrobat.Size = New System.Drawing.Size(116, 136)
        Me.imgacrobat.SizeMode = RALNEZO.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage
        Me.imgacrobat.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.imgacrobat.SystemImage = Nothing
        Me.imgacrobat.TabIndex = 10
        Me.imgacrobat.Visible = False
        Me.imgacrobat.Zoom = 1
        '
        'chkEliminadadisco
        '
        Me.chkEliminadadisco.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEliminadadisco.Image = CType(resources.GetObject("chkEliminadadisco.Image"), System.Drawing.Image)
        Me.chkEliminadadisco.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkEliminadadisco.Location = New System.Drawing.Point(617, 80)
        Me.chkEliminadadisco.Name = "chkEliminadadisco"
        Me.chkEliminadadisco.Size = New System.Drawing.Size(121, 26)
        Me.chkEliminadadisco.TabIndex = 16
        Me.chkEliminadadisco.Text = "Elimina da disco"
        Me.chkEliminadadisco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPrecedente
        '
        Me.btnPrecedente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrecedente.Image = CType(resources.GetObject("btnPrecedente.Image"), System.Drawing.Image)
        Me.btnPrecedente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrecedente.Location = New System.Drawing.Point(617, 136)
        Me.btnPrecedente.Name = "btnPrecedente"
        Me.btnPrecedente.Size = New System.Drawing.Size(144, 24)
        Me.btnPrecedente.TabIndex = 18
        Me.btnPrecedente.Text = "Precedente"
        Me.btnPrecedente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrecedente.Visible = False
        '
        'btnSalvaImg
        '
        Me.btnSalvaImg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvaImg.Image = CType(resources.GetObject("btnSalvaImg.Image"), System.Drawing.Image)
        Me.btnSalvaImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvaImg.Location = New System.Drawing.Point(617, 56)
        Me.btnSalvaImg.Name = "btnSalvaImg"
        Me.btnSalvaImg.Size = New System.Drawing.Size(144, 24)
        Me.btnSalvaImg.TabIndex = 15
        Me.btnSalvaImg.Text = "Allega al documento"
        Me.btnSalvaImg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnEliminaImg
        '
        Me.btnEliminaImg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEliminaImg.Image = CType(resources.GetObject("btnEliminaImg.Image"), System.Drawing.Image)
        Me.btnEliminaImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminaImg.Location = New System.Drawing.Point(617, 106)
        Me.btnEliminaImg.Name = "btnEliminaImg"
        Me.btnEliminaImg.Size = New System.Drawing.Size(144, 24)
        Me.btnEliminaImg.TabIndex = 17
        Me.btnEliminaImg.Text = "Disallega"
        Me.btnEliminaImg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.AutoRepaint = True
        Me.PictureBox1.BackErase = True
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PictureBox1.RALNEZOImage = Nothing
        Me.PictureBox1.LeftButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
        Me.PictureBox1.Location = New System.Drawing.Point(328, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
        Me.PictureBox1.Size = New System.Drawing.Size(268, 156)
        Me.PictureBox1.SizeMode = CType(4, RALNEZO.Windows.Forms.PictureBox.PictureBoxSizeMode)
        Me.PictureBox1.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.PictureBox1.SystemImage = Nothing
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.Text = "PictureBox1"
        Me.PictureBox1.Zoom = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.NomeFoto)
        Me.Panel1.Controls.Add(Me.ProgressivoFoto)
        Me.Panel1.Controls.Add(Me.lblNomeFoto)
        Me.Panel1.Controls.Add(Me.pckTipoFoto)
        Me.Panel1.Controls.Add(Me.UltraLabel1)
        Me.Panel1.Controls.Add(Me.txtDescriFoto)
        Me.Panel1.Controls.Add(Me.lblLabel1)
        Me.Panel1.Location = New System.Drawing.Point(10, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 139)
        Me.Panel1.TabIndex = 12
        '
        'NomeFoto
        '
        Me.NomeFoto.Location = New System.Drawing.Point(38, 108)
        Me.NomeFoto.Name = "NomeFoto"
        Me.NomeFoto.Size = New System.Drawing.Size(24, 22)
        Me.NomeFoto.TabIndex = 15
        Me.NomeFoto.Visible = False
        '
        'ProgressivoFoto
        '
        Me.ProgressivoFoto.Location = New System.Drawing.Point(14, 108)
        Me.ProgressivoFoto.Name = "ProgressivoFoto"
        Me.ProgressivoFoto.Size = New System.Drawing.Size(24, 22)
        Me.ProgressivoFoto.TabIndex = 14
        Me.ProgressivoFoto.Visible = False
        '
        'lblNomeFoto
        '
        Appearance1.ForeColor = System.Drawing.Color.White
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
        Appearance1.TextVAlign = Infragistics.Win.VAlign.Middle
        Me.lblNomeFoto.Appearance = Appearance1
        Me.lblNomeFoto.BackColor = System.Drawing.Color.Transparent
        Me.lblNomeFoto.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNomeFoto.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblNomeFoto.Location = New System.Drawing.Point(0, 0)
        Me.lblNomeFoto.Name = "lblNomeFoto"
        Me.lblNomeFoto.Size = New System.Drawing.Size(310, 22)
        Me.lblNomeFoto.SupportThemes = False
        Me.lblNomeFoto.TabIndex = 13
        '
        'pckTipoFoto
        '
        Me.pckTipoFoto.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.pckTipoFoto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem1.DataValue = "IM"
        ValueListItem1.DisplayText = "Immagine"
        ValueListItem2.DataValue = "PDF"
        ValueListItem2.DisplayText = "Acrobat Pdf"
        ValueListItem3.DataValue = "DF"
        ValueListItem3.DisplayText = "Documento Firmato"
        Me.pckTipoFoto.Items.Add(ValueListItem1)
        Me.pckTipoFoto.Items.Add(ValueListItem2)
        Me.pckTipoFoto.Items.Add(ValueListItem3)
        Me.pckTipoFoto.Location = New System.Drawing.Point(80, 68)
        Me.pckTipoFoto.Name = "pckTipoFoto"
        Me.pckTipoFoto.Size = New System.Drawing.Size(134, 22)
        Me.pckTipoFoto.TabIndex = 12
        Me.pckTipoFoto.ValueMember = "IM"
        '
        'UltraLabel1
        '
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.UltraLabel1.Appearance = Appearance2
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 72)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(26, 14)
        Me.UltraLabel1.SupportThemes = False
        Me.UltraLabel1.TabIndex = 11
        Me.UltraLabel1.Text = "Tipo"
        '
        'txtDescriFoto
        '
        Me.txtDescriFoto.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescriFoto.Location = New System.Drawing.Point(80, 41)
        Me.txtDescriFoto.MaxLength = 50
        Me.txtDescriFoto.Name = "txtDescriFoto"
        Me.txtDescriFoto.Size = New System.Drawing.Size(218, 22)
        Me.txtDescriFoto.TabIndex = 11
        '
        'lblLabel1
        '
        Appearance3.ForeColor = System.Drawing.Color.White
        Me.lblLabel1.Appearance = Appearance3
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(12, 45)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(63, 14)
        Me.lblLabel1.SupportThemes = False
        Me.lblLabel1.TabIndex = 10
        Me.lblLabel1.Text = "Descrizione"
        '
        'btnGestImg
        '
        Me.btnGestImg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGestImg.Image = CType(resources.GetObject("btnGestImg.Image"), System.Drawing.Image)
        Me.btnGestImg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGestImg.Location = New System.Drawing.Point(617, 19)
        Me.btnGestImg.Name = "btnGestImg"
        Me.btnGestImg.Size = New System.Drawing.Size(144, 24)
        Me.btnGestImg.TabIndex = 20
        Me.btnGestImg.Text = "Gestione immagine"
        Me.btnGestImg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UltraGrid1
        '
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance4
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance5
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance8
        Appearance9.BackColor = System.Drawing.SystemColors.Highlight
        Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance9
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Appearance11.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance11
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance12.BackColor = System.Drawing.SystemColors.Control
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance12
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
        Me.UltraGrid1.Size = New System.Drawing.Size(776, 191)
        Me.UltraGrid1.TabIndex = 4
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Pdf(*.pdf)|*.pdf"
        '
        'Allegati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.UltraGrid1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Allegati"
        Me.Size = New System.Drawing.Size(776, 369)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pckTipoFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescriFoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtDescriFoto As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents pckTipoFoto As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblNomeFoto As Infragistics.Win.Misc.UltraLabel
    Public WithEvents BtnAcrobat As System.Windows.Forms.Button
    Public WithEvents chkEliminadadisco As System.Windows.Forms.CheckBox
    Public WithEvents btnPrecedente As System.Windows.Forms.Button
    Public WithEvents btnSalvaImg As System.Windows.Forms.Button
    Public WithEvents btnEliminaImg As System.Windows.Forms.Button
    Public WithEvents PictureBox1 As RALNEZO.Windows.Forms.PictureBox
    Public WithEvents BtnVisualizzaPdf As System.Windows.Forms.Button
    Public WithEvents imgacrobat As RALNEZO.Windows.Forms.PictureBox
    Public WithEvents btnGestImg As System.Windows.Forms.Button
    Friend WithEvents NomeFoto As System.Windows.Forms.TextBox
    Friend WithEvents ProgressivoFoto As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents imgp7m As RALNEZO.Windows.Forms.PictureBox
End Class
