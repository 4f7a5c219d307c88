Partial Class Nominativo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Nominativo))
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        '
        'TSBChiudi
        '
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
        'TSBRegistra
        '
        Me.TSBRegistra.AutoToolTip = False
        Me.TSBRegistra.Image = CType(resources.GetObject("TSBRegistra.Image"), System.Drawing.Image)
        Me.TSBRegistra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBRegistra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBRegistra.Name = "TSBRegistra"
        Me.TSBRegistra.Size = New System.Drawing.Size(73, 26)
        Me.TSBRegistra.Text = "Registra"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'TSLLabel1
        '
        Me.TSLLabel1.Image = CType(resources.GetObject("TSLLabel1.Image"), System.Drawing.Image)
        Me.TSLLabel1.Name = "TSLLabel1"
        Me.TSLLabel1.Size = New System.Drawing.Size(167, 26)
        Me.TSLLabel1.Text = "Campi gialli obbligatori per UIF"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'TSBImportaDaCometa
        '
        Me.TSBImportaDaCometa.AutoToolTip = False
        Me.TSBImportaDaCometa.Image = CType(resources.GetObject("TSBImportaDaCometa.Image"), System.Drawing.Image)
        Me.TSBImportaDaCometa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBImportaDaCometa.Name = "TSBImportaDaCometa"
        Me.TSBImportaDaCometa.Size = New System.Drawing.Size(177, 26)
        Me.TSBImportaDaCometa.Text = "Importa da Cometa Immobiliare"
        Me.TSBImportaDaCometa.Visible = False
        '
        'Panello
        '
        Me.Panello.Controls.Add(Me.tabModelloValutazioneRischio)
        Me.Panello.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panello.Location = New System.Drawing.Point(0, 0)
        Me.Panello.Name = "Panello"
        Me.Panello.Size = New System.Drawing.Size(803, 527)
        Me.Panello.TabIndex = 4
        '
        'tabModelloValutazioneRischio
        '
        Me.tabModelloValutazioneRischio.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabModelloValutazioneRischio.Controls.Add(Me.UltraTabPageControl1)
        Me.tabModelloValutazioneRischio.Controls.Add(Me.UltraTabPageControl2)
        Me.tabModelloValutazioneRischio.Controls.Add(Me.UltraTabPageControl3)
        Me.tabModelloValutazioneRischio.Controls.Add(Me.UltraTabPageControl4)
        Me.tabModelloValutazioneRischio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabModelloValutazioneRischio.Location = New System.Drawing.Point(0, 0)
        Me.tabModelloValutazioneRischio.Margin = New System.Windows.Forms.Padding(0)
        Me.tabModelloValutazioneRischio.Name = "tabModelloValutazioneRischio"
        Me.tabModelloValutazioneRischio.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabModelloValutazioneRischio.Size = New System.Drawing.Size(803, 527)
        Me.tabModelloValutazioneRischio.TabIndex = 0
        Me.tabModelloValutazioneRischio.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.SingleRowSizeToFit
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "Dettaglio"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "Dati identificativi"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Allegati"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Valutazione rischio"
        Me.tabModelloValutazioneRischio.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(799, 501)
        '
        'Nominativo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 556)
        Me.Controls.Add(Me.Panello)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Nominativo"
        Me.Text = "Nominativo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl1.PerformLayout()
        Me.GBSocietà.ResumeLayout(False)
        Me.GBSocietà.PerformLayout()
        CType(Me.TipoSocietà, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataCostituzioneSocietà, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormaSocietaria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RagioneSociale2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RagioneSociale1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBPersonaFisica.ResumeLayout(False)
        Me.GBPersonaFisica.PerformLayout()
        CType(Me.Cognome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBDatiComuni.ResumeLayout(False)
        Me.GBDatiComuni.PerformLayout()
        CType(Me.CodiceFiscaleSocietà, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipologiaOperatore2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipologiaOperatore1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Annotazioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Email, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cellulare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Telefono2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Telefono1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBResidenzaDomicilio.ResumeLayout(False)
        Me.GBResidenzaDomicilio.PerformLayout()
        CType(Me.Stato, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PartitaIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Provincia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Comune, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Indirizzo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.GBTitolariEffettivi.ResumeLayout(False)
        Me.GBTitolariEffettivi.PerformLayout()
        CType(Me.UltraGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBRappresentantiSocietà.ResumeLayout(False)
        CType(Me.UltraGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBDatiIdentificazione.ResumeLayout(False)
        Me.GBDatiIdentificazione.PerformLayout()
        CType(Me.CAB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ABINumeroIscrizione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataRettifica, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdentificatoDa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IdentificatoIl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoIdentificazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoAttività, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBPersonaFisica2.ResumeLayout(False)
        Me.GBPersonaFisica2.PerformLayout()
        CType(Me.StatoNascita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodiceFiscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Provincia2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBDocumentoIdentificativo.ResumeLayout(False)
        Me.GBDocumentoIdentificativo.PerformLayout()
        CType(Me.Provincia3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentoRilasciatoda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ValidoFinoA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentoRilasciatodalComune, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataRilascioDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumeroDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TipoDocumento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComuneNascita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Natoil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GBSesso2.ResumeLayout(False)
        Me.GBSesso2.PerformLayout()
        Me.UltraTabPageControl3.ResumeLayout(False)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.pagCriteri2.ResumeLayout(False)
        Me.pagDatiPrincipali.ResumeLayout(False)
        Me.pagDatiPrincipali.PerformLayout()
        CType(Me.txtComportamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOperazione.ResumeLayout(False)
        Me.grpOperazione.PerformLayout()
        Me.grpSvolgimento.ResumeLayout(False)
        Me.grpSvolgimento.PerformLayout()
        CType(Me.txtAttEconomica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPrestazione.ResumeLayout(False)
        Me.grpPrestazione.PerformLayout()
        Me.pagCriteriCliente.ResumeLayout(False)
        Me.pagCriteriCliente.PerformLayout()
        Me.grpArea.ResumeLayout(False)
        Me.grpArea.PerformLayout()
        CType(Me.ValutazioneArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpComportamentoOperazione.ResumeLayout(False)
        Me.grpComportamentoOperazione.PerformLayout()
        CType(Me.ValutazioneComportamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAttSvolta.ResumeLayout(False)
        Me.grpAttSvolta.PerformLayout()
        CType(Me.ValutazioneAttivita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNaturaGiuridica.ResumeLayout(False)
        Me.grpNaturaGiuridica.PerformLayout()
        CType(Me.ValutazioneNaturaGiuridica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagCriteri1.ResumeLayout(False)
        Me.pagCriteri1.PerformLayout()
        Me.grpAreaGeoDest.ResumeLayout(False)
        Me.grpAreaGeoDest.PerformLayout()
        CType(Me.ValutazioneAreaOperazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRagionevolezza.ResumeLayout(False)
        Me.grpRagionevolezza.PerformLayout()
        CType(Me.ValutazioneRagionevolezza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFreqDurata.ResumeLayout(False)
        Me.grpFreqDurata.PerformLayout()
        CType(Me.ValutazioneFreqDurata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAmmontare.ResumeLayout(False)
        Me.grpAmmontare.PerformLayout()
        CType(Me.ValutazioneAmmontare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpModalitaSvolgimento.ResumeLayout(False)
        Me.grpModalitaSvolgimento.PerformLayout()
        CType(Me.ValutazioneSvolgimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTipologia.ResumeLayout(False)
        Me.grpTipologia.PerformLayout()
        CType(Me.ValutazioneTipologia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panello.ResumeLayout(False)
        CType(Me.tabModelloValutazioneRischio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabModelloValutazioneRischio.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
