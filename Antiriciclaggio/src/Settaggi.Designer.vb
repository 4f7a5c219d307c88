<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settaggi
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
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settaggi))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSBChiudi = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSBConferma = New System.Windows.Forms.ToolStripButton
        Me.NSerie = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.Indirizzo = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.Scadenza = New Infragistics.Win.Misc.UltraLabel
        Me.lblLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.Società = New Infragistics.Win.Misc.UltraLabel
        Me.PercorsoArchivi = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.BTNSfoglia = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.LivelloDatabase = New Infragistics.Win.Misc.UltraLabel
        Me.LivelloDatabaseRichiesto = New Infragistics.Win.Misc.UltraLabel
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PercorsoArchivi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBChiudi, Me.ToolStripSeparator1, Me.TSBConferma})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 302)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(373, 29)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSBChiudi
        '
        Me.TSBChiudi.AutoToolTip = False
        Me.TSBChiudi.Image = CType(resources.GetObject("TSBChiudi.Image"), System.Drawing.Image)
        Me.TSBChiudi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBChiudi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBChiudi.Name = "TSBChiudi"
        Me.TSBChiudi.Size = New System.Drawing.Size(62, 26)
        Me.TSBChiudi.Text = "Chiudi"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'TSBConferma
        '
        Me.TSBConferma.AutoToolTip = False
        Me.TSBConferma.Image = CType(resources.GetObject("TSBConferma.Image"), System.Drawing.Image)
        Me.TSBConferma.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBConferma.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBConferma.Name = "TSBConferma"
        Me.TSBConferma.Size = New System.Drawing.Size(80, 26)
        Me.TSBConferma.Text = "Conferma"
        '
        'NSerie
        '
        Appearance1.BackColor = System.Drawing.Color.White
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance1.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.NSerie.Appearance = Appearance1
        Me.NSerie.BackColor = System.Drawing.Color.Transparent
        Me.NSerie.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.NSerie.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.NSerie.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSerie.Location = New System.Drawing.Point(116, 85)
        Me.NSerie.Name = "NSerie"
        Me.NSerie.Size = New System.Drawing.Size(252, 20)
        Me.NSerie.TabIndex = 4
        '
        'lblLabel2
        '
        Me.lblLabel2.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel2.Location = New System.Drawing.Point(8, 86)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(103, 18)
        Me.lblLabel2.TabIndex = 3
        Me.lblLabel2.Text = "Numero di serie:"
        '
        'Indirizzo
        '
        Appearance2.BackColor = System.Drawing.Color.White
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance2.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Indirizzo.Appearance = Appearance2
        Me.Indirizzo.BackColor = System.Drawing.Color.Transparent
        Me.Indirizzo.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.Indirizzo.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.Indirizzo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Indirizzo.Location = New System.Drawing.Point(7, 59)
        Me.Indirizzo.Name = "Indirizzo"
        Me.Indirizzo.Size = New System.Drawing.Size(361, 20)
        Me.Indirizzo.TabIndex = 2
        '
        'lblLabel1
        '
        Me.lblLabel1.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel1.Location = New System.Drawing.Point(8, 10)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(260, 18)
        Me.lblLabel1.TabIndex = 0
        Me.lblLabel1.Text = "Questa copia è concessa in licenza d'uso a:"
        '
        'lblLabel3
        '
        Me.lblLabel3.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel3.Location = New System.Drawing.Point(8, 108)
        Me.lblLabel3.Name = "lblLabel3"
        Me.lblLabel3.Size = New System.Drawing.Size(95, 18)
        Me.lblLabel3.TabIndex = 5
        Me.lblLabel3.Text = "Data scadenza:"
        '
        'Scadenza
        '
        Appearance3.BackColor = System.Drawing.Color.White
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance3.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Scadenza.Appearance = Appearance3
        Me.Scadenza.BackColor = System.Drawing.Color.Transparent
        Me.Scadenza.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.Scadenza.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.Scadenza.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Scadenza.Location = New System.Drawing.Point(116, 108)
        Me.Scadenza.Name = "Scadenza"
        Me.Scadenza.Size = New System.Drawing.Size(92, 20)
        Me.Scadenza.TabIndex = 6
        '
        'lblLabel4
        '
        Me.lblLabel4.BackColor = System.Drawing.Color.Transparent
        Me.lblLabel4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLabel4.Location = New System.Drawing.Point(8, 230)
        Me.lblLabel4.Name = "lblLabel4"
        Me.lblLabel4.Size = New System.Drawing.Size(104, 18)
        Me.lblLabel4.TabIndex = 11
        Me.lblLabel4.Text = "Percorso archivi:"
        '
        'Società
        '
        Appearance4.BackColor = System.Drawing.Color.White
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance4.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Società.Appearance = Appearance4
        Me.Società.BackColor = System.Drawing.Color.Transparent
        Me.Società.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.Società.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.Società.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Società.Location = New System.Drawing.Point(7, 37)
        Me.Società.Name = "Società"
        Me.Società.Size = New System.Drawing.Size(361, 20)
        Me.Società.TabIndex = 1
        '
        'PercorsoArchivi
        '
        Me.PercorsoArchivi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PercorsoArchivi.Location = New System.Drawing.Point(6, 250)
        Me.PercorsoArchivi.MaxLength = 0
        Me.PercorsoArchivi.Name = "PercorsoArchivi"
        Me.PercorsoArchivi.Size = New System.Drawing.Size(306, 23)
        Me.PercorsoArchivi.TabIndex = 12
        '
        'BTNSfoglia
        '
        Me.BTNSfoglia.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.BTNSfoglia.Location = New System.Drawing.Point(314, 250)
        Me.BTNSfoglia.Name = "BTNSfoglia"
        Me.BTNSfoglia.Size = New System.Drawing.Size(54, 22)
        Me.BTNSfoglia.TabIndex = 13
        Me.BTNSfoglia.Text = "Sfoglia"
        Me.BTNSfoglia.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'UltraLabel1
        '
        Me.UltraLabel1.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(7, 147)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(104, 18)
        Me.UltraLabel1.TabIndex = 7
        Me.UltraLabel1.Text = "Livello database:"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(165, 148)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(158, 18)
        Me.UltraLabel2.TabIndex = 9
        Me.UltraLabel2.Text = "Livello database richiesto:"
        '
        'LivelloDatabase
        '
        Appearance5.BackColor = System.Drawing.Color.White
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance5.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.MidnightBlue
        Appearance5.TextHAlign = Infragistics.Win.HAlign.Center
        Me.LivelloDatabase.Appearance = Appearance5
        Me.LivelloDatabase.BackColor = System.Drawing.Color.Transparent
        Me.LivelloDatabase.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.LivelloDatabase.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.LivelloDatabase.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LivelloDatabase.Location = New System.Drawing.Point(116, 147)
        Me.LivelloDatabase.Name = "LivelloDatabase"
        Me.LivelloDatabase.Size = New System.Drawing.Size(40, 20)
        Me.LivelloDatabase.TabIndex = 8
        '
        'LivelloDatabaseRichiesto
        '
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Appearance6.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.ForeColor = System.Drawing.Color.MidnightBlue
        Appearance6.TextHAlign = Infragistics.Win.HAlign.Center
        Me.LivelloDatabaseRichiesto.Appearance = Appearance6
        Me.LivelloDatabaseRichiesto.BackColor = System.Drawing.Color.Transparent
        Me.LivelloDatabaseRichiesto.BorderStyleInner = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.LivelloDatabaseRichiesto.BorderStyleOuter = Infragistics.Win.UIElementBorderStyle.RaisedSoft
        Me.LivelloDatabaseRichiesto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LivelloDatabaseRichiesto.Location = New System.Drawing.Point(327, 147)
        Me.LivelloDatabaseRichiesto.Name = "LivelloDatabaseRichiesto"
        Me.LivelloDatabaseRichiesto.Size = New System.Drawing.Size(40, 20)
        Me.LivelloDatabaseRichiesto.TabIndex = 10
        '
        'Settaggi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(373, 331)
        Me.Controls.Add(Me.LivelloDatabaseRichiesto)
        Me.Controls.Add(Me.LivelloDatabase)
        Me.Controls.Add(Me.UltraLabel2)
        Me.Controls.Add(Me.UltraLabel1)
        Me.Controls.Add(Me.BTNSfoglia)
        Me.Controls.Add(Me.PercorsoArchivi)
        Me.Controls.Add(Me.Società)
        Me.Controls.Add(Me.lblLabel4)
        Me.Controls.Add(Me.Scadenza)
        Me.Controls.Add(Me.lblLabel3)
        Me.Controls.Add(Me.NSerie)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.Indirizzo)
        Me.Controls.Add(Me.lblLabel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Settaggi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Login"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PercorsoArchivi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBConferma As System.Windows.Forms.ToolStripButton
    Friend WithEvents NSerie As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Indirizzo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Scadenza As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Società As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PercorsoArchivi As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents BTNSfoglia As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LivelloDatabase As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents LivelloDatabaseRichiesto As Infragistics.Win.Misc.UltraLabel
End Class
