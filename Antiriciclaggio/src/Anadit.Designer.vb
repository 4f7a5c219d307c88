Partial Class Anadit
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim EditorButton1 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Anadit))
        Dim EditorButton2 As Infragistics.Win.UltraWinEditors.EditorButton = New Infragistics.Win.UltraWinEditors.EditorButton
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Ditta = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.StatoSedeLegale = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelProvinciaSedeLegale = New Infragistics.Win.Misc.UltraLabel
        Me.ProvinciaSedeLegale = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ComuneSedeLegale = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.IndirizzoSedeLegale = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DittaIndividuale = New System.Windows.Forms.RadioButton
        Me.Personafisica = New System.Windows.Forms.RadioButton
        Me.Società = New System.Windows.Forms.RadioButton
        Me.GBPersonaFisica = New System.Windows.Forms.GroupBox
        Me.lblLabelProvinciaNascita = New Infragistics.Win.Misc.UltraLabel
        Me.Cognome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.ProvinciaNascita = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.ComuneNascita = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.DataNascita = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.SessoM = New System.Windows.Forms.RadioButton
        Me.SessoF = New System.Windows.Forms.RadioButton
        Me.CodiceFiscale = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Lab_CodiceFiscale = New Infragistics.Win.Misc.UltraLabel
        Me.Nome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Stato = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.lblLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.GBsocietà = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.StatoResidenzaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelProvinciaResidenzaLegaleRappresentante = New Infragistics.Win.Misc.UltraLabel
        Me.ProvinciaResidenzaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ComuneResidenzaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.IndirizzoResidenzaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.CodiceFiscaleLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelProvinciaNascitaLegaleRappresentante = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.CognomeLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.ProvinciaNascitaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ComuneNascitaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.DataNascitaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.SessoMLegaleRapp = New System.Windows.Forms.RadioButton
        Me.SessoFLegaleRapp = New System.Windows.Forms.RadioButton
        Me.NomeLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.StatoNascitaLegaleRappresentante = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CodiceFiscaleSocietà = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Lab_CodiceFiscaleSocietà = New Infragistics.Win.Misc.UltraLabel
        Me.PartitaIva = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Lab_PartitaIva = New Infragistics.Win.Misc.UltraLabel
        Me.TipoOperatore = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.CodiceIdentificativo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.EmailPrivacy = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.BTNRimuovi = New System.Windows.Forms.Button
        Me.BTNAggiungi = New System.Windows.Forms.Button
        Me.UltraGrid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.StatoUnitàOperativaDipendenze = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelProvinciaUnitàOperativaDipendenze = New Infragistics.Win.Misc.UltraLabel
        Me.ProvinciaUnitàOperativaDipendenze = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ComuneUnitàOperativaDipendenze = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Predefinita = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Progressivo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.IndirizzoUnitàOperativaDipendenze = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.StatoUnitàOperativa = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel22 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabelProvinciaUnitàOperativa = New Infragistics.Win.Misc.UltraLabel
        Me.ProvinciaUnitàOperativa = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.ComuneUnitàOperativa = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.AvvisiAvvioPgm = New System.Windows.Forms.CheckBox
        Me.PeriodoSalvataggi = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.AvvisoScadenze = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.BTNProgrammaFirmaDigitale = New System.Windows.Forms.Button
        Me.ProgrammaFirmaDigitale = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.UltraGrid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Stili = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.TLTKey1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.TLTKey2 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.TLTKey3 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.TLTKey4 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.TSBAttivazione = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBRinnovo = New System.Windows.Forms.ToolStripButton
        Me.Panello = New System.Windows.Forms.Panel
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.Ditta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.StatoSedeLegale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaSedeLegale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneSedeLegale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndirizzoSedeLegale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GBPersonaFisica.SuspendLayout()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataNascita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBsocietà.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.StatoResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndirizzoResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceFiscaleLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CognomeLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NomeLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatoNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.CodiceFiscaleSocietà, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PartitaIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TipoOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodiceIdentificativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.EmailPrivacy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatoUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.Predefinita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Progressivo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndirizzoUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.StatoUnitàOperativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProvinciaUnitàOperativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComuneUnitàOperativa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.PeriodoSalvataggi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AvvisoScadenze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgrammaFirmaDigitale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stili, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.Ditta)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox10)
        Me.UltraTabPageControl1.Controls.Add(Me.UltraLabel15)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl1.Controls.Add(Me.GBPersonaFisica)
        Me.UltraTabPageControl1.Controls.Add(Me.GBsocietà)
        Me.UltraTabPageControl1.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(776, 369)
        '
        'Ditta
        '
        Me.Ditta.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Ditta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ditta.Location = New System.Drawing.Point(400, 7)
        Me.Ditta.MaxLength = 50
        Me.Ditta.Name = "Ditta"
        Me.Ditta.Size = New System.Drawing.Size(363, 21)
        Me.Ditta.TabIndex = 2
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox10.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox10.Controls.Add(Me.StatoSedeLegale)
        Me.GroupBox10.Controls.Add(Me.UltraLabel14)
        Me.GroupBox10.Controls.Add(Me.lblLabelProvinciaSedeLegale)
        Me.GroupBox10.Controls.Add(Me.ProvinciaSedeLegale)
        Me.GroupBox10.Controls.Add(Me.ComuneSedeLegale)
        Me.GroupBox10.Controls.Add(Me.IndirizzoSedeLegale)
        Me.GroupBox10.Controls.Add(Me.UltraLabel19)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(6, 117)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(764, 66)
        Me.GroupBox10.TabIndex = 4
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Sede legale"
        '
        'StatoSedeLegale
        '
        Me.StatoSedeLegale.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.StatoSedeLegale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoSedeLegale.Location = New System.Drawing.Point(582, 41)
        Me.StatoSedeLegale.Name = "StatoSedeLegale"
        Me.StatoSedeLegale.Size = New System.Drawing.Size(177, 21)
        Me.StatoSedeLegale.TabIndex = 6
        '
        'UltraLabel14
        '
        Me.UltraLabel14.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel14.Location = New System.Drawing.Point(545, 46)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel14.TabIndex = 5
        Me.UltraLabel14.Text = "Stato"
        '
        'lblLabelProvinciaSedeLegale
        '
        Me.lblLabelProvinciaSedeLegale.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaSedeLegale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaSedeLegale.Location = New System.Drawing.Point(6, 46)
        Me.lblLabelProvinciaSedeLegale.Name = "lblLabelProvinciaSedeLegale"
        Me.lblLabelProvinciaSedeLegale.Size = New System.Drawing.Size(97, 14)
        Me.lblLabelProvinciaSedeLegale.TabIndex = 2
        Me.lblLabelProvinciaSedeLegale.Text = "Provincia/Comune"
        '
        'ProvinciaSedeLegale
        '
        Me.ProvinciaSedeLegale.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ProvinciaSedeLegale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaSedeLegale.Location = New System.Drawing.Point(109, 41)
        Me.ProvinciaSedeLegale.Name = "ProvinciaSedeLegale"
        Me.ProvinciaSedeLegale.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaSedeLegale.TabIndex = 3
        '
        'ComuneSedeLegale
        '
        Me.ComuneSedeLegale.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ComuneSedeLegale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneSedeLegale.Location = New System.Drawing.Point(165, 41)
        Me.ComuneSedeLegale.MaxLength = 60
        Me.ComuneSedeLegale.Name = "ComuneSedeLegale"
        Me.ComuneSedeLegale.Size = New System.Drawing.Size(266, 21)
        Me.ComuneSedeLegale.TabIndex = 4
        '
        'IndirizzoSedeLegale
        '
        Me.IndirizzoSedeLegale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoSedeLegale.Location = New System.Drawing.Point(109, 16)
        Me.IndirizzoSedeLegale.MaxLength = 50
        Me.IndirizzoSedeLegale.Name = "IndirizzoSedeLegale"
        Me.IndirizzoSedeLegale.Size = New System.Drawing.Size(322, 21)
        Me.IndirizzoSedeLegale.TabIndex = 1
        '
        'UltraLabel19
        '
        Me.UltraLabel19.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel19.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(46, 14)
        Me.UltraLabel19.TabIndex = 0
        Me.UltraLabel19.Text = "Indirizzo"
        '
        'UltraLabel15
        '
        Me.UltraLabel15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraLabel15.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel15.Location = New System.Drawing.Point(307, 11)
        Me.UltraLabel15.Name = "UltraLabel15"
        Me.UltraLabel15.Size = New System.Drawing.Size(87, 14)
        Me.UltraLabel15.TabIndex = 1
        Me.UltraLabel15.Text = "Ragione Sociale"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.DittaIndividuale)
        Me.GroupBox1.Controls.Add(Me.Personafisica)
        Me.GroupBox1.Controls.Add(Me.Società)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(295, 31)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'DittaIndividuale
        '
        Me.DittaIndividuale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DittaIndividuale.Location = New System.Drawing.Point(182, 8)
        Me.DittaIndividuale.Name = "DittaIndividuale"
        Me.DittaIndividuale.Size = New System.Drawing.Size(107, 17)
        Me.DittaIndividuale.TabIndex = 2
        Me.DittaIndividuale.Text = "Ditta Individuale"
        Me.DittaIndividuale.UseVisualStyleBackColor = True
        '
        'Personafisica
        '
        Me.Personafisica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Personafisica.Location = New System.Drawing.Point(84, 8)
        Me.Personafisica.Name = "Personafisica"
        Me.Personafisica.Size = New System.Drawing.Size(92, 17)
        Me.Personafisica.TabIndex = 1
        Me.Personafisica.Text = "Persona fisica"
        Me.Personafisica.UseVisualStyleBackColor = True
        '
        'Società
        '
        Me.Società.AutoSize = True
        Me.Società.Checked = True
        Me.Società.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Società.Location = New System.Drawing.Point(11, 8)
        Me.Società.Name = "Società"
        Me.Società.Size = New System.Drawing.Size(61, 17)
        Me.Società.TabIndex = 0
        Me.Società.TabStop = True
        Me.Società.Text = "Società"
        Me.Società.UseVisualStyleBackColor = True
        '
        'GBPersonaFisica
        '
        Me.GBPersonaFisica.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBPersonaFisica.BackColor = System.Drawing.Color.Transparent
        Me.GBPersonaFisica.Controls.Add(Me.lblLabelProvinciaNascita)
        Me.GBPersonaFisica.Controls.Add(Me.Cognome)
        Me.GBPersonaFisica.Controls.Add(Me.UltraLabel1)
        Me.GBPersonaFisica.Controls.Add(Me.ProvinciaNascita)
        Me.GBPersonaFisica.Controls.Add(Me.UltraLabel6)
        Me.GBPersonaFisica.Controls.Add(Me.ComuneNascita)
        Me.GBPersonaFisica.Controls.Add(Me.DataNascita)
        Me.GBPersonaFisica.Controls.Add(Me.GroupBox4)
        Me.GBPersonaFisica.Controls.Add(Me.CodiceFiscale)
        Me.GBPersonaFisica.Controls.Add(Me.Lab_CodiceFiscale)
        Me.GBPersonaFisica.Controls.Add(Me.Nome)
        Me.GBPersonaFisica.Controls.Add(Me.lblLabel1)
        Me.GBPersonaFisica.Controls.Add(Me.Stato)
        Me.GBPersonaFisica.Controls.Add(Me.lblLabel9)
        Me.GBPersonaFisica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GBPersonaFisica.ForeColor = System.Drawing.Color.Black
        Me.GBPersonaFisica.Location = New System.Drawing.Point(6, 189)
        Me.GBPersonaFisica.Name = "GBPersonaFisica"
        Me.GBPersonaFisica.Size = New System.Drawing.Size(764, 100)
        Me.GBPersonaFisica.TabIndex = 6
        Me.GBPersonaFisica.TabStop = False
        Me.GBPersonaFisica.Text = "Persona fisica/Ditta individuale"
        Me.GBPersonaFisica.Visible = False
        '
        'lblLabelProvinciaNascita
        '
        Me.lblLabelProvinciaNascita.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaNascita.Location = New System.Drawing.Point(221, 50)
        Me.lblLabelProvinciaNascita.Name = "lblLabelProvinciaNascita"
        Me.lblLabelProvinciaNascita.Size = New System.Drawing.Size(148, 14)
        Me.lblLabelProvinciaNascita.TabIndex = 6
        Me.lblLabelProvinciaNascita.Text = "Provincia/Comune di nascita"
        '
        'Cognome
        '
        Me.Cognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cognome.Location = New System.Drawing.Point(436, 20)
        Me.Cognome.MaxLength = 50
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(322, 21)
        Me.Cognome.TabIndex = 3
        '
        'UltraLabel1
        '
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(376, 24)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel1.TabIndex = 2
        Me.UltraLabel1.Text = "Cognome"
        '
        'ProvinciaNascita
        '
        Me.ProvinciaNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ProvinciaNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaNascita.Location = New System.Drawing.Point(376, 46)
        Me.ProvinciaNascita.Name = "ProvinciaNascita"
        Me.ProvinciaNascita.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaNascita.TabIndex = 7
        '
        'UltraLabel6
        '
        Me.UltraLabel6.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 50)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(36, 14)
        Me.UltraLabel6.TabIndex = 4
        Me.UltraLabel6.Text = "Nato il"
        '
        'ComuneNascita
        '
        Me.ComuneNascita.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ComuneNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneNascita.Location = New System.Drawing.Point(436, 46)
        Me.ComuneNascita.MaxLength = 60
        Me.ComuneNascita.Name = "ComuneNascita"
        Me.ComuneNascita.Size = New System.Drawing.Size(322, 21)
        Me.ComuneNascita.TabIndex = 8
        '
        'DataNascita
        '
        Me.DataNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataNascita.Location = New System.Drawing.Point(47, 46)
        Me.DataNascita.Name = "DataNascita"
        Me.DataNascita.Size = New System.Drawing.Size(90, 21)
        Me.DataNascita.TabIndex = 5
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.SessoM)
        Me.GroupBox4.Controls.Add(Me.SessoF)
        Me.GroupBox4.Location = New System.Drawing.Point(47, 65)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(150, 31)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        '
        'SessoM
        '
        Me.SessoM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoM.Location = New System.Drawing.Point(80, 11)
        Me.SessoM.Name = "SessoM"
        Me.SessoM.Size = New System.Drawing.Size(67, 15)
        Me.SessoM.TabIndex = 1
        Me.SessoM.Text = "Maschio"
        Me.SessoM.UseVisualStyleBackColor = True
        '
        'SessoF
        '
        Me.SessoF.AutoSize = True
        Me.SessoF.Checked = True
        Me.SessoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoF.Location = New System.Drawing.Point(6, 10)
        Me.SessoF.Name = "SessoF"
        Me.SessoF.Size = New System.Drawing.Size(67, 17)
        Me.SessoF.TabIndex = 0
        Me.SessoF.TabStop = True
        Me.SessoF.Text = "Femmina"
        Me.SessoF.UseVisualStyleBackColor = True
        '
        'CodiceFiscale
        '
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        EditorButton1.Appearance = Appearance1
        Me.CodiceFiscale.ButtonsRight.Add(EditorButton1)
        Me.CodiceFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscale.Location = New System.Drawing.Point(304, 72)
        Me.CodiceFiscale.MaxLength = 16
        Me.CodiceFiscale.Name = "CodiceFiscale"
        Me.CodiceFiscale.Size = New System.Drawing.Size(191, 21)
        Me.CodiceFiscale.TabIndex = 11
        Me.CodiceFiscale.Visible = False
        '
        'Lab_CodiceFiscale
        '
        Me.Lab_CodiceFiscale.BackColor = System.Drawing.Color.Transparent
        Me.Lab_CodiceFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_CodiceFiscale.Location = New System.Drawing.Point(221, 76)
        Me.Lab_CodiceFiscale.Name = "Lab_CodiceFiscale"
        Me.Lab_CodiceFiscale.Size = New System.Drawing.Size(79, 14)
        Me.Lab_CodiceFiscale.TabIndex = 10
        Me.Lab_CodiceFiscale.Text = "Codice Fiscale"
        Me.Lab_CodiceFiscale.Visible = False
        '
        'Nome
        '
        Me.Nome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(47, 21)
        Me.Nome.MaxLength = 50
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(322, 21)
        Me.Nome.TabIndex = 1
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(6, 24)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(34, 14)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "Nome"
        '
        'Stato
        '
        Me.Stato.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Stato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stato.Location = New System.Drawing.Point(591, 72)
        Me.Stato.Name = "Stato"
        Me.Stato.Size = New System.Drawing.Size(167, 21)
        Me.Stato.TabIndex = 13
        '
        'lblLabel9
        '
        Me.lblLabel9.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel9.Location = New System.Drawing.Point(507, 76)
        Me.lblLabel9.Name = "lblLabel9"
        Me.lblLabel9.Size = New System.Drawing.Size(81, 14)
        Me.lblLabel9.TabIndex = 12
        Me.lblLabel9.Text = "Stato di nascita"
        '
        'GBsocietà
        '
        Me.GBsocietà.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBsocietà.BackColor = System.Drawing.Color.Transparent
        Me.GBsocietà.Controls.Add(Me.GroupBox6)
        Me.GBsocietà.Controls.Add(Me.CodiceFiscaleLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.UltraLabel16)
        Me.GBsocietà.Controls.Add(Me.lblLabelProvinciaNascitaLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.UltraLabel10)
        Me.GBsocietà.Controls.Add(Me.CognomeLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.UltraLabel3)
        Me.GBsocietà.Controls.Add(Me.ProvinciaNascitaLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.ComuneNascitaLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.DataNascitaLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.GroupBox5)
        Me.GBsocietà.Controls.Add(Me.NomeLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.UltraLabel4)
        Me.GBsocietà.Controls.Add(Me.StatoNascitaLegaleRappresentante)
        Me.GBsocietà.Controls.Add(Me.UltraLabel5)
        Me.GBsocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBsocietà.ForeColor = System.Drawing.Color.Black
        Me.GBsocietà.Location = New System.Drawing.Point(6, 185)
        Me.GBsocietà.Name = "GBsocietà"
        Me.GBsocietà.Size = New System.Drawing.Size(764, 177)
        Me.GBsocietà.TabIndex = 5
        Me.GBsocietà.TabStop = False
        Me.GBsocietà.Text = "Legale rappresentante"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.StatoResidenzaLegaleRappresentante)
        Me.GroupBox6.Controls.Add(Me.UltraLabel18)
        Me.GroupBox6.Controls.Add(Me.lblLabelProvinciaResidenzaLegaleRappresentante)
        Me.GroupBox6.Controls.Add(Me.ProvinciaResidenzaLegaleRappresentante)
        Me.GroupBox6.Controls.Add(Me.ComuneResidenzaLegaleRappresentante)
        Me.GroupBox6.Controls.Add(Me.IndirizzoResidenzaLegaleRappresentante)
        Me.GroupBox6.Controls.Add(Me.UltraLabel21)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(3, 105)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(757, 66)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Residenza"
        '
        'StatoResidenzaLegaleRappresentante
        '
        Me.StatoResidenzaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.StatoResidenzaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoResidenzaLegaleRappresentante.Location = New System.Drawing.Point(576, 41)
        Me.StatoResidenzaLegaleRappresentante.Name = "StatoResidenzaLegaleRappresentante"
        Me.StatoResidenzaLegaleRappresentante.Size = New System.Drawing.Size(177, 21)
        Me.StatoResidenzaLegaleRappresentante.TabIndex = 6
        '
        'UltraLabel18
        '
        Me.UltraLabel18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel18.Location = New System.Drawing.Point(538, 45)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel18.TabIndex = 5
        Me.UltraLabel18.Text = "Stato"
        '
        'lblLabelProvinciaResidenzaLegaleRappresentante
        '
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.Location = New System.Drawing.Point(2, 45)
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.Name = "lblLabelProvinciaResidenzaLegaleRappresentante"
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.Size = New System.Drawing.Size(97, 14)
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.TabIndex = 2
        Me.lblLabelProvinciaResidenzaLegaleRappresentante.Text = "Provincia/Comune"
        '
        'ProvinciaResidenzaLegaleRappresentante
        '
        Me.ProvinciaResidenzaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ProvinciaResidenzaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaResidenzaLegaleRappresentante.Location = New System.Drawing.Point(109, 41)
        Me.ProvinciaResidenzaLegaleRappresentante.Name = "ProvinciaResidenzaLegaleRappresentante"
        Me.ProvinciaResidenzaLegaleRappresentante.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaResidenzaLegaleRappresentante.TabIndex = 3
        '
        'ComuneResidenzaLegaleRappresentante
        '
        Me.ComuneResidenzaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ComuneResidenzaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneResidenzaLegaleRappresentante.Location = New System.Drawing.Point(165, 41)
        Me.ComuneResidenzaLegaleRappresentante.MaxLength = 60
        Me.ComuneResidenzaLegaleRappresentante.Name = "ComuneResidenzaLegaleRappresentante"
        Me.ComuneResidenzaLegaleRappresentante.Size = New System.Drawing.Size(266, 21)
        Me.ComuneResidenzaLegaleRappresentante.TabIndex = 4
        '
        'IndirizzoResidenzaLegaleRappresentante
        '
        Me.IndirizzoResidenzaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoResidenzaLegaleRappresentante.Location = New System.Drawing.Point(109, 16)
        Me.IndirizzoResidenzaLegaleRappresentante.MaxLength = 50
        Me.IndirizzoResidenzaLegaleRappresentante.Name = "IndirizzoResidenzaLegaleRappresentante"
        Me.IndirizzoResidenzaLegaleRappresentante.Size = New System.Drawing.Size(322, 21)
        Me.IndirizzoResidenzaLegaleRappresentante.TabIndex = 1
        '
        'UltraLabel21
        '
        Me.UltraLabel21.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel21.Location = New System.Drawing.Point(2, 19)
        Me.UltraLabel21.Name = "UltraLabel21"
        Me.UltraLabel21.Size = New System.Drawing.Size(46, 14)
        Me.UltraLabel21.TabIndex = 0
        Me.UltraLabel21.Text = "Indirizzo"
        '
        'CodiceFiscaleLegaleRappresentante
        '
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        EditorButton2.Appearance = Appearance2
        Me.CodiceFiscaleLegaleRappresentante.ButtonsRight.Add(EditorButton2)
        Me.CodiceFiscaleLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscaleLegaleRappresentante.Location = New System.Drawing.Point(242, 72)
        Me.CodiceFiscaleLegaleRappresentante.MaxLength = 16
        Me.CodiceFiscaleLegaleRappresentante.Name = "CodiceFiscaleLegaleRappresentante"
        Me.CodiceFiscaleLegaleRappresentante.Size = New System.Drawing.Size(191, 21)
        Me.CodiceFiscaleLegaleRappresentante.TabIndex = 10
        '
        'UltraLabel16
        '
        Me.UltraLabel16.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel16.Location = New System.Drawing.Point(157, 76)
        Me.UltraLabel16.Name = "UltraLabel16"
        Me.UltraLabel16.Size = New System.Drawing.Size(79, 14)
        Me.UltraLabel16.TabIndex = 12
        Me.UltraLabel16.Text = "Codice Fiscale"
        '
        'lblLabelProvinciaNascitaLegaleRappresentante
        '
        Me.lblLabelProvinciaNascitaLegaleRappresentante.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaNascitaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaNascitaLegaleRappresentante.Location = New System.Drawing.Point(227, 47)
        Me.lblLabelProvinciaNascitaLegaleRappresentante.Name = "lblLabelProvinciaNascitaLegaleRappresentante"
        Me.lblLabelProvinciaNascitaLegaleRappresentante.Size = New System.Drawing.Size(148, 14)
        Me.lblLabelProvinciaNascitaLegaleRappresentante.TabIndex = 6
        Me.lblLabelProvinciaNascitaLegaleRappresentante.Text = "Provincia/Comune di nascita"
        '
        'UltraLabel10
        '
        Me.UltraLabel10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel10.Location = New System.Drawing.Point(4, 47)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(36, 14)
        Me.UltraLabel10.TabIndex = 4
        Me.UltraLabel10.Text = "Nato il"
        '
        'CognomeLegaleRappresentante
        '
        Me.CognomeLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CognomeLegaleRappresentante.Location = New System.Drawing.Point(438, 18)
        Me.CognomeLegaleRappresentante.MaxLength = 50
        Me.CognomeLegaleRappresentante.Name = "CognomeLegaleRappresentante"
        Me.CognomeLegaleRappresentante.Size = New System.Drawing.Size(322, 21)
        Me.CognomeLegaleRappresentante.TabIndex = 3
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(381, 21)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Cognome"
        '
        'ProvinciaNascitaLegaleRappresentante
        '
        Me.ProvinciaNascitaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ProvinciaNascitaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaNascitaLegaleRappresentante.Location = New System.Drawing.Point(383, 44)
        Me.ProvinciaNascitaLegaleRappresentante.Name = "ProvinciaNascitaLegaleRappresentante"
        Me.ProvinciaNascitaLegaleRappresentante.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaNascitaLegaleRappresentante.TabIndex = 7
        '
        'ComuneNascitaLegaleRappresentante
        '
        Me.ComuneNascitaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ComuneNascitaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneNascitaLegaleRappresentante.Location = New System.Drawing.Point(438, 44)
        Me.ComuneNascitaLegaleRappresentante.MaxLength = 60
        Me.ComuneNascitaLegaleRappresentante.Name = "ComuneNascitaLegaleRappresentante"
        Me.ComuneNascitaLegaleRappresentante.Size = New System.Drawing.Size(321, 21)
        Me.ComuneNascitaLegaleRappresentante.TabIndex = 8
        '
        'DataNascitaLegaleRappresentante
        '
        Me.DataNascitaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataNascitaLegaleRappresentante.Location = New System.Drawing.Point(47, 43)
        Me.DataNascitaLegaleRappresentante.Name = "DataNascitaLegaleRappresentante"
        Me.DataNascitaLegaleRappresentante.Size = New System.Drawing.Size(90, 21)
        Me.DataNascitaLegaleRappresentante.TabIndex = 5
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.SessoMLegaleRapp)
        Me.GroupBox5.Controls.Add(Me.SessoFLegaleRapp)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(145, 31)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        '
        'SessoMLegaleRapp
        '
        Me.SessoMLegaleRapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoMLegaleRapp.Location = New System.Drawing.Point(78, 11)
        Me.SessoMLegaleRapp.Name = "SessoMLegaleRapp"
        Me.SessoMLegaleRapp.Size = New System.Drawing.Size(67, 15)
        Me.SessoMLegaleRapp.TabIndex = 1
        Me.SessoMLegaleRapp.Text = "Maschio"
        Me.SessoMLegaleRapp.UseVisualStyleBackColor = True
        '
        'SessoFLegaleRapp
        '
        Me.SessoFLegaleRapp.AutoSize = True
        Me.SessoFLegaleRapp.Checked = True
        Me.SessoFLegaleRapp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SessoFLegaleRapp.Location = New System.Drawing.Point(6, 10)
        Me.SessoFLegaleRapp.Name = "SessoFLegaleRapp"
        Me.SessoFLegaleRapp.Size = New System.Drawing.Size(67, 17)
        Me.SessoFLegaleRapp.TabIndex = 0
        Me.SessoFLegaleRapp.TabStop = True
        Me.SessoFLegaleRapp.Text = "Femmina"
        Me.SessoFLegaleRapp.UseVisualStyleBackColor = True
        '
        'NomeLegaleRappresentante
        '
        Me.NomeLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NomeLegaleRappresentante.Location = New System.Drawing.Point(47, 18)
        Me.NomeLegaleRappresentante.MaxLength = 50
        Me.NomeLegaleRappresentante.Name = "NomeLegaleRappresentante"
        Me.NomeLegaleRappresentante.Size = New System.Drawing.Size(322, 21)
        Me.NomeLegaleRappresentante.TabIndex = 1
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(4, 21)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(34, 14)
        Me.UltraLabel4.TabIndex = 0
        Me.UltraLabel4.Text = "Nome"
        '
        'StatoNascitaLegaleRappresentante
        '
        Me.StatoNascitaLegaleRappresentante.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.StatoNascitaLegaleRappresentante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoNascitaLegaleRappresentante.Location = New System.Drawing.Point(580, 72)
        Me.StatoNascitaLegaleRappresentante.Name = "StatoNascitaLegaleRappresentante"
        Me.StatoNascitaLegaleRappresentante.Size = New System.Drawing.Size(179, 21)
        Me.StatoNascitaLegaleRappresentante.TabIndex = 11
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(493, 76)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(81, 14)
        Me.UltraLabel5.TabIndex = 13
        Me.UltraLabel5.Text = "Stato di nascita"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.CodiceFiscaleSocietà)
        Me.GroupBox2.Controls.Add(Me.Lab_CodiceFiscaleSocietà)
        Me.GroupBox2.Controls.Add(Me.PartitaIva)
        Me.GroupBox2.Controls.Add(Me.Lab_PartitaIva)
        Me.GroupBox2.Controls.Add(Me.TipoOperatore)
        Me.GroupBox2.Controls.Add(Me.UltraLabel9)
        Me.GroupBox2.Controls.Add(Me.UltraTextEditor1)
        Me.GroupBox2.Controls.Add(Me.UltraLabel7)
        Me.GroupBox2.Controls.Add(Me.UltraTextEditor2)
        Me.GroupBox2.Controls.Add(Me.UltraLabel8)
        Me.GroupBox2.Controls.Add(Me.CodiceIdentificativo)
        Me.GroupBox2.Controls.Add(Me.UltraLabel13)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(6, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(764, 80)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Dati anagrafici del segnalante"
        '
        'CodiceFiscaleSocietà
        '
        Me.CodiceFiscaleSocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceFiscaleSocietà.Location = New System.Drawing.Point(310, 53)
        Me.CodiceFiscaleSocietà.MaxLength = 16
        Me.CodiceFiscaleSocietà.Name = "CodiceFiscaleSocietà"
        Me.CodiceFiscaleSocietà.Size = New System.Drawing.Size(154, 21)
        Me.CodiceFiscaleSocietà.TabIndex = 4
        '
        'Lab_CodiceFiscaleSocietà
        '
        Me.Lab_CodiceFiscaleSocietà.BackColor = System.Drawing.Color.Transparent
        Me.Lab_CodiceFiscaleSocietà.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_CodiceFiscaleSocietà.Location = New System.Drawing.Point(228, 57)
        Me.Lab_CodiceFiscaleSocietà.Name = "Lab_CodiceFiscaleSocietà"
        Me.Lab_CodiceFiscaleSocietà.Size = New System.Drawing.Size(79, 14)
        Me.Lab_CodiceFiscaleSocietà.TabIndex = 10
        Me.Lab_CodiceFiscaleSocietà.Text = "Codice Fiscale"
        '
        'PartitaIva
        '
        Me.PartitaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartitaIva.Location = New System.Drawing.Point(67, 53)
        Me.PartitaIva.MaxLength = 16
        Me.PartitaIva.Name = "PartitaIva"
        Me.PartitaIva.Size = New System.Drawing.Size(154, 21)
        Me.PartitaIva.TabIndex = 3
        '
        'Lab_PartitaIva
        '
        Me.Lab_PartitaIva.BackColor = System.Drawing.Color.Transparent
        Me.Lab_PartitaIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_PartitaIva.Location = New System.Drawing.Point(6, 57)
        Me.Lab_PartitaIva.Name = "Lab_PartitaIva"
        Me.Lab_PartitaIva.Size = New System.Drawing.Size(55, 14)
        Me.Lab_PartitaIva.TabIndex = 2
        Me.Lab_PartitaIva.Text = "Partita Iva"
        '
        'TipoOperatore
        '
        Me.TipoOperatore.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.TipoOperatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TipoOperatore.Location = New System.Drawing.Point(66, 18)
        Me.TipoOperatore.Name = "TipoOperatore"
        Me.TipoOperatore.Size = New System.Drawing.Size(693, 21)
        Me.TipoOperatore.TabIndex = 1
        '
        'UltraLabel9
        '
        Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(6, 21)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(26, 14)
        Me.UltraLabel9.TabIndex = 0
        Me.UltraLabel9.Text = "Tipo"
        '
        'UltraTextEditor1
        '
        Me.UltraTextEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraTextEditor1.Location = New System.Drawing.Point(333, 140)
        Me.UltraTextEditor1.MaxLength = 35
        Me.UltraTextEditor1.Name = "UltraTextEditor1"
        Me.UltraTextEditor1.Size = New System.Drawing.Size(417, 21)
        Me.UltraTextEditor1.TabIndex = 9
        '
        'UltraLabel7
        '
        Me.UltraLabel7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel7.Location = New System.Drawing.Point(295, 144)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(33, 14)
        Me.UltraLabel7.TabIndex = 8
        Me.UltraLabel7.Text = "Email"
        '
        'UltraTextEditor2
        '
        Me.UltraTextEditor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraTextEditor2.Location = New System.Drawing.Point(96, 140)
        Me.UltraTextEditor2.MaxLength = 35
        Me.UltraTextEditor2.Name = "UltraTextEditor2"
        Me.UltraTextEditor2.Size = New System.Drawing.Size(191, 21)
        Me.UltraTextEditor2.TabIndex = 7
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(6, 144)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(23, 14)
        Me.UltraLabel8.TabIndex = 6
        Me.UltraLabel8.Text = "Fax"
        '
        'CodiceIdentificativo
        '
        Me.CodiceIdentificativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodiceIdentificativo.Location = New System.Drawing.Point(470, 53)
        Me.CodiceIdentificativo.MaxLength = 50
        Me.CodiceIdentificativo.Name = "CodiceIdentificativo"
        Me.CodiceIdentificativo.Size = New System.Drawing.Size(289, 21)
        Me.CodiceIdentificativo.TabIndex = 5
        '
        'UltraLabel13
        '
        Me.UltraLabel13.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel13.Location = New System.Drawing.Point(468, 40)
        Me.UltraLabel13.Name = "UltraLabel13"
        Me.UltraLabel13.Size = New System.Drawing.Size(303, 14)
        Me.UltraLabel13.TabIndex = 4
        Me.UltraLabel13.Text = "N° iscrizione all'Albo o iscrizione alla Camera di Commercio"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox7)
        Me.UltraTabPageControl2.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(776, 369)
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.EmailPrivacy)
        Me.GroupBox7.Controls.Add(Me.UltraLabel23)
        Me.GroupBox7.Controls.Add(Me.BTNRimuovi)
        Me.GroupBox7.Controls.Add(Me.BTNAggiungi)
        Me.GroupBox7.Controls.Add(Me.UltraGrid1)
        Me.GroupBox7.Controls.Add(Me.StatoUnitàOperativaDipendenze)
        Me.GroupBox7.Controls.Add(Me.UltraLabel12)
        Me.GroupBox7.Controls.Add(Me.lblLabelProvinciaUnitàOperativaDipendenze)
        Me.GroupBox7.Controls.Add(Me.ProvinciaUnitàOperativaDipendenze)
        Me.GroupBox7.Controls.Add(Me.ComuneUnitàOperativaDipendenze)
        Me.GroupBox7.Controls.Add(Me.GroupBox11)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(4, 56)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(764, 312)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Dipendenze"
        '
        'EmailPrivacy
        '
        Me.EmailPrivacy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.EmailPrivacy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailPrivacy.Location = New System.Drawing.Point(114, 224)
        Me.EmailPrivacy.MaxLength = 50
        Me.EmailPrivacy.Name = "EmailPrivacy"
        Me.EmailPrivacy.Size = New System.Drawing.Size(395, 21)
        Me.EmailPrivacy.TabIndex = 10
        '
        'UltraLabel23
        '
        Me.UltraLabel23.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraLabel23.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel23.Location = New System.Drawing.Point(12, 228)
        Me.UltraLabel23.Name = "UltraLabel23"
        Me.UltraLabel23.Size = New System.Drawing.Size(96, 14)
        Me.UltraLabel23.TabIndex = 9
        Me.UltraLabel23.Text = "Email per privacy"
        '
        'BTNRimuovi
        '
        Me.BTNRimuovi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTNRimuovi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNRimuovi.Image = CType(resources.GetObject("BTNRimuovi.Image"), System.Drawing.Image)
        Me.BTNRimuovi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNRimuovi.Location = New System.Drawing.Point(678, 281)
        Me.BTNRimuovi.Name = "BTNRimuovi"
        Me.BTNRimuovi.Size = New System.Drawing.Size(74, 22)
        Me.BTNRimuovi.TabIndex = 8
        Me.BTNRimuovi.Text = "Rimuovi"
        Me.BTNRimuovi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNRimuovi.UseVisualStyleBackColor = True
        '
        'BTNAggiungi
        '
        Me.BTNAggiungi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTNAggiungi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BTNAggiungi.Image = CType(resources.GetObject("BTNAggiungi.Image"), System.Drawing.Image)
        Me.BTNAggiungi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTNAggiungi.Location = New System.Drawing.Point(602, 281)
        Me.BTNAggiungi.Name = "BTNAggiungi"
        Me.BTNAggiungi.Size = New System.Drawing.Size(74, 22)
        Me.BTNAggiungi.TabIndex = 7
        Me.BTNAggiungi.Text = "Aggiungi"
        Me.BTNAggiungi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BTNAggiungi.UseVisualStyleBackColor = True
        '
        'UltraGrid1
        '
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid1.DisplayLayout.Appearance = Appearance3
        Me.UltraGrid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.GroupByBox.Appearance = Appearance8
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
        Me.UltraGrid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance6.BackColor2 = System.Drawing.SystemColors.Control
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance6
        Me.UltraGrid1.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid1.DisplayLayout.Override.ActiveCellAppearance = Appearance7
        Appearance9.BackColor = System.Drawing.SystemColors.Highlight
        Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid1.DisplayLayout.Override.ActiveRowAppearance = Appearance9
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.CardAreaAppearance = Appearance10
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid1.DisplayLayout.Override.CellAppearance = Appearance4
        Me.UltraGrid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid1.DisplayLayout.Override.CellPadding = 0
        Appearance12.BackColor = System.Drawing.SystemColors.Control
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid1.DisplayLayout.Override.GroupByRowAppearance = Appearance12
        Appearance15.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid1.DisplayLayout.Override.HeaderAppearance = Appearance15
        Me.UltraGrid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid1.DisplayLayout.Override.RowAppearance = Appearance16
        Me.UltraGrid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
        Me.UltraGrid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid1.Location = New System.Drawing.Point(6, 16)
        Me.UltraGrid1.Name = "UltraGrid1"
        Me.UltraGrid1.Size = New System.Drawing.Size(753, 202)
        Me.UltraGrid1.TabIndex = 0
        '
        'StatoUnitàOperativaDipendenze
        '
        Me.StatoUnitàOperativaDipendenze.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.StatoUnitàOperativaDipendenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoUnitàOperativaDipendenze.Location = New System.Drawing.Point(574, 258)
        Me.StatoUnitàOperativaDipendenze.Name = "StatoUnitàOperativaDipendenze"
        Me.StatoUnitàOperativaDipendenze.Size = New System.Drawing.Size(177, 21)
        Me.StatoUnitàOperativaDipendenze.TabIndex = 6
        '
        'UltraLabel12
        '
        Me.UltraLabel12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(537, 261)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel12.TabIndex = 5
        Me.UltraLabel12.Text = "Stato"
        '
        'lblLabelProvinciaUnitàOperativaDipendenze
        '
        Me.lblLabelProvinciaUnitàOperativaDipendenze.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaUnitàOperativaDipendenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaUnitàOperativaDipendenze.Location = New System.Drawing.Point(11, 261)
        Me.lblLabelProvinciaUnitàOperativaDipendenze.Name = "lblLabelProvinciaUnitàOperativaDipendenze"
        Me.lblLabelProvinciaUnitàOperativaDipendenze.Size = New System.Drawing.Size(97, 14)
        Me.lblLabelProvinciaUnitàOperativaDipendenze.TabIndex = 2
        Me.lblLabelProvinciaUnitàOperativaDipendenze.Text = "Provincia/Comune"
        '
        'ProvinciaUnitàOperativaDipendenze
        '
        Me.ProvinciaUnitàOperativaDipendenze.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ProvinciaUnitàOperativaDipendenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaUnitàOperativaDipendenze.Location = New System.Drawing.Point(114, 258)
        Me.ProvinciaUnitàOperativaDipendenze.Name = "ProvinciaUnitàOperativaDipendenze"
        Me.ProvinciaUnitàOperativaDipendenze.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaUnitàOperativaDipendenze.TabIndex = 3
        '
        'ComuneUnitàOperativaDipendenze
        '
        Me.ComuneUnitàOperativaDipendenze.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ComuneUnitàOperativaDipendenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneUnitàOperativaDipendenze.Location = New System.Drawing.Point(170, 258)
        Me.ComuneUnitàOperativaDipendenze.MaxLength = 60
        Me.ComuneUnitàOperativaDipendenze.Name = "ComuneUnitàOperativaDipendenze"
        Me.ComuneUnitàOperativaDipendenze.Size = New System.Drawing.Size(340, 21)
        Me.ComuneUnitàOperativaDipendenze.TabIndex = 4
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox11.Controls.Add(Me.Predefinita)
        Me.GroupBox11.Controls.Add(Me.Progressivo)
        Me.GroupBox11.Controls.Add(Me.IndirizzoUnitàOperativaDipendenze)
        Me.GroupBox11.Controls.Add(Me.UltraLabel28)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 249)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(752, 57)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        '
        'Predefinita
        '
        Me.Predefinita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Predefinita.Location = New System.Drawing.Point(524, 33)
        Me.Predefinita.MaxLength = 16
        Me.Predefinita.Name = "Predefinita"
        Me.Predefinita.Size = New System.Drawing.Size(16, 21)
        Me.Predefinita.TabIndex = 3
        Me.Predefinita.Visible = False
        '
        'Progressivo
        '
        Me.Progressivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Progressivo.Location = New System.Drawing.Point(506, 33)
        Me.Progressivo.MaxLength = 16
        Me.Progressivo.Name = "Progressivo"
        Me.Progressivo.Size = New System.Drawing.Size(16, 21)
        Me.Progressivo.TabIndex = 2
        Me.Progressivo.Visible = False
        '
        'IndirizzoUnitàOperativaDipendenze
        '
        Me.IndirizzoUnitàOperativaDipendenze.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.IndirizzoUnitàOperativaDipendenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndirizzoUnitàOperativaDipendenze.Location = New System.Drawing.Point(108, 33)
        Me.IndirizzoUnitàOperativaDipendenze.MaxLength = 35
        Me.IndirizzoUnitàOperativaDipendenze.Name = "IndirizzoUnitàOperativaDipendenze"
        Me.IndirizzoUnitàOperativaDipendenze.Size = New System.Drawing.Size(395, 21)
        Me.IndirizzoUnitàOperativaDipendenze.TabIndex = 1
        '
        'UltraLabel28
        '
        Me.UltraLabel28.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UltraLabel28.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel28.Location = New System.Drawing.Point(6, 37)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(46, 14)
        Me.UltraLabel28.TabIndex = 0
        Me.UltraLabel28.Text = "Indirizzo"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.StatoUnitàOperativa)
        Me.GroupBox3.Controls.Add(Me.UltraLabel22)
        Me.GroupBox3.Controls.Add(Me.lblLabelProvinciaUnitàOperativa)
        Me.GroupBox3.Controls.Add(Me.ProvinciaUnitàOperativa)
        Me.GroupBox3.Controls.Add(Me.ComuneUnitàOperativa)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(764, 46)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Unità operativa sede"
        '
        'StatoUnitàOperativa
        '
        Me.StatoUnitàOperativa.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.StatoUnitàOperativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatoUnitàOperativa.Location = New System.Drawing.Point(574, 19)
        Me.StatoUnitàOperativa.Name = "StatoUnitàOperativa"
        Me.StatoUnitàOperativa.Size = New System.Drawing.Size(177, 21)
        Me.StatoUnitàOperativa.TabIndex = 4
        '
        'UltraLabel22
        '
        Me.UltraLabel22.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel22.Location = New System.Drawing.Point(537, 24)
        Me.UltraLabel22.Name = "UltraLabel22"
        Me.UltraLabel22.Size = New System.Drawing.Size(31, 14)
        Me.UltraLabel22.TabIndex = 3
        Me.UltraLabel22.Text = "Stato"
        '
        'lblLabelProvinciaUnitàOperativa
        '
        Me.lblLabelProvinciaUnitàOperativa.BackColor = System.Drawing.Color.Transparent
        Me.lblLabelProvinciaUnitàOperativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabelProvinciaUnitàOperativa.Location = New System.Drawing.Point(11, 24)
        Me.lblLabelProvinciaUnitàOperativa.Name = "lblLabelProvinciaUnitàOperativa"
        Me.lblLabelProvinciaUnitàOperativa.Size = New System.Drawing.Size(97, 14)
        Me.lblLabelProvinciaUnitàOperativa.TabIndex = 0
        Me.lblLabelProvinciaUnitàOperativa.Text = "Provincia/Comune"
        '
        'ProvinciaUnitàOperativa
        '
        Me.ProvinciaUnitàOperativa.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ProvinciaUnitàOperativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProvinciaUnitàOperativa.Location = New System.Drawing.Point(114, 19)
        Me.ProvinciaUnitàOperativa.Name = "ProvinciaUnitàOperativa"
        Me.ProvinciaUnitàOperativa.Size = New System.Drawing.Size(50, 21)
        Me.ProvinciaUnitàOperativa.TabIndex = 1
        '
        'ComuneUnitàOperativa
        '
        Me.ComuneUnitàOperativa.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.ComuneUnitàOperativa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComuneUnitàOperativa.Location = New System.Drawing.Point(170, 19)
        Me.ComuneUnitàOperativa.MaxLength = 60
        Me.ComuneUnitàOperativa.Name = "ComuneUnitàOperativa"
        Me.ComuneUnitàOperativa.Size = New System.Drawing.Size(340, 21)
        Me.ComuneUnitàOperativa.TabIndex = 2
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox9)
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox8)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(776, 369)
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.GroupBox12)
        Me.GroupBox9.Controls.Add(Me.BTNProgrammaFirmaDigitale)
        Me.GroupBox9.Controls.Add(Me.ProgrammaFirmaDigitale)
        Me.GroupBox9.Controls.Add(Me.UltraLabel25)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Black
        Me.GroupBox9.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(764, 134)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.AvvisiAvvioPgm)
        Me.GroupBox12.Controls.Add(Me.PeriodoSalvataggi)
        Me.GroupBox12.Controls.Add(Me.UltraLabel11)
        Me.GroupBox12.Controls.Add(Me.UltraLabel17)
        Me.GroupBox12.Controls.Add(Me.AvvisoScadenze)
        Me.GroupBox12.Controls.Add(Me.UltraLabel20)
        Me.GroupBox12.Controls.Add(Me.UltraLabel2)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 46)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(346, 84)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Avvisi"
        '
        'AvvisiAvvioPgm
        '
        Me.AvvisiAvvioPgm.AutoSize = True
        Me.AvvisiAvvioPgm.Location = New System.Drawing.Point(9, 18)
        Me.AvvisiAvvioPgm.Name = "AvvisiAvvioPgm"
        Me.AvvisiAvvioPgm.Size = New System.Drawing.Size(330, 17)
        Me.AvvisiAvvioPgm.TabIndex = 3
        Me.AvvisiAvvioPgm.Text = "Visualizza gli eventuali Avvisi all'avvio del programma"
        Me.AvvisiAvvioPgm.UseVisualStyleBackColor = True
        '
        'PeriodoSalvataggi
        '
        Me.PeriodoSalvataggi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PeriodoSalvataggi.Location = New System.Drawing.Point(129, 57)
        Me.PeriodoSalvataggi.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.PeriodoSalvataggi.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.PeriodoSalvataggi.MaskInput = "nnnnnnnnn"
        Me.PeriodoSalvataggi.MaxValue = 999
        Me.PeriodoSalvataggi.MinValue = 1
        Me.PeriodoSalvataggi.Name = "PeriodoSalvataggi"
        Me.PeriodoSalvataggi.Size = New System.Drawing.Size(51, 21)
        Me.PeriodoSalvataggi.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.PeriodoSalvataggi.TabIndex = 7
        '
        'UltraLabel11
        '
        Me.UltraLabel11.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel11.Location = New System.Drawing.Point(266, 39)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(73, 14)
        Me.UltraLabel11.TabIndex = 5
        Me.UltraLabel11.Text = "giorno/i prima"
        '
        'UltraLabel17
        '
        Me.UltraLabel17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel17.Location = New System.Drawing.Point(184, 61)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(41, 14)
        Me.UltraLabel17.TabIndex = 8
        Me.UltraLabel17.Text = "giorno/i"
        '
        'AvvisoScadenze
        '
        Me.AvvisoScadenze.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvvisoScadenze.Location = New System.Drawing.Point(212, 35)
        Me.AvvisoScadenze.MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.AvvisoScadenze.MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        Me.AvvisoScadenze.MaskInput = "nnnnnnnnn"
        Me.AvvisoScadenze.MaxValue = 999
        Me.AvvisoScadenze.MinValue = 1
        Me.AvvisoScadenze.Name = "AvvisoScadenze"
        Me.AvvisoScadenze.Size = New System.Drawing.Size(51, 21)
        Me.AvvisoScadenze.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.AvvisoScadenze.TabIndex = 4
        '
        'UltraLabel20
        '
        Me.UltraLabel20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel20.Location = New System.Drawing.Point(10, 60)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(116, 14)
        Me.UltraLabel20.TabIndex = 6
        Me.UltraLabel20.Text = "Avviso salvataggi ogni"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(10, 39)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(202, 13)
        Me.UltraLabel2.TabIndex = 3
        Me.UltraLabel2.Text = "Avviso scadenza nominativi/prestazioni"
        '
        'BTNProgrammaFirmaDigitale
        '
        Me.BTNProgrammaFirmaDigitale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNProgrammaFirmaDigitale.Location = New System.Drawing.Point(701, 22)
        Me.BTNProgrammaFirmaDigitale.Name = "BTNProgrammaFirmaDigitale"
        Me.BTNProgrammaFirmaDigitale.Size = New System.Drawing.Size(54, 22)
        Me.BTNProgrammaFirmaDigitale.TabIndex = 2
        Me.BTNProgrammaFirmaDigitale.Text = "Sfoglia"
        Me.BTNProgrammaFirmaDigitale.UseVisualStyleBackColor = True
        '
        'ProgrammaFirmaDigitale
        '
        Me.ProgrammaFirmaDigitale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgrammaFirmaDigitale.Location = New System.Drawing.Point(163, 22)
        Me.ProgrammaFirmaDigitale.MaxLength = 50
        Me.ProgrammaFirmaDigitale.Name = "ProgrammaFirmaDigitale"
        Me.ProgrammaFirmaDigitale.Size = New System.Drawing.Size(537, 21)
        Me.ProgrammaFirmaDigitale.TabIndex = 1
        '
        'UltraLabel25
        '
        Me.UltraLabel25.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel25.Location = New System.Drawing.Point(10, 26)
        Me.UltraLabel25.Name = "UltraLabel25"
        Me.UltraLabel25.Size = New System.Drawing.Size(148, 14)
        Me.UltraLabel25.TabIndex = 0
        Me.UltraLabel25.Text = "Programma di Firma Digitale"
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.UltraGrid2)
        Me.GroupBox8.Controls.Add(Me.Stili)
        Me.GroupBox8.Controls.Add(Me.UltraLabel27)
        Me.GroupBox8.Controls.Add(Me.UltraLabel26)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(6, 8)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(764, 140)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Stile delle griglie"
        '
        'UltraGrid2
        '
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Appearance24.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.UltraGrid2.DisplayLayout.Appearance = Appearance24
        Me.UltraGrid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.UltraGrid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.GroupByBox.Appearance = Appearance25
        Appearance22.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance22
        Me.UltraGrid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance20.BackColor2 = System.Drawing.SystemColors.Control
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance20.ForeColor = System.Drawing.SystemColors.GrayText
        Me.UltraGrid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance20
        Me.UltraGrid2.DisplayLayout.MaxColScrollRegions = 1
        Me.UltraGrid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraGrid2.DisplayLayout.Override.ActiveCellAppearance = Appearance23
        Appearance19.BackColor = System.Drawing.SystemColors.Highlight
        Appearance19.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.UltraGrid2.DisplayLayout.Override.ActiveRowAppearance = Appearance19
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.UltraGrid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.CardAreaAppearance = Appearance17
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.UltraGrid2.DisplayLayout.Override.CellAppearance = Appearance13
        Me.UltraGrid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.UltraGrid2.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.UltraGrid2.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance18.TextHAlign = Infragistics.Win.HAlign.Left
        Me.UltraGrid2.DisplayLayout.Override.HeaderAppearance = Appearance18
        Me.UltraGrid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.UltraGrid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance21.BackColor = System.Drawing.SystemColors.Window
        Appearance21.BorderColor = System.Drawing.Color.Silver
        Me.UltraGrid2.DisplayLayout.Override.RowAppearance = Appearance21
        Me.UltraGrid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BackColor = System.Drawing.SystemColors.ControlLight
        Me.UltraGrid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance26
        Me.UltraGrid2.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.None
        Me.UltraGrid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.UltraGrid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.UltraGrid2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.UltraGrid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraGrid2.Location = New System.Drawing.Point(462, 24)
        Me.UltraGrid2.Name = "UltraGrid2"
        Me.UltraGrid2.Size = New System.Drawing.Size(296, 108)
        Me.UltraGrid2.TabIndex = 2
        '
        'Stili
        '
        Me.Stili.DropDownStyle = Infragistics.Win.DropDownStyle.DropDownList
        Me.Stili.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stili.Location = New System.Drawing.Point(52, 24)
        Me.Stili.Name = "Stili"
        Me.Stili.Size = New System.Drawing.Size(398, 21)
        Me.Stili.TabIndex = 1
        '
        'UltraLabel27
        '
        Me.UltraLabel27.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel27.Location = New System.Drawing.Point(461, 9)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(56, 14)
        Me.UltraLabel27.TabIndex = 2
        Me.UltraLabel27.Text = "Anteprima"
        '
        'UltraLabel26
        '
        Me.UltraLabel26.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel26.Location = New System.Drawing.Point(10, 27)
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(38, 14)
        Me.UltraLabel26.TabIndex = 0
        Me.UltraLabel26.Text = "Layout"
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
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.TLTKey1, Me.ToolStripLabel1, Me.TLTKey2, Me.ToolStripLabel2, Me.TLTKey3, Me.ToolStripLabel4, Me.TLTKey4, Me.ToolStripLabel5, Me.TSBAttivazione, Me.ToolStripSeparator3, Me.TSBRinnovo})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 395)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 29)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(86, 26)
        Me.ToolStripLabel3.Text = "Numero di Serie:"
        '
        'TLTKey1
        '
        Me.TLTKey1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLTKey1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TLTKey1.MaxLength = 3
        Me.TLTKey1.Name = "TLTKey1"
        Me.TLTKey1.Size = New System.Drawing.Size(30, 29)
        Me.TLTKey1.TextBox.MinimumSize = New System.Drawing.Size(30, 0)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(11, 26)
        Me.ToolStripLabel1.Text = "-"
        '
        'TLTKey2
        '
        Me.TLTKey2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLTKey2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TLTKey2.MaxLength = 3
        Me.TLTKey2.Name = "TLTKey2"
        Me.TLTKey2.Size = New System.Drawing.Size(30, 29)
        Me.TLTKey2.TextBox.MinimumSize = New System.Drawing.Size(30, 0)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(11, 26)
        Me.ToolStripLabel2.Text = "-"
        '
        'TLTKey3
        '
        Me.TLTKey3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLTKey3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TLTKey3.MaxLength = 3
        Me.TLTKey3.Name = "TLTKey3"
        Me.TLTKey3.Size = New System.Drawing.Size(30, 29)
        Me.TLTKey3.TextBox.MinimumSize = New System.Drawing.Size(30, 0)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(11, 26)
        Me.ToolStripLabel4.Text = "-"
        '
        'TLTKey4
        '
        Me.TLTKey4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLTKey4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TLTKey4.MaxLength = 3
        Me.TLTKey4.Name = "TLTKey4"
        Me.TLTKey4.Size = New System.Drawing.Size(30, 29)
        Me.TLTKey4.TextBox.MinimumSize = New System.Drawing.Size(30, 0)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(22, 26)
        Me.ToolStripLabel5.Text = "     "
        '
        'TSBAttivazione
        '
        Me.TSBAttivazione.AutoToolTip = False
        Me.TSBAttivazione.Image = CType(resources.GetObject("TSBAttivazione.Image"), System.Drawing.Image)
        Me.TSBAttivazione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBAttivazione.Name = "TSBAttivazione"
        Me.TSBAttivazione.Size = New System.Drawing.Size(84, 26)
        Me.TSBAttivazione.Text = " Attivazione"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'TSBRinnovo
        '
        Me.TSBRinnovo.AutoToolTip = False
        Me.TSBRinnovo.Image = CType(resources.GetObject("TSBRinnovo.Image"), System.Drawing.Image)
        Me.TSBRinnovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRinnovo.Name = "TSBRinnovo"
        Me.TSBRinnovo.Size = New System.Drawing.Size(69, 26)
        Me.TSBRinnovo.Text = " Rinnovo"
        '
        'Panello
        '
        Me.Panello.BackColor = System.Drawing.Color.White
        Me.Panello.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panello.Location = New System.Drawing.Point(0, 0)
        Me.Panello.Name = "Panello"
        Me.Panello.Size = New System.Drawing.Size(780, 424)
        Me.Panello.TabIndex = 2
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(780, 395)
        Me.UltraTabControl1.TabIndex = 0
        Me.UltraTabControl1.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowFixed
        UltraTab7.TabPage = Me.UltraTabPageControl1
        UltraTab7.Text = "Dati segnalante"
        UltraTab8.TabPage = Me.UltraTabPageControl2
        UltraTab8.Text = "Altri dati"
        UltraTab9.TabPage = Me.UltraTabPageControl3
        UltraTab9.Text = "Personalizzazioni"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab7, UltraTab8, UltraTab9})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(776, 369)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Anadit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.UltraTabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panello)
        Me.Name = "Anadit"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Ditta (Segnalante)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        CType(Me.Ditta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.StatoSedeLegale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvinciaSedeLegale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneSedeLegale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndirizzoSedeLegale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GBPersonaFisica.ResumeLayout(False)
        Me.GBPersonaFisica.PerformLayout()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvinciaNascita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneNascita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataNascita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBsocietà.ResumeLayout(False)
        Me.GBsocietà.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.StatoResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvinciaResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndirizzoResidenzaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceFiscaleLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CognomeLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvinciaNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NomeLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatoNascitaLegaleRappresentante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.CodiceFiscaleSocietà, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitaIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceIdentificativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.EmailPrivacy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatoUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvinciaUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.Predefinita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Progressivo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndirizzoUnitàOperativaDipendenze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.StatoUnitàOperativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProvinciaUnitàOperativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneUnitàOperativa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.PeriodoSalvataggi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AvvisoScadenze, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgrammaFirmaDigitale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stili, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
