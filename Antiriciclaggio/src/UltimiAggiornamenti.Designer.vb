<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UltimiAggiornamenti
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UltimiAggiornamenti))
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.BTNStampa = New Infragistics.Win.Misc.UltraButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NoAvvio = New System.Windows.Forms.CheckBox
        Me.BTNChiudi = New Infragistics.Win.Misc.UltraButton
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(658, 360)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'PrintDocument1
        '
        '
        'BTNStampa
        '
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        Appearance3.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance3.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BTNStampa.Appearance = Appearance3
        Me.BTNStampa.BackColor = System.Drawing.Color.Transparent
        Me.BTNStampa.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNStampa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNStampa.Location = New System.Drawing.Point(496, 3)
        Me.BTNStampa.Name = "BTNStampa"
        Me.BTNStampa.Size = New System.Drawing.Size(81, 26)
        Me.BTNStampa.SupportThemes = False
        Me.BTNStampa.TabIndex = 1
        Me.BTNStampa.Text = "Stampa"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel1.Controls.Add(Me.NoAvvio)
        Me.Panel1.Controls.Add(Me.BTNStampa)
        Me.Panel1.Controls.Add(Me.BTNChiudi)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 360)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(658, 32)
        Me.Panel1.TabIndex = 3
        '
        'NoAvvio
        '
        Me.NoAvvio.AutoSize = True
        Me.NoAvvio.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.NoAvvio.ForeColor = System.Drawing.Color.Black
        Me.NoAvvio.Location = New System.Drawing.Point(6, 8)
        Me.NoAvvio.Name = "NoAvvio"
        Me.NoAvvio.Size = New System.Drawing.Size(292, 18)
        Me.NoAvvio.TabIndex = 3
        Me.NoAvvio.Text = "Non mostrare più gli ultimi aggiornamenti all'avvio"
        Me.NoAvvio.UseVisualStyleBackColor = True
        '
        'BTNChiudi
        '
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(122, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        Appearance4.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance4.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.BTNChiudi.Appearance = Appearance4
        Me.BTNChiudi.BackColor = System.Drawing.Color.Transparent
        Me.BTNChiudi.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.BTNChiudi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTNChiudi.Location = New System.Drawing.Point(579, 3)
        Me.BTNChiudi.Name = "BTNChiudi"
        Me.BTNChiudi.Size = New System.Drawing.Size(75, 26)
        Me.BTNChiudi.SupportThemes = False
        Me.BTNChiudi.TabIndex = 2
        Me.BTNChiudi.Text = "Chiudi"
        '
        'UltimiAggiornamenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 392)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "UltimiAggiornamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ultimi aggiornamenti"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents BTNStampa As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BTNChiudi As Infragistics.Win.Misc.UltraButton
    Friend WithEvents NoAvvio As System.Windows.Forms.CheckBox
End Class
