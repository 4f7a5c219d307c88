<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Utente
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        Chiusa = True
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Utente))
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton()
        Me.Panello = New System.Windows.Forms.Panel()
        Me.GBPrincipale = New System.Windows.Forms.GroupBox()
        Me.Amministratore = New System.Windows.Forms.CheckBox()
        Me.lblLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.Annotazioni = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.ConfermaPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.ProfessionistaCollaboratore = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.Password = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.Nome = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStrip1.SuspendLayout()
        Me.Panello.SuspendLayout()
        Me.GBPrincipale.SuspendLayout()
        CType(Me.Annotazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfermaPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfessionistaCollaboratore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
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
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 219)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 29)
        Me.ToolStrip1.TabIndex = 1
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
        Me.Panello.BackColor = System.Drawing.Color.White
        Me.Panello.Controls.Add(Me.GBPrincipale)
        Me.Panello.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panello.Location = New System.Drawing.Point(0, 0)
        Me.Panello.Name = "Panello"
        Me.Panello.Size = New System.Drawing.Size(780, 248)
        Me.Panello.TabIndex = 0
        '
        'GBPrincipale
        '
        Me.GBPrincipale.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.GBPrincipale.BackColor = System.Drawing.Color.Transparent
        Me.GBPrincipale.Controls.Add(Me.Amministratore)
        Me.GBPrincipale.Controls.Add(Me.lblLabel5)
        Me.GBPrincipale.Controls.Add(Me.Annotazioni)
        Me.GBPrincipale.Controls.Add(Me.ConfermaPassword)
        Me.GBPrincipale.Controls.Add(Me.lblLabel4)
        Me.GBPrincipale.Controls.Add(Me.ProfessionistaCollaboratore)
        Me.GBPrincipale.Controls.Add(Me.Password)
        Me.GBPrincipale.Controls.Add(Me.lblLabel3)
        Me.GBPrincipale.Controls.Add(Me.Nome)
        Me.GBPrincipale.Controls.Add(Me.lblLabel1)
        Me.GBPrincipale.Controls.Add(Me.lblLabel2)
        Me.GBPrincipale.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBPrincipale.ForeColor = System.Drawing.Color.Black
        Me.GBPrincipale.Location = New System.Drawing.Point(8, 3)
        Me.GBPrincipale.Name = "GBPrincipale"
        Me.GBPrincipale.Size = New System.Drawing.Size(764, 208)
        Me.GBPrincipale.TabIndex = 0
        Me.GBPrincipale.TabStop = False
        '
        'Amministratore
        '
        Me.Amministratore.AutoSize = True
        Me.Amministratore.Location = New System.Drawing.Point(326, 76)
        Me.Amministratore.Name = "Amministratore"
        Me.Amministratore.Size = New System.Drawing.Size(121, 18)
        Me.Amministratore.TabIndex = 9
        Me.Amministratore.Text = "Amministratore"
        Me.Amministratore.UseVisualStyleBackColor = True
        '
        'lblLabel5
        '
        Me.lblLabel5.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel5.Location = New System.Drawing.Point(10, 82)
        Me.lblLabel5.Name = "lblLabel5"
        Me.lblLabel5.Size = New System.Drawing.Size(64, 14)
        Me.lblLabel5.TabIndex = 8
        Me.lblLabel5.Text = "Annotazioni"
        '
        'Annotazioni
        '
        Me.Annotazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annotazioni.Location = New System.Drawing.Point(10, 100)
        Me.Annotazioni.MaxLength = 0
        Me.Annotazioni.Multiline = True
        Me.Annotazioni.Name = "Annotazioni"
        Me.Annotazioni.Size = New System.Drawing.Size(746, 96)
        Me.Annotazioni.TabIndex = 10
        '
        'ConfermaPassword
        '
        Me.ConfermaPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfermaPassword.Location = New System.Drawing.Point(466, 51)
        Me.ConfermaPassword.MaxLength = 0
        Me.ConfermaPassword.Name = "ConfermaPassword"
        Me.ConfermaPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ConfermaPassword.Size = New System.Drawing.Size(239, 21)
        Me.ConfermaPassword.TabIndex = 7
        '
        'lblLabel4
        '
        Me.lblLabel4.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(324, 55)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(107, 14)
        Me.lblLabel4.TabIndex = 6
        Me.lblLabel4.Text = "Conferma Password"
        '
        'ProfessionistaCollaboratore
        '
        Me.ProfessionistaCollaboratore.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.ProfessionistaCollaboratore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfessionistaCollaboratore.Location = New System.Drawing.Point(466, 22)
        Me.ProfessionistaCollaboratore.Name = "ProfessionistaCollaboratore"
        Me.ProfessionistaCollaboratore.Size = New System.Drawing.Size(289, 21)
        Me.ProfessionistaCollaboratore.TabIndex = 3
        '
        'Password
        '
        Me.Password.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Password.Location = New System.Drawing.Point(79, 51)
        Me.Password.MaxLength = 0
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(239, 21)
        Me.Password.TabIndex = 5
        '
        'lblLabel3
        '
        Me.lblLabel3.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel3.Location = New System.Drawing.Point(10, 55)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(54, 14)
        Me.lblLabel3.TabIndex = 4
        Me.lblLabel3.Text = "Password"
        '
        'Nome
        '
        Me.Nome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(79, 22)
        Me.Nome.MaxLength = 50
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(239, 21)
        Me.Nome.TabIndex = 1
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(9, 26)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(69, 14)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "Nome utente"
        '
        'lblLabel2
        '
        Me.lblLabel2.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(324, 26)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(147, 14)
        Me.lblLabel2.TabIndex = 2
        Me.lblLabel2.Text = "Professionista\Collaboratore"
        '
        'Utente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 248)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panello)
        Me.Name = "Utente"
        Me.ShowInTaskbar = False
        Me.Text = "Utente"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panello.ResumeLayout(False)
        Me.GBPrincipale.ResumeLayout(False)
        Me.GBPrincipale.PerformLayout()
        CType(Me.Annotazioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfermaPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfessionistaCollaboratore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents TSBRegistra As System.Windows.Forms.ToolStripButton
	Friend WithEvents Panello As System.Windows.Forms.Panel
	Friend WithEvents GBPrincipale As System.Windows.Forms.GroupBox
	Friend WithEvents lblLabel2 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents ProfessionistaCollaboratore As Infragistics.Win.UltraWinEditors.UltraComboEditor
	Friend WithEvents Password As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblLabel3 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents Nome As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents lblLabel5 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents Annotazioni As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ConfermaPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents lblLabel4 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents Amministratore As System.Windows.Forms.CheckBox
	Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
