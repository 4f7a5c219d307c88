' Lets the user choose one name record from a combined list of provisional and definitive records.
' The records are shown in an Infragistics grid and filtered by Tipo and by the selected
' initial-letter tab. On load the saved grid layout is read and the display columns are added.
' RiempiGrid then rebuilds a DataTable on each later tab change or refresh, copying every database
' row and turning city, country and collaborator codes into text through lookup recordsets. A
' double click or TSBRiporta stores the chosen row's Codice, Progressivo and provisional flag in
' the public fields and closes the form. The column keys added to the grid must match the
' DataTable column names built in RiempiGrid.
Imports CometaClass

Public Class ListaNominativi
    ''' <summary>
    ''' Upper-cased before each test: "P" and "S" each add a Tipo filter to both halves of the
    ''' query, and only "P" selects the GestioneColonne2 captions. Any other value lists every Tipo
    ''' with the GestioneColonne1 captions.
    ''' </summary>
    Public Tipo As String = ""
    ''' <summary>
    ''' Result fields: IDNominativo and Progressivo take the chosen row's hidden Codice and
    ''' Progressivo cells. They are left unchanged when the form is closed with TSBChiudi.
    ''' </summary>
    Public IDNominativo As Long = 0
    Public Progressivo As Long = 0
    ''' <summary>
    ''' True when the chosen row came from NominativiProvvisori, which the code detects by an empty
    ''' Definitivo cell.
    ''' </summary>
    Public NominativoProvvisorio As Boolean = False
    Dim Lettera As String

    ''' <summary>
    ''' Adds fifteen display columns, in the same order and with the same keys as the DataTable
    ''' built by RiempiGrid. Definitivo and Privacy show images and group through
    ''' CometaGroupByEvaluatorBitmap. Codice, Progressivo and StatoDelNominativo are hidden with
    ''' zero width.
    ''' </summary>
    Private Sub GestioneColonne1(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim Colonna As Infragistics.Win.UltraWinGrid.UltraGridColumn

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Definitivo"
            Colonna.Key = "Definitivo"
            Colonna.Width = 40
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            ' Row filtering is off for the image columns, whose cells hold a bitmap or DBNull
            ' rather than text.
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Cognome \ Ragione Sociale 1"
            Colonna.Key = "CognomeRagioneSociale1"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Nome \ Ragione Sociale 2 \ Agenzia"
            Colonna.Key = "NomeRagioneSociale2"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Indirizzo"
            Colonna.Key = "Indirizzo"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Città"
            ' The caption reads Città but the key is Comune, matching the DataTable column that
            ' receives the resolved city description.
            Colonna.Key = "Comune"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Stato"
            Colonna.Key = "Stato"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Codice Fiscale"
            Colonna.Key = "CodiceFiscale"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Partita IVA"
            Colonna.Key = "PartitaIva"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Privacy"
            Colonna.Key = "Privacy"
            Colonna.Width = 60
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            ' Hidden, but read back by UltraGrid1_DoubleClickRow and TSBRiporta_Click to fill
            ' IDNominativo; the Progressivo column below is used the same way.
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "Codice"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "Progressivo"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "StatoDelNominativo"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Identificato il"
            Colonna.Key = "IdentificatoIl"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            ' A second column with the same caption as IdentificatoIl; RiempiGrid copies the same
            ' date into both.
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Identificato il"
            Colonna.Key = "IdentificatoIlFiltro"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Identificato Da"
            Colonna.Key = "IdentificatoDa"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

        Catch ex As Exception
            ' An error here stops the sequence, so the columns after the failing one are not
            ' added; the exception is shown modally in the Errore form.
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same columns, keys and widths as GestioneColonne1; only the two name captions differ,
    ''' reading Cognome and Nome. Used when Tipo is "P".
    ''' </summary>
    Private Sub GestioneColonne2(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim Colonna As Infragistics.Win.UltraWinGrid.UltraGridColumn

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Definitivo"
            Colonna.Key = "Definitivo"
            Colonna.Width = 40
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Cognome"
            Colonna.Key = "CognomeRagioneSociale1"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Nome"
            Colonna.Key = "NomeRagioneSociale2"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Indirizzo"
            Colonna.Key = "Indirizzo"
            Colonna.Width = 200
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Città"
            Colonna.Key = "Comune"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Stato"
            Colonna.Key = "Stato"
            Colonna.Width = 250
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Codice Fiscale"
            Colonna.Key = "CodiceFiscale"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Partita IVA"
            Colonna.Key = "PartitaIva"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Privacy"
            Colonna.Key = "Privacy"
            Colonna.Width = 60
            Colonna.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            Colonna.GroupByEvaluator = New CometaGroupByEvaluatorBitmap

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "Codice"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "Progressivo"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = ""
            Colonna.Key = "StatoDelNominativo"
            Colonna.Width = 0
            Colonna.Hidden = True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Identificato il"
            Colonna.Key = "IdentificatoIl"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Identificato il"
            Colonna.Key = "IdentificatoIlFiltro"
            Colonna.Width = 120
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add()
            Colonna.Header.Caption = "Identificato Da"
            Colonna.Key = "IdentificatoDa"
            Colonna.Width = 150
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid contents. It creates a fresh DataSet and binds a view of it to UltraGrid1
    ''' before any row exists. It then queries both name tables with the current Tipo and tab
    ''' filters and appends one row per record, with codes replaced by descriptions.
    ''' </summary>
    Public Sub RiempiGrid()
        Try
            Dim dsGrid As New DataSet
            Dim dvGrid As New DataView

            Dim RsGrid As Recordset
            Dim RsComuni As Recordset
            Dim RsStati As Recordset
            Dim RsCollaboratori As Recordset

            dsGrid.Tables.Clear()
            dsGrid.Tables.Add("Comodo")

            ' The column order here fixes the indexes of rigaGrid below (0 Definitivo through 14
            ' IdentificatoDa). Adding or moving a column means shifting those indexes and the grid
            ' columns as well.
            dsGrid.Tables(0).Columns.Add("Definitivo", Type.GetType("System.Object"))
            dsGrid.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("Privacy", Type.GetType("System.Object"))
            dsGrid.Tables(0).Columns.Add("Codice", Type.GetType("System.Int32"))
            dsGrid.Tables(0).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            dsGrid.Tables(0).Columns.Add("StatoDelNominativo", Type.GetType("System.String"))
            dsGrid.Tables(0).Columns.Add("IdentificatoIl", Type.GetType("System.DateTime"))
            dsGrid.Tables(0).Columns.Add("IdentificatoIlFiltro", Type.GetType("System.DateTime"))
            dsGrid.Tables(0).Columns.Add("IdentificatoDa", Type.GetType("System.String"))

            ' Because the view is bound before filling, the rows added in the loop appear through
            ' it. The grid keeps this view after the local variables are cleared at the end.
            Dim dvm As DataViewManager = New DataViewManager(dsGrid)
            dvGrid = dvm.CreateDataView(dsGrid.Tables(0))
            UltraGrid1.DataSource = dvGrid

            Dim SQL As String

            ' First half of a UNION ALL: provisional records tagged 'P' in a Flag column. Both
            ' halves must list the same columns in the same order.
            SQL = "SELECT 'P' AS Flag, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo, IdentificatoIl, IdentificatoDa,ComuneEstero" & _
                  " FROM NominativiProvvisori"


            ' Where records whether this half already has a WHERE clause, so the letter filter is
            ' joined with WHERE or AND. Example: Tipo "s" and tab "B" give WHERE Tipo = 'S' AND
            ' (Cognome LIKE 'B%' OR RagioneSociale1 LIKE 'B%').
            Dim Where As Boolean = False
            If UCase(Tipo) = "P" Then
                Where = True
                SQL &= " WHERE Tipo = 'P'"
            End If
            If UCase(Tipo) = "S" Then
                Where = True
                SQL &= " WHERE Tipo = 'S'"
            End If
            ' Any tab other than TUTTI, compared case-insensitively, filters on the start of
            ' Cognome or RagioneSociale1, using the tab text as it appears.
            If UCase(UltraTabStripControl1.SelectedTab.Text) <> "TUTTI" Then
                If Not Where Then
                    SQL &= " WHERE"
                Else
                    SQL &= " AND"
                End If
                SQL &= " (Cognome LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%'" & _
                       " OR RagioneSociale1 LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%')"
            End If

            ' Second half: definitive records tagged 'D', limited to Attivo ones whose
            ' StatoRegistrazione is not '2'. Since this half always has a WHERE, its extra filters
            ' start with AND.
            SQL &= " UNION ALL"
            SQL &= " SELECT 'D'AS Flag, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo, IdentificatoIl, IdentificatoDa,ComuneEstero" & _
                   " FROM Nominativi" & _
                   " WHERE Attivo AND StatoRegistrazione <> '2'"

            If UCase(Tipo) = "P" Then SQL &= " AND Tipo = 'P'"
            If UCase(Tipo) = "S" Then SQL &= " AND Tipo = 'S'"

            If UCase(UltraTabStripControl1.SelectedTab.Text) <> "TUTTI" Then
                SQL &= " AND (Cognome LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%'" & _
                      " OR RagioneSociale1 LIKE '" & UltraTabStripControl1.SelectedTab.Text & "%')"
            End If

            ' The ORDER BY applies to the whole union, so provisional and definitive records with
            ' the same name sit together, with the newest identification date first.
            SQL &= " ORDER BY Cognome, Nome, RagioneSociale1, RagioneSociale2, IdentificatoIl DESC"


            RsGrid = DBMain.OpenRecordset(SQL, "")
            Try

            If Not RsGrid.Eof Then
                ' The three lookups are read once per fill, and only when at least one record
                ' exists. Each record is then matched in memory with FindRow instead of querying
                ' once per row.
                RsComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                RsStati = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
                RsCollaboratori = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")


                RsGrid.MoveFirst()


                Do While Not RsGrid.Eof
                    ' Fifteen slots, one per DataTable column; slot 11 (StatoDelNominativo) is
                    ' never assigned.
                    Dim rigaGrid(14) As Object

                    ' A bitmap in Definitivo marks a definitive record and DBNull marks a
                    ' provisional one. Both selection handlers rely on that DBNull test to set
                    ' NominativoProvvisorio.
                    If UCase(RsGrid.Campi("Flag")) = "D" Then
                        rigaGrid(0) = ImageList1.Images(0)
                    Else
                        rigaGrid(0) = DBNull.Value
                    End If

                    ' Surname and first name fall back to RagioneSociale1 and RagioneSociale2 when
                    ' empty, so one pair of columns serves both kinds of record.
                    If Convertnulls(RsGrid.Campi("Cognome"), "") <> "" Then
                        rigaGrid(1) = Convertnulls(RsGrid.Campi("Cognome"), "")
                    Else
                        rigaGrid(1) = Convertnulls(RsGrid.Campi("RagioneSociale1"), "")
                    End If
                    If Convertnulls(RsGrid.Campi("Nome"), "") <> "" Then
                        rigaGrid(2) = Convertnulls(RsGrid.Campi("Nome"), "")
                    Else
                        rigaGrid(2) = Convertnulls(RsGrid.Campi("RagioneSociale2"), "")
                    End If

                    rigaGrid(3) = Convertnulls(RsGrid.Campi("Indirizzo"), "")
                    Dim Riga As DataRow


                    ' A null Comune becomes code 0 in the filter. When no Comuni row matches, a
                    ' non-empty ComuneEstero is shown instead; otherwise the city slot stays
                    ' unset.
                    Riga = RsComuni.FindRow("Codice = " & Convertnulls(RsGrid.Campi("Comune"), 0))

                    If Not Riga Is Nothing Then
                        rigaGrid(4) = Convertnulls(Riga.Item("Descrizione"), "")
                    Else
                        If Convertnulls(RsGrid.Campi("ComuneEstero"), "") <> "" Then
                            rigaGrid(4) = Convertnulls(RsGrid.Campi("ComuneEstero"), "")
                        End If
                    End If


                    Dim RiS As DataRow


                    ' Stato is matched against CodiceUIC of PaesiEsteri; without a match the
                    ' country slot is left unset.
                    RiS = RsStati.FindRow("CodiceUIC = " & Convertnulls(RsGrid.Campi("Stato"), 0))

                    If Not RiS Is Nothing Then
                        rigaGrid(5) = Convertnulls(RiS.Item("Descrizione"), "")
                    End If

                    rigaGrid(6) = Convertnulls(RsGrid.Campi("CodiceFiscale"), "")
                    rigaGrid(7) = Convertnulls(RsGrid.Campi("PartitaIva"), "")

                    ' StampatoPrivacy is tested directly as a Boolean, and a true value shows the
                    ' second image of ImageList1.
                    If RsGrid.Campi("StampatoPrivacy") Then
                        rigaGrid(8) = ImageList1.Images(1)
                    Else
                        rigaGrid(8) = DBNull.Value
                    End If

                    rigaGrid(9) = Convertnulls(RsGrid.Campi("Codice"), 0)
                    rigaGrid(10) = Convertnulls(RsGrid.Campi("Progressivo"), 0)

                    rigaGrid(12) = RsGrid.Campi("IdentificatoIl")
                    ' The identification date goes into both IdentificatoIl and
                    ' IdentificatoIlFiltro.
                    rigaGrid(13) = rigaGrid(12)


                    Dim Collaboratore As Integer

                    ' A null or zero IdentificatoDa gives an empty string, and so does a code with
                    ' no Collaboratori row. Otherwise the text is Cognome, a space, then Nome.
                    Collaboratore = Convertnulls(RsGrid.Campi("IdentificatoDa"), 0)
                    rigaGrid(14) = ""

                    If Collaboratore > 0 Then
                        Riga = RsCollaboratori.FindRow("Codice = " & Collaboratore.ToString)
                        If Not Riga Is Nothing Then
                            rigaGrid(14) = Convertnulls(Riga.Item("Cognome"), "") & " " & _
                                           Convertnulls(Riga.Item("Nome"), "")
                        End If
                    End If


                    dsGrid.Tables(0).Rows.Add(rigaGrid)

                    RsGrid.MoveNext()
                Loop

                ' Each lookup is closed and set to Nothing here. The Finally block closes only the
                ' lookups still set, so it acts on them only when the loop stopped early.
                RsComuni.Close()
                RsComuni = Nothing

                RsStati.Close()
                RsStati = Nothing


                RsCollaboratori.Close()
                RsCollaboratori = Nothing
            End If

            Finally
                If RsComuni IsNot Nothing Then RsComuni.Close()
                If RsStati IsNot Nothing Then RsStati.Close()
                If RsCollaboratori IsNot Nothing Then RsCollaboratori.Close()
                ' RsGrid is closed whether or not any rows were read.
                RsGrid.Close()
                RsGrid = Nothing
            End Try

            ' Only the local references are dropped; UltraGrid1 still holds dvGrid as its data
            ' source.
            dsGrid = Nothing
            dvGrid = Nothing

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved layout from Default.xml in DirLayout, then adds the column set for the
    ''' current Tipo, then selects the TUTTI tab.
    ''' </summary>
    Private Sub ListaNominativi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Lettera = ""

            UltraGrid1.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))

            If UCase(Tipo) = "P" Then
                GestioneColonne2(UltraGrid1)
            Else
                GestioneColonne1(UltraGrid1)
            End If

            ' Selecting the tab may raise SelectedTabChanged. The first time that event arrives,
            ' the handler only sets b and does not fill the grid.
            UltraTabStripControl1.Tabs("TUTTI").Selected = True

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Takes the double-clicked row as the choice: copies its hidden Codice and Progressivo and the
    ''' provisional flag into the public fields, then closes the form.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, _
                                          ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            If UltraGrid1.ActiveRow.Index = -1 Then Return
            If e.Row.Cells Is Nothing Then Return

            With e.Row.Cells
                IDNominativo = .Item("Codice").Value
                Progressivo = .Item("Progressivo").Value
                ' An empty Definitivo cell means the row came from NominativiProvvisori.
                NominativoProvvisorio = IIf(.Item("Definitivo").Value Is DBNull.Value, True, False)

                Me.Close()
            End With
        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' False until the first SelectedTabChanged event. That first event is skipped, and every later
    ''' one reloads the grid.
    ''' </summary>
    Dim b As Boolean

    ''' <summary>
    ''' Reloads the grid for the newly selected letter under a wait cursor, then restores the
    ''' previous cursor.
    ''' </summary>
    Private Sub UltraTabStripControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles UltraTabStripControl1.SelectedTabChanged
        Try
            If UltraTabStripControl1.SelectedTab Is Nothing Then Return

            Dim MyCursor As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            If Not b Then
                b = True
                Cursor.Current = MyCursor
                Return
            End If

            Call RiempiGrid()

            Cursor.Current = MyCursor

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Closes without setting the result fields, so they keep whatever values they held.
    ''' </summary>
    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try

            Me.Close()

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads with the current Tipo and tab, so changes made to the tables since the last fill are
    ''' picked up.
    ''' </summary>
    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            Dim MyCursor As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            Call RiempiGrid()

            Cursor.Current = MyCursor

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same selection as a double click, applied to the active row. It does nothing when the grid
    ''' is empty, no row is active, or more than one row is selected.
    ''' </summary>
    Private Sub TSBRiporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRiporta.Click
        Try
            If UltraGrid1.Rows.Count = 0 Then Return
            If UltraGrid1.ActiveRow Is Nothing Then Return
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Return
            If UltraGrid1.Selected.Rows.Count > 1 Then Return

            If UltraGrid1.ActiveRow.Index = -1 Then Return

            IDNominativo = UltraGrid1.ActiveRow.Cells("Codice").Value
            Progressivo = UltraGrid1.ActiveRow.Cells("Progressivo").Value
            NominativoProvvisorio = IIf(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)
            Me.Close()

        Catch ex As Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub

End Class
