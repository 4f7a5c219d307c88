Imports System.Runtime.InteropServices
Imports Antiriciclaggio.Module1

Partial Public Class Nominativi
    Inherits Form
    Implements ISupportPrint

    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Try
            StartPosInRTFBox = Print(StartPosInRTFBox, StopPosInRTFBox, e)
            ' HasMorePages stays True while characters remain before the stop position, so the
            ' PrintPage event is raised again for the next page.
            If StartPosInRTFBox < StopPosInRTFBox Then
                'If another page has to be printed,
                'PrintPage event must be fired. 
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub


    ''' Print method for the document..
    ''' The method uses WinAPI EM_FORMATRANGE and PrintPage event to print the document.
    ''' EM_FORMATRANGE renders formatted text for a particular device
    ''' and ranges in the document to a specific device for the purposes 
    ''' of displaying or printing the text.
    ''' Besides a HDC handle (for the target device) you must specify 
    ''' the range to print, the area of the device to print on and 
    ''' the area (or margins) of the device not to print on.
    ''' Text from cpMin to cpMax will be printed, device area is specifyed
    ''' from hdc context obtained from PrintPage event arguments,
    ''' device area without margins is obtained with hdc context
    ''' with the passed margins
    ''' <param name="charFrom">Starting point</param>
    ''' <param name="charTo">Endpoint</param>
    ''' <param name="e">Event args of PrintPage event</param>
    ''' <returns>Position of last char printed+1 (for the next print cycle)</returns>
    ''' Function also fills FromPage and ToPage with the computed start 
    ''' and end page number, based on the interval of characters printed and 
    ''' values in PageCounter
    Public Function Print(ByVal charFrom As Integer, _
                   ByVal charTo As Integer, _
                   ByVal e As Printing.PrintPageEventArgs) As Integer


        Try
            Do
                Dim rectToPrint As RECT

                'Using the PrintePageEventArgs object to get 
                'the m_hdc and the margins.
                Dim hdcTarget As IntPtr

                'define to point where to begin and where to end printing of the RTF string
                Dim chrg As CHARRANGE
                ' The range comes from the StartPosInRTFBox and StopPosInRTFBox fields, not from
                ' the charFrom and charTo parameters. Callers must set the fields before printing.
                chrg.cpMin = StartPosInRTFBox
                chrg.cpMax = StopPosInRTFBox

                'define the rectangle to print
                rectToPrint.Top = Convert.ToInt32(e.MarginBounds.Top * AnInch)
                ' MarginBounds are in hundredths of an inch, and times 14.4 they become twips. For
                ' example, a margin of 100 (one inch) becomes 1440 twips.
                rectToPrint.Bottom = Convert.ToInt32(e.MarginBounds.Bottom * AnInch)
                rectToPrint.Left = Convert.ToInt32(e.MarginBounds.Left * AnInch)
                rectToPrint.Right = Convert.ToInt32(e.MarginBounds.Right * AnInch)

                ' The HDC is held until the ReleaseHdc below. No drawing through e.Graphics may
                ' happen in between.
                hdcTarget = e.Graphics.GetHdc

                'Fill in the FORMATRANGE struct
                Dim frmtRange As FORMATRANGE

                'range of characters
                frmtRange.chrg = chrg

                'device context for printing
                frmtRange.hdc = hdcTarget

                'device context for measuring
                frmtRange.hdcTarget = hdcTarget

                'printable area
                frmtRange.rc = rectToPrint

                'physical printable area
                frmtRange.rcPage = rectToPrint

                'first is 0, zero index first page
                'second is 0, no rendering
                'otherwise would loop around to the first
                'page, I mean the first range to be rendered
                '#define EM_FORMATRANGE 1081
                'NOTE: SendMessage(handle, EM_FORMATRANGE, ...)
                'handle is the handle for the RichTextBox
                'EM_FORMATRANGE is the actual API
                'return next character to be printed

                Dim hRes As IntPtr = IntPtr.Zero

                ' Default wParam 1 renders the page. Only a skipped page switches it to 0.
                Dim param1 As New System.IntPtr(1)
                Dim param2 As New IntPtr(0)

                ' Loopmore is changed only here. Without a page range the loop runs once per
                ' PrintPage only while Loopmore is False.
                If SomePagesActive Then
                    If PageCounter < FromPage Then
                        ' Pages before FromPage are only measured (wParam 0), not drawn, so the
                        ' character position still moves past them. Loopmore keeps the loop inside
                        ' this same PrintPage event, so skipped pages never use up a printed page.
                        param1 = 0
                        Loopmore = True
                    Else
                        param1 = 1
                        Loopmore = False
                    End If
                    If PageCounter = FromPage Then
                        ' EM_FORMATRANGE (&H439) with a null lParam frees the format data the
                        ' control has cached. It is sent once, when the first wanted page is
                        ' reached.
                        hRes = SendMessage(RichTextBox1.Handle, &H439, 0, 0)
                    End If
                End If

                'allocate memory for the FORMATRANGE struct and
                'copy the contents of our struct to this memory
                param2 = Marshal.AllocCoTaskMem(Marshal.SizeOf(frmtRange))
                ' fDeleteOld is False because the block was just allocated and holds nothing to
                ' free. The block is freed right after SendMessage returns, because the control
                ' reads it during the call.
                Marshal.StructureToPtr(frmtRange, param2, False)

                'using SendMessage to send a message to the RichTextBox directly.
                hRes = SendMessage(RichTextBox1.Handle, &H439, param1, param2)

                'free the block of memory allocated
                Marshal.FreeCoTaskMem(param2)

                'release the HDC
                e.Graphics.ReleaseHdc(hdcTarget)
                ' The return value is the index of the first character that did not fit on this
                ' page, so it becomes the start of the next page.
                charFrom = hRes.ToInt32
                StartPosInRTFBox = charFrom
                If SomePagesActive Then
                    If PageCounter = ToPage Then
                        ' At ToPage the stop position is set to the current position.
                        ' PrintDoc_PrintPage then finds Start no longer below Stop and ends the
                        ' job.
                        StopPosInRTFBox = charFrom
                    End If
                End If
                ' PageCounter counts every page formatted, whether measured or drawn, not
                ' PrintPage events. With FromPage 3, pages 1 and 2 are counted but not drawn.
                PageCounter += 1

            Loop While Loopmore
            Return charFrom
        Catch ex As Exception
            ' On any error the dialog is shown and the function falls through, returning 0.
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Function


#Region " Printing Utility Members "

    'Flag watches if only a portion of the document must be printed
    'Page number counter(not think about PrintPage params)
    'Flag for loop decision: when end page is reached, Loopmore is setted to false.
    'Ranging of pages
    'Inches needed because Printing object refers to inches, 
    'but the API's pass an RTF measured by twips(1 inch = 1440 twips)
    ''' <summary>
    ''' These structures are marshaled by field order into the Win32 CHARRANGE, FORMATRANGE and RECT
    ''' layouts. Reordering or retyping a field breaks EM_FORMATRANGE.
    ''' </summary>
    Private Structure CHARRANGE
        Public cpMin As Integer
        Public cpMax As Integer
    End Structure
    Private Structure FORMATRANGE
        Public hdc As IntPtr
        Public hdcTarget As IntPtr
        Public rc As RECT
        Public rcPage As RECT
        Public chrg As CHARRANGE
    End Structure
    Private Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

#End Region

    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        FineStampaStampaSchedaNominativo()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, 1)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        e.PageSettings.Landscape = False
    End Sub

    Private Sub SMIdentificazioneClienteStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMIdentificazioneClienteStandard.Click
        Try
            ' A new preview dialog is created each time. Assigning it to the WithEvents field
            ' attaches the Printing handler to this instance.
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument2
            ' The shared PrintDialog must point at the same document as the preview, so the
            ' printer chosen there applies to this print.
            PrintDialog.Document = PrintDocument2
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            ' The document is detached once the preview closes, so the dialog no longer refers to
            ' it.
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub SMIdentificazioneClienteRegistroMediatoriCreditizi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMIdentificazioneClienteRegistroMediatoriCreditizi.Click
        Try
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument5
            PrintDialog.Document = PrintDocument5
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub SMIdentificazioneClienteRegistroAgentiImmobiliari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMIdentificazioneClienteRegistroAgentiImmobiliari.Click
        Try
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument6
            PrintDialog.Document = PrintDocument6
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument2_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument2.EndPrint
        FineStampaStampaIdentificazioneCliente()
    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Try
            ' A DBNull Codice is passed as 0 rather than as the cell value.
            If UltraGrid1.ActiveRow.Cells("Codice").Value Is DBNull.Value Then
                EseguiStampaIdentificazioneCliente(sender, e, 0)
            Else
                EseguiStampaIdentificazioneCliente(sender, e, UltraGrid1.ActiveRow.Cells("Codice").Value)
            End If
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument5_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument5.EndPrint
        FineStampaStampaIdentificazioneCliente_2()
    End Sub

    Private Sub PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage
        Try
            If UltraGrid1.ActiveRow.Cells("Codice").Value Is DBNull.Value Then
                ' 1 is passed for the credit-broker form and 2 for the estate-agent form, matching
                ' the menu that opens each document.
                EseguiStampaIdentificazioneCliente_2(1, sender, e, 0)
            Else
                ' Int truncates the Codice value before it is passed. A DBNull Codice is sent as
                ' 0.
                EseguiStampaIdentificazioneCliente_2(1, sender, e, Int(UltraGrid1.ActiveRow.Cells("Codice").Value))
            End If
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument6_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument6.EndPrint
        ' PrintDocument5 and PrintDocument6 share the same end-of-print routine.
        FineStampaStampaIdentificazioneCliente_2()
    End Sub

    Private Sub PrintDocument6_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument6.PrintPage
        Try
            If UltraGrid1.ActiveRow.Cells("Codice").Value Is DBNull.Value Then
                EseguiStampaIdentificazioneCliente_2(2, sender, e, 0)
            Else
                EseguiStampaIdentificazioneCliente_2(2, sender, e, Int(UltraGrid1.ActiveRow.Cells("Codice").Value))
            End If
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub TSDStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSDStampa.Click
        ' The risk-model item is made visible again each time the print menu is opened.
        ModelloValutazioneRischioToolStripMenuItem.Visible = True
    End Sub

    Private Sub ModelloValutazioneRischioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModelloValutazioneRischioToolStripMenuItem.Click
        Try
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            ' Only a single selected row can produce a risk sheet. Child-band rows are refused
            ' while TSBPrestazioni is checked.
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 And TSBPrestazioni.Checked Then Exit Sub
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument3
            PrintDialog.Document = PrintDocument3
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument3_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument3.EndPrint
        FineStampaStampaValutazioneRischioNominativo()
    End Sub
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        Try
            ' Rows of a child band always print as definitive. Top-band rows print as provisional
            ' when Definitivo is DBNull.
            If UltraGrid1.ActiveRow.Band.Index > 0 Then
                FlagProvvisorio = False
            Else
                FlagProvvisorio = If(UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value, True, False)
            End If
            EseguiStampaValutazioneRischioNominativo(FlagProvvisorio, UltraGrid1.ActiveRow.Cells("Codice").Value, UltraGrid1.ActiveRow.Cells("Progressivo").Value, sender, e)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub
    Private Sub PrintDocument3_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument3.QueryPageSettings
        e.PageSettings.Landscape = False
    End Sub

    Private Sub ListaNominativiattiviToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaNominativiattiviToolStripMenuItem.Click
        Try
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument4
            PrintDialog.Document = PrintDocument4
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument4_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument4.EndPrint
        FineStampaStampaListaNominativiAttivi()
    End Sub

    Private Sub PrintDocument4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage
        Try
            Dim SQL As String
            ' Provisional records are all tagged 'P' with state '0', so the outer filter only
            ' drops definitive active records in state '2'. Both sources are merged and sorted by
            ' name.
            SQL = "SELECT * FROM (" & vbCr & _
            "SELECT 'P' AS Flag, '0' AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo " & vbCr & _
            "FROM NominativiProvvisori " & vbCr & _
            "UNION ALL " & vbCr & _
            "SELECT 'D'AS Flag, StatoRegistrazione AS StatoDelNominativo, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo " & vbCr & _
            "FROM Nominativi " & vbCr & _
            "WHERE Attivo " & vbCr & _
            ") WHERE StatoDelNominativo <> '2' " & vbCr & _
            "ORDER BY Cognome, Nome, RagioneSociale1, RagioneSociale2"

            ' The query runs again on every PrintPage event, replacing the recordset held in
            ' rcStampaNominativi.
            rcStampaNominativi = DBMain.OpenRecordset(SQL, "")
            EseguiStampaListaNominativiAttivi(rcStampaNominativi, sender, e)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument4_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument4.QueryPageSettings
        ' Both client lists print in landscape, while the client card and the risk sheet print in
        ' portrait.
        e.PageSettings.Landscape = True
    End Sub

    Private Sub ListaNominativiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListaNominativiToolStripMenuItem.Click
        Try
            UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
            UltraPrintPreviewDialog1.Document = PrintDocument7
            PrintDialog.Document = PrintDocument7
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument7_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument7.EndPrint
        ' This list shares its end-of-print routine with PrintDocument4.
        FineStampaStampaListaNominativiAttivi()
    End Sub

    Private Sub PrintDocument7_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument7.PrintPage
        Try
            ' With no visible rows nothing is drawn. HasMorePages stays False, so printing stops
            ' after a blank page.
            If UltraGrid1.Rows.GetFilteredInNonGroupByRows.Length = 0 Then Exit Sub
            Dim Elenco() As StrutturaIdentificativaNominativo
            Dim j As Integer
            j = 0
            ' Only rows passing the grid filter, without group-by header rows, are listed, so the
            ' print matches what the grid shows.
            For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In UltraGrid1.Rows.GetFilteredInNonGroupByRows
                If Elenco Is Nothing Then
                    ' The array starts as Nothing and grows by one element per row. Preserve keeps
                    ' the rows already copied.
                    ReDim Elenco(j)
                Else
                    ReDim Preserve Elenco(j)
                End If
                ' DBNull cells become empty strings so that the print routine always receives
                ' text.
                Elenco(j).Cognome_RagioneSociale1 = If(row.Cells("CognomeRagioneSociale1").Value Is DBNull.Value, "", row.Cells("CognomeRagioneSociale1").Value)
                Elenco(j).Nome_RagioneSociale2 = If(row.Cells("NomeRagioneSociale2").Value Is DBNull.Value, "", row.Cells("NomeRagioneSociale2").Value)
                Elenco(j).Indirizzo = If(row.Cells("Indirizzo").Value Is DBNull.Value, "", row.Cells("Indirizzo").Value)
                Elenco(j).Città = If(row.Cells("Comune").Value Is DBNull.Value, "", row.Cells("Comune").Value)
                Elenco(j).Stato = If(row.Cells("Stato").Value Is DBNull.Value, "", row.Cells("Stato").Value)
                Elenco(j).CodiceFiscale = If(row.Cells("CodiceFiscale").Value Is DBNull.Value, "", row.Cells("CodiceFiscale").Value)
                Elenco(j).PartitaIva = If(row.Cells("PartitaIva").Value Is DBNull.Value, "", row.Cells("PartitaIva").Value)
                j += 1
            Next
            EseguiStampaListaNominativi(Elenco, sender, e)
        Catch ex As Exception
            Dim frmErrore As New Errore
            frmErrore.ex = ex
            frmErrore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDocument7_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument7.QueryPageSettings
        e.PageSettings.Landscape = True
    End Sub

    Private Sub UltraPrintPreviewDialog1_Printing(ByVal sender As Object, ByVal e As Infragistics.Win.Printing.PrintingEventArgs) Handles UltraPrintPreviewDialog1.Printing
        ' The printer dialog runs when printing is started from the preview. Cancel there stops
        ' the print and keeps the preview open.
        Dim result As DialogResult = PrintDialog.ShowDialog
        If result = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub
End Class
