Partial Class Nominativo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nominativo))
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        '
        'ValutazioneNaturaGiuridica
        '
        Me.ValutazioneNaturaGiuridica.Location = New System.Drawing.Point(629, 14)
        Me.ValutazioneNaturaGiuridica.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneNaturaGiuridica.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneNaturaGiuridica.Name = "ValutazioneNaturaGiuridica"
        Me.ValutazioneNaturaGiuridica.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneNaturaGiuridica.TabIndex = 3
        Me.ValutazioneNaturaGiuridica.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel9
        '
        Appearance27.TextHAlign = Infragistics.Win.HAlign.Right
        Me.UltraLabel9.Appearance = Appearance27
        Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(0, 53)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(482, 24)
        Me.UltraLabel9.TabIndex = 4
        Me.UltraLabel9.Text = "(NOTA: Aumento del rischio per crescente struttura organizzativa del cliente)"
        '
        'rdbSocCapitali
        '
        Me.rdbSocCapitali.AutoSize = True
        Me.rdbSocCapitali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbSocCapitali.Location = New System.Drawing.Point(394, 21)
        Me.rdbSocCapitali.Name = "rdbSocCapitali"
        Me.rdbSocCapitali.Size = New System.Drawing.Size(132, 20)
        Me.rdbSocCapitali.TabIndex = 2
        Me.rdbSocCapitali.Text = "Società di capitali"
        Me.rdbSocCapitali.UseVisualStyleBackColor = True
        '
        'rdbSocPersone
        '
        Me.rdbSocPersone.AutoSize = True
        Me.rdbSocPersone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbSocPersone.Location = New System.Drawing.Point(235, 22)
        Me.rdbSocPersone.Name = "rdbSocPersone"
        Me.rdbSocPersone.Size = New System.Drawing.Size(139, 20)
        Me.rdbSocPersone.TabIndex = 1
        Me.rdbSocPersone.Text = "Società di persone"
        Me.rdbSocPersone.UseVisualStyleBackColor = True
        '
        'rdbDittaPersona
        '
        Me.rdbDittaPersona.AutoSize = True
        Me.rdbDittaPersona.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbDittaPersona.Location = New System.Drawing.Point(10, 21)
        Me.rdbDittaPersona.Name = "rdbDittaPersona"
        Me.rdbDittaPersona.Size = New System.Drawing.Size(219, 20)
        Me.rdbDittaPersona.TabIndex = 0
        Me.rdbDittaPersona.Text = "Ditta individuale o persona fisica"
        Me.rdbDittaPersona.UseVisualStyleBackColor = True
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(36, 10)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(596, 14)
        Me.UltraLabel8.TabIndex = 0
        Me.UltraLabel8.Text = "Valutazione: 1 per rischio basso; 2 per rischio medio; 3 per rischio alto"
        '
        'pagCriteri1
        '
        Me.pagCriteri1.Controls.Add(Me.ValutazioneTotaleRischioPrestazione)
        Me.pagCriteri1.Controls.Add(Me.UltraLabel18)
        Me.pagCriteri1.Controls.Add(Me.grpAreaGeoDest)
        Me.pagCriteri1.Controls.Add(Me.grpRagionevolezza)
        Me.pagCriteri1.Controls.Add(Me.grpFreqDurata)
        Me.pagCriteri1.Controls.Add(Me.grpAmmontare)
        Me.pagCriteri1.Controls.Add(Me.UltraLabel43)
        Me.pagCriteri1.Controls.Add(Me.grpModalitaSvolgimento)
        Me.pagCriteri1.Controls.Add(Me.grpTipologia)
        Me.pagCriteri1.Location = New System.Drawing.Point(4, 22)
        Me.pagCriteri1.Name = "pagCriteri1"
        Me.pagCriteri1.Padding = New System.Windows.Forms.Padding(3)
        Me.pagCriteri1.Size = New System.Drawing.Size(748, 464)
        Me.pagCriteri1.TabIndex = 2
        Me.pagCriteri1.Text = "Criteri inerenti l'operazione"
        Me.pagCriteri1.UseVisualStyleBackColor = True
        '
        'ValutazioneTotaleRischioPrestazione
        '
        Me.ValutazioneTotaleRischioPrestazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValutazioneTotaleRischioPrestazione.Location = New System.Drawing.Point(635, 435)
        Me.ValutazioneTotaleRischioPrestazione.Name = "ValutazioneTotaleRischioPrestazione"
        Me.ValutazioneTotaleRischioPrestazione.ReadOnly = True
        Me.ValutazioneTotaleRischioPrestazione.Size = New System.Drawing.Size(64, 22)
        Me.ValutazioneTotaleRischioPrestazione.TabIndex = 18
        Me.ValutazioneTotaleRischioPrestazione.Text = "6"
        Me.ValutazioneTotaleRischioPrestazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraLabel18
        '
        Me.UltraLabel18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(520, 440)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(97, 14)
        Me.UltraLabel18.TabIndex = 17
        Me.UltraLabel18.Text = "T O T A L E"
        '
        'grpAreaGeoDest
        '
        Me.grpAreaGeoDest.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpAreaGeoDest.BackColor = System.Drawing.Color.Transparent
        Me.grpAreaGeoDest.Controls.Add(Me.ValutazioneAreaOperazione)
        Me.grpAreaGeoDest.Controls.Add(Me.rdbPaeseRischioOperazione)
        Me.grpAreaGeoDest.Controls.Add(Me.UltraLabel23)
        Me.grpAreaGeoDest.Controls.Add(Me.rdbExtraUEOperazione)
        Me.grpAreaGeoDest.Controls.Add(Me.rdbUEOperazione)
        Me.grpAreaGeoDest.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAreaGeoDest.ForeColor = System.Drawing.Color.Black
        Me.grpAreaGeoDest.Location = New System.Drawing.Point(34, 340)
        Me.grpAreaGeoDest.Name = "grpAreaGeoDest"
        Me.grpAreaGeoDest.Size = New System.Drawing.Size(692, 92)
        Me.grpAreaGeoDest.TabIndex = 16
        Me.grpAreaGeoDest.TabStop = False
        Me.grpAreaGeoDest.Text = "Area geografica di destinazione dell'oggetto dell'operazione"
        '
        'ValutazioneAreaOperazione
        '
        Me.ValutazioneAreaOperazione.Location = New System.Drawing.Point(628, 20)
        Me.ValutazioneAreaOperazione.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneAreaOperazione.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneAreaOperazione.Name = "ValutazioneAreaOperazione"
        Me.ValutazioneAreaOperazione.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneAreaOperazione.TabIndex = 3
        Me.ValutazioneAreaOperazione.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdbPaeseRischioOperazione
        '
        Me.rdbPaeseRischioOperazione.AutoSize = True
        Me.rdbPaeseRischioOperazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPaeseRischioOperazione.Location = New System.Drawing.Point(450, 21)
        Me.rdbPaeseRischioOperazione.Name = "rdbPaeseRischioOperazione"
        Me.rdbPaeseRischioOperazione.Size = New System.Drawing.Size(119, 20)
        Me.rdbPaeseRischioOperazione.TabIndex = 2
        Me.rdbPaeseRischioOperazione.Text = "Paese a rischio"
        Me.rdbPaeseRischioOperazione.UseVisualStyleBackColor = True
        '
        'UltraLabel23
        '
        Me.UltraLabel23.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel23.Location = New System.Drawing.Point(10, 44)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(657, 42)
        Me.UltraLabel23.TabIndex = 4
        Me.UltraLabel23.Text = resources.GetString("UltraLabel23.Text")
        '
        'rdbExtraUEOperazione
        '
        Me.rdbExtraUEOperazione.AutoSize = True
        Me.rdbExtraUEOperazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExtraUEOperazione.Location = New System.Drawing.Point(238, 21)
        Me.rdbExtraUEOperazione.Name = "rdbExtraUEOperazione"
        Me.rdbExtraUEOperazione.Size = New System.Drawing.Size(199, 20)
        Me.rdbExtraUEOperazione.TabIndex = 1
        Me.rdbExtraUEOperazione.Text = "Paese extra Unione Europea"
        Me.rdbExtraUEOperazione.UseVisualStyleBackColor = True
        '
        'rdbUEOperazione
        '
        Me.rdbUEOperazione.AutoSize = True
        Me.rdbUEOperazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbUEOperazione.Location = New System.Drawing.Point(10, 21)
        Me.rdbUEOperazione.Name = "rdbUEOperazione"
        Me.rdbUEOperazione.Size = New System.Drawing.Size(194, 20)
        Me.rdbUEOperazione.TabIndex = 0
        Me.rdbUEOperazione.Text = "Paese nell' Unione Europea"
        Me.rdbUEOperazione.UseVisualStyleBackColor = True
        '
        'grpRagionevolezza
        '
        Me.grpRagionevolezza.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpRagionevolezza.BackColor = System.Drawing.Color.Transparent
        Me.grpRagionevolezza.Controls.Add(Me.ValutazioneRagionevolezza)
        Me.grpRagionevolezza.Controls.Add(Me.UltraLabel24)
        Me.grpRagionevolezza.Controls.Add(Me.rdbNonCoerente)
        Me.grpRagionevolezza.Controls.Add(Me.rdbProfiloCliente)
        Me.grpRagionevolezza.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRagionevolezza.ForeColor = System.Drawing.Color.Black
        Me.grpRagionevolezza.Location = New System.Drawing.Point(34, 278)
        Me.grpRagionevolezza.Name = "grpRagionevolezza"
        Me.grpRagionevolezza.Size = New System.Drawing.Size(692, 54)
        Me.grpRagionevolezza.TabIndex = 15
        Me.grpRagionevolezza.TabStop = False
        Me.grpRagionevolezza.Text = "Ragionevolezza"
        '
        'ValutazioneRagionevolezza
        '
        Me.ValutazioneRagionevolezza.Location = New System.Drawing.Point(343, 20)
        Me.ValutazioneRagionevolezza.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneRagionevolezza.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneRagionevolezza.Name = "ValutazioneRagionevolezza"
        Me.ValutazioneRagionevolezza.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneRagionevolezza.TabIndex = 2
        Me.ValutazioneRagionevolezza.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel24
        '
        Appearance51.TextHAlign = Infragistics.Win.HAlign.Right
        Me.UltraLabel24.Appearance = Appearance51
        Me.UltraLabel24.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel24.Location = New System.Drawing.Point(390, 20)
        Me.UltraLabel24.Name = "UltraLabel24"
        Me.UltraLabel24.Size = New System.Drawing.Size(300, 28)
        Me.UltraLabel24.TabIndex = 3
        Me.UltraLabel24.Text = "(NOTA: Occorre fare riferimento alle caratteristiche del cliente e della sua atti" & _
            "vità)"
        '
        'rdbNonCoerente
        '
        Me.rdbNonCoerente.AutoSize = True
        Me.rdbNonCoerente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbNonCoerente.Location = New System.Drawing.Point(238, 22)
        Me.rdbNonCoerente.Name = "rdbNonCoerente"
        Me.rdbNonCoerente.Size = New System.Drawing.Size(107, 20)
        Me.rdbNonCoerente.TabIndex = 1
        Me.rdbNonCoerente.Text = "Non coerente"
        Me.rdbNonCoerente.UseVisualStyleBackColor = True
        '
        'rdbProfiloCliente
        '
        Me.rdbProfiloCliente.AutoSize = True
        Me.rdbProfiloCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbProfiloCliente.Location = New System.Drawing.Point(10, 21)
        Me.rdbProfiloCliente.Name = "rdbProfiloCliente"
        Me.rdbProfiloCliente.Size = New System.Drawing.Size(219, 20)
        Me.rdbProfiloCliente.TabIndex = 0
        Me.rdbProfiloCliente.Text = "Coerente con il profilo del cliente"
        Me.rdbProfiloCliente.UseVisualStyleBackColor = True
        '
        'grpFreqDurata
        '
        Me.grpFreqDurata.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpFreqDurata.BackColor = System.Drawing.Color.Transparent
        Me.grpFreqDurata.Controls.Add(Me.ValutazioneFreqDurata)
        Me.grpFreqDurata.Controls.Add(Me.rdbContinuativo)
        Me.grpFreqDurata.Controls.Add(Me.UltraLabel39)
        Me.grpFreqDurata.Controls.Add(Me.rdbFrequente)
        Me.grpFreqDurata.Controls.Add(Me.rdbOccasionale)
        Me.grpFreqDurata.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFreqDurata.ForeColor = System.Drawing.Color.Black
        Me.grpFreqDurata.Location = New System.Drawing.Point(34, 210)
        Me.grpFreqDurata.Name = "grpFreqDurata"
        Me.grpFreqDurata.Size = New System.Drawing.Size(692, 57)
        Me.grpFreqDurata.TabIndex = 14
        Me.grpFreqDurata.TabStop = False
        Me.grpFreqDurata.Text = "Frequenza e durata"
        '
        'ValutazioneFreqDurata
        '
        Me.ValutazioneFreqDurata.Location = New System.Drawing.Point(343, 20)
        Me.ValutazioneFreqDurata.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneFreqDurata.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneFreqDurata.Name = "ValutazioneFreqDurata"
        Me.ValutazioneFreqDurata.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneFreqDurata.TabIndex = 3
        Me.ValutazioneFreqDurata.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdbContinuativo
        '
        Me.rdbContinuativo.AutoSize = True
        Me.rdbContinuativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbContinuativo.Location = New System.Drawing.Point(238, 23)
        Me.rdbContinuativo.Name = "rdbContinuativo"
        Me.rdbContinuativo.Size = New System.Drawing.Size(99, 20)
        Me.rdbContinuativo.TabIndex = 2
        Me.rdbContinuativo.Text = "Continuativo"
        Me.rdbContinuativo.UseVisualStyleBackColor = True
        '
        'UltraLabel39
        '
        Me.UltraLabel39.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel39.Location = New System.Drawing.Point(390, 14)
        Me.UltraLabel39.Name = "UltraLabel39"
        Me.UltraLabel39.Size = New System.Drawing.Size(300, 32)
        Me.UltraLabel39.TabIndex = 4
        Me.UltraLabel39.Text = "(NOTA: In riferimento al rapporto con il cliente: occasionale, occasionale freque" & _
            "nte o continuativo)"
        '
        'rdbFrequente
        '
        Me.rdbFrequente.AutoSize = True
        Me.rdbFrequente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFrequente.Location = New System.Drawing.Point(121, 23)
        Me.rdbFrequente.Name = "rdbFrequente"
        Me.rdbFrequente.Size = New System.Drawing.Size(87, 20)
        Me.rdbFrequente.TabIndex = 1
        Me.rdbFrequente.Text = "Frequente"
        Me.rdbFrequente.UseVisualStyleBackColor = True
        '
        'rdbOccasionale
        '
        Me.rdbOccasionale.AutoSize = True
        Me.rdbOccasionale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbOccasionale.Location = New System.Drawing.Point(10, 23)
        Me.rdbOccasionale.Name = "rdbOccasionale"
        Me.rdbOccasionale.Size = New System.Drawing.Size(102, 20)
        Me.rdbOccasionale.TabIndex = 0
        Me.rdbOccasionale.Text = "Occasionale"
        Me.rdbOccasionale.UseVisualStyleBackColor = True
        '
        'grpAmmontare
        '
        Me.grpAmmontare.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpAmmontare.BackColor = System.Drawing.Color.Transparent
        Me.grpAmmontare.Controls.Add(Me.rdbAlto)
        Me.grpAmmontare.Controls.Add(Me.ValutazioneAmmontare)
        Me.grpAmmontare.Controls.Add(Me.UltraLabel40)
        Me.grpAmmontare.Controls.Add(Me.rdbMedio)
        Me.grpAmmontare.Controls.Add(Me.rdbBasso)
        Me.grpAmmontare.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAmmontare.ForeColor = System.Drawing.Color.Black
        Me.grpAmmontare.Location = New System.Drawing.Point(34, 153)
        Me.grpAmmontare.Name = "grpAmmontare"
        Me.grpAmmontare.Size = New System.Drawing.Size(692, 51)
        Me.grpAmmontare.TabIndex = 13
        Me.grpAmmontare.TabStop = False
        Me.grpAmmontare.Text = "Ammontare"
        '
        'rdbAlto
        '
        Me.rdbAlto.AutoSize = True
        Me.rdbAlto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAlto.Location = New System.Drawing.Point(238, 21)
        Me.rdbAlto.Name = "rdbAlto"
        Me.rdbAlto.Size = New System.Drawing.Size(49, 20)
        Me.rdbAlto.TabIndex = 4
        Me.rdbAlto.Text = "Alto"
        Me.rdbAlto.UseVisualStyleBackColor = True
        '
        'ValutazioneAmmontare
        '
        Me.ValutazioneAmmontare.Location = New System.Drawing.Point(343, 20)
        Me.ValutazioneAmmontare.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneAmmontare.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneAmmontare.Name = "ValutazioneAmmontare"
        Me.ValutazioneAmmontare.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneAmmontare.TabIndex = 2
        Me.ValutazioneAmmontare.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel40
        '
        Appearance29.TextHAlign = Infragistics.Win.HAlign.Right
        Me.UltraLabel40.Appearance = Appearance29
        Me.UltraLabel40.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel40.Location = New System.Drawing.Point(390, 19)
        Me.UltraLabel40.Name = "UltraLabel40"
        Me.UltraLabel40.Size = New System.Drawing.Size(300, 30)
        Me.UltraLabel40.TabIndex = 3
        Me.UltraLabel40.Text = "(NOTA: Rischio crescente per l'aumento dell'ammontare)"
        '
        'rdbMedio
        '
        Me.rdbMedio.AutoSize = True
        Me.rdbMedio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbMedio.Location = New System.Drawing.Point(120, 21)
        Me.rdbMedio.Name = "rdbMedio"
        Me.rdbMedio.Size = New System.Drawing.Size(64, 20)
        Me.rdbMedio.TabIndex = 1
        Me.rdbMedio.Text = "Medio"
        Me.rdbMedio.UseVisualStyleBackColor = True
        '
        'rdbBasso
        '
        Me.rdbBasso.AutoSize = True
        Me.rdbBasso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbBasso.Location = New System.Drawing.Point(10, 21)
        Me.rdbBasso.Name = "rdbBasso"
        Me.rdbBasso.Size = New System.Drawing.Size(65, 20)
        Me.rdbBasso.TabIndex = 0
        Me.rdbBasso.Text = "Basso"
        Me.rdbBasso.UseVisualStyleBackColor = True
        '
        'UltraLabel43
        '
        Me.UltraLabel43.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel43.Location = New System.Drawing.Point(36, 10)
        Me.UltraLabel43.Name = "UltraLabel43"
        Me.UltraLabel43.Size = New System.Drawing.Size(363, 13)
        Me.UltraLabel43.TabIndex = 10
        Me.UltraLabel43.Text = "Valutazione: 1 per rischio basso; 2 per rischio medio; 3 per rischio alto"
        '
        'grpModalitaSvolgimento
        '
        Me.grpModalitaSvolgimento.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpModalitaSvolgimento.BackColor = System.Drawing.Color.Transparent
        Me.grpModalitaSvolgimento.Controls.Add(Me.ValutazioneSvolgimento)
        Me.grpModalitaSvolgimento.Controls.Add(Me.UltraLabel41)
        Me.grpModalitaSvolgimento.Controls.Add(Me.rdbPrestSocieta)
        Me.grpModalitaSvolgimento.Controls.Add(Me.rdbPrestPersFisiche)
        Me.grpModalitaSvolgimento.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpModalitaSvolgimento.ForeColor = System.Drawing.Color.Black
        Me.grpModalitaSvolgimento.Location = New System.Drawing.Point(33, 95)
        Me.grpModalitaSvolgimento.Name = "grpModalitaSvolgimento"
        Me.grpModalitaSvolgimento.Size = New System.Drawing.Size(692, 51)
        Me.grpModalitaSvolgimento.TabIndex = 12
        Me.grpModalitaSvolgimento.TabStop = False
        Me.grpModalitaSvolgimento.Text = "Modalità di svolgimento"
        '
        'ValutazioneSvolgimento
        '
        Me.ValutazioneSvolgimento.Location = New System.Drawing.Point(540, 20)
        Me.ValutazioneSvolgimento.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneSvolgimento.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneSvolgimento.Name = "ValutazioneSvolgimento"
        Me.ValutazioneSvolgimento.Size = New System.Drawing.Size(40, 23)
        Me.ValutazioneSvolgimento.TabIndex = 2
        Me.ValutazioneSvolgimento.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel41
        '
        Appearance52.TextHAlign = Infragistics.Win.HAlign.Right
        Me.UltraLabel41.Appearance = Appearance52
        Me.UltraLabel41.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel41.Location = New System.Drawing.Point(583, 11)
        Me.UltraLabel41.Name = "UltraLabel41"
        Me.UltraLabel41.Size = New System.Drawing.Size(100, 40)
        Me.UltraLabel41.TabIndex = 3
        Me.UltraLabel41.Text = "(NOTA: Rischi crescenti per operazioni tra società )"
        '
        'rdbPrestSocieta
        '
        Me.rdbPrestSocieta.AutoSize = True
        Me.rdbPrestSocieta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPrestSocieta.Location = New System.Drawing.Point(290, 21)
        Me.rdbPrestSocieta.Name = "rdbPrestSocieta"
        Me.rdbPrestSocieta.Size = New System.Drawing.Size(232, 20)
        Me.rdbPrestSocieta.TabIndex = 1
        Me.rdbPrestSocieta.Text = "Prestazione nei confronti di società"
        Me.rdbPrestSocieta.UseVisualStyleBackColor = True
        '
        'rdbPrestPersFisiche
        '
        Me.rdbPrestPersFisiche.AutoSize = True
        Me.rdbPrestPersFisiche.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPrestPersFisiche.Location = New System.Drawing.Point(10, 21)
        Me.rdbPrestPersFisiche.Name = "rdbPrestPersFisiche"
        Me.rdbPrestPersFisiche.Size = New System.Drawing.Size(279, 20)
        Me.rdbPrestPersFisiche.TabIndex = 0
        Me.rdbPrestPersFisiche.Text = "Prestazione nei confronti di persone fisiche"
        Me.rdbPrestPersFisiche.UseVisualStyleBackColor = True
        '
        'grpTipologia
        '
        Me.grpTipologia.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grpTipologia.BackColor = System.Drawing.Color.Transparent
        Me.grpTipologia.Controls.Add(Me.ValutazioneTipologia)
        Me.grpTipologia.Controls.Add(Me.UltraLabel42)
        Me.grpTipologia.Controls.Add(Me.rdbFuoriNorma)
        Me.grpTipologia.Controls.Add(Me.rdbNormale)
        Me.grpTipologia.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTipologia.ForeColor = System.Drawing.Color.Black
        Me.grpTipologia.Location = New System.Drawing.Point(33, 35)
        Me.grpTipologia.Name = "grpTipologia"
        Me.grpTipologia.Size = New System.Drawing.Size(692, 51)
        Me.grpTipologia.TabIndex = 11
        Me.grpTipologia.TabStop = False
        Me.grpTipologia.Text = "Tipologia"
        '
        'ValutazioneTipologia
        '
        Me.ValutazioneTipologia.Location = New System.Drawing.Point(300, 18)
        Me.ValutazioneTipologia.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.ValutazioneTipologia.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ValutazioneTipologia.Name = "ValutazioneTipologia"
        Me.ValutazioneTipologia.Size = New System.Drawing.Size(39, 23)
        Me.ValutazioneTipologia.TabIndex = 3
        Me.ValutazioneTipologia.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UltraLabel42
        '
        Appearance53.TextHAlign = Infragistics.Win.HAlign.Right
        Me.UltraLabel42.Appearance = Appearance53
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
        Me.rdbFuoriNorma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFuoriNorma.Location = New System.Drawing.Point(121, 21)
        Me.rdbFuoriNorma.Name = "rdbFuoriNorma"
        Me.rdbFuoriNorma.Size = New System.Drawing.Size(130, 20)
        Me.rdbFuoriNorma.TabIndex = 1
        Me.rdbFuoriNorma.Text = "Fuori della norma"
        Me.rdbFuoriNorma.UseVisualStyleBackColor = True
        '
        'rdbNormale
        '
        Me.rdbNormale.AutoSize = True
        Me.rdbNormale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbNormale.Location = New System.Drawing.Point(10, 21)
        Me.rdbNormale.Name = "rdbNormale"
        Me.rdbNormale.Size = New System.Drawing.Size(78, 20)
        Me.rdbNormale.TabIndex = 0
        Me.rdbNormale.Text = "Normale"
        Me.rdbNormale.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.valutazione)
        Me.TabPage2.Controls.Add(Me.UltraLabel19)
        Me.TabPage2.Controls.Add(Me.UltraLabel17)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(748, 464)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Totali"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'valutazione
        '
        Me.valutazione.AutoSize = True
        Me.valutazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.valutazione.Location = New System.Drawing.Point(640, 171)
        Me.valutazione.Name = "valutazione"
        Me.valutazione.Size = New System.Drawing.Size(0, 18)
        Me.valutazione.TabIndex = 15
        '
        'UltraLabel19
        '
        Me.UltraLabel19.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(33, 180)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(500, 18)
        Me.UltraLabel19.TabIndex = 14
        Me.UltraLabel19.Text = "VALUTAZIONE DEL RISCHIO DI RICICLAGGIO / FINANZIAMENTO AL TERRORISMO"
        '
        'UltraLabel17
        '
        Me.UltraLabel17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(33, 224)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(500, 18)
        Me.UltraLabel17.TabIndex = 13
        Me.UltraLabel17.Text = "Nota: da 10 a 18 rischio basso, da 19 a 25 rischio medio, da 26 a 30 rischio alto" & _
            ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TotaleFinale)
        Me.GroupBox1.Controls.Add(Me.TotaleOperazione)
        Me.GroupBox1.Controls.Add(Me.TotaleTipo)
        Me.GroupBox1.Controls.Add(Me.UltraLabel16)
        Me.GroupBox1.Controls.Add(Me.UltraLabel15)
        Me.GroupBox1.Controls.Add(Me.UltraLabel14)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(33, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(692, 96)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Riepilogo di valutazione del rischio"
        '
        'TotaleFinale
        '
        Me.TotaleFinale.Location = New System.Drawing.Point(604, 68)
        Me.TotaleFinale.Name = "TotaleFinale"
        Me.TotaleFinale.ReadOnly = True
        Me.TotaleFinale.Size = New System.Drawing.Size(64, 23)
        Me.TotaleFinale.TabIndex = 14
        Me.TotaleFinale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleOperazione
        '
        Me.TotaleOperazione.Location = New System.Drawing.Point(604, 40)
        Me.TotaleOperazione.Name = "TotaleOperazione"
        Me.TotaleOperazione.ReadOnly = True
        Me.TotaleOperazione.Size = New System.Drawing.Size(64, 23)
        Me.TotaleOperazione.TabIndex = 13
        Me.TotaleOperazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TotaleTipo
        '
        Me.TotaleTipo.Location = New System.Drawing.Point(604, 18)
        Me.TotaleTipo.Name = "TotaleTipo"
        Me.TotaleTipo.ReadOnly = True
        Me.TotaleTipo.Size = New System.Drawing.Size(64, 23)
        Me.TotaleTipo.TabIndex = 12
        Me.TotaleTipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'UltraLabel16
        '
        Me.UltraLabel16.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(10, 69)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(220, 18)
        Me.UltraLabel16.TabIndex = 6
        Me.UltraLabel16.Text = "TOTALE"
        '
        'UltraLabel15
        '
        Me.UltraLabel15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(10, 43)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(220, 18)
        Me.UltraLabel15.TabIndex = 5
        Me.UltraLabel15.Text = "Totale criteri inerente l'operazione"
        '
        'UltraLabel14
        '
        Me.UltraLabel14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(10, 22)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(400, 18)
        Me.UltraLabel14.TabIndex = 4
        Me.UltraLabel14.Text = "Totale criteri di riferimento al tipo di cliente"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra, Me.ToolStripSeparator2, Me.TSLLabel1, Me.ToolStripSeparator3, Me.TSBImportaDaCometa})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 527)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(803, 29)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSBChiudi
        '
        Me.TSBChiudi.AutoToolTip = False
        Me.TSBChiudi.Image = CType(resources.GetObject("TSBChiudi.Image"), System.Drawing.Image)
    End Sub

End Class
