' Toolbar handlers of the Nominativi form that reprint a privacy letter for the selected grid row,
' switch the grid among three views, and open a print preview of one record's sheet. The two
' row-based actions first check that exactly one valid row is active. They then pick the
' provisional or definitive tables by whether the row's Definitivo cell is DBNull, and find the
' record by Codice and Progressivo. The sheet action fills form-level fields (FlagProvvisorio,
' rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi) before it shows the preview of
' PrintDocument1, so these must be set before ShowDialog. Exceptions are shown in an Errore dialog
' instead of propagating.
Imports CometaClass.Tabella
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid


Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint



    ''' <summary>
    ''' Reprints the privacy letter only when a single top-band row is active and the record's
    ''' StampatoPrivacy flag is already set; otherwise it shows a warning.
    ''' </summary>
    Private Sub TSBRistampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRistampa.Click


        Dim Tabella As CometaClass.Tabella = Nothing
        Dim MyIsProv As Boolean

        Try

            ' Guard clauses leave silently when there is no usable single row or when the active
            ' row belongs to a child band.
            If UltraGrid1.ActiveRow Is Nothing Then Return
            If UltraGrid1.Rows.Count = 0 Then Return
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Return
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

            ' A DBNull Definitivo cell marks the record as provisional, so the lookup uses
            ' NominativiProvvisori instead of Nominativi.
            MyIsProv = (UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value)

            If MyIsProv Then
                Tabella = DBMain.OpenTable("NominativiProvvisori", "")
            Else
                Tabella = DBMain.OpenTable("Nominativi", "")
            End If

            Tabella.Index = "Primarykey"
            ' The Primarykey index is searched with Codice and Progressivo; a DBNull in either
            ' cell makes CLng throw, and the Catch block reports it.
            Tabella.Seek("=", CLng(UltraGrid1.ActiveRow.Cells("Codice").Value), CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value))
            ' When no record matches, nothing is printed and no message is shown.
            If Tabella.NoMatch Then

            Else

                If Not Tabella.Campi("StampatoPrivacy") Then
                    MsgBox("La lettera non è ancora stata stampata.", MsgBoxStyle.Critical, Me.Text)
                Else

                    StampaPrivacy(Tabella)
                End If

            End If

            Tabella.Close()
            ' Clearing the reference after closing keeps the Finally block from closing the table
            ' a second time.
            Tabella = Nothing

        Catch ex As Exception
            Dim Err As New Errore

            Err.ex = ex
            Err.ShowDialog()
        Finally
            If Tabella IsNot Nothing Then Tabella.Close()
        End Try

    End Sub


    Private Sub TSBNormale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBNormale.Click
        Try

            ' The three view buttons act as a radio group, so clicking the one already checked
            ' does nothing and avoids reloading the grid.
            If TSBNormale.Checked Then Exit Sub

            TSBNormale.Checked = True
            TSBStorico.Checked = False
            TSBPrestazioni.Checked = False

            ' RiempiGrid runs only after the flags are set, because the new view is taken from
            ' which button is checked.
            RiempiGrid()

        Catch ex As Exception
            Dim Err As New Errore

            Err.ex = ex
            Err.ShowDialog()
        End Try

    End Sub

    Private Sub TSBStorico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBStorico.Click
        Try

            If TSBStorico.Checked Then Exit Sub

            TSBNormale.Checked = False
            TSBStorico.Checked = True
            TSBPrestazioni.Checked = False

            RiempiGrid()

        Catch ex As Exception
            Dim Err As New Errore

            Err.ex = ex
            Err.ShowDialog()
        End Try


    End Sub

    Private Sub TSBPrestazioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBPrestazioni.Click
        Try

            If TSBPrestazioni.Checked Then Exit Sub

            TSBNormale.Checked = False
            TSBStorico.Checked = False
            TSBPrestazioni.Checked = True

            RiempiGrid()

        Catch ex As Exception
            Dim Err As New Errore

            Err.ex = ex
            Err.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Loads the selected record with its representatives and beneficial owners into form-level
    ''' state, then shows the print preview.
    ''' </summary>
    Private Sub TSMScheda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMScheda.Click
        Dim rsRappre As CometaClass.Recordset = Nothing
        Dim rsTitolariEffettivi As CometaClass.Recordset = Nothing
        Dim strsql As String
        Dim i As Short, Y As Short

        Try

            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            ' Child-band rows are refused in the Prestazioni view; in other views they are treated
            ' as definitive.
            If UltraGrid1.ActiveRow.Band.Index > 0 And TSBPrestazioni.Checked Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then
                FlagProvvisorio = 0
            Else
                FlagProvvisorio = (UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value)
            End If

            strsql = "SELECT * FROM"
            If FlagProvvisorio Then
                strsql = strsql & " NominativiProvvisori"
            Else
                strsql = strsql & " Nominativi"
            End If
            ' The key values are converted with CLng before being joined into the SQL, so only
            ' numbers reach the query text.
            strsql = strsql & " WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
            rcStampaNominativi = DBMain.OpenRecordset(strsql, "")
            If rcStampaNominativi.Eof Then

            Else

                ' Resetting the array stops a previous record's representatives from carrying
                ' over; it stays Nothing when there are no detail rows.
                arrRappresentanti = Nothing
                'Qui recupero i dati aggiuntivi, rappresentanti e Titolarei Effettivi
                strsql = "SELECT * FROM"
                If FlagProvvisorio Then
                    strsql = strsql & " NominativiDettaglioProvvisori"
                Else
                    strsql = strsql & " NominativiDettaglio"
                End If
                strsql = strsql & " WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                rsRappre = DBMain.OpenRecordset(strsql, "")
                Do While Not rsRappre.Eof
                    i = 0
                    If arrRappresentanti Is Nothing Then
                        i = 0 : ReDim arrRappresentanti(i)
                    Else
                        ' The array grows by one slot per row; for the third row, UBound is 1, so
                        ' i becomes 2.
                        i = UBound(arrRappresentanti) + 1
                        ReDim Preserve arrRappresentanti(i)
                    End If
                    arrRappresentanti(i) = rsRappre.Campi("IDRappresentante")

                    rsRappre.MoveNext()
                Loop

                rsRappre.Close()
                rsRappre = Nothing

                arrTitolariEffettivi = Nothing
                strsql = "SELECT * FROM"
                If FlagProvvisorio Then
                    strsql = strsql & " NominativiDettaglioTitolariProvvisori"
                Else
                    strsql = strsql & " NominativiDettaglioTitolari"
                End If
                ' Ordering by PrgTitolare sets the order of the entries in arrTitolariEffettivi.
                strsql = strsql & " WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value) & " ORDER BY PrgTitolare "
                rsTitolariEffettivi = DBMain.OpenRecordset(strsql, "")
                Do While Not rsTitolariEffettivi.Eof
                    Y = 0
                    If arrTitolariEffettivi Is Nothing Then
                        Y = 0 : ReDim arrTitolariEffettivi(Y)
                    Else
                        Y = UBound(arrTitolariEffettivi) + 1
                        ReDim Preserve arrTitolariEffettivi(Y)
                    End If
                    ' Each owner becomes one text line, and null fields become empty text or a
                    ' zero quota. For example, a quota of 12.5 is formatted as "12.50", then the
                    ' dot is replaced, giving "12,50%".
                    arrTitolariEffettivi(Y) = Convertnulls(rsTitolariEffettivi.Campi("Cognome"), "") & " " & Convertnulls(rsTitolariEffettivi.Campi("Nome"), "") & " - " & Convertnulls(rsTitolariEffettivi.Campi("CodiceFiscale"), "") & " - Quota  " & Replace(Format(Convertnulls(rsTitolariEffettivi.Campi("QuotaPartecipazione"), 0), "#0.00"), ".", ",") & "% - " & Convertnulls(rsTitolariEffettivi.Campi("Note"), "")
                    rsTitolariEffettivi.MoveNext()
                Loop

                rsTitolariEffettivi.Close()
                rsTitolariEffettivi = Nothing


                ' The main recordset is moved back to its first row before the preview starts.
                rcStampaNominativi.MoveFirst()

                ' A new preview dialog is created for each request, and the previous one is
                ' disposed first.
                If UltraPrintPreviewDialog1 IsNot Nothing Then UltraPrintPreviewDialog1.Dispose()
                UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog
                UltraPrintPreviewDialog1.Document = PrintDocument1
                PrintDialog.Document = Me.PrintDocument1
                UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
                UltraPrintPreviewDialog1.ShowDialog(Me)
                ' The document is detached after the dialog closes, so the dialog no longer keeps
                ' a reference to it.
                UltraPrintPreviewDialog1.Document = Nothing
            End If

            ' The main recordset is also closed when it came back empty; in that case no preview
            ' is shown.
            rcStampaNominativi.Close()
            rcStampaNominativi = Nothing


        Catch ex As Exception
            Dim Err As New Errore

            Err.ex = ex
            Err.ShowDialog()
        Finally
            ' On an exception, the Finally block closes any recordsets left open. References
            ' already cleared after a normal close are skipped.
            If rsRappre IsNot Nothing Then rsRappre.Close()
            If rsTitolariEffettivi IsNot Nothing Then rsTitolariEffettivi.Close()
            If rcStampaNominativi IsNot Nothing Then
                rcStampaNominativi.Close()
                rcStampaNominativi = Nothing
            End If
        End Try

    End Sub

End Class
