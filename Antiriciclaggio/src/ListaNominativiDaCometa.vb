' Shows a filterable grid of customer names from the Anacli table, fills the shared
' NominativoCometa fields with the record the user picks, and then closes the form. Db and IdLogin
' must be set before the form loads. A tab whose caption is a letter limits the list to surnames
' starting with that text, and the "TUTTI" tab shows every row. RiempiGrid fills the grid and
' RiempiStruttura copies one record into NominativoCometa. A double-click on a row or the
' TSBRiporta button calls RiempiStruttura with the row's IDNome and then closes the form.
Imports CometaClass

Public Class ListaNominativiDaCometa
    ''' <summary>
    ''' Compared with the Agente column, so protected records appear only for the agent whose id
    ''' this is.
    ''' </summary>
    Public IdLogin As Long
    Public Db As Database
    ''' <summary>
    ''' Column keys must match the DataTable column names built in RiempiGrid, because the grid
    ''' binds each column to the field with the same key.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try

            Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn

            ' IDNome is kept as a zero-width hidden column so the selection handlers can read the
            ' record id from the row.
            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ""
            col.Key = "IDNome"
            col.Width = 0
            col.Hidden = True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = "Cognome \ Ragione Sociale"
            col.Key = "CognomeRagioneSociale"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = "Nome"
            col.Key = "Nome"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = "Indirizzo"
            col.Key = "Indirizzo"
            col.Width = 200
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = "Città"
            col.Key = "Citta"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = "Codice Fiscale"
            col.Key = "CodiceFiscale"
            col.Width = 100
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = "Partita IVA"
            col.Key = "PartitaIva"
            col.Width = 100
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub
    Public Sub RiempiGrid()
        Try
            ' A new table and view are built on every call, so each refresh replaces the grid's
            ' whole data source rather than appending to it.
            Dim datComodo As DataSet = New DataSet
            Dim dav As DataView = New DataView

            datComodo.Tables.Clear()
            datComodo.Tables.Add("Comodo")
            datComodo.Tables(0).Columns.Add("IDNome", Type.GetType("System.Int32"))
            datComodo.Tables(0).Columns.Add("CognomeRagioneSociale", Type.GetType("System.String"))
            datComodo.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
            datComodo.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            datComodo.Tables(0).Columns.Add("Citta", Type.GetType("System.String"))
            datComodo.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            datComodo.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))



            Dim dvm As DataViewManager = New DataViewManager(datComodo)
            dav = dvm.CreateDataView(datComodo.Tables(0))
            ' The view is bound while the table is still empty, and rows added later in the loop
            ' show through it.
            UltraGrid1.DataSource = dav

            Dim sSQL As String = "SELECT IdNome, Nome, Cognome, Indirizzo, Citta, Cod_fiscale, Partitaiva FROM Anacli"
            ' Personale = 0 excludes those records entirely, and Protetto = -1 (the Boolean True
            ' of this database) lets a protected record through only for the logged-in agent.
            sSQL = sSQL & " WHERE Personale = 0 "
            sSQL = sSQL & " AND (Protetto = 0 OR (Protetto = -1 AND Agente = " & IdLogin & "))"

            ' The tab caption is upper-cased before the comparison, so a "Tutti" caption also
            ' means no filter. A tab captioned "B" adds Cognome LIKE 'B%'.
            If UCase(UltraTabStripControl1.SelectedTab.Text) <> "TUTTI" Then
                sSQL = sSQL & " AND Cognome LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%'"
            End If
            sSQL = sSQL & " ORDER BY Cognome, Nome"

            Dim rec As Recordset = Db.OpenRecordset(sSQL, "")

            If Not rec.Eof Then
                rec.MoveFirst()
                Do While Not rec.Eof

                    ' Seven slots, indexes 0 to 6, in the same order as the seven DataTable
                    ' columns, because Rows.Add maps the array by position.
                    Dim riga(6) As Object

                    riga(0) = Convertnulls(rec.Campi("IdNome"), 0)
                    ' Cognome goes into CognomeRagioneSociale because companies keep their
                    ' business name in the surname field, as RiempiStruttura also assumes.
                    riga(1) = Convertnulls(rec.Campi("Cognome"), "")
                    riga(2) = Convertnulls(rec.Campi("Nome"), "")
                    riga(3) = Convertnulls(rec.Campi("Indirizzo"), "")
                    ' When the Citta field comes back as Nothing, slot 4 is left unset and the row
                    ' is added without a city.
                    If Not rec.Campi("Citta") Is Nothing Then
                        riga(4) = Convertnulls(rec.Campi("Citta"), "")
                    End If
                    riga(5) = Convertnulls(rec.Campi("Cod_Fiscale"), "")
                    riga(6) = Convertnulls(rec.Campi("PartitaIva"), "")

                    datComodo.Tables(0).Rows.Add(riga)
                    rec.MoveNext()
                Loop

            End If
            rec.Close()
            rec = Nothing
            ' Clearing these locals does not empty the grid, since UltraGrid1 still references the
            ' view.
            datComodo = Nothing
            dav = Nothing

        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    Private Sub ListaNominativiDaCometa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The saved layout is applied first and the columns are added after it, so the column
            ' setup is the last one applied.
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            GestioneColonne(UltraGrid1)

            ' Selecting this tab raises SelectedTabChanged, which fills the grid unless that event
            ' is the first one the form receives.
            UltraTabStripControl1.Tabs("TUTTI").Selected = True
        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            ' An index of -1 means no data row is active, for example after a double-click on a
            ' header row.
            If Me.UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub
            Dim cells As Infragistics.Win.UltraWinGrid.CellsCollection
            cells = e.Row.Cells
            ' The id is checked as a number with CLng and then passed as text, because
            ' RiempiStruttura places it straight into its SQL.
            RiempiStruttura(CStr(CLng(cells("IDNome").Value)))
            Me.Close()
        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' False until the first SelectedTabChanged event, which only sets it, so that first event
    ''' never runs a query.
    ''' </summary>
    Dim PrimaVolta As Boolean
    Private Sub UltraTabStripControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles UltraTabStripControl1.SelectedTabChanged
        Try
            If Me.UltraTabStripControl1.SelectedTab Is Nothing Then Exit Sub
            ' The previous cursor is saved here and restored on every normal path: in the
            ' first-event exit and after the refresh.
            Dim Cursore As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            If PrimaVolta = False Then
                PrimaVolta = True
                Cursor.Current = Cursore
                Exit Sub
            End If
            RiempiGrid()
            Cursor.Current = Cursore
        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        'CHIUDI
        Try
            Me.Close()
        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid using the current tab's filter.
    ''' </summary>
    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            Dim Cursore As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            RiempiGrid()
            Cursor.Current = Cursore
        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    Private Sub TSBRiporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRiporta.Click
        Try
            ' The guards make sure there is exactly one usable active row before the transfer.
            ' Selecting several rows cancels it.
            If Me.UltraGrid1.Rows.Count = 0 Then Exit Sub
            If Me.UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If Me.UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If Me.UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            RiempiStruttura(CStr(CLng(Me.UltraGrid1.ActiveRow.Cells("IDNome").Value)))
            Me.Close()

        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one Anacli row by id into NominativoCometa. If no row matches, NominativoCometa keeps
    ''' its previous values.
    ''' </summary>
    Public Sub RiempiStruttura(ByVal IDNominativo As String)
        Try
            Dim sSQL As String = "SELECT * FROM Anacli WHERE IdNome = " & IDNominativo
            Dim rec As New Recordset
            rec = Db.OpenRecordset(sSQL, "")
            ' The inner Finally closes the recordset even when reading a field fails, and the
            ' outer Catch then reports the error.
            Try

            If Not rec.Eof Then
                rec.MoveFirst()
                NominativoCometa.ID = CInt(IDNominativo)
                ' Sesso = "S" marks a company. Its surname field becomes RagioneSociale and the
                ' personal name fields are blanked, while any other value is treated as a person.
                If rec.Campi("Sesso") = "S" Then
                    NominativoCometa.TipoNominativo = "Ditta"
                    ' Mid with start 1 and length 35 keeps at most 35 characters, so a
                    ' 40-character name loses its last 5. Shorter names pass through unchanged.
                    NominativoCometa.RagioneSociale = Mid(Convertnulls(rec.Campi("Cognome"), ""), 1, 35)
                    NominativoCometa.Nome = ""
                    NominativoCometa.Cognome = ""
                Else
                    NominativoCometa.TipoNominativo = "Persona"
                    NominativoCometa.RagioneSociale = ""
                    NominativoCometa.Nome = Mid(Convertnulls(rec.Campi("Nome"), ""), 1, 35)
                    NominativoCometa.Cognome = Mid(Convertnulls(rec.Campi("Cognome"), ""), 1, 35)
                End If


                If IsDate(rec.Campi("Datanascita")) Then
                    ' The date is formatted as day/month/year text and read back with CDate, which
                    ' drops any time-of-day part.
                    NominativoCometa.DataNascita = CDate(Format(rec.Campi("Datanascita"), "dd/MM/yyyy"))
                Else
                    ' A value that IsDate rejects, including a missing one, leaves DataNascita as
                    ' Nothing.
                    NominativoCometa.DataNascita = Nothing
                End If
                NominativoCometa.CodiceFiscale = Convertnulls(rec.Campi("Cod_fiscale"), "")
                NominativoCometa.Indirizzo = Mid(Convertnulls(rec.Campi("Indirizzo"), ""), 1, 35)
                NominativoCometa.Cap = Convertnulls(rec.Campi("Codice_postale"), "")
                NominativoCometa.Provincia = Convertnulls(rec.Campi("Provincia"), "")
                NominativoCometa.Citta = Convertnulls(rec.Campi("Citta"), "")
                NominativoCometa.PartitaIva = Convertnulls(rec.Campi("Partitaiva"), "")
                NominativoCometa.Telefono1 = Convertnulls(rec.Campi("Telefono1"), "")
                NominativoCometa.Telefono2 = Convertnulls(rec.Campi("Telefono2"), "")
                NominativoCometa.Cellulare = Convertnulls(rec.Campi("Mobile"), "")
                NominativoCometa.Fax = Convertnulls(rec.Campi("Fax"), "")
                NominativoCometa.Email = Convertnulls(rec.Campi("Email"), "")
                ' Note is read from the field named Notew.
                NominativoCometa.Note = Convertnulls(rec.Campi("Notew"), "")
            End If
            Finally
            rec.Close()
            End Try
            rec = Nothing
        Catch ex As Exception
            Dim frmerr As New Errore
            frmerr.ex = ex
            frmerr.ShowDialog()
        End Try
    End Sub

End Class
