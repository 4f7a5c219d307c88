<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VisualizzaCF
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblCF As System.Windows.Forms.Label
    Friend WithEvents LblCognome As System.Windows.Forms.Label
    Friend WithEvents LblNome As System.Windows.Forms.Label
    Friend WithEvents LblComune As System.Windows.Forms.Label
    Friend WithEvents LblSesso As System.Windows.Forms.Label
    Friend WithEvents lbldata As System.Windows.Forms.Label
    Friend WithEvents BtnRiporta As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VisualizzaCF))
        Me.BtnRiporta = New System.Windows.Forms.Button()
        Me.LblCF = New System.Windows.Forms.Label()
        Me.LblCognome = New System.Windows.Forms.Label()
        Me.LblNome = New System.Windows.Forms.Label()
        Me.LblComune = New System.Windows.Forms.Label()
        Me.LblSesso = New System.Windows.Forms.Label()
        Me.lbldata = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'BtnRiporta
        '
        Me.BtnRiporta.BackColor = System.Drawing.Color.White
        Me.BtnRiporta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRiporta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRiporta.ForeColor = System.Drawing.Color.Green
        Me.BtnRiporta.Location = New System.Drawing.Point(9, 189)
        Me.BtnRiporta.Name = "BtnRiporta"
        Me.BtnRiporta.Size = New System.Drawing.Size(72, 24)
        Me.BtnRiporta.TabIndex = 0
        Me.BtnRiporta.Text = "Riporta"
        Me.BtnRiporta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnRiporta.UseVisualStyleBackColor = False
        '
        'LblCF
        '
        Me.LblCF.BackColor = System.Drawing.Color.White
        Me.LblCF.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCF.Location = New System.Drawing.Point(64, 97)
        Me.LblCF.Name = "LblCF"
        Me.LblCF.Size = New System.Drawing.Size(232, 23)
        Me.LblCF.TabIndex = 1
        '
        'LblCognome
        '
        Me.LblCognome.BackColor = System.Drawing.Color.White
        Me.LblCognome.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCognome.Location = New System.Drawing.Point(64, 122)
        Me.LblCognome.Name = "LblCognome"
        Me.LblCognome.Size = New System.Drawing.Size(192, 18)
        Me.LblCognome.TabIndex = 2
        '
        'LblNome
        '
        Me.LblNome.BackColor = System.Drawing.Color.White
        Me.LblNome.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNome.Location = New System.Drawing.Point(64, 142)
        Me.LblNome.Name = "LblNome"
        Me.LblNome.Size = New System.Drawing.Size(192, 18)
        Me.LblNome.TabIndex = 3
        '
        'LblComune
        '
        Me.LblComune.BackColor = System.Drawing.Color.White
        Me.LblComune.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblComune.Location = New System.Drawing.Point(64, 162)
        Me.LblComune.Name = "LblComune"
        Me.LblComune.Size = New System.Drawing.Size(192, 18)
        Me.LblComune.TabIndex = 4
        '
        'LblSesso
        '
        Me.LblSesso.BackColor = System.Drawing.Color.White
        Me.LblSesso.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSesso.Location = New System.Drawing.Point(304, 142)
        Me.LblSesso.Name = "LblSesso"
        Me.LblSesso.Size = New System.Drawing.Size(24, 18)
        Me.LblSesso.TabIndex = 5
        '
        'lbldata
        '
        Me.lbldata.BackColor = System.Drawing.Color.White
        Me.lbldata.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldata.Location = New System.Drawing.Point(216, 178)
        Me.lbldata.Name = "lbldata"
        Me.lbldata.Size = New System.Drawing.Size(88, 18)
        Me.lbldata.TabIndex = 6
        '
        'VisualizzaCF
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(340, 218)
        Me.Controls.Add(Me.lbldata)
        Me.Controls.Add(Me.LblSesso)
        Me.Controls.Add(Me.LblComune)
        Me.Controls.Add(Me.LblNome)
        Me.Controls.Add(Me.LblCognome)
        Me.Controls.Add(Me.LblCF)
        Me.Controls.Add(Me.BtnRiporta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VisualizzaCF"
        Me.ShowInTaskbar = False
        Me.Text = "Codice Fiscale"
        Me.ResumeLayout(False)

    End Sub
End Class
