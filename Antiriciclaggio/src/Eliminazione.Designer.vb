<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Eliminazione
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Eliminazione))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.MotivoEliminazione = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.BTNConferma = New Infragistics.Win.Misc.UltraButton
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.Panel1.SuspendLayout()
        CType(Me.MotivoEliminazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblLabel1)
        Me.Panel1.Controls.Add(Me.BTNConferma)
        Me.Panel1.Controls.Add(Me.MotivoEliminazione)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(575, 248)
        Me.Panel1.TabIndex = 0
        '
        'MotivoEliminazione
        '
        Me.MotivoEliminazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MotivoEliminazione.Location = New System.Drawing.Point(11, 27)
        Me.MotivoEliminazione.MaxLength = 0
        Me.MotivoEliminazione.Multiline = True
        Me.MotivoEliminazione.Name = "MotivoEliminazione"
        Me.MotivoEliminazione.Size = New System.Drawing.Size(551, 184)
        Me.MotivoEliminazione.TabIndex = 28
        '
        'BTNConferma
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BTNConferma.Appearance = Appearance2
        Me.BTNConferma.BackColor = System.Drawing.Color.Transparent
        Me.BTNConferma.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsVistaButton
        Me.BTNConferma.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNConferma.Location = New System.Drawing.Point(466, 217)
        Me.BTNConferma.Name = "BTNConferma"
        Me.BTNConferma.Size = New System.Drawing.Size(96, 26)
        Me.BTNConferma.SupportThemes = False
        Me.BTNConferma.TabIndex = 29
        Me.BTNConferma.Text = "Conferma"
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(10, 7)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(243, 14)
        Me.lblLabel1.TabIndex = 30
        Me.lblLabel1.Text = "Indicare il motivo dell'eliminazione (facoltativo) :"
        '
        'Eliminazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 248)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Eliminazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Eliminazione"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MotivoEliminazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BTNConferma As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
    Public WithEvents MotivoEliminazione As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
