<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Errore
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Errore))
        Me.Messaggio = New System.Windows.Forms.TextBox
        Me.btnTermina = New System.Windows.Forms.Button
        Me.Stack = New System.Windows.Forms.TextBox
        Me.lblErrore = New System.Windows.Forms.Label
        Me.lblStackChiamate = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnStampa = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.MyPrintDialog = New System.Windows.Forms.PrintDialog
        Me.MyPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.lblRagionesociale = New System.Windows.Forms.Label
        Me.lblIndirizzo = New System.Windows.Forms.Label
        Me.lblNumerodiserie = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblRagionesociale1 = New System.Windows.Forms.Label
        Me.lblIndirizzo1 = New System.Windows.Forms.Label
        Me.lblNumerodiserie1 = New System.Windows.Forms.Label
        Me.lblVersione = New System.Windows.Forms.Label
        Me.lblVersione1 = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.lblData1 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Messaggio
        '
        Me.Messaggio.BackColor = System.Drawing.Color.White
        Me.Messaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Messaggio.Location = New System.Drawing.Point(4, 108)
        Me.Messaggio.Multiline = True
        Me.Messaggio.Name = "Messaggio"
        Me.Messaggio.ReadOnly = True
        Me.Messaggio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Messaggio.Size = New System.Drawing.Size(600, 96)
        Me.Messaggio.TabIndex = 3
        Me.Messaggio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnTermina
        '
        Me.btnTermina.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTermina.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTermina.Image = CType(resources.GetObject("btnTermina.Image"), System.Drawing.Image)
        Me.btnTermina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTermina.Location = New System.Drawing.Point(197, 469)
        Me.btnTermina.Name = "btnTermina"
        Me.btnTermina.Size = New System.Drawing.Size(212, 42)
        Me.btnTermina.TabIndex = 1
        Me.btnTermina.Text = "Termina Applicazione"
        Me.btnTermina.UseVisualStyleBackColor = False
        '
        'Stack
        '
        Me.Stack.BackColor = System.Drawing.Color.White
        Me.Stack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stack.Location = New System.Drawing.Point(4, 236)
        Me.Stack.Multiline = True
        Me.Stack.Name = "Stack"
        Me.Stack.ReadOnly = True
        Me.Stack.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Stack.Size = New System.Drawing.Size(600, 183)
        Me.Stack.TabIndex = 5
        Me.Stack.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblErrore
        '
        Me.lblErrore.AutoSize = True
        Me.lblErrore.BackColor = System.Drawing.Color.White
        Me.lblErrore.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblErrore.ForeColor = System.Drawing.Color.Black
        Me.lblErrore.Location = New System.Drawing.Point(26, 89)
        Me.lblErrore.Name = "lblErrore"
        Me.lblErrore.Size = New System.Drawing.Size(44, 14)
        Me.lblErrore.TabIndex = 2
        Me.lblErrore.Text = "Errore:"
        Me.lblErrore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStackChiamate
        '
        Me.lblStackChiamate.AutoSize = True
        Me.lblStackChiamate.BackColor = System.Drawing.Color.White
        Me.lblStackChiamate.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblStackChiamate.ForeColor = System.Drawing.Color.Black
        Me.lblStackChiamate.Location = New System.Drawing.Point(32, 214)
        Me.lblStackChiamate.Name = "lblStackChiamate"
        Me.lblStackChiamate.Size = New System.Drawing.Size(94, 14)
        Me.lblStackChiamate.TabIndex = 4
        Me.lblStackChiamate.Text = "Stack chiamate:"
        Me.lblStackChiamate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 88)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'btnStampa
        '
        Me.btnStampa.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnStampa.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa.Image = CType(resources.GetObject("btnStampa.Image"), System.Drawing.Image)
        Me.btnStampa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStampa.Location = New System.Drawing.Point(197, 424)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(212, 42)
        Me.btnStampa.TabIndex = 0
        Me.btnStampa.Text = "Stampa errore"
        Me.btnStampa.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 210)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 23)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'lblRagionesociale
        '
        Me.lblRagionesociale.AutoSize = True
        Me.lblRagionesociale.BackColor = System.Drawing.Color.White
        Me.lblRagionesociale.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblRagionesociale.ForeColor = System.Drawing.Color.Black
        Me.lblRagionesociale.Location = New System.Drawing.Point(4, 5)
        Me.lblRagionesociale.Name = "lblRagionesociale"
        Me.lblRagionesociale.Size = New System.Drawing.Size(93, 14)
        Me.lblRagionesociale.TabIndex = 20
        Me.lblRagionesociale.Text = "Ragione sociale:"
        Me.lblRagionesociale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIndirizzo
        '
        Me.lblIndirizzo.AutoSize = True
        Me.lblIndirizzo.BackColor = System.Drawing.Color.White
        Me.lblIndirizzo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblIndirizzo.ForeColor = System.Drawing.Color.Black
        Me.lblIndirizzo.Location = New System.Drawing.Point(4, 25)
        Me.lblIndirizzo.Name = "lblIndirizzo"
        Me.lblIndirizzo.Size = New System.Drawing.Size(54, 14)
        Me.lblIndirizzo.TabIndex = 21
        Me.lblIndirizzo.Text = "Indirizzo:"
        Me.lblIndirizzo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumerodiserie
        '
        Me.lblNumerodiserie.AutoSize = True
        Me.lblNumerodiserie.BackColor = System.Drawing.Color.White
        Me.lblNumerodiserie.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblNumerodiserie.ForeColor = System.Drawing.Color.Black
        Me.lblNumerodiserie.Location = New System.Drawing.Point(4, 46)
        Me.lblNumerodiserie.Name = "lblNumerodiserie"
        Me.lblNumerodiserie.Size = New System.Drawing.Size(96, 14)
        Me.lblNumerodiserie.TabIndex = 22
        Me.lblNumerodiserie.Text = "Numero di serie:"
        Me.lblNumerodiserie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(0, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(614, 1)
        Me.Panel1.TabIndex = 23
        '
        'lblRagionesociale1
        '
        Me.lblRagionesociale1.AutoSize = True
        Me.lblRagionesociale1.BackColor = System.Drawing.Color.White
        Me.lblRagionesociale1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRagionesociale1.ForeColor = System.Drawing.Color.Black
        Me.lblRagionesociale1.Location = New System.Drawing.Point(105, 5)
        Me.lblRagionesociale1.Name = "lblRagionesociale1"
        Me.lblRagionesociale1.Size = New System.Drawing.Size(108, 16)
        Me.lblRagionesociale1.TabIndex = 24
        Me.lblRagionesociale1.Text = "Ragione sociale"
        Me.lblRagionesociale1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIndirizzo1
        '
        Me.lblIndirizzo1.AutoSize = True
        Me.lblIndirizzo1.BackColor = System.Drawing.Color.White
        Me.lblIndirizzo1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndirizzo1.ForeColor = System.Drawing.Color.Black
        Me.lblIndirizzo1.Location = New System.Drawing.Point(105, 25)
        Me.lblIndirizzo1.Name = "lblIndirizzo1"
        Me.lblIndirizzo1.Size = New System.Drawing.Size(63, 16)
        Me.lblIndirizzo1.TabIndex = 25
        Me.lblIndirizzo1.Text = "Indirizzo"
        Me.lblIndirizzo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumerodiserie1
        '
        Me.lblNumerodiserie1.AutoSize = True
        Me.lblNumerodiserie1.BackColor = System.Drawing.Color.White
        Me.lblNumerodiserie1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumerodiserie1.ForeColor = System.Drawing.Color.Black
        Me.lblNumerodiserie1.Location = New System.Drawing.Point(105, 46)
        Me.lblNumerodiserie1.Name = "lblNumerodiserie1"
        Me.lblNumerodiserie1.Size = New System.Drawing.Size(100, 16)
        Me.lblNumerodiserie1.TabIndex = 26
        Me.lblNumerodiserie1.Text = "Numerodiserie"
        Me.lblNumerodiserie1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersione
        '
        Me.lblVersione.AutoSize = True
        Me.lblVersione.BackColor = System.Drawing.Color.White
        Me.lblVersione.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblVersione.ForeColor = System.Drawing.Color.Black
        Me.lblVersione.Location = New System.Drawing.Point(235, 46)
        Me.lblVersione.Name = "lblVersione"
        Me.lblVersione.Size = New System.Drawing.Size(58, 14)
        Me.lblVersione.TabIndex = 27
        Me.lblVersione.Text = "Versione:"
        Me.lblVersione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersione1
        '
        Me.lblVersione1.AutoSize = True
        Me.lblVersione1.BackColor = System.Drawing.Color.White
        Me.lblVersione1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersione1.ForeColor = System.Drawing.Color.Black
        Me.lblVersione1.Location = New System.Drawing.Point(295, 46)
        Me.lblVersione1.Name = "lblVersione1"
        Me.lblVersione1.Size = New System.Drawing.Size(65, 16)
        Me.lblVersione1.TabIndex = 28
        Me.lblVersione1.Text = "Versione"
        Me.lblVersione1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.BackColor = System.Drawing.Color.White
        Me.lblData.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblData.ForeColor = System.Drawing.Color.Black
        Me.lblData.Location = New System.Drawing.Point(394, 46)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(36, 14)
        Me.lblData.TabIndex = 29
        Me.lblData.Text = "Data:"
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblData1
        '
        Me.lblData1.AutoSize = True
        Me.lblData1.BackColor = System.Drawing.Color.White
        Me.lblData1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData1.ForeColor = System.Drawing.Color.Black
        Me.lblData1.Location = New System.Drawing.Point(435, 46)
        Me.lblData1.Name = "lblData1"
        Me.lblData1.Size = New System.Drawing.Size(39, 16)
        Me.lblData1.TabIndex = 30
        Me.lblData1.Text = "Data"
        Me.lblData1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Errore
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(608, 518)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblData1)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblVersione1)
        Me.Controls.Add(Me.lblVersione)
        Me.Controls.Add(Me.lblNumerodiserie1)
        Me.Controls.Add(Me.lblIndirizzo1)
        Me.Controls.Add(Me.lblRagionesociale1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblNumerodiserie)
        Me.Controls.Add(Me.lblIndirizzo)
        Me.Controls.Add(Me.lblRagionesociale)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblStackChiamate)
        Me.Controls.Add(Me.lblErrore)
        Me.Controls.Add(Me.Stack)
        Me.Controls.Add(Me.Messaggio)
        Me.Controls.Add(Me.btnTermina)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Errore"
        Me.ShowInTaskbar = False
        Me.Text = "Errore"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Messaggio As System.Windows.Forms.TextBox
    Friend WithEvents Stack As System.Windows.Forms.TextBox
    Friend WithEvents btnTermina As System.Windows.Forms.Button
    Friend WithEvents btnStampa As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MyPrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents MyPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents lblErrore As System.Windows.Forms.Label
    Friend WithEvents lblStackChiamate As System.Windows.Forms.Label
    Friend WithEvents lblRagionesociale As System.Windows.Forms.Label
    Friend WithEvents lblIndirizzo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblRagionesociale1 As System.Windows.Forms.Label
    Friend WithEvents lblIndirizzo1 As System.Windows.Forms.Label
    Friend WithEvents lblNumerodiserie1 As System.Windows.Forms.Label
    Friend WithEvents lblNumerodiserie As System.Windows.Forms.Label
    Friend WithEvents lblVersione As System.Windows.Forms.Label
    Friend WithEvents lblVersione1 As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblData1 As System.Windows.Forms.Label
End Class
