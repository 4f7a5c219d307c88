<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RinnovoManuale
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
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RinnovoManuale))
        Me.UlbRinnova = New Infragistics.Win.Misc.UltraButton
        Me.CodiceSblocco = New System.Windows.Forms.MaskedTextBox
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.DataScadenza = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.DataScadenza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UlbRinnova
        '
        Me.UlbRinnova.Location = New System.Drawing.Point(232, 137)
        Me.UlbRinnova.Name = "UlbRinnova"
        Me.UlbRinnova.Size = New System.Drawing.Size(126, 23)
        Me.UlbRinnova.TabIndex = 5
        Me.UlbRinnova.Text = "Rinnova adesso"
        '
        'CodiceSblocco
        '
        Me.CodiceSblocco.Location = New System.Drawing.Point(172, 99)
        Me.CodiceSblocco.Mask = ">AAAA-AAAA-AAAA-AAAA-AAAA-AAAA-AAAA-AAAAAA"
        Me.CodiceSblocco.Name = "CodiceSblocco"
        Me.CodiceSblocco.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.CodiceSblocco.Size = New System.Drawing.Size(352, 20)
        Me.CodiceSblocco.TabIndex = 4
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(73, 102)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(95, 14)
        Me.UltraLabel3.TabIndex = 3
        Me.UltraLabel3.Text = "Codice di Sblocco"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Location = New System.Drawing.Point(87, 78)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(81, 14)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Data Scadenza"
        '
        'DataScadenza
        '
        Me.DataScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataScadenza.Location = New System.Drawing.Point(172, 74)
        Me.DataScadenza.Name = "DataScadenza"
        Me.DataScadenza.Size = New System.Drawing.Size(90, 21)
        Me.DataScadenza.TabIndex = 2
        Me.DataScadenza.Value = Nothing
        '
        'UltraLabel1
        '
        Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Appearance4.TextHAlign = Infragistics.Win.HAlign.Center
        Me.UltraLabel1.Appearance = Appearance4
        Me.UltraLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(46, 10)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(540, 48)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = resources.GetString("UltraLabel1.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 50)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'RinnovoManuale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 164)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.UlbRinnova)
        Me.Controls.Add(Me.CodiceSblocco)
        Me.Controls.Add(Me.UltraLabel3)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.DataScadenza)
        Me.Controls.Add(Me.UltraLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RinnovoManuale"
        Me.Text = "Rinnovo Manuale"
        CType(Me.DataScadenza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UlbRinnova As Infragistics.Win.Misc.UltraButton
    Friend WithEvents CodiceSblocco As System.Windows.Forms.MaskedTextBox
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DataScadenza As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
