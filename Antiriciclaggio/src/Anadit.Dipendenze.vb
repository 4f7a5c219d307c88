' Maintains a grid of operating-unit addresses whose rows live in DT.Tables(0), edited through a
' panel of address, state, province and town fields. Double-clicking a row loads it into the panel
' and switches to modify mode; BTNAggiungi then validates the panel and writes the row back. The
' hidden state of BTNRimuovi is the shared signal for modify mode: ScriviRigaDipendenze deletes
' the active row first when it is hidden, and BTNAggiungi_Click restores add mode afterwards.
' Removal is refused while a stored service record still refers to the row's progressive number.
' The file also picks a signing executable, requests a licence renewal with a manual fallback, and
' moves focus across three-character key boxes.
Imports CometaClass
Imports Infragistics.Win.UltraWinGrid
Partial Public Class Anadit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the panel fields in order and focuses the first missing one. It then writes the row
    ''' only when no grid row already has the same address, province, town and state. The panel is
    ''' reset either way.
    ''' </summary>
    Private Sub BTNAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungi.Click
        Dim i As Long
        Try
            If IndirizzoUnitàOperativaDipendenze.Text.Trim.Length = 0 Then
                MsgBox("Il campo <Indirizzo> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                IndirizzoUnitàOperativaDipendenze.Focus()
                Exit Sub
            End If
            If StatoUnitàOperativaDipendenze.Value = 0 Then
                MsgBox("Il campo <Stato> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                StatoUnitàOperativaDipendenze.Focus()
                Exit Sub
            End If
            ' Province is required only when the state text is exactly "ITALIA"; any other state
            ' skips the check.
            If StatoUnitàOperativaDipendenze.Text = "ITALIA" Then
                If ProvinciaUnitàOperativaDipendenze.Value = 0 Then
                    MsgBox("Il campo <Provincia> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                    ProvinciaUnitàOperativaDipendenze.Focus()
                    Exit Sub
                End If
            End If
            If ComuneUnitàOperativaDipendenze.Text.Trim.Length = 0 Then
                MsgBox("Il campo <Comune> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                ComuneUnitàOperativaDipendenze.Focus()
                Exit Sub
            End If
            ' A province of Nothing compares as 0, matching the 0 that ScriviRigaDipendenze stores
            ' for non-Italian rows. A match jumps past the write, so in modify mode an unchanged
            ' row keeps the original grid row, because the delete happens only inside
            ' ScriviRigaDipendenze.
            If UltraGrid1.Rows.Count > 0 Then
                For i = 0 To UltraGrid1.Rows.Count - 1
                    If UltraGrid1.Rows(i).Cells("Indirizzo").Text.Trim = IndirizzoUnitàOperativaDipendenze.Text.Trim And _
                        CLng(Val(UltraGrid1.Rows(i).Cells("ProvinciaUnitàOperativa").Value)) = IIf(ProvinciaUnitàOperativaDipendenze.Value Is Nothing, 0, ProvinciaUnitàOperativaDipendenze.Value) And _
                        UltraGrid1.Rows(i).Cells("Comune").Value = ComuneUnitàOperativaDipendenze.Text And _
                        CLng(Val(UltraGrid1.Rows(i).Cells("StatoUnitàOperativa").Value)) = StatoUnitàOperativaDipendenze.Value Then
                        GoTo RigaEsistente
                    End If
                Next
            End If
            ScriviRigaDipendenze()
RigaEsistente:
            ' Restores add mode. A visible BTNRimuovi tells the next write not to delete anything,
            ' and Progressivo 0 asks for a fresh number.
            BTNAggiungi.Text = "Aggiungi"
            BTNRimuovi.Visible = True
            IndirizzoUnitàOperativaDipendenze.Text = ""
            StatoUnitàOperativaDipendenze.Value = 86
            ProvinciaUnitàOperativaDipendenze.Value = Nothing
            ComuneUnitàOperativaDipendenze.Value = Nothing
            Progressivo.Text = 0
            UltraGrid1.Enabled = True
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the panel and enters modify mode. Each combo is filled before
    ''' its value is set so the stored code can match an item. For Italy, the town list is filtered
    ''' by the chosen province and the town code is selected; for other states, the stored town text
    ''' is shown.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Dim c As CellsCollection
        Try
            ' Index -1 means no data row was clicked, so nothing is loaded.
            If e.Row.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub
            c = e.Row.Cells
            IndirizzoUnitàOperativaDipendenze.Text = Convertnulls(c("Indirizzo").Value, "")
            FillStato(StatoUnitàOperativaDipendenze)
            StatoUnitàOperativaDipendenze.Value = Convertnulls(c("StatoUnitàOperativa").Value, 0)
            FillProvincia(ProvinciaUnitàOperativaDipendenze)
            ProvinciaUnitàOperativaDipendenze.Value = Convertnulls(c("ProvinciaUnitàOperativa").Value, 0)
            If UCase(StatoUnitàOperativaDipendenze.Text) = "ITALIA" Then
                FillComune(ComuneUnitàOperativaDipendenze, CShort(ProvinciaUnitàOperativaDipendenze.Value))
                ComuneUnitàOperativaDipendenze.Value = Convertnulls(c("ComuneUnitàOperativa").Value, 0)
            Else
                ComuneUnitàOperativaDipendenze.Text = Convertnulls(c("Comune").Value, "")
            End If
            Progressivo.Text = Convertnulls(c("Progressivo").Value, 0)
            Predefinita.Text = c("Predefinita").Value
            BTNAggiungi.Text = "Modifica"
            ' Hiding BTNRimuovi marks modify mode, and disabling the grid keeps ActiveRow on the
            ' edited row. ScriviRigaDipendenze relies on this to delete the right row.
            BTNRimuovi.Visible = False
            UltraGrid1.Enabled = False
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Cancels editing of every cell except the one in column index 8, so the grid is otherwise
    ''' edited only through the panel.
    ''' </summary>
    Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
        Try
            If UltraGrid1.ActiveCell.Column.Index <> 8 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the nine-field row appended to DT.Tables(0). In modify mode the active row is removed
    ''' first, so a modification is a delete followed by an add.
    ''' </summary>
    Private Sub ScriviRigaDipendenze()
        Try
            If (BTNRimuovi.Visible = False) Then
                UltraGrid1.ActiveRow.Delete(False)
            End If
            Dim r(8) As Object
            r(0) = IndirizzoUnitàOperativaDipendenze.Text
            r(1) = ProvinciaUnitàOperativaDipendenze.Text
            r(2) = ComuneUnitàOperativaDipendenze.Text
            r(3) = StatoUnitàOperativaDipendenze.Text
            ' Province and town codes are kept only for "ITALIA"; other states store 0 for both
            ' and keep only the texts.
            If StatoUnitàOperativaDipendenze.Text = "ITALIA" Then
                r(4) = IIf(ProvinciaUnitàOperativaDipendenze.Value Is Nothing, 0, ProvinciaUnitàOperativaDipendenze.Value)
                r(5) = IIf(ComuneUnitàOperativaDipendenze.Value Is Nothing, 0, ComuneUnitàOperativaDipendenze.Value)
            Else
                r(4) = 0
                r(5) = 0
            End If
            r(6) = IIf(StatoUnitàOperativaDipendenze.Value Is Nothing, 0, StatoUnitàOperativaDipendenze.Value)
            ' Finds the lowest positive number not yet used. p starts at 1, and whenever a row
            ' holds p, p is increased and the scan restarts from the first row. Example with rows
            ' numbered 1, 3, 2: row 0 gives 2, the restart hits row 2 giving 3, the next restart
            ' hits row 1 giving 4, and the final scan finds no match, so 4 is used.
            If Val(Progressivo.Text) = 0 Then
                Dim p As Int16 = 1
