Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nominativo))
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance

        Me.GBDocumentoIdentificativo.ForeColor = System.Drawing.Color.Black
        Me.GBDocumentoIdentificativo.Location = New System.Drawing.Point(9, 65)
        Me.GBDocumentoIdentificativo.Name = "GBDocumentoIdentificativo"
        Me.GBDocumentoIdentificativo.Size = New System.Drawing.Size(745, 66)
        Me.GBDocumentoIdentificativo.TabIndex = 11
        Me.GBDocumentoIdentificativo.TabStop = False
        Me.GBDocumentoIdentificativo.Text = "Documento identificativo"
        '
        'Provincia3
        '
        Me.Provincia3.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Provincia3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Provincia3.Location = New System.Drawing.Point(249, 41)
        Me.Provincia3.Name = "Provincia3"
        Me.Provincia3.Size = New System.Drawing.Size(50, 21)
        Me.Provincia3.TabIndex = 9
        '
        'lblLabel18
        '
        Me.lblLabel18.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel18.Location = New System.Drawing.Point(228, 45)
        Me.lblLabel18.Name = "lblLabel18"
        Me.lblLabel18.Size = New System.Drawing.Size(13, 14)
        Me.lblLabel18.TabIndex = 8
        Me.lblLabel18.Text = "di"
        '
        'DocumentoRilasciatoda
        '
        Appearance11.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DocumentoRilasciatoda.Appearance = Appearance11
        Me.DocumentoRilasciatoda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem1.DataValue = "Ambasciata"
        ValueListItem1.DisplayText = "Ambasciata"
        ValueListItem2.DataValue = "Comune"
        ValueListItem2.DisplayText = "Comune"
        ValueListItem3.DataValue = "MCTC"
        ValueListItem3.DisplayText = "MCTC"
        ValueListItem4.DataValue = "Ministero Affari Esteri"
        ValueListItem4.DisplayText = "Ministero Affari Esteri"
        ValueListItem5.DataValue = "Ministero Affari Interni"
        ValueListItem5.DisplayText = "Ministero Affari Interni"
        ValueListItem6.DataValue = "Prefettura"
        ValueListItem6.DisplayText = "Prefettura"
        ValueListItem7.DataValue = "Questura"
        ValueListItem7.DisplayText = "Questura"
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem1)
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem2)
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem3)
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem4)
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem5)
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem6)
        Me.DocumentoRilasciatoda.Items.Add(ValueListItem7)
        Me.DocumentoRilasciatoda.Location = New System.Drawing.Point(83, 41)
        Me.DocumentoRilasciatoda.MaxLength = 100
        Me.DocumentoRilasciatoda.Name = "DocumentoRilasciatoda"
        Me.DocumentoRilasciatoda.Size = New System.Drawing.Size(138, 21)
        Me.DocumentoRilasciatoda.TabIndex = 7
        '
        'lblLabel19
        '
        Me.lblLabel19.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel19.Location = New System.Drawing.Point(576, 46)
        Me.lblLabel19.Name = "lblLabel19"
        Me.lblLabel19.Size = New System.Drawing.Size(66, 14)
        Me.lblLabel19.TabIndex = 11
        Me.lblLabel19.Text = "Valido fino a"
        '
        'ValidoFinoA
        '
        Me.ValidoFinoA.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.ValidoFinoA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidoFinoA.Location = New System.Drawing.Point(648, 41)
        Me.ValidoFinoA.Name = "ValidoFinoA"
        Me.ValidoFinoA.Size = New System.Drawing.Size(90, 21)
        Me.ValidoFinoA.TabIndex = 12
        Me.ValidoFinoA.Value = Nothing
        '
        'lblLabel17
        '
        Me.lblLabel17.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel17.Location = New System.Drawing.Point(11, 45)
        Me.lblLabel17.Name = "lblLabel17"
        Me.lblLabel17.Size = New System.Drawing.Size(69, 14)
        Me.lblLabel17.TabIndex = 6
        Me.lblLabel17.Text = "Rilasciato da"
        '
        'DocumentoRilasciatodalComune
        '
        Me.DocumentoRilasciatodalComune.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.DocumentoRilasciatodalComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DocumentoRilasciatodalComune.Location = New System.Drawing.Point(304, 41)
        Me.DocumentoRilasciatodalComune.Name = "DocumentoRilasciatodalComune"
        Me.DocumentoRilasciatodalComune.Size = New System.Drawing.Size(264, 21)
        Me.DocumentoRilasciatodalComune.TabIndex = 10
        '
        'lblLabel16
        '
        Me.lblLabel16.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel16.Location = New System.Drawing.Point(576, 19)
        Me.lblLabel16.Name = "lblLabel16"
        Me.lblLabel16.Size = New System.Drawing.Size(67, 14)
        Me.lblLabel16.TabIndex = 4
        Me.lblLabel16.Text = "Data rilascio"
        '
        'DataRilascioDocumento
        '
        Appearance4.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DataRilascioDocumento.Appearance = Appearance4
        Me.DataRilascioDocumento.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.DataRilascioDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRilascioDocumento.Location = New System.Drawing.Point(648, 16)
        Me.DataRilascioDocumento.Name = "DataRilascioDocumento"
        Me.DataRilascioDocumento.Size = New System.Drawing.Size(90, 21)
        Me.DataRilascioDocumento.TabIndex = 5
        Me.DataRilascioDocumento.Value = Nothing
        '
        'NumeroDocumento
        '
        Appearance5.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.NumeroDocumento.Appearance = Appearance5
        Me.NumeroDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumeroDocumento.Location = New System.Drawing.Point(250, 16)
        Me.NumeroDocumento.MaxLength = 20
        Me.NumeroDocumento.Name = "NumeroDocumento"
        Me.NumeroDocumento.Size = New System.Drawing.Size(160, 21)
        Me.NumeroDocumento.TabIndex = 3
        '
        'lblLabel15
        '
        Me.lblLabel15.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel15.Location = New System.Drawing.Point(228, 19)
        Me.lblLabel15.Name = "lblLabel15"
        Me.lblLabel15.Size = New System.Drawing.Size(17, 14)
        Me.lblLabel15.TabIndex = 2
        Me.lblLabel15.Text = "N°"
        '
        'lblLabel14
        '
        Me.lblLabel14.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel14.Location = New System.Drawing.Point(11, 19)
        Me.lblLabel14.Name = "lblLabel14"
        Me.lblLabel14.Size = New System.Drawing.Size(26, 14)
        Me.lblLabel14.TabIndex = 0
        Me.lblLabel14.Text = "Tipo"
        '
        'TipoDocumento
        '
        Appearance10.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TipoDocumento.Appearance = Appearance10
        Me.TipoDocumento.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.TipoDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoDocumento.Location = New System.Drawing.Point(48, 16)
        Me.TipoDocumento.Name = "TipoDocumento"
        Me.TipoDocumento.Size = New System.Drawing.Size(172, 21)
        Me.TipoDocumento.TabIndex = 1
        '
        'lblLabel12
        '
        Me.lblLabel12.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel12.Location = New System.Drawing.Point(9, 21)
        Me.lblLabel12.Name = "lblLabel12"
        Me.lblLabel12.Size = New System.Drawing.Size(36, 14)
        Me.lblLabel12.TabIndex = 0
        Me.lblLabel12.Text = "Nato il"
        '
        'lblLabelComuneNascita
        '
        Me.lblLabelComuneNascita.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelComuneNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelComuneNascita.Location = New System.Drawing.Point(292, 21)
        Me.lblLabelComuneNascita.Name = "lblLabelComuneNascita"
        Me.lblLabelComuneNascita.Size = New System.Drawing.Size(98, 14)
        Me.lblLabelComuneNascita.TabIndex = 4
        Me.lblLabelComuneNascita.Text = "Comune di nascita"
        '
        'ComuneNascita
        '
        Appearance9.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ComuneNascita.Appearance = Appearance9
        Me.ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ComuneNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneNascita.Location = New System.Drawing.Point(397, 17)
        Me.ComuneNascita.MaxLength = 60
        Me.ComuneNascita.Name = "ComuneNascita"
        Me.ComuneNascita.Size = New System.Drawing.Size(319, 21)
        Me.ComuneNascita.TabIndex = 5
        '
        'Natoil
        '
        Appearance7.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Natoil.Appearance = Appearance7
        Me.Natoil.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.Natoil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Natoil.Location = New System.Drawing.Point(49, 17)
        Me.Natoil.Name = "Nato il"
        Me.Natoil.Size = New System.Drawing.Size(90, 21)
        Me.Natoil.TabIndex = 1
        Me.Natoil.Value = Nothing
        '
        'GBSesso2
        '
        Me.GBSesso2.Controls.Add(Me.SessoDocumentoM)
        Me.GBSesso2.Controls.Add(Me.SessoDocumentoF)
        Me.GBSesso2.Location = New System.Drawing.Point(8, 33)
        Me.GBSesso2.Name = "GBSesso2"
        Me.GBSesso2.Size = New System.Drawing.Size(153, 31)
        Me.GBSesso2.TabIndex = 6
        Me.GBSesso2.TabStop = False
        '
        'SessoDocumentoM
        '
        Me.SessoDocumentoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoDocumentoM.Location = New System.Drawing.Point(79, 8)
        Me.SessoDocumentoM.Name = "SessoDocumentoM"
        Me.SessoDocumentoM.Size = New System.Drawing.Size(67, 17)
        Me.SessoDocumentoM.TabIndex = 1
        Me.SessoDocumentoM.Text = "Maschio"
        Me.SessoDocumentoM.UseVisualStyleBackColor = True
        '
        'SessoDocumentoF
        '
        Me.SessoDocumentoF.AutoSize = True
        Me.SessoDocumentoF.Checked = True
        Me.SessoDocumentoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoDocumentoF.Location = New System.Drawing.Point(8, 10)
        Me.SessoDocumentoF.Name = "SessoDocumentoF"
        Me.SessoDocumentoF.Size = New System.Drawing.Size(67, 17)
        Me.SessoDocumentoF.TabIndex = 0
        Me.SessoDocumentoF.TabStop = True
        Me.SessoDocumentoF.Text = "Femmina"
        Me.SessoDocumentoF.UseVisualStyleBackColor = True
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.Allegati1)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(799, 501)
        '
        'Allegati1
        '
        Me.Allegati1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Allegati1.BackColor = System.Drawing.Color.White
        Me.Allegati1.Location = New System.Drawing.Point(13, 97)
        Me.Allegati1.Name = "Allegati1"
        Me.Allegati1.Size = New System.Drawing.Size(776, 369)
        Me.Allegati1.TabIndex = 0
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.pagCriteri2)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(799, 501)
        '
        'pagCriteri2
        '
        Me.pagCriteri2.Controls.Add(Me.pagDatiPrincipali)
        Me.pagCriteri2.Controls.Add(Me.pagCriteriCliente)
        Me.pagCriteri2.Controls.Add(Me.pagCriteri1)
        Me.pagCriteri2.Controls.Add(Me.TabPage2)
        Me.pagCriteri2.Location = New System.Drawing.Point(10, 3)
        Me.pagCriteri2.Name = "pagCriteri2"
        Me.pagCriteri2.SelectedIndex = 0
        Me.pagCriteri2.Size = New System.Drawing.Size(756, 490)
        Me.pagCriteri2.TabIndex = 0
        '
        'pagDatiPrincipali
        '
        Me.pagDatiPrincipali.Controls.Add(Me.txtComportamento)
        Me.pagDatiPrincipali.Controls.Add(Me.lblComportamento)
        Me.pagDatiPrincipali.Controls.Add(Me.grpOperazione)
        Me.pagDatiPrincipali.Controls.Add(Me.grpSvolgimento)
        Me.pagDatiPrincipali.Controls.Add(Me.txtAttEconomica)
        Me.pagDatiPrincipali.Controls.Add(Me.lblAttEconomica)
        Me.pagDatiPrincipali.Controls.Add(Me.grpPrestazione)
        Me.pagDatiPrincipali.Location = New System.Drawing.Point(4, 22)
        Me.pagDatiPrincipali.Name = "pagDatiPrincipali"
        Me.pagDatiPrincipali.Padding = New System.Windows.Forms.Padding(3)
        Me.pagDatiPrincipali.Size = New System.Drawing.Size(748, 464)
        Me.pagDatiPrincipali.TabIndex = 0
        Me.pagDatiPrincipali.Text = "Dati principali"
        Me.pagDatiPrincipali.UseVisualStyleBackColor = True
        '
        'txtComportamento
        '
        Appearance6.BackColor = System.Drawing.Color.White
        Me.txtComportamento.Appearance = Appearance6
        Me.txtComportamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComportamento.Location = New System.Drawing.Point(24, 425)
        Me.txtComportamento.MaxLength = 50
        Me.txtComportamento.Name = "txtComportamento"
        Me.txtComportamento.Size = New System.Drawing.Size(435, 21)
        Me.txtComportamento.TabIndex = 6
        '
        'lblComportamento
        '
        Me.lblComportamento.BackColor = System.Drawing.Color.Transparent
        Me.lblComportamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComportamento.Location = New System.Drawing.Point(24, 395)
        Me.lblComportamento.Name = "lblComportamento"
        Me.lblComportamento.Size = New System.Drawing.Size(687, 37)
        Me.lblComportamento.TabIndex = 5
        Me.lblComportamento.Text = "Comportamento tenuto dal cliente (a norma, anomalo, cliente non presente fisicamen" & _
            "te, comportamento non trasparente e collaborativo, difficoltà nell’individuazione" & _
            " del titolare effettivo etc)"
        '
        'grpOperazione
        '
        Me.grpOperazione.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpOperazione.BackColor = System.Drawing.Color.Transparent
        Me.grpOperazione.Controls.Add(Me.rdbAltro)
        Me.grpOperazione.Controls.Add(Me.rdbAffAzienda)
        Me.grpOperazione.Controls.Add(Me.rdbCessRilAzienda)
        Me.grpOperazione.Controls.Add(Me.rdbLocazione)
        Me.grpOperazione.Controls.Add(Me.rdbCompravendita)
        Me.grpOperazione.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOperazione.ForeColor = System.Drawing.Color.Black
        Me.grpOperazione.Location = New System.Drawing.Point(25, 302)
        Me.grpOperazione.Name = "grpOperazione"
        Me.grpOperazione.Size = New System.Drawing.Size(651, 52)
        Me.grpOperazione.TabIndex = 4
        Me.grpOperazione.TabStop = False
        Me.grpOperazione.Text = "Tipo e scopo operazione"
        '
        'rdbAltro
        '
        Me.rdbAltro.AutoSize = True
        Me.rdbAltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAltro.Location = New System.Drawing.Point(570, 21)
        Me.rdbAltro.Name = "rdbAltro"
        Me.rdbAltro.Size = New System.Drawing.Size(53, 20)
        Me.rdbAltro.TabIndex = 4
        Me.rdbAltro.Text = "Altro"
        Me.rdbAltro.UseVisualStyleBackColor = True
        '
        'rdbAffAzienda
        '
        Me.rdbAffAzienda.AutoSize = True
        Me.rdbAffAzienda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAffAzienda.Location = New System.Drawing.Point(440, 21)
        Me.rdbAffAzienda.Name = "rdbAffAzienda"
        Me.rdbAffAzienda.Size = New System.Drawing.Size(109, 20)
        Me.rdbAffAzienda.TabIndex = 3
        Me.rdbAffAzienda.Text = "Affitto azienda"
        Me.rdbAffAzienda.UseVisualStyleBackColor = True
        '
        'rdbCessRilAzienda
        '
        Me.rdbCessRilAzienda.AutoSize = True
        Me.rdbCessRilAzienda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbCessRilAzienda.Location = New System.Drawing.Point(234, 21)
        Me.rdbCessRilAzienda.Name = "rdbCessRilAzienda"
        Me.rdbCessRilAzienda.Size = New System.Drawing.Size(200, 20)
        Me.rdbCessRilAzienda.TabIndex = 2
        Me.rdbCessRilAzienda.Text = "Cessazione / Rilievo azienda"
        Me.rdbCessRilAzienda.UseVisualStyleBackColor = True
        '
        'rdbLocazione
        '
        Me.rdbLocazione.AutoSize = True
        Me.rdbLocazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbLocazione.Location = New System.Drawing.Point(136, 21)
        Me.rdbLocazione.Name = "rdbLocazione"
        Me.rdbLocazione.Size = New System.Drawing.Size(88, 20)
        Me.rdbLocazione.TabIndex = 1
        Me.rdbLocazione.Text = "Locazione"
        Me.rdbLocazione.UseVisualStyleBackColor = True
        '
        'rdbCompravendita
        '
        Me.rdbCompravendita.AutoSize = True
        Me.rdbCompravendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbCompravendita.Location = New System.Drawing.Point(12, 21)
        Me.rdbCompravendita.Name = "rdbCompravendita"
        Me.rdbCompravendita.Size = New System.Drawing.Size(118, 20)
        Me.rdbCompravendita.TabIndex = 0
        Me.rdbCompravendita.Text = "Compravendita"
        Me.rdbCompravendita.UseVisualStyleBackColor = True
        '
        'grpSvolgimento
        '
        Me.grpSvolgimento.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpSvolgimento.BackColor = System.Drawing.Color.Transparent
        Me.grpSvolgimento.Controls.Add(Me.UltraLabel21)
        Me.grpSvolgimento.Controls.Add(Me.UltraLabel20)
        Me.grpSvolgimento.Controls.Add(Me.rdbMandato)
        Me.grpSvolgimento.Controls.Add(Me.rdbIncarico)
        Me.grpSvolgimento.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSvolgimento.ForeColor = System.Drawing.Color.Black
        Me.grpSvolgimento.Location = New System.Drawing.Point(25, 122)
        Me.grpSvolgimento.Name = "grpSvolgimento"
        Me.grpSvolgimento.Size = New System.Drawing.Size(651, 174)
        Me.grpSvolgimento.TabIndex = 3
        Me.grpSvolgimento.TabStop = False
        Me.grpSvolgimento.Text = "Modalità di svolgimento"
        '
        'UltraLabel21
        '
        Me.UltraLabel21.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel21.Location = New System.Drawing.Point(188, 23)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(457, 82)
        Me.UltraLabel21.TabIndex = 7
        Me.UltraLabel21.Text = resources.GetString("UltraLabel21.Text")
        '
        'UltraLabel20
        '
        Me.UltraLabel20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel20.Location = New System.Drawing.Point(188, 111)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(453, 57)
        Me.UltraLabel20.TabIndex = 6
        Me.UltraLabel20.Text = resources.GetString("UltraLabel20.Text")
        '
        'rdbMandato
        '
        Me.rdbMandato.AutoSize = True
        Me.rdbMandato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbMandato.Location = New System.Drawing.Point(6, 111)
        Me.rdbMandato.Name = "rdbMandato"
        Me.rdbMandato.Size = New System.Drawing.Size(79, 20)
        Me.rdbMandato.TabIndex = 1
        Me.rdbMandato.Text = "Mandato"
        Me.rdbMandato.UseVisualStyleBackColor = True
        '
        'rdbIncarico
        '
        Me.rdbIncarico.AutoSize = True
        Me.rdbIncarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbIncarico.Location = New System.Drawing.Point(6, 21)
        Me.rdbIncarico.Name = "rdbIncarico"
        Me.rdbIncarico.Size = New System.Drawing.Size(160, 20)
        Me.rdbIncarico.TabIndex = 0
        Me.rdbIncarico.Text = "Incarico di mediazione"
        Me.rdbIncarico.UseVisualStyleBackColor = True
        '
        'txtAttEconomica
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Me.txtAttEconomica.Appearance = Appearance3
        Me.txtAttEconomica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAttEconomica.Location = New System.Drawing.Point(213, 15)
        Me.txtAttEconomica.MaxLength = 50
        Me.txtAttEconomica.Name = "txtAttEconomica"
        Me.txtAttEconomica.Size = New System.Drawing.Size(435, 21)
        Me.txtAttEconomica.TabIndex = 1
        '
        'lblAttEconomica
        '
        Me.lblAttEconomica.BackColor = System.Drawing.Color.Transparent
        Me.lblAttEconomica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttEconomica.Location = New System.Drawing.Point(27, 16)
        Me.lblAttEconomica.Name = "lblAttEconomica"
        Me.lblAttEconomica.Size = New System.Drawing.Size(180, 14)
        Me.lblAttEconomica.TabIndex = 0
        Me.lblAttEconomica.Text = "Attività economica del cliente"
        '
        'grpPrestazione
        '
        Me.grpPrestazione.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpPrestazione.BackColor = System.Drawing.Color.Transparent
        Me.grpPrestazione.Controls.Add(Me.rdbPrestazioneOccasionale)
        Me.grpPrestazione.Controls.Add(Me.rdbPrestazioneContinuativa)
        Me.grpPrestazione.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPrestazione.ForeColor = System.Drawing.Color.Black
        Me.grpPrestazione.Location = New System.Drawing.Point(25, 52)
        Me.grpPrestazione.Name = "grpPrestazione"
        Me.grpPrestazione.Size = New System.Drawing.Size(380, 52)
        Me.grpPrestazione.TabIndex = 2
        Me.grpPrestazione.TabStop = False
        Me.grpPrestazione.Text = "Prestazione dell'agenzia verso il cliente"
        '
        'rdbPrestazioneOccasionale
        '
        Me.rdbPrestazioneOccasionale.AutoSize = True
        Me.rdbPrestazioneOccasionale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPrestazioneOccasionale.Location = New System.Drawing.Point(198, 21)
        Me.rdbPrestazioneOccasionale.Name = "rdbPrestazioneOccasionale"
        Me.rdbPrestazioneOccasionale.Size = New System.Drawing.Size(174, 20)
        Me.rdbPrestazioneOccasionale.TabIndex = 1
        Me.rdbPrestazioneOccasionale.Text = "Prestazione occasionale"
        Me.rdbPrestazioneOccasionale.UseVisualStyleBackColor = True
        '
        'rdbPrestazioneContinuativa
        '
        Me.rdbPrestazioneContinuativa.AutoSize = True
        Me.rdbPrestazioneContinuativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPrestazioneContinuativa.Location = New System.Drawing.Point(12, 21)
        Me.rdbPrestazioneContinuativa.Name = "rdbPrestazioneContinuativa"
        Me.rdbPrestazioneContinuativa.Size = New System.Drawing.Size(171, 20)
        Me.rdbPrestazioneContinuativa.TabIndex = 0
        Me.rdbPrestazioneContinuativa.Text = "Prestazione continuativa"
        Me.rdbPrestazioneContinuativa.UseVisualStyleBackColor = True
        '
        'pagCriteriCliente
        '
        Me.pagCriteriCliente.Controls.Add(Me.ValutazioneTotaleRischioClienti)
        Me.pagCriteriCliente.Controls.Add(Me.UltraLabel13)
        Me.pagCriteriCliente.Controls.Add(Me.grpArea)
        Me.pagCriteriCliente.Controls.Add(Me.grpComportamentoOperazione)
        Me.pagCriteriCliente.Controls.Add(Me.grpAttSvolta)
        Me.pagCriteriCliente.Controls.Add(Me.grpNaturaGiuridica)
        Me.pagCriteriCliente.Controls.Add(Me.UltraLabel8)
        Me.pagCriteriCliente.Location = New System.Drawing.Point(4, 22)
        Me.pagCriteriCliente.Name = "pagCriteriCliente"
        Me.pagCriteriCliente.Padding = New System.Windows.Forms.Padding(3)
        Me.pagCriteriCliente.Size = New System.Drawing.Size(748, 464)
        Me.pagCriteriCliente.TabIndex = 1
        Me.pagCriteriCliente.Text = "Criteri con riferimento al tipo di cliente"
        Me.pagCriteriCliente.UseVisualStyleBackColor = True
        '
        'ValutazioneTotaleRischioClienti
        '
        Me.ValutazioneTotaleRischioClienti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValutazioneTotaleRischioClienti.Location = New System.Drawing.Point(636, 440)
        Me.ValutazioneTotaleRischioClienti.Name = "ValutazioneTotaleRischioClienti"
        Me.ValutazioneTotaleRischioClienti.ReadOnly = True
        Me.ValutazioneTotaleRischioClienti.Size = New System.Drawing.Size(64, 22)
        Me.ValutazioneTotaleRischioClienti.TabIndex = 6
        Me.ValutazioneTotaleRischioClienti.Text = "4"
        Me.ValutazioneTotaleRischioClienti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraLabel13
        '
        Me.UltraLabel13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(535, 444)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(97, 14)
        Me.UltraLabel13.TabIndex = 5
        Me.UltraLabel13.Text = "T O T A L E"
        '
        'grpArea
        '
        Me.grpArea.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpArea.BackColor = System.Drawing.Color.Transparent
        Me.grpArea.Controls.Add(Me.ValutazioneArea)
        Me.grpArea.Controls.Add(Me.rdbPaeseRischio)
        Me.grpArea.Controls.Add(Me.UltraLabel12)
        Me.grpArea.Controls.Add(Me.rdbExtraUE)
        Me.grpArea.Controls.Add(Me.rdbUE)
        Me.grpArea.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpArea.ForeColor = System.Drawing.Color.Black
        Me.grpArea.Location = New System.Drawing.Point(33, 320)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Size = New System.Drawing.Size(692, 111)
        Me.grpArea.TabIndex = 4
        Me.grpArea.TabStop = False
        Me.grpArea.Text = "Area geografica di residenza o sede"
        '
        'ValutazioneArea
        '
        Me.ValutazioneArea.Location = New System.Drawing.Point(629, 20)
        Me.ValutazioneArea.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneArea.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneArea.Name = "ValutazioneArea"
        Me.ValutazioneArea.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneArea.TabIndex = 3
        Me.ValutazioneArea.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdbPaeseRischio
        '
        Me.rdbPaeseRischio.AutoSize = True
        Me.rdbPaeseRischio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPaeseRischio.Location = New System.Drawing.Point(443, 20)
        Me.rdbPaeseRischio.Name = "rdbPaeseRischio"
        Me.rdbPaeseRischio.Size = New System.Drawing.Size(119, 20)
        Me.rdbPaeseRischio.TabIndex = 2
        Me.rdbPaeseRischio.Text = "Paese a rischio"
        Me.rdbPaeseRischio.UseVisualStyleBackColor = True
        '
        'UltraLabel12
        '
        Me.UltraLabel12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(10, 49)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(657, 56)
        Me.UltraLabel12.TabIndex = 4
        Me.UltraLabel12.Text = resources.GetString("UltraLabel12.Text")
        '
        'rdbExtraUE
        '
        Me.rdbExtraUE.AutoSize = True
        Me.rdbExtraUE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExtraUE.Location = New System.Drawing.Point(222, 20)
        Me.rdbExtraUE.Name = "rdbExtraUE"
        Me.rdbExtraUE.Size = New System.Drawing.Size(199, 20)
        Me.rdbExtraUE.TabIndex = 1
        Me.rdbExtraUE.Text = "Paese extra Unione Europea"
        Me.rdbExtraUE.UseVisualStyleBackColor = True
        '
        'rdbUE
        '
        Me.rdbUE.AutoSize = True
        Me.rdbUE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbUE.Location = New System.Drawing.Point(10, 21)
        Me.rdbUE.Name = "rdbUE"
        Me.rdbUE.Size = New System.Drawing.Size(194, 20)
        Me.rdbUE.TabIndex = 0
        Me.rdbUE.Text = "Paese nell' Unione Europea"
        Me.rdbUE.UseVisualStyleBackColor = True
        '
        'grpComportamentoOperazione
        '
        Me.grpComportamentoOperazione.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpComportamentoOperazione.BackColor = System.Drawing.Color.Transparent
        Me.grpComportamentoOperazione.Controls.Add(Me.ValutazioneComportamento)
        Me.grpComportamentoOperazione.Controls.Add(Me.UltraLabel11)
        Me.grpComportamentoOperazione.Controls.Add(Me.rdbCompAnomalo)
        Me.grpComportamentoOperazione.Controls.Add(Me.rdbCompNorma)
        Me.grpComportamentoOperazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpComportamentoOperazione.ForeColor = System.Drawing.Color.Black
        Me.grpComportamentoOperazione.Location = New System.Drawing.Point(33, 230)
        Me.grpComportamentoOperazione.Name = "grpComportamentoOperazione"
        Me.grpComportamentoOperazione.Size = New System.Drawing.Size(692, 84)
        Me.grpComportamentoOperazione.TabIndex = 3
        Me.grpComportamentoOperazione.TabStop = False
        Me.grpComportamentoOperazione.Text = "Comportamento tenuto al momento dell'operazione"
        '
        'ValutazioneComportamento
        '
        Me.ValutazioneComportamento.Location = New System.Drawing.Point(629, 21)
        Me.ValutazioneComportamento.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneComportamento.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneComportamento.Name = "ValutazioneComportamento"
        Me.ValutazioneComportamento.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneComportamento.TabIndex = 2
        Me.ValutazioneComportamento.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel11
        '
        Appearance2.TextHAlign = Infragistics.Win.HAlign.Center
        Me.UltraLabel11.Appearance = Appearance2
        Me.UltraLabel11.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(0, 55)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(599, 23)
        Me.UltraLabel11.TabIndex = 3
        Me.UltraLabel11.Text = "(NOTA: Comportamento anomalo: reticente, omissivo o poco collaborativo)"
        '
        'rdbCompAnomalo
        '
        Me.rdbCompAnomalo.AutoSize = True
        Me.rdbCompAnomalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbCompAnomalo.Location = New System.Drawing.Point(124, 24)
        Me.rdbCompAnomalo.Name = "rdbCompAnomalo"
        Me.rdbCompAnomalo.Size = New System.Drawing.Size(80, 20)
        Me.rdbCompAnomalo.TabIndex = 1
        Me.rdbCompAnomalo.Text = "Anomalo"
        Me.rdbCompAnomalo.UseVisualStyleBackColor = True
        '
        'rdbCompNorma
        '
        Me.rdbCompNorma.AutoSize = True
        Me.rdbCompNorma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbCompNorma.Location = New System.Drawing.Point(10, 24)
        Me.rdbCompNorma.Name = "rdbCompNorma"
        Me.rdbCompNorma.Size = New System.Drawing.Size(99, 20)
        Me.rdbCompNorma.TabIndex = 0
        Me.rdbCompNorma.Text = "Nella norma"
        Me.rdbCompNorma.UseVisualStyleBackColor = True
        '
        'grpAttSvolta
        '
        Me.grpAttSvolta.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpAttSvolta.BackColor = System.Drawing.Color.Transparent
        Me.grpAttSvolta.Controls.Add(Me.ValutazioneAttivita)
        Me.grpAttSvolta.Controls.Add(Me.UltraLabel10)
        Me.grpAttSvolta.Controls.Add(Me.rdbAttAnomala)
        Me.grpAttSvolta.Controls.Add(Me.rdbAttNorma)
        Me.grpAttSvolta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAttSvolta.ForeColor = System.Drawing.Color.Black
        Me.grpAttSvolta.Location = New System.Drawing.Point(32, 124)
        Me.grpAttSvolta.Name = "grpAttSvolta"
        Me.grpAttSvolta.Size = New System.Drawing.Size(692, 100)
        Me.grpAttSvolta.TabIndex = 2
        Me.grpAttSvolta.TabStop = False
        Me.grpAttSvolta.Text = "Prevalente attività svolta tenendo conto delle modalità operative, struttura e mez" & _
            "zi impiegati"
        '
        'ValutazioneAttivita
        '
        Me.ValutazioneAttivita.Location = New System.Drawing.Point(629, 26)
        Me.ValutazioneAttivita.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneAttivita.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneAttivita.Name = "ValutazioneAttivita"
        Me.ValutazioneAttivita.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneAttivita.TabIndex = 2
        Me.ValutazioneAttivita.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel10
        '
        Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
        Me.UltraLabel10.Appearance = Appearance1
        Me.UltraLabel10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(0, 55)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(600, 31)
        Me.UltraLabel10.TabIndex = 3
        Me.UltraLabel10.Text = "(NOTA: Attività anomala: rischio crescente per utilizzo di strutture non coerenti" & _
            " con il tipo di attività, operazioni in contanti, investimenti a prezzi anomali," & _
            " .. )"
        '
        'rdbAttAnomala
        '
        Me.rdbAttAnomala.AutoSize = True
        Me.rdbAttAnomala.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAttAnomala.Location = New System.Drawing.Point(121, 26)
        Me.rdbAttAnomala.Name = "rdbAttAnomala"
        Me.rdbAttAnomala.Size = New System.Drawing.Size(121, 20)
        Me.rdbAttAnomala.TabIndex = 1
        Me.rdbAttAnomala.Text = "Attività anomala"
        Me.rdbAttAnomala.UseVisualStyleBackColor = True
        '
        'rdbAttNorma
        '
        Me.rdbAttNorma.AutoSize = True
        Me.rdbAttNorma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAttNorma.Location = New System.Drawing.Point(10, 26)
        Me.rdbAttNorma.Name = "rdbAttNorma"
        Me.rdbAttNorma.Size = New System.Drawing.Size(99, 20)
        Me.rdbAttNorma.TabIndex = 0
        Me.rdbAttNorma.Text = "Nella norma"
        Me.rdbAttNorma.UseVisualStyleBackColor = True
        '
        'grpNaturaGiuridica
        '
        Me.grpNaturaGiuridica.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpNaturaGiuridica.BackColor = System.Drawing.Color.Transparent
        Me.grpNaturaGiuridica.Controls.Add(Me.ValutazioneNaturaGiuridica)
        Me.grpNaturaGiuridica.Controls.Add(Me.UltraLabel9)
        Me.grpNaturaGiuridica.Controls.Add(Me.rdbSocCapitali)
        Me.grpNaturaGiuridica.Controls.Add(Me.rdbSocPersone)
        Me.grpNaturaGiuridica.Controls.Add(Me.rdbDittaPersona)
        Me.grpNaturaGiuridica.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNaturaGiuridica.ForeColor = System.Drawing.Color.Black
        Me.grpNaturaGiuridica.Location = New System.Drawing.Point(32, 41)
        Me.grpNaturaGiuridica.Name = "grpNaturaGiuridica"
        Me.grpNaturaGiuridica.Size = New System.Drawing.Size(692, 77)
        Me.grpNaturaGiuridica.TabIndex = 1
        Me.grpNaturaGiuridica.TabStop = False
        Me.grpNaturaGiuridica.Text = "Natura giuridica "
    End Sub
End Class
