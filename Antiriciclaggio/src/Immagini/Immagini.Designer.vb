Namespace Global.Immagini

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class Immagini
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

        Friend WithEvents PictureBox1 As RALNEZO.Windows.Forms.PictureBox
        Friend WithEvents BtnSfoglia As System.Windows.Forms.Button
        Friend WithEvents BtnChiudi As System.Windows.Forms.Button
        Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.PictureBox1 = New RALNEZO.Windows.Forms.PictureBox()
            Me.BtnSfoglia = New System.Windows.Forms.Button()
            Me.BtnChiudi = New System.Windows.Forms.Button()
            Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
            Me.SuspendLayout()
            '
            'PictureBox1
            '
            Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.PictureBox1.BackColor = System.Drawing.Color.White
            Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.PictureBox1.LeftButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
            Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
            Me.PictureBox1.Name = "PictureBox1"
            Me.PictureBox1.RightButtonInteractiveMode = RALNEZO.Windows.Forms.PictureBox.InteractiveMode.None
            Me.PictureBox1.Size = New System.Drawing.Size(464, 348)
            Me.PictureBox1.SizeMode = RALNEZO.Windows.Forms.PictureBox.PictureBoxSizeMode.FitImage
            Me.PictureBox1.TabIndex = 0
            '
            'BtnSfoglia
            '
            Me.BtnSfoglia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.BtnSfoglia.Location = New System.Drawing.Point(8, 364)
            Me.BtnSfoglia.Name = "BtnSfoglia"
            Me.BtnSfoglia.Size = New System.Drawing.Size(120, 24)
            Me.BtnSfoglia.TabIndex = 1
            Me.BtnSfoglia.Text = "Scegli immagine..."
            Me.BtnSfoglia.UseVisualStyleBackColor = True
            '
            'BtnChiudi
            '
            Me.BtnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.BtnChiudi.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.BtnChiudi.Location = New System.Drawing.Point(392, 364)
            Me.BtnChiudi.Name = "BtnChiudi"
            Me.BtnChiudi.Size = New System.Drawing.Size(80, 24)
            Me.BtnChiudi.TabIndex = 2
            Me.BtnChiudi.Text = "Chiudi"
            Me.BtnChiudi.UseVisualStyleBackColor = True
            '
            'OpenFileDialog1
            '
            Me.OpenFileDialog1.CheckFileExists = True
            Me.OpenFileDialog1.Filter = "Immagini (*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.tif;*.tiff)|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.tif;*.tiff|Tutti i file (*.*)|*.*"
            Me.OpenFileDialog1.Title = "Scegli l'immagine da allegare"
            '
            'Immagini
            '
            Me.AcceptButton = Me.BtnChiudi
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(480, 396)
            Me.Controls.Add(Me.BtnChiudi)
            Me.Controls.Add(Me.BtnSfoglia)
            Me.Controls.Add(Me.PictureBox1)
            Me.MinimizeBox = False
            Me.Name = "Immagini"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Immagine"
            Me.ResumeLayout(False)

        End Sub
    End Class

End Namespace