Progressivo_:   Dim i As Long = 0
                Do While i <= UltraGrid1.Rows.Count - 1
                    If UltraGrid1.Rows(i).Cells("Progressivo").Value = p Then
                        p += 1
                        GoTo Progressivo_
                    End If
                    i += 1
                Loop
                r(7) = p
            Else
                r(7) = Val(Progressivo.Text)
            End If
            ' An edited row keeps its default flag, while new rows start as not default.
            If BTNRimuovi.Visible = False Then
                r(8) = CBool(Predefinita.Text)
            Else
                r(8) = False
            End If
            DT.Tables(0).Rows.Add(r)
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Removes only a single active row, and only when neither the provisional table nor the main
    ''' table references its progressive number. Main-table records whose StatoRegistrazione is '2'
    ''' are not counted.
    ''' </summary>
    Private Sub BTNRimuovi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi.Click
        Dim f As String
        Dim rs As CometaClass.Recordset
        Dim i, t As Long
        Try
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            i = 0
            t = 0
            f = "SELECT COUNT(*) AS TotalePrestazioniProvvisorie FROM PrestazioniProvvisorie"
            f += " WHERE CodiceDipendenza = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
            rs = DBMain.OpenRecordset(f, "")
            ' An empty result leaves the count at 0.
            If Not rs.Eof Then
                i = Convertnulls(rs.Campi("TotalePrestazioniProvvisorie"), 0)
            End If
            rs.Close()
            f = "SELECT COUNT(*) AS TotalePrestazioni FROM Prestazioni"
            f += " WHERE StatoRegistrazione <> '2' AND CodiceDipendenza = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
            rs = DBMain.OpenRecordset(f, "")
            If Not rs.Eof Then
                t = Convertnulls(rs.Campi("TotalePrestazioni"), 0)
            End If
            rs.Close()
            rs = Nothing
            If i + t > 0 Then
                MsgBox("Impossibile eliminare la dipendenza selezionata perchè utilizzata nell'archivio delle prestazioni.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            UltraGrid1.ActiveRow.Delete(False)
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Limits the choice to existing .exe files and stores the chosen path in the text box.
    ''' </summary>
    Private Sub BTNProgrammaFirmaDigitale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNProgrammaFirmaDigitale.Click
        Try
            OpenFileDialog1.ShowReadOnly = False
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Filter = "Programma di Firma Digitale (*.exe)|*.exe"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ProgrammaFirmaDigitale.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Asks the web service whether the serial may be renewed by DataScadenza. Only if that reply
    ''' is exactly "OK" does it request the renewal, whose reply is compared case-insensitively. The
    ''' reply is kept in the form-level r.
    ''' </summary>
    Private Function Rinnovo(ByVal NSerie As String, ByVal Impronta As String, ByVal Stringa As String) As Boolean
        Dim at As ServizioAttivazione.Attivazione
        Try
            at = New ServizioAttivazione.Attivazione
            r = New ServizioAttivazione.Risposta
            r.Messaggio = at.VerificaRinnovo(NSerie, DataScadenza)
            If r.Messaggio = "OK" Then
                r = at.Rinnovo(NSerie, Impronta, Stringa)
                If UCase(r.Messaggio) = "OK" Then
                    Rinnovo = True
                    Exit Function
                End If
            End If
            Rinnovo = False
        Catch ex As System.Net.WebException
            Dim RM As New RinnovoManuale
            RM._NumSerie = NSerie
            RM._Impronta = Impronta
            RM.ShowDialog()
            If RM.Ritorno = "OK" Then
                r = RM.r
                Rinnovo = True
                Exit Function
            End If
            Rinnovo = False
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Function
    ''' <summary>
    ''' Moves to the next key box once three characters are typed. Key codes up to 46 (Delete), such
    ''' as Backspace, Tab and the arrows, do not trigger the jump, so correcting a box does not move
    ''' focus.
    ''' </summary>
    Private Sub TLTKey1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TLTKey1.KeyUp
        Try
            If e.KeyValue > 46 Then
                If Len(TLTKey1.Text) = 3 Then
                    TLTKey2.Focus()
                End If
            End If
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same three-character advance, from the second box to the third.
    ''' </summary>
    Private Sub TLTKey2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TLTKey2.KeyUp
        Try
            If e.KeyValue > 46 Then
                If Len(TLTKey2.Text) = 3 Then
                    TLTKey3.Focus()
                End If
            End If
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same three-character advance, from the third box to the fourth.
    ''' </summary>
    Private Sub TLTKey3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TLTKey3.KeyUp
        Try
            If e.KeyValue > 46 Then
                If Len(TLTKey3.Text) = 3 Then
                    TLTKey4.Focus()
                End If
            End If
        Catch ex As Exception
            Dim m As New Errore
            m.ex = ex
            m.ShowDialog()
        End Try
    End Sub
End Class
