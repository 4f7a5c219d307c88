Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.RBPersonaFisica = New System.Windows.Forms.RadioButton
        Me.RBSocietà = New System.Windows.Forms.RadioButton
        Me.GBSocietà = New System.Windows.Forms.GroupBox
        Me.lblLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.TipoSocietà = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.DataCostituzioneSocietà = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.lblLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.FormaSocietaria = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.RagioneSociale2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.RagioneSociale1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblRagioneSociale = New Infragistics.Win.Misc.UltraLabel
        Me.GBPersonaFisica = New System.Windows.Forms.GroupBox
        Me.Cognome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.Nome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.GBDatiComuni = New System.Windows.Forms.GroupBox
        Me.lblCodiceFiscaleSocietà = New Infragistics.Win.Misc.UltraLabel
        Me.CodiceFiscaleSocietà = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.CAP = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.TipologiaOperatore2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.TipologiaOperatore1 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.Annotazioni = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.Email = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.Fax = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.Cellulare = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.Telefono2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Telefono1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.GBResidenzaDomicilio = New System.Windows.Forms.GroupBox
        Me.TipoIndirizzoD = New System.Windows.Forms.RadioButton
        Me.TipoIndirizzoR = New System.Windows.Forms.RadioButton
        Me.lblLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.Stato = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.PartitaIva = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelProvincia = New Infragistics.Win.Misc.UltraLabel
        Me.Provincia = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabelComune = New Infragistics.Win.Misc.UltraLabel
        Me.Comune = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Indirizzo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GBTitolariEffettivi = New System.Windows.Forms.GroupBox
        Me.BTNRimuoviTitolare = New System.Windows.Forms.Button
        Me.BTNAggiungiTitolare = New System.Windows.Forms.Button
        Me.rbTitolareEffettivoNO = New System.Windows.Forms.RadioButton
        Me.rbTitolareEffettivoSI = New System.Windows.Forms.RadioButton
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.BTNRimuovi = New System.Windows.Forms.Button
        Me.BTNAggiungi = New System.Windows.Forms.Button
        Me.GBRappresentantiSocietà = New System.Windows.Forms.GroupBox
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.GBDatiIdentificazione = New System.Windows.Forms.GroupBox
        Me.lblCAB = New Infragistics.Win.Misc.UltraLabel
        Me.CAB = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.ABINumeroIscrizione = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabelDataRettifica = New Infragistics.Win.Misc.UltraLabel
        Me.DataRettifica = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.lblLabel22 = New Infragistics.Win.Misc.UltraLabel
        Me.IdentificatoDa = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.IdentificatoIl = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.lblLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.TipoIdentificazione = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.TipoAttività = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.lblABINumeroIscrizione = New Infragistics.Win.Misc.UltraLabel
        Me.GBPersonaFisica2 = New System.Windows.Forms.GroupBox
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.StatoNascita = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabelProvinciaNascita = New Infragistics.Win.Misc.UltraLabel
        Me.CodiceFiscale = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.Provincia2 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.GBDocumentoIdentificativo = New System.Windows.Forms.GroupBox
        Me.Provincia3 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.DocumentoRilasciatoda = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.ValidoFinoA = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.lblLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.DocumentoRilasciatodalComune = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.DataRilascioDocumento = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.NumeroDocumento = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.TipoDocumento = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelComuneNascita = New Infragistics.Win.Misc.UltraLabel
        Me.ComuneNascita = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Natoil = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.GBSesso2 = New System.Windows.Forms.GroupBox
        Me.SessoDocumentoM = New System.Windows.Forms.RadioButton
        Me.SessoDocumentoF = New System.Windows.Forms.RadioButton
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Allegati1 = New Antiriciclaggio.Allegati
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pagCriteri2 = New System.Windows.Forms.TabControl
        Me.pagDatiPrincipali = New System.Windows.Forms.TabPage
        Me.txtComportamento = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblComportamento = New Infragistics.Win.Misc.UltraLabel
        Me.grpOperazione = New System.Windows.Forms.GroupBox
        Me.rdbAltro = New System.Windows.Forms.RadioButton
        Me.rdbAffAzienda = New System.Windows.Forms.RadioButton
        Me.rdbCessRilAzienda = New System.Windows.Forms.RadioButton
        Me.rdbLocazione = New System.Windows.Forms.RadioButton
        Me.rdbCompravendita = New System.Windows.Forms.RadioButton
        Me.grpSvolgimento = New System.Windows.Forms.GroupBox
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbMandato = New System.Windows.Forms.RadioButton
        Me.rdbIncarico = New System.Windows.Forms.RadioButton
        Me.txtAttEconomica = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblAttEconomica = New Infragistics.Win.Misc.UltraLabel
        Me.grpPrestazione = New System.Windows.Forms.GroupBox
        Me.rdbPrestazioneOccasionale = New System.Windows.Forms.RadioButton
        Me.rdbPrestazioneContinuativa = New System.Windows.Forms.RadioButton
        Me.pagCriteriCliente = New System.Windows.Forms.TabPage
        Me.ValutazioneTotaleRischioClienti = New System.Windows.Forms.MaskedTextBox
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.grpArea = New System.Windows.Forms.GroupBox
        Me.ValutazioneArea = New System.Windows.Forms.NumericUpDown
        Me.rdbPaeseRischio = New System.Windows.Forms.RadioButton
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbExtraUE = New System.Windows.Forms.RadioButton
        Me.rdbUE = New System.Windows.Forms.RadioButton
        Me.grpComportamentoOperazione = New System.Windows.Forms.GroupBox
        Me.ValutazioneComportamento = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbCompAnomalo = New System.Windows.Forms.RadioButton
        Me.rdbCompNorma = New System.Windows.Forms.RadioButton
        Me.grpAttSvolta = New System.Windows.Forms.GroupBox
        Me.ValutazioneAttivita = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbAttAnomala = New System.Windows.Forms.RadioButton
        Me.rdbAttNorma = New System.Windows.Forms.RadioButton
        Me.grpNaturaGiuridica = New System.Windows.Forms.GroupBox
        Me.ValutazioneNaturaGiuridica = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbSocCapitali = New System.Windows.Forms.RadioButton
        Me.rdbSocPersone = New System.Windows.Forms.RadioButton
        Me.rdbDittaPersona = New System.Windows.Forms.RadioButton
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.pagCriteri1 = New System.Windows.Forms.TabPage
        Me.ValutazioneTotaleRischioPrestazione = New System.Windows.Forms.MaskedTextBox
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.grpAreaGeoDest = New System.Windows.Forms.GroupBox
        Me.ValutazioneAreaOperazione = New System.Windows.Forms.NumericUpDown
        Me.rdbPaeseRischioOperazione = New System.Windows.Forms.RadioButton
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbExtraUEOperazione = New System.Windows.Forms.RadioButton
        Me.rdbUEOperazione = New System.Windows.Forms.RadioButton
        Me.grpRagionevolezza = New System.Windows.Forms.GroupBox
        Me.ValutazioneRagionevolezza = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel24 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbNonCoerente = New System.Windows.Forms.RadioButton
        Me.rdbProfiloCliente = New System.Windows.Forms.RadioButton
        Me.grpFreqDurata = New System.Windows.Forms.GroupBox
        Me.ValutazioneFreqDurata = New System.Windows.Forms.NumericUpDown
        Me.rdbContinuativo = New System.Windows.Forms.RadioButton
        Me.UltraLabel39 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbFrequente = New System.Windows.Forms.RadioButton
        Me.rdbOccasionale = New System.Windows.Forms.RadioButton
        Me.grpAmmontare = New System.Windows.Forms.GroupBox
        Me.rdbAlto = New System.Windows.Forms.RadioButton
        Me.ValutazioneAmmontare = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel40 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbMedio = New System.Windows.Forms.RadioButton
        Me.rdbBasso = New System.Windows.Forms.RadioButton
        Me.UltraLabel43 = New Infragistics.Win.Misc.UltraLabel
        Me.grpModalitaSvolgimento = New System.Windows.Forms.GroupBox
        Me.ValutazioneSvolgimento = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel41 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbPrestSocieta = New System.Windows.Forms.RadioButton
        Me.rdbPrestPersFisiche = New System.Windows.Forms.RadioButton
        Me.grpTipologia = New System.Windows.Forms.GroupBox
        Me.ValutazioneTipologia = New System.Windows.Forms.NumericUpDown
        Me.UltraLabel42 = New Infragistics.Win.Misc.UltraLabel
        Me.rdbFuoriNorma = New System.Windows.Forms.RadioButton
        Me.rdbNormale = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.valutazione = New System.Windows.Forms.Label
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TotaleFinale = New System.Windows.Forms.MaskedTextBox
        Me.TotaleOperazione = New System.Windows.Forms.MaskedTextBox
        Me.TotaleTipo = New System.Windows.Forms.MaskedTextBox
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSLLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBImportaDaCometa = New System.Windows.Forms.ToolStripButton
        Me.Panello = New System.Windows.Forms.Panel
        Me.tabModelloValutazioneRischio = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GBSocietà.SuspendLayout()
        CType(Me.TipoSocietà, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataCostituzioneSocietà, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormaSocietaria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RagioneSociale2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RagioneSociale1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBPersonaFisica.SuspendLayout()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBDatiComuni.SuspendLayout()
        CType(Me.CodiceFiscaleSocietà, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipologiaOperatore2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipologiaOperatore1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Annotazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Email, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cellulare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefono2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefono1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBResidenzaDomicilio.SuspendLayout()
        CType(Me.Stato, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitaIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Provincia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Comune, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Indirizzo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GBTitolariEffettivi.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBRappresentantiSocietà.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBDatiIdentificazione.SuspendLayout()
        CType(Me.CAB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ABINumeroIscrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataRettifica, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdentificatoDa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IdentificatoIl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoIdentificazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoAttività, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBPersonaFisica2.SuspendLayout()
        CType(Me.StatoNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Provincia2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBDocumentoIdentificativo.SuspendLayout()
        CType(Me.Provincia3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentoRilasciatoda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ValidoFinoA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentoRilasciatodalComune, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataRilascioDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumeroDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Natoil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBSesso2.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.pagCriteri2.SuspendLayout()
        Me.pagDatiPrincipali.SuspendLayout()
        CType(Me.txtComportamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOperazione.SuspendLayout()
        Me.grpSvolgimento.SuspendLayout()
        CType(Me.txtAttEconomica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPrestazione.SuspendLayout()
        Me.pagCriteriCliente.SuspendLayout()
        Me.grpArea.SuspendLayout()
        CType(Me.ValutazioneArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpComportamentoOperazione.SuspendLayout()
        CType(Me.ValutazioneComportamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAttSvolta.SuspendLayout()
        CType(Me.ValutazioneAttivita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNaturaGiuridica.SuspendLayout()
        CType(Me.ValutazioneNaturaGiuridica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagCriteri1.SuspendLayout()
        Me.grpAreaGeoDest.SuspendLayout()
        CType(Me.ValutazioneAreaOperazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRagionevolezza.SuspendLayout()
        CType(Me.ValutazioneRagionevolezza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFreqDurata.SuspendLayout()
        CType(Me.ValutazioneFreqDurata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAmmontare.SuspendLayout()
        CType(Me.ValutazioneAmmontare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpModalitaSvolgimento.SuspendLayout()
        CType(Me.ValutazioneSvolgimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTipologia.SuspendLayout()
        CType(Me.ValutazioneTipologia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panello.SuspendLayout()
        CType(Me.tabModelloValutazioneRischio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabModelloValutazioneRischio.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.RBPersonaFisica)
        Me.UltraTabPageControl1.Controls.Add(Me.RBSocietà)
        Me.UltraTabPageControl1.Controls.Add(Me.GBSocietà)
        Me.UltraTabPageControl1.Controls.Add(Me.GBPersonaFisica)
        Me.UltraTabPageControl1.Controls.Add(Me.GBDatiComuni)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(799, 501)
        '
        'RBPersonaFisica
        '
        Me.RBPersonaFisica.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RBPersonaFisica.AutoSize = True
        Me.RBPersonaFisica.BackColor = System.Drawing.Color.Transparent
        Me.RBPersonaFisica.Location = New System.Drawing.Point(28, 71)
        Me.RBPersonaFisica.Name = "RBPersonaFisica"
        Me.RBPersonaFisica.Size = New System.Drawing.Size(14, 13)
        Me.RBPersonaFisica.TabIndex = 6
        Me.RBPersonaFisica.UseVisualStyleBackColor = False
        '
        'RBSocietà
        '
        Me.RBSocietà.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.RBSocietà.AutoSize = True
        Me.RBSocietà.BackColor = System.Drawing.Color.Transparent
        Me.RBSocietà.Location = New System.Drawing.Point(28, 126)
        Me.RBSocietà.Name = "RBSocietà"
        Me.RBSocietà.Size = New System.Drawing.Size(14, 13)
        Me.RBSocietà.TabIndex = 8
        Me.RBSocietà.UseVisualStyleBackColor = False
        '
        'GBSocietà
        '
        Me.GBSocietà.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBSocietà.BackColor = System.Drawing.Color.Transparent
        Me.GBSocietà.Controls.Add(Me.lblLabel28)
        Me.GBSocietà.Controls.Add(Me.TipoSocietà)
        Me.GBSocietà.Controls.Add(Me.DataCostituzioneSocietà)
        Me.GBSocietà.Controls.Add(Me.lblLabel5)
        Me.GBSocietà.Controls.Add(Me.lblLabel4)
        Me.GBSocietà.Controls.Add(Me.FormaSocietaria)
        Me.GBSocietà.Controls.Add(Me.RagioneSociale2)
        Me.GBSocietà.Controls.Add(Me.RagioneSociale1)
        Me.GBSocietà.Controls.Add(Me.lblRagioneSociale)
        Me.GBSocietà.Enabled = False
        Me.GBSocietà.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBSocietà.ForeColor = System.Drawing.Color.Black
        Me.GBSocietà.Location = New System.Drawing.Point(17, 125)
        Me.GBSocietà.Name = "GBSocietà"
        Me.GBSocietà.Size = New System.Drawing.Size(764, 88)
        Me.GBSocietà.TabIndex = 7
        Me.GBSocietà.TabStop = False
        Me.GBSocietà.Text = "       Società"
        '
        'lblLabel28
        '
        Me.lblLabel28.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel28.Location = New System.Drawing.Point(9, 18)
        Me.lblLabel28.Name = "lblLabel28"
        Me.lblLabel28.Size = New System.Drawing.Size(26, 14)
        Me.lblLabel28.TabIndex = 0
        Me.lblLabel28.Text = "Tipo"
        '
        'TipoSocietà
        '
        Me.TipoSocietà.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.TipoSocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ValueListItem1.DataValue = "NS"
        ValueListItem1.DisplayText = " "
        ValueListItem2.DataValue = "IB"
        ValueListItem2.DisplayText = "Istituto Bancario"
        ValueListItem3.DataValue = "SL"
        ValueListItem3.DisplayText = "Società di leasing"
        ValueListItem4.DataValue = "SP"
        ValueListItem4.DisplayText = "Società che eroga prestiti"
        ValueListItem5.DataValue = "SG"
        ValueListItem5.DisplayText = "Società che presta garanzie"
        Me.TipoSocietà.Items.Add(ValueListItem1)
        Me.TipoSocietà.Items.Add(ValueListItem2)
        Me.TipoSocietà.Items.Add(ValueListItem3)
        Me.TipoSocietà.Items.Add(ValueListItem4)
        Me.TipoSocietà.Items.Add(ValueListItem5)
        Me.TipoSocietà.Location = New System.Drawing.Point(100, 14)
        Me.TipoSocietà.Name = "TipoSocietà"
        Me.TipoSocietà.Size = New System.Drawing.Size(165, 21)
        Me.TipoSocietà.TabIndex = 1
        '
        'DataCostituzioneSocietà
        '
        Me.DataCostituzioneSocietà.DateTime = New Date(1753, 1, 1, 0, 0, 0, 0)
        Me.DataCostituzioneSocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataCostituzioneSocietà.Location = New System.Drawing.Point(524, 63)
        Me.DataCostituzioneSocietà.Name = "DataCostituzioneSocietà"
        Me.DataCostituzioneSocietà.Size = New System.Drawing.Size(90, 21)
        Me.DataCostituzioneSocietà.TabIndex = 8
        Me.DataCostituzioneSocietà.Value = Nothing
        '
        'lblLabel5
        '
        Me.lblLabel5.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel5.Location = New System.Drawing.Point(430, 66)
        Me.lblLabel5.Name = "lblLabel5"
        Me.lblLabel5.Size = New System.Drawing.Size(91, 14)
        Me.lblLabel5.TabIndex = 7
        Me.lblLabel5.Text = "Data costituzione"
        '
        'lblLabel4
        '
        Me.lblLabel4.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(9, 67)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(90, 14)
        Me.lblLabel4.TabIndex = 5
        Me.lblLabel4.Text = "Forma Societaria"
        '
        'FormaSocietaria
        '
        Me.FormaSocietaria.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.FormaSocietaria.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormaSocietaria.Location = New System.Drawing.Point(100, 62)
        Me.FormaSocietaria.Name = "FormaSocietaria"
        Me.FormaSocietaria.Size = New System.Drawing.Size(327, 21)
        Me.FormaSocietaria.TabIndex = 6
        '
        'RagioneSociale2
        '
        Me.RagioneSociale2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RagioneSociale2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale2.Location = New System.Drawing.Point(430, 38)
        Me.RagioneSociale2.MaxLength = 50
        Me.RagioneSociale2.Name = "RagioneSociale2"
        Me.RagioneSociale2.Size = New System.Drawing.Size(327, 21)
        Me.RagioneSociale2.TabIndex = 4
        '
        'RagioneSociale1
        '
        Appearance1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.RagioneSociale1.Appearance = Appearance1
        Me.RagioneSociale1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RagioneSociale1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RagioneSociale1.Location = New System.Drawing.Point(100, 38)
        Me.RagioneSociale1.MaxLength = 50
        Me.RagioneSociale1.Name = "RagioneSociale1"
        Me.RagioneSociale1.Size = New System.Drawing.Size(327, 21)
        Me.RagioneSociale1.TabIndex = 3
        '
        'lblRagioneSociale
        '
        Me.lblRagioneSociale.BackColor = System.Drawing.Color.Transparent
        Me.lblRagioneSociale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRagioneSociale.Location = New System.Drawing.Point(9, 42)
        Me.lblRagioneSociale.Name = "lblRagioneSociale"
        Me.lblRagioneSociale.Size = New System.Drawing.Size(87, 14)
        Me.lblRagioneSociale.TabIndex = 2
        Me.lblRagioneSociale.Text = "Ragione Sociale"
        '
        'GBPersonaFisica
        '
        Me.GBPersonaFisica.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBPersonaFisica.BackColor = System.Drawing.Color.Transparent
        Me.GBPersonaFisica.Controls.Add(Me.Cognome)
        Me.GBPersonaFisica.Controls.Add(Me.lblLabel2)
        Me.GBPersonaFisica.Controls.Add(Me.Nome)
        Me.GBPersonaFisica.Controls.Add(Me.lblLabel1)
        Me.GBPersonaFisica.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPersonaFisica.ForeColor = System.Drawing.Color.Black
        Me.GBPersonaFisica.Location = New System.Drawing.Point(17, 70)
        Me.GBPersonaFisica.Name = "GBPersonaFisica"
        Me.GBPersonaFisica.Size = New System.Drawing.Size(764, 52)
        Me.GBPersonaFisica.TabIndex = 5
        Me.GBPersonaFisica.TabStop = False
        Me.GBPersonaFisica.Text = "       Persona fisica"
        '
        'Cognome
        '
        Appearance2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Cognome.Appearance = Appearance2
        Me.Cognome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Cognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cognome.Location = New System.Drawing.Point(430, 21)
        Me.Cognome.MaxLength = 35
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(257, 21)
        Me.Cognome.TabIndex = 3
        '
        'lblLabel2
        '
        Me.lblLabel2.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(376, 25)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(53, 14)
        Me.lblLabel2.TabIndex = 2
        Me.lblLabel2.Text = "Cognome"
        '
        'Nome
        '
        Appearance3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Nome.Appearance = Appearance3
        Me.Nome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Nome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(99, 21)
        Me.Nome.MaxLength = 35
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(257, 21)
        Me.Nome.TabIndex = 1
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(9, 25)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(34, 14)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "Nome"
        '
        'GBDatiComuni
        '
        Me.GBDatiComuni.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBDatiComuni.BackColor = System.Drawing.Color.Transparent
        Me.GBDatiComuni.Controls.Add(Me.lblCodiceFiscaleSocietà)
        Me.GBDatiComuni.Controls.Add(Me.CodiceFiscaleSocietà)
        Me.GBDatiComuni.Controls.Add(Me.CAP)
        Me.GBDatiComuni.Controls.Add(Me.UltraLabel7)
        Me.GBDatiComuni.Controls.Add(Me.TipologiaOperatore2)
        Me.GBDatiComuni.Controls.Add(Me.lblLabel27)
        Me.GBDatiComuni.Controls.Add(Me.TipologiaOperatore1)
        Me.GBDatiComuni.Controls.Add(Me.lblLabel26)
        Me.GBDatiComuni.Controls.Add(Me.Annotazioni)
        Me.GBDatiComuni.Controls.Add(Me.UltraLabel5)
        Me.GBDatiComuni.Controls.Add(Me.Email)
        Me.GBDatiComuni.Controls.Add(Me.UltraLabel4)
        Me.GBDatiComuni.Controls.Add(Me.Fax)
        Me.GBDatiComuni.Controls.Add(Me.UltraLabel3)
        Me.GBDatiComuni.Controls.Add(Me.Cellulare)
        Me.GBDatiComuni.Controls.Add(Me.UltraLabel2)
        Me.GBDatiComuni.Controls.Add(Me.Telefono2)
        Me.GBDatiComuni.Controls.Add(Me.Telefono1)
        Me.GBDatiComuni.Controls.Add(Me.UltraLabel1)
        Me.GBDatiComuni.Controls.Add(Me.GBResidenzaDomicilio)
        Me.GBDatiComuni.Controls.Add(Me.lblLabel9)
        Me.GBDatiComuni.Controls.Add(Me.Stato)
        Me.GBDatiComuni.Controls.Add(Me.PartitaIva)
        Me.GBDatiComuni.Controls.Add(Me.lblLabel11)
        Me.GBDatiComuni.Controls.Add(Me.lblLabelProvincia)
        Me.GBDatiComuni.Controls.Add(Me.Provincia)
        Me.GBDatiComuni.Controls.Add(Me.lblLabelComune)
        Me.GBDatiComuni.Controls.Add(Me.Comune)
        Me.GBDatiComuni.Controls.Add(Me.Indirizzo)
        Me.GBDatiComuni.Controls.Add(Me.lblLabel6)
        Me.GBDatiComuni.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBDatiComuni.ForeColor = System.Drawing.Color.Black
        Me.GBDatiComuni.Location = New System.Drawing.Point(17, 210)
        Me.GBDatiComuni.Name = "GBDatiComuni"
        Me.GBDatiComuni.Size = New System.Drawing.Size(764, 220)
        Me.GBDatiComuni.TabIndex = 9
        Me.GBDatiComuni.TabStop = False
        '
        'lblCodiceFiscaleSocietà
        '
        Me.lblCodiceFiscaleSocietà.BackColor = System.Drawing.Color.Transparent
        Me.lblCodiceFiscaleSocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceFiscaleSocietà.Location = New System.Drawing.Point(299, 114)
        Me.lblCodiceFiscaleSocietà.Name = "lblCodiceFiscaleSocietà"
        Me.lblCodiceFiscaleSocietà.Size = New System.Drawing.Size(79, 14)
        Me.lblCodiceFiscaleSocietà.TabIndex = 29
        Me.lblCodiceFiscaleSocietà.Text = "Codice Fiscale"
        '
        'CodiceFiscaleSocietà
        '
        Me.CodiceFiscaleSocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscaleSocietà.Location = New System.Drawing.Point(383, 110)
        Me.CodiceFiscaleSocietà.MaxLength = 16
        Me.CodiceFiscaleSocietà.Name = "CodiceFiscaleSocietà"
        Me.CodiceFiscaleSocietà.Size = New System.Drawing.Size(181, 21)
        Me.CodiceFiscaleSocietà.TabIndex = 17
        '
        'CAP
        '
        Appearance4.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.CAP.Appearance = Appearance4
        Me.CAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAP.Location = New System.Drawing.Point(684, 62)
        Me.CAP.MaxLength = 5
        Me.CAP.Name = "CAP"
        Me.CAP.Size = New System.Drawing.Size(70, 21)
        Me.CAP.TabIndex = 8
        '
        'UltraLabel7
        '
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(653, 66)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(27, 14)
        Me.UltraLabel7.TabIndex = 7
        Me.UltraLabel7.Text = "CAP"
        '
        'TipologiaOperatore2
        '
        Me.TipologiaOperatore2.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.TipologiaOperatore2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologiaOperatore2.Location = New System.Drawing.Point(100, 38)
        Me.TipologiaOperatore2.Name = "TipologiaOperatore2"
        Me.TipologiaOperatore2.Size = New System.Drawing.Size(654, 21)
        Me.TipologiaOperatore2.TabIndex = 3
        '
        'lblLabel27
        '
        Me.lblLabel27.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel27.Location = New System.Drawing.Point(9, 42)
        Me.lblLabel27.Name = "lblLabel27"
        Me.lblLabel27.Size = New System.Drawing.Size(60, 14)
        Me.lblLabel27.TabIndex = 2
        Me.lblLabel27.Text = "Tipologia 2"
        '
        'TipologiaOperatore1
        '
        Appearance5.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.TipologiaOperatore1.Appearance = Appearance5
        Me.TipologiaOperatore1.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.TipologiaOperatore1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipologiaOperatore1.Location = New System.Drawing.Point(100, 14)
        Me.TipologiaOperatore1.Name = "TipologiaOperatore1"
        Me.TipologiaOperatore1.Size = New System.Drawing.Size(654, 21)
        Me.TipologiaOperatore1.TabIndex = 1
        '
        'lblLabel26
        '
        Me.lblLabel26.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel26.Location = New System.Drawing.Point(9, 18)
        Me.lblLabel26.Name = "lblLabel26"
        Me.lblLabel26.Size = New System.Drawing.Size(60, 14)
        Me.lblLabel26.TabIndex = 0
        Me.lblLabel26.Text = "Tipologia 1"
        '
        'Annotazioni
        '
        Me.Annotazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annotazioni.Location = New System.Drawing.Point(100, 182)
        Me.Annotazioni.MaxLength = 0
        Me.Annotazioni.Multiline = True
        Me.Annotazioni.Name = "Annotazioni"
        Me.Annotazioni.Size = New System.Drawing.Size(654, 32)
        Me.Annotazioni.TabIndex = 27
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(9, 182)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(64, 14)
        Me.UltraLabel5.TabIndex = 26
        Me.UltraLabel5.Text = "Annotazioni"
        '
        'Email
        '
        Me.Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Email.Location = New System.Drawing.Point(337, 158)
        Me.Email.MaxLength = 50
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(417, 21)
        Me.Email.TabIndex = 25
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(299, 162)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(33, 14)
        Me.UltraLabel4.TabIndex = 24
        Me.UltraLabel4.Text = "Email"
        '
        'Fax
        '
        Me.Fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Fax.Location = New System.Drawing.Point(100, 158)
        Me.Fax.MaxLength = 20
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(191, 21)
        Me.Fax.TabIndex = 23
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(9, 162)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(23, 14)
        Me.UltraLabel3.TabIndex = 22
        Me.UltraLabel3.Text = "Fax"
        '
        'Cellulare
        '
        Me.Cellulare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Cellulare.Location = New System.Drawing.Point(563, 134)
        Me.Cellulare.MaxLength = 20
        Me.Cellulare.Name = "Cellulare"
        Me.Cellulare.Size = New System.Drawing.Size(191, 21)
        Me.Cellulare.TabIndex = 21
        '
        'UltraLabel2
        '
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(509, 138)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(49, 14)
        Me.UltraLabel2.TabIndex = 20
        Me.UltraLabel2.Text = "Cellulare"
        '
        'Telefono2
        '
        Me.Telefono2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Telefono2.Location = New System.Drawing.Point(301, 134)
        Me.Telefono2.MaxLength = 20
        Me.Telefono2.Name = "Telefono2"
        Me.Telefono2.Size = New System.Drawing.Size(191, 21)
        Me.Telefono2.TabIndex = 19
        '
        'Telefono1
        '
        Me.Telefono1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Telefono1.Location = New System.Drawing.Point(100, 134)
        Me.Telefono1.MaxLength = 20
        Me.Telefono1.Name = "Telefono1"
        Me.Telefono1.Size = New System.Drawing.Size(191, 21)
        Me.Telefono1.TabIndex = 18
        '
        'UltraLabel1
        '
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(9, 138)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(45, 14)
        Me.UltraLabel1.TabIndex = 17
        Me.UltraLabel1.Text = "Telefoni"
        '
        'GBResidenzaDomicilio
        '
        Me.GBResidenzaDomicilio.Controls.Add(Me.TipoIndirizzoD)
        Me.GBResidenzaDomicilio.Controls.Add(Me.TipoIndirizzoR)
        Me.GBResidenzaDomicilio.Location = New System.Drawing.Point(431, 53)
        Me.GBResidenzaDomicilio.Name = "GBResidenzaDomicilio"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
