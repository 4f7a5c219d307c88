<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GuidaRapida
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GuidaRapida))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.BTNStampa = New Infragistics.Win.Misc.UltraButton
        Me.BTNChiudi = New Infragistics.Win.Misc.UltraButton
        Me.NoAvvio = New System.Windows.Forms.CheckBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.BTNStampa)
        Me.Panel1.Controls.Add(Me.BTNChiudi)
        Me.Panel1.Controls.Add(Me.NoAvvio)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 370)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(660, 32)
        Me.Panel1.TabIndex = 1
        '
        'BTNStampa
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BTNStampa.Appearance = Appearance1
        Me.BTNStampa.BackColor = System.Drawing.Color.Transparent
        Me.BTNStampa.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPButton
        Me.BTNStampa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNStampa.Location = New System.Drawing.Point(496, 3)
        Me.BTNStampa.Name = "BTNStampa"
        Me.BTNStampa.Size = New System.Drawing.Size(81, 26)
        Me.BTNStampa.SupportThemes = False
        Me.BTNStampa.TabIndex = 1
        Me.BTNStampa.Text = "Stampa"
        '
        'BTNChiudi
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BTNChiudi.Appearance = Appearance2
        Me.BTNChiudi.BackColor = System.Drawing.Color.Transparent
        Me.BTNChiudi.ButtonStyle = Infragistics.Win.UIElementButtonStyle.WindowsXPButton
        Me.BTNChiudi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNChiudi.Location = New System.Drawing.Point(579, 3)
        Me.BTNChiudi.Name = "BTNChiudi"
        Me.BTNChiudi.Size = New System.Drawing.Size(75, 26)
        Me.BTNChiudi.SupportThemes = False
        Me.BTNChiudi.TabIndex = 2
        Me.BTNChiudi.Text = "Chiudi"
        '
        'NoAvvio
        '
        Me.NoAvvio.AutoSize = True
        Me.NoAvvio.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.NoAvvio.ForeColor = System.Drawing.Color.Black
        Me.NoAvvio.Location = New System.Drawing.Point(6, 8)
        Me.NoAvvio.Name = "NoAvvio"
        Me.NoAvvio.Size = New System.Drawing.Size(245, 18)
        Me.NoAvvio.TabIndex = 0
        Me.NoAvvio.Text = "Non mostrare più la guida rapida all'avvio"
        Me.NoAvvio.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(660, 370)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'GuidaRapida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 402)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "GuidaRapida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Guida rapida"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NoAvvio As System.Windows.Forms.CheckBox
    Friend WithEvents BTNChiudi As Infragistics.Win.Misc.UltraButton
    Friend WithEvents BTNStampa As Infragistics.Win.Misc.UltraButton
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
End Class
