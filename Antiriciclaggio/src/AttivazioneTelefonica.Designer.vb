<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AttivazioneTelefonica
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
    'Può essere modificata in Progettazione Windows Form .  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AttivazioneTelefonica))
    Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
    Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
    Me.UlbAnnulla = New Infragistics.Win.Misc.UltraButton
    Me.UlbRiprova = New Infragistics.Win.Misc.UltraButton
    Me.Ulbtelefono = New Infragistics.Win.Misc.UltraButton
    Me.PictureBox1 = New System.Windows.Forms.PictureBox
    Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
    Me.Nserie = New Infragistics.Win.Misc.UltraLabel
    Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
    Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
    Me.CodiceAttivazione = New Infragistics.Win.Misc.UltraLabel
    Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
    Me.DataScadenza = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
    Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
    Me.CodiceSblocco = New System.Windows.Forms.MaskedTextBox
    Me.UlbAttiva = New Infragistics.Win.Misc.UltraButton
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataScadenza, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'UltraLabel1
    '
    Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Appearance5.TextHAlign = Infragistics.Win.HAlign.Center
    Me.UltraLabel1.Appearance = Appearance5
    Me.UltraLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UltraLabel1.Location = New System.Drawing.Point(99, 21)
    Me.UltraLabel1.Name = "UltraLabel1"
    Me.UltraLabel1.Size = New System.Drawing.Size(349, 60)
    Me.UltraLabel1.TabIndex = 0
    Me.UltraLabel1.Text = resources.GetString("UltraLabel1.Text")
    '
    'UlbAnnulla
    '
    Me.UlbAnnulla.Location = New System.Drawing.Point(12, 102)
    Me.UlbAnnulla.Name = "UlbAnnulla"
    Me.UlbAnnulla.Size = New System.Drawing.Size(126, 23)
    Me.UlbAnnulla.TabIndex = 1
    Me.UlbAnnulla.Text = "Annullare l'attivazione"
    '
    'UlbRiprova
    '
    Me.UlbRiprova.Location = New System.Drawing.Point(184, 102)
    Me.UlbRiprova.Name = "UlbRiprova"
    Me.UlbRiprova.Size = New System.Drawing.Size(126, 23)
    Me.UlbRiprova.TabIndex = 2
    Me.UlbRiprova.Text = "Riprova l'attivazione"
    '
    'Ulbtelefono
    '
    Me.Ulbtelefono.Location = New System.Drawing.Point(351, 102)
    Me.Ulbtelefono.Name = "Ulbtelefono"
    Me.Ulbtelefono.Size = New System.Drawing.Size(126, 23)
    Me.Ulbtelefono.TabIndex = 3
    Me.Ulbtelefono.Text = "Attivazione Telefonica"
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(12, 21)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
    Me.PictureBox1.TabIndex = 4
    Me.PictureBox1.TabStop = False
    '
    'UltraLabel2
    '
    Appearance4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Appearance4.TextHAlign = Infragistics.Win.HAlign.Center
    Me.UltraLabel2.Appearance = Appearance4
    Me.UltraLabel2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UltraLabel2.Location = New System.Drawing.Point(38, 152)
    Me.UltraLabel2.Name = "UltraLabel2"
    Me.UltraLabel2.Size = New System.Drawing.Size(385, 39)
    Me.UltraLabel2.TabIndex = 5
    Me.UltraLabel2.Text = "Telefonare alla Cyvemex informatica al numero 000.0000000 (Lun-Ven 9-13;14-18) comu" & _
        "nicando i seguenti dati:"
    '
    'Nserie
    '
    Appearance2.BorderAlpha = Infragistics.Win.Alpha.Opaque
    Appearance2.BorderColor = System.Drawing.Color.Black
    Appearance2.TextHAlign = Infragistics.Win.HAlign.Center
    Me.Nserie.Appearance = Appearance2
    Me.Nserie.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Nserie.Location = New System.Drawing.Point(139, 199)
    Me.Nserie.Name = "Nserie"
    Me.Nserie.Size = New System.Drawing.Size(309, 16)
    Me.Nserie.TabIndex = 6
    '
    'UltraLabel3
    '
    Me.UltraLabel3.Location = New System.Drawing.Point(12, 199)
    Me.UltraLabel3.Name = "UltraLabel3"
    Me.UltraLabel3.Size = New System.Drawing.Size(100, 23)
    Me.UltraLabel3.TabIndex = 7
    Me.UltraLabel3.Text = "Numero di serie :"
    '
    'UltraLabel4
    '
    Me.UltraLabel4.Location = New System.Drawing.Point(12, 221)
    Me.UltraLabel4.Name = "UltraLabel4"
    Me.UltraLabel4.Size = New System.Drawing.Size(107, 23)
    Me.UltraLabel4.TabIndex = 9
    Me.UltraLabel4.Text = "Codice Attivazione :"
    '
    'CodiceAttivazione
    '
    Appearance3.TextHAlign = Infragistics.Win.HAlign.Center
    Me.CodiceAttivazione.Appearance = Appearance3
    Me.CodiceAttivazione.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CodiceAttivazione.Location = New System.Drawing.Point(139, 221)
    Me.CodiceAttivazione.Name = "CodiceAttivazione"
    Me.CodiceAttivazione.Size = New System.Drawing.Size(309, 16)
    Me.CodiceAttivazione.TabIndex = 8
    '
    'UltraLabel5
    '
    Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Appearance1.TextHAlign = Infragistics.Win.HAlign.Center
    Me.UltraLabel5.Appearance = Appearance1
    Me.UltraLabel5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UltraLabel5.Location = New System.Drawing.Point(53, 243)
    Me.UltraLabel5.Name = "UltraLabel5"
    Me.UltraLabel5.Size = New System.Drawing.Size(385, 25)
    Me.UltraLabel5.TabIndex = 10
    Me.UltraLabel5.Text = "Dati comunicati dalla Cyvemex Informatica"
    '
    'DataScadenza
    '
    Me.DataScadenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.DataScadenza.Location = New System.Drawing.Point(124, 274)
    Me.DataScadenza.Name = "DataScadenza"
    Me.DataScadenza.Size = New System.Drawing.Size(90, 21)
    Me.DataScadenza.TabIndex = 11
    Me.DataScadenza.Value = Nothing
    '
    'UltraLabel6
    '
    Me.UltraLabel6.Location = New System.Drawing.Point(12, 278)
    Me.UltraLabel6.Name = "UltraLabel6"
    Me.UltraLabel6.Size = New System.Drawing.Size(107, 23)
    Me.UltraLabel6.TabIndex = 12
    Me.UltraLabel6.Text = "Data Scadenza"
    '
    'UltraLabel7
    '
    Me.UltraLabel7.Location = New System.Drawing.Point(12, 317)
    Me.UltraLabel7.Name = "UltraLabel7"
    Me.UltraLabel7.Size = New System.Drawing.Size(107, 23)
    Me.UltraLabel7.TabIndex = 13
    Me.UltraLabel7.Text = "Codice di Sblocco"
    '
    'CodiceSblocco
    '
    Me.CodiceSblocco.Location = New System.Drawing.Point(125, 315)
    Me.CodiceSblocco.Mask = ">AAAA-AAAA-AAAA-AAAA-AAAA-AAAA-AAAA-AAAAAA"
    Me.CodiceSblocco.Name = "CodiceSblocco"
    Me.CodiceSblocco.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
    Me.CodiceSblocco.Size = New System.Drawing.Size(352, 20)
    Me.CodiceSblocco.TabIndex = 13
    '
    'UlbAttiva
    '
    Me.UlbAttiva.Location = New System.Drawing.Point(184, 341)
    Me.UlbAttiva.Name = "UlbAttiva"
    Me.UlbAttiva.Size = New System.Drawing.Size(126, 23)
    Me.UlbAttiva.TabIndex = 16
    Me.UlbAttiva.Text = "Attivazione Telefonica"
    '
    'AttivazioneTelefonica
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(489, 372)
    Me.Controls.Add(Me.UlbAttiva)
    Me.Controls.Add(Me.CodiceSblocco)
    Me.Controls.Add(Me.UltraLabel7)
    Me.Controls.Add(Me.UltraLabel6)
    Me.Controls.Add(Me.DataScadenza)
    Me.Controls.Add(Me.UltraLabel5)
    Me.Controls.Add(Me.UltraLabel4)
    Me.Controls.Add(Me.CodiceAttivazione)
    Me.Controls.Add(Me.UltraLabel3)
    Me.Controls.Add(Me.Nserie)
    Me.Controls.Add(Me.UltraLabel2)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.Ulbtelefono)
    Me.Controls.Add(Me.UlbRiprova)
    Me.Controls.Add(Me.UlbAnnulla)
    Me.Controls.Add(Me.UltraLabel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "AttivazioneTelefonica"
    Me.Text = "Attivazione"
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataScadenza, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents UlbAnnulla As Infragistics.Win.Misc.UltraButton
  Friend WithEvents UlbRiprova As Infragistics.Win.Misc.UltraButton
  Friend WithEvents Ulbtelefono As Infragistics.Win.Misc.UltraButton
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents Nserie As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents CodiceAttivazione As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents DataScadenza As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
  Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
  Friend WithEvents CodiceSblocco As System.Windows.Forms.MaskedTextBox
  Friend WithEvents UlbAttiva As Infragistics.Win.Misc.UltraButton
End Class
