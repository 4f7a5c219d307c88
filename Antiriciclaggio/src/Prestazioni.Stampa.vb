' Prints data from the Prestazioni grid, either as a detail sheet ("Scheda") for the selected row
' or as a list ("Lista") of every visible row. Each menu handler first loads shared form-level
' state: TipoStampa, the party and anomaly arrays, the open recordset or the array of row keys. It
' then opens a maximized print preview bound to PrintDocument1. While the preview is open, the
' PrintDocument events read that state, pick the page orientation, and pass each page to the
' matching print routine. The two Decodifica functions turn a municipality or province code into
' its text through a keyed table lookup.
Option Compare Binary
Option Explicit On

Imports CometaClass

Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents ModelloValutazioneRischioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem As ToolStripMenuItem

    'variabili globali x stampa 
    Dim arrCliente() As Long        'array dei clienti elencati su APC111
    Dim arrPerContoDi() As Long     'array dei preposti elencati su APC108
    Dim arrControparte() As Long    'array delle controparti elencati su APC108
    Dim arrAnomalie() As String
    ''' <summary>
    ''' Filled by TSMLista_Click with one entry per visible grid row and read by the PrintPage
    ''' handler when TipoStampa is "LI".
    ''' </summary>
    Dim arrPrestazioni() As StrutturaIdentificativaPrestazione
    Dim PrintDialog As PrintDialog
    ''' <summary>
    ''' Opened by TSMScheda_Click and left open, positioned on its first row, while the preview
    ''' prints; it is closed only after the preview dialog returns.
    ''' </summary>
    Dim rcStampaPrestazioni As Recordset
    ''' <summary>
    ''' Also picks the table the detail query reads from: PrestazioniProvvisorie when True,
    ''' Prestazioni when False.
    ''' </summary>
    Dim FlagProvvisorio As Boolean  'viene settato se l'apc111 corrispondente è provvisorio
    ''' <summary>
    ''' "SC" for the detail sheet and "LI" for the list; both the PrintPage and QueryPageSettings
    ''' handlers switch on this value, so it must be set before the preview opens.
    ''' </summary>
    Dim TipoStampa As String    'Variabile che indica se è in corso la stampa Lista o Scheda
     
