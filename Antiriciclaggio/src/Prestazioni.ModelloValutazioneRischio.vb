' Prints a risk-assessment sheet for the service selected in UltraGrid1, in two variants chosen
' from the menu. Each menu handler checks the active row, loads its records from the provisional
' or the definitive table, collects counterparty and client IDs into the shared arrControparte and
' arrCliente arrays, sizes totale, and opens a maximized print preview on PrintDocument2 or
' PrintDocument3. While the modal preview is open, each document's PrintPage handler passes those
' shared arrays and the row's keys to EseguiStampaValutazioneRischioPrestazione. EndPrint then
' calls FineStampaStampaValutazioneRischioPrestazione. The recordset stays open until the preview
' closes.
Imports System.Drawing.Printing

Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to the print routine with the ID arrays. Each menu handler resets and resizes it
    ''' before the preview, so its length follows arrControparte in the first variant and arrCliente
    ''' in the second.
    ''' </summary>
    Dim totale() As Long

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach their PrintPage and EndPrint
    ''' handlers. PrintDocument2 serves the first menu item and PrintDocument3 the second.
    ''' </summary>
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument

    Private Sub ModelloValutazioneRischioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelloValutazioneRischioToolStripMenuItem.Click
        Try
            Dim sSQL
            Dim i As Short
            Dim i1 As Short
            ' Nothing happens without an active row, with an empty grid, with no cells, or when
            ' more than one row is selected.
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then
                Exit Sub
            End If
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            ' Child-band rows are refused while TSBNominativi is checked. Otherwise a child row
            ' always reads the definitive table, and a top-band row reads the provisional table
            ' when its Definitivo cell is DBNull.
            If UltraGrid1.ActiveRow.Band.Index > 0 And TSBNominativi.Checked = True Then
                Exit Sub
            End If
            If UltraGrid1.ActiveRow.Band.Index > 0 Then
                FlagProvvisorio = False
            Else
                FlagProvvisorio = IIf(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)
            End If
            sSQL = "SELECT * FROM"
            If FlagProvvisorio Then
                sSQL = sSQL & " PrestazioniProvvisorie"
            Else
                sSQL = sSQL & " Prestazioni"
            End If
            ' Both keys come from the active row. Ordering by ProgressivoRegistrazione fixes the
            ' order in which IDs enter the arrays, which is the order they reach the print
            ' routine.
            sSQL = sSQL & " WHERE NumRegistrazione = " & CLng(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
            sSQL = sSQL & " ORDER BY ProgressivoRegistrazione"
            rcStampaPrestazioni = DBMain.OpenRecordset(sSQL, "")
            ' No matching records means nothing to print, so the recordset is closed and the
            ' preview is never shown.
            If rcStampaPrestazioni.EOF Then
                rcStampaPrestazioni.Close()
                rcStampaPrestazioni = Nothing
                Exit Sub
            End If
            ' Reset so IDs from a previous run don't carry over. The Is Nothing checks below rely
            ' on this to start each array at index 0.
            arrControparte = Nothing
            arrCliente = Nothing
            ' A record whose Controparte, passed through Convertnulls with default 0, is greater
            ' than 0 appends it, growing the array by one with ReDim Preserve. For example,
            ' Controparte values 12, 0, 7 give {12, 7}. Cliente is collected the same way,
            ' independently, and duplicates are kept.
            Do While Not rcStampaPrestazioni.EOF
                If Convertnulls(rcStampaPrestazioni("Controparte"), 0) > 0 Then
                    i = 0
                    If arrControparte Is Nothing Then
                        i = 0
                        ReDim arrControparte(i)
                    Else
                        i = UBound(arrControparte) + 1
                        ReDim Preserve arrControparte(i)
                    End If
                    arrControparte(i) = rcStampaPrestazioni("Controparte")
                End If
                If Convertnulls(rcStampaPrestazioni("Cliente"), 0) > 0 Then
                    i1 = 0
                    If arrCliente Is Nothing Then
                        i1 = 0
                        ReDim arrCliente(i1)
                    Else
                        i1 = UBound(arrCliente) + 1
                        ReDim Preserve arrCliente(i1)
                    End If
                    arrCliente(i1) = rcStampaPrestazioni("Cliente")
                End If
                rcStampaPrestazioni.MoveNext()
            Loop

            'DIMENSIONA VET PER STAMPA TOTALE
            totale = Nothing
            ' One total slot per counterparty, e.g. three counterparties give UBound 2. With none
            ' the array is empty, so the sheet prints the service without counterparties.
            If arrControparte Is Nothing Then arrControparte = New Long() {}
            ReDim totale(UBound(arrControparte))

            ' A fresh preview dialog is made each run. ShowDialog blocks until the user closes it,
            ' and PrintPage reads the arrays and the active row during that time.
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument2
            PrintDialog.Document = PrintDocument2
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            ' Detach the document once the preview has closed, then release the recordset that was
            ' kept open through the whole preview.
            UltraPrintPreviewDialog1.Document = Nothing

            rcStampaPrestazioni.Close()
            rcStampaPrestazioni = Nothing
        Catch ex As Exception
            ' Any failure closes the recordset if it was opened and shows the exception in the
            ' Errore form instead of letting it leave the click handler.
            If rcStampaPrestazioni IsNot Nothing Then
                rcStampaPrestazioni.Close()
                rcStampaPrestazioni = Nothing
            End If
            Dim tmp As New Errore
            tmp.ex = ex
            tmp.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Runs when a print or preview pass finishes. Both documents share this same cleanup routine.
    ''' </summary>
    Private Sub PrintDocument2_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument2.EndPrint
        FineStampaStampaValutazioneRischioPrestazione()
    End Sub
    ''' <summary>
    ''' Called for each page. It re-reads both keys from the active row and passes the arrays built
    ''' in the click handler. The True argument is the only one that differs from
    ''' PrintDocument3_PrintPage. Errors are shown page by page instead of reaching the print
    ''' engine.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Try
            '****STAMPA VALUTAZIONE DEL RISCHIO CLIENTE
            EseguiStampaValutazioneRischioPrestazione(FlagProvvisorio, CLng(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value), CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value), arrControparte, totale, arrCliente, True, sender, e)
        Catch ex As Exception
            Dim tmp As New Errore
            tmp.ex = ex
            tmp.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same selection checks, table choice and query as the first variant. Only the ID collection,
    ''' the totale sizing and the document differ.
    ''' </summary>
    Private Sub ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelloValutazioneRischiovenditorelocatoreToolStripMenuItem.Click
        Try
            Dim sSQL
            Dim i As Short
            Dim i1 As Short
            Dim i2 As Short
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then
                Exit Sub
            End If
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 And TSBNominativi.Checked = True Then
                Exit Sub
            End If
            If UltraGrid1.ActiveRow.Band.Index > 0 Then
                FlagProvvisorio = False
            Else
                FlagProvvisorio = IIf(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)
            End If
            sSQL = "SELECT * FROM"
            If FlagProvvisorio Then
                sSQL = sSQL & " PrestazioniProvvisorie"
            Else
                sSQL = sSQL & " Prestazioni"
            End If
            sSQL = sSQL & " WHERE NumRegistrazione = " & CLng(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
            sSQL = sSQL & " ORDER BY ProgressivoRegistrazione"
            rcStampaPrestazioni = DBMain.OpenRecordset(sSQL, "")
            If rcStampaPrestazioni.EOF Then
                rcStampaPrestazioni.Close()
                rcStampaPrestazioni = Nothing
                Exit Sub
            End If
            arrControparte = Nothing
            arrCliente = Nothing
            Do While Not rcStampaPrestazioni.EOF
                If Convertnulls(rcStampaPrestazioni("Controparte"), 0) > 0 Then
                    i = 0
                    If arrControparte Is Nothing Then
                        i = 0
                        ReDim arrControparte(i)
                    Else
                        i = UBound(arrControparte) + 1
                        ReDim Preserve arrControparte(i)
                    End If
                    arrControparte(i) = rcStampaPrestazioni("Controparte")
                End If
                If Convertnulls(rcStampaPrestazioni("Cliente"), 0) > 0 Then
                    i1 = 0
                    If arrCliente Is Nothing Then
                        i1 = 0
                        ReDim arrCliente(i1)
                    Else
                        i1 = UBound(arrCliente) + 1
                        ReDim Preserve arrCliente(i1)
                    End If
                    arrCliente(i1) = rcStampaPrestazioni("Cliente")
                End If
                ' PerContoDi values are appended to arrCliente right after that record's Cliente,
                ' so one list mixes both. For example, records (Cliente 5, PerContoDi 9) and
                ' (Cliente 5, none) give {5, 9, 5}.
                If Convertnulls(rcStampaPrestazioni("PerContoDi"), 0) > 0 Then
                    i2 = 0
                    If arrCliente Is Nothing Then
                        i2 = 0
                        ReDim arrCliente(i2)
                    Else
                        i2 = UBound(arrCliente) + 1
                        ReDim Preserve arrCliente(i2)
                    End If
                    arrCliente(i2) = rcStampaPrestazioni("PerContoDi")
                End If

                rcStampaPrestazioni.MoveNext()
            Loop

            'DIMENSIONA VET PER STAMPA TOTALE
            totale = Nothing
            ' Sized on arrCliente here, not arrControparte, e.g. three rows each with a Cliente
            ' and a PerContoDi give six entries and UBound 5. With neither the array is empty.
            If arrCliente Is Nothing Then arrCliente = New Long() {}
            ReDim totale(UBound(arrCliente))

            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            ' PrintDocument3 sends pages to the handler that passes False to the shared print
            ' routine.
            UltraPrintPreviewDialog1.Document = PrintDocument3
            PrintDialog.Document = PrintDocument3
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing

            rcStampaPrestazioni.Close()
            rcStampaPrestazioni = Nothing
        Catch ex As Exception
            If rcStampaPrestazioni IsNot Nothing Then
                rcStampaPrestazioni.Close()
                rcStampaPrestazioni = Nothing
            End If
            Dim tmp As New Errore
            tmp.ex = ex
            tmp.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same cleanup as PrintDocument2_EndPrint.
    ''' </summary>
    Private Sub PrintDocument3_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument3.EndPrint
        FineStampaStampaValutazioneRischioPrestazione()
    End Sub
    ''' <summary>
    ''' Identical to PrintDocument2_PrintPage except for the False argument. arrControparte is still
    ''' passed even though totale was sized from arrCliente.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Try
            '****STAMPA VALUTAZIONE DEL RISCHIO CLIENTE
            EseguiStampaValutazioneRischioPrestazione(FlagProvvisorio, CLng(UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value), CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value), arrControparte, totale, arrCliente, False, sender, e)
        Catch ex As Exception
            Dim tmp As New Errore
            tmp.ex = ex
            tmp.ShowDialog()
        End Try
    End Sub
End Class
