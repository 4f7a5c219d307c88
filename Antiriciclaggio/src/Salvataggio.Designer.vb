<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Salvataggio
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Salvataggio))
        Dim appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblNo2 = New System.Windows.Forms.Label
        Me.ico2 = New System.Windows.Forms.PictureBox
        Me.lblNo1 = New System.Windows.Forms.Label
        Me.ico1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.grpEliminazioneSalvataggi = New System.Windows.Forms.GroupBox
        Me.lblOccupazione = New System.Windows.Forms.Label
        Me.lblTotale = New System.Windows.Forms.Label
        Me.lblLabel2 = New System.Windows.Forms.Label
        Me.lblLabel1 = New System.Windows.Forms.Label
        Me.lblLabel3 = New System.Windows.Forms.Label
        Me.btnEliminaSalvataggi = New System.Windows.Forms.Button
        Me.DataEliminazioneSalvataggi = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ico2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ico1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.grpEliminazioneSalvataggi.SuspendLayout()
        CType(Me.DataEliminazioneSalvataggi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.zip
        Me.PictureBox1.Location = New System.Drawing.Point(12, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(244, 157)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblNo2)
        Me.GroupBox1.Controls.Add(Me.ico2)
        Me.GroupBox1.Controls.Add(Me.lblNo1)
        Me.GroupBox1.Controls.Add(Me.ico1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(599, 117)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Verifiche"
        '
        'LblNo2
        '
        Me.LblNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNo2.Location = New System.Drawing.Point(303, 65)
        Me.LblNo2.Name = "LblNo2"
        Me.LblNo2.Size = New System.Drawing.Size(290, 48)
        Me.LblNo2.TabIndex = 3
        Me.LblNo2.Text = "Prima di effettuare il salvataggio occorre far chiudere il programma a tutti gli a" & _
            "ltri utenti che lo stanno utilizzando" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LblNo2.Visible = False
        '
        'ico2
        '
        Me.ico2.Location = New System.Drawing.Point(250, 69)
        Me.ico2.Name = "ico2"
        Me.ico2.Size = New System.Drawing.Size(32, 32)
        Me.ico2.TabIndex = 4
        Me.ico2.TabStop = False
        '
        'lblNo1
        '
        Me.lblNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo1.Location = New System.Drawing.Point(303, 22)
        Me.lblNo1.Name = "lblNo1"
        Me.lblNo1.Size = New System.Drawing.Size(290, 34)
        Me.lblNo1.TabIndex = 1
        Me.lblNo1.Text = "Prima di effettuare il salvataggio occorre chiudere tutte le finestre aperte del " & _
            "programma."
        Me.lblNo1.Visible = False
        '
        'ico1
        '
        Me.ico1.Location = New System.Drawing.Point(250, 22)
        Me.ico1.Name = "ico1"
        Me.ico1.Size = New System.Drawing.Size(32, 32)
        Me.ico1.TabIndex = 2
        Me.ico1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "- Nessun altro utente utilizza il registro"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "- Tutte le finestre del programma sono chiuse"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "error.png")
        Me.ImageList1.Images.SetKeyName(1, "button_ok.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 311)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(642, 29)
        Me.ToolStrip1.TabIndex = 2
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
        Me.TSBRegistra.Enabled = False
        Me.TSBRegistra.Image = CType(resources.GetObject("TSBRegistra.Image"), System.Drawing.Image)
        Me.TSBRegistra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBRegistra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRegistra.Name = "TSBRegistra"
        Me.TSBRegistra.Size = New System.Drawing.Size(119, 26)
        Me.TSBRegistra.Text = "Avvia il salvataggio"
        '
        'grpEliminazioneSalvataggi
        '
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.lblOccupazione)
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.lblTotale)
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.lblLabel2)
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.lblLabel1)
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.lblLabel3)
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.btnEliminaSalvataggi)
        Me.grpEliminazioneSalvataggi.Controls.Add(Me.DataEliminazioneSalvataggi)
        Me.grpEliminazioneSalvataggi.Location = New System.Drawing.Point(266, 12)
        Me.grpEliminazioneSalvataggi.Name = "grpEliminazioneSalvataggi"
        Me.grpEliminazioneSalvataggi.Size = New System.Drawing.Size(344, 153)
        Me.grpEliminazioneSalvataggi.TabIndex = 0
        Me.grpEliminazioneSalvataggi.TabStop = False
        Me.grpEliminazioneSalvataggi.Text = "Utility di pulizia salvataggi"
        '
        'lblOccupazione
        '
        Me.lblOccupazione.AutoSize = True
        Me.lblOccupazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOccupazione.Location = New System.Drawing.Point(143, 53)
        Me.lblOccupazione.Name = "lblOccupazione"
        Me.lblOccupazione.Size = New System.Drawing.Size(16, 16)
        Me.lblOccupazione.TabIndex = 6
        Me.lblOccupazione.Text = "#"
        '
        'lblTotale
        '
        Me.lblTotale.AutoSize = True
        Me.lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.Location = New System.Drawing.Point(143, 26)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(16, 16)
        Me.lblTotale.TabIndex = 5
        Me.lblTotale.Text = "#"
        '
        'lblLabel2
        '
        Me.lblLabel2.AutoSize = True
        Me.lblLabel2.Location = New System.Drawing.Point(33, 53)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(104, 13)
        Me.lblLabel2.TabIndex = 4
        Me.lblLabel2.Text = "Occupazione disco :"
        '
        'lblLabel1
        '
        Me.lblLabel1.AutoSize = True
        Me.lblLabel1.Location = New System.Drawing.Point(33, 26)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(94, 13)
        Me.lblLabel1.TabIndex = 3
        Me.lblLabel1.Text = "Totale salvataggi :"
        '
        'lblLabel3
        '
        Me.lblLabel3.AutoSize = True
        Me.lblLabel3.Location = New System.Drawing.Point(35, 101)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(122, 13)
        Me.lblLabel3.TabIndex = 0
        Me.lblLabel3.Text = "Elimina salvataggi fino al"
        '
        'btnEliminaSalvataggi
        '
        Me.btnEliminaSalvataggi.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnEliminaSalvataggi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnEliminaSalvataggi.Image = CType(resources.GetObject("btnEliminaSalvataggi.Image"), System.Drawing.Image)
        Me.btnEliminaSalvataggi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEliminaSalvataggi.Location = New System.Drawing.Point(219, 124)
        Me.btnEliminaSalvataggi.Name = "btnEliminaSalvataggi"
        Me.btnEliminaSalvataggi.Size = New System.Drawing.Size(119, 22)
        Me.btnEliminaSalvataggi.TabIndex = 2
        Me.btnEliminaSalvataggi.Text = "Elimina salvataggi"
        Me.btnEliminaSalvataggi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEliminaSalvataggi.UseVisualStyleBackColor = True
        '
        'DataEliminazioneSalvataggi
        '
        appearance2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.DataEliminazioneSalvataggi.Appearance = appearance2
        Me.DataEliminazioneSalvataggi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataEliminazioneSalvataggi.Location = New System.Drawing.Point(163, 97)
        Me.DataEliminazioneSalvataggi.Name = "DataEliminazioneSalvataggi"
        Me.DataEliminazioneSalvataggi.Size = New System.Drawing.Size(90, 21)
        Me.DataEliminazioneSalvataggi.TabIndex = 1
        '
        'Salvataggio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(642, 340)
        Me.Controls.Add(Me.grpEliminazioneSalvataggi)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Salvataggio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Salvataggio"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ico2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ico1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grpEliminazioneSalvataggi.ResumeLayout(False)
        Me.grpEliminazioneSalvataggi.PerformLayout()
        CType(Me.DataEliminazioneSalvataggi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblNo1 As System.Windows.Forms.Label
    Friend WithEvents ico1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblNo2 As System.Windows.Forms.Label
    Friend WithEvents ico2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBRegistra As System.Windows.Forms.ToolStripButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents grpEliminazioneSalvataggi As System.Windows.Forms.GroupBox
    Friend WithEvents DataEliminazioneSalvataggi As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents lblLabel3 As System.Windows.Forms.Label
    Friend WithEvents btnEliminaSalvataggi As System.Windows.Forms.Button
    Friend WithEvents lblOccupazione As System.Windows.Forms.Label
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents lblLabel2 As System.Windows.Forms.Label
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
End Class
