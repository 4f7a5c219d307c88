' Form that queries a remote blacklist service by name or by document number, shows the matches in
' a grid and prints the detail of a chosen row. TSBRicerca_Click checks that exactly one search
' field is filled and calls InterrogaListe. It then stores the search time and each list's update
' date in public fields, and binds a sorted DataView to the grid. Double-clicking a row stores its
' cells in RigaSelezionata, fetches the detail into RispostaDettaglio and opens a print preview.
' PrintDocument1_PrintPage reads both fields, so the detail must be fetched before pages are
' drawn.
Option Explicit On 

Imports System.Data
Imports Infragistics.Win.UltraWinGrid
Imports Immagini.Globali
Imports System.Net
Imports System.Windows.Forms

Public Class BlackList

    Public Chiusa As Boolean
    ''' <summary>
    ''' Set to Now after each successful search; it stays Nothing until then.
    ''' </summary>
    Public DataOraUltimaRicerca As Date = Nothing
    ''' <summary>
    ''' Holds "NO" after a search by name and "ND" after a search by document number.
    ''' </summary>
    Public ParametroUltimaRicerca As String = ""
    ''' <summary>
    ''' These three hold the update dates returned by the last successful search, one per list.
    ''' </summary>
    Public UltimoAggiornamentoEU As Date = Nothing
    Public UltimoAggiornamentoUSA As Date = Nothing
    Public UltimoAggiornamentoTALEB As Date = Nothing
    ''' <summary>
    ''' Cells of the row last double-clicked. PrintDocument1_PrintPage reads its ID cell, so it must
    ''' be set before any page is drawn.
    ''' </summary>
    Public RigaSelezionata As CellsCollection
    Private PrintDialog As New PrintDialog
    ''' <summary>
    ''' Detail returned by the service for RigaSelezionata. It is replaced on every double-click and
    ''' read when pages are drawn.
    ''' </summary>
    Private RispostaDettaglio As ServizioBlackList.StrutturaRisposta_Dettaglio

    ''' <summary>
    ''' Adds the four grid columns. Their keys match the column names of the table built in
    ''' TSBRicerca_Click and the cells read by the double-click and print handlers, so a key renamed
    ''' here alone breaks those lookups.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As UltraGrid)

        Try

            'ID
            Dim Colonna As UltraGridColumn
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "ID"
            Colonna.Key = "ID"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'Tipo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Lista"
            Colonna.Key = "Lista"
            Colonna.Width = 100
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'Nominativo
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Nominativo"
            Colonna.Key = "Nominativo"
            Colonna.Width = 450
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'NumeroDocumento
            Colonna = Grid.DisplayLayout.Bands(0).Columns.Add
            Colonna.Header.Caption = "Numero Documento"
            Colonna.Key = "NumeroDocumento"
            Colonna.Width = 300
            Colonna.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

        Catch ex As Exception
            Dim NuovoErrore As New Errore
            NuovoErrore.ex = ex
            NuovoErrore.ShowDialog()
        End Try
    End Sub

    Private Sub BlackList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Help for the form opens topic 3000 of Antiriciclaggio.chm, using TopicId navigation.
            Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(Module1.DirHelp, "Antiriciclaggio.chm")
            Me.HelpProvider1.SetHelpKeyword(Me, CStr(3000))
            Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)

            ' The saved layout is loaded first, and GestioneColonne then adds its columns on top
            ' of it.
            Me.UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(Module1.DirLayout, "Default.xml"))
            '(4): Definizione caratteristiche UltraGrid
            GestioneColonne(Me.UltraGrid1)
            ' In demo mode the name field is preset and both fields are locked, so searches can
            ' only use that name.
            If Module1.Demo Then
                Me.TSTNominativo.Text = "BIN LADEN"
                Me.TSTNominativo.Enabled = False
                Me.TSTNDoc.Text = ""
                Me.TSTNDoc.Enabled = False
            End If
        Catch ex As Exception
            Dim NuovoErrore As New Errore
            NuovoErrore.ex = ex
            NuovoErrore.ShowDialog()
        End Try
    End Sub


    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            ' Rows with index -1 are not data rows of the band and are skipped.
            If e.Row.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub
            Dim OldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.RigaSelezionata = e.Row.Cells
            Dim Chiamata As New ServizioBlackList.Service
            Me.RispostaDettaglio = New ServizioBlackList.StrutturaRisposta_Dettaglio
            ' The detail is looked up by the row's Lista and ID cells, as text. The response
            ' replaces the instance created just above.
            Me.RispostaDettaglio = Chiamata.Dettaglio(CStr(Me.RigaSelezionata("Lista").Value), CStr(Me.RigaSelezionata("ID").Value))
            ' Only an "OK" outcome opens the preview. Any other Esito value is itself the text
            ' shown to the user.
            If Me.RispostaDettaglio.Esito = "OK" Then
                ' The current date and time, as text, names the document.
                Me.PrintDocument1.DocumentName = CStr(Now)
                ' A new preview dialog is created for each detail. Its Document is cleared and
                ' the dialog is disposed after it closes.
                Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
                Me.UltraPrintPreviewDialog1.Document = Me.PrintDocument1
                ' The print dialog is given the same document, so it prints the same pages as the
                ' preview.
                PrintDialog.Document = PrintDocument1
                'Applicazione WindowState.
                Me.UltraPrintPreviewDialog1.WindowState = System.Windows.Forms.FormWindowState.Maximized
                'Esecuzione del dialog di stampa.
                Me.UltraPrintPreviewDialog1.ShowDialog(Me)
                Me.UltraPrintPreviewDialog1.Document = Nothing
                Me.UltraPrintPreviewDialog1.Dispose()
            Else
                MsgBox(Me.RispostaDettaglio.Esito, MsgBoxStyle.Critical, Me.Text)
            End If
            System.Windows.Forms.Cursor.Current = OldCursor
        Catch ex As System.Net.WebException
            ' A WebException from the service call is reported as no active internet connection.
            MsgBox("La connessione internet non è attiva.", MsgBoxStyle.Critical, Me.Text)
        Catch ex As Exception
            Dim NuovoErrore As New Errore
            NuovoErrore.ex = ex
            NuovoErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per page while previewing or printing. It draws from RigaSelezionata and
    ''' RispostaDettaglio, which the double-click handler sets.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            ' The trimmed ID length serves as the condition, and any nonzero length counts as
            ' True. An ID of two spaces trims to length 0, so that row prints with Nothing as
            ' data. The placeholder row added when a search finds nothing also has a blank ID.
            If Me.RigaSelezionata("ID").Value.ToString.TrimEnd.Length Then
                If Me.RispostaDettaglio.Esito = "OK" Then
                    StampaDettaglioBlackList.EseguiStampaDettaglioBlackList(Me, Me.RispostaDettaglio.Dati, sender, e)
                Else
                    MsgBox(Me.RispostaDettaglio.Esito)
                End If
            Else
                StampaDettaglioBlackList.EseguiStampaDettaglioBlackList(Me, Nothing, sender, e)
            End If
        Catch ex As Exception
            Dim NuovoErrore As New Errore
            NuovoErrore.ex = ex
            NuovoErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        ' Every page is forced to portrait.
        e.PageSettings.Landscape = False
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim NuovoErrore As New Errore
            NuovoErrore.ex = ex
            NuovoErrore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRicerca.Click
        Try
            ' Exactly one field must be filled, either the name or the document number. Trailing
            ' spaces are trimmed, so a field holding only spaces counts as empty.
            If (Me.TSTNominativo.Text.TrimEnd.Length = 0 And Me.TSTNDoc.Text.TrimEnd.Length = 0) Then
                MsgBox("Nessun parametro di ricerca specificato.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            ElseIf (Me.TSTNominativo.Text.TrimEnd.Length > 0 And Me.TSTNDoc.Text.TrimEnd.Length > 0) Then
                MsgBox("E' consentito specificare un solo parametro di ricerca.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If


            Dim OldCursor As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim Chiamata As New ServizioBlackList.Service
            Dim Lista As New ServizioBlackList.StrutturaRisposta_Lista
            Dim i As Int16
            ' Both trimmed fields are sent, and after the checks above one of them is always
            ' empty.
            Lista = Chiamata.InterrogaListe(Me.TSTNominativo.Text.TrimEnd, Me.TSTNDoc.Text.TrimEnd)
            If Lista.Esito = "OK" Then
                Me.DataOraUltimaRicerca = Now
                Me.UltimoAggiornamentoEU = Lista.UltimoAggiornamentoEU
                Me.UltimoAggiornamentoUSA = Lista.UltimoAggiornamentoUSA
                Me.UltimoAggiornamentoTALEB = Lista.UltimoAggiornamentoTALEB
                ' A fresh one-table DataSet is built on each successful search, so rebinding the
                ' grid drops the previous results.
                Dim Tabella As New DataSet
                Dim Vista As New DataView
                Tabella.Tables.Clear()
                Tabella.Tables.Add("Comodo")
                Tabella.Tables(0).Columns.Add("ID", System.Type.GetType("System.String"))
                Tabella.Tables(0).Columns.Add("Lista", System.Type.GetType("System.String"))
                Tabella.Tables(0).Columns.Add("Nominativo", System.Type.GetType("System.String"))
                Tabella.Tables(0).Columns.Add("NumeroDocumento", System.Type.GetType("System.String"))
                Dim ManagerVista As New DataViewManager(Tabella)
                Vista = ManagerVista.CreateDataView(Tabella.Tables(0))
                ' The view is sorted by the field that was searched: by name when a name was
                ' given, otherwise by document number.
                If Me.TSTNominativo.Text.TrimEnd.Length > 0 Then
                    Me.ParametroUltimaRicerca = "NO"
                    Vista.Sort = "Nominativo"
                Else
                    Me.ParametroUltimaRicerca = "ND"
                    Vista.Sort = "NumeroDocumento"
                End If
                ' The grid is bound before any rows are added. The DataView reflects rows added to
                ' its table afterwards, so the grid shows them in sort order.
                Me.UltraGrid1.DataSource = Vista
                If Lista.Lista IsNot Nothing Then
                    For i = 0 To (Lista.Lista.Length - 1)
                        Dim Valori(3) As Object
                        Valori(0) = Lista.Lista(i).ID
                        Valori(1) = Lista.Lista(i).Tipo
                        ' Names are upper-cased for display, while the other values are stored as
                        ' returned.
                        Valori(2) = Lista.Lista(i).Nominativo.ToUpper
                        Valori(3) = Lista.Lista(i).NumeroDocumento
                        Tabella.Tables(0).Rows.Add(Valori)
                    Next i
                Else
                    ' When the service returns no array, the grid gets a single row with blank ID
                    ' and list that carries the no-match message.
                    Dim Valori(3) As Object
                    Valori(0) = ""
                    Valori(1) = ""
                    Valori(2) = "LA RICERCA HA AVUTO ESITO NEGATIVO IN TUTTE LE LISTE ANTITERRORISMO"
                    Valori(3) = ""
                    Tabella.Tables(0).Rows.Add(Valori)
                End If
                ' Only the local references are cleared, and the grid keeps the view through its
                ' DataSource.
                Tabella = Nothing
                Vista = Nothing
            Else
                ' A non-OK outcome leaves the grid and the public fields as the last successful
                ' search left them.
                MsgBox(Lista.Esito, MsgBoxStyle.Critical, Me.Text)
            End If

            System.Windows.Forms.Cursor.Current = OldCursor
        Catch ex As System.Net.WebException
            MsgBox("La connessione internet non è attiva.", MsgBoxStyle.Critical, Me.Text)
        Catch ex As Exception
            Dim NuovoErrore As New Errore
            NuovoErrore.ex = ex
            NuovoErrore.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub
End Class
