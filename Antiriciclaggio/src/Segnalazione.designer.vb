Partial Class Segnalazione
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Segnalazione))
        Dim EditorButton2 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.lblQuadroB1 = New System.Windows.Forms.Label
        Me.GroupBoxQB1 = New System.Windows.Forms.GroupBox
        Me.QBEMAIL = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBEMAIL = New Infragistics.Win.Misc.UltraLabel
        Me.QBFAX = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBFAX = New Infragistics.Win.Misc.UltraLabel
        Me.QBTELEFONO = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBTELEFONO = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBoxQB2 = New System.Windows.Forms.GroupBox
        Me.lblQBPROVINCIACOMUNENASCITA = New Infragistics.Win.Misc.UltraLabel
        Me.QBPROVINCIANASCITA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBDATANASCITA = New Infragistics.Win.Misc.UltraLabel
        Me.QBCOMUNENASCITA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBDATANASCITA = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.GroupBoxQB3 = New System.Windows.Forms.GroupBox
        Me.QBSESSOM = New System.Windows.Forms.RadioButton
        Me.QBSESSOF = New System.Windows.Forms.RadioButton
        Me.QBSTATONASCITA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBSTATONASCITA = New Infragistics.Win.Misc.UltraLabel
        Me.QBCOGNOME = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBCOGNOME = New Infragistics.Win.Misc.UltraLabel
        Me.QBNOME = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBNOME = New Infragistics.Win.Misc.UltraLabel
        Me.QBCODICEFISCALE = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBCODICEFISCALE = New Infragistics.Win.Misc.UltraLabel
        Me.QBIDENTIFICATIVO = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.QBTIPOOPERATORE = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBTIPOOPERATORE = New Infragistics.Win.Misc.UltraLabel
        Me.lblQBIDENTIFICATIVO = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBoxQB9 = New System.Windows.Forms.GroupBox
        Me.QBTIPODI = New System.Windows.Forms.RadioButton
        Me.QBTIPOPF = New System.Windows.Forms.RadioButton
        Me.QBTIPOSO = New System.Windows.Forms.RadioButton
        Me.GroupBoxQB4 = New System.Windows.Forms.GroupBox
        Me.QBSTATOSEDELEGALE = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBSTATOSEDELEGALE = New Infragistics.Win.Misc.UltraLabel
        Me.lblQBPROVINCIACOMUNESEDELEGALE = New Infragistics.Win.Misc.UltraLabel
        Me.QBPROVINCIASEDELEGALE = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBCOMUNESEDELEGALE = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBINDIRIZZOSEDELEGALE = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBINDIRIZZOSEDELEGALE = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.lblQuadroB2 = New System.Windows.Forms.Label
        Me.GroupBoxQB5 = New System.Windows.Forms.GroupBox
        Me.GroupBoxQB7 = New System.Windows.Forms.GroupBox
        Me.QBSTATORESLEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBSTATORESLEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.QBPROVINCIARESLEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBCOMUNERESIDENZALEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBINDIRIZZOLEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBINDIRIZZOLEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.QBCODICEFISCALELEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBCODICEFISCALELEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.lblQBDATANASCITALEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.QBCOGNOMELEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBCOGNOMELEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.QBPROVINCIANASCITALEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBCOMUNENASCITALEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBDATANASCITALEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.GroupBoxQB6 = New System.Windows.Forms.GroupBox
        Me.QBSESSOLEGALERAPPRM = New System.Windows.Forms.RadioButton
        Me.QBSESSOLEGALERAPPRF = New System.Windows.Forms.RadioButton
        Me.QBNOMELEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQBNOMEELEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.QBSTATONASCITALEGALERAPPR = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBSTATONASCITALEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBoxQB8 = New System.Windows.Forms.GroupBox
        Me.QBSTATOUNITAOPERATIVA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQBSTATOUNITAOPERATIVA = New Infragistics.Win.Misc.UltraLabel
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA = New Infragistics.Win.Misc.UltraLabel
        Me.QBPROVINCIAUNITAOPERATIVA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.QBCOMUNEUNITAOPERATIVA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.lblQuadroA = New System.Windows.Forms.Label
        Me.GroupBoxQA1 = New System.Windows.Forms.GroupBox
        Me.lblIDSegnalazione = New Infragistics.Win.Misc.UltraLabel
        Me.IDSegnalazione = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQADATAINVIO = New Infragistics.Win.Misc.UltraLabel
        Me.QADATAINVIO = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.lblQADATASEGNALAZIONE = New Infragistics.Win.Misc.UltraLabel
        Me.QADATASEGNALAZIONE = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBoxQC2 = New System.Windows.Forms.GroupBox
        Me.QCDESCRIZIONEMOTIVI = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQCDESCRIZIONEMOTIVI = New Infragistics.Win.Misc.UltraLabel
        Me.QCDESCRIZIONEOPERAZIONE = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblQCDESCRIZIONEOPERAZIONE = New Infragistics.Win.Misc.UltraLabel
        Me.lblQuadroC = New System.Windows.Forms.Label
        Me.GroupBoxQC1 = New System.Windows.Forms.GroupBox
        Me.QCDIVISA = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQCDIVISA = New Infragistics.Win.Misc.UltraLabel
        Me.QCIMPORTO = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.lblQCIMPORTO = New Infragistics.Win.Misc.UltraLabel
        Me.QCSTATO = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQCSTATO = New Infragistics.Win.Misc.UltraLabel
        Me.QCCAUSALE = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblQCCAUSALE = New Infragistics.Win.Misc.UltraLabel
        Me.lblQCDATA = New Infragistics.Win.Misc.UltraLabel
        Me.QCDATA = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.BTNRimuovi1 = New System.Windows.Forms.Button
        Me.BTNAggiungi1 = New System.Windows.Forms.Button
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblQuadroD = New System.Windows.Forms.Label
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.BTNRimuovi2 = New System.Windows.Forms.Button
        Me.BTNAggiungi2 = New System.Windows.Forms.Button
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblQuadroE = New System.Windows.Forms.Label
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.BTNRimuovi3 = New System.Windows.Forms.Button
        Me.BTNAggiungi3 = New System.Windows.Forms.Button
        Me.UltraGrid3 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.lblQuadroF = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraComboEditor4 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraComboEditor5 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraDateTimeEditor1 = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraComboEditor6 = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.UltraTabPageControl7.SuspendLayout()
        Me.GroupBoxQB1.SuspendLayout()
        CType(Me.QBEMAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBFAX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBTELEFONO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQB2.SuspendLayout()
        CType(Me.QBPROVINCIANASCITA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOMUNENASCITA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBDATANASCITA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQB3.SuspendLayout()
        CType(Me.QBSTATONASCITA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOGNOME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBNOME, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCODICEFISCALE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBIDENTIFICATIVO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBTIPOOPERATORE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQB9.SuspendLayout()
        Me.GroupBoxQB4.SuspendLayout()
        CType(Me.QBSTATOSEDELEGALE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBPROVINCIASEDELEGALE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOMUNESEDELEGALE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBINDIRIZZOSEDELEGALE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl8.SuspendLayout()
        Me.GroupBoxQB5.SuspendLayout()
        Me.GroupBoxQB7.SuspendLayout()
        CType(Me.QBSTATORESLEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBPROVINCIARESLEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOMUNERESIDENZALEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBINDIRIZZOLEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCODICEFISCALELEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOGNOMELEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBPROVINCIANASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOMUNENASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBDATANASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQB6.SuspendLayout()
        CType(Me.QBNOMELEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBSTATONASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQB8.SuspendLayout()
        CType(Me.QBSTATOUNITAOPERATIVA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBPROVINCIAUNITAOPERATIVA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBCOMUNEUNITAOPERATIVA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GroupBoxQA1.SuspendLayout()
        CType(Me.IDSegnalazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QADATAINVIO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QADATASEGNALAZIONE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl2.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBoxQC2.SuspendLayout()
        CType(Me.QCDESCRIZIONEMOTIVI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCDESCRIZIONEOPERAZIONE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxQC1.SuspendLayout()
        CType(Me.QCDIVISA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCIMPORTO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCSTATO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCCAUSALE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QCDATA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl6.SuspendLayout()
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        CType(Me.UltraComboEditor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraComboEditor5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraDateTimeEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraComboEditor6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.lblQuadroB1)
        Me.UltraTabPageControl7.Controls.Add(Me.GroupBoxQB1)
        Me.UltraTabPageControl7.Controls.Add(Me.GroupBoxQB2)
        Me.UltraTabPageControl7.Controls.Add(Me.GroupBoxQB4)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(772, 343)
        '
        'lblQuadroB1
        '
        Me.lblQuadroB1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblQuadroB1.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroB1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroB1.ForeColor = System.Drawing.Color.White
        Me.lblQuadroB1.Location = New System.Drawing.Point(4, 3)
        Me.lblQuadroB1.Name = "lblQuadroB1"
        Me.lblQuadroB1.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroB1.TabIndex = 0
        Me.lblQuadroB1.Text = "Informazioni generali sul segnalante"
        Me.lblQuadroB1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxQB1
        '
        Me.GroupBoxQB1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB1.Controls.Add(Me.QBEMAIL)
        Me.GroupBoxQB1.Controls.Add(Me.lblQBEMAIL)
        Me.GroupBoxQB1.Controls.Add(Me.QBFAX)
        Me.GroupBoxQB1.Controls.Add(Me.lblQBFAX)
        Me.GroupBoxQB1.Controls.Add(Me.QBTELEFONO)
        Me.GroupBoxQB1.Controls.Add(Me.lblQBTELEFONO)
        Me.GroupBoxQB1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxQB1.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQB1.Location = New System.Drawing.Point(4, 25)
        Me.GroupBoxQB1.Name = "GroupBoxQB1"
        Me.GroupBoxQB1.Size = New System.Drawing.Size(764, 76)
        Me.GroupBoxQB1.TabIndex = 1
        Me.GroupBoxQB1.TabStop = False
        Me.GroupBoxQB1.Text = "Soggetto preposto a fornire informazioni relative alla segnalazione"
        '
        'QBEMAIL
        '
        Me.QBEMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.QBEMAIL.Location = New System.Drawing.Point(337, 46)
        Me.QBEMAIL.MaxLength = 50
        Me.QBEMAIL.Name = "QBEMAIL"
        Me.QBEMAIL.Size = New System.Drawing.Size(417, 21)
        Me.QBEMAIL.TabIndex = 5
        '
        'lblQBEMAIL
        '
        Me.lblQBEMAIL.BackColor = System.Drawing.Color.Transparent
        Me.lblQBEMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBEMAIL.Location = New System.Drawing.Point(299, 50)
        Me.lblQBEMAIL.Name = "lblQBEMAIL"
        Me.lblQBEMAIL.Size = New System.Drawing.Size(33, 14)
        Me.lblQBEMAIL.TabIndex = 4
        Me.lblQBEMAIL.Text = "Email"
        '
        'QBFAX
        '
        Me.QBFAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.QBFAX.Location = New System.Drawing.Point(100, 46)
        Me.QBFAX.MaxLength = 20
        Me.QBFAX.Name = "QBFAX"
        Me.QBFAX.Size = New System.Drawing.Size(191, 21)
        Me.QBFAX.TabIndex = 3
        '
        'lblQBFAX
        '
        Me.lblQBFAX.BackColor = System.Drawing.Color.Transparent
        Me.lblQBFAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBFAX.Location = New System.Drawing.Point(10, 50)
        Me.lblQBFAX.Name = "lblQBFAX"
        Me.lblQBFAX.Size = New System.Drawing.Size(23, 14)
        Me.lblQBFAX.TabIndex = 2
        Me.lblQBFAX.Text = "Fax"
        '
        'QBTELEFONO
        '
        Me.QBTELEFONO.AcceptsReturn = True
        Me.QBTELEFONO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.QBTELEFONO.Location = New System.Drawing.Point(100, 21)
        Me.QBTELEFONO.MaxLength = 20
        Me.QBTELEFONO.Name = "QBTELEFONO"
        Me.QBTELEFONO.Size = New System.Drawing.Size(191, 21)
        Me.QBTELEFONO.TabIndex = 1
        '
        'lblQBTELEFONO
        '
        Me.lblQBTELEFONO.BackColor = System.Drawing.Color.Transparent
        Me.lblQBTELEFONO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBTELEFONO.Location = New System.Drawing.Point(10, 25)
        Me.lblQBTELEFONO.Name = "lblQBTELEFONO"
        Me.lblQBTELEFONO.Size = New System.Drawing.Size(48, 14)
        Me.lblQBTELEFONO.TabIndex = 0
        Me.lblQBTELEFONO.Text = "Telefono"
        '
        'GroupBoxQB2
        '
        Me.GroupBoxQB2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB2.Controls.Add(Me.lblQBPROVINCIACOMUNENASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.QBPROVINCIANASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBDATANASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.QBCOMUNENASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.QBDATANASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.GroupBoxQB3)
        Me.GroupBoxQB2.Controls.Add(Me.QBSTATONASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBSTATONASCITA)
        Me.GroupBoxQB2.Controls.Add(Me.QBCOGNOME)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBCOGNOME)
        Me.GroupBoxQB2.Controls.Add(Me.QBNOME)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBNOME)
        Me.GroupBoxQB2.Controls.Add(Me.QBCODICEFISCALE)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBCODICEFISCALE)
        Me.GroupBoxQB2.Controls.Add(Me.QBIDENTIFICATIVO)
        Me.GroupBoxQB2.Controls.Add(Me.QBTIPOOPERATORE)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBTIPOOPERATORE)
        Me.GroupBoxQB2.Controls.Add(Me.lblQBIDENTIFICATIVO)
        Me.GroupBoxQB2.Controls.Add(Me.GroupBoxQB9)
        Me.GroupBoxQB2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxQB2.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQB2.Location = New System.Drawing.Point(4, 107)
        Me.GroupBoxQB2.Name = "GroupBoxQB2"
        Me.GroupBoxQB2.Size = New System.Drawing.Size(764, 163)
        Me.GroupBoxQB2.TabIndex = 2
        Me.GroupBoxQB2.TabStop = False
        Me.GroupBoxQB2.Text = "Dati anagrafici del segnalante"
        '
        'lblQBPROVINCIACOMUNENASCITA
        '
        Me.lblQBPROVINCIACOMUNENASCITA.BackColor = System.Drawing.Color.Transparent
        Me.lblQBPROVINCIACOMUNENASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBPROVINCIACOMUNENASCITA.Location = New System.Drawing.Point(218, 116)
        Me.lblQBPROVINCIACOMUNENASCITA.Name = "lblQBPROVINCIACOMUNENASCITA"
        Me.lblQBPROVINCIACOMUNENASCITA.Size = New System.Drawing.Size(148, 14)
        Me.lblQBPROVINCIACOMUNENASCITA.TabIndex = 13
        Me.lblQBPROVINCIACOMUNENASCITA.Text = "Provincia/Comune di nascita"
        '
        'QBPROVINCIANASCITA
        '
        Me.QBPROVINCIANASCITA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBPROVINCIANASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBPROVINCIANASCITA.Location = New System.Drawing.Point(379, 112)
        Me.QBPROVINCIANASCITA.Name = "QBPROVINCIANASCITA"
        Me.QBPROVINCIANASCITA.Size = New System.Drawing.Size(50, 21)
        Me.QBPROVINCIANASCITA.TabIndex = 14
        '
        'lblQBDATANASCITA
        '
        Me.lblQBDATANASCITA.BackColor = System.Drawing.Color.Transparent
        Me.lblQBDATANASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBDATANASCITA.Location = New System.Drawing.Point(9, 116)
        Me.lblQBDATANASCITA.Name = "lblQBDATANASCITA"
        Me.lblQBDATANASCITA.Size = New System.Drawing.Size(36, 14)
        Me.lblQBDATANASCITA.TabIndex = 11
        Me.lblQBDATANASCITA.Text = "Nato il"
        '
        'QBCOMUNENASCITA
        '
        Me.QBCOMUNENASCITA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBCOMUNENASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOMUNENASCITA.Location = New System.Drawing.Point(432, 112)
        Me.QBCOMUNENASCITA.MaxLength = 60
        Me.QBCOMUNENASCITA.Name = "QBCOMUNENASCITA"
        Me.QBCOMUNENASCITA.Size = New System.Drawing.Size(322, 21)
        Me.QBCOMUNENASCITA.TabIndex = 15
        '
        'QBDATANASCITA
        '
        Me.QBDATANASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBDATANASCITA.Location = New System.Drawing.Point(100, 112)
        Me.QBDATANASCITA.Name = "QBDATANASCITA"
        Me.QBDATANASCITA.Size = New System.Drawing.Size(90, 21)
        Me.QBDATANASCITA.TabIndex = 12
        '
        'GroupBoxQB3
        '
        Me.GroupBoxQB3.Controls.Add(Me.QBSESSOM)
        Me.GroupBoxQB3.Controls.Add(Me.QBSESSOF)
        Me.GroupBoxQB3.Location = New System.Drawing.Point(100, 129)
        Me.GroupBoxQB3.Name = "GroupBoxQB3"
        Me.GroupBoxQB3.Size = New System.Drawing.Size(150, 31)
        Me.GroupBoxQB3.TabIndex = 16
        Me.GroupBoxQB3.TabStop = False
        '
        'QBSESSOM
        '
        Me.QBSESSOM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSESSOM.Location = New System.Drawing.Point(80, 11)
        Me.QBSESSOM.Name = "QBSESSOM"
        Me.QBSESSOM.Size = New System.Drawing.Size(67, 15)
        Me.QBSESSOM.TabIndex = 1
        Me.QBSESSOM.Text = "Maschio"
        Me.QBSESSOM.UseVisualStyleBackColor = True
        '
        'QBSESSOF
        '
        Me.QBSESSOF.AutoSize = True
        Me.QBSESSOF.Checked = True
        Me.QBSESSOF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSESSOF.Location = New System.Drawing.Point(6, 10)
        Me.QBSESSOF.Name = "QBSESSOF"
        Me.QBSESSOF.Size = New System.Drawing.Size(67, 17)
        Me.QBSESSOF.TabIndex = 0
        Me.QBSESSOF.TabStop = True
        Me.QBSESSOF.Text = "Femmina"
        Me.QBSESSOF.UseVisualStyleBackColor = True
        '
        'QBSTATONASCITA
        '
        Me.QBSTATONASCITA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBSTATONASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSTATONASCITA.Location = New System.Drawing.Point(379, 137)
        Me.QBSTATONASCITA.Name = "QBSTATONASCITA"
        Me.QBSTATONASCITA.Size = New System.Drawing.Size(167, 21)
        Me.QBSTATONASCITA.TabIndex = 18
        '
        'lblQBSTATONASCITA
        '
        Me.lblQBSTATONASCITA.BackColor = System.Drawing.Color.Transparent
        Me.lblQBSTATONASCITA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBSTATONASCITA.Location = New System.Drawing.Point(282, 140)
        Me.lblQBSTATONASCITA.Name = "lblQBSTATONASCITA"
        Me.lblQBSTATONASCITA.Size = New System.Drawing.Size(81, 14)
        Me.lblQBSTATONASCITA.TabIndex = 17
        Me.lblQBSTATONASCITA.Text = "Stato di nascita"
        '
        'QBCOGNOME
        '
        Appearance44.BackColor = System.Drawing.Color.White
        Me.QBCOGNOME.Appearance = Appearance44
        Me.QBCOGNOME.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.QBCOGNOME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOGNOME.Location = New System.Drawing.Point(432, 71)
        Me.QBCOGNOME.MaxLength = 50
        Me.QBCOGNOME.Name = "QBCOGNOME"
        Me.QBCOGNOME.Size = New System.Drawing.Size(257, 21)
        Me.QBCOGNOME.TabIndex = 9
        '
        'lblQBCOGNOME
        '
        Me.lblQBCOGNOME.BackColor = System.Drawing.Color.Transparent
        Me.lblQBCOGNOME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBCOGNOME.Location = New System.Drawing.Point(376, 75)
        Me.lblQBCOGNOME.Name = "lblQBCOGNOME"
        Me.lblQBCOGNOME.Size = New System.Drawing.Size(53, 14)
        Me.lblQBCOGNOME.TabIndex = 8
        Me.lblQBCOGNOME.Text = "Cognome"
        '
        'QBNOME
        '
        Appearance46.BackColor = System.Drawing.Color.White
        Me.QBNOME.Appearance = Appearance46
        Me.QBNOME.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.QBNOME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBNOME.Location = New System.Drawing.Point(100, 71)
        Me.QBNOME.MaxLength = 50
        Me.QBNOME.Name = "QBNOME"
        Me.QBNOME.Size = New System.Drawing.Size(257, 21)
        Me.QBNOME.TabIndex = 7
        '
        'lblQBNOME
        '
        Me.lblQBNOME.BackColor = System.Drawing.Color.Transparent
        Me.lblQBNOME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBNOME.Location = New System.Drawing.Point(10, 75)
        Me.lblQBNOME.Name = "lblQBNOME"
        Me.lblQBNOME.Size = New System.Drawing.Size(34, 14)
        Me.lblQBNOME.TabIndex = 6
        Me.lblQBNOME.Text = "Nome"
        '
        'QBCODICEFISCALE
        '
        Appearance97.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        EditorButton1.Appearance = Appearance97
        Me.QBCODICEFISCALE.ButtonsRight.Add(EditorButton1)
        Me.QBCODICEFISCALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCODICEFISCALE.Location = New System.Drawing.Point(100, 46)
        Me.QBCODICEFISCALE.MaxLength = 16
        Me.QBCODICEFISCALE.Name = "QBCODICEFISCALE"
        Me.QBCODICEFISCALE.Size = New System.Drawing.Size(191, 21)
        Me.QBCODICEFISCALE.TabIndex = 3
        '
        'lblQBCODICEFISCALE
        '
        Me.lblQBCODICEFISCALE.BackColor = System.Drawing.Color.Transparent
        Me.lblQBCODICEFISCALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBCODICEFISCALE.Location = New System.Drawing.Point(10, 49)
        Me.lblQBCODICEFISCALE.Name = "lblQBCODICEFISCALE"
        Me.lblQBCODICEFISCALE.Size = New System.Drawing.Size(79, 14)
        Me.lblQBCODICEFISCALE.TabIndex = 2
        Me.lblQBCODICEFISCALE.Text = "Codice Fiscale"
        '
        'QBIDENTIFICATIVO
        '
        Me.QBIDENTIFICATIVO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBIDENTIFICATIVO.Location = New System.Drawing.Point(432, 46)
        Me.QBIDENTIFICATIVO.MaxLength = 50
        Me.QBIDENTIFICATIVO.Name = "QBIDENTIFICATIVO"
        Me.QBIDENTIFICATIVO.Size = New System.Drawing.Size(322, 21)
        Me.QBIDENTIFICATIVO.TabIndex = 5
        '
        'QBTIPOOPERATORE
        '
        Me.QBTIPOOPERATORE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBTIPOOPERATORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBTIPOOPERATORE.Location = New System.Drawing.Point(100, 21)
        Me.QBTIPOOPERATORE.Name = "QBTIPOOPERATORE"
        Me.QBTIPOOPERATORE.Size = New System.Drawing.Size(654, 21)
        Me.QBTIPOOPERATORE.TabIndex = 1
        '
        'lblQBTIPOOPERATORE
        '
        Me.lblQBTIPOOPERATORE.BackColor = System.Drawing.Color.Transparent
        Me.lblQBTIPOOPERATORE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBTIPOOPERATORE.Location = New System.Drawing.Point(10, 24)
        Me.lblQBTIPOOPERATORE.Name = "lblQBTIPOOPERATORE"
        Me.lblQBTIPOOPERATORE.Size = New System.Drawing.Size(26, 14)
        Me.lblQBTIPOOPERATORE.TabIndex = 0
        Me.lblQBTIPOOPERATORE.Text = "Tipo"
        '
        'lblQBIDENTIFICATIVO
        '
        Me.lblQBIDENTIFICATIVO.BackColor = System.Drawing.Color.Transparent
        Me.lblQBIDENTIFICATIVO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBIDENTIFICATIVO.Location = New System.Drawing.Point(326, 49)
        Me.lblQBIDENTIFICATIVO.Name = "lblQBIDENTIFICATIVO"
        Me.lblQBIDENTIFICATIVO.Size = New System.Drawing.Size(106, 14)
        Me.lblQBIDENTIFICATIVO.TabIndex = 4
        Me.lblQBIDENTIFICATIVO.Text = "Codice Identificativo"
        '
        'GroupBoxQB9
        '
        Me.GroupBoxQB9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB9.Controls.Add(Me.QBTIPODI)
        Me.GroupBoxQB9.Controls.Add(Me.QBTIPOPF)
        Me.GroupBoxQB9.Controls.Add(Me.QBTIPOSO)
        Me.GroupBoxQB9.Location = New System.Drawing.Point(100, 86)
        Me.GroupBoxQB9.Name = "GroupBoxQB9"
        Me.GroupBoxQB9.Size = New System.Drawing.Size(295, 24)
        Me.GroupBoxQB9.TabIndex = 10
        Me.GroupBoxQB9.TabStop = False
        '
        'QBTIPODI
        '
        Me.QBTIPODI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBTIPODI.Location = New System.Drawing.Point(183, 7)
        Me.QBTIPODI.Name = "QBTIPODI"
        Me.QBTIPODI.Size = New System.Drawing.Size(112, 17)
        Me.QBTIPODI.TabIndex = 2
        Me.QBTIPODI.Text = "Ditta Individuale"
        Me.QBTIPODI.UseVisualStyleBackColor = True
        '
        'QBTIPOPF
        '
        Me.QBTIPOPF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBTIPOPF.Location = New System.Drawing.Point(80, 7)
        Me.QBTIPOPF.Name = "QBTIPOPF"
        Me.QBTIPOPF.Size = New System.Drawing.Size(92, 17)
        Me.QBTIPOPF.TabIndex = 1
        Me.QBTIPOPF.Text = "Persona fisica"
        Me.QBTIPOPF.UseVisualStyleBackColor = True
        '
        'QBTIPOSO
        '
        Me.QBTIPOSO.AutoSize = True
        Me.QBTIPOSO.Checked = True
        Me.QBTIPOSO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBTIPOSO.Location = New System.Drawing.Point(6, 7)
        Me.QBTIPOSO.Name = "QBTIPOSO"
        Me.QBTIPOSO.Size = New System.Drawing.Size(61, 17)
        Me.QBTIPOSO.TabIndex = 0
        Me.QBTIPOSO.TabStop = True
        Me.QBTIPOSO.Text = "Società"
        Me.QBTIPOSO.UseVisualStyleBackColor = True
        '
        'GroupBoxQB4
        '
        Me.GroupBoxQB4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB4.Controls.Add(Me.QBSTATOSEDELEGALE)
        Me.GroupBoxQB4.Controls.Add(Me.lblQBSTATOSEDELEGALE)
        Me.GroupBoxQB4.Controls.Add(Me.lblQBPROVINCIACOMUNESEDELEGALE)
        Me.GroupBoxQB4.Controls.Add(Me.QBPROVINCIASEDELEGALE)
        Me.GroupBoxQB4.Controls.Add(Me.QBCOMUNESEDELEGALE)
        Me.GroupBoxQB4.Controls.Add(Me.QBINDIRIZZOSEDELEGALE)
        Me.GroupBoxQB4.Controls.Add(Me.lblQBINDIRIZZOSEDELEGALE)
        Me.GroupBoxQB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQB4.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQB4.Location = New System.Drawing.Point(4, 272)
        Me.GroupBoxQB4.Name = "GroupBoxQB4"
        Me.GroupBoxQB4.Size = New System.Drawing.Size(764, 68)
        Me.GroupBoxQB4.TabIndex = 3
        Me.GroupBoxQB4.TabStop = False
        Me.GroupBoxQB4.Text = "Sede Legale/Domicilio professionale"
        '
        'QBSTATOSEDELEGALE
        '
        Me.QBSTATOSEDELEGALE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBSTATOSEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSTATOSEDELEGALE.Location = New System.Drawing.Point(577, 44)
        Me.QBSTATOSEDELEGALE.Name = "QBSTATOSEDELEGALE"
        Me.QBSTATOSEDELEGALE.Size = New System.Drawing.Size(177, 21)
        Me.QBSTATOSEDELEGALE.TabIndex = 6
        '
        'lblQBSTATOSEDELEGALE
        '
        Me.lblQBSTATOSEDELEGALE.BackColor = System.Drawing.Color.Transparent
        Me.lblQBSTATOSEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBSTATOSEDELEGALE.Location = New System.Drawing.Point(540, 49)
        Me.lblQBSTATOSEDELEGALE.Name = "lblQBSTATOSEDELEGALE"
        Me.lblQBSTATOSEDELEGALE.Size = New System.Drawing.Size(31, 14)
        Me.lblQBSTATOSEDELEGALE.TabIndex = 5
        Me.lblQBSTATOSEDELEGALE.Text = "Stato"
        '
        'lblQBPROVINCIACOMUNESEDELEGALE
        '
        Me.lblQBPROVINCIACOMUNESEDELEGALE.BackColor = System.Drawing.Color.Transparent
        Me.lblQBPROVINCIACOMUNESEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBPROVINCIACOMUNESEDELEGALE.Location = New System.Drawing.Point(10, 49)
        Me.lblQBPROVINCIACOMUNESEDELEGALE.Name = "lblQBPROVINCIACOMUNESEDELEGALE"
        Me.lblQBPROVINCIACOMUNESEDELEGALE.Size = New System.Drawing.Size(97, 14)
        Me.lblQBPROVINCIACOMUNESEDELEGALE.TabIndex = 2
        Me.lblQBPROVINCIACOMUNESEDELEGALE.Text = "Provincia/Comune"
        '
        'QBPROVINCIASEDELEGALE
        '
        Me.QBPROVINCIASEDELEGALE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBPROVINCIASEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBPROVINCIASEDELEGALE.Location = New System.Drawing.Point(109, 44)
        Me.QBPROVINCIASEDELEGALE.Name = "QBPROVINCIASEDELEGALE"
        Me.QBPROVINCIASEDELEGALE.Size = New System.Drawing.Size(50, 21)
        Me.QBPROVINCIASEDELEGALE.TabIndex = 3
        '
        'QBCOMUNESEDELEGALE
        '
        Me.QBCOMUNESEDELEGALE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBCOMUNESEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOMUNESEDELEGALE.Location = New System.Drawing.Point(165, 44)
        Me.QBCOMUNESEDELEGALE.MaxLength = 60
        Me.QBCOMUNESEDELEGALE.Name = "QBCOMUNESEDELEGALE"
        Me.QBCOMUNESEDELEGALE.Size = New System.Drawing.Size(266, 21)
        Me.QBCOMUNESEDELEGALE.TabIndex = 4
        '
        'QBINDIRIZZOSEDELEGALE
        '
        Me.QBINDIRIZZOSEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBINDIRIZZOSEDELEGALE.Location = New System.Drawing.Point(109, 19)
        Me.QBINDIRIZZOSEDELEGALE.MaxLength = 50
        Me.QBINDIRIZZOSEDELEGALE.Name = "QBINDIRIZZOSEDELEGALE"
        Me.QBINDIRIZZOSEDELEGALE.Size = New System.Drawing.Size(322, 21)
        Me.QBINDIRIZZOSEDELEGALE.TabIndex = 1
        '
        'lblQBINDIRIZZOSEDELEGALE
        '
        Me.lblQBINDIRIZZOSEDELEGALE.BackColor = System.Drawing.Color.Transparent
        Me.lblQBINDIRIZZOSEDELEGALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBINDIRIZZOSEDELEGALE.Location = New System.Drawing.Point(10, 22)
        Me.lblQBINDIRIZZOSEDELEGALE.Name = "lblQBINDIRIZZOSEDELEGALE"
        Me.lblQBINDIRIZZOSEDELEGALE.Size = New System.Drawing.Size(46, 14)
        Me.lblQBINDIRIZZOSEDELEGALE.TabIndex = 0
        Me.lblQBINDIRIZZOSEDELEGALE.Text = "Indirizzo"
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.lblQuadroB2)
        Me.UltraTabPageControl8.Controls.Add(Me.GroupBoxQB5)
        Me.UltraTabPageControl8.Controls.Add(Me.GroupBoxQB8)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(772, 343)
        '
        'lblQuadroB2
        '
        Me.lblQuadroB2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblQuadroB2.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroB2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroB2.ForeColor = System.Drawing.Color.White
        Me.lblQuadroB2.Location = New System.Drawing.Point(4, 3)
        Me.lblQuadroB2.Name = "lblQuadroB2"
        Me.lblQuadroB2.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroB2.TabIndex = 0
        Me.lblQuadroB2.Text = "Informazioni generali sul segnalante"
        Me.lblQuadroB2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxQB5
        '
        Me.GroupBoxQB5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB5.Controls.Add(Me.GroupBoxQB7)
        Me.GroupBoxQB5.Controls.Add(Me.QBCODICEFISCALELEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.lblQBCODICEFISCALELEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.lblQBDATANASCITALEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.QBCOGNOMELEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.lblQBCOGNOMELEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.QBPROVINCIANASCITALEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.QBCOMUNENASCITALEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.QBDATANASCITALEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.GroupBoxQB6)
        Me.GroupBoxQB5.Controls.Add(Me.QBNOMELEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.lblQBNOMEELEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.QBSTATONASCITALEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.lblQBSTATONASCITALEGALERAPPR)
        Me.GroupBoxQB5.Controls.Add(Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR)
        Me.GroupBoxQB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQB5.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQB5.Location = New System.Drawing.Point(4, 26)
        Me.GroupBoxQB5.Name = "GroupBoxQB5"
        Me.GroupBoxQB5.Size = New System.Drawing.Size(764, 177)
        Me.GroupBoxQB5.TabIndex = 1
        Me.GroupBoxQB5.TabStop = False
        Me.GroupBoxQB5.Text = "Legale rappresentante"
        '
        'GroupBoxQB7
        '
        Me.GroupBoxQB7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB7.Controls.Add(Me.QBSTATORESLEGALERAPPR)
        Me.GroupBoxQB7.Controls.Add(Me.lblQBSTATORESLEGALERAPPR)
        Me.GroupBoxQB7.Controls.Add(Me.lblQBPROVINCIACOMUNERESLEGALERAPPR)
        Me.GroupBoxQB7.Controls.Add(Me.QBPROVINCIARESLEGALERAPPR)
        Me.GroupBoxQB7.Controls.Add(Me.QBCOMUNERESIDENZALEGALERAPPR)
        Me.GroupBoxQB7.Controls.Add(Me.QBINDIRIZZOLEGALERAPPR)
        Me.GroupBoxQB7.Controls.Add(Me.lblQBINDIRIZZOLEGALERAPPR)
        Me.GroupBoxQB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQB7.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQB7.Location = New System.Drawing.Point(3, 99)
        Me.GroupBoxQB7.Name = "GroupBoxQB7"
        Me.GroupBoxQB7.Size = New System.Drawing.Size(757, 73)
        Me.GroupBoxQB7.TabIndex = 14
        Me.GroupBoxQB7.TabStop = False
        Me.GroupBoxQB7.Text = "Residenza"
        '
        'QBSTATORESLEGALERAPPR
        '
        Me.QBSTATORESLEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBSTATORESLEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSTATORESLEGALERAPPR.Location = New System.Drawing.Point(575, 44)
        Me.QBSTATORESLEGALERAPPR.Name = "QBSTATORESLEGALERAPPR"
        Me.QBSTATORESLEGALERAPPR.Size = New System.Drawing.Size(177, 21)
        Me.QBSTATORESLEGALERAPPR.TabIndex = 6
        '
        'lblQBSTATORESLEGALERAPPR
        '
        Me.lblQBSTATORESLEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBSTATORESLEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBSTATORESLEGALERAPPR.Location = New System.Drawing.Point(538, 48)
        Me.lblQBSTATORESLEGALERAPPR.Name = "lblQBSTATORESLEGALERAPPR"
        Me.lblQBSTATORESLEGALERAPPR.Size = New System.Drawing.Size(31, 14)
        Me.lblQBSTATORESLEGALERAPPR.TabIndex = 5
        Me.lblQBSTATORESLEGALERAPPR.Text = "Stato"
        '
        'lblQBPROVINCIACOMUNERESLEGALERAPPR
        '
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.Location = New System.Drawing.Point(10, 48)
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.Name = "lblQBPROVINCIACOMUNERESLEGALERAPPR"
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.Size = New System.Drawing.Size(97, 14)
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.TabIndex = 2
        Me.lblQBPROVINCIACOMUNERESLEGALERAPPR.Text = "Provincia/Comune"
        '
        'QBPROVINCIARESLEGALERAPPR
        '
        Me.QBPROVINCIARESLEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBPROVINCIARESLEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBPROVINCIARESLEGALERAPPR.Location = New System.Drawing.Point(109, 44)
        Me.QBPROVINCIARESLEGALERAPPR.Name = "QBPROVINCIARESLEGALERAPPR"
        Me.QBPROVINCIARESLEGALERAPPR.Size = New System.Drawing.Size(50, 21)
        Me.QBPROVINCIARESLEGALERAPPR.TabIndex = 3
        '
        'QBCOMUNERESIDENZALEGALERAPPR
        '
        Me.QBCOMUNERESIDENZALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBCOMUNERESIDENZALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOMUNERESIDENZALEGALERAPPR.Location = New System.Drawing.Point(165, 44)
        Me.QBCOMUNERESIDENZALEGALERAPPR.MaxLength = 60
        Me.QBCOMUNERESIDENZALEGALERAPPR.Name = "QBCOMUNERESIDENZALEGALERAPPR"
        Me.QBCOMUNERESIDENZALEGALERAPPR.Size = New System.Drawing.Size(266, 21)
        Me.QBCOMUNERESIDENZALEGALERAPPR.TabIndex = 4
        '
        'QBINDIRIZZOLEGALERAPPR
        '
        Me.QBINDIRIZZOLEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBINDIRIZZOLEGALERAPPR.Location = New System.Drawing.Point(109, 19)
        Me.QBINDIRIZZOLEGALERAPPR.MaxLength = 40
        Me.QBINDIRIZZOLEGALERAPPR.Name = "QBINDIRIZZOLEGALERAPPR"
        Me.QBINDIRIZZOLEGALERAPPR.Size = New System.Drawing.Size(322, 21)
        Me.QBINDIRIZZOLEGALERAPPR.TabIndex = 1
        '
        'lblQBINDIRIZZOLEGALERAPPR
        '
        Me.lblQBINDIRIZZOLEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBINDIRIZZOLEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBINDIRIZZOLEGALERAPPR.Location = New System.Drawing.Point(10, 22)
        Me.lblQBINDIRIZZOLEGALERAPPR.Name = "lblQBINDIRIZZOLEGALERAPPR"
        Me.lblQBINDIRIZZOLEGALERAPPR.Size = New System.Drawing.Size(46, 14)
        Me.lblQBINDIRIZZOLEGALERAPPR.TabIndex = 0
        Me.lblQBINDIRIZZOLEGALERAPPR.Text = "Indirizzo"
        '
        'QBCODICEFISCALELEGALERAPPR
        '
        Appearance55.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        EditorButton2.Appearance = Appearance55
        Me.QBCODICEFISCALELEGALERAPPR.ButtonsRight.Add(EditorButton2)
        Me.QBCODICEFISCALELEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCODICEFISCALELEGALERAPPR.Location = New System.Drawing.Point(242, 68)
        Me.QBCODICEFISCALELEGALERAPPR.MaxLength = 16
        Me.QBCODICEFISCALELEGALERAPPR.Name = "QBCODICEFISCALELEGALERAPPR"
        Me.QBCODICEFISCALELEGALERAPPR.Size = New System.Drawing.Size(191, 21)
        Me.QBCODICEFISCALELEGALERAPPR.TabIndex = 11
        '
        'lblQBCODICEFISCALELEGALERAPPR
        '
        Me.lblQBCODICEFISCALELEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBCODICEFISCALELEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBCODICEFISCALELEGALERAPPR.Location = New System.Drawing.Point(157, 72)
        Me.lblQBCODICEFISCALELEGALERAPPR.Name = "lblQBCODICEFISCALELEGALERAPPR"
        Me.lblQBCODICEFISCALELEGALERAPPR.Size = New System.Drawing.Size(79, 14)
        Me.lblQBCODICEFISCALELEGALERAPPR.TabIndex = 10
        Me.lblQBCODICEFISCALELEGALERAPPR.Text = "Codice Fiscale"
        '
        'lblQBDATANASCITALEGALERAPPR
        '
        Me.lblQBDATANASCITALEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBDATANASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBDATANASCITALEGALERAPPR.Location = New System.Drawing.Point(10, 47)
        Me.lblQBDATANASCITALEGALERAPPR.Name = "lblQBDATANASCITALEGALERAPPR"
        Me.lblQBDATANASCITALEGALERAPPR.Size = New System.Drawing.Size(36, 14)
        Me.lblQBDATANASCITALEGALERAPPR.TabIndex = 4
        Me.lblQBDATANASCITALEGALERAPPR.Text = "Nato il"
        '
        'QBCOGNOMELEGALERAPPR
        '
        Me.QBCOGNOMELEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOGNOMELEGALERAPPR.Location = New System.Drawing.Point(432, 18)
        Me.QBCOGNOMELEGALERAPPR.MaxLength = 40
        Me.QBCOGNOMELEGALERAPPR.Name = "QBCOGNOMELEGALERAPPR"
        Me.QBCOGNOMELEGALERAPPR.Size = New System.Drawing.Size(322, 21)
        Me.QBCOGNOMELEGALERAPPR.TabIndex = 3
        '
        'lblQBCOGNOMELEGALERAPPR
        '
        Me.lblQBCOGNOMELEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBCOGNOMELEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBCOGNOMELEGALERAPPR.Location = New System.Drawing.Point(375, 21)
        Me.lblQBCOGNOMELEGALERAPPR.Name = "lblQBCOGNOMELEGALERAPPR"
        Me.lblQBCOGNOMELEGALERAPPR.Size = New System.Drawing.Size(53, 14)
        Me.lblQBCOGNOMELEGALERAPPR.TabIndex = 2
        Me.lblQBCOGNOMELEGALERAPPR.Text = "Cognome"
        '
        'QBPROVINCIANASCITALEGALERAPPR
        '
        Me.QBPROVINCIANASCITALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBPROVINCIANASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBPROVINCIANASCITALEGALERAPPR.Location = New System.Drawing.Point(378, 43)
        Me.QBPROVINCIANASCITALEGALERAPPR.Name = "QBPROVINCIANASCITALEGALERAPPR"
        Me.QBPROVINCIANASCITALEGALERAPPR.Size = New System.Drawing.Size(50, 21)
        Me.QBPROVINCIANASCITALEGALERAPPR.TabIndex = 7
        '
        'QBCOMUNENASCITALEGALERAPPR
        '
        Me.QBCOMUNENASCITALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBCOMUNENASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOMUNENASCITALEGALERAPPR.Location = New System.Drawing.Point(433, 43)
        Me.QBCOMUNENASCITALEGALERAPPR.MaxLength = 60
        Me.QBCOMUNENASCITALEGALERAPPR.Name = "QBCOMUNENASCITALEGALERAPPR"
        Me.QBCOMUNENASCITALEGALERAPPR.Size = New System.Drawing.Size(321, 21)
        Me.QBCOMUNENASCITALEGALERAPPR.TabIndex = 8
        '
        'QBDATANASCITALEGALERAPPR
        '
        Me.QBDATANASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBDATANASCITALEGALERAPPR.Location = New System.Drawing.Point(47, 43)
        Me.QBDATANASCITALEGALERAPPR.Name = "QBDATANASCITALEGALERAPPR"
        Me.QBDATANASCITALEGALERAPPR.Size = New System.Drawing.Size(90, 21)
        Me.QBDATANASCITALEGALERAPPR.TabIndex = 5
        '
        'GroupBoxQB6
        '
        Me.GroupBoxQB6.Controls.Add(Me.QBSESSOLEGALERAPPRM)
        Me.GroupBoxQB6.Controls.Add(Me.QBSESSOLEGALERAPPRF)
        Me.GroupBoxQB6.Location = New System.Drawing.Point(6, 62)
        Me.GroupBoxQB6.Name = "GroupBoxQB6"
        Me.GroupBoxQB6.Size = New System.Drawing.Size(145, 31)
        Me.GroupBoxQB6.TabIndex = 9
        Me.GroupBoxQB6.TabStop = False
        '
        'QBSESSOLEGALERAPPRM
        '
        Me.QBSESSOLEGALERAPPRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSESSOLEGALERAPPRM.Location = New System.Drawing.Point(78, 11)
        Me.QBSESSOLEGALERAPPRM.Name = "QBSESSOLEGALERAPPRM"
        Me.QBSESSOLEGALERAPPRM.Size = New System.Drawing.Size(67, 15)
        Me.QBSESSOLEGALERAPPRM.TabIndex = 1
        Me.QBSESSOLEGALERAPPRM.Text = "Maschio"
        Me.QBSESSOLEGALERAPPRM.UseVisualStyleBackColor = True
        '
        'QBSESSOLEGALERAPPRF
        '
        Me.QBSESSOLEGALERAPPRF.AutoSize = True
        Me.QBSESSOLEGALERAPPRF.Checked = True
        Me.QBSESSOLEGALERAPPRF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSESSOLEGALERAPPRF.Location = New System.Drawing.Point(6, 10)
        Me.QBSESSOLEGALERAPPRF.Name = "QBSESSOLEGALERAPPRF"
        Me.QBSESSOLEGALERAPPRF.Size = New System.Drawing.Size(67, 17)
        Me.QBSESSOLEGALERAPPRF.TabIndex = 0
        Me.QBSESSOLEGALERAPPRF.TabStop = True
        Me.QBSESSOLEGALERAPPRF.Text = "Femmina"
        Me.QBSESSOLEGALERAPPRF.UseVisualStyleBackColor = True
        '
        'QBNOMELEGALERAPPR
        '
        Me.QBNOMELEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBNOMELEGALERAPPR.Location = New System.Drawing.Point(47, 18)
        Me.QBNOMELEGALERAPPR.MaxLength = 40
        Me.QBNOMELEGALERAPPR.Name = "QBNOMELEGALERAPPR"
        Me.QBNOMELEGALERAPPR.Size = New System.Drawing.Size(322, 21)
        Me.QBNOMELEGALERAPPR.TabIndex = 1
        '
        'lblQBNOMEELEGALERAPPR
        '
        Me.lblQBNOMEELEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBNOMEELEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBNOMEELEGALERAPPR.Location = New System.Drawing.Point(10, 21)
        Me.lblQBNOMEELEGALERAPPR.Name = "lblQBNOMEELEGALERAPPR"
        Me.lblQBNOMEELEGALERAPPR.Size = New System.Drawing.Size(34, 14)
        Me.lblQBNOMEELEGALERAPPR.TabIndex = 0
        Me.lblQBNOMEELEGALERAPPR.Text = "Nome"
        '
        'QBSTATONASCITALEGALERAPPR
        '
        Me.QBSTATONASCITALEGALERAPPR.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBSTATONASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSTATONASCITALEGALERAPPR.Location = New System.Drawing.Point(575, 68)
        Me.QBSTATONASCITALEGALERAPPR.Name = "QBSTATONASCITALEGALERAPPR"
        Me.QBSTATONASCITALEGALERAPPR.Size = New System.Drawing.Size(179, 21)
        Me.QBSTATONASCITALEGALERAPPR.TabIndex = 13
        '
        'lblQBSTATONASCITALEGALERAPPR
        '
        Me.lblQBSTATONASCITALEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBSTATONASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBSTATONASCITALEGALERAPPR.Location = New System.Drawing.Point(488, 72)
        Me.lblQBSTATONASCITALEGALERAPPR.Name = "lblQBSTATONASCITALEGALERAPPR"
        Me.lblQBSTATONASCITALEGALERAPPR.Size = New System.Drawing.Size(81, 14)
        Me.lblQBSTATONASCITALEGALERAPPR.TabIndex = 12
        Me.lblQBSTATONASCITALEGALERAPPR.Text = "Stato di nascita"
        '
        'lblQBPROVINCIACOMUNENASCITALEGALERAPPR
        '
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.BackColor = System.Drawing.Color.Transparent
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Location = New System.Drawing.Point(230, 47)
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Name = "lblQBPROVINCIACOMUNENASCITALEGALERAPPR"
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Size = New System.Drawing.Size(148, 14)
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.TabIndex = 6
        Me.lblQBPROVINCIACOMUNENASCITALEGALERAPPR.Text = "Provincia/Comune di nascita"
        '
        'GroupBoxQB8
        '
        Me.GroupBoxQB8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQB8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQB8.Controls.Add(Me.QBSTATOUNITAOPERATIVA)
        Me.GroupBoxQB8.Controls.Add(Me.lblQBSTATOUNITAOPERATIVA)
        Me.GroupBoxQB8.Controls.Add(Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA)
        Me.GroupBoxQB8.Controls.Add(Me.QBPROVINCIAUNITAOPERATIVA)
        Me.GroupBoxQB8.Controls.Add(Me.QBCOMUNEUNITAOPERATIVA)
        Me.GroupBoxQB8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxQB8.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQB8.Location = New System.Drawing.Point(4, 212)
        Me.GroupBoxQB8.Name = "GroupBoxQB8"
        Me.GroupBoxQB8.Size = New System.Drawing.Size(764, 46)
        Me.GroupBoxQB8.TabIndex = 2
        Me.GroupBoxQB8.TabStop = False
        Me.GroupBoxQB8.Text = "Unità operativa presso cui si è svolta l’operazione"
        '
        'QBSTATOUNITAOPERATIVA
        '
        Me.QBSTATOUNITAOPERATIVA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBSTATOUNITAOPERATIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBSTATOUNITAOPERATIVA.Location = New System.Drawing.Point(577, 19)
        Me.QBSTATOUNITAOPERATIVA.Name = "QBSTATOUNITAOPERATIVA"
        Me.QBSTATOUNITAOPERATIVA.Size = New System.Drawing.Size(177, 21)
        Me.QBSTATOUNITAOPERATIVA.TabIndex = 4
        '
        'lblQBSTATOUNITAOPERATIVA
        '
        Me.lblQBSTATOUNITAOPERATIVA.BackColor = System.Drawing.Color.Transparent
        Me.lblQBSTATOUNITAOPERATIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBSTATOUNITAOPERATIVA.Location = New System.Drawing.Point(540, 24)
        Me.lblQBSTATOUNITAOPERATIVA.Name = "lblQBSTATOUNITAOPERATIVA"
        Me.lblQBSTATOUNITAOPERATIVA.Size = New System.Drawing.Size(31, 14)
        Me.lblQBSTATOUNITAOPERATIVA.TabIndex = 3
        Me.lblQBSTATOUNITAOPERATIVA.Text = "Stato"
        '
        'lblQBPROVINCIACOMUNEUNITAOPERATIVA
        '
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.BackColor = System.Drawing.Color.Transparent
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.Location = New System.Drawing.Point(11, 24)
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.Name = "lblQBPROVINCIACOMUNEUNITAOPERATIVA"
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.Size = New System.Drawing.Size(97, 14)
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.TabIndex = 0
        Me.lblQBPROVINCIACOMUNEUNITAOPERATIVA.Text = "Provincia/Comune"
        '
        'QBPROVINCIAUNITAOPERATIVA
        '
        Me.QBPROVINCIAUNITAOPERATIVA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBPROVINCIAUNITAOPERATIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBPROVINCIAUNITAOPERATIVA.Location = New System.Drawing.Point(114, 19)
        Me.QBPROVINCIAUNITAOPERATIVA.Name = "QBPROVINCIAUNITAOPERATIVA"
        Me.QBPROVINCIAUNITAOPERATIVA.Size = New System.Drawing.Size(50, 21)
        Me.QBPROVINCIAUNITAOPERATIVA.TabIndex = 1
        '
        'QBCOMUNEUNITAOPERATIVA
        '
        Me.QBCOMUNEUNITAOPERATIVA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QBCOMUNEUNITAOPERATIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QBCOMUNEUNITAOPERATIVA.Location = New System.Drawing.Point(170, 19)
        Me.QBCOMUNEUNITAOPERATIVA.MaxLength = 60
        Me.QBCOMUNEUNITAOPERATIVA.Name = "QBCOMUNEUNITAOPERATIVA"
        Me.QBCOMUNEUNITAOPERATIVA.Size = New System.Drawing.Size(340, 21)
        Me.QBCOMUNEUNITAOPERATIVA.TabIndex = 2
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.lblQuadroA)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBoxQA1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(776, 369)
        '
        'lblQuadroA
        '
        Me.lblQuadroA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblQuadroA.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroA.ForeColor = System.Drawing.Color.White
        Me.lblQuadroA.Location = New System.Drawing.Point(6, 3)
        Me.lblQuadroA.Name = "lblQuadroA"
        Me.lblQuadroA.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroA.TabIndex = 0
        Me.lblQuadroA.Text = "Informazioni generali sulla segnalazione"
        Me.lblQuadroA.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxQA1
        '
        Me.GroupBoxQA1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQA1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQA1.Controls.Add(Me.lblIDSegnalazione)
        Me.GroupBoxQA1.Controls.Add(Me.IDSegnalazione)
        Me.GroupBoxQA1.Controls.Add(Me.lblQADATAINVIO)
        Me.GroupBoxQA1.Controls.Add(Me.QADATAINVIO)
        Me.GroupBoxQA1.Controls.Add(Me.lblQADATASEGNALAZIONE)
        Me.GroupBoxQA1.Controls.Add(Me.QADATASEGNALAZIONE)
        Me.GroupBoxQA1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxQA1.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQA1.Location = New System.Drawing.Point(6, 25)
        Me.GroupBoxQA1.Name = "GroupBoxQA1"
        Me.GroupBoxQA1.Size = New System.Drawing.Size(764, 52)
        Me.GroupBoxQA1.TabIndex = 1
        Me.GroupBoxQA1.TabStop = False
        Me.GroupBoxQA1.Text = "Informazioni di riferimento della segnalazione"
        '
        'lblIDSegnalazione
        '
        Me.lblIDSegnalazione.BackColor = System.Drawing.Color.Transparent
        Me.lblIDSegnalazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDSegnalazione.Location = New System.Drawing.Point(10, 27)
        Me.lblIDSegnalazione.Name = "lblIDSegnalazione"
        Me.lblIDSegnalazione.Size = New System.Drawing.Size(89, 14)
        Me.lblIDSegnalazione.TabIndex = 0
        Me.lblIDSegnalazione.Text = "N° Segnalazione"
        '
        'IDSegnalazione
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Right
        Me.IDSegnalazione.Appearance = Appearance5
        Me.IDSegnalazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IDSegnalazione.Location = New System.Drawing.Point(103, 23)
        Me.IDSegnalazione.MaxLength = 0
        Me.IDSegnalazione.Name = "IDSegnalazione"
        Me.IDSegnalazione.Size = New System.Drawing.Size(90, 21)
        Me.IDSegnalazione.TabIndex = 1
        '
        'lblQADATAINVIO
        '
        Me.lblQADATAINVIO.BackColor = System.Drawing.Color.Transparent
        Me.lblQADATAINVIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQADATAINVIO.Location = New System.Drawing.Point(430, 27)
        Me.lblQADATAINVIO.Name = "lblQADATAINVIO"
        Me.lblQADATAINVIO.Size = New System.Drawing.Size(163, 14)
        Me.lblQADATAINVIO.TabIndex = 4
        Me.lblQADATAINVIO.Text = "Data di invio della segnalazione"
        '
        'QADATAINVIO
        '
        Me.QADATAINVIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QADATAINVIO.Location = New System.Drawing.Point(594, 23)
        Me.QADATAINVIO.Name = "QADATAINVIO"
        Me.QADATAINVIO.Size = New System.Drawing.Size(90, 21)
        Me.QADATAINVIO.TabIndex = 5
        '
        'lblQADATASEGNALAZIONE
        '
        Me.lblQADATASEGNALAZIONE.BackColor = System.Drawing.Color.Transparent
        Me.lblQADATASEGNALAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQADATASEGNALAZIONE.Location = New System.Drawing.Point(203, 27)
        Me.lblQADATASEGNALAZIONE.Name = "lblQADATASEGNALAZIONE"
        Me.lblQADATASEGNALAZIONE.Size = New System.Drawing.Size(125, 14)
        Me.lblQADATASEGNALAZIONE.TabIndex = 2
        Me.lblQADATASEGNALAZIONE.Text = "Data della segnalazione"
        '
        'QADATASEGNALAZIONE
        '
        Me.QADATASEGNALAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QADATASEGNALAZIONE.Location = New System.Drawing.Point(330, 23)
        Me.QADATASEGNALAZIONE.Name = "QADATASEGNALAZIONE"
        Me.QADATASEGNALAZIONE.Size = New System.Drawing.Size(90, 21)
        Me.QADATASEGNALAZIONE.TabIndex = 3
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.UltraTabControl2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(776, 369)
        '
        'UltraTabControl2
        '
        Me.UltraTabControl2.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl7)
        Me.UltraTabControl2.Controls.Add(Me.UltraTabPageControl8)
        Me.UltraTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl2.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl2.Name = "UltraTabControl2"
        Me.UltraTabControl2.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl2.Size = New System.Drawing.Size(776, 369)
        Me.UltraTabControl2.TabIndex = 0
        UltraTab7.TabPage = Me.UltraTabPageControl7
        UltraTab7.Text = "B-1"
        UltraTab8.TabPage = Me.UltraTabPageControl8
        UltraTab8.Text = "B-2"
        Me.UltraTabControl2.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab7, UltraTab8})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(772, 343)
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBoxQC2)
        Me.UltraTabPageControl2.Controls.Add(Me.lblQuadroC)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBoxQC1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(776, 369)
        '
        'GroupBoxQC2
        '
        Me.GroupBoxQC2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQC2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQC2.Controls.Add(Me.QCDESCRIZIONEMOTIVI)
        Me.GroupBoxQC2.Controls.Add(Me.lblQCDESCRIZIONEMOTIVI)
        Me.GroupBoxQC2.Controls.Add(Me.QCDESCRIZIONEOPERAZIONE)
        Me.GroupBoxQC2.Controls.Add(Me.lblQCDESCRIZIONEOPERAZIONE)
        Me.GroupBoxQC2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxQC2.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQC2.Location = New System.Drawing.Point(6, 129)
        Me.GroupBoxQC2.Name = "GroupBoxQC2"
        Me.GroupBoxQC2.Size = New System.Drawing.Size(764, 237)
        Me.GroupBoxQC2.TabIndex = 2
        Me.GroupBoxQC2.TabStop = False
        Me.GroupBoxQC2.Text = "Note"
        '
        'QCDESCRIZIONEMOTIVI
        '
        Me.QCDESCRIZIONEMOTIVI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QCDESCRIZIONEMOTIVI.Location = New System.Drawing.Point(10, 145)
        Me.QCDESCRIZIONEMOTIVI.MaxLength = 0
        Me.QCDESCRIZIONEMOTIVI.Multiline = True
        Me.QCDESCRIZIONEMOTIVI.Name = "QCDESCRIZIONEMOTIVI"
        Me.QCDESCRIZIONEMOTIVI.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.QCDESCRIZIONEMOTIVI.Size = New System.Drawing.Size(746, 85)
        Me.QCDESCRIZIONEMOTIVI.TabIndex = 3
        '
        'lblQCDESCRIZIONEMOTIVI
        '
        Me.lblQCDESCRIZIONEMOTIVI.BackColor = System.Drawing.Color.Transparent
        Me.lblQCDESCRIZIONEMOTIVI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCDESCRIZIONEMOTIVI.Location = New System.Drawing.Point(9, 128)
        Me.lblQCDESCRIZIONEMOTIVI.Name = "lblQCDESCRIZIONEMOTIVI"
        Me.lblQCDESCRIZIONEMOTIVI.Size = New System.Drawing.Size(178, 14)
        Me.lblQCDESCRIZIONEMOTIVI.TabIndex = 2
        Me.lblQCDESCRIZIONEMOTIVI.Text = "Descrizione dei motivi del sospetto"
        '
        'QCDESCRIZIONEOPERAZIONE
        '
        Me.QCDESCRIZIONEOPERAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QCDESCRIZIONEOPERAZIONE.Location = New System.Drawing.Point(10, 38)
        Me.QCDESCRIZIONEOPERAZIONE.MaxLength = 0
        Me.QCDESCRIZIONEOPERAZIONE.Multiline = True
        Me.QCDESCRIZIONEOPERAZIONE.Name = "QCDESCRIZIONEOPERAZIONE"
        Me.QCDESCRIZIONEOPERAZIONE.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.QCDESCRIZIONEOPERAZIONE.Size = New System.Drawing.Size(746, 86)
        Me.QCDESCRIZIONEOPERAZIONE.TabIndex = 1
        '
        'lblQCDESCRIZIONEOPERAZIONE
        '
        Me.lblQCDESCRIZIONEOPERAZIONE.BackColor = System.Drawing.Color.Transparent
        Me.lblQCDESCRIZIONEOPERAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCDESCRIZIONEOPERAZIONE.Location = New System.Drawing.Point(10, 22)
        Me.lblQCDESCRIZIONEOPERAZIONE.Name = "lblQCDESCRIZIONEOPERAZIONE"
        Me.lblQCDESCRIZIONEOPERAZIONE.Size = New System.Drawing.Size(143, 14)
        Me.lblQCDESCRIZIONEOPERAZIONE.TabIndex = 0
        Me.lblQCDESCRIZIONEOPERAZIONE.Text = "Descrizione dell’operazione"
        '
        'lblQuadroC
        '
        Me.lblQuadroC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblQuadroC.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroC.ForeColor = System.Drawing.Color.White
        Me.lblQuadroC.Location = New System.Drawing.Point(6, 3)
        Me.lblQuadroC.Name = "lblQuadroC"
        Me.lblQuadroC.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroC.TabIndex = 0
        Me.lblQuadroC.Text = "Operazione oggetto di segnalazione"
        Me.lblQuadroC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBoxQC1
        '
        Me.GroupBoxQC1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBoxQC1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxQC1.Controls.Add(Me.QCDIVISA)
        Me.GroupBoxQC1.Controls.Add(Me.lblQCDIVISA)
        Me.GroupBoxQC1.Controls.Add(Me.QCIMPORTO)
        Me.GroupBoxQC1.Controls.Add(Me.lblQCIMPORTO)
        Me.GroupBoxQC1.Controls.Add(Me.QCSTATO)
        Me.GroupBoxQC1.Controls.Add(Me.lblQCSTATO)
        Me.GroupBoxQC1.Controls.Add(Me.QCCAUSALE)
        Me.GroupBoxQC1.Controls.Add(Me.lblQCCAUSALE)
        Me.GroupBoxQC1.Controls.Add(Me.lblQCDATA)
        Me.GroupBoxQC1.Controls.Add(Me.QCDATA)
        Me.GroupBoxQC1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBoxQC1.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxQC1.Location = New System.Drawing.Point(6, 25)
        Me.GroupBoxQC1.Name = "GroupBoxQC1"
        Me.GroupBoxQC1.Size = New System.Drawing.Size(764, 99)
        Me.GroupBoxQC1.TabIndex = 1
        Me.GroupBoxQC1.TabStop = False
        Me.GroupBoxQC1.Text = "Informazioni inerenti l’operazione oggetto di segnalazione"
        '
        'QCDIVISA
        '
        Appearance48.BackColor = System.Drawing.Color.White
        Me.QCDIVISA.Appearance = Appearance48
        Me.QCDIVISA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QCDIVISA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QCDIVISA.Location = New System.Drawing.Point(320, 71)
        Me.QCDIVISA.Name = "QCDIVISA"
        Me.QCDIVISA.Size = New System.Drawing.Size(305, 21)
        Me.QCDIVISA.TabIndex = 9
        '
        'lblQCDIVISA
        '
        Me.lblQCDIVISA.BackColor = System.Drawing.Color.Transparent
        Me.lblQCDIVISA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCDIVISA.Location = New System.Drawing.Point(230, 76)
        Me.lblQCDIVISA.Name = "lblQCDIVISA"
        Me.lblQCDIVISA.Size = New System.Drawing.Size(35, 14)
        Me.lblQCDIVISA.TabIndex = 8
        Me.lblQCDIVISA.Text = "Divisa"
        '
        'QCIMPORTO
        '
        Appearance50.BackColor = System.Drawing.Color.White
        Me.QCIMPORTO.Appearance = Appearance50
        Me.QCIMPORTO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QCIMPORTO.FormatString = ""
        Me.QCIMPORTO.Location = New System.Drawing.Point(109, 71)
        Me.QCIMPORTO.MaskInput = ""
        Me.QCIMPORTO.Name = "QCIMPORTO"
        Me.QCIMPORTO.Size = New System.Drawing.Size(102, 23)
        Me.QCIMPORTO.TabIndex = 7
        '
        'lblQCIMPORTO
        '
        Me.lblQCIMPORTO.BackColor = System.Drawing.Color.Transparent
        Me.lblQCIMPORTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCIMPORTO.Location = New System.Drawing.Point(10, 76)
        Me.lblQCIMPORTO.Name = "lblQCIMPORTO"
        Me.lblQCIMPORTO.Size = New System.Drawing.Size(102, 14)
        Me.lblQCIMPORTO.TabIndex = 6
        Me.lblQCIMPORTO.Text = "Importo operazione"
        '
        'QCSTATO
        '
        Me.QCSTATO.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QCSTATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ValueListItem1.DataValue = "1"
        ValueListItem1.DisplayText = "Eseguita"
        ValueListItem2.DataValue = "0"
        ValueListItem2.DisplayText = "Non eseguita"
        Me.QCSTATO.Items.Add(ValueListItem1)
        Me.QCSTATO.Items.Add(ValueListItem2)
        Me.QCSTATO.Location = New System.Drawing.Point(109, 21)
        Me.QCSTATO.Name = "QCSTATO"
        Me.QCSTATO.Size = New System.Drawing.Size(103, 21)
        Me.QCSTATO.TabIndex = 1
        '
        'lblQCSTATO
        '
        Me.lblQCSTATO.BackColor = System.Drawing.Color.Transparent
        Me.lblQCSTATO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCSTATO.Location = New System.Drawing.Point(10, 24)
        Me.lblQCSTATO.Name = "lblQCSTATO"
        Me.lblQCSTATO.Size = New System.Drawing.Size(90, 14)
        Me.lblQCSTATO.TabIndex = 0
        Me.lblQCSTATO.Text = "Stato operazione"
        '
        'QCCAUSALE
        '
        Me.QCCAUSALE.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.QCCAUSALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QCCAUSALE.Location = New System.Drawing.Point(109, 46)
        Me.QCCAUSALE.Name = "QCCAUSALE"
        Me.QCCAUSALE.Size = New System.Drawing.Size(646, 21)
        Me.QCCAUSALE.TabIndex = 5
        '
        'lblQCCAUSALE
        '
        Me.lblQCCAUSALE.BackColor = System.Drawing.Color.Transparent
        Me.lblQCCAUSALE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCCAUSALE.Location = New System.Drawing.Point(10, 49)
        Me.lblQCCAUSALE.Name = "lblQCCAUSALE"
        Me.lblQCCAUSALE.Size = New System.Drawing.Size(46, 14)
        Me.lblQCCAUSALE.TabIndex = 4
        Me.lblQCCAUSALE.Text = "Causale"
        '
        'lblQCDATA
        '
        Me.lblQCDATA.BackColor = System.Drawing.Color.Transparent
        Me.lblQCDATA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQCDATA.Location = New System.Drawing.Point(230, 24)
        Me.lblQCDATA.Name = "lblQCDATA"
        Me.lblQCDATA.Size = New System.Drawing.Size(87, 14)
        Me.lblQCDATA.TabIndex = 2
        Me.lblQCDATA.Text = "Data operazione"
        '
        'QCDATA
        '
        Me.QCDATA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QCDATA.Location = New System.Drawing.Point(320, 21)
        Me.QCDATA.Name = "QCDATA"
        Me.QCDATA.Size = New System.Drawing.Size(90, 21)
        Me.QCDATA.TabIndex = 3
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.BTNRimuovi1)
        Me.UltraTabPageControl4.Controls.Add(Me.BTNAggiungi1)
        Me.UltraTabPageControl4.Controls.Add(Me.UltraGrid1)
        Me.UltraTabPageControl4.Controls.Add(Me.lblQuadroD)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(776, 369)
        '
        'BTNRimuovi1
        '
        Me.BTNRimuovi1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNRimuovi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNRimuovi1.Image = CType(resources.GetObject("BTNRimuovi1.Image"), System.Drawing.Image)
        Me.BTNRimuovi1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNRimuovi1.Location = New System.Drawing.Point(696, 344)
        Me.BTNRimuovi1.Name = "BTNRimuovi1"
        Me.BTNRimuovi1.Size = New System.Drawing.Size(74, 22)
        Me.BTNRimuovi1.TabIndex = 3
        Me.BTNRimuovi1.Text = "Rimuovi"
        Me.BTNRimuovi1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNRimuovi1.UseVisualStyleBackColor = True
        '
        'BTNAggiungi1
        '
        Me.BTNAggiungi1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNAggiungi1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNAggiungi1.Image = CType(resources.GetObject("BTNAggiungi1.Image"), System.Drawing.Image)
        Me.BTNAggiungi1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNAggiungi1.Location = New System.Drawing.Point(621, 344)
        Me.BTNAggiungi1.Name = "BTNAggiungi1"
        Me.BTNAggiungi1.Size = New System.Drawing.Size(74, 22)
        Me.BTNAggiungi1.TabIndex = 2
        Me.BTNAggiungi1.Text = "Aggiungi"
        Me.BTNAggiungi1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNAggiungi1.UseVisualStyleBackColor = True
        '
        'UltraGrid1
        '
        Me.UltraGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance57.BackColor = System.Drawing.SystemColors.Window
        Appearance57.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance57
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance59.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance59.BackColor2 = System.Drawing.SystemColors.Control
        Appearance59.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance59.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance59
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Appearance60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance60
        Appearance61.BackColor = System.Drawing.SystemColors.Highlight
        Appearance61.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance61
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance62
        Appearance63.BorderColor = System.Drawing.Color.Silver
        Appearance63.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance63
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance64.BackColor = System.Drawing.SystemColors.Control
        Appearance64.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance64.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance64.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance64
        Appearance78.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance78
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance79.BackColor = System.Drawing.SystemColors.Window
        Appearance79.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance79
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance80.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance80
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid1.Location = New System.Drawing.Point(6, 25)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(764, 315)
        Me.UltraGrid1.TabIndex = 1
        '
        'lblQuadroD
        '
        Me.lblQuadroD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuadroD.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroD.ForeColor = System.Drawing.Color.White
        Me.lblQuadroD.Location = New System.Drawing.Point(6, 3)
        Me.lblQuadroD.Name = "lblQuadroD"
        Me.lblQuadroD.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroD.TabIndex = 0
        Me.lblQuadroD.Text = "Informazioni sulla persona fisica cui l’operazione va riferita"
        Me.lblQuadroD.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.BTNRimuovi2)
        Me.UltraTabPageControl5.Controls.Add(Me.BTNAggiungi2)
        Me.UltraTabPageControl5.Controls.Add(Me.UltraGrid2)
        Me.UltraTabPageControl5.Controls.Add(Me.lblQuadroE)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(776, 369)
        '
        'BTNRimuovi2
        '
        Me.BTNRimuovi2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNRimuovi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNRimuovi2.Image = CType(resources.GetObject("BTNRimuovi2.Image"), System.Drawing.Image)
        Me.BTNRimuovi2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNRimuovi2.Location = New System.Drawing.Point(696, 344)
        Me.BTNRimuovi2.Name = "BTNRimuovi2"
        Me.BTNRimuovi2.Size = New System.Drawing.Size(74, 22)
        Me.BTNRimuovi2.TabIndex = 3
        Me.BTNRimuovi2.Text = "Rimuovi"
        Me.BTNRimuovi2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNRimuovi2.UseVisualStyleBackColor = True
        '
        'BTNAggiungi2
        '
        Me.BTNAggiungi2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNAggiungi2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNAggiungi2.Image = CType(resources.GetObject("BTNAggiungi2.Image"), System.Drawing.Image)
        Me.BTNAggiungi2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNAggiungi2.Location = New System.Drawing.Point(621, 344)
        Me.BTNAggiungi2.Name = "BTNAggiungi2"
        Me.BTNAggiungi2.Size = New System.Drawing.Size(74, 22)
        Me.BTNAggiungi2.TabIndex = 2
        Me.BTNAggiungi2.Text = "Aggiungi"
        Me.BTNAggiungi2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNAggiungi2.UseVisualStyleBackColor = True
        '
        'UltraGrid2
        '
        Me.UltraGrid2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance83.BackColor = System.Drawing.SystemColors.Window
        Appearance83.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance83
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance86.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance86.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance86.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance86.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance86
        Appearance87.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance87
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance88.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance88.BackColor2 = System.Drawing.SystemColors.Control
        Appearance88.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance88.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance88
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance89.BackColor = System.Drawing.SystemColors.Window
        Appearance89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance89
        Appearance90.BackColor = System.Drawing.SystemColors.Highlight
        Appearance90.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid2.DisplayLayout.Override.ActiveRowAppearance = Appearance90
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance91.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance91
        Appearance92.BorderColor = System.Drawing.Color.Silver
        Appearance92.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance92
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance93.BackColor = System.Drawing.SystemColors.Control
        Appearance93.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance93.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance93.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance93.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance93
        Appearance94.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance94
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance95.BackColor = System.Drawing.SystemColors.Window
        Appearance95.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance95
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance96.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance96
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid2.Location = New System.Drawing.Point(6, 25)
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.Size = New System.Drawing.Size(764, 315)
        Me.UltraGrid2.TabIndex = 1
        '
        'lblQuadroE
        '
        Me.lblQuadroE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuadroE.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroE.ForeColor = System.Drawing.Color.White
        Me.lblQuadroE.Location = New System.Drawing.Point(6, 3)
        Me.lblQuadroE.Name = "lblQuadroE"
        Me.lblQuadroE.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroE.TabIndex = 0
        Me.lblQuadroE.Text = "Informazioni sul soggetto diverso da persona fisica cui l’operazione va riferita"
        Me.lblQuadroE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.BTNRimuovi3)
        Me.UltraTabPageControl6.Controls.Add(Me.BTNAggiungi3)
        Me.UltraTabPageControl6.Controls.Add(Me.UltraGrid3)
        Me.UltraTabPageControl6.Controls.Add(Me.lblQuadroF)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(776, 369)
        '
        'BTNRimuovi3
        '
        Me.BTNRimuovi3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNRimuovi3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNRimuovi3.Image = CType(resources.GetObject("BTNRimuovi3.Image"), System.Drawing.Image)
        Me.BTNRimuovi3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNRimuovi3.Location = New System.Drawing.Point(696, 344)
        Me.BTNRimuovi3.Name = "BTNRimuovi3"
        Me.BTNRimuovi3.Size = New System.Drawing.Size(74, 22)
        Me.BTNRimuovi3.TabIndex = 3
        Me.BTNRimuovi3.Text = "Rimuovi"
        Me.BTNRimuovi3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNRimuovi3.UseVisualStyleBackColor = True
        '
        'BTNAggiungi3
        '
        Me.BTNAggiungi3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTNAggiungi3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNAggiungi3.Image = CType(resources.GetObject("BTNAggiungi3.Image"), System.Drawing.Image)
        Me.BTNAggiungi3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNAggiungi3.Location = New System.Drawing.Point(621, 344)
        Me.BTNAggiungi3.Name = "BTNAggiungi3"
        Me.BTNAggiungi3.Size = New System.Drawing.Size(74, 22)
        Me.BTNAggiungi3.TabIndex = 2
        Me.BTNAggiungi3.Text = "Aggiungi"
        Me.BTNAggiungi3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNAggiungi3.UseVisualStyleBackColor = True
        '
        'UltraGrid3
        '
        Me.UltraGrid3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance52.BackColor = System.Drawing.SystemColors.Window
        Appearance52.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid3.DisplayLayout.Appearance = Appearance52
        Me.UltraGrid3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance65.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance65.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance65.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance65.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid3.DisplayLayout.GroupByBox.Appearance = Appearance65
        Appearance66.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance66
        Me.UltraGrid3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance67.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance67.BackColor2 = System.Drawing.SystemColors.Control
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance67.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid3.DisplayLayout.GroupByBox.PromptAppearance = Appearance67
        Me.UltraGrid3.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance68.BackColor = System.Drawing.SystemColors.Window
        Appearance68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid3.DisplayLayout.Override.ActiveCellAppearance = Appearance68
        Appearance69.BackColor = System.Drawing.SystemColors.Highlight
        Appearance69.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid3.DisplayLayout.Override.ActiveRowAppearance = Appearance69
        Me.UltraGrid3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance70.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid3.DisplayLayout.Override.CardAreaAppearance = Appearance70
        Appearance71.BorderColor = System.Drawing.Color.Silver
        Appearance71.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid3.DisplayLayout.Override.CellAppearance = Appearance71
        Me.UltraGrid3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid3.DisplayLayout.Override.CellPadding = 0
        Appearance72.BackColor = System.Drawing.SystemColors.Control
        Appearance72.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance72.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance72.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance72.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid3.DisplayLayout.Override.GroupByRowAppearance = Appearance72
        Appearance73.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid3.DisplayLayout.Override.HeaderAppearance = Appearance73
        Me.UltraGrid3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance74.BackColor = System.Drawing.SystemColors.Window
        Appearance74.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid3.DisplayLayout.Override.RowAppearance = Appearance74
        Me.UltraGrid3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance75.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance75
        Me.UltraGrid3.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid3.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid3.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid3.Location = New System.Drawing.Point(6, 25)
        Me.UltraGrid3.Name = "UltraGrid3"
        Me.UltraGrid3.Size = New System.Drawing.Size(764, 315)
        Me.UltraGrid3.TabIndex = 1
        '
        'lblQuadroF
        '
        Me.lblQuadroF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuadroF.BackColor = System.Drawing.Color.Gray
        Me.lblQuadroF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuadroF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuadroF.ForeColor = System.Drawing.Color.White
        Me.lblQuadroF.Location = New System.Drawing.Point(6, 3)
        Me.lblQuadroF.Name = "lblQuadroF"
        Me.lblQuadroF.Size = New System.Drawing.Size(764, 18)
        Me.lblQuadroF.TabIndex = 0
        Me.lblQuadroF.Text = "Informazioni sulla persona fisica che ha operato per conto del soggetto cui l’oper" & _
            "azione va riferita"
        Me.lblQuadroF.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra})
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
        'TSBRegistra
        '
        Me.TSBRegistra.AutoToolTip = False
        Me.TSBRegistra.Image = CType(resources.GetObject("TSBRegistra.Image"), System.Drawing.Image)
        Me.TSBRegistra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBRegistra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRegistra.Name = "TSBRegistra"
        Me.TSBRegistra.Size = New System.Drawing.Size(73, 26)
        Me.TSBRegistra.Text = "Registra"
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl5)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl6)
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(780, 395)
        Me.UltraTabControl1.TabIndex = 0
        UltraTab2.TabPage = Me.UltraTabPageControl1
        UltraTab2.Text = "Quadro A"
        UltraTab1.TabPage = Me.UltraTabPageControl3
        UltraTab1.Text = "Quadro B"
        UltraTab3.TabPage = Me.UltraTabPageControl2
        UltraTab3.Text = "Quadro C"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Quadro D"
        UltraTab5.TabPage = Me.UltraTabPageControl5
        UltraTab5.Text = "Quadro E"
        UltraTab6.TabPage = Me.UltraTabPageControl6
        UltraTab6.Text = "Quadro F"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab2, UltraTab1, UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(776, 369)
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(157, 72)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(79, 14)
        Me.UltraLabel4.TabIndex = 10
        Me.UltraLabel4.Text = "Codice Fiscale"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(10, 47)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(36, 14)
        Me.UltraLabel5.TabIndex = 4
        Me.UltraLabel5.Text = "Nato il"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(375, 21)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel6.TabIndex = 2
        Me.UltraLabel6.Text = "Cognome"
        '
        'UltraComboEditor4
        '
        Me.UltraComboEditor4.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.UltraComboEditor4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraComboEditor4.Location = New System.Drawing.Point(378, 43)
        Me.UltraComboEditor4.Name = "UltraComboEditor4"
        Me.UltraComboEditor4.Size = New System.Drawing.Size(50, 21)
        Me.UltraComboEditor4.TabIndex = 7
        '
        'UltraComboEditor5
        '
        Me.UltraComboEditor5.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.UltraComboEditor5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraComboEditor5.Location = New System.Drawing.Point(433, 43)
        Me.UltraComboEditor5.MaxLength = 60
        Me.UltraComboEditor5.Name = "UltraComboEditor5"
        Me.UltraComboEditor5.Size = New System.Drawing.Size(321, 21)
        Me.UltraComboEditor5.TabIndex = 8
        '
        'UltraDateTimeEditor1
        '
        Me.UltraDateTimeEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraDateTimeEditor1.Location = New System.Drawing.Point(47, 43)
        Me.UltraDateTimeEditor1.Name = "UltraDateTimeEditor1"
        Me.UltraDateTimeEditor1.Size = New System.Drawing.Size(90, 21)
        Me.UltraDateTimeEditor1.TabIndex = 5
        '
        'UltraLabel7
        '
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(10, 21)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(34, 14)
        Me.UltraLabel7.TabIndex = 0
        Me.UltraLabel7.Text = "Nome"
        '
        'UltraComboEditor6
        '
        Me.UltraComboEditor6.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.UltraComboEditor6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraComboEditor6.Location = New System.Drawing.Point(575, 68)
        Me.UltraComboEditor6.Name = "UltraComboEditor6"
        Me.UltraComboEditor6.Size = New System.Drawing.Size(179, 21)
        Me.UltraComboEditor6.TabIndex = 13
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(488, 72)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(81, 14)
        Me.UltraLabel8.TabIndex = 12
        Me.UltraLabel8.Text = "Stato di nascita"
        '
        'UltraLabel9
        '
        Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(230, 47)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(148, 14)
        Me.UltraLabel9.TabIndex = 6
        Me.UltraLabel9.Text = "Provincia/Comune di nascita"
        '
        'Segnalazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Segnalazione"
        Me.ShowInTaskbar = False
        Me.Text = "Segnalazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraTabPageControl7.ResumeLayout(False)
        Me.GroupBoxQB1.ResumeLayout(False)
        Me.GroupBoxQB1.PerformLayout()
        CType(Me.QBEMAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBFAX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBTELEFONO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQB2.ResumeLayout(False)
        Me.GroupBoxQB2.PerformLayout()
        CType(Me.QBPROVINCIANASCITA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOMUNENASCITA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBDATANASCITA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQB3.ResumeLayout(False)
        Me.GroupBoxQB3.PerformLayout()
        CType(Me.QBSTATONASCITA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOGNOME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBNOME, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCODICEFISCALE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBIDENTIFICATIVO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBTIPOOPERATORE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQB9.ResumeLayout(False)
        Me.GroupBoxQB9.PerformLayout()
        Me.GroupBoxQB4.ResumeLayout(False)
        Me.GroupBoxQB4.PerformLayout()
        CType(Me.QBSTATOSEDELEGALE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBPROVINCIASEDELEGALE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOMUNESEDELEGALE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBINDIRIZZOSEDELEGALE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl8.ResumeLayout(False)
        Me.GroupBoxQB5.ResumeLayout(False)
        Me.GroupBoxQB5.PerformLayout()
        Me.GroupBoxQB7.ResumeLayout(False)
        Me.GroupBoxQB7.PerformLayout()
        CType(Me.QBSTATORESLEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBPROVINCIARESLEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOMUNERESIDENZALEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBINDIRIZZOLEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCODICEFISCALELEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOGNOMELEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBPROVINCIANASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOMUNENASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBDATANASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQB6.ResumeLayout(False)
        Me.GroupBoxQB6.PerformLayout()
        CType(Me.QBNOMELEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBSTATONASCITALEGALERAPPR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQB8.ResumeLayout(False)
        Me.GroupBoxQB8.PerformLayout()
        CType(Me.QBSTATOUNITAOPERATIVA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBPROVINCIAUNITAOPERATIVA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBCOMUNEUNITAOPERATIVA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.GroupBoxQA1.ResumeLayout(False)
        Me.GroupBoxQA1.PerformLayout()
        CType(Me.IDSegnalazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QADATAINVIO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QADATASEGNALAZIONE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.UltraTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl2.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GroupBoxQC2.ResumeLayout(False)
        Me.GroupBoxQC2.PerformLayout()
        CType(Me.QCDESCRIZIONEMOTIVI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCDESCRIZIONEOPERAZIONE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxQC1.ResumeLayout(False)
        Me.GroupBoxQC1.PerformLayout()
        CType(Me.QCDIVISA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCIMPORTO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCSTATO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCCAUSALE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QCDATA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl5.ResumeLayout(False)
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl6.ResumeLayout(False)
        CType(Me.UltraGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        CType(Me.UltraComboEditor4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraComboEditor5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraDateTimeEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraComboEditor6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
