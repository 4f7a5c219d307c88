<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form"

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Login))
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Nome = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.Password = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.BTNOK = New Infragistics.Win.Misc.UltraButton
        Me.BTNAnnulla = New Infragistics.Win.Misc.UltraButton
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Indirizzo = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.NSerie = New Infragistics.Win.Misc.UltraLabel
        Me.lblRelease = New Infragistics.Win.Misc.UltraLabel
        Me.BTNAttivazione = New Infragistics.Win.Misc.UltraButton
        Me.lblLabel5 = New System.Windows.Forms.Label
        Me.lblLabel6 = New System.Windows.Forms.Label
        Me.Società = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.Scadenza = New Infragistics.Win.Misc.UltraLabel
        Me.BTNNuovaSocietà = New Infragistics.Win.Misc.UltraButton
        Me.LivelloDB = New Infragistics.Win.Misc.UltraLabel
        Me.BTNGuida = New Infragistics.Win.Misc.UltraButton
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SfondoRalsazo = New System.Windows.Forms.PictureBox
        Me.SfondoCometa = New System.Windows.Forms.PictureBox
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Società, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SfondoRalsazo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SfondoCometa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Nome
        '
        Me.Nome.AcceptsReturn = True
        Me.Nome.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nome.Location = New System.Drawing.Point(438, 134)
        Me.Nome.MaxLength = 35
        Me.Nome.Name = "Nome"
        Me.Nome.Size = New System.Drawing.Size(183, 23)
        Me.Nome.TabIndex = 10
        '
        'lblLabel3
        '
        Me.lblLabel3.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel3.Location = New System.Drawing.Point(353, 136)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(82, 18)
        Me.lblLabel3.TabIndex = 9
        Me.lblLabel3.Text = "Nome utente"
        '
        'Password
        '
        Me.Password.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Password.Location = New System.Drawing.Point(438, 160)
        Me.Password.MaxLength = 35
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(183, 23)
        Me.Password.TabIndex = 12
        '
        'lblLabel4
        '
        Me.lblLabel4.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(353, 162)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(61, 18)
        Me.lblLabel4.TabIndex = 11
        Me.lblLabel4.Text = "Password"
        '
        'BTNOK
        '
        Appearance51.BackColor = System.Drawing.Color.FromArgb(122, 165, 208)
        Appearance51.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance51.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Me.BTNOK.Appearance = Appearance51
        Me.BTNOK.BackColor = System.Drawing.Color.Transparent
        Me.BTNOK.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTNOK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNOK.Location = New System.Drawing.Point(629, 131)
        Me.BTNOK.Name = "BTNOK"
        Me.BTNOK.Size = New System.Drawing.Size(76, 26)
        Me.BTNOK.SupportThemes = False
        Me.BTNOK.TabIndex = 13
        Me.BTNOK.Text = "OK"
        '
        'BTNAnnulla
        '
        Appearance52.BackColor = System.Drawing.Color.FromArgb(122, 165, 208)
        Appearance52.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance52.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Me.BTNAnnulla.Appearance = Appearance52
        Me.BTNAnnulla.BackColor = System.Drawing.Color.Transparent
        Me.BTNAnnulla.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNAnnulla.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNAnnulla.Location = New System.Drawing.Point(629, 159)
        Me.BTNAnnulla.Name = "BTNAnnulla"
        Me.BTNAnnulla.Size = New System.Drawing.Size(76, 26)
        Me.BTNAnnulla.SupportThemes = False
        Me.BTNAnnulla.TabIndex = 14
        Me.BTNAnnulla.Text = "Annulla"
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(348, 10)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(260, 18)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "Questa copia è concessa in licenza d'uso a:"
        '
        'Indirizzo
        '
        Appearance53.BackColor = System.Drawing.Color.White
        Appearance53.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance53.BackColorAlpha = CType(1, Infragistics.Win.Alpha)
        Appearance53.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance53.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Indirizzo.Appearance = Appearance53
        Me.Indirizzo.BackColor = System.Drawing.Color.Transparent
        Me.Indirizzo.BorderStyleInner = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.Indirizzo.BorderStyleOuter = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.Indirizzo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(347, 59)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(361, 20)
        Me.Indirizzo.TabIndex = 4
        '
        'lblLabel2
        '
        Me.lblLabel2.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(348, 86)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(103, 18)
        Me.lblLabel2.TabIndex = 5
        Me.lblLabel2.Text = "Numero di serie:"
        '
        'NSerie
        '
        Appearance54.BackColor = System.Drawing.Color.White
        Appearance54.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance54.BackColorAlpha = CType(1, Infragistics.Win.Alpha)
        Appearance54.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance54.ForeColor = System.Drawing.Color.MidnightBlue
        Me.NSerie.Appearance = Appearance54
        Me.NSerie.BackColor = System.Drawing.Color.Transparent
        Me.NSerie.BorderStyleInner = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.NSerie.BorderStyleOuter = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.NSerie.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSerie.Location = New System.Drawing.Point(456, 85)
        Me.NSerie.Name = "NSerie"
        Me.NSerie.Size = New System.Drawing.Size(252, 20)
        Me.NSerie.TabIndex = 6
        '
        'lblRelease
        '
        Appearance55.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblRelease.Appearance = Appearance55
        Me.lblRelease.BackColor = System.Drawing.Color.Transparent
        Me.lblRelease.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRelease.Location = New System.Drawing.Point(346, 310)
        Me.lblRelease.Name = "lblRelease"
        Me.lblRelease.Size = New System.Drawing.Size(148, 15)
        Me.lblRelease.TabIndex = 17
        Me.lblRelease.Text = "Release:"
        '
        'BTNAttivazione
        '
        Appearance56.BackColor = System.Drawing.Color.FromArgb(122, 165, 208)
        Appearance56.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance56.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance56.Image = resources.GetObject("Appearance56.Image")
        Appearance56.ImageHAlign = CType(1, Infragistics.Win.HAlign)
        Appearance56.ImageVAlign = CType(1, Infragistics.Win.VAlign)
        Me.BTNAttivazione.Appearance = Appearance56
        Me.BTNAttivazione.BackColor = System.Drawing.Color.Transparent
        Me.BTNAttivazione.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNAttivazione.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNAttivazione.Location = New System.Drawing.Point(680, 3)
        Me.BTNAttivazione.Name = "BTNAttivazione"
        Me.BTNAttivazione.Size = New System.Drawing.Size(28, 26)
        Me.BTNAttivazione.SupportThemes = False
        Me.BTNAttivazione.TabIndex = 2
        '
        'lblLabel5
        '
        Me.lblLabel5.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel5.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.lblLabel5.Location = New System.Drawing.Point(360, 216)
        Me.lblLabel5.Name = "lblLabel5"
        Me.lblLabel5.Size = New System.Drawing.Size(340, 44)
        Me.lblLabel5.TabIndex = 15
        Me.lblLabel5.Text = "ATTENZIONE. Questo programma è tutelato dalle leggi sul copyright, dalle leggi sul diritto di autore e dalle disposizioni sui trattati internazionali."
        '
        'lblLabel6
        '
        Me.lblLabel6.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel6.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.lblLabel6.Location = New System.Drawing.Point(360, 262)
        Me.lblLabel6.Name = "lblLabel6"
        Me.lblLabel6.Size = New System.Drawing.Size(340, 32)
        Me.lblLabel6.TabIndex = 16
        Me.lblLabel6.Text = "La riproduzione o distribuzione non autorizzata di questo programma, o di parte di esso, sarà perseguibile civilmente o penalmente."
        '
        'Società
        '
        Me.Società.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.Società.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Società.Location = New System.Drawing.Point(346, 33)
        Me.Società.Name = "Società"
        Me.Società.Size = New System.Drawing.Size(362, 23)
        Me.Società.TabIndex = 3
        '
        'Scadenza
        '
        Appearance57.BackColor = System.Drawing.Color.White
        Appearance57.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance57.BackColorAlpha = CType(1, Infragistics.Win.Alpha)
        Appearance57.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance57.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Scadenza.Appearance = Appearance57
        Me.Scadenza.BackColor = System.Drawing.Color.Transparent
        Me.Scadenza.BorderStyleInner = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.Scadenza.BorderStyleOuter = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.Scadenza.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scadenza.Location = New System.Drawing.Point(352, 112)
        Me.Scadenza.Name = "Scadenza"
        Me.Scadenza.Size = New System.Drawing.Size(20, 18)
        Me.Scadenza.TabIndex = 7
        Me.Scadenza.Visible = False
        '
        'BTNNuovaSocietà
        '
        Appearance58.BackColor = System.Drawing.Color.FromArgb(122, 165, 208)
        Appearance58.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance58.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance58.Image = resources.GetObject("Appearance58.Image")
        Appearance58.ImageHAlign = CType(1, Infragistics.Win.HAlign)
        Appearance58.ImageVAlign = CType(1, Infragistics.Win.VAlign)
        Me.BTNNuovaSocietà.Appearance = Appearance58
        Me.BTNNuovaSocietà.BackColor = System.Drawing.Color.Transparent
        Me.BTNNuovaSocietà.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNNuovaSocietà.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNNuovaSocietà.Location = New System.Drawing.Point(554, 302)
        Me.BTNNuovaSocietà.Name = "BTNNuovaSocietà"
        Me.BTNNuovaSocietà.Size = New System.Drawing.Size(151, 26)
        Me.BTNNuovaSocietà.SupportThemes = False
        Me.BTNNuovaSocietà.TabIndex = 18
        Me.BTNNuovaSocietà.Text = "Crea nuovo Registro"
        '
        'LivelloDB
        '
        Appearance59.BackColor = System.Drawing.Color.White
        Appearance59.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance59.BackColorAlpha = CType(1, Infragistics.Win.Alpha)
        Appearance59.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance59.ForeColor = System.Drawing.Color.MidnightBlue
        Me.LivelloDB.Appearance = Appearance59
        Me.LivelloDB.BackColor = System.Drawing.Color.Transparent
        Me.LivelloDB.BorderStyleInner = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.LivelloDB.BorderStyleOuter = CType(8, Infragistics.Win.UIElementBorderStyle)
        Me.LivelloDB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LivelloDB.Location = New System.Drawing.Point(374, 112)
        Me.LivelloDB.Name = "LivelloDB"
        Me.LivelloDB.Size = New System.Drawing.Size(20, 18)
        Me.LivelloDB.TabIndex = 8
        Me.LivelloDB.Visible = False
        '
        'BTNGuida
        '
        Appearance60.BackColor = System.Drawing.Color.FromArgb(122, 165, 208)
        Appearance60.BackColor2 = System.Drawing.Color.FromArgb(208, 226, 242)
        Appearance60.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance60.Image = resources.GetObject("Appearance60.Image")
        Appearance60.ImageHAlign = CType(1, Infragistics.Win.HAlign)
        Appearance60.ImageVAlign = CType(1, Infragistics.Win.VAlign)
        Me.BTNGuida.Appearance = Appearance60
        Me.BTNGuida.BackColor = System.Drawing.Color.Transparent
        Me.BTNGuida.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNGuida.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNGuida.Location = New System.Drawing.Point(651, 3)
        Me.BTNGuida.Name = "BTNGuida"
        Me.BTNGuida.Size = New System.Drawing.Size(28, 26)
        Me.BTNGuida.SupportThemes = False
        Me.BTNGuida.TabIndex = 1
        '
        'SfondoRalsazo
        '
        Me.SfondoRalsazo.Image = CType(resources.GetObject("SfondoRalsazo.Image"), System.Drawing.Image)
        Me.SfondoRalsazo.Location = New System.Drawing.Point(2, 222)
        Me.SfondoRalsazo.Name = "SfondoRalsazo"
        Me.SfondoRalsazo.Size = New System.Drawing.Size(79, 53)
        Me.SfondoRalsazo.TabIndex = 19
        Me.SfondoRalsazo.TabStop = False
        Me.SfondoRalsazo.Visible = False
        '
        'SfondoCometa
        '
        Me.SfondoCometa.Image = CType(resources.GetObject("SfondoCometa.Image"), System.Drawing.Image)
        Me.SfondoCometa.Location = New System.Drawing.Point(2, 277)
        Me.SfondoCometa.Name = "SfondoCometa"
        Me.SfondoCometa.Size = New System.Drawing.Size(79, 53)
        Me.SfondoCometa.TabIndex = 20
        Me.SfondoCometa.TabStop = False
        Me.SfondoCometa.Visible = False
        '
        'Login
        '
        Me.AcceptButton = Me.BTNOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(714, 332)
        Me.Controls.Add(Me.SfondoCometa)
        Me.Controls.Add(Me.SfondoRalsazo)
        Me.Controls.Add(Me.BTNGuida)
        Me.Controls.Add(Me.LivelloDB)
        Me.Controls.Add(Me.BTNNuovaSocietà)
        Me.Controls.Add(Me.Scadenza)
        Me.Controls.Add(Me.Società)
        Me.Controls.Add(Me.lblLabel6)
        Me.Controls.Add(Me.lblLabel5)
        Me.Controls.Add(Me.BTNAttivazione)
        Me.Controls.Add(Me.lblRelease)
        Me.Controls.Add(Me.NSerie)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.Indirizzo)
        Me.Controls.Add(Me.lblLabel1)
        Me.Controls.Add(Me.BTNAnnulla)
        Me.Controls.Add(Me.BTNOK)
        Me.Controls.Add(Me.Password)
        Me.Controls.Add(Me.lblLabel4)
        Me.Controls.Add(Me.Nome)
        Me.Controls.Add(Me.lblLabel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Login"
        Me.Text = "Login"
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Società, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SfondoRalsazo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SfondoCometa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Nome As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Password As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BTNOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BTNAnnulla As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Indirizzo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents NSerie As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblRelease As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BTNAttivazione As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblLabel5 As System.Windows.Forms.Label
    Friend WithEvents lblLabel6 As System.Windows.Forms.Label

    Friend WithEvents Società As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Scadenza As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BTNNuovaSocietà As Infragistics.Win.Misc.UltraButton
    Friend WithEvents LivelloDB As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents BTNGuida As Infragistics.Win.Misc.UltraButton
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents SfondoRalsazo As System.Windows.Forms.PictureBox
    Friend WithEvents SfondoCometa As System.Windows.Forms.PictureBox
#End Region
End Class
