Partial Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBChiudi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBAggiorna As System.Windows.Forms.ToolStripButton
    Friend WithEvents UltraGrid1 As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBInserimento As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBVariazione As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBElimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBPrivacy As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSBStampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBRistampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents TSBVisualizzazione As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSBNormale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBStorico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBPrestazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UltraGridBagLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSDStampa As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TSMScheda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents picSchedaIdentificazioneCliente As System.Windows.Forms.PictureBox
    Friend WithEvents TSMIdentificazioneCliente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelloValutazioneRischioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ListaNominativiattiviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument4 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SMIdentificazioneClienteStandard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMIdentificazioneClienteRegistroMediatoriCreditizi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SMIdentificazioneClienteRegistroAgentiImmobiliari As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument5 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument6 As System.Drawing.Printing.PrintDocument
    Friend WithEvents picAdeguataVerificaDellaClientela1 As System.Windows.Forms.PictureBox
    Friend WithEvents picAdeguataVerificaDellaClientela2 As System.Windows.Forms.PictureBox
    Friend WithEvents picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi2 As System.Windows.Forms.PictureBox
    Friend WithEvents picAdeguataIdentificazioneDellaClientelaMediatoriCreditizi1 As System.Windows.Forms.PictureBox
End Class
