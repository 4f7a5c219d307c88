Partial Class Segnalazione
    Inherits System.Windows.Forms.Form

    Friend WithEvents QBPROVINCIAUNITAOPERATIVA As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents QBCOMUNEUNITAOPERATIVA As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBoxQB5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxQB7 As System.Windows.Forms.GroupBox
    Friend WithEvents QBSTATORESLEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblQBSTATORESLEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblQBPROVINCIACOMUNERESLEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QBPROVINCIARESLEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents QBCOMUNERESIDENZALEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents QBCODICEFISCALELEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQBCODICEFISCALELEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblQBPROVINCIACOMUNENASCITALEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblQBDATANASCITALEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QBCOGNOMELEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQBCOGNOMELEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QBPROVINCIANASCITALEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents QBCOMUNENASCITALEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents QBDATANASCITALEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents GroupBoxQB6 As System.Windows.Forms.GroupBox
    Friend WithEvents QBSESSOLEGALERAPPRM As System.Windows.Forms.RadioButton
    Friend WithEvents QBSESSOLEGALERAPPRF As System.Windows.Forms.RadioButton
    Friend WithEvents QBNOMELEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQBNOMEELEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QBSTATONASCITALEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblQBSTATONASCITALEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QBINDIRIZZOLEGALERAPPR As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQBINDIRIZZOLEGALERAPPR As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor4 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraComboEditor5 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraDateTimeEditor1 As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraComboEditor6 As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblQuadroD As System.Windows.Forms.Label
    Friend WithEvents lblQuadroB1 As System.Windows.Forms.Label
    Friend WithEvents lblQuadroB2 As System.Windows.Forms.Label
    Friend WithEvents lblQuadroF As System.Windows.Forms.Label
    Friend WithEvents lblQuadroA As System.Windows.Forms.Label
    Friend WithEvents GroupBoxQA1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQADATASEGNALAZIONE As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QADATASEGNALAZIONE As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents lblQADATAINVIO As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents QADATAINVIO As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents BTNRimuovi1 As System.Windows.Forms.Button
    Friend WithEvents BTNAggiungi1 As System.Windows.Forms.Button
    Friend WithEvents lblIDSegnalazione As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents IDSegnalazione As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQuadroE As System.Windows.Forms.Label

End Class
