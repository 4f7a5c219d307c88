Partial Class Prestazione
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GBPrincipale = New System.Windows.Forms.GroupBox()
        Me.Frazionata = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblLabelDataRettifica = New Infragistics.Win.Misc.UltraLabel()
        Me.DataRettifica = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.ValoreImmobile = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.DiCuiAltriTitoli = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.DiCuiInContanti = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.ImportoVersato = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblImporto = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.IndirizzoImmobile = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Note = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Dipendenza = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.TipoOperatore = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel()
        Me.TipoPagamento = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.Divisa = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.LabDivisa = New Infragistics.Win.Misc.UltraLabel()
        Me.Collaboratore = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.Causale = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.LabCausale = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.DataRegistrazione = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.GBFinanziamento = New System.Windows.Forms.GroupBox()
        Me.TipoFinanziamento = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel22 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraComboEditor1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraComboEditor2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel32 = New Infragistics.Win.Misc.UltraLabel()
        Me.DataFinanziamento = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.GBContratto = New System.Windows.Forms.GroupBox()
        Me.UltraComboEditor4 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraComboEditor5 = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel()
        Me.DataConclusionecontratto = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBoxControparte = New System.Windows.Forms.GroupBox()
        Me.BTNRimuovi3 = New System.Windows.Forms.Button()
        Me.BTNAggiungi3 = New System.Windows.Forms.Button()
        Me.UltraGrid3 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BTNRimuovi2 = New System.Windows.Forms.Button()
        Me.BTNAggiungi2 = New System.Windows.Forms.Button()
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.GroupBoxCliente = New System.Windows.Forms.GroupBox()
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.BTNRimuovi = New System.Windows.Forms.Button()
        Me.BTNAggiungi = New System.Windows.Forms.Button()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.UltraTree1 = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabValutazioneRischio = New System.Windows.Forms.TabControl()
        Me.pagCriteri1 = New System.Windows.Forms.TabPage()
        Me.grpFreqDurata = New System.Windows.Forms.GroupBox()
        Me.ValutazioneFreqDurata = New System.Windows.Forms.NumericUpDown()
        Me.rdbContinuativo = New System.Windows.Forms.RadioButton()
        Me.UltraLabel39 = New Infragistics.Win.Misc.UltraLabel()
        Me.rdbFrequente = New System.Windows.Forms.RadioButton()
        Me.rdbOccasionale = New System.Windows.Forms.RadioButton()
        Me.grpAmmontare = New System.Windows.Forms.GroupBox()
        Me.rdbAlto = New System.Windows.Forms.RadioButton()
        Me.ValutazioneAmmontare = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel40 = New Infragistics.Win.Misc.UltraLabel()
        Me.rdbMedio = New System.Windows.Forms.RadioButton()
        Me.rdbBasso = New System.Windows.Forms.RadioButton()
        Me.grpModalitaSvolgimento = New System.Windows.Forms.GroupBox()
        Me.ValutazioneSvolgimento = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel41 = New Infragistics.Win.Misc.UltraLabel()
        Me.rdbPrestSocieta = New System.Windows.Forms.RadioButton()
        Me.rdbPrestPersFisiche = New System.Windows.Forms.RadioButton()
        Me.grpTipologia = New System.Windows.Forms.GroupBox()
        Me.ValutazioneTipologia = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel42 = New Infragistics.Win.Misc.UltraLabel()
        Me.rdbFuoriNorma = New System.Windows.Forms.RadioButton()
        Me.rdbNormale = New System.Windows.Forms.RadioButton()
        Me.UltraLabel43 = New Infragistics.Win.Misc.UltraLabel()
        Me.pagCriteri2 = New System.Windows.Forms.TabPage()
        Me.ValutazioneTotaleRischioPrestazione = New System.Windows.Forms.MaskedTextBox()
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel()
        Me.grpArea = New System.Windows.Forms.GroupBox()
        Me.ValutazioneArea = New System.Windows.Forms.NumericUpDown()
        Me.rdbPaeseRischio = New System.Windows.Forms.RadioButton()
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel()
        Me.rdbExtraUE = New System.Windows.Forms.RadioButton()
        Me.rdbUE = New System.Windows.Forms.RadioButton()
        Me.grpRagionevolezza = New System.Windows.Forms.GroupBox()
        Me.ValutazioneRagionevolezza = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel24 = New Infragistics.Win.Misc.UltraLabel()
        Me.rdbNonCoerente = New System.Windows.Forms.RadioButton()
        Me.rdbProfiloCliente = New System.Windows.Forms.RadioButton()
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ProvinciaResidenza = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.SessoM = New System.Windows.Forms.RadioButton()
        Me.SessoF = New System.Windows.Forms.RadioButton()
        Me.AbilitatoIdentificazione = New System.Windows.Forms.CheckBox()
        Me.IscrizioneAlbo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.Mansione = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.ProvinciaNascita = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.ComuneNascita = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.DataNascita = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor()
        Me.Cognome = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Nome = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.EMAIL = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.Fax = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.Cellulare = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.Telefono2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Telefono1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.CodiceFiscale = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.ComuneResidenza = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Indirizzo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraGrid4 = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBFrazionamenti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSLLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.UltraLabel33 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.UltraLabel34 = New Infragistics.Win.Misc.UltraLabel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel35 = New Infragistics.Win.Misc.UltraLabel()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel36 = New Infragistics.Win.Misc.UltraLabel()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.UltraLabel37 = New Infragistics.Win.Misc.UltraLabel()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.UltraLabel38 = New Infragistics.Win.Misc.UltraLabel()
        Me.Allegati1 = New Antiriciclaggio.Allegati()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GBPrincipale.SuspendLayout()
        CType(Me.DataRettifica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValoreImmobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiCuiAltriTitoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiCuiInContanti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImportoVersato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndirizzoImmobile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Note, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dipendenza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Divisa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Collaboratore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Causale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataRegistrazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBFinanziamento.SuspendLayout()
        CType(Me.TipoFinanziamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraComboEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraComboEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataFinanziamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBContratto.SuspendLayout()
        CType(Me.UltraComboEditor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraComboEditor5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataConclusionecontratto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.GroupBoxControparte.SuspendLayout()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxCliente.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.UltraTree1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.tabValutazioneRischio.SuspendLayout()
        Me.pagCriteri1.SuspendLayout()
        Me.grpFreqDurata.SuspendLayout()
        CType(Me.ValutazioneFreqDurata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAmmontare.SuspendLayout()
        CType(Me.ValutazioneAmmontare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModalitaSvolgimento.SuspendLayout()
        CType(Me.ValutazioneSvolgimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipologia.SuspendLayout()
        CType(Me.ValutazioneTipologia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagCriteri2.SuspendLayout()
        Me.grpArea.SuspendLayout()
        CType(Me.ValutazioneArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRagionevolezza.SuspendLayout()
        CType(Me.ValutazioneRagionevolezza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ProvinciaResidenza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.IscrizioneAlbo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mansione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EMAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cellulare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefono2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefono1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneResidenza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Indirizzo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UltraGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.GBPrincipale)
        Me.UltraTabPageControl1.Controls.Add(Me.GBFinanziamento)
        Me.UltraTabPageControl1.Controls.Add(Me.GBContratto)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(776, 388)
        '
        'GBPrincipale
        '
        Me.GBPrincipale.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBPrincipale.BackColor = System.Drawing.Color.Transparent
        Me.GBPrincipale.Controls.Add(Me.Frazionata)
        Me.GBPrincipale.Controls.Add(Me.lblLabelDataRettifica)
        Me.GBPrincipale.Controls.Add(Me.DataRettifica)
        Me.GBPrincipale.Controls.Add(Me.ValoreImmobile)
        Me.GBPrincipale.Controls.Add(Me.DiCuiAltriTitoli)
        Me.GBPrincipale.Controls.Add(Me.DiCuiInContanti)
        Me.GBPrincipale.Controls.Add(Me.ImportoVersato)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel21)
        Me.GBPrincipale.Controls.Add(Me.lblImporto)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel13)
        Me.GBPrincipale.Controls.Add(Me.IndirizzoImmobile)
        Me.GBPrincipale.Controls.Add(Me.Note)
        Me.GBPrincipale.Controls.Add(Me.Dipendenza)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel12)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel11)
        Me.GBPrincipale.Controls.Add(Me.TipoOperatore)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel30)
        Me.GBPrincipale.Controls.Add(Me.TipoPagamento)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel17)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel15)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel14)
        Me.GBPrincipale.Controls.Add(Me.Divisa)
        Me.GBPrincipale.Controls.Add(Me.LabDivisa)
        Me.GBPrincipale.Controls.Add(Me.Collaboratore)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel10)
        Me.GBPrincipale.Controls.Add(Me.Causale)
        Me.GBPrincipale.Controls.Add(Me.LabCausale)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel16)
        Me.GBPrincipale.Controls.Add(Me.DataRegistrazione)
        Me.GBPrincipale.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPrincipale.ForeColor = System.Drawing.Color.Black
        Me.GBPrincipale.Location = New System.Drawing.Point(3, 8)
        Me.GBPrincipale.Name = "GBPrincipale"
        Me.GBPrincipale.Size = New System.Drawing.Size(770, 320)
        Me.GBPrincipale.TabIndex = 0
        Me.GBPrincipale.TabStop = False
        '
        'Frazionata
        '
        Appearance1.FontData.BoldAsString = "False"
        Appearance1.FontData.ItalicAsString = "False"
        Appearance1.FontData.Name = "Microsoft Sans Serif"
        Appearance1.FontData.SizeInPoints = 8.25!
        Me.Frazionata.Appearance = Appearance1
        Me.Frazionata.Location = New System.Drawing.Point(204, 70)
        Me.Frazionata.Name = "Frazionata"
        Me.Frazionata.Size = New System.Drawing.Size(78, 20)
        Me.Frazionata.TabIndex = 6
        Me.Frazionata.Text = "Frazionata"
        '
        'lblLabelDataRettifica
        '
        Me.lblLabelDataRettifica.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelDataRettifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelDataRettifica.Location = New System.Drawing.Point(302, 73)
        Me.lblLabelDataRettifica.Name = "lblLabelDataRettifica"
        Me.lblLabelDataRettifica.Size = New System.Drawing.Size(68, 14)
        Me.lblLabelDataRettifica.TabIndex = 7
        Me.lblLabelDataRettifica.Text = "Data rettifica"
        Me.lblLabelDataRettifica.Visible = False
        '
        'DataRettifica
        '
        Appearance2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DataRettifica.Appearance = Appearance2
        Me.DataRettifica.DateTime = New Date(2020, 11, 12, 0, 0, 0, 0)
        Me.DataRettifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRettifica.Location = New System.Drawing.Point(405, 69)
        Me.DataRettifica.Name = "DataRettifica"
        Me.DataRettifica.Size = New System.Drawing.Size(90, 21)
        Me.DataRettifica.TabIndex = 8
        Me.DataRettifica.Value = New Date(2020, 11, 12, 0, 0, 0, 0)
        Me.DataRettifica.Visible = False
        '
        'ValoreImmobile
        '
        Appearance3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ValoreImmobile.Appearance = Appearance3
        Me.ValoreImmobile.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValoreImmobile.Location = New System.Drawing.Point(660, 69)
        Me.ValoreImmobile.Name = "ValoreImmobile"
        Me.ValoreImmobile.Size = New System.Drawing.Size(103, 23)
        Me.ValoreImmobile.TabIndex = 10
        '
        'DiCuiAltriTitoli
        '
        Me.DiCuiAltriTitoli.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiCuiAltriTitoli.Location = New System.Drawing.Point(660, 97)
        Me.DiCuiAltriTitoli.Name = "DiCuiAltriTitoli"
        Me.DiCuiAltriTitoli.Size = New System.Drawing.Size(103, 23)
        Me.DiCuiAltriTitoli.TabIndex = 16
        '
        'DiCuiInContanti
        '
        Me.DiCuiInContanti.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DiCuiInContanti.Location = New System.Drawing.Point(405, 97)
        Me.DiCuiInContanti.Name = "DiCuiInContanti"
        Me.DiCuiInContanti.Size = New System.Drawing.Size(103, 23)
        Me.DiCuiInContanti.TabIndex = 14
        '
        'ImportoVersato
        '
        Appearance4.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ImportoVersato.Appearance = Appearance4
        Me.ImportoVersato.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportoVersato.Location = New System.Drawing.Point(103, 97)
        Me.ImportoVersato.Name = "ImportoVersato"
        Me.ImportoVersato.Size = New System.Drawing.Size(102, 23)
        Me.ImportoVersato.TabIndex = 12
        '
        'UltraLabel21
        '
        Me.UltraLabel21.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel21.Location = New System.Drawing.Point(516, 101)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(77, 14)
        Me.UltraLabel21.TabIndex = 15
        Me.UltraLabel21.Text = "Di cui altri titoli"
        '
        'lblImporto
        '
        Me.lblImporto.BackColor = System.Drawing.Color.Transparent
        Me.lblImporto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImporto.Location = New System.Drawing.Point(3, 101)
        Me.lblImporto.Name = "lblImporto"
        Me.lblImporto.Size = New System.Drawing.Size(97, 14)
        Me.lblImporto.TabIndex = 11
        Me.lblImporto.Text = "Importo versato"
        '
        'UltraLabel13
        '
        Me.UltraLabel13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(4, 214)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(95, 14)
        Me.UltraLabel13.TabIndex = 25
        Me.UltraLabel13.Text = "Indirizzo immobile"
        '
        'IndirizzoImmobile
        '
        Me.IndirizzoImmobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoImmobile.Location = New System.Drawing.Point(103, 211)
        Me.IndirizzoImmobile.MaxLength = 255
        Me.IndirizzoImmobile.Name = "IndirizzoImmobile"
        Me.IndirizzoImmobile.Size = New System.Drawing.Size(661, 21)
        Me.IndirizzoImmobile.TabIndex = 26
        '
        'Note
        '
        Me.Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note.Location = New System.Drawing.Point(103, 238)
        Me.Note.MaxLength = 0
        Me.Note.Multiline = True
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(662, 76)
        Me.Note.TabIndex = 28
        '
        'Dipendenza
        '
        Me.Dipendenza.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Dipendenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dipendenza.Location = New System.Drawing.Point(103, 42)
        Me.Dipendenza.Name = "Dipendenza"
        Me.Dipendenza.Size = New System.Drawing.Size(660, 21)
        Me.Dipendenza.TabIndex = 3
        '
        'UltraLabel12
        '
        Me.UltraLabel12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(4, 45)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(65, 14)
        Me.UltraLabel12.TabIndex = 2
        Me.UltraLabel12.Text = "Dipendenza"
        '
        'UltraLabel11
        '
        Me.UltraLabel11.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(4, 240)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(28, 14)
        Me.UltraLabel11.TabIndex = 27
        Me.UltraLabel11.Text = "Note"
        '
        'TipoOperatore
        '
        Me.TipoOperatore.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.TipoOperatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoOperatore.Location = New System.Drawing.Point(103, 14)
        Me.TipoOperatore.Name = "TipoOperatore"
        Me.TipoOperatore.Size = New System.Drawing.Size(661, 21)
        Me.TipoOperatore.TabIndex = 1
        '
        'UltraLabel30
        '
        Me.UltraLabel30.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel30.Location = New System.Drawing.Point(4, 18)
        Me.UltraLabel30.Name = "UltraLabel30"
        Me.UltraLabel30.Size = New System.Drawing.Size(50, 14)
        Me.UltraLabel30.TabIndex = 0
        Me.UltraLabel30.Text = "Tipologia"
        '
        'TipoPagamento
        '
        Me.TipoPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoPagamento.Location = New System.Drawing.Point(103, 184)
        Me.TipoPagamento.MaxLength = 255
        Me.TipoPagamento.Name = "TipoPagamento"
        Me.TipoPagamento.Size = New System.Drawing.Size(660, 21)
        Me.TipoPagamento.TabIndex = 24
        '
        'UltraLabel17
        '
        Me.UltraLabel17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(4, 187)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(86, 14)
        Me.UltraLabel17.TabIndex = 23
        Me.UltraLabel17.Text = "Tipo pagamento"
        '
        'UltraLabel15
        '
        Me.UltraLabel15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(516, 73)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(96, 14)
        Me.UltraLabel15.TabIndex = 9
        Me.UltraLabel15.Text = "Valore operazione"
        '
        'UltraLabel14
        '
        Me.UltraLabel14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(302, 101)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(87, 14)
        Me.UltraLabel14.TabIndex = 13
        Me.UltraLabel14.Text = "Di cui in contanti"
        '
        'Divisa
        '
        Appearance5.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Divisa.Appearance = Appearance5
        Me.Divisa.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Divisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Divisa.Location = New System.Drawing.Point(458, 157)
        Me.Divisa.Name = "Divisa"
        Me.Divisa.Size = New System.Drawing.Size(305, 21)
        Me.Divisa.TabIndex = 22
        '
        'LabDivisa
        '
        Me.LabDivisa.BackColor = System.Drawing.Color.Transparent
        Me.LabDivisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDivisa.Location = New System.Drawing.Point(411, 160)
        Me.LabDivisa.Name = "LabDivisa"
        Me.LabDivisa.Size = New System.Drawing.Size(35, 14)
        Me.LabDivisa.TabIndex = 21
        Me.LabDivisa.Text = "Divisa"
        '
        'Collaboratore
        '
        Me.Collaboratore.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Collaboratore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Collaboratore.Location = New System.Drawing.Point(103, 157)
        Me.Collaboratore.Name = "Collaboratore"
        Me.Collaboratore.Size = New System.Drawing.Size(299, 21)
        Me.Collaboratore.TabIndex = 20
        '
        'UltraLabel10
        '
        Me.UltraLabel10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(4, 160)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(72, 14)
        Me.UltraLabel10.TabIndex = 19
        Me.UltraLabel10.Text = "Collaboratore"
        '
        'Causale
        '
        Me.Causale.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.Causale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Causale.Location = New System.Drawing.Point(103, 130)
        Me.Causale.Name = "Causale"
        Me.Causale.Size = New System.Drawing.Size(660, 21)
        Me.Causale.TabIndex = 18
        '
        'LabCausale
        '
        Me.LabCausale.BackColor = System.Drawing.Color.Transparent
        Me.LabCausale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCausale.Location = New System.Drawing.Point(3, 133)
        Me.LabCausale.Name = "LabCausale"
        Me.LabCausale.Size = New System.Drawing.Size(46, 14)
        Me.LabCausale.TabIndex = 17
        Me.LabCausale.Text = "Causale"
        '
        'UltraLabel16
        '
        Me.UltraLabel16.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(3, 73)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(96, 14)
        Me.UltraLabel16.TabIndex = 4
        Me.UltraLabel16.Text = "Data registrazione"
        '
        'DataRegistrazione
        '
        Appearance6.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DataRegistrazione.Appearance = Appearance6
        Me.DataRegistrazione.DateTime = New Date(2020, 11, 12, 0, 0, 0, 0)
        Me.DataRegistrazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataRegistrazione.Location = New System.Drawing.Point(103, 69)
        Me.DataRegistrazione.Name = "DataRegistrazione"
        Me.DataRegistrazione.Size = New System.Drawing.Size(90, 21)
        Me.DataRegistrazione.TabIndex = 5
        Me.DataRegistrazione.Value = New Date(2020, 11, 12, 0, 0, 0, 0)
        '
        'GBFinanziamento
        '
        Me.GBFinanziamento.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBFinanziamento.BackColor = System.Drawing.Color.Transparent
        Me.GBFinanziamento.Controls.Add(Me.TipoFinanziamento)
        Me.GBFinanziamento.Controls.Add(Me.UltraLabel22)
        Me.GBFinanziamento.Controls.Add(Me.UltraComboEditor1)
        Me.GBFinanziamento.Controls.Add(Me.UltraLabel19)
        Me.GBFinanziamento.Controls.Add(Me.UltraComboEditor2)
        Me.GBFinanziamento.Controls.Add(Me.UltraLabel20)
        Me.GBFinanziamento.Controls.Add(Me.UltraLabel32)
        Me.GBFinanziamento.Controls.Add(Me.DataFinanziamento)
        Me.GBFinanziamento.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBFinanziamento.ForeColor = System.Drawing.Color.Black
        Me.GBFinanziamento.Location = New System.Drawing.Point(3, 332)
        Me.GBFinanziamento.Name = "GBFinanziamento"
        Me.GBFinanziamento.Size = New System.Drawing.Size(769, 43)
        Me.GBFinanziamento.TabIndex = 1
        Me.GBFinanziamento.TabStop = False
        Me.GBFinanziamento.Text = "Finanziamento"
        Me.GBFinanziamento.Visible = False
        '
        'TipoFinanziamento
        '
        Me.TipoFinanziamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoFinanziamento.Location = New System.Drawing.Point(240, 17)
        Me.TipoFinanziamento.MaxLength = 35
        Me.TipoFinanziamento.Name = "TipoFinanziamento"
        Me.TipoFinanziamento.Size = New System.Drawing.Size(524, 21)
        Me.TipoFinanziamento.TabIndex = 3
        '
        'UltraLabel22
        '
        Me.UltraLabel22.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel22.Location = New System.Drawing.Point(206, 20)
        Me.UltraLabel22.Name = "UltraLabel22"
        Me.UltraLabel22.Size = New System.Drawing.Size(32, 15)
        Me.UltraLabel22.TabIndex = 2
        Me.UltraLabel22.Text = "Tipo"
        '
        'UltraComboEditor1
        '
        Me.UltraComboEditor1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.UltraComboEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraComboEditor1.Location = New System.Drawing.Point(459, 178)
        Me.UltraComboEditor1.Name = "UltraComboEditor1"
        Me.UltraComboEditor1.Size = New System.Drawing.Size(299, 21)
        Me.UltraComboEditor1.TabIndex = 13
        '
        'UltraLabel19
        '
        Me.UltraLabel19.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(407, 183)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(83, 16)
        Me.UltraLabel19.TabIndex = 63
        Me.UltraLabel19.Text = "Tipologia"
        '
        'UltraComboEditor2
        '
        Me.UltraComboEditor2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.UltraComboEditor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraComboEditor2.Location = New System.Drawing.Point(104, 178)
        Me.UltraComboEditor2.Name = "UltraComboEditor2"
        Me.UltraComboEditor2.Size = New System.Drawing.Size(299, 21)
        Me.UltraComboEditor2.TabIndex = 12
        '
        'UltraLabel20
        '
        Me.UltraLabel20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel20.Location = New System.Drawing.Point(5, 181)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(135, 16)
        Me.UltraLabel20.TabIndex = 61
        Me.UltraLabel20.Text = "Tipo pagamento"
        '
        'UltraLabel32
        '
        Me.UltraLabel32.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel32.Location = New System.Drawing.Point(5, 21)
        Me.UltraLabel32.Name = "UltraLabel32"
        Me.UltraLabel32.Size = New System.Drawing.Size(98, 15)
        Me.UltraLabel32.TabIndex = 0
        Me.UltraLabel32.Text = "Data concessione"
        '
        'DataFinanziamento
        '
        Appearance7.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DataFinanziamento.Appearance = Appearance7
        Me.DataFinanziamento.DateTime = New Date(2020, 11, 12, 0, 0, 0, 0)
        Me.DataFinanziamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataFinanziamento.Location = New System.Drawing.Point(104, 17)
        Me.DataFinanziamento.Name = "DataFinanziamento"
        Me.DataFinanziamento.Size = New System.Drawing.Size(90, 21)
        Me.DataFinanziamento.TabIndex = 1
        Me.DataFinanziamento.Value = New Date(2020, 11, 12, 0, 0, 0, 0)
        '
        'GBContratto
        '
        Me.GBContratto.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBContratto.BackColor = System.Drawing.Color.Transparent
        Me.GBContratto.Controls.Add(Me.UltraComboEditor4)
        Me.GBContratto.Controls.Add(Me.UltraLabel25)
        Me.GBContratto.Controls.Add(Me.UltraComboEditor5)
        Me.GBContratto.Controls.Add(Me.UltraLabel26)
        Me.GBContratto.Controls.Add(Me.UltraLabel28)
        Me.GBContratto.Controls.Add(Me.DataConclusionecontratto)
        Me.GBContratto.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBContratto.ForeColor = System.Drawing.Color.Black
        Me.GBContratto.Location = New System.Drawing.Point(2, 332)
        Me.GBContratto.Name = "GBContratto"
        Me.GBContratto.Size = New System.Drawing.Size(770, 43)
        Me.GBContratto.TabIndex = 1
        Me.GBContratto.TabStop = False
        Me.GBContratto.Text = "Contratto"
        '
        'UltraComboEditor4
        '
        Me.UltraComboEditor4.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.UltraComboEditor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraComboEditor4.Location = New System.Drawing.Point(459, 178)
        Me.UltraComboEditor4.Name = "UltraComboEditor4"
        Me.UltraComboEditor4.Size = New System.Drawing.Size(299, 21)
        Me.UltraComboEditor4.TabIndex = 13
        '
        'UltraLabel25
        '
        Me.UltraLabel25.BackColor = System.Drawing.Color.Transparent
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GBPrincipale As System.Windows.Forms.GroupBox
    Friend WithEvents Frazionata As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblLabelDataRettifica As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DataRettifica As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents ValoreImmobile As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents DiCuiAltriTitoli As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents DiCuiInContanti As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ImportoVersato As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblImporto As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents IndirizzoImmobile As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Note As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Dipendenza As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TipoOperatore As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel30 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TipoPagamento As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel15 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Divisa As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents LabDivisa As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Collaboratore As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Causale As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents LabCausale As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel16 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DataRegistrazione As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents GBFinanziamento As System.Windows.Forms.GroupBox
    Friend WithEvents TipoFinanziamento As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel22 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor1 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor2 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel32 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DataFinanziamento As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents GBContratto As System.Windows.Forms.GroupBox
    Friend WithEvents UltraComboEditor4 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel25 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor5 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel28 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DataConclusionecontratto As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBoxControparte As System.Windows.Forms.GroupBox
    Friend WithEvents BTNRimuovi3 As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi3 As System.Windows.Forms.Button
    Friend WithEvents UltraGrid3 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BTNRimuovi2 As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi2 As System.Windows.Forms.Button
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents GroupBoxCliente As System.Windows.Forms.GroupBox
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents BTNRimuovi As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi As System.Windows.Forms.Button
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraTree1 As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabValutazioneRischio As System.Windows.Forms.TabControl
    Friend WithEvents pagCriteri1 As System.Windows.Forms.TabPage
    Friend WithEvents grpFreqDurata As System.Windows.Forms.GroupBox
    Friend WithEvents ValutazioneFreqDurata As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbContinuativo As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel39 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbFrequente As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOccasionale As System.Windows.Forms.RadioButton
    Friend WithEvents grpAmmontare As System.Windows.Forms.GroupBox
    Friend WithEvents rdbAlto As System.Windows.Forms.RadioButton
    Friend WithEvents ValutazioneAmmontare As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel40 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbMedio As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBasso As System.Windows.Forms.RadioButton
    Friend WithEvents grpModalitaSvolgimento As System.Windows.Forms.GroupBox
    Friend WithEvents ValutazioneSvolgimento As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel41 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbPrestSocieta As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPrestPersFisiche As System.Windows.Forms.RadioButton
    Friend WithEvents grpTipologia As System.Windows.Forms.GroupBox
    Friend WithEvents ValutazioneTipologia As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel42 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbFuoriNorma As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNormale As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel43 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents pagCriteri2 As System.Windows.Forms.TabPage
    Friend WithEvents ValutazioneTotaleRischioPrestazione As System.Windows.Forms.MaskedTextBox
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grpArea As System.Windows.Forms.GroupBox
    Friend WithEvents ValutazioneArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbPaeseRischio As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel23 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbExtraUE As System.Windows.Forms.RadioButton
    Friend WithEvents rdbUE As System.Windows.Forms.RadioButton
    Friend WithEvents grpRagionevolezza As System.Windows.Forms.GroupBox
    Friend WithEvents ValutazioneRagionevolezza As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel24 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbNonCoerente As System.Windows.Forms.RadioButton
    Friend WithEvents rdbProfiloCliente As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel31 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ProvinciaResidenza As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents SessoM As System.Windows.Forms.RadioButton
    Friend WithEvents SessoF As System.Windows.Forms.RadioButton
    Friend WithEvents AbilitatoIdentificazione As System.Windows.Forms.CheckBox
    Friend WithEvents IscrizioneAlbo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Mansione As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ProvinciaNascita As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ComuneNascita As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents DataNascita As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents Cognome As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Nome As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents EMAIL As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Fax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Cellulare As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Telefono2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Telefono1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CodiceFiscale As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ComuneResidenza As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Indirizzo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraGrid4 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBRegistra As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBFrazionamenti As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSLLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents UltraLabel33 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel34 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel35 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel36 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel37 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel38 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Allegati1 As Antiriciclaggio.Allegati

End Class
