Namespace Global.Immagini

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class VisImmagini
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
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

        Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
        Friend WithEvents PictureBox1 As RALNEZO.Windows.Forms.PictureBox
        Friend WithEvents lblNomeFile As System.Windows.Forms.Label
        Friend WithEvents BtnChiudi As System.Windows.Forms.Button

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.ListBox1 = New System.Windows.Forms.ListBox()
            Me.PictureBox1 = New RALNEZO.Windows.Forms.PictureBox()
            Me.lblNomeFile = New System.Windows.Forms.Label()
            Me.BtnChiudi = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'ListBox1
            '
            Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.ListBox1.IntegralHeight = False
            Me.ListBox1.Location = New System.Drawing.Point(8, 8)
            Me.ListBox1.Name = "ListBox1"
            Me.ListBox1.Size = New System.Drawing.Size(160, 372)
            Me.ListBox1.TabIndex = 0
            '
            'PictureBox1
            '
            Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PictureBox1.BackColor = System.Drawing.Color.White
            Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.PictureBox1.LeftButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
            Me.PictureBox1.Location = New System.Drawing.Point(176, 8)
            Me.PictureBox1.Name = "PictureBox1"
            Me.PictureBox1.RightButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
            Me.PictureBox1.Size = New System.Drawing.Size(456, 344)
            Me.PictureBox1.SizeMode = RALNEZO.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage
            Me.PictureBox1.TabIndex = 1
            '
            'lblNomeFile
            '
            Me.lblNomeFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.lblNomeFile.AutoEllipsis = True
            Me.lblNomeFile.Location = New System.Drawing.Point(176, 360)
            Me.lblNomeFile.Name = "lblNomeFile"
            Me.lblNomeFile.Size = New System.Drawing.Size(368, 20)
            Me.lblNomeFile.TabIndex = 2
            Me.lblNomeFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'BtnChiudi
            '
            Me.BtnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BtnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.BtnChiudi.Location = New System.Drawing.Point(552, 358)
            Me.BtnChiudi.Name = "BtnChiudi"
            Me.BtnChiudi.Size = New System.Drawing.Size(80, 24)
            Me.BtnChiudi.TabIndex = 3
            Me.BtnChiudi.Text = "Chiudi"
            Me.BtnChiudi.UseVisualStyleBackColor = True
            '
            'VisImmagini
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.BtnChiudi
            Me.ClientSize = New System.Drawing.Size(640, 388)
            Me.Controls.Add(Me.BtnChiudi)
            Me.Controls.Add(Me.lblNomeFile)
            Me.Controls.Add(Me.PictureBox1)
            Me.Controls.Add(Me.ListBox1)
            Me.MinimizeBox = False
            Me.Name = "VisImmagini"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Immagini"
            Me.ResumeLayout(False)

        End Sub
    End Class

End Namespace