#Region "EventiMenuToolStrip"
    Private Sub TSMScheda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMScheda.Click
        Try


            TipoStampa = "SC"
            Dim rcControllo As Recordset
            Dim rcAnomalie As Recordset
            Dim tbAnomalieDettaglio As Tabella, tbAnomalieDescrizione As Tabella
            Dim indice As Short, indice1 As Short, indice2 As Short, indice3 As Short
            Dim Sql As String
            Dim Descrizione As String


            'nessun rigo selezionato oppure selezionata una prestazione (ossia non movimento terminale o automatico), esce
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            ' A detail sheet covers exactly one row, so a multiple selection cancels the print.
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            ' Child-band rows cannot be printed while the TSBNominativi button is checked.
            If UltraGrid1.ActiveRow.Band.Index > 0 And Me.TSBNominativi.Checked Then Exit Sub


            ' Child-band rows are always treated as definitive, because the Definitivo cell is
            ' read only on top-band rows; a null Definitivo means the record is still provisional.
            If UltraGrid1.ActiveRow.Band.Index > 0 Then
                FlagProvvisorio = False
            Else
                FlagProvvisorio = IIf(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)

            End If


            Sql = "SELECT * FROM"
            If FlagProvvisorio Then
                Sql = Sql & " PrestazioniProvvisorie"
            Else
                Sql = Sql & " Prestazioni"
            End If

            ' Both keys go through CLng before being concatenated, so the filter holds numbers
            ' only; the ordering fixes the row sequence the page routine walks through.
            Sql = Sql & " WHERE NumRegistrazione = " & CLng(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & _
                        " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
            Sql = Sql & " ORDER BY ProgressivoRegistrazione"
            rcStampaPrestazioni = DBMain.OpenRecordset(Sql, "")

            'CARICAMENTO RIGHE


            If rcStampaPrestazioni.Eof Then
            Else
                ' The arrays are reset only when rows exist, so an empty result leaves the
                ' previous values in place, but no preview is shown in that case.
                arrCliente = Nothing
                arrPerContoDi = Nothing
                arrControparte = Nothing
                arrAnomalie = Nothing
                While Not rcStampaPrestazioni.Eof

                    ' Only values greater than zero are kept, after ConvertNulls turns null into
                    ' 0. For example, rows with Cliente 5, null and 7 give arrCliente = {5, 7}.
                    ' Each array grows by one slot per match through ReDim Preserve, and its Short
                    ' index caps it at 32767 entries.
                    If ConvertNulls(rcStampaPrestazioni.Campi("Cliente"), 0) > 0 Then
                        indice = 0
                        If arrCliente Is Nothing Then
                            indice = 0
                            ReDim arrCliente(indice)
                        Else
                            indice = UBound(arrCliente) + 1
                            ReDim Preserve arrCliente(indice)
                        End If
                        arrCliente(indice) = rcStampaPrestazioni.Campi("Cliente")
                    End If

                    If ConvertNulls(rcStampaPrestazioni.Campi("PerContoDi"), 0) > 0 Then
                        indice1 = 0
                        If arrPerContoDi Is Nothing Then
                            indice1 = 0
                            ReDim arrPerContoDi(indice1)
                        Else
                            indice1 = UBound(arrPerContoDi) + 1
                            ReDim Preserve arrPerContoDi(indice1)
                        End If
                        arrPerContoDi(indice1) = rcStampaPrestazioni.Campi("PerContoDi")
                    End If

                    If ConvertNulls(rcStampaPrestazioni.Campi("Controparte"), 0) > 0 Then
                        indice2 = 0
                        If arrControparte Is Nothing Then
                            indice2 = 0
                            ReDim arrControparte(indice2)
                        Else
                            indice2 = UBound(arrControparte) + 1
                            ReDim Preserve arrControparte(indice2)
                        End If
                        arrControparte(indice2) = rcStampaPrestazioni.Campi("Controparte")
                    End If

                    rcStampaPrestazioni.MoveNext()
                End While
                'FINE CARICAMENTO RIGHE
                'TROVO LE ANOMALIE

                Sql = "SELECT * FROM PrestazioniAnomalie WHERE NumRegistrazione = " & CLng(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value)
                rcAnomalie = DBMain.OpenRecordset(Sql, "")
                'CARICAMENTO RIGHE
                If Not rcAnomalie.Eof Then
                    indice3 = 0
                    tbAnomalieDettaglio = DBMain.OpenTable("AnomalieDettaglio", "")
                    tbAnomalieDettaglio.Index = "Primarykey"
                    tbAnomalieDescrizione = DBMain.OpenTable("AnomalieDescrizione", "")
                    tbAnomalieDescrizione.Index = "Primarykey"
                    rcAnomalie.MoveFirst()
                    While Not rcAnomalie.Eof
                        Descrizione = ""
                        ' With no detail code, the description comes from AnomalieDescrizione,
                        ' keyed on category and description. Otherwise it comes from
                        ' AnomalieDettaglio, keyed on all three codes. Seek's unused key slots are
                        ' filled with -1.
                        If ConvertNulls(rcAnomalie.Campi("AnomaliaDettaglio"), 0) = 0 Then
                            tbAnomalieDescrizione.Seek("=", ConvertNulls(rcAnomalie.Campi("AnomaliaCategoria"), 0), ConvertNulls(rcAnomalie.Campi("AnomaliaDescrizione"), 0), -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not tbAnomalieDescrizione.NoMatch Then
                                Descrizione = ConvertNulls(tbAnomalieDescrizione.Campi("Descrizione"), "")
                            End If
                        Else
                            tbAnomalieDettaglio.Seek("=", ConvertNulls(rcAnomalie.Campi("AnomaliaCategoria"), 0), ConvertNulls(rcAnomalie.Campi("AnomaliaDescrizione"), 0), ConvertNulls(rcAnomalie.Campi("AnomaliaDettaglio"), 0), -1, -1, -1, -1, -1, -1, -1)
                            If Not tbAnomalieDettaglio.NoMatch Then
                                Descrizione = ConvertNulls(tbAnomalieDettaglio.Campi("Descrizione"), "")

                            End If

                        End If
                        ' Anomalies whose lookup finds no match or an empty description are
                        ' skipped; the others are stored with a " - " prefix, ready for printing.
                        If Descrizione.Length > 0 Then
                            If arrAnomalie Is Nothing Then
                                indice3 = 0
                                ReDim arrAnomalie(indice3)
                            Else
                                indice3 = UBound(arrAnomalie) + 1
                                ReDim Preserve arrAnomalie(indice3)
                            End If
                            arrAnomalie(indice3) = " - " & Descrizione
                        End If
                        rcAnomalie.MoveNext()
                    End While
                    ' The lookup tables are opened only inside this branch, so they are closed
                    ' here and not after the outer block.
                    tbAnomalieDettaglio.Close()
                    tbAnomalieDettaglio = Nothing
                    tbAnomalieDescrizione.Close()
                    tbAnomalieDescrizione = Nothing
                End If

                rcAnomalie.Close()
                rcAnomalie = Nothing


                ' The loading loop left the recordset at Eof; rewinding it lets the page routine
                ' read the rows from the start.
                rcStampaPrestazioni.MoveFirst()

                ' A new preview dialog is built on every print. Its Document is detached before
                ' Dispose, because PrintDocument1 is a form field reused by later prints.
                UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
                UltraPrintPreviewDialog1.Document = PrintDocument1
                PrintDialog.Document = PrintDocument1
                ' The Infragistics dialog is cast to Form to set the window state and show it
                ' modally, so the code below waits until the user closes the preview.
                CType(UltraPrintPreviewDialog1, Form).WindowState = FormWindowState.Maximized
                CType(UltraPrintPreviewDialog1, Form).ShowDialog(Me)
                UltraPrintPreviewDialog1.Document = Nothing
                UltraPrintPreviewDialog1.Dispose()
            End If


            'FINE CARICAMENTO RIGHE
            rcStampaPrestazioni.Close()
            rcStampaPrestazioni = Nothing

        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try

    End Sub

    Private Sub TSMLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMLista.Click
        Try

            TipoStampa = "LI"

            ' Counts only filtered-in, non-group-by rows, so grouping headers and rows hidden by
            ' filters are never printed; with none left the handler exits.
            If Me.UltraGrid1.Rows.GetFilteredInNonGroupByRows.Length = 0 Then Exit Sub

            Dim indice As Integer = 0
            arrPrestazioni = Nothing
            Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
            ' The array follows the grid's current order, one element per row, each holding the
            ' keys needed to reread the record.
            For Each row In Me.UltraGrid1.Rows.GetFilteredInNonGroupByRows
                If arrPrestazioni Is Nothing Then
                    ReDim arrPrestazioni(indice)
                Else
                    ReDim Preserve arrPrestazioni(indice)
                End If
                ' Same provisional rule as in the detail sheet: a null Definitivo marks the record
                ' as provisional.
                arrPrestazioni(indice).Provvisoria = IIf(row.Cells("Definitivo").Value Is DBNull.Value, True, False)
                arrPrestazioni(indice).NumRegistrazione = row.Cells("NumRegistrazione").Value
                arrPrestazioni(indice).Progressivo = row.Cells("Progressivo").Value
                indice = indice + 1
            Next


            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument1
            PrintDialog.Document = PrintDocument1
            CType(UltraPrintPreviewDialog1, Form).WindowState = FormWindowState.Maximized
            CType(UltraPrintPreviewDialog1, Form).ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing
            UltraPrintPreviewDialog1.Dispose()


        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint

        Call FineStampaStampaListaPrestazioni()
        Call FineStampaStampaListaPrestazioni() 'Fai la stampa due volte per evitare che lanci un errore
    End Sub

    ''' <summary>
    ''' Raised once per page while the preview renders. Each page is passed, with the shared state,
    ''' to the routine that matches TipoStampa; any other value draws nothing.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            If TipoStampa = "LI" Then
                EseguiStampaListaPrestazioni(arrPrestazioni, sender, e)
            End If

            If TipoStampa = "SC" Then
                EseguiStampaSchedaPrestazione(FlagProvvisorio, rcStampaPrestazioni, arrCliente, arrPerContoDi, arrControparte, arrAnomalie, sender, e)
            End If

        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Raised before each page, so list pages come out landscape and detail sheets portrait.
    ''' </summary>
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        If TipoStampa = "LI" Then
            e.PageSettings.Landscape = True
        End If

        If TipoStampa = "SC" Then
            e.PageSettings.Landscape = False
        End If
    End Sub
#End Region

#Region "FunzioneDecodifica"
    ''' <summary>
    ''' Returns the Descrizione of the Comuni row whose primary key equals Codice, or DBNull when no
    ''' row matches. If an exception occurs, the error dialog is shown and the function returns
    ''' Nothing.
    ''' </summary>
    Private Function DecodificaComune(ByVal Codice As Long)
        Dim tbComuni As Tabella
        DecodificaComune = Nothing
        Try
            tbComuni = DBMain.OpenTable("Comuni", "")
            tbComuni.Index = "Primarykey"
            tbComuni.Seek("=", Codice, -1, -1, -1, -1, -1, -1, -1, -1, -1)
            If tbComuni.NoMatch Then
                DecodificaComune = System.DBNull.Value
            Else
                DecodificaComune = tbComuni.Campi("Descrizione")
            End If
            tbComuni.Close()
            tbComuni = Nothing
            Return DecodificaComune
        Catch EX As Exception
            Dim Errore As New Errore
            Errore.ex = EX
            Errore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Same lookup against Provincie, returning the Sigla field instead of a description. It
    ''' returns DBNull when no row matches and Nothing after an exception.
    ''' </summary>
    Private Function DecodificaProvincia(ByVal Codice As Long)
        Dim tbProvincie As Tabella
        DecodificaProvincia = Nothing
        Try
            tbProvincie = DBMain.OpenTable("Provincie", "")
            tbProvincie.Index = "Primarykey"
            tbProvincie.Seek("=", Codice, -1, -1, -1, -1, -1, -1, -1, -1, -1)
            If tbProvincie.NoMatch Then
                DecodificaProvincia = System.DBNull.Value
            Else
                DecodificaProvincia = tbProvincie.Campi("Sigla")
            End If
            tbProvincie.Close()
            tbProvincie = Nothing
            Return DecodificaProvincia
        Catch EX As Exception
            Dim Errore As New Errore
            Errore.ex = EX
            Errore.ShowDialog()
        End Try
    End Function


#End Region

    ''' <summary>
    ''' Each click on the print drop-down makes both risk-assessment model entries visible again.
    ''' </summary>
    Private Sub TSDStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSDStampa.Click

        
        ModelloValutazioneRischioToolStripMenuItem.Visible = True
        ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem.Visible = True


    End Sub
End Class
