Partial Class Prestazione
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Prestazione))
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EditorButton18 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab11 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'UltraLabel42
        '
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Center
        Me.UltraLabel42.Appearance = Appearance5
        Me.UltraLabel42.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel42.Location = New System.Drawing.Point(451, 20)
        Me.UltraLabel42.Name = "UltraLabel42"
        Me.UltraLabel42.Size = New System.Drawing.Size(230, 25)
        Me.UltraLabel42.TabIndex = 4
        Me.UltraLabel42.Text = "(NOTA: Valutazione sul tipo di operazione)"
        '
        'rdbFuoriNorma
        '
        Me.rdbFuoriNorma.AutoSize = True
        Me.rdbFuoriNorma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFuoriNorma.Location = New System.Drawing.Point(121, 21)
        Me.rdbFuoriNorma.Name = "rdbFuoriNorma"
        Me.rdbFuoriNorma.Size = New System.Drawing.Size(105, 17)
        Me.rdbFuoriNorma.TabIndex = 1
        Me.rdbFuoriNorma.Text = "Fuori della norma"
        Me.rdbFuoriNorma.UseVisualStyleBackColor = True
        '
        'rdbNormale
        '
        Me.rdbNormale.AutoSize = True
        Me.rdbNormale.Checked = True
        Me.rdbNormale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbNormale.Location = New System.Drawing.Point(10, 21)
        Me.rdbNormale.Name = "rdbNormale"
        Me.rdbNormale.Size = New System.Drawing.Size(64, 17)
        Me.rdbNormale.TabIndex = 0
        Me.rdbNormale.TabStop = True
        Me.rdbNormale.Text = "Normale"
        Me.rdbNormale.UseVisualStyleBackColor = True
        '
        'UltraLabel43
        '
        Me.UltraLabel43.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel43.Location = New System.Drawing.Point(17, 15)
        Me.UltraLabel43.Name = "UltraLabel43"
        Me.UltraLabel43.Size = New System.Drawing.Size(363, 13)
        Me.UltraLabel43.TabIndex = 5
        Me.UltraLabel43.Text = "Valutazione: 1 per rischio basso; 2 per rischio medio; 3 per rischio alto"
        '
        'pagCriteri2
        '
        Me.pagCriteri2.Controls.Add(Me.ValutazioneTotaleRischioPrestazione)
        Me.pagCriteri2.Controls.Add(Me.UltraLabel18)
        Me.pagCriteri2.Controls.Add(Me.grpArea)
        Me.pagCriteri2.Controls.Add(Me.grpRagionevolezza)
        Me.pagCriteri2.Controls.Add(Me.UltraLabel31)
        Me.pagCriteri2.Location = New System.Drawing.Point(4, 22)
        Me.pagCriteri2.Name = "pagCriteri2"
        Me.pagCriteri2.Padding = New System.Windows.Forms.Padding(3)
        Me.pagCriteri2.Size = New System.Drawing.Size(748, 317)
        Me.pagCriteri2.TabIndex = 1
        Me.pagCriteri2.Text = "Totali"
        Me.pagCriteri2.UseVisualStyleBackColor = True
        '
        'ValutazioneTotaleRischioPrestazione
        '
        Me.ValutazioneTotaleRischioPrestazione.Location = New System.Drawing.Point(626, 307)
        Me.ValutazioneTotaleRischioPrestazione.Name = "ValutazioneTotaleRischioPrestazione"
        Me.ValutazioneTotaleRischioPrestazione.ReadOnly = True
        Me.ValutazioneTotaleRischioPrestazione.Size = New System.Drawing.Size(64, 20)
        Me.ValutazioneTotaleRischioPrestazione.TabIndex = 6
        Me.ValutazioneTotaleRischioPrestazione.Text = "6"
        Me.ValutazioneTotaleRischioPrestazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraLabel18
        '
        Me.UltraLabel18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(535, 309)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(97, 14)
        Me.UltraLabel18.TabIndex = 5
        Me.UltraLabel18.Text = "T O T A L E"
        '
        'grpArea
        '
        Me.grpArea.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpArea.BackColor = System.Drawing.Color.Transparent
        Me.grpArea.Controls.Add(Me.ValutazioneArea)
        Me.grpArea.Controls.Add(Me.rdbPaeseRischio)
        Me.grpArea.Controls.Add(Me.UltraLabel23)
        Me.grpArea.Controls.Add(Me.rdbExtraUE)
        Me.grpArea.Controls.Add(Me.rdbUE)
        Me.grpArea.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpArea.ForeColor = System.Drawing.Color.Black
        Me.grpArea.Location = New System.Drawing.Point(28, 111)
        Me.grpArea.Name = "grpArea"
        Me.grpArea.Size = New System.Drawing.Size(692, 90)
        Me.grpArea.TabIndex = 4
        Me.grpArea.TabStop = False
        Me.grpArea.Text = "Area geografica di destinazione dell'oggetto dell'operazione"
        '
        'ValutazioneArea
        '
        Me.ValutazioneArea.Location = New System.Drawing.Point(628, 20)
        Me.ValutazioneArea.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneArea.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneArea.Name = "ValutazioneArea"
        Me.ValutazioneArea.Size = New System.Drawing.Size(39, 22)
        Me.ValutazioneArea.TabIndex = 3
        Me.ValutazioneArea.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdbPaeseRischio
        '
        Me.rdbPaeseRischio.AutoSize = True
        Me.rdbPaeseRischio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPaeseRischio.Location = New System.Drawing.Point(395, 21)
        Me.rdbPaeseRischio.Name = "rdbPaeseRischio"
        Me.rdbPaeseRischio.Size = New System.Drawing.Size(97, 17)
        Me.rdbPaeseRischio.TabIndex = 2
        Me.rdbPaeseRischio.Text = "Paese a rischio"
        Me.rdbPaeseRischio.UseVisualStyleBackColor = True
        '
        'UltraLabel23
        '
        Me.UltraLabel23.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel23.Location = New System.Drawing.Point(10, 44)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(657, 40)
        Me.UltraLabel23.TabIndex = 4
        Me.UltraLabel23.Text = resources.GetString("UltraLabel23.Text")
        '
        'rdbExtraUE
        '
        Me.rdbExtraUE.AutoSize = True
        Me.rdbExtraUE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExtraUE.Location = New System.Drawing.Point(201, 21)
        Me.rdbExtraUE.Name = "rdbExtraUE"
        Me.rdbExtraUE.Size = New System.Drawing.Size(161, 17)
        Me.rdbExtraUE.TabIndex = 1
        Me.rdbExtraUE.Text = "Paese extra Unione Europea"
        Me.rdbExtraUE.UseVisualStyleBackColor = True
        '
        'rdbUE
        '
        Me.rdbUE.AutoSize = True
        Me.rdbUE.Checked = True
        Me.rdbUE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbUE.Location = New System.Drawing.Point(10, 21)
        Me.rdbUE.Name = "rdbUE"
        Me.rdbUE.Size = New System.Drawing.Size(156, 17)
        Me.rdbUE.TabIndex = 0
        Me.rdbUE.TabStop = True
        Me.rdbUE.Text = "Paese nell' Unione Europea"
        Me.rdbUE.UseVisualStyleBackColor = True
        '
        'grpRagionevolezza
        '
        Me.grpRagionevolezza.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpRagionevolezza.BackColor = System.Drawing.Color.Transparent
        Me.grpRagionevolezza.Controls.Add(Me.ValutazioneRagionevolezza)
        Me.grpRagionevolezza.Controls.Add(Me.UltraLabel24)
        Me.grpRagionevolezza.Controls.Add(Me.rdbNonCoerente)
        Me.grpRagionevolezza.Controls.Add(Me.rdbProfiloCliente)
        Me.grpRagionevolezza.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRagionevolezza.ForeColor = System.Drawing.Color.Black
        Me.grpRagionevolezza.Location = New System.Drawing.Point(26, 35)
        Me.grpRagionevolezza.Name = "grpRagionevolezza"
        Me.grpRagionevolezza.Size = New System.Drawing.Size(692, 54)
        Me.grpRagionevolezza.TabIndex = 3
        Me.grpRagionevolezza.TabStop = False
        Me.grpRagionevolezza.Text = "Ragionevolezza"
        '
        'ValutazioneRagionevolezza
        '
        Me.ValutazioneRagionevolezza.Location = New System.Drawing.Point(312, 20)
        Me.ValutazioneRagionevolezza.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneRagionevolezza.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneRagionevolezza.Name = "ValutazioneRagionevolezza"
        Me.ValutazioneRagionevolezza.Size = New System.Drawing.Size(39, 22)
        Me.ValutazioneRagionevolezza.TabIndex = 2
        Me.ValutazioneRagionevolezza.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel24
        '
        Appearance8.TextHAlign = Infragistics.Win.HAlign.Center
        Me.UltraLabel24.Appearance = Appearance8
        Me.UltraLabel24.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel24.Location = New System.Drawing.Point(348, 20)
        Me.UltraLabel24.Name = "UltraLabel24"
        Me.UltraLabel24.Size = New System.Drawing.Size(344, 28)
        Me.UltraLabel24.TabIndex = 3
        Me.UltraLabel24.Text = "(NOTA: Occorre fare riferimento alle caratteristiche del cliente e della sua atti" & _
            "vità)"
        '
        'rdbNonCoerente
        '
        Me.rdbNonCoerente.AutoSize = True
        Me.rdbNonCoerente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbNonCoerente.Location = New System.Drawing.Point(204, 22)
        Me.rdbNonCoerente.Name = "rdbNonCoerente"
        Me.rdbNonCoerente.Size = New System.Drawing.Size(90, 17)
        Me.rdbNonCoerente.TabIndex = 1
        Me.rdbNonCoerente.Text = "Non coerente"
        Me.rdbNonCoerente.UseVisualStyleBackColor = True
        '
        'rdbProfiloCliente
        '
        Me.rdbProfiloCliente.AutoSize = True
        Me.rdbProfiloCliente.Checked = True
        Me.rdbProfiloCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbProfiloCliente.Location = New System.Drawing.Point(10, 21)
        Me.rdbProfiloCliente.Name = "rdbProfiloCliente"
        Me.rdbProfiloCliente.Size = New System.Drawing.Size(178, 17)
        Me.rdbProfiloCliente.TabIndex = 0
        Me.rdbProfiloCliente.TabStop = True
        Me.rdbProfiloCliente.Text = "Coerente con il profilo del cliente"
        Me.rdbProfiloCliente.UseVisualStyleBackColor = True
        '
        'UltraLabel31
        '
        Me.UltraLabel31.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel31.Location = New System.Drawing.Point(18, 15)
        Me.UltraLabel31.Name = "UltraLabel31"
        Me.UltraLabel31.Size = New System.Drawing.Size(363, 16)
        Me.UltraLabel31.TabIndex = 0
        Me.UltraLabel31.Text = "Valutazione: 1 per rischio basso; 2 per rischio medio; 3 per rischio alto"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.ProvinciaResidenza)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.AbilitatoIdentificazione)
        Me.GroupBox3.Controls.Add(Me.IscrizioneAlbo)
        Me.GroupBox3.Controls.Add(Me.UltraLabel8)
        Me.GroupBox3.Controls.Add(Me.Mansione)
        Me.GroupBox3.Controls.Add(Me.UltraLabel9)
        Me.GroupBox3.Controls.Add(Me.ProvinciaNascita)
        Me.GroupBox3.Controls.Add(Me.UltraLabel6)
        Me.GroupBox3.Controls.Add(Me.UltraLabel7)
        Me.GroupBox3.Controls.Add(Me.ComuneNascita)
        Me.GroupBox3.Controls.Add(Me.DataNascita)
        Me.GroupBox3.Controls.Add(Me.Cognome)
        Me.GroupBox3.Controls.Add(Me.lblLabel2)
        Me.GroupBox3.Controls.Add(Me.Nome)
        Me.GroupBox3.Controls.Add(Me.lblLabel1)
        Me.GroupBox3.Controls.Add(Me.UltraLabel5)
        Me.GroupBox3.Controls.Add(Me.EMAIL)
        Me.GroupBox3.Controls.Add(Me.UltraLabel4)
        Me.GroupBox3.Controls.Add(Me.Fax)
        Me.GroupBox3.Controls.Add(Me.UltraLabel3)
        Me.GroupBox3.Controls.Add(Me.Cellulare)
        Me.GroupBox3.Controls.Add(Me.UltraLabel2)
        Me.GroupBox3.Controls.Add(Me.Telefono2)
        Me.GroupBox3.Controls.Add(Me.Telefono1)
        Me.GroupBox3.Controls.Add(Me.UltraLabel1)
        Me.GroupBox3.Controls.Add(Me.CodiceFiscale)
        Me.GroupBox3.Controls.Add(Me.lblLabel10)
        Me.GroupBox3.Controls.Add(Me.lblLabel7)
        Me.GroupBox3.Controls.Add(Me.ComuneResidenza)
        Me.GroupBox3.Controls.Add(Me.Indirizzo)
        Me.GroupBox3.Controls.Add(Me.lblLabel6)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(764, 363)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'ProvinciaResidenza
        '
        Me.ProvinciaResidenza.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ProvinciaResidenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaResidenza.Location = New System.Drawing.Point(396, 82)
        Me.ProvinciaResidenza.Name = "ProvinciaResidenza"
        Me.ProvinciaResidenza.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaResidenza.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SessoM)
        Me.GroupBox4.Controls.Add(Me.SessoF)
        Me.GroupBox4.Location = New System.Drawing.Point(85, 75)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(153, 28)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'SessoM
        '
        Me.SessoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoM.Location = New System.Drawing.Point(79, 10)
        Me.SessoM.Name = "SessoM"
        Me.SessoM.Size = New System.Drawing.Size(67, 17)
        Me.SessoM.TabIndex = 1
        Me.SessoM.Text = "Maschio"
        Me.SessoM.UseVisualStyleBackColor = True
        '
        'SessoF
        '
        Me.SessoF.AutoSize = True
        Me.SessoF.Checked = True
        Me.SessoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoF.Location = New System.Drawing.Point(2, 10)
        Me.SessoF.Name = "SessoF"
        Me.SessoF.Size = New System.Drawing.Size(67, 17)
        Me.SessoF.TabIndex = 0
        Me.SessoF.TabStop = True
        Me.SessoF.Text = "Femmina"
        Me.SessoF.UseVisualStyleBackColor = True
        '
        'AbilitatoIdentificazione
        '
        Me.AbilitatoIdentificazione.AutoSize = True
        Me.AbilitatoIdentificazione.Location = New System.Drawing.Point(85, 226)
        Me.AbilitatoIdentificazione.Name = "AbilitatoIdentificazione"
        Me.AbilitatoIdentificazione.Size = New System.Drawing.Size(195, 18)
        Me.AbilitatoIdentificazione.TabIndex = 16
        Me.AbilitatoIdentificazione.Text = "Abilitato alla identificazione"
        Me.AbilitatoIdentificazione.UseVisualStyleBackColor = True
        '
        'IscrizioneAlbo
        '
        Me.IscrizioneAlbo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IscrizioneAlbo.Location = New System.Drawing.Point(396, 137)
        Me.IscrizioneAlbo.MaxLength = 20
        Me.IscrizioneAlbo.Name = "IscrizioneAlbo"
        Me.IscrizioneAlbo.Size = New System.Drawing.Size(359, 22)
        Me.IscrizioneAlbo.TabIndex = 10
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(313, 144)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(84, 19)
        Me.UltraLabel8.TabIndex = 39
        Me.UltraLabel8.Text = "Iscrizione Albo"
        '
        'Mansione
        '
        Me.Mansione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mansione.Location = New System.Drawing.Point(396, 223)
        Me.Mansione.MaxLength = 50
        Me.Mansione.Name = "Mansione"
        Me.Mansione.Size = New System.Drawing.Size(359, 21)
        Me.Mansione.TabIndex = 17
        '
        'UltraLabel9
        '
        Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(341, 228)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(55, 19)
        Me.UltraLabel9.TabIndex = 37
        Me.UltraLabel9.Text = "Mansione"
        '
        'ProvinciaNascita
        '
        Me.ProvinciaNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ProvinciaNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaNascita.Location = New System.Drawing.Point(396, 109)
        Me.ProvinciaNascita.Name = "ProvinciaNascita"
        Me.ProvinciaNascita.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaNascita.TabIndex = 7
        '
        'UltraLabel6
        '
        Me.UltraLabel6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 115)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(36, 14)
        Me.UltraLabel6.TabIndex = 28
        Me.UltraLabel6.Text = "Nato il"
        '
        'UltraLabel7
        '
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(245, 112)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(152, 14)
        Me.UltraLabel7.TabIndex = 30
        Me.UltraLabel7.Text = "Provincia/Comune di nascita"
        '
        'ComuneNascita
        '
        Me.ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ComuneNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneNascita.Location = New System.Drawing.Point(450, 109)
        Me.ComuneNascita.Name = "ComuneNascita"
        Me.ComuneNascita.Size = New System.Drawing.Size(305, 21)
        Me.ComuneNascita.TabIndex = 8
        '
        'DataNascita
        '
        Me.DataNascita.DateTime = New Date(2020, 11, 12, 0, 0, 0, 0)
        Me.DataNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataNascita.Location = New System.Drawing.Point(85, 109)
        Me.DataNascita.Name = "DataNascita"
        Me.DataNascita.Size = New System.Drawing.Size(90, 21)
        Me.DataNascita.TabIndex = 6
        Me.DataNascita.Value = New Date(2020, 11, 12, 0, 0, 0, 0)
        '
        'Cognome
        '
        Me.Cognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cognome.Location = New System.Drawing.Point(450, 21)
        Me.Cognome.MaxLength = 35
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(305, 21)
        Me.Cognome.TabIndex = 1
        '
        'lblLabel2
        '
        Me.lblLabel2.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(396, 25)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(53, 14)
        Me.lblLabel2.TabIndex = 26
        Me.lblLabel2.Text = "Cognome"
        '
        'Nome
        '
        Me.Nome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(85, 21)
        Me.Nome.MaxLength = 35
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(305, 21)
        Me.Nome.TabIndex = 0
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(6, 25)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(34, 14)
        Me.lblLabel1.TabIndex = 24
        Me.lblLabel1.Text = "Nome"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(5, 252)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(64, 14)
        Me.UltraLabel5.TabIndex = 22
        Me.UltraLabel5.Text = "Annotazioni"
        '
        'EMAIL
        '
        Me.EMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMAIL.Location = New System.Drawing.Point(315, 194)
        Me.EMAIL.MaxLength = 50
        Me.EMAIL.Name = "EMAIL"
        Me.EMAIL.Size = New System.Drawing.Size(440, 21)
        Me.EMAIL.TabIndex = 15
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(281, 203)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(33, 14)
        Me.UltraLabel4.TabIndex = 20
        Me.UltraLabel4.Text = "Email"
        '
        'Fax
        '
        Me.Fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fax.Location = New System.Drawing.Point(85, 194)
        Me.Fax.MaxLength = 20
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(191, 21)
        Me.Fax.TabIndex = 14
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(6, 198)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(23, 14)
        Me.UltraLabel3.TabIndex = 18
        Me.UltraLabel3.Text = "Fax"
        '
        'Cellulare
        '
        Me.Cellulare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cellulare.Location = New System.Drawing.Point(564, 166)
        Me.Cellulare.MaxLength = 20
        Me.Cellulare.Name = "Cellulare"
        Me.Cellulare.Size = New System.Drawing.Size(191, 21)
        Me.Cellulare.TabIndex = 13
        '
        'UltraLabel2
        '
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(512, 170)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel2.TabIndex = 16
        Me.UltraLabel2.Text = "Cellulare"
        '
        'Telefono2
        '
        Me.Telefono2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Telefono2.Location = New System.Drawing.Point(315, 166)
        Me.Telefono2.MaxLength = 20
        Me.Telefono2.Name = "Telefono2"
        Me.Telefono2.Size = New System.Drawing.Size(191, 21)
        Me.Telefono2.TabIndex = 12
        '
        'Telefono1
        '
        Me.Telefono1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Telefono1.Location = New System.Drawing.Point(85, 166)
        Me.Telefono1.MaxLength = 20
        Me.Telefono1.Name = "Telefono1"
        Me.Telefono1.Size = New System.Drawing.Size(191, 21)
        Me.Telefono1.TabIndex = 11
        '
        'UltraLabel1
        '
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(6, 170)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(45, 14)
        Me.UltraLabel1.TabIndex = 13
        Me.UltraLabel1.Text = "Telefoni"
        '
        'CodiceFiscale
        '
        Appearance49.Image = CType(resources.GetObject("Appearance49.Image"), Object)
        EditorButton18.Appearance = Appearance49
        Me.CodiceFiscale.ButtonsRight.Add(EditorButton18)
        Me.CodiceFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscale.Location = New System.Drawing.Point(85, 137)
        Me.CodiceFiscale.MaxLength = 16
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(191, 21)
        Me.CodiceFiscale.TabIndex = 9
        '
        'lblLabel10
        '
        Me.lblLabel10.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel10.Location = New System.Drawing.Point(6, 142)
        Me.lblLabel10.Name = "lblLabel10"
        Me.lblLabel10.Size = New System.Drawing.Size(79, 14)
        Me.lblLabel10.TabIndex = 9
        Me.lblLabel10.Text = "Codice Fiscale"
        '
        'lblLabel7
        '
        Me.lblLabel7.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel7.Location = New System.Drawing.Point(245, 85)
        Me.lblLabel7.Name = "lblLabel7"
        Me.lblLabel7.Size = New System.Drawing.Size(151, 18)
        Me.lblLabel7.TabIndex = 3
        Me.lblLabel7.Text = "Provincia/Comune residenza"
        '
        'ComuneResidenza
        '
        Me.ComuneResidenza.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ComuneResidenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneResidenza.Location = New System.Drawing.Point(450, 82)
        Me.ComuneResidenza.Name = "ComuneResidenza"
        Me.ComuneResidenza.Size = New System.Drawing.Size(305, 21)
        Me.ComuneResidenza.TabIndex = 5
        '
        'Indirizzo
        '
        Me.Indirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(85, 50)
        Me.Indirizzo.MaxLength = 35
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(305, 21)
        Me.Indirizzo.TabIndex = 2
        '
        'lblLabel6
        '
        Me.lblLabel6.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel6.Location = New System.Drawing.Point(5, 54)
        Me.lblLabel6.Name = "lblLabel6"
        Me.lblLabel6.Size = New System.Drawing.Size(46, 14)
        Me.lblLabel6.TabIndex = 0
        Me.lblLabel6.Text = "Indirizzo"
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 2)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(780, 414)
        Me.UltraTabControl1.TabIndex = 1
        Me.UltraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixed
        UltraTab7.TabPage = Me.UltraTabPageControl1
        UltraTab7.Text = "Prestazione"
        UltraTab8.TabPage = Me.UltraTabPageControl4
        UltraTab8.Text = "Clienti"
        UltraTab9.TabPage = Me.UltraTabPageControl2
        UltraTab9.Text = "Anomalie"
        UltraTab10.TabPage = Me.UltraTabPageControl3
        UltraTab10.Text = "Allegati"
        UltraTab11.TabPage = Me.UltraTabPageControl5
        UltraTab11.Text = "Valutazione rischio"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab7, UltraTab8, UltraTab9, UltraTab10, UltraTab11})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(776, 388)
        '
        'UltraGrid4
        '
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid4.DisplayLayout.Appearance = Appearance4
        Me.UltraGrid4.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid4.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid4.DisplayLayout.GroupByBox.Appearance = Appearance6
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid4.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance7
        Me.UltraGrid4.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid4.DisplayLayout.GroupByBox.PromptAppearance = Appearance17
        Me.UltraGrid4.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid4.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid4.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid4.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.UltraGrid4.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid4.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid4.DisplayLayout.Override.CardAreaAppearance = Appearance11
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid4.DisplayLayout.Override.CellAppearance = Appearance12
        Me.UltraGrid4.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid4.DisplayLayout.Override.CellPadding = 0
        Appearance13.BackColor = System.Drawing.SystemColors.Control
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid4.DisplayLayout.Override.GroupByRowAppearance = Appearance13
        Appearance14.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid4.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.UltraGrid4.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid4.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Appearance15.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid4.DisplayLayout.Override.RowAppearance = Appearance15
        Me.UltraGrid4.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid4.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
        Me.UltraGrid4.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid4.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid4.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid4.Location = New System.Drawing.Point(4, 14)
        Me.UltraGrid4.Name = "UltraGrid4"
        Me.UltraGrid4.Size = New System.Drawing.Size(753, 86)
        Me.UltraGrid4.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
    End Sub


End Class
