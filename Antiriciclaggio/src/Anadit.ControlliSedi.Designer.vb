Partial Class Anadit
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatoResidenzaLegaleRappresentante As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelProvinciaResidenzaLegaleRappresentante As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ProvinciaResidenzaLegaleRappresentante As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ComuneResidenzaLegaleRappresentante As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents IndirizzoResidenzaLegaleRappresentante As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel21 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents StatoSedeLegale As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelProvinciaSedeLegale As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ProvinciaSedeLegale As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ComuneSedeLegale As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents IndirizzoSedeLegale As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents StatoUnitàOperativa As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel22 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelProvinciaUnitàOperativa As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ProvinciaUnitàOperativa As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ComuneUnitàOperativa As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents Lab_PartitaIva As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents PartitaIva As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Ditta As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents StatoUnitàOperativaDipendenze As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLabelProvinciaUnitàOperativaDipendenze As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ProvinciaUnitàOperativaDipendenze As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents ComuneUnitàOperativaDipendenze As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents BTNRimuovi As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi As System.Windows.Forms.Button
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents BTNProgrammaFirmaDigitale As System.Windows.Forms.Button
    Friend WithEvents ProgrammaFirmaDigitale As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel25 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor4 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents Stili As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents IndirizzoUnitàOperativaDipendenze As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel28 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
