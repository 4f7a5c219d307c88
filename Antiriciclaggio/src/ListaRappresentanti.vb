''' <summary>
''' Shows a pick list of person records (Tipo 'P') from two tables, NominativiProvvisori and
''' Nominativi, filtered by the selected surname-initial tab and excluding the code in IDEsclusione.
''' On load, a saved grid layout is applied, unbound columns are added whose keys match the
''' DataTable that RiempiGrid builds, and the TUTTI tab is selected. Changing tab or pressing
''' Aggiorna rebuilds the grid. A double-click or Riporta writes the chosen row's Codice,
''' Progressivo and provisional/definitive state into the public fields and closes the form, so a
''' caller can read them afterwards; closing with Chiudi leaves them at their current values.
''' </summary>
Public Class ListaRappresentanti

    ''' <summary>
    ''' Code left out of both queries. It must be set before the grid is filled; left unset it is 0,
    ''' so rows with Codice 0 are excluded.
    ''' </summary>
    Public IDEsclusione As Long
    ''' <summary>
    ''' Output fields, written only by the two selection handlers just before the form closes.
    ''' </summary>
    Public IDNominativo As Long = 0
    Public Progressivo As Long = 0
    Public NominativoProvvisorio As Boolean = False
    Private Lettera As String

    ''' <summary>
    ''' Adds one unbound column per DataTable column created in RiempiGrid. The Key values must
    ''' match those DataTable column names exactly, or the bound data will not land in these
    ''' columns.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        ' **********************************
        ' Dichiarazioni
        ' **********************************
        ' Oggetti da utilizzare obbligatoriamente in Locale
        Dim Colonna As Infragistics.Win.UltraWinGrid.UltraGridColumn

        Try
            ' **********************************
            ' Scheda
            ' **********************************

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            ' Holds an image only for rows from Nominativi. The selection handlers treat an empty
            ' cell here as a provisional record, so this column's content drives
            ' NominativoProvvisorio.
            Colonna.Header.Caption = "Definitivo"
            Colonna.Key = "Definitivo"
            Colonna.Width = 40
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            ' Filtering is turned off on the image columns, which hold bitmaps rather than text.
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Cognome"
            Colonna.Key = "CognomeRagioneSociale1"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Nome"
            Colonna.Key = "NomeRagioneSociale2"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Indirizzo"
            Colonna.Key = "Indirizzo"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Città"
            Colonna.Key = "Comune"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Stato"
            Colonna.Key = "Stato"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Codice Fiscale"
            Colonna.Key = "CodiceFiscale"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[True]

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            ' Shows the second ImageList1 image when StampatoPrivacy is true, and nothing
            ' otherwise.
            Colonna.Header.Caption = "Privacy"
            Colonna.Key = "Privacy"
            Colonna.Width = 60
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.[False]
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            ' Codice and Progressivo are hidden, but both selection handlers read them to fill
            ' IDNominativo and Progressivo.
            Colonna.Key = "Codice"
            Colonna.Width = 0
            Colonna.Hidden = True

            ' Colonna
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "Progressivo"
            Colonna.Width = 0
            Colonna.Hidden = True

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call. It creates a fresh DataSet and binds its view
    ''' to UltraGrid1 before any row is added. It then streams the union query into the table,
    ''' resolving the municipality and country codes to descriptions.
    ''' </summary>
    Public Sub RiempiGrid()
        ' **********************************
        ' Dichiarazioni
        ' **********************************
        ' Oggetti da utilizzare obbligatoriamente in Locale
        Dim DstGriglia As DataSet
        Dim GrigliaView As DataView
        Dim GrigliaManager As DataViewManager
        Dim RsNom As CometaClass.Recordset
        Dim SQL As String
        Dim RsComuni As CometaClass.Recordset
        Dim RsStati As CometaClass.Recordset
        Dim DRFind As DataRow

        Try
            ' Inizializzazione Variabili Locali
            DstGriglia = New DataSet
            GrigliaView = New DataView
            DstGriglia.Tables.Clear()

            ' **********************************
            ' Creo schema tabelle dataset
            ' **********************************
            DstGriglia.Tables.Add("Comodo")

            ' Creo tabella nominativi
            DstGriglia.Tables(0).Columns.Add("Definitivo", System.Type.GetType("System.Object"))
            DstGriglia.Tables(0).Columns.Add("CognomeRagioneSociale1", System.Type.GetType("System.String"))
            DstGriglia.Tables(0).Columns.Add("NomeRagioneSociale2", System.Type.GetType("System.String"))
            DstGriglia.Tables(0).Columns.Add("Indirizzo", System.Type.GetType("System.String"))
            DstGriglia.Tables(0).Columns.Add("Comune", System.Type.GetType("System.String"))
            DstGriglia.Tables(0).Columns.Add("Stato", System.Type.GetType("System.String"))
            DstGriglia.Tables(0).Columns.Add("CodiceFiscale", System.Type.GetType("System.String"))
            DstGriglia.Tables(0).Columns.Add("Privacy", System.Type.GetType("System.Object"))
            ' The values come from Convertnulls with a default of 0, so a null code is stored as
            ' 0.
            DstGriglia.Tables(0).Columns.Add("Codice", System.Type.GetType("System.Int32"))
            DstGriglia.Tables(0).Columns.Add("Progressivo", System.Type.GetType("System.Int32"))

            ' Imposto il nuovo datasource del dataset
            GrigliaManager = New DataViewManager(DstGriglia)

            ' Inserisco nella vista il nuovo datasource
            GrigliaView = GrigliaManager.CreateDataView(DstGriglia.Tables(0))
            ' Binding happens before the rows are added. The rows appended later reach the grid
            ' through this view.
            UltraGrid1.DataSource = GrigliaView

            ' **********************************
            ' Carico i Nominativi Provvisori
            ' **********************************
            SQL = "SELECT 'P' AS Flag, Cognome, Nome, Indirizzo, Comune, Stato, CodiceFiscale, StampatoPrivacy, Codice, Progressivo FROM NominativiProvvisori WHERE Tipo = 'P' AND Codice <> " & IDEsclusione
            If UCase(UltraTabStripControl1.SelectedTab.Text) <> "TUTTI" Then
                SQL = SQL & " AND Cognome LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%'"
            Else
            End If
            ' UNION ALL keeps both halves even when a person appears in both tables. The final
            ' ORDER BY sorts the combined result by Cognome, then Nome.
            SQL = SQL & " UNION ALL"
            ' Carico i nominativi Definitivi
            SQL = SQL & " SELECT 'D'AS Flag, Cognome, Nome, Indirizzo, Comune, Stato, CodiceFiscale, StampatoPrivacy, Codice, Progressivo FROM Nominativi WHERE Tipo = 'P' AND Attivo AND StatoRegistrazione <> '2' AND Codice <> " & IDEsclusione
            If UCase(UltraTabStripControl1.SelectedTab.Text) <> "TUTTI" Then
                SQL = SQL & " AND Cognome LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%'"
            Else
            End If
            SQL = SQL & " ORDER BY Cognome, Nome"
            ' Apro il Recordset
            RsNom = DBMain.OpenRecordset(SQL, "")
            ' The Comuni and PaesiEsteri lookups are opened only when the main query returned at
            ' least one row.
            If Not RsNom.Eof Then
                ' Apro il Recordset "Comuni"
                RsComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                ' Apro il Recordset "Stati Esteri"
                RsStati = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
                RsNom.MoveFirst()
                ' Carico la griglia
                Do While Not RsNom.Eof
                    ' Ten slots, indices 0 to 9, in the same order as the DataTable columns,
                    ' because Rows.Add maps array items by position.
                    Dim riga(9) As Object
                    If UCase(RsNom.Campi("Flag")) = "D" Then
                        riga(0) = ImageList1.Images.Item(0)
                    Else
                        riga(0) = DBNull.Value
                    End If
                    If Convertnulls(RsNom.Campi("Cognome"), "") <> "" Then
                        riga(1) = Convertnulls(RsNom.Campi("Cognome"), "")
                    Else
                        riga(1) = ""
                    End If
                    If Convertnulls(RsNom.Campi("Nome"), "") <> "" Then
                        riga(2) = Convertnulls(RsNom.Campi("Nome"), "")
                    Else
                        riga(2) = ""
                    End If
                    riga(3) = Convertnulls(RsNom.Campi("Indirizzo"), "")
                    ' The Comune code is looked up in Comuni; a null code is turned into 0, giving
                    ' a filter such as "Codice = 0". When no row matches, slot 4 is never assigned
                    ' and the city cell stays empty.
                    DRFind = RsComuni.FindRow("Codice = " & Convertnulls(RsNom.Campi("Comune"), 0))
                    If Not DRFind Is Nothing Then
                        riga(4) = Convertnulls(DRFind("Descrizione"), "")
                    End If
                    ' Same lookup for the country, matched on CodiceUIC in PaesiEsteri; when
                    ' nothing matches, the Stato cell stays empty.
                    DRFind = RsStati.FindRow("CodiceUIC = " & Convertnulls(RsNom.Campi("Stato"), 0))
                    If Not DRFind Is Nothing Then
                        riga(5) = Convertnulls(DRFind("Descrizione"), "")
                    End If
                    riga(6) = Convertnulls(RsNom.Campi("CodiceFiscale"), "")
                    ' StampatoPrivacy goes through CBool directly, without the Convertnulls step
                    ' used on the other fields.
                    If CBool(RsNom.Campi("StampatoPrivacy")) Then
                        riga(7) = ImageList1.Images.Item(1)
                    Else
                        riga(7) = DBNull.Value
                    End If
                    riga(8) = Convertnulls(RsNom.Campi("Codice"), 0)
                    riga(9) = Convertnulls(RsNom.Campi("Progressivo"), 0)
                    DstGriglia.Tables(0).Rows.Add(riga)
                    RsNom.MoveNext()
                Loop
                ' The lookups are closed and set to Nothing, so the IsNot Nothing checks in
                ' Finally skip them after a normal run.
                RsComuni.Close()
                RsComuni = Nothing
                RsStati.Close()
                RsStati = Nothing
            End If
            RsNom.Close()
            RsNom = Nothing

            ' Only the local references are dropped; the grid keeps its DataSource.
            DstGriglia = Nothing
            GrigliaView = Nothing

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        Finally
            ' After an exception, this closes whichever recordsets were opened before the failure.
            If RsComuni IsNot Nothing Then RsComuni.Close()
            If RsStati IsNot Nothing Then RsStati.Close()
            If RsNom IsNot Nothing Then RsNom.Close()
        End Try
    End Sub

    Private Sub ListaRappresentanti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' **********************************
            ' Inizializzazione
            ' **********************************
            Lettera = ""

            ' The saved layout is applied before GestioneColonne adds its columns.
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))

            GestioneColonne(UltraGrid1)

            ' Selecting TUTTI raises SelectedTabChanged; that handler ignores the first call it
            ' receives.
            UltraTabStripControl1.Tabs("TUTTI").Selected = True
        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a data row selects it: the row's keys are copied into the public fields and
    ''' the form closes.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Dim CellRow As Infragistics.Win.UltraWinGrid.CellsCollection

        Try
            ' Verifico che sia posizionato su una riga e non sull'intestazione
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub

            ' Verifico che sia una riga dati
            If e.Row.Cells Is Nothing Then Exit Sub

            CellRow = e.Row.Cells

            ' Recupero il codice del NominativoBase
            IDNominativo = CellRow.Item("Codice").Value
            Progressivo = CellRow.Item("Progressivo").Value
            ' True when the Definitivo cell is DBNull, meaning the row came from
            ' NominativiProvvisori.
            NominativoProvvisorio = IIf(CellRow.Item("Definitivo").Value Is DBNull.Value, True, False)

            ' Closes only after the three output fields are set.
            Me.Close()
        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try
    End Sub

    Private Sub UltraTabStripControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles UltraTabStripControl1.SelectedTabChanged
        ' **********************************
        ' Dichiarazioni
        ' **********************************
        ' Oggetti da utilizzare obbligatoriamente in Locale
        Dim Cur As Cursor
        ' A Static local keeps its value across calls on the same form, so only the very first tab
        ' change skips RiempiGrid.
        Static Prima As Boolean

        Try
            If UltraTabStripControl1.SelectedTab Is Nothing Then Exit Sub

            ' Settaggio della clessidra sul puntatore del mouse
            Cur = System.Windows.Forms.Cursor.Current
            ' The wait cursor is set before the first-call check, so that early exit restores the
            ' previous cursor itself.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If Prima = False Then
                Prima = True
                System.Windows.Forms.Cursor.Current = Cur
                Exit Sub
            End If

            ' Riempio la griglia
            RiempiGrid()

            ' Riporto il puntatore del mouse nella freccia
            System.Windows.Forms.Cursor.Current = Cur
        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Close()

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid using the tab that is currently selected.
    ''' </summary>
    Private Sub TSBAggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            ' Settaggio della clessidra sul puntatore del mouse
            Dim Cur As Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Riempio la griglia
            RiempiGrid()

            ' Riporto il puntatore del mouse nella freccia
            System.Windows.Forms.Cursor.Current = Cur
        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Same selection as the double-click, taken from the active row. It exits without choosing
    ''' when the grid is empty, has no active row, has more than one selected row, or the active row
    ''' is not a data row.
    ''' </summary>
    Private Sub TSBRiporta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRiporta.Click
        Try
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub

            ' Imposto la proprietà IDNominativo con l'id del Nominativo Base Selezionato
            ' Imposto la proprietà Progressivo della Rappresentanza Selezionato
            IDNominativo = UltraGrid1.ActiveRow.Cells("Codice").Value
            Progressivo = UltraGrid1.ActiveRow.Cells("Progressivo").Value
            ' An empty Definitivo cell marks the record as provisional.
            NominativoProvvisorio = IIf(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)

            Me.Close()

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub

End Class
