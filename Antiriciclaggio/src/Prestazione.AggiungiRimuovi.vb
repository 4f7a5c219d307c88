' Lets the user add people to, or remove people from, three grids on the form. Each add handler
' opens the ListaNominativi picker and ignores the choice if its code is already in the target
' grid. Otherwise it seeks the record by code and Progressivo in the provisional or permanent
' table and writes it as a row. When that record's Tipo is "S", it walks the record's detail rows
' and adds each IDRappresentante, first from the provisional table, else from the highest
' Progressivo in the permanent one. The remove handlers delete the single active row of their
' grid, and any exception in a handler is shown in an Errore dialog.
Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    Private Sub BTNAggiungi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungi2.Click
        Try
            Dim NewLst As New ListaNominativi
            NewLst.ShowDialog()
            ' Only a positive IDNominativo counts as a choice; a zero or negative value leaves
            ' every grid untouched.
            If NewLst.IDNominativo > 0 Then
                If UltraGrid2.Rows.Count > 0 Then
                    For I As Long = 0 To UltraGrid2.Rows.Count - 1
                        ' Duplicates are matched on the IdNominativo column alone, so the same
                        ' code with another Progressivo is also refused, silently, before any
                        ' table is opened.
                        If CLng(UltraGrid2.Rows(I).Cells("IdNominativo").Value) = NewLst.IDNominativo Then
                            Exit Sub
                        End If
                    Next
                End If
                ' Val stays empty when the seek finds nothing, which later keeps the
                ' representative block from running.
                Dim Val As String = ""
                Dim RstNominativi As CometaClass.Tabella
                ' The picker's NominativoProvvisorio flag decides which table holds the chosen
                ' record; the same flag later picks the matching detail table.
                If NewLst.NominativoProvvisorio Then
                    RstNominativi = DBMain.OpenTable("NominativiProvvisori", "")
                Else
                    RstNominativi = DBMain.OpenTable("Nominativi", "")
                End If
                RstNominativi.Index = "Primarykey"
                ' The key is the chosen code plus its Progressivo; the remaining eight key
                ' arguments are passed as -1.
                RstNominativi.Seek("=", NewLst.IDNominativo, NewLst.Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not RstNominativi.NoMatch Then
                    ' Tipo is read before the table is closed, because the table is closed right
                    ' after this block whether or not the seek matched.
                    Val = Convertnulls(RstNominativi.Campi("Tipo"), "")
                    ScriviRigaClienti2(RstNominativi)
                End If
                RstNominativi.Close()
                RstNominativi = Nothing

                ' UCase makes the test case-insensitive, so a Tipo of "s" or "S" both lead on to
                ' the representatives.
                If UCase(Val) = "S" Then
                    Dim Sql As String
                    ' The query is built by string concatenation from the numeric code and
                    ' Progressivo; it selects every detail row of the chosen record.
                    Sql = "SELECT * FROM " & IIf(NewLst.NominativoProvvisorio, "NominativiDettaglioProvvisori", "NominativiDettaglio") & " WHERE Codice = " & NewLst.IDNominativo & " AND Progressivo = " & NewLst.Progressivo
                    Dim rstDelegati As CometaClass.Recordset = DBMain.OpenRecordset(Sql, "")
                    If Not rstDelegati.Eof Then
                        ' Both lookup tables are opened once and reused for every detail row, then
                        ' closed after the loop.
                        Dim rstNomProv As CometaClass.Tabella = DBMain.OpenTable("NominativiProvvisori", "")
                        rstNomProv.Index = "Primarykey"
                        RstNominativi = DBMain.OpenTable("Nominativi", "")
                        RstNominativi.Index = "Primarykey"
                        rstDelegati.MoveFirst()
                        Do Until rstDelegati.Eof
                            ' A representative is first sought in NominativiProvvisori with
                            ' Progressivo fixed at 1.
                            rstNomProv.Seek("=", rstDelegati.Campi("IDRappresentante"), 1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not rstNomProv.NoMatch Then
                                ' Representatives are checked against and written into UltraGrid1
                                ' here, while the chosen record itself went into UltraGrid2.
                                If (UltraGrid1.Rows.Count > 0) Then
                                    For I As Long = 0 To UltraGrid1.Rows.Count - 1
                                        ' A representative already in UltraGrid1 is skipped by
                                        ' jumping to the label, which still advances the detail
                                        ' cursor.
                                        If (CLng(UltraGrid1.Rows(I).Cells("IdNominativo").Value) = rstNomProv.Campi("Codice")) Then GoTo Successivo
                                    Next
                                End If
                                ScriviRigaClienti(rstNomProv)
                            Else
                                Dim rstTmp As CometaClass.Recordset
                                ' Fallback to the permanent table at the representative's latest
                                ' version: for a code stored with Progressivo 1, 2 and 3, Ultimo
                                ' is 3 and that row is sought.
                                Sql = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & rstDelegati.Campi("IDRappresentante")
                                rstTmp = DBMain.OpenRecordset(Sql, "")
                                If Not rstTmp.Eof Then
                                    ' With no rows for the code MAX returns Null, which
                                    ' Convertnulls turns into 0, so nothing is added.
                                    If (Convertnulls(rstTmp.Campi("Ultimo"), 0) > 0) Then
                                        RstNominativi.Seek("=", rstDelegati.Campi("IDRappresentante"), rstTmp.Campi("Ultimo"), -1, -1, -1, -1, -1, -1, -1, -1)
                                        If Not RstNominativi.NoMatch Then
                                            If (UltraGrid1.Rows.Count > 0) Then
                                                For I As Long = 0 To UltraGrid1.Rows.Count - 1
                                                    ' rstTmp is closed before the jump because GoTo
                                                    ' Successivo bypasses the close that follows.
                                                    If (CLng(UltraGrid1.Rows(I).Cells("IdNominativo").Value) = RstNominativi.Campi("Codice")) Then rstTmp.Close() : GoTo Successivo
                                                Next
                                            End If

                                            ScriviRigaClienti(RstNominativi)
                                        End If
                                    End If
                                End If
                                rstTmp.Close()
                                rstTmp = Nothing
                            End If
' Every path of an iteration reaches this label, so MoveNext always runs and the loop ends at Eof.
Successivo:
                            rstDelegati.MoveNext()
                        Loop
                        RstNominativi.Close()
                        RstNominativi = Nothing
                        rstNomProv.Close()
                        rstNomProv = Nothing
                    End If
                    ' The detail recordset is closed even when it had no rows; the lookup tables
                    ' were only opened when it had some.
                    rstDelegati.Close()
                    rstDelegati = Nothing
                End If

            End If
        Catch ex As Exception
            ' Any exception in the handler, from a table, a cast or a grid cell, ends here and is
            ' shown in the Errore dialog.
            Dim NewErr As New Errore
            NewErr.ex = ex
            NewErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the UltraGrid2 handler, except that the chosen record, its duplicate check and
    ''' its representatives all use UltraGrid3 and ScriviRigaClienti3 with False.
    ''' </summary>
    Private Sub BTNAggiungi3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungi3.Click
        Try
            Dim NewLst As New ListaNominativi
            NewLst.ShowDialog()
            If NewLst.IDNominativo > 0 Then
                If UltraGrid3.Rows.Count > 0 Then
                    For I As Long = 0 To UltraGrid3.Rows.Count - 1
                        ' A code already in UltraGrid3 ends the handler before any table is
                        ' opened.
                        If CLng(UltraGrid3.Rows(I).Cells("IdNominativo").Value) = NewLst.IDNominativo Then
                            Exit Sub
                        End If
                    Next
                End If
                Dim Val As String = ""
                Dim RstNominativi As CometaClass.Tabella
                If NewLst.NominativoProvvisorio Then
                    RstNominativi = DBMain.OpenTable("NominativiProvvisori", "")
                Else
                    RstNominativi = DBMain.OpenTable("Nominativi", "")
                End If
                RstNominativi.Index = "Primarykey"
                RstNominativi.Seek("=", NewLst.IDNominativo, NewLst.Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not RstNominativi.NoMatch Then
                    Val = Convertnulls(RstNominativi.Campi("Tipo"), "")
                    ScriviRigaClienti3(RstNominativi, False)
                End If
                RstNominativi.Close()
                RstNominativi = Nothing

                ' Only a Tipo of "S", in either case, pulls in the representatives; an empty Val
                ' from a failed seek skips this block.
                If UCase(Val) = "S" Then
                    Dim Sql As String
                    Sql = "SELECT * FROM " & IIf(NewLst.NominativoProvvisorio, "NominativiDettaglioProvvisori", "NominativiDettaglio") & " WHERE Codice = " & NewLst.IDNominativo & " AND Progressivo = " & NewLst.Progressivo
                    Dim rstDelegati As CometaClass.Recordset = DBMain.OpenRecordset(Sql, "")
                    If Not rstDelegati.Eof Then
                        Dim rstNomProv As CometaClass.Tabella = DBMain.OpenTable("NominativiProvvisori", "")
                        rstNomProv.Index = "Primarykey"
                        RstNominativi = DBMain.OpenTable("Nominativi", "")
                        RstNominativi.Index = "Primarykey"
                        rstDelegati.MoveFirst()
                        Do Until rstDelegati.Eof
                            ' As in the other add handler, the provisional table is tried first
                            ' with Progressivo 1 before the permanent table's latest version.
                            rstNomProv.Seek("=", rstDelegati.Campi("IDRappresentante"), 1, -1, -1, -1, -1, -1, -1, -1, -1)
                            If Not rstNomProv.NoMatch Then
                                If (UltraGrid3.Rows.Count > 0) Then
                                    For I As Long = 0 To UltraGrid3.Rows.Count - 1
                                        ' Representatives already shown in UltraGrid3 are skipped
                                        ' without ending the loop.
                                        If (CLng(UltraGrid3.Rows(I).Cells("IdNominativo").Value) = rstNomProv.Campi("Codice")) Then GoTo Successivo
                                    Next
                                End If
                                ScriviRigaClienti3(rstNomProv, False)
                            Else
                                Dim rstTmp As CometaClass.Recordset
                                ' e.g. if the permanent table holds Progressivo 1 and 2 for this
                                ' code, Ultimo is 2 and that row is sought.
                                Sql = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & rstDelegati.Campi("IDRappresentante")
                                rstTmp = DBMain.OpenRecordset(Sql, "")
                                If Not rstTmp.Eof Then
                                    If (Convertnulls(rstTmp.Campi("Ultimo"), 0) > 0) Then
                                        RstNominativi.Seek("=", rstDelegati.Campi("IDRappresentante"), rstTmp.Campi("Ultimo"), -1, -1, -1, -1, -1, -1, -1, -1)
                                        If Not RstNominativi.NoMatch Then
                                            If (UltraGrid3.Rows.Count > 0) Then
                                                For I As Long = 0 To UltraGrid3.Rows.Count - 1
                                                    ' The temporary recordset is closed here because the
                                                    ' jump skips the close after the If block.
                                                    If (CLng(UltraGrid3.Rows(I).Cells("IdNominativo").Value) = RstNominativi.Campi("Codice")) Then rstTmp.Close() : GoTo Successivo
                                                Next
                                            End If

                                            ScriviRigaClienti3(RstNominativi, False)
                                        End If
                                    End If
                                End If
                                rstTmp.Close()
                                rstTmp = Nothing
                            End If
' Single continuation point for each iteration, so the cursor always advances to the next detail
' row.
Successivo:
                            rstDelegati.MoveNext()
                        Loop
                        RstNominativi.Close()
                        RstNominativi = Nothing
                        rstNomProv.Close()
                        rstNomProv = Nothing
                    End If
                    rstDelegati.Close()
                    rstDelegati = Nothing
                End If

            End If
        Catch ex As Exception
            Dim NewErr As New Errore
            NewErr.ex = ex
            NewErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Guards run from cheapest to most specific and exit silently when there is no usable active
    ''' row.
    ''' </summary>
    Private Sub BTNRimuovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi.Click
        Try
            If UltraGrid1.ActiveRow Is Nothing Then
                Exit Sub
            End If
            If UltraGrid1.Rows.Count = 0 Then
                Exit Sub
            End If
            If UltraGrid1.ActiveRow.Index = -1 Then
                Exit Sub
            End If
            If UltraGrid1.ActiveRow.Cells Is Nothing Then
                Exit Sub
            End If
            ' When more than one row is selected nothing is deleted; with one or none selected,
            ' only the active row is removed.
            If UltraGrid1.Selected.Rows.Count > 1 Then
                Exit Sub
            Else
                ' False is passed so the grid deletes the row without showing a confirmation
                ' prompt.
                UltraGrid1.ActiveRow.Delete(False)
            End If
        Catch ex As Exception
            Dim NewE As New Errore
            NewE.ex = ex
            NewE.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same guards and single-row delete as the UltraGrid1 handler, applied to UltraGrid2.
    ''' </summary>
    Private Sub BTNRimuovi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi2.Click
        Try
            If UltraGrid2.ActiveRow Is Nothing Then
                Exit Sub
            End If
            If UltraGrid2.Rows.Count = 0 Then
                Exit Sub
            End If
            If UltraGrid2.ActiveRow.Index = -1 Then
                Exit Sub
            End If
            If UltraGrid2.ActiveRow.Cells Is Nothing Then
                Exit Sub
            End If
            If UltraGrid2.Selected.Rows.Count > 1 Then
                Exit Sub
            Else
                UltraGrid2.ActiveRow.Delete(False)
            End If
        Catch ex As Exception
            Dim NewE As New Errore
            NewE.ex = ex
            NewE.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Same guards and single-row delete as the UltraGrid1 handler, applied to UltraGrid3.
    ''' </summary>
    Private Sub BTNRimuovi3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi3.Click
        Try
            If UltraGrid3.ActiveRow Is Nothing Then
                Exit Sub
            End If
            If UltraGrid3.Rows.Count = 0 Then
                Exit Sub
            End If
            If UltraGrid3.ActiveRow.Index = -1 Then
                Exit Sub
            End If
            If UltraGrid3.ActiveRow.Cells Is Nothing Then
                Exit Sub
            End If
            ' A multi-row selection cancels the removal rather than deleting every selected row.
            If UltraGrid3.Selected.Rows.Count > 1 Then
                Exit Sub
            Else
                UltraGrid3.ActiveRow.Delete(False)
            End If
        Catch ex As Exception
            Dim NewE As New Errore
            NewE.ex = ex
            NewE.ShowDialog()
        End Try
    End Sub


End Class
