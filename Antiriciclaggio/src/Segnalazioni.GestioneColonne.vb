' Defines the column layout of the reporting form's Infragistics grids: one method adds three
' columns to the top band of the grid it is given, and two others set up the child band, either as
' a detail list of transactions or as a history of sends. Both child-band methods work on band 1
' of UltraGrid1. They expect that band to already hold columns with the listed keys, so they can
' run only after the child data is bound. Each method catches any exception and passes it to an
' Errore form shown modally, so a failure never reaches the caller.
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Segnalazioni
    Inherits System.Windows.Forms.Form

#Region "Definizione Colonne Griglia Segnalazioni"
    ''' <summary>
    ''' Creates the top-band columns from scratch with Columns.Add and then assigns each one a key,
    ''' caption and width, so the keys must match the field names the band's data uses for these
    ''' columns to be filled.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try
            Dim Colonna As UltraGridColumn
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "N° segnalazione"
            Colonna.Key = "IDSegnalazione"
            Colonna.Width = 100
            Colonna.Hidden = False

            ' ProgRettifica is given a width of zero as well as being hidden, so it takes no space
            ' even if something later unhides it.
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "ProgRettifica"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Data segnalazione"
            Colonna.Key = "QA-DATASEGNALAZIONE"
            Colonna.Width = 130
            Colonna.Hidden = False

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Configures the detail columns of band 1, the rows nested under each report. Every column is
    ''' fetched by key, and a missing key raises an exception, so all later columns in the method
    ''' stay unconfigured.
    ''' </summary>
    Private Sub GestioneColonnePrestazioni(ByVal Grid As UltraGrid)
        Try
            Dim oGrid As UltraGridBand
            Dim Colonne As ColumnsCollection

            oGrid = UltraGrid1.DisplayLayout.Bands(1)
            Colonne = oGrid.Columns
            ' One level per row means every column in the group sits on a single line instead of
            ' wrapping onto stacked levels.
            oGrid.LevelCount = 1

            ' The group is created only when it is absent, so calling this method again on the
            ' same band reuses "Dettaglio" instead of adding a duplicate key.
            If Not oGrid.Groups.Exists("Dettaglio") Then
                oGrid.Groups.Add("Dettaglio")
            End If

            Colonne("Definitivo").Group = oGrid.Groups("Dettaglio")
            Colonne("Definitivo").Header.Caption = "Definitivo"
            Colonne("Definitivo").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonne("Definitivo").Width = 40
            ' The style is set from a numeric value cast to ColumnStyle, not from a named member.
            ' Filtering is turned off for this narrow column.
            Colonne("Definitivo").Style = CType(27, ColumnStyle)
            ' A custom evaluator decides how rows are grouped when the user groups by Definitivo.
            Colonne("Definitivo").GroupByEvaluator = New CometaGroupByEvaluatorBitmap


            Colonne("DataRegistrazione").Group = oGrid.Groups("Dettaglio")
            Colonne("DataRegistrazione").Header.Caption = "Data Registrazione"
            Colonne("DataRegistrazione").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("DataRegistrazione").Width = 120

            Colonne("Tipologia").Group = oGrid.Groups("Dettaglio")
            Colonne("Tipologia").Header.Caption = "Tipologia"
            Colonne("Tipologia").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("Tipologia").Width = 250

            Colonne("Cliente").Group = oGrid.Groups("Dettaglio")
            Colonne("Cliente").Header.Caption = "Cliente"
            Colonne("Cliente").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("Cliente").Width = 180

            Colonne("ValoreImmobile").Group = oGrid.Groups("Dettaglio")
            Colonne("ValoreImmobile").Header.Caption = "Valore operazione"
            Colonne("ValoreImmobile").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("ValoreImmobile").Width = 120
            ' The three amount columns share this treatment: Double style for numeric editing and
            ' display, and right alignment so the figures line up.
            Colonne("ValoreImmobile").Style = ColumnStyle.Double
            Colonne("ValoreImmobile").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            Colonne("ImportoVersato").Group = oGrid.Groups("Dettaglio")
            Colonne("ImportoVersato").Header.Caption = "Importo versato/erogato"
            Colonne("ImportoVersato").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("ImportoVersato").Width = 150
            Colonne("ImportoVersato").Style = ColumnStyle.Double
            Colonne("ImportoVersato").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right


            Colonne("DiCuiInContanti").Group = oGrid.Groups("Dettaglio")
            Colonne("DiCuiInContanti").Header.Caption = "Di cui in contanti"
            Colonne("DiCuiInContanti").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("DiCuiInContanti").Width = 120
            Colonne("DiCuiInContanti").Style = ColumnStyle.Double
            Colonne("DiCuiInContanti").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right


            Colonne("Causale").Group = oGrid.Groups("Dettaglio")
            Colonne("Causale").Header.Caption = "Causale"
            Colonne("Causale").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("Causale").Width = 220

            Colonne("Collaboratore").Group = oGrid.Groups("Dettaglio")
            Colonne("Collaboratore").Header.Caption = "Collaboratore"
            Colonne("Collaboratore").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("Collaboratore").Width = 250

            Colonne("Dipendenza").Group = oGrid.Groups("Dettaglio")
            Colonne("Dipendenza").Header.Caption = "Dipendenza"
            Colonne("Dipendenza").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("Dipendenza").Width = 300

            ' The last four columns stay in the band at zero width and hidden, so their values
            ' remain on each row for code to read without being shown.
            Colonne("NumRegistrazione").Group = oGrid.Groups("Dettaglio")
            Colonne("NumRegistrazione").Header.Caption = ""
            Colonne("NumRegistrazione").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("NumRegistrazione").Width = 0
            Colonne("NumRegistrazione").Hidden = True

            Colonne("Progressivo").Group = oGrid.Groups("Dettaglio")
            Colonne("Progressivo").Header.Caption = ""
            Colonne("Progressivo").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("Progressivo").Width = 0
            Colonne("Progressivo").Hidden = True


            Colonne("StatoDellaPrestazione").Group = oGrid.Groups("Dettaglio")
            Colonne("StatoDellaPrestazione").Header.Caption = ""
            Colonne("StatoDellaPrestazione").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("StatoDellaPrestazione").Width = 0
            Colonne("StatoDellaPrestazione").Hidden = True

            ' Here IDSegnalazione is hidden because the parent row already shows the report
            ' number. The history layout shows it instead.
            Colonne("IDSegnalazione").Group = oGrid.Groups("Dettaglio")
            Colonne("IDSegnalazione").Header.Caption = ""
            Colonne("IDSegnalazione").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("IDSegnalazione").Width = 0
            Colonne("IDSegnalazione").Hidden = True

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Sets up band 1 as a history view with send date, report number and report date visible,
    ''' using the same "Dettaglio" group and one-level layout as the detail view.
    ''' </summary>
    Private Sub GestioneColonneStorico(ByVal Grid As UltraGrid)
        Try
            Dim oGrid As UltraGridBand
            Dim Colonne As ColumnsCollection

            oGrid = UltraGrid1.DisplayLayout.Bands(1)
            Colonne = oGrid.Columns
            oGrid.LevelCount = 1

            If Not oGrid.Groups.Exists("Dettaglio") Then
                oGrid.Groups.Add("Dettaglio")
            End If

            Colonne("QA-DATAINVIO").Group = oGrid.Groups("Dettaglio")
            Colonne("QA-DATAINVIO").Header.Caption = "Data invio"
            Colonne("QA-DATAINVIO").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("QA-DATAINVIO").Width = 130

            Colonne("IDSegnalazione").Group = oGrid.Groups("Dettaglio")
            Colonne("IDSegnalazione").Header.Caption = "N° segnalazione"
            Colonne("IDSegnalazione").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("IDSegnalazione").Width = 100

            ' ProgRettifica shares the "N° segnalazione" caption but is hidden at zero width and
            ' cannot be filtered, so only IDSegnalazione shows that caption.
            Colonne("ProgRettifica").Group = oGrid.Groups("Dettaglio")
            Colonne("ProgRettifica").Header.Caption = "N° segnalazione"
            Colonne("ProgRettifica").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonne("ProgRettifica").Width = 0
            Colonne("ProgRettifica").Hidden = True

            Colonne("QA-DATASEGNALAZIONE").Group = oGrid.Groups("Dettaglio")
            Colonne("QA-DATASEGNALAZIONE").Header.Caption = "Data segnalazione"
            Colonne("QA-DATASEGNALAZIONE").AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            Colonne("QA-DATASEGNALAZIONE").Width = 130

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

#End Region

End Class
