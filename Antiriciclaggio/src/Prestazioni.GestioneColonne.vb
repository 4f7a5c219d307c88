Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form

#Region "GESTIONE COLONNE GRID"

    ''' <summary>
    ''' Adds the service columns to band 0, one per column of the Testata table that RiempiGrid
    ''' builds. The keys are the ones the handlers read (Definitivo, NumRegistrazione,
    ''' Progressivo, StatoDellaPrestazione); the order of the blocks is the order on screen.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try

            Dim Colonna As UltraGridColumn

            'Colonna Definitivo (immagine di ImageList1 o DBNull)
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Definitivo"
            Colonna.Key = "Definitivo"
            Colonna.Width = 40
            Colonna.Style = ColumnStyle.Image
            Colonna.AllowRowFiltering = DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            'Colonna DataConclusioneConcessione
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Data Contratto/Finanziamento"
            Colonna.Key = "DataConclusioneConcessione"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            Colonna.DataType = GetType(Date)

            'Colonna DataRegistrazione
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Data Registrazione"
            Colonna.Key = "DataRegistrazione"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            Colonna.DataType = GetType(Date)

            'Colonna Cliente
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Venditore/Locatore/Richiedente"
            Colonna.Key = "Cliente"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna PerContoDi
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Per conto di"
            Colonna.Key = "PerContoDi"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Controparte
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Acquirente/Conduttore/Istituto di credito"
            Colonna.Key = "Controparte"
            Colonna.Width = 180
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna ValoreImmobile
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Valore operazione"
            Colonna.Key = "ValoreImmobile"
            Colonna.Width = 120
            Colonna.Style = ColumnStyle.DoubleNonNegative
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            Colonna.CellAppearance.TextHAlign = HAlign.Right

            'Colonna ImportoVersato
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Importo versato/erogato"
            Colonna.Key = "ImportoVersato"
            Colonna.Width = 150
            Colonna.Style = ColumnStyle.DoubleNonNegative
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            Colonna.CellAppearance.TextHAlign = HAlign.Right

            'Colonna DiCuiInContanti
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Di cui in contanti"
            Colonna.Key = "DiCuiInContanti"
            Colonna.Width = 120
            Colonna.Style = ColumnStyle.DoubleNonNegative
            Colonna.AllowRowFiltering = DefaultableBoolean.True
            Colonna.CellAppearance.TextHAlign = HAlign.Right

            'Colonna Causale
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Causale"
            Colonna.Key = "Causale"
            Colonna.Width = 220
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Collaboratore
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Collaboratore"
            Colonna.Key = "Collaboratore"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Anomalie (immagine di ImageList1 o DBNull)
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Anomalie"
            Colonna.Key = "Anomalie"
            Colonna.Width = 70
            Colonna.Style = ColumnStyle.Image
            Colonna.AllowRowFiltering = DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            'Colonna Dipendenza
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Dipendenza"
            Colonna.Key = "Dipendenza"
            Colonna.Width = 300
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna Tipologia
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Tipologia"
            Colonna.Key = "Tipologia"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            'Colonna IDSegnalazione (vuota se la prestazione non è in una segnalazione)
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "N° segnalazione"
            Colonna.Key = "IDSegnalazione"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = DefaultableBoolean.True

            ' The keys below identify the record and are read by the handlers; they stay in the
            ' row but are never shown.
            ColonnaNascosta(Grid, "NumRegistrazione")
            ColonnaNascosta(Grid, "Progressivo")
            ColonnaNascosta(Grid, "StatoDellaPrestazione")
            ColonnaNascosta(Grid, "DataRegistrazioneFiltro")

        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
            e.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lays out band 1 in the history view: the superseded registrations of the Dettaglio table
    ''' that Storico builds, under the "Storico" relation. The band exists only once that relation
    ''' is in DT, so Storico calls this after adding it.
    ''' </summary>
    Private Sub GestioneColonneStorico(ByVal Grid As UltraGrid)
        Try

            Dim Banda As UltraGridBand = Grid.DisplayLayout.Bands(1)
            Dim Colonne As ColumnsCollection = Banda.Columns
            Banda.LevelCount = 1

            'Gruppo dettaglio
            If Not Banda.Groups.Exists("Dettaglio") Then
                Banda.Groups.Add("Dettaglio")
            End If

            'Colonna DataRettifica
            Colonne("DataRettifica").Group = Banda.Groups("Dettaglio")
            Colonne("DataRettifica").Header.Caption = "Data Rettifica"
            Colonne("DataRettifica").AllowRowFiltering = DefaultableBoolean.True
            Colonne("DataRettifica").Width = 80
            Colonne("DataRettifica").CellClickAction = CellClickAction.RowSelect
            Colonne("DataRettifica").FilterOperandStyle = FilterOperandStyle.Combo

            'Colonna DataConclusioneConcessione
            Colonne("DataConclusioneConcessione").Group = Banda.Groups("Dettaglio")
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
            Colonne("Cliente").Header.Caption = "Venditore/Locatore/Richiedente"
            Colonne("Cliente").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Cliente").Width = 180

            'Colonna PerContoDi
            Colonne("PerContoDi").Group = Banda.Groups("Dettaglio")
            Colonne("PerContoDi").Header.Caption = "Per conto di"
            Colonne("PerContoDi").AllowRowFiltering = DefaultableBoolean.True
            Colonne("PerContoDi").Width = 180

            'Colonna Controparte
            Colonne("Controparte").Group = Banda.Groups("Dettaglio")
            Colonne("Controparte").Header.Caption = "Acquirente/Conduttore/Istituto di credito"
            Colonne("Controparte").AllowRowFiltering = DefaultableBoolean.True
            Colonne("Controparte").Width = 180

            'Colonna ValoreImmobile
            Colonne("ValoreImmobile").Group = Banda.Groups("Dettaglio")
            Colonne("ValoreImmobile").Header.Caption = "Valore operazione"
            Colonne("ValoreImmobile").AllowRowFiltering = DefaultableBoolean.True
            Colonne("ValoreImmobile").Width = 120
            Colonne("ValoreImmobile").Style = ColumnStyle.DoubleNonNegative
            Colonne("ValoreImmobile").CellAppearance.TextHAlign = HAlign.Right

            'Colonna ImportoVersato
            Colonne("ImportoVersato").Group = Banda.Groups("Dettaglio")
            Colonne("ImportoVersato").Header.Caption = "Importo versato/erogato"
            Colonne("ImportoVersato").AllowRowFiltering = DefaultableBoolean.True
            Colonne("ImportoVersato").Width = 150
            Colonne("ImportoVersato").Style = ColumnStyle.DoubleNonNegative
            Colonne("ImportoVersato").CellAppearance.TextHAlign = HAlign.Right

            'Colonna DiCuiInContanti
            Colonne("DiCuiInContanti").Group = Banda.Groups("Dettaglio")
            Colonne("DiCuiInContanti").Header.Caption = "Di cui in contanti"
            Colonne("DiCuiInContanti").AllowRowFiltering = DefaultableBoolean.True
            Colonne("DiCuiInContanti").Width = 120
            Colonne("DiCuiInContanti").Style = ColumnStyle.DoubleNonNegative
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

            'Colonna StatoRegistrazione (descrizione dello stato)
            Colonne("StatoRegistrazione").Group = Banda.Groups("Dettaglio")
            Colonne("StatoRegistrazione").Header.Caption = "Stato Registrazione"
            Colonne("StatoRegistrazione").AllowRowFiltering = DefaultableBoolean.True
            Colonne("StatoRegistrazione").Width = 300

            ' NumRegistrazione, Progressivo and the state code open the history row in the
            ' service form; they stay in the band but hidden.
            ColonnaChiave(Banda, "NumRegistrazione")
            ColonnaChiave(Banda, "Progressivo")
            ColonnaChiave(Banda, "StatoDellaPrestazione")

        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
            e.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lays out band 1 in the customers view: the people of each service from the Dettaglio table
    ''' that Nominativi builds, under the "Nominativi" relation. The double-click handler reads
    ''' Definitivo, Codice, Progressivo and StatoDelNominativo from these rows.
    ''' </summary>
    Private Sub GestioneColonneNominativi(ByVal Grid As UltraGrid)
        Try

            Dim Banda As UltraGridBand = Grid.DisplayLayout.Bands(1)
            Dim Colonne As ColumnsCollection = Banda.Columns
            Banda.LevelCount = 1

            'Gruppo dettaglio
            If Not Banda.Groups.Exists("Dettaglio") Then
                Banda.Groups.Add("Dettaglio")
            End If

            'Colonna Definitivo (immagine di ImageList1 o DBNull)
            Colonne("Definitivo").Group = Banda.Groups("Dettaglio")
            Colonne("Definitivo").Header.Caption = "Definitivo"
            Colonne("Definitivo").AllowRowFiltering = DefaultableBoolean.False
            Colonne("Definitivo").Width = 40
            Colonne("Definitivo").Style = ColumnStyle.Image
            Colonne("Definitivo").GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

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
            Colonne("CodiceFiscale").Width = 150

            'Colonna PartitaIva
            Colonne("PartitaIva").Group = Banda.Groups("Dettaglio")
            Colonne("PartitaIva").Header.Caption = "Partita IVA"
            Colonne("PartitaIva").AllowRowFiltering = DefaultableBoolean.True
            Colonne("PartitaIva").Width = 150

            'Colonna Privacy (immagine di ImageList1 o DBNull)
            Colonne("Privacy").Group = Banda.Groups("Dettaglio")
            Colonne("Privacy").Header.Caption = "Privacy"
            Colonne("Privacy").AllowRowFiltering = DefaultableBoolean.False
            Colonne("Privacy").Width = 60
            Colonne("Privacy").Style = ColumnStyle.Image
            Colonne("Privacy").GroupByEvaluator = New CometaGroupByEvaluatorBitmap()

            ' The keys of the person and of its service stay in the band but hidden.
            ColonnaChiave(Banda, "Codice")
            ColonnaChiave(Banda, "Progressivo")
            ColonnaChiave(Banda, "StatoDelNominativo")
            ColonnaChiave(Banda, "NumRegistrazione")

        Catch ex As Exception
            Dim e As New Errore
            e.ex = ex
            e.ShowDialog()
            e.Dispose()
        End Try
    End Sub

    ''' <summary>A key column added to band 0: kept in the row for the handlers, never shown.</summary>
    Private Shared Sub ColonnaNascosta(ByVal Grid As UltraGrid, ByVal Key As String)
        Dim Colonna As UltraGridColumn = Grid.DisplayLayout.Bands(0).Columns.Add
        Colonna.Header.Caption = ""
        Colonna.Key = Key
        Colonna.Width = 0
        Colonna.Hidden = True
    End Sub

    ''' <summary>A key column of the band, in its Dettaglio group: kept for the double-click handler, never shown.</summary>
    Private Shared Sub ColonnaChiave(ByVal Banda As UltraGridBand, ByVal Key As String)
        Dim Colonna As UltraGridColumn = Banda.Columns(Key)
        Colonna.Group = Banda.Groups("Dettaglio")
        Colonna.Header.Caption = ""
        Colonna.AllowRowFiltering = DefaultableBoolean.True
        Colonna.Width = 0
        Colonna.Hidden = True
    End Sub

#End Region

End Class
