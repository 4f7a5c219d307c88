' Belongs to the Avvisi form and does two jobs: it tells callers whether any of four expandable
' group boxes is open, and it defines the column layout of a grid's top band. GestioneColonne1
' adds columns one after another to band 0, so their order on screen follows the order of the
' blocks below. Both methods catch any exception and show it in an Errore dialog instead of
' letting it propagate.
Imports CometaClass

Partial Public Class Avvisi
    Inherits System.Windows.Forms.Form

    Public Function EsistenzaDiAvvisi() As Boolean
        Try
            ' Uses Or rather than OrElse, so all four Expanded properties are read; the result is
            ' True if at least one box is expanded, for example when only box 3 is open.
            If UltraExpandableGroupBox1.Expanded = True Or UltraExpandableGroupBox2.Expanded = True _
            Or UltraExpandableGroupBox3.Expanded = True Or UltraExpandableGroupBox4.Expanded = True Then

                Return True

            Else

                Return False

            End If
        Catch ex As Exception
            'lingua
            Dim fm_e As New Errore
            ' No Return follows this dialog, so when an exception is caught the function ends and
            ' Visual Basic returns the Boolean default, False.
            fm_e.ex = ex
            fm_e.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Takes the grid from the caller and appends thirteen columns to its band 0; it sets the
    ''' layout only and fills no rows.
    ''' </summary>
    Private Sub GestioneColonne1(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)

        Dim column As Infragistics.Win.UltraWinGrid.UltraGridColumn

        Try


            'Colonne del Database
            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "" 'lingua
            ' The Key is how rows and code address the column, while the caption is only the
            ' visible header, which is empty for this checkbox column.
            column.Key = "Flag"
            column.Width = 40
            column.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' This checkbox column gets a CometaGroupByEvaluatorBitmap as its group-by evaluator,
            ' which the grid uses when rows are grouped by this column; Privacy below is set up
            ' the same way.
            column.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Giorni alla scadenza" 'lingua
            column.Key = "Scadenza"
            column.Width = 150
            ' Row filtering is switched off on every visible column, so the grid offers no
            ' per-column filter on any of them.
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Cognome \ Ragione Sociale 1" 'lingua
            column.Key = "CognomeRagioneSociale1"
            column.Width = 250
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia" 'lingua
            column.Key = "NomeRagioneSociale2"
            column.Width = 250
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Indirizzo" 'lingua
            column.Key = "Indirizzo"
            column.Width = 200
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Città" 'lingua
            column.Key = "Comune"
            column.Width = 250
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Stato" 'lingua
            column.Key = "Stato"
            column.Width = 250
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Codice Fiscale" 'lingua
            column.Key = "CodiceFiscale"
            column.Width = 110
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Partita IVA" 'lingua
            column.Key = "PartitaIva"
            column.Width = 100
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = "Privacy" 'lingua
            column.Key = "Privacy"
            column.Width = 60
            column.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            column.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            column.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = ""
            column.Key = "Codice"
            column.Width = 0
            ' The last three columns are hidden with zero width, so their values stay reachable by
            ' key on each row but never appear.
            column.Hidden = True

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = ""
            column.Key = "Progressivo"
            column.Width = 0
            column.Hidden = True

            column = Grid.DisplayLayout.Bands(0).Columns.Add()
            column.Header.Caption = ""
            column.Key = "StatoDelNominativo"
            column.Width = 0
            column.Hidden = True

        Catch ex As Exception
            'lingua
            Dim fm_e As New Errore
            ' If one Add or property assignment fails, the columns added before it stay on the
            ' grid and the later ones are skipped.
            fm_e.ex = ex
            fm_e.ShowDialog()
        End Try

    End Sub


End Class
