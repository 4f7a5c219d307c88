Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nominativo))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EditorButton3 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.GBResidenzaDomicilio.Size = New System.Drawing.Size(153, 31)
        Me.GBResidenzaDomicilio.TabIndex = 6
        Me.GBResidenzaDomicilio.TabStop = False
        '
        'TipoIndirizzoD
        '
        Me.TipoIndirizzoD.AutoSize = True
        Me.TipoIndirizzoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoIndirizzoD.Location = New System.Drawing.Point(82, 10)
        Me.TipoIndirizzoD.Name = "TipoIndirizzoD"
        Me.TipoIndirizzoD.Size = New System.Drawing.Size(67, 17)
        Me.TipoIndirizzoD.TabIndex = 1
        Me.TipoIndirizzoD.Text = "Domicilio"
        Me.TipoIndirizzoD.UseVisualStyleBackColor = True
        '
        'TipoIndirizzoR
        '
        Me.TipoIndirizzoR.AutoSize = True
        Me.TipoIndirizzoR.Checked = True
        Me.TipoIndirizzoR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoIndirizzoR.Location = New System.Drawing.Point(6, 10)
        Me.TipoIndirizzoR.Name = "TipoIndirizzoR"
        Me.TipoIndirizzoR.Size = New System.Drawing.Size(75, 17)
        Me.TipoIndirizzoR.TabIndex = 0
        Me.TipoIndirizzoR.TabStop = True
        Me.TipoIndirizzoR.Text = "Residenza"
        Me.TipoIndirizzoR.UseVisualStyleBackColor = True
        '
        'lblLabel9
        '
        Me.lblLabel9.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel9.Location = New System.Drawing.Point(555, 91)
        Me.lblLabel9.Name = "lblLabel9"
        Me.lblLabel9.Size = New System.Drawing.Size(31, 14)
        Me.lblLabel9.TabIndex = 13
        Me.lblLabel9.Text = "Stato"
        '
        'Stato
        '
        Appearance22.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Stato.Appearance = Appearance22
        Me.Stato.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Stato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stato.Location = New System.Drawing.Point(591, 87)
        Me.Stato.Name = "Stato"
        Me.Stato.Size = New System.Drawing.Size(163, 21)
        Me.Stato.TabIndex = 14
        '
        'PartitaIva
        '
        Me.PartitaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(100, 110)
        Me.PartitaIva.MaxLength = 18
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(191, 21)
        Me.PartitaIva.TabIndex = 16
        '
        'lblLabel11
        '
        Me.lblLabel11.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel11.Location = New System.Drawing.Point(9, 114)
        Me.lblLabel11.Name = "lblLabel11"
        Me.lblLabel11.Size = New System.Drawing.Size(58, 14)
        Me.lblLabel11.TabIndex = 15
        Me.lblLabel11.Text = "Partita IVA"
        '
        'lblLabelProvincia
        '
        Me.lblLabelProvincia.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvincia.Location = New System.Drawing.Point(10, 91)
        Me.lblLabelProvincia.Name = "lblLabelProvincia"
        Me.lblLabelProvincia.Size = New System.Drawing.Size(51, 14)
        Me.lblLabelProvincia.TabIndex = 9
        Me.lblLabelProvincia.Text = "Provincia"
        '
        'Provincia
        '
        Appearance34.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Provincia.Appearance = Appearance34
        Me.Provincia.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Provincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia.Location = New System.Drawing.Point(100, 86)
        Me.Provincia.Name = "Provincia"
        Me.Provincia.Size = New System.Drawing.Size(50, 21)
        Me.Provincia.TabIndex = 10
        '
        'lblLabelComune
        '
        Me.lblLabelComune.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelComune.Location = New System.Drawing.Point(170, 91)
        Me.lblLabelComune.Name = "lblLabelComune"
        Me.lblLabelComune.Size = New System.Drawing.Size(47, 14)
        Me.lblLabelComune.TabIndex = 11
        Me.lblLabelComune.Text = "Comune"
        '
        'Comune
        '
        Appearance62.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Comune.Appearance = Appearance62
        Me.Comune.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Comune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comune.Location = New System.Drawing.Point(223, 86)
        Me.Comune.MaxLength = 60
        Me.Comune.Name = "Comune"
        Me.Comune.Size = New System.Drawing.Size(326, 21)
        Me.Comune.TabIndex = 12
        '
        'Indirizzo
        '
        Appearance63.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Indirizzo.Appearance = Appearance63
        Me.Indirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(100, 62)
        Me.Indirizzo.MaxLength = 35
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(326, 21)
        Me.Indirizzo.TabIndex = 5
        '
        'lblLabel6
        '
        Me.lblLabel6.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel6.Location = New System.Drawing.Point(9, 66)
        Me.lblLabel6.Name = "lblLabel6"
        Me.lblLabel6.Size = New System.Drawing.Size(46, 14)
        Me.lblLabel6.TabIndex = 4
        Me.lblLabel6.Text = "Indirizzo"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.GBTitolariEffettivi)
        Me.UltraTabPageControl2.Controls.Add(Me.BTNRimuovi)
        Me.UltraTabPageControl2.Controls.Add(Me.BTNAggiungi)
        Me.UltraTabPageControl2.Controls.Add(Me.GBRappresentantiSocietà)
        Me.UltraTabPageControl2.Controls.Add(Me.GBDatiIdentificazione)
        Me.UltraTabPageControl2.Controls.Add(Me.GBPersonaFisica2)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(799, 501)
        '
        'GBTitolariEffettivi
        '
        Me.GBTitolariEffettivi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBTitolariEffettivi.BackColor = System.Drawing.Color.Transparent
        Me.GBTitolariEffettivi.Controls.Add(Me.BTNRimuoviTitolare)
        Me.GBTitolariEffettivi.Controls.Add(Me.BTNAggiungiTitolare)
        Me.GBTitolariEffettivi.Controls.Add(Me.rbTitolareEffettivoNO)
        Me.GBTitolariEffettivi.Controls.Add(Me.rbTitolareEffettivoSI)
        Me.GBTitolariEffettivi.Controls.Add(Me.UltraGrid2)
        Me.GBTitolariEffettivi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GBTitolariEffettivi.ForeColor = System.Drawing.Color.Black
        Me.GBTitolariEffettivi.Location = New System.Drawing.Point(17, 284)
        Me.GBTitolariEffettivi.Name = "GBTitolariEffettivi"
        Me.GBTitolariEffettivi.Size = New System.Drawing.Size(764, 117)
        Me.GBTitolariEffettivi.TabIndex = 5
        Me.GBTitolariEffettivi.TabStop = False
        Me.GBTitolariEffettivi.Text = "Titolare/i Effettivo/i"
        '
        'BTNRimuoviTitolare
        '
        Me.BTNRimuoviTitolare.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTNRimuoviTitolare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNRimuoviTitolare.Image = CType(resources.GetObject("BTNRimuoviTitolare.Image"), System.Drawing.Image)
        Me.BTNRimuoviTitolare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNRimuoviTitolare.Location = New System.Drawing.Point(393, 10)
        Me.BTNRimuoviTitolare.Name = "BTNRimuoviTitolare"
        Me.BTNRimuoviTitolare.Size = New System.Drawing.Size(74, 22)
        Me.BTNRimuoviTitolare.TabIndex = 5
        Me.BTNRimuoviTitolare.Text = "Rimuovi"
        Me.BTNRimuoviTitolare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNRimuoviTitolare.UseVisualStyleBackColor = True
        '
        'BTNAggiungiTitolare
        '
        Me.BTNAggiungiTitolare.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTNAggiungiTitolare.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.BTNAggiungiTitolare.Image = CType(resources.GetObject("BTNAggiungiTitolare.Image"), System.Drawing.Image)
        Me.BTNAggiungiTitolare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNAggiungiTitolare.Location = New System.Drawing.Point(317, 10)
        Me.BTNAggiungiTitolare.Name = "BTNAggiungiTitolare"
        Me.BTNAggiungiTitolare.Size = New System.Drawing.Size(74, 22)
        Me.BTNAggiungiTitolare.TabIndex = 4
        Me.BTNAggiungiTitolare.Text = "Aggiungi"
        Me.BTNAggiungiTitolare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNAggiungiTitolare.UseVisualStyleBackColor = True
        '
        'rbTitolareEffettivoNO
        '
        Me.rbTitolareEffettivoNO.BackColor = System.Drawing.Color.Transparent
        Me.rbTitolareEffettivoNO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTitolareEffettivoNO.Location = New System.Drawing.Point(49, 14)
        Me.rbTitolareEffettivoNO.Name = "rbTitolareEffettivoNO"
        Me.rbTitolareEffettivoNO.Size = New System.Drawing.Size(39, 17)
        Me.rbTitolareEffettivoNO.TabIndex = 1
        Me.rbTitolareEffettivoNO.Text = "No"
        Me.rbTitolareEffettivoNO.UseVisualStyleBackColor = False
        '
        'rbTitolareEffettivoSI
        '
        Me.rbTitolareEffettivoSI.AutoSize = True
        Me.rbTitolareEffettivoSI.BackColor = System.Drawing.Color.Transparent
        Me.rbTitolareEffettivoSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTitolareEffettivoSI.Location = New System.Drawing.Point(10, 14)
        Me.rbTitolareEffettivoSI.Name = "rbTitolareEffettivoSI"
        Me.rbTitolareEffettivoSI.Size = New System.Drawing.Size(34, 17)
        Me.rbTitolareEffettivoSI.TabIndex = 0
        Me.rbTitolareEffettivoSI.Text = "Si"
        Me.rbTitolareEffettivoSI.UseVisualStyleBackColor = False
        '
        'UltraGrid2
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance1
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid2.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance8
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance10.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance10
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance11
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid2.Location = New System.Drawing.Point(7, 34)
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.Size = New System.Drawing.Size(753, 74)
        Me.UltraGrid2.TabIndex = 0
        '
        'BTNRimuovi
        '
        Me.BTNRimuovi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTNRimuovi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNRimuovi.Image = CType(resources.GetObject("BTNRimuovi.Image"), System.Drawing.Image)
        Me.BTNRimuovi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNRimuovi.Location = New System.Drawing.Point(410, 153)
        Me.BTNRimuovi.Name = "BTNRimuovi"
        Me.BTNRimuovi.Size = New System.Drawing.Size(74, 22)
        Me.BTNRimuovi.TabIndex = 3
        Me.BTNRimuovi.Text = "Rimuovi"
        Me.BTNRimuovi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNRimuovi.UseVisualStyleBackColor = True
        '
        'BTNAggiungi
        '
        Me.BTNAggiungi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTNAggiungi.Image = CType(resources.GetObject("BTNAggiungi.Image"), System.Drawing.Image)
        Me.BTNAggiungi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNAggiungi.Location = New System.Drawing.Point(334, 153)
        Me.BTNAggiungi.Name = "BTNAggiungi"
        Me.BTNAggiungi.Size = New System.Drawing.Size(74, 22)
        Me.BTNAggiungi.TabIndex = 2
        Me.BTNAggiungi.Text = "Aggiungi"
        Me.BTNAggiungi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNAggiungi.UseVisualStyleBackColor = True
        '
        'GBRappresentantiSocietà
        '
        Me.GBRappresentantiSocietà.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBRappresentantiSocietà.BackColor = System.Drawing.Color.Transparent
        Me.GBRappresentantiSocietà.Controls.Add(Me.UltraGrid1)
        Me.GBRappresentantiSocietà.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GBRappresentantiSocietà.ForeColor = System.Drawing.Color.Black
        Me.GBRappresentantiSocietà.Location = New System.Drawing.Point(17, 145)
        Me.GBRappresentantiSocietà.Name = "GBRappresentantiSocietà"
        Me.GBRappresentantiSocietà.Size = New System.Drawing.Size(764, 133)
        Me.GBRappresentantiSocietà.TabIndex = 1
        Me.GBRappresentantiSocietà.TabStop = False
        Me.GBRappresentantiSocietà.Text = "Rappresentanti Società"
        '
        'UltraGrid1
        '
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance13
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance14.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance14
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance16.BackColor2 = System.Drawing.SystemColors.Control
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.SystemColors.Highlight
        Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance18
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance19
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance20
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance21.BackColor = System.Drawing.SystemColors.Control
        Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance21.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance21
        Appearance23.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance31
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance32
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid1.Location = New System.Drawing.Point(7, 32)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(753, 93)
        Me.UltraGrid1.TabIndex = 0
        '
        'GBDatiIdentificazione
        '
        Me.GBDatiIdentificazione.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBDatiIdentificazione.BackColor = System.Drawing.Color.Transparent
        Me.GBDatiIdentificazione.Controls.Add(Me.lblCAB)
        Me.GBDatiIdentificazione.Controls.Add(Me.CAB)
        Me.GBDatiIdentificazione.Controls.Add(Me.ABINumeroIscrizione)
        Me.GBDatiIdentificazione.Controls.Add(Me.lblLabelDataRettifica)
        Me.GBDatiIdentificazione.Controls.Add(Me.DataRettifica)
        Me.GBDatiIdentificazione.Controls.Add(Me.lblLabel22)
        Me.GBDatiIdentificazione.Controls.Add(Me.IdentificatoDa)
        Me.GBDatiIdentificazione.Controls.Add(Me.lblLabel21)
        Me.GBDatiIdentificazione.Controls.Add(Me.IdentificatoIl)
        Me.GBDatiIdentificazione.Controls.Add(Me.lblLabel23)
        Me.GBDatiIdentificazione.Controls.Add(Me.TipoIdentificazione)
        Me.GBDatiIdentificazione.Controls.Add(Me.TipoAttività)
        Me.GBDatiIdentificazione.Controls.Add(Me.lblLabel20)
        Me.GBDatiIdentificazione.Controls.Add(Me.lblABINumeroIscrizione)
        Me.GBDatiIdentificazione.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDatiIdentificazione.ForeColor = System.Drawing.Color.Black
        Me.GBDatiIdentificazione.Location = New System.Drawing.Point(17, 400)
        Me.GBDatiIdentificazione.Name = "GBDatiIdentificazione"
        Me.GBDatiIdentificazione.Size = New System.Drawing.Size(764, 92)
        Me.GBDatiIdentificazione.TabIndex = 4
        Me.GBDatiIdentificazione.TabStop = False
        '
        'lblCAB
        '
        Me.lblCAB.BackColor = System.Drawing.Color.Transparent
        Me.lblCAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCAB.Location = New System.Drawing.Point(678, 17)
        Me.lblCAB.Name = "lblCAB"
        Me.lblCAB.Size = New System.Drawing.Size(27, 14)
        Me.lblCAB.TabIndex = 3
        Me.lblCAB.Text = "CAB"
        Me.lblCAB.Visible = False
        '
        'CAB
        '
        Me.CAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAB.Location = New System.Drawing.Point(710, 14)
        Me.CAB.MaxLength = 5
        Me.CAB.Name = "CAB"
        Me.CAB.Size = New System.Drawing.Size(45, 21)
        Me.CAB.TabIndex = 5
        Me.CAB.Visible = False
        '
        'ABINumeroIscrizione
        '
        Me.ABINumeroIscrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ABINumeroIscrizione.Location = New System.Drawing.Point(682, 14)
        Me.ABINumeroIscrizione.MaxLength = 5
        Me.ABINumeroIscrizione.Name = "ABINumeroIscrizione"
        Me.ABINumeroIscrizione.Size = New System.Drawing.Size(73, 21)
        Me.ABINumeroIscrizione.TabIndex = 4
        Me.ABINumeroIscrizione.Visible = False
        '
        'lblLabelDataRettifica
        '
        Me.lblLabelDataRettifica.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelDataRettifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelDataRettifica.Location = New System.Drawing.Point(585, 42)
        Me.lblLabelDataRettifica.Name = "lblLabelDataRettifica"
        Me.lblLabelDataRettifica.Size = New System.Drawing.Size(68, 14)
        Me.lblLabelDataRettifica.TabIndex = 10
        Me.lblLabelDataRettifica.Text = "Data rettifica"
        Me.lblLabelDataRettifica.Visible = False
        '
        'DataRettifica
        '
        Appearance33.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DataRettifica.Appearance = Appearance33
        Me.DataRettifica.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.DataRettifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRettifica.FormatProvider = New System.Globalization.CultureInfo("it-IT")
        Me.DataRettifica.Location = New System.Drawing.Point(665, 38)
        Me.DataRettifica.MaskInput = ""
        Me.DataRettifica.Name = "DataRettifica"
        Me.DataRettifica.Size = New System.Drawing.Size(90, 21)
        Me.DataRettifica.TabIndex = 11
        Me.DataRettifica.Value = Nothing
        Me.DataRettifica.Visible = False
        '
        'lblLabel22
        '
        Me.lblLabel22.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel22.Location = New System.Drawing.Point(213, 43)
        Me.lblLabel22.Name = "lblLabel22"
        Me.lblLabel22.Size = New System.Drawing.Size(75, 14)
        Me.lblLabel22.TabIndex = 8
        Me.lblLabel22.Text = "Identificato da"
        '
        'IdentificatoDa
        '
        Me.IdentificatoDa.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.IdentificatoDa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdentificatoDa.Location = New System.Drawing.Point(292, 39)
        Me.IdentificatoDa.Name = "IdentificatoDa"
        Me.IdentificatoDa.Size = New System.Drawing.Size(290, 21)
        Me.IdentificatoDa.TabIndex = 9
        '
        'lblLabel21
        '
        Me.lblLabel21.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel21.Location = New System.Drawing.Point(9, 43)
        Me.lblLabel21.Name = "lblLabel21"
        Me.lblLabel21.Size = New System.Drawing.Size(103, 14)
        Me.lblLabel21.TabIndex = 6
        Me.lblLabel21.Text = "Data identificazione"
        '
        'IdentificatoIl
        '
        Appearance38.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.IdentificatoIl.Appearance = Appearance38
        Me.IdentificatoIl.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.IdentificatoIl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdentificatoIl.Location = New System.Drawing.Point(114, 39)
        Me.IdentificatoIl.Name = "IdentificatoIl"
        Me.IdentificatoIl.Size = New System.Drawing.Size(90, 21)
        Me.IdentificatoIl.TabIndex = 7
        Me.IdentificatoIl.Value = Nothing
        '
        'lblLabel23
        '
        Me.lblLabel23.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel23.Location = New System.Drawing.Point(9, 68)
        Me.lblLabel23.Name = "lblLabel23"
        Me.lblLabel23.Size = New System.Drawing.Size(102, 14)
        Me.lblLabel23.TabIndex = 12
        Me.lblLabel23.Text = "Tipo Identificazione"
        '
        'TipoIdentificazione
        '
        Appearance24.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TipoIdentificazione.Appearance = Appearance24
        Me.TipoIdentificazione.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.TipoIdentificazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoIdentificazione.Location = New System.Drawing.Point(114, 64)
        Me.TipoIdentificazione.Name = "TipoIdentificazione"
        Me.TipoIdentificazione.Size = New System.Drawing.Size(642, 21)
        Me.TipoIdentificazione.TabIndex = 13
        '
        'TipoAttività
        '
        Me.TipoAttività.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoAttività.Location = New System.Drawing.Point(114, 14)
        Me.TipoAttività.MaxLength = 100
        Me.TipoAttività.Name = "TipoAttività"
        Me.TipoAttività.Size = New System.Drawing.Size(468, 21)
        Me.TipoAttività.TabIndex = 1
        '
        'lblLabel20
        '
        Me.lblLabel20.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel20.Location = New System.Drawing.Point(9, 18)
        Me.lblLabel20.Name = "lblLabel20"
        Me.lblLabel20.Size = New System.Drawing.Size(62, 14)
        Me.lblLabel20.TabIndex = 0
        Me.lblLabel20.Text = "Tipo attività"
        '
        'lblABINumeroIscrizione
        '
        Me.lblABINumeroIscrizione.BackColor = System.Drawing.Color.Transparent
        Me.lblABINumeroIscrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblABINumeroIscrizione.Location = New System.Drawing.Point(585, 18)
        Me.lblABINumeroIscrizione.Name = "lblABINumeroIscrizione"
        Me.lblABINumeroIscrizione.Size = New System.Drawing.Size(95, 14)
        Me.lblABINumeroIscrizione.TabIndex = 2
        Me.lblABINumeroIscrizione.Text = "#"
        Me.lblABINumeroIscrizione.Visible = False
        '
        'GBPersonaFisica2
        '
        Me.GBPersonaFisica2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBPersonaFisica2.BackColor = System.Drawing.Color.Transparent
        Me.GBPersonaFisica2.Controls.Add(Me.UltraLabel6)
        Me.GBPersonaFisica2.Controls.Add(Me.StatoNascita)
        Me.GBPersonaFisica2.Controls.Add(Me.lblLabelProvinciaNascita)
        Me.GBPersonaFisica2.Controls.Add(Me.CodiceFiscale)
        Me.GBPersonaFisica2.Controls.Add(Me.lblLabel10)
        Me.GBPersonaFisica2.Controls.Add(Me.Provincia2)
        Me.GBPersonaFisica2.Controls.Add(Me.GBDocumentoIdentificativo)
        Me.GBPersonaFisica2.Controls.Add(Me.lblLabel12)
        Me.GBPersonaFisica2.Controls.Add(Me.lblLabelComuneNascita)
        Me.GBPersonaFisica2.Controls.Add(Me.ComuneNascita)
        Me.GBPersonaFisica2.Controls.Add(Me.Natoil)
        Me.GBPersonaFisica2.Controls.Add(Me.GBSesso2)
        Me.GBPersonaFisica2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPersonaFisica2.ForeColor = System.Drawing.Color.Black
        Me.GBPersonaFisica2.Location = New System.Drawing.Point(17, 12)
        Me.GBPersonaFisica2.Name = "GBPersonaFisica2"
        Me.GBPersonaFisica2.Size = New System.Drawing.Size(764, 136)
        Me.GBPersonaFisica2.TabIndex = 0
        Me.GBPersonaFisica2.TabStop = False
        Me.GBPersonaFisica2.Text = "Persona fisica"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(170, 44)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel6.TabIndex = 7
        Me.UltraLabel6.Text = "Stato"
        '
        'StatoNascita
        '
        Appearance25.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.StatoNascita.Appearance = Appearance25
        Me.StatoNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.StatoNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoNascita.Location = New System.Drawing.Point(228, 40)
        Me.StatoNascita.Name = "StatoNascita"
        Me.StatoNascita.Size = New System.Drawing.Size(170, 21)
        Me.StatoNascita.TabIndex = 8
        '
        'lblLabelProvinciaNascita
        '
        Me.lblLabelProvinciaNascita.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaNascita.Location = New System.Drawing.Point(169, 21)
        Me.lblLabelProvinciaNascita.Name = "lblLabelProvinciaNascita"
        Me.lblLabelProvinciaNascita.Size = New System.Drawing.Size(51, 14)
        Me.lblLabelProvinciaNascita.TabIndex = 2
        Me.lblLabelProvinciaNascita.Text = "Provincia"
        '
        'CodiceFiscale
        '
        Appearance26.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.CodiceFiscale.Appearance = Appearance26
        Appearance39.Image = CType(resources.GetObject("Appearance39.Image"), Object)
        EditorButton3.Appearance = Appearance39
        Me.CodiceFiscale.ButtonsRight.Add(EditorButton3)
        Me.CodiceFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscale.Location = New System.Drawing.Point(525, 40)
        Me.CodiceFiscale.MaxLength = 16
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(191, 21)
        Me.CodiceFiscale.TabIndex = 10
        '
        'lblLabel10
        '
        Me.lblLabel10.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel10.Location = New System.Drawing.Point(439, 44)
        Me.lblLabel10.Name = "lblLabel10"
        Me.lblLabel10.Size = New System.Drawing.Size(79, 14)
        Me.lblLabel10.TabIndex = 9
        Me.lblLabel10.Text = "Codice Fiscale"
        '
        'Provincia2
        '
        Appearance35.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Provincia2.Appearance = Appearance35
        Me.Provincia2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Provincia2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia2.Location = New System.Drawing.Point(228, 17)
        Me.Provincia2.Name = "Provincia2"
        Me.Provincia2.Size = New System.Drawing.Size(50, 21)
        Me.Provincia2.TabIndex = 3
        '
        'GBDocumentoIdentificativo
        '
        Me.GBDocumentoIdentificativo.BackColor = System.Drawing.Color.Transparent
        Me.GBDocumentoIdentificativo.Controls.Add(Me.Provincia3)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.lblLabel18)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.DocumentoRilasciatoda)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.lblLabel19)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.ValidoFinoA)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.lblLabel17)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.DocumentoRilasciatodalComune)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.lblLabel16)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.DataRilascioDocumento)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.NumeroDocumento)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.lblLabel15)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.lblLabel14)
        Me.GBDocumentoIdentificativo.Controls.Add(Me.TipoDocumento)
        Me.GBDocumentoIdentificativo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
