<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AvvisoScadenza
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AvvisoScadenza))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkRinnovo = New System.Windows.Forms.LinkLabel()
        Me.Avviso = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Chiudi = New System.Windows.Forms.PictureBox()
        Me.PictureBoxAvviso = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Chiudi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxAvviso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lnkRinnovo)
        Me.Panel1.Controls.Add(Me.Avviso)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(490, 139)
        Me.Panel1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(300, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(182, 18)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "(connessione internet richiesta)"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(488, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "oppure contatta la Fornitore Software S.p.A. al numero 000/0000000 Fax 000/000000" & _
            "1"
        '
        'lnkRinnovo
        '
        Me.lnkRinnovo.ActiveLinkColor = System.Drawing.Color.Red
        Me.lnkRinnovo.AutoSize = True
        Me.lnkRinnovo.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRinnovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkRinnovo.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkRinnovo.LinkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnkRinnovo.Location = New System.Drawing.Point(203, 79)
        Me.lnkRinnovo.Name = "lnkRinnovo"
        Me.lnkRinnovo.Size = New System.Drawing.Size(100, 18)
        Me.lnkRinnovo.TabIndex = 10
        Me.lnkRinnovo.TabStop = True
        Me.lnkRinnovo.Text = "clicca QUI..."
        Me.lnkRinnovo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkRinnovo.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'Avviso
        '
        Me.Avviso.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Avviso.ForeColor = System.Drawing.Color.Black
        Me.Avviso.Location = New System.Drawing.Point(2, 43)
        Me.Avviso.Name = "Avviso"
        Me.Avviso.Size = New System.Drawing.Size(480, 60)
        Me.Avviso.TabIndex = 8
        Me.Avviso.Text = "Attenzione !!! TESTO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Per maggiori informazioni"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Chiudi)
        Me.Panel2.Controls.Add(Me.PictureBoxAvviso)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(488, 29)
        Me.Panel2.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(32, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 19)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Avviso da Fornitore Software..."
        '
        'Chiudi
        '
        Me.Chiudi.Image = CType(resources.GetObject("Chiudi.Image"), System.Drawing.Image)
        Me.Chiudi.Location = New System.Drawing.Point(470, 2)
        Me.Chiudi.Name = "Chiudi"
        Me.Chiudi.Size = New System.Drawing.Size(16, 16)
        Me.Chiudi.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Chiudi.TabIndex = 4
        Me.Chiudi.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Chiudi, "Chiudi")
        '
        'PictureBoxAvviso
        '
        Me.PictureBoxAvviso.Image = CType(resources.GetObject("PictureBoxAvviso.Image"), System.Drawing.Image)
        Me.PictureBoxAvviso.Location = New System.Drawing.Point(6, 4)
        Me.PictureBoxAvviso.Name = "PictureBoxAvviso"
        Me.PictureBoxAvviso.Size = New System.Drawing.Size(22, 22)
        Me.PictureBoxAvviso.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxAvviso.TabIndex = 5
        Me.PictureBoxAvviso.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 800
        '
        'AvvisoScadenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 139)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AvvisoScadenza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AvvisoScadenza"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.Chiudi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxAvviso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Chiudi As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxAvviso As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Avviso As System.Windows.Forms.Label
    Friend WithEvents lnkRinnovo As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
