' Sets up the grid columns of the Nominativi form. GestioneColonne adds new unbound columns to the
' top band (band 0) of the grid it is given. GestioneColonneStorico and GestioneColonnePrestazioni
' restyle columns that must already exist in band 1 of the form's UltraGrid1, and each puts them
' into a one-level group keyed "Dettaglio". Those two methods look up different column keys, so
' each only fits child data that has every key it names. All three share one error path: the first
' exception skips the remaining column steps and is shown in a modal Errore dialog.
Imports CometaClass
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

#Region " Codice generato da Progettazione Windows Form "

#Region " Private Methods "

#Region "GESTIONE COLONNE GRID"

    ''' <summary>
    ''' Adds the main-list columns to band 0 one after another with Columns.Add, so the band shows
    ''' them in the order written here. Each Key is the name that later code must use to read a
    ''' cell, and it is not always the caption. Calling this on a band that already has these keys
    ''' may fail on the duplicate key and end up in the Catch below.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try

            ' One variable is reused for every column: each Columns.Add returns a new column,
            ' which the following lines then set up before the next Add replaces it.
            Dim Colonna As UltraGridColumn

            'Colonna definitivo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Definitivo"
            Colonna.Key = "Definitivo"
            Colonna.Width = 40
            ' Shown as a checkbox, so the cell value is expected to be Boolean-like rather than
            ' free text.
            Colonna.Style = ColumnStyle.CheckBox
            ' Row filtering is turned off for the checkbox columns and left on for the text and
            ' date columns.
            Colonna.AllowRowFiltering = DefaultableBoolean.False
            ' The grid uses this CometaClass evaluator instead of its default comparison when the
            ' user groups rows by this column.
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            'Colonna CognomeRagioneSociale1
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            ' The backslash in the caption is plain text: one column holds either a surname or the
            ' first part of a company name.
            Colonna.Header.Caption = "Cognome \ Ragione Sociale 1"
            Colonna.Key = "CognomeRagioneSociale1"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna NomeRagioneSociale2
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia"
            Colonna.Key = "NomeRagioneSociale2"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Indirizzo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Indirizzo"
            Colonna.Key = "Indirizzo"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Comune
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Città"
            Colonna.Key = "Comune"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Stato
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Stato"
            Colonna.Key = "Stato"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna CodiceFiscale
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Codice Fiscale"
            Colonna.Key = "CodiceFiscale"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna PartitaIva
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Partita IVA"
            Colonna.Key = "PartitaIva"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Privacy
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Privacy"
            Colonna.Key = "Privacy"
            Colonna.Width = 60
            Colonna.Style = ColumnStyle.CheckBox
            Colonna.AllowRowFiltering = DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            'Colonna Codice
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            ' Codice, Progressivo and StatoDelNominativo get an empty caption, zero width and
            ' Hidden. Their cells can still be read by key on each row even though the user never
            ' sees them.
            Colonna.Header.Caption = ""
            Colonna.Key = "Codice"
            Colonna.Width = 0
            Colonna.Hidden = True

            'Colonna Progressivo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = ""
            Colonna.Key = "Progressivo"
            Colonna.Width = 0
            Colonna.Hidden = True

            'Colonna StatoDelNominativo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = ""
            Colonna.Key = "StatoDelNominativo"
            Colonna.Width = 0
            Colonna.Hidden = True

            'Colonna IdentificatoIl
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Identificato il"
            Colonna.Key = "IdentificatoIl"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            ' Unbound columns need an explicit DataType; with Date, sorting and filtering compare
            ' values as dates instead of text, e.g. 02/01 after 31/12 of the previous year.
            Colonna.DataType = GetType(Date)

            'Colonna IdentificatoDa
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Identificato Da"
            Colonna.Key = "IdentificatoDa"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Tipo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Società/Persona"
            Colonna.Key = "Tipo"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Natoil
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Nato il"
            Colonna.Key = "Natoil"
            Colonna.Width = 300
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            ' Same Date typing as IdentificatoIl, so birth dates sort and filter by date value.
            Colonna.DataType = GetType(Date)

            'Colonna Email
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Email"
            Colonna.Key = "Email"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Telefono
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Telefono"
            ' The key is "Telefono1" while the caption says "Telefono"; code that reads or fills
            ' this cell must use "Telefono1".
            Colonna.Key = "Telefono1"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Cellulare
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Cellulare"
            Colonna.Key = "Cellulare"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = DefaultableBoolean.True

        Catch ex As Exception
            ' Errore takes the exception through its ex property and shows it modally. Columns
            ' added before the failure stay in the band, and the ones after it are not created.
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Changes the look of columns that already exist in band 1 of UltraGrid1 and adds none. Each
    ''' Colonne("...") lookup needs that key in the bound child data; if one is missing, the Catch
    ''' runs and the columns after it keep their default settings.
    ''' </summary>
    Private Sub GestioneColonneStorico(ByVal Grid As UltraGrid)
        Try

            ' Works on the form's UltraGrid1, so band 1 exists only when the data bound to it has
            ' a child relation. With only a top band, this line throws.
            Dim Banda As UltraGridBand = UltraGrid1.DisplayLayout.Bands(1)
            Dim Colonne As ColumnsCollection = Banda.Columns
            ' Band 1 is set to a single level, so the columns assigned to "Dettaglio" lie in one
            ' row under the group header instead of wrapping onto more lines.
            Banda.LevelCount = 1

            'Gruppo dettaglio
            If Not Banda.Groups.Exists("Dettaglio") Then
                ' The Exists check lets this method, or GestioneColonnePrestazioni, run again on
                ' the same band without adding the same group key a second time.
                Banda.Groups.Add("Dettaglio")
            End If

            'Colonna DataRettifica
            Colonne("DataRettifica").Group = Banda.Groups("Dettaglio")
            Colonne("DataRettifica").Header.Caption = "Data Rettifica"
            Colonne("DataRettifica").AllowRowFiltering = DefaultableBoolean.True
            Colonne("DataRettifica").Width = 80
            ' A click on a date cell selects the whole history row instead of opening the cell for
            ' editing.
            Colonne("DataRettifica").CellClickAction = CellClickAction.RowSelect
            ' The filter operand is shown as a combo, so the user can pick a date from a list
            ' instead of only typing one.
            Colonne("DataRettifica").FilterOperandStyle = FilterOperandStyle.Combo

            'Colonna CognomeRagioneSociale1
            Colonne("CognomeRagioneSociale1").Group = Banda.Groups("Dettaglio")
            Colonne("CognomeRagioneSociale1").Header.Caption = "Cognome \ Ragione Sociale 1"
            Colonne("CognomeRagioneSociale1").AllowRowFiltering = DefaultableBoolean.True
            Colonne("CognomeRagioneSociale1").Width = 250

            'Colonna NomeRagioneSociale2
            Colonne("NomeRagioneSociale2").Group = Banda.Groups("Dettaglio")
            Colonne("NomeRagioneSociale2").Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia"
            Colonne("NomeRagioneSociale2").AllowRowFiltering = DefaultableBoolean.True
            Colonne("NomeRagioneSociale2").Width = 250

            'Colonna Indirizzo
            Colonne("Indirizzo").Group = Banda.Groups("Dettaglio")
            Colonne("Indirizzo").Header.Caption = "Indirizzo"
            Colonne("Indirizzo").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Indirizzo").Width = 200

            'Colonna Comune
            Colonne("Comune").Group = Banda.Groups("Dettaglio")
            Colonne("Comune").Header.Caption = "Città"
            Colonne("Comune").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Comune").Width = 250

            'Colonna Stato
            Colonne("Stato").Group = Banda.Groups("Dettaglio")
            Colonne("Stato").Header.Caption = "Stato"
            Colonne("Stato").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Stato").Width = 250

            'Colonna CodiceFiscale
            Colonne("CodiceFiscale").Group = Banda.Groups("Dettaglio")
            Colonne("CodiceFiscale").Header.Caption = "Codice Fiscale"
            Colonne("CodiceFiscale").AllowRowFiltering = DefaultableBoolean.True
            Colonne("CodiceFiscale").Width = 100

            'Colonna PartitaIva
            Colonne("PartitaIva").Group = Banda.Groups("Dettaglio")
            Colonne("PartitaIva").Header.Caption = "Partita IVA"
            Colonne("PartitaIva").AllowRowFiltering = DefaultableBoolean.True
            Colonne("PartitaIva").Width = 100

            'Colonna Privacy
            Colonne("Privacy").Group = Banda.Groups("Dettaglio")
            Colonne("Privacy").Header.Caption = "Privacy"
            Colonne("Privacy").AllowRowFiltering = DefaultableBoolean.False
            ' Privacy is grouped with the same evaluator as in band 0 but, unlike there, it keeps
            ' its default cell style here.
            Colonne("Privacy").GroupByEvaluator = New CometaGroupByEvaluatorBitmap()
            Colonne("Privacy").Width = 60

            'Colonna StatoRegistrazione
            Colonne("StatoRegistrazione").Group = Banda.Groups("Dettaglio")
            Colonne("StatoRegistrazione").Header.Caption = "Stato Registrazione"
            Colonne("StatoRegistrazione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("StatoRegistrazione").Width = 300

            'Colonna Codice
            Colonne("Codice").Group = Banda.Groups("Dettaglio")
            ' As in band 0, the key columns stay in the group with an empty caption, zero width
            ' and Hidden, so their cells can still be read by key.
            Colonne("Codice").Header.Caption = ""
            Colonne("Codice").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Codice").Width = 0
            Colonne("Codice").Hidden = True

            'Colonna Progressivo
            Colonne("Progressivo").Group = Banda.Groups("Dettaglio")
            Colonne("Progressivo").Header.Caption = ""
            Colonne("Progressivo").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Progressivo").Width = 0
            Colonne("Progressivo").Hidden = True

            'Colonna StatoRegistrazione
            Colonne("StatoRegistrazione").Group = Banda.Groups("Dettaglio")
            Colonne("StatoRegistrazione").Header.Caption = "Stato Registrazione"
            Colonne("StatoRegistrazione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("StatoRegistrazione").Width = 300
            ' The second block for StatoRegistrazione repeats the settings above and also sets
            ' Hidden to False, so the column is shown whatever state it had before.
            Colonne("StatoRegistrazione").Hidden = False

        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Restyles band 1 of UltraGrid1 for service records. It uses the same "Dettaglio" group and
    ''' single level as GestioneColonneStorico, but a different set of keys. It must only run when
    ''' the bound child rows have all of these keys, such as Definitivo, ValoreImmobile and
    ''' CodiceNominativo, or the Catch ends it partway through.
    ''' </summary>
    Private Sub GestioneColonnePrestazioni(ByVal Grid As UltraGrid)
        Try

            ' Like GestioneColonneStorico, this reads UltraGrid1 directly, and it fails if the
            ' bound data has no second band.
            Dim Banda As UltraGridBand = UltraGrid1.DisplayLayout.Bands(1)
            Dim Colonne As ColumnsCollection = Banda.Columns
            Banda.LevelCount = 1

            'Gruppo dettaglio
            If Not Banda.Groups.Exists("Dettaglio") Then
                Banda.Groups.Add("Dettaglio")
            End If

            'Colonna Definitivo
            Colonne("Definitivo").Group = Banda.Groups("Dettaglio")
            Colonne("Definitivo").Header.Caption = "Definitivo"
            Colonne("Definitivo").AllowRowFiltering = DefaultableBoolean.False
            Colonne("Definitivo").Width = 40
            Colonne("Definitivo").Style = ColumnStyle.CheckBox
            Colonne("Definitivo").GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            'Colonna data conclusione concessione
            Colonne("DataConclusioneConcessione").Group = Banda.Groups("Dettaglio")
            ' The key says concession-end date, but the user sees "Data Contratto/Finanziamento".
            ' Go by the key when working with the data.
            Colonne("DataConclusioneConcessione").Header.Caption = "Data Contratto/Finanziamento"
            Colonne("DataConclusioneConcessione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("DataConclusioneConcessione").Width = 180

            'Colonna DataRegistrazione
            Colonne("DataRegistrazione").Group = Banda.Groups("Dettaglio")
            Colonne("DataRegistrazione").Header.Caption = "Data Registrazione"
            Colonne("DataRegistrazione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("DataRegistrazione").Width = 120

            'Colonna Cliente
            Colonne("Cliente").Group = Banda.Groups("Dettaglio")
            Colonne("Cliente").Header.Caption = "Cliente"
            Colonne("Cliente").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Cliente").Width = 180

            'Colonna ValoreImmobile
            Colonne("ValoreImmobile").Group = Banda.Groups("Dettaglio")
            ' The key ValoreImmobile is shown as "Valore operazione"; the caption shown to the
            ' user and the data key are different.
            Colonne("ValoreImmobile").Header.Caption = "Valore operazione"
            Colonne("ValoreImmobile").AllowRowFiltering = DefaultableBoolean.True
            Colonne("ValoreImmobile").Width = 120
            ' Currency style together with right alignment makes the amounts in this column and
            ' the two below line up by their digits.
            Colonne("ValoreImmobile").Style = ColumnStyle.Currency
            Colonne("ValoreImmobile").CellAppearance.TextHAlign = HAlign.Right

            'Colonna ImportoVersato
            Colonne("ImportoVersato").Group = Banda.Groups("Dettaglio")
            Colonne("ImportoVersato").Header.Caption = "Importo versato/erogato"
            Colonne("ImportoVersato").AllowRowFiltering = DefaultableBoolean.True
            Colonne("ImportoVersato").Width = 150
            Colonne("ImportoVersato").Style = ColumnStyle.Currency
            Colonne("ImportoVersato").CellAppearance.TextHAlign = HAlign.Right

            'Colonna DiCuiInContanti
            Colonne("DiCuiInContanti").Group = Banda.Groups("Dettaglio")
            ' Holds the cash share of the amount paid; it is styled like ImportoVersato so the two
            ' can be compared side by side.
            Colonne("DiCuiInContanti").Header.Caption = "Di cui in contanti"
            Colonne("DiCuiInContanti").AllowRowFiltering = DefaultableBoolean.True
            Colonne("DiCuiInContanti").Width = 120
            Colonne("DiCuiInContanti").Style = ColumnStyle.Currency
            Colonne("DiCuiInContanti").CellAppearance.TextHAlign = HAlign.Right

            'Colonna Causale
            Colonne("Causale").Group = Banda.Groups("Dettaglio")
            Colonne("Causale").Header.Caption = "Causale"
            Colonne("Causale").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Causale").Width = 220

            'Colonna Collaboratore
            Colonne("Collaboratore").Group = Banda.Groups("Dettaglio")
            Colonne("Collaboratore").Header.Caption = "Collaboratore"
            Colonne("Collaboratore").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Collaboratore").Width = 250

            'Colonna Dipendenza
            Colonne("Dipendenza").Group = Banda.Groups("Dettaglio")
            Colonne("Dipendenza").Header.Caption = "Dipendenza"
            Colonne("Dipendenza").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Dipendenza").Width = 300

            'Colonna Tipologia
            Colonne("Tipologia").Group = Banda.Groups("Dettaglio")
            Colonne("Tipologia").Header.Caption = "Tipologia"
            Colonne("Tipologia").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Tipologia").Width = 250

            'Colonna NumRegistrazione
            Colonne("NumRegistrazione").Group = Banda.Groups("Dettaglio")
            ' NumRegistrazione, Progressivo, CodiceNominativo and StatoDellaPrestazione are hidden
            ' with zero width. Their cells can still be read by key, for example to link a service
            ' row back to its nominee.
            Colonne("NumRegistrazione").Header.Caption = ""
            Colonne("NumRegistrazione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("NumRegistrazione").Width = 0
            Colonne("NumRegistrazione").Hidden = True

            'Colonna Progressivo
            Colonne("Progressivo").Group = Banda.Groups("Dettaglio")
            Colonne("Progressivo").Header.Caption = ""
            Colonne("Progressivo").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Progressivo").Width = 0
            Colonne("Progressivo").Hidden = True

            'Colonna CodiceNominativo
            Colonne("CodiceNominativo").Group = Banda.Groups("Dettaglio")
            Colonne("CodiceNominativo").Header.Caption = ""
            Colonne("CodiceNominativo").AllowRowFiltering = DefaultableBoolean.True
            Colonne("CodiceNominativo").Width = 0
            Colonne("CodiceNominativo").Hidden = True

            'Colonna StatoDellaPrestazione
            Colonne("StatoDellaPrestazione").Group = Banda.Groups("Dettaglio")
            Colonne("StatoDellaPrestazione").Header.Caption = ""
            Colonne("StatoDellaPrestazione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("StatoDellaPrestazione").Width = 0
            Colonne("StatoDellaPrestazione").Hidden = True

        Catch ex As Exception
            ' Same error handling as the other two methods: the dialog is modal, and any group or
            ' column settings made before the exception stay in place.
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
        End Try
    End Sub

#End Region '"GESTIONE COLONNE GRID"

#End Region

#End Region

End Class
