<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RipristinoEsegui
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RipristinoEsegui))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblNo4 = New System.Windows.Forms.Label()
        Me.ico4 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblNo3 = New System.Windows.Forms.Label()
        Me.Ico3 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblNo2 = New System.Windows.Forms.Label()
        Me.ico2 = New System.Windows.Forms.PictureBox()
        Me.lblNo1 = New System.Windows.Forms.Label()
        Me.ico1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBRegistra = New System.Windows.Forms.ToolStripButton()
        Me.lblFileZip = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnContenuto = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ico4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ico3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ico2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ico1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblNo4)
        Me.GroupBox1.Controls.Add(Me.ico4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.LblNo3)
        Me.GroupBox1.Controls.Add(Me.Ico3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LblNo2)
        Me.GroupBox1.Controls.Add(Me.ico2)
        Me.GroupBox1.Controls.Add(Me.lblNo1)
        Me.GroupBox1.Controls.Add(Me.ico1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 167)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(756, 225)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Verifiche"
        '
        'LblNo4
        '
        Me.LblNo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNo4.Location = New System.Drawing.Point(303, 145)
        Me.LblNo4.Name = "LblNo4"
        Me.LblNo4.Size = New System.Drawing.Size(447, 36)
        Me.LblNo4.TabIndex = 11
        Me.LblNo4.Text = "Il file di salvataggio non è corretto : non contiene il database Antiriciclaggio. " & _
            "Impossibile proseguire nel ripristino"
        Me.LblNo4.Visible = False
        '
        'ico4
        '
        Me.ico4.Location = New System.Drawing.Point(250, 145)
        Me.ico4.Name = "ico4"
        Me.ico4.Size = New System.Drawing.Size(32, 32)
        Me.ico4.TabIndex = 10
        Me.ico4.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(185, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "- Contiene un database Antiriciclaggio"
        '
        'LblNo3
        '
        Me.LblNo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNo3.Location = New System.Drawing.Point(303, 105)
        Me.LblNo3.Name = "LblNo3"
        Me.LblNo3.Size = New System.Drawing.Size(447, 36)
        Me.LblNo3.TabIndex = 8
        Me.LblNo3.Text = "Il file non fa parte dei salvataggi registrati nel registro. Se si è sicuri della " & _
            "correttezza del file di salvataggio è possibile proseguire."
        Me.LblNo3.Visible = False
        '
        'Ico3
        '
        Me.Ico3.Location = New System.Drawing.Point(250, 105)
        Me.Ico3.Name = "Ico3"
        Me.Ico3.Size = New System.Drawing.Size(32, 32)
        Me.Ico3.TabIndex = 7
        Me.Ico3.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "- Il file di ripristino è conosciuto"
        '
        'LblNo2
        '
        Me.LblNo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNo2.Location = New System.Drawing.Point(303, 63)
        Me.LblNo2.Name = "LblNo2"
        Me.LblNo2.Size = New System.Drawing.Size(447, 36)
        Me.LblNo2.TabIndex = 5
        Me.LblNo2.Text = "Prima di effettuare il ripristino occorre far chiudere il programma a tutti gli al" & _
            "tri utenti che lo stanno utilizzando" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LblNo2.Visible = False
        '
        'ico2
        '
        Me.ico2.Location = New System.Drawing.Point(250, 63)
        Me.ico2.Name = "ico2"
        Me.ico2.Size = New System.Drawing.Size(32, 32)
        Me.ico2.TabIndex = 4
        Me.ico2.TabStop = False
        '
        'lblNo1
        '
        Me.lblNo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo1.Location = New System.Drawing.Point(303, 18)
        Me.lblNo1.Name = "lblNo1"
        Me.lblNo1.Size = New System.Drawing.Size(447, 32)
        Me.lblNo1.TabIndex = 3
        Me.lblNo1.Text = "Prima di effettuare il ripristino occorre chiudere tutte le finestre aperte del p" & _
            "rogramma."
        Me.lblNo1.Visible = False
        '
        'ico1
        '
        Me.ico1.Location = New System.Drawing.Point(250, 18)
        Me.ico1.Name = "ico1"
        Me.ico1.Size = New System.Drawing.Size(32, 32)
        Me.ico1.TabIndex = 2
        Me.ico1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "- Nessun altro utente utilizza il registro"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "- Tutte le finestre del programma sono chiuse"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(244, 157)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "error.png")
        Me.ImageList1.Images.SetKeyName(1, "button_ok.png")
        Me.ImageList1.Images.SetKeyName(2, "important.png")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBRegistra})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 395)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 29)
        Me.ToolStrip1.TabIndex = 6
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
        Me.TSBRegistra.Size = New System.Drawing.Size(105, 26)
        Me.TSBRegistra.Text = "Avvia il ripristino"
        '
        'lblFileZip
        '
        Me.lblFileZip.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileZip.Location = New System.Drawing.Point(318, 32)
        Me.lblFileZip.Name = "lblFileZip"
        Me.lblFileZip.Size = New System.Drawing.Size(444, 129)
        Me.lblFileZip.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(446, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "File di salvataggio"
        '
        'BtnContenuto
        '
        Me.BtnContenuto.Location = New System.Drawing.Point(559, 5)
        Me.BtnContenuto.Name = "BtnContenuto"
        Me.BtnContenuto.Size = New System.Drawing.Size(119, 23)
        Me.BtnContenuto.TabIndex = 9
        Me.BtnContenuto.Text = "Visualizza Contenuto"
        Me.BtnContenuto.UseVisualStyleBackColor = True
        '
        'RipristinoEsegui
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 424)
        Me.Controls.Add(Me.BtnContenuto)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblFileZip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "RipristinoEsegui"
        Me.Text = "Ripristino Salvataggi"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ico4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ico3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ico2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ico1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblNo2 As System.Windows.Forms.Label
    Friend WithEvents ico2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblNo1 As System.Windows.Forms.Label
    Friend WithEvents ico1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBRegistra As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblNo4 As System.Windows.Forms.Label
    Friend WithEvents ico4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LblNo3 As System.Windows.Forms.Label
    Friend WithEvents Ico3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblFileZip As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BtnContenuto As System.Windows.Forms.Button
End Class
