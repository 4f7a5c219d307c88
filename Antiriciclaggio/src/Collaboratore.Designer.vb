<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Collaboratore
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        Me.Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Collaboratore))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GBPrincipale = New System.Windows.Forms.GroupBox
        Me.AbilitatoIdentificazione = New System.Windows.Forms.CheckBox
        Me.IscrizioneAlbo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.Mansione = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.Cognome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.Nome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Note = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.EMAIL = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.Fax = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.Cellulare = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.Telefono2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.Telefono1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Indirizzo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Allegati1 = New Antiriciclaggio.Allegati
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton
        Me.Panello = New System.Windows.Forms.Panel
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.UltraTabPageControl1.SuspendLayout()
        Me.GBPrincipale.SuspendLayout()
        CType(Me.IscrizioneAlbo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mansione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Note, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EMAIL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cellulare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefono2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Telefono1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Indirizzo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panello.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.GBPrincipale)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(776, 398)
        '
        'GBPrincipale
        '
        Me.GBPrincipale.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBPrincipale.BackColor = System.Drawing.Color.Transparent
        Me.GBPrincipale.Controls.Add(Me.AbilitatoIdentificazione)
        Me.GBPrincipale.Controls.Add(Me.IscrizioneAlbo)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel8)
        Me.GBPrincipale.Controls.Add(Me.Mansione)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel9)
        Me.GBPrincipale.Controls.Add(Me.Cognome)
        Me.GBPrincipale.Controls.Add(Me.lblLabel2)
        Me.GBPrincipale.Controls.Add(Me.Nome)
        Me.GBPrincipale.Controls.Add(Me.lblLabel1)
        Me.GBPrincipale.Controls.Add(Me.Note)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel5)
        Me.GBPrincipale.Controls.Add(Me.EMAIL)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel4)
        Me.GBPrincipale.Controls.Add(Me.Fax)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel3)
        Me.GBPrincipale.Controls.Add(Me.Cellulare)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel2)
        Me.GBPrincipale.Controls.Add(Me.Telefono2)
        Me.GBPrincipale.Controls.Add(Me.Telefono1)
        Me.GBPrincipale.Controls.Add(Me.UltraLabel1)
        Me.GBPrincipale.Controls.Add(Me.Indirizzo)
        Me.GBPrincipale.Controls.Add(Me.lblLabel6)
        Me.GBPrincipale.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPrincipale.ForeColor = System.Drawing.Color.Black
        Me.GBPrincipale.Location = New System.Drawing.Point(6, 6)
        Me.GBPrincipale.Name = "GBPrincipale"
        Me.GBPrincipale.Size = New System.Drawing.Size(764, 363)
        Me.GBPrincipale.TabIndex = 0
        Me.GBPrincipale.TabStop = False
        '
        'AbilitatoIdentificazione
        '
        Me.AbilitatoIdentificazione.AutoSize = True
        Me.AbilitatoIdentificazione.Location = New System.Drawing.Point(85, 167)
        Me.AbilitatoIdentificazione.Name = "AbilitatoIdentificazione"
        Me.AbilitatoIdentificazione.Size = New System.Drawing.Size(195, 18)
        Me.AbilitatoIdentificazione.TabIndex = 17
        Me.AbilitatoIdentificazione.Text = "Abilitato alla identificazione"
        Me.AbilitatoIdentificazione.UseVisualStyleBackColor = True
        '
        'IscrizioneAlbo
        '
        Me.IscrizioneAlbo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IscrizioneAlbo.Location = New System.Drawing.Point(85, 78)
        Me.IscrizioneAlbo.MaxLength = 20
        Me.IscrizioneAlbo.Name = "IscrizioneAlbo"
        Me.IscrizioneAlbo.Size = New System.Drawing.Size(669, 22)
        Me.IscrizioneAlbo.TabIndex = 7
        '
        'UltraLabel8
        '
        Me.UltraLabel8.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel8.Location = New System.Drawing.Point(6, 83)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(78, 14)
        Me.UltraLabel8.TabIndex = 6
        Me.UltraLabel8.Text = "Iscrizione Albo"
        '
        'Mansione
        '
        Me.Mansione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mansione.Location = New System.Drawing.Point(396, 164)
        Me.Mansione.MaxLength = 50
        Me.Mansione.Name = "Mansione"
        Me.Mansione.Size = New System.Drawing.Size(359, 21)
        Me.Mansione.TabIndex = 19
        '
        'UltraLabel9
        '
        Me.UltraLabel9.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel9.Location = New System.Drawing.Point(341, 168)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel9.TabIndex = 18
        Me.UltraLabel9.Text = "Mansione"
        '
        'Cognome
        '
        Me.Cognome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cognome.Location = New System.Drawing.Point(450, 22)
        Me.Cognome.MaxLength = 35
        Me.Cognome.Name = "Cognome"
        Me.Cognome.Size = New System.Drawing.Size(305, 21)
        Me.Cognome.TabIndex = 3
        '
        'lblLabel2
        '
        Me.lblLabel2.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(396, 26)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(53, 14)
        Me.lblLabel2.TabIndex = 2
        Me.lblLabel2.Text = "Cognome"
        '
        'Nome
        '
        Me.Nome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(85, 22)
        Me.Nome.MaxLength = 35
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(305, 21)
        Me.Nome.TabIndex = 1
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(6, 26)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(34, 14)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "Nome"
        '
        'Note
        '
        Me.Note.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Note.Location = New System.Drawing.Point(85, 190)
        Me.Note.MaxLength = 0
        Me.Note.Multiline = True
        Me.Note.Name = "Note"
        Me.Note.Size = New System.Drawing.Size(670, 166)
        Me.Note.TabIndex = 21
        '
        'UltraLabel5
        '
        Me.UltraLabel5.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(5, 193)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(64, 14)
        Me.UltraLabel5.TabIndex = 20
        Me.UltraLabel5.Text = "Annotazioni"
        '
        'EMAIL
        '
        Me.EMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMAIL.Location = New System.Drawing.Point(315, 135)
        Me.EMAIL.MaxLength = 50
        Me.EMAIL.Name = "EMAIL"
        Me.EMAIL.Size = New System.Drawing.Size(440, 21)
        Me.EMAIL.TabIndex = 16
        '
        'UltraLabel4
        '
        Me.UltraLabel4.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel4.Location = New System.Drawing.Point(281, 139)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(33, 14)
        Me.UltraLabel4.TabIndex = 15
        Me.UltraLabel4.Text = "Email"
        '
        'Fax
        '
        Me.Fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fax.Location = New System.Drawing.Point(85, 135)
        Me.Fax.MaxLength = 20
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(191, 21)
        Me.Fax.TabIndex = 14
        '
        'UltraLabel3
        '
        Me.UltraLabel3.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(6, 139)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(23, 14)
        Me.UltraLabel3.TabIndex = 13
        Me.UltraLabel3.Text = "Fax"
        '
        'Cellulare
        '
        Me.Cellulare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cellulare.Location = New System.Drawing.Point(564, 107)
        Me.Cellulare.MaxLength = 20
        Me.Cellulare.Name = "Cellulare"
        Me.Cellulare.Size = New System.Drawing.Size(191, 21)
        Me.Cellulare.TabIndex = 12
        '
        'UltraLabel2
        '
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(512, 111)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel2.TabIndex = 11
        Me.UltraLabel2.Text = "Cellulare"
        '
        'Telefono2
        '
        Me.Telefono2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Telefono2.Location = New System.Drawing.Point(315, 107)
        Me.Telefono2.MaxLength = 20
        Me.Telefono2.Name = "Telefono2"
        Me.Telefono2.Size = New System.Drawing.Size(191, 21)
        Me.Telefono2.TabIndex = 10
        '
        'Telefono1
        '
        Me.Telefono1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Telefono1.Location = New System.Drawing.Point(85, 107)
        Me.Telefono1.MaxLength = 20
        Me.Telefono1.Name = "Telefono1"
        Me.Telefono1.Size = New System.Drawing.Size(191, 21)
        Me.Telefono1.TabIndex = 9
        '
        'UltraLabel1
        '
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(6, 111)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(45, 14)
        Me.UltraLabel1.TabIndex = 8
        Me.UltraLabel1.Text = "Telefoni"
        '
        'Indirizzo
        '
        Me.Indirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(85, 50)
        Me.Indirizzo.MaxLength = 255
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(669, 21)
        Me.Indirizzo.TabIndex = 5
        '
        'lblLabel6
        '
        Me.lblLabel6.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel6.Location = New System.Drawing.Point(5, 55)
        Me.lblLabel6.Name = "lblLabel6"
        Me.lblLabel6.Size = New System.Drawing.Size(46, 14)
        Me.lblLabel6.TabIndex = 4
        Me.lblLabel6.Text = "Indirizzo"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.Allegati1)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(776, 398)
        '
        'Allegati1
        '
        Me.Allegati1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Allegati1.BackColor = System.Drawing.Color.White
        Me.Allegati1.Location = New System.Drawing.Point(0, 0)
        Me.Allegati1.Name = "Allegati1"
        Me.Allegati1.Size = New System.Drawing.Size(776, 369)
        Me.Allegati1.TabIndex = 0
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
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 395)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 29)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'Panello
        '
        Me.Panello.Controls.Add(Me.UltraTabControl1)
        Me.Panello.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panello.Location = New System.Drawing.Point(0, 0)
        Me.Panello.Name = "Panello"
        Me.Panello.Size = New System.Drawing.Size(780, 424)
        Me.Panello.TabIndex = 6
        '
        'UltraTabControl1
        '
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl1)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl3)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.UltraTabControl1.Size = New System.Drawing.Size(780, 424)
        Me.UltraTabControl1.TabIndex = 0
        Me.UltraTabControl1.TabLayoutStyle = CType(1, Infragistics.Win.UltraWinTabs.TabLayoutStyle)
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Dettaglio"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Allegati"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab3})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(776, 398)
        '
        'Collaboratore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panello)
        Me.Name = "Collaboratore"
        Me.Text = "Collaboratore/Professionista"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.GBPrincipale.ResumeLayout(False)
        Me.GBPrincipale.PerformLayout()
        CType(Me.IscrizioneAlbo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mansione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Note, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EMAIL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cellulare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Telefono2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Telefono1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Indirizzo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panello.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBRegistra As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panello As System.Windows.Forms.Panel
    Friend WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GBPrincipale As System.Windows.Forms.GroupBox
    Friend WithEvents Cognome As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Nome As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Note As Infragistics.Win.UltraWinEditors.UltraTextEditor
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
    Friend WithEvents Indirizzo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Mansione As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents IscrizioneAlbo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents AbilitatoIdentificazione As System.Windows.Forms.CheckBox
    Friend WithEvents Allegati1 As Allegati
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
