<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LoginCometaImmobiliare
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginCometaImmobiliare))
        Me.BTNAnnulla = New Infragistics.Win.Misc.UltraButton()
        Me.BTNOK = New Infragistics.Win.Misc.UltraButton()
        Me.TxtPassword = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.LblPassword = New Infragistics.Win.Misc.UltraLabel()
        Me.TxtLogin = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.LblUtente = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.TxtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BTNAnnulla
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.Silver
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.BTNAnnulla.Appearance = Appearance1
        Me.BTNAnnulla.BackColor = System.Drawing.Color.Transparent
        Me.BTNAnnulla.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.BTNAnnulla.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNAnnulla.Location = New System.Drawing.Point(614, 189)
        Me.BTNAnnulla.Name = "BTNAnnulla"
        Me.BTNAnnulla.Size = New System.Drawing.Size(76, 26)
        Me.BTNAnnulla.SupportThemes = False
        Me.BTNAnnulla.TabIndex = 5
        Me.BTNAnnulla.Text = "Annulla"
        '
        'BTNOK
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop50
        Me.BTNOK.Appearance = Appearance2
        Me.BTNOK.BackColor = System.Drawing.Color.Transparent
        Me.BTNOK.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003Button
        Me.BTNOK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNOK.Location = New System.Drawing.Point(614, 157)
        Me.BTNOK.Name = "BTNOK"
        Me.BTNOK.Size = New System.Drawing.Size(76, 26)
        Me.BTNOK.SupportThemes = False
        Me.BTNOK.TabIndex = 4
        Me.BTNOK.Text = "OK"
        '
        'TxtPassword
        '
        Me.TxtPassword.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPassword.Location = New System.Drawing.Point(424, 186)
        Me.TxtPassword.MaxLength = 35
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(184, 23)
        Me.TxtPassword.TabIndex = 3
        '
        'LblPassword
        '
        Me.LblPassword.BackColor = System.Drawing.Color.Transparent
        Me.LblPassword.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPassword.Location = New System.Drawing.Point(339, 188)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(62, 18)
        Me.LblPassword.TabIndex = 2
        Me.LblPassword.Text = "Password"
        '
        'TxtLogin
        '
        Me.TxtLogin.AcceptsReturn = True
        Me.TxtLogin.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLogin.Location = New System.Drawing.Point(424, 160)
        Me.TxtLogin.MaxLength = 35
        Me.TxtLogin.Name = "TxtLogin"
        Me.TxtLogin.Size = New System.Drawing.Size(184, 23)
        Me.TxtLogin.TabIndex = 1
        '
        'LblUtente
        '
        Me.LblUtente.BackColor = System.Drawing.Color.Transparent
        Me.LblUtente.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUtente.Location = New System.Drawing.Point(339, 162)
        Me.LblUtente.Name = "LblUtente"
        Me.LblUtente.Size = New System.Drawing.Size(83, 18)
        Me.LblUtente.TabIndex = 0
        Me.LblUtente.Text = "Nome utente"
        '
        'LoginCometaImmobiliare
        '
        Me.AcceptButton = Me.BTNOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(695, 332)
        Me.Controls.Add(Me.BTNAnnulla)
        Me.Controls.Add(Me.BTNOK)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LblPassword)
        Me.Controls.Add(Me.TxtLogin)
        Me.Controls.Add(Me.LblUtente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginCometaImmobiliare"
        Me.Text = "Login Cometa Immobiliare"
        CType(Me.TxtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLogin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BTNAnnulla As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BTNOK As Infragistics.Win.Misc.UltraButton
    Friend WithEvents TxtPassword As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents LblPassword As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents TxtLogin As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents LblUtente As Infragistics.Win.Misc.UltraLabel

End Class
