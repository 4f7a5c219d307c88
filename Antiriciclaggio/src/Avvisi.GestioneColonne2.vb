' Adds a fixed set of unbound columns to the first band of a given UltraGrid, each with its own
' caption, key, width and, for some, a display style, alignment, filter setting or group-by
' evaluator. Columns are appended one after another, so their left-to-right order is the order of
' the Add calls below. Cells are reached by each column's Key string, not by the comment above its
' block. Any exception raised while building the layout is caught and handed to an Errore dialog
' through its ex field.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Avvisi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid must already have at least one band, because every column goes into Bands(0); if it
    ''' has none, the index fails and the error dialog is shown.
    ''' </summary>
    Private Sub GestioneColonne2(ByVal Grid As UltraWinGrid.UltraGrid)
        Try
            ' flag contanticontro
            Dim band As UltraGridColumn = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = ""
            band.Key = "Flag"
            band.Width = 40
            ' The same integer-cast style is given to Anomalie below, and both columns also get
            ' the same group-by evaluator.
            band.Style = CType(27, ColumnStyle)
            band.AllowRowFiltering = DefaultableBoolean.False
            ' Grouping by this column goes through this evaluator rather than the grid's default
            ' comparison.
            band.GroupByEvaluator = New CometaGroupByEvaluatorBitmap
            ' Scadenza
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Giorni alla scadenza"
            band.Key = "Scadenza"
            band.Width = 150
            band.AllowRowFiltering = DefaultableBoolean.False
            ' DataConclusioneConcessione
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Data Contratto/Finanziamento"
            band.Key = "DataConclusioneConcessione"
            band.Width = 180
            band.AllowRowFiltering = DefaultableBoolean.False
            ' RoleA
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Venditore/Locatore/Richiedente"
            ' The key is Cliente even though the block comment says RoleA; code that reads this
            ' column must use the Key.
            band.Key = "Cliente"
            band.Width = 180
            ' Cliente is the only column whose row filtering is set to True; every other visible
            ' column sets it to False.
            band.AllowRowFiltering = DefaultableBoolean.True
            ' SoggettoDerivato
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Per conto di"
            band.Key = "PerContoDi"
            band.Width = 180
            band.AllowRowFiltering = DefaultableBoolean.False
            ' RoleB
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Acquirente/Conduttore/Istituto di credito"
            band.Key = "Controparte"
            band.Width = 180
            band.AllowRowFiltering = DefaultableBoolean.False
            ' ValoreImmobile
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Valore operazione"
            band.Key = "ValoreImmobile"
            band.Width = 120
            ' Valore operazione, Importo versato/erogato and Di cui in contanti share this style
            ' cast and right alignment.
            band.Style = CType(20, ColumnStyle)
            band.AllowRowFiltering = DefaultableBoolean.False
            band.CellAppearance.TextHAlign = HAlign.Right
            ' ImportoVersato
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Importo versato/erogato"
            band.Key = "ImportoVersato"
            band.Width = 150
            band.Style = CType(20, ColumnStyle)
            band.AllowRowFiltering = DefaultableBoolean.False
            band.CellAppearance.TextHAlign = HAlign.Right
            ' DiCuiInContanti
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Di cui in contanti"
            band.Key = "DiCuiInContanti"
            band.Width = 120
            band.Style = CType(20, ColumnStyle)
            band.AllowRowFiltering = DefaultableBoolean.False
            band.CellAppearance.TextHAlign = HAlign.Right
            ' Causale
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Causale"
            band.Key = "Causale"
            band.Width = 220
            band.AllowRowFiltering = DefaultableBoolean.False
            ' Collaboratore
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Collaboratore"
            band.Key = "Collaboratore"
            band.Width = 250
            band.AllowRowFiltering = DefaultableBoolean.False
            ' Anomalie
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Anomalie"
            band.Key = "Anomalie"
            band.Width = 70
            band.Style = CType(27, ColumnStyle)
            band.AllowRowFiltering = DefaultableBoolean.False
            band.GroupByEvaluator = New CometaGroupByEvaluatorBitmap
            ' Dipendenza
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Dipendenza"
            band.Key = "Dipendenza"
            band.Width = 300
            band.AllowRowFiltering = DefaultableBoolean.False
            ' Tipologia
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "Tipologia"
            band.Key = "Tipologia"
            band.Width = 250
            band.AllowRowFiltering = DefaultableBoolean.False
            ' NumRegistrazione
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            ' NumRegistrazione, Progressivo and StatoDellaPrestazione are hidden with zero width,
            ' so rows still carry their values without showing them. These three never set
            ' AllowRowFiltering, so the grid's default applies to them.
            band.Header.Caption = ""
            band.Key = "NumRegistrazione"
            band.Width = 0
            band.Hidden = True
            ' Progressivo
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = ""
            band.Key = "Progressivo"
            band.Width = 0
            band.Hidden = True
            ' StatoDellaPrestazione
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = ""
            band.Key = "StatoDellaPrestazione"
            band.Width = 0
            band.Hidden = True
            ' IDSegnalazione
            band = Grid.DisplayLayout.Bands(0).Columns.Add()
            band.Header.Caption = "N° segnalazione"
            band.Key = "IDSegnalazione"
            band.Width = 120
            ' N° segnalazione is explicitly visible, unlike the three identifier columns added
            ' just before it.
            band.Hidden = False
            band.AllowRowFiltering = DefaultableBoolean.False

        Catch ex As Exception
            ' Only the exception is passed to the dialog, and ShowDialog blocks until it is
            ' closed; columns added before the failure stay in the grid.
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

End Class
