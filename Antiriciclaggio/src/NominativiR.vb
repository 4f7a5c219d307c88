' Lists the provisional names (people or companies) from NominativiProvvisori in a grid where the
' user ticks which ones to make definitive. On load the saved grid layout is applied,
' GestioneColonne adds the display columns, and RiempiGrid rebuilds the DataSet DT, binds it to
' the grid through DV and fills it from the database, resolving city and country codes against the
' Comuni and PaesiEsteri tables. The toolbar handlers tick or untick every row, reload, or run
' TSBDefinitivo_Click, which validates each ticked row and promotes it. DT is the shared state:
' the grid edits its Definitivo column and the handlers read or write its rows directly.
Imports Infragistics.Win.UltraWinGrid

Public Class NominativiR
    Inherits System.Windows.Forms.Form
    Public Chiusa As Boolean

    ''' <summary>
    ''' TSBDefinitivo_Click has no Handles clause, so its click handler is attached here, after
    ''' InitializeComponent has created the button.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

        AddHandler TSBDefinitivo.Click, AddressOf TSBDefinitivo_Click
    End Sub

    ''' <summary>
    ''' Holds a single table that RiempiGrid rebuilds on every call, and every toolbar handler reads
    ''' or writes its rows by column name.
    ''' </summary>
    Private DT As New DataSet
    ''' <summary>
    ''' View over DT's table that serves as the grid's data source, so rows added to DT appear in
    ''' the grid.
    ''' </summary>
    Private DV As New DataView
    'Gestione delle colonne della griglia
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)
        Try
            Dim col As Infragistics.Win.UltraWinGrid.UltraGridColumn
            ' Each column is appended to band 0 with a Key equal to a DataTable column name
            ' created in RiempiGrid, so the bound data fills these configured columns.
            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Definitivo")
            col.Key = "Definitivo"
            col.Width = 40
            col.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            col.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            ' The Edit click action lets a click toggle the checkbox at once, while the other
            ' columns use RowSelect, so a click there only selects the row.
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.Edit

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Esito")
            col.Key = "Esito"
            col.Width = 60
            ' Holds the Image that TSBDefinitivo_Click puts in a processed row and stays empty
            ' until then.
            col.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            col.AllowGroupBy = Infragistics.Win.DefaultableBoolean.False
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect


            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Cognome \ Ragione Sociale 1")
            col.Key = "CognomeRagioneSociale1"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Nome \ Ragione Sociale 2 \ Agenzia")
            col.Key = "NomeRagioneSociale2"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Indirizzo")
            col.Key = "Indirizzo"
            col.Width = 200
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Città")
            col.Key = "Comune"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Stato")
            col.Key = "Stato"
            col.Width = 250
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Codice Fiscale")
            col.Key = "CodiceFiscale"
            col.Width = 100
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Partita IVA")
            col.Key = "PartitaIva"
            col.Width = 100
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect


            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("Privacy")
            col.Key = "Privacy"
            col.Width = 60
            col.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            col.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' Grouping by this image column goes through CometaGroupByEvaluatorBitmap instead of
            ' the default cell comparison.
            col.GroupByEvaluator = New CometaGroupByEvaluatorBitmap
            col.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect


            ' Codice and Progressivo are hidden with zero width; Codice is the key that
            ' TSBDefinitivo_Click passes to the validation and promotion routines.
            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("")
            col.Key = "Codice"
            col.Width = 0
            col.Hidden = True

            col = Grid.DisplayLayout.Bands(0).Columns.Add
            col.Header.Caption = ("")
            col.Key = "Progressivo"
            col.Width = 0
            col.Hidden = True

        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    'Routine di caricamento Griglia
    Public Sub RiempiGrid()
        Try
            ' Clearing the tables makes every call rebuild the schema and rows from scratch, so
            ' Esito images and ticks from an earlier pass are dropped.
            DT.Tables.Clear()


            ' The order of these columns fixes the positions used by the 12-slot row array below,
            ' from 0 Definitivo to 11 Progressivo.
            DT.Tables.Add("Comodo")
            DT.Tables(0).Columns.Add("Definitivo", Type.GetType("System.Boolean"))
            DT.Tables(0).Columns.Add("Esito", Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Comune", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Stato", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Privacy", Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("Codice", Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("Progressivo", Type.GetType("System.Int32"))

            ' A new view is created and rebound on every call because Clear removed the table the
            ' old view pointed at.
            Dim DW As New DataViewManager(DT)
            DV = DW.CreateDataView(DT.Tables(0))

            Me.UltraGrid1.DataSource = DV
            Dim Rec As CometaClass.Recordset
            Dim Comodo As String = " SELECT Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy," & _
                    " Codice, Progressivo, ComuneEstero FROM NominativiProvvisori ORDER BY Cognome, Nome, RagioneSociale1, RagioneSociale2"
            Rec = DBMain.OpenRecordset(Comodo, "")
            ' The outer Finally closes the main recordset even when the loop throws, and the error
            ' then reaches the Catch below and is shown in the Errore dialog.
            Try
            If Not Rec.Eof Then
                ' The two lookup recordsets are opened once per load, and only when there is at
                ' least one name, then searched with FindRow for each name.
                Dim jrowcomuni As CometaClass.Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                Dim jrowStati As CometaClass.Recordset = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
                Try
                Rec.MoveFirst()
                Do While Not Rec.Eof
                    Dim row As Object()
                    ' New Object(11) gives 12 slots, one per DataTable column; Definitivo starts
                    ' unticked and Esito starts empty.
                    row = New Object(11) {}
                    row(0) = False
                    row(1) = Nothing
                    ' People fill Cognome and Nome, companies RagioneSociale1 and 2; for example
                    ' an empty Cognome with RagioneSociale1 "X" puts "X" in the first name column.
                    If Convertnulls(Rec.Campi("Cognome"), "") <> "" Then
                        row(2) = Convertnulls(Rec.Campi("Cognome"), "")
                    Else
                        row(2) = Convertnulls(Rec.Campi("RagioneSociale1"), "")
                    End If
                    If Convertnulls(Rec.Campi("Nome"), "") <> "" Then
                        row(3) = Convertnulls(Rec.Campi("Nome"), "")
                    Else
                        row(3) = Convertnulls(Rec.Campi("RagioneSociale2"), "")
                    End If
                    row(4) = Convertnulls(Rec.Campi("Indirizzo"), "")
                    ' The city code is looked up in Comuni, with a null code sent as 0; when
                    ' nothing matches, the ComuneEstero text is used, and if that is empty too the
                    ' cell stays empty.
                    Dim row1 As DataRow = jrowcomuni.FindRow("Codice = " & Convertnulls(Rec.Campi("Comune"), 0))
                    If row1 IsNot Nothing Then
                        row(5) = Convertnulls(row1("Descrizione"), "")
                    Else
                        If Convertnulls(Rec.Campi("ComuneEstero"), "") <> "" Then
                            row(5) = Convertnulls(Rec.Campi("ComuneEstero"), "")
                        End If
                    End If
                    ' The country code is matched against CodiceUIC in PaesiEsteri, and an
                    ' unmatched code leaves Stato empty with no text fallback.
                    Dim row2 As DataRow = jrowStati.FindRow("CodiceUIC = " & Convertnulls(Rec.Campi("Stato"), 0))
                    If row2 IsNot Nothing Then
                        row(6) = Convertnulls(row2("Descrizione"), "")
                    End If
                    row(7) = Convertnulls(Rec.Campi("CodiceFiscale"), "")
                    row(8) = Convertnulls(Rec.Campi("PartitaIva"), "")
                    ' A set StampatoPrivacy flag shows the first image of ImageList2; otherwise
                    ' the cell holds DBNull and shows nothing.
                    If Rec.Campi("StampatoPrivacy") Then
                        row(9) = ImageList2.Images(0)
                    Else
                        row(9) = DBNull.Value
                    End If
                    row(10) = Convertnulls(Rec.Campi("Codice"), 0)
                    row(11) = Convertnulls(Rec.Campi("Progressivo"), 0)
                    Me.DT.Tables(0).Rows.Add(row)
                    Rec.MoveNext()
                Loop
                Finally
                ' This inner Finally releases the lookup recordsets before the outer one releases
                ' Rec.
                jrowcomuni.Close()
                jrowcomuni = Nothing
                jrowStati.Close()
                jrowStati = Nothing
                End Try
            End If
            Finally
            Rec.Close()
            Rec = Nothing
            End Try
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    Private Sub NominativiR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Help is tied to a topic id in the chm file under DirHelp and opens with the form's
            ' help key.
            HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 1080)
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

            ' The saved layout is applied before GestioneColonne adds the columns and before the
            ' data is bound, and AllowUpdate is turned on so the Definitivo checkboxes can be
            ' edited.
            Me.UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            Me.UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.True
            GestioneColonne(Me.UltraGrid1)
            RiempiGrid()
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    'Gestione del BeforeEnterEditMode della griglia
    Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
        Try
            ' Editing is allowed only at column index 0, so every cell except the Definitivo tick
            ' stays read-only even though band updates are enabled.
            If Me.UltraGrid1.ActiveCell.Column.Index <> 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Drops the DataSet and the view, then closes the form; this form does not save the ticks
    ''' anywhere.
    ''' </summary>
    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            DT = Nothing
            DV = Nothing
            Me.Close()
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            Dim CursorePrecedente As System.Windows.Forms.Cursor
            CursorePrecedente = Cursor.Current
            ' A reload hides the outcome legend and enables the Definitivo button again, because
            ' the rebuilt rows have no Esito images.
            Cursor.Current = Cursors.WaitCursor
            ToolLegenda.Visible = False
            TSBDefinitivo.Enabled = True
            RiempiGrid()
            Cursor.Current = CursorePrecedente
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub


    Private Sub TSBSeleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSeleziona.Click
        Try
            ' Ticks every row of the underlying table, including rows hidden by a grid filter, and
            ' Refresh then repaints the checkboxes.
            For i As Int64 = 0 To DT.Tables(0).Rows.Count - 1
                DT.Tables(0).Rows(i)("Definitivo") = True
            Next i
            Me.UltraGrid1.Refresh()
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    Private Sub TSBDeseleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBDeseleziona.Click
        Try
            ' Like TSBSeleziona_Click, this works on every table row, whether or not the grid
            ' shows it.
            For i As Int64 = 0 To DT.Tables(0).Rows.Count - 1
                DT.Tables(0).Rows(i)("Definitivo") = False
            Next i
            Me.UltraGrid1.Refresh()
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub

    ''' <summary>
    ''' Checks each ticked name with its representatives and makes the valid ones definitive. The
    ''' Esito column shows the outcome as the legend explains (image 1 inserted, image 2 missing
    ''' data); the rows stay until Aggiorna reloads them.
    ''' </summary>
    Private Sub TSBDefinitivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim CursorePrecedente As System.Windows.Forms.Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            ' Only ticked rows are checked, and processed rows stay ticked, so the button is
            ' disabled afterwards and a new pass needs Aggiorna first.
            For Each Riga As DataRow In DT.Tables(0).Rows
                If Riga("Definitivo") = True Then
                    ' Promotion runs only when validation returns exactly the string "OK"; any
                    ' other result marks the row with image 2 and leaves the name provisional.
                    If ControlloValiditàNominativoERappresentanti(Riga("Codice")) = "OK" Then
                        RendiNominativoERappresentantiDefinitivi(Riga("Codice"))
                        Riga("Esito") = ImageList1.Images(1)
                    Else
                        Riga("Esito") = ImageList1.Images(2)
                    End If
                End If
            Next
            ' The legend stays visible to explain the Esito images until Aggiorna hides it again.
            ToolLegenda.Visible = True
            TSBDefinitivo.Enabled = False
            Me.UltraGrid1.Refresh()
            Cursor.Current = CursorePrecedente
        Catch ex As Exception
            Dim o As New Errore
            o.ex = ex
            o.ShowDialog()
            o.Dispose()
        End Try
    End Sub

End Class
