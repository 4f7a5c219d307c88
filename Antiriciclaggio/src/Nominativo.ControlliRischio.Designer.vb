Partial Class Nominativo
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form"

    Friend WithEvents TSBImportaDaCometa As System.Windows.Forms.ToolStripButton
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents pagCriteri2 As System.Windows.Forms.TabControl
    Friend WithEvents pagDatiPrincipali As System.Windows.Forms.TabPage
    Friend WithEvents pagCriteriCliente As System.Windows.Forms.TabPage
    Friend WithEvents grpSvolgimento As System.Windows.Forms.GroupBox
    Friend WithEvents rdbMandato As System.Windows.Forms.RadioButton
    Friend WithEvents rdbIncarico As System.Windows.Forms.RadioButton
    Friend WithEvents txtAttEconomica As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblAttEconomica As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grpPrestazione As System.Windows.Forms.GroupBox
    Friend WithEvents rdbPrestazioneOccasionale As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPrestazioneContinuativa As System.Windows.Forms.RadioButton
    Friend WithEvents grpOperazione As System.Windows.Forms.GroupBox
    Friend WithEvents rdbCessRilAzienda As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLocazione As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCompravendita As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAltro As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAffAzienda As System.Windows.Forms.RadioButton
    Friend WithEvents lblComportamento As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtComportamento As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grpNaturaGiuridica As System.Windows.Forms.GroupBox
    Friend WithEvents rdbSocCapitali As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSocPersone As System.Windows.Forms.RadioButton
    Friend WithEvents rdbDittaPersona As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents grpAttSvolta As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbAttAnomala As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAttNorma As System.Windows.Forms.RadioButton
    Friend WithEvents grpComportamentoOperazione As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbCompAnomalo As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCompNorma As System.Windows.Forms.RadioButton
    Friend WithEvents grpArea As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbExtraUE As System.Windows.Forms.RadioButton
    Friend WithEvents rdbUE As System.Windows.Forms.RadioButton
    Friend WithEvents rdbPaeseRischio As System.Windows.Forms.RadioButton
    Friend WithEvents ValutazioneTotaleRischioClienti As System.Windows.Forms.MaskedTextBox
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ValutazioneNaturaGiuridica As System.Windows.Forms.NumericUpDown
    Friend WithEvents ValutazioneComportamento As System.Windows.Forms.NumericUpDown
    Friend WithEvents ValutazioneAttivita As System.Windows.Forms.NumericUpDown
    Friend WithEvents ValutazioneArea As System.Windows.Forms.NumericUpDown
    Friend WithEvents GBTitolariEffettivi As System.Windows.Forms.GroupBox
    Friend WithEvents UltraGrid2 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents rbTitolareEffettivoNO As System.Windows.Forms.RadioButton
    Friend WithEvents rbTitolareEffettivoSI As System.Windows.Forms.RadioButton
    Friend WithEvents BTNRimuoviTitolare As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungiTitolare As System.Windows.Forms.Button
    Friend WithEvents pagCriteri1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpFreqDurata As System.Windows.Forms.GroupBox
    Friend WithEvents ValutazioneFreqDurata As System.Windows.Forms.NumericUpDown
    Friend WithEvents rdbContinuativo As System.Windows.Forms.RadioButton
    Friend WithEvents UltraLabel39 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbFrequente As System.Windows.Forms.RadioButton
    Friend WithEvents rdbOccasionale As System.Windows.Forms.RadioButton
    Friend WithEvents grpAmmontare As System.Windows.Forms.GroupBox
    Friend WithEvents rdbAlto As System.Windows.Forms.RadioButton
    Friend WithEvents ValutazioneAmmontare As System.Windows.Forms.NumericUpDown
    Friend WithEvents UltraLabel40 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents rdbMedio As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBasso As System.Windows.Forms.RadioButton
    Friend WithEvents grpModalitaSvolgimento As System.Windows.Forms.GroupBox
#End Region

End Class
