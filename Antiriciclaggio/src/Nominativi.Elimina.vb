' Toolbar handlers for the Nominativi list form: closing it, refreshing the grid, opening the
' Nominativo editor to add or edit, deleting or annulling a record, and printing the privacy
' letter. Each action that works on a record first checks that exactly one top-band grid row is
' active. It then reads Codice, Progressivo and whether Definitivo is DBNull from that row.
' Database work goes through DBMain, with OpenRecordset for reads and Execute inside
' BeginTrans/CommitTrans for writes. Every handler sends exceptions to the Errore dialog, and the
' delete handler rolls back any open transaction first.
Imports System.Windows.Forms
Imports CometaClass
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Shared
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try

            'Libera la memoria della dataview e del dataset
            DT = Nothing
            DV = Nothing

            Me.Close()
        Catch ex As Exception
            ' Every handler here reports failures the same way: the exception is put on a new
            ' Errore dialog, which is shown modally.
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            ' Reloads the grid from the database, which is also how changes made in a Nominativo
            ' window become visible here.
            RiempiGrid()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBInserimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBInserimento.Click
        Try

            ' Only one editor window is kept in frmNominativo: an open one is closed and a new one
            ' is created. A window that is already flagged Chiusa is simply replaced.
            If frmNominativo Is Nothing Then
                frmNominativo = New Nominativo
            Else
                If frmNominativo.Chiusa = True Then
                    frmNominativo = New Nominativo
                Else
                    frmNominativo.Close()
                    frmNominativo = New Nominativo
                End If
            End If
            frmNominativo.EditMode = Nominativo.DataEditMode.AddNew
            frmNominativo.MdiParent = Me.MdiParent
            ' Tab 3 of the risk-assessment tab control is shown explicitly for a new record.
            frmNominativo.tabModelloValutazioneRischio.Tabs(3).Visible = True
            frmNominativo.Show()
            frmNominativo.Focus()

        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBVariazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBVariazione.Click
        Try
            ' Together these guards require one active, selected row in the top band (band 0) of a
            ' non-empty grid; otherwise nothing happens.
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

            Dim Provvisorio As Boolean
            If frmNominativo Is Nothing Then
                frmNominativo = New Nominativo
            Else
                If (frmNominativo.Chiusa = True) Then
                    frmNominativo = New Nominativo
                Else
                    frmNominativo.Close()
                    frmNominativo = New Nominativo
                End If
            End If
            ' Provvisorio is True exactly when the grid's Definitivo cell is DBNull, and that value
            ' is passed to Edit to choose which record is loaded.
            Provvisorio = (UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value)
            frmNominativo.MdiParent = Me.MdiParent
            frmNominativo.EditMode = Nominativo.DataEditMode.Edit
            ' Edit returns False when it cannot find the record for Codice/Progressivo. In that
            ' case the just-created window is closed and never shown.
            If frmNominativo.Edit(UltraGrid1.ActiveRow.Cells("Codice").Value, UltraGrid1.ActiveRow.Cells("Progressivo").Value, Provvisorio, UltraGrid1.ActiveRow.Cells("StatoDelNominativo").Value) = False Then
                MsgBox("Il nominativo non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Text)
                frmNominativo.Close()
                Exit Sub
            End If
            frmNominativo.Show()
            frmNominativo.Focus()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBElimina.Click
        Try
            Dim SQLQuery As String
            Dim rs As Recordset
            Dim Risposta As MsgBoxResult
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub
            Dim Provvisorio As Boolean
            ' Here a True Provvisorio means the row is deleted from the draft tables, and False
            ' means the final record is annulled.
            Provvisorio = (UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value)
            ' The usage check against Prestazioni is skipped only for a draft whose Codice already
            ' has a row in Nominativi, because deleting that draft leaves the final record in
            ' place.
            Dim ControllaPrestazioni As Boolean = True
            If Provvisorio = True Then
                SQLQuery = "SELECT * FROM Nominativi WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                rs = DBMain.OpenRecordset(SQLQuery)
                If Not rs.Eof Then
                    ControllaPrestazioni = False
                Else
                    rs.Close()
                End If
            End If

            If ControllaPrestazioni Then
                'Se il nominativo è stato utilizzato in qualche prestazione non è possibile eliminarlo
                Dim TotalePrestazioniProvvisorie As Long, TotalePrestazioni As Long
                TotalePrestazioniProvvisorie = 0
                TotalePrestazioni = 0
                'Controlla nelle prestazioni provvisorie
                SQLQuery = "SELECT COUNT(*) AS TotalePrestazioniProvvisorie FROM PrestazioniProvvisorie"
                SQLQuery = SQLQuery & " WHERE Cliente = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                SQLQuery = SQLQuery & " OR PerContoDi = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                SQLQuery = SQLQuery & " OR Controparte = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                rs = DBMain.OpenRecordset(SQLQuery)
                If Not rs.Eof Then TotalePrestazioniProvvisorie = Convertnulls(rs.Campi("TotalePrestazioniProvvisorie"), 0)
                rs.Close()
                'Controlla nelle prestazioni definitive
                SQLQuery = "SELECT COUNT(*) AS TotalePrestazioni FROM Prestazioni"
                ' Final prestazioni with StatoRegistrazione '2' are excluded from the count. '2'
                ' is the same state that the annul branch below writes into Nominativi.
                SQLQuery = SQLQuery & " WHERE StatoRegistrazione <> '2' AND (Cliente = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                SQLQuery = SQLQuery & " OR PerContoDi = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                SQLQuery = SQLQuery & " OR Controparte = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & ")"
                rs = DBMain.OpenRecordset(SQLQuery)
                If Not rs.Eof Then TotalePrestazioni = Convertnulls(rs.Campi("TotalePrestazioni"), 0)
                rs.Close()

                ' Deletion is refused if the nominativo appears even once in either table. For
                ' example, 0 drafts plus 1 final prestazione is enough to block it.
                If TotalePrestazioniProvvisorie + TotalePrestazioni > 0 Then
                    MsgBox("Impossibile eliminare il nominativo selezionato perchè utilizzato nell'archivo delle prestazioni.", MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If
            End If

            If Provvisorio = True Then
                'Controllo se il nominativo da eliminare fa parte di una società
                'esempio Consulente, Amministratore,Titolare
                SQLQuery = "SELECT Tipo FROM NominativiProvvisori WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                rs = DBMain.OpenRecordset(SQLQuery)
                If Not rs.Eof Then
                    ' Only a row of Tipo "P" is checked for use as IDRappresentante in the detail
                    ' tables, counting both draft and final rows.
                    If rs.Campi("Tipo") = "P" Then
                        Dim TotaleNominativi As Long, TotaleNominativiProvvisori As Long
                        TotaleNominativi = 0
                        TotaleNominativiProvvisori = 0
                        SQLQuery = "SELECT COUNT(*) AS TotaleNominativiProvvisori FROM NominativiDettaglioProvvisori WHERE IDRappresentante = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                        Dim ds As Recordset
                        ds = DBMain.OpenRecordset(SQLQuery)
                        If Not ds.Eof Then TotaleNominativiProvvisori = Convertnulls(ds.Campi("TotaleNominativiProvvisori"), 0)
                        ds.Close()
                        SQLQuery = "SELECT COUNT(*) AS TotaleNominativi FROM NominativiDettaglio WHERE IDRappresentante = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                        ds = DBMain.OpenRecordset(SQLQuery)
                        If Not ds.Eof Then TotaleNominativi = Convertnulls(ds.Campi("TotaleNominativi"), 0)
                        ds.Close()
                        ds = Nothing
                        If (TotaleNominativiProvvisori + TotaleNominativi) > 0 Then
                            rs.Close()
                            MsgBox("Impossibile eliminare la Persona Fisica selezionata perchè utilizzata nell'archivo nominativi come legale rappresentante per una o più Società.", MsgBoxStyle.Critical, Me.Text)
                            Exit Sub
                        End If

                    End If
                End If
                rs.Close()

                ' DefaultButton2 makes No the default answer, so pressing Enter cancels the
                ' deletion.
                Risposta = MsgBox("Sei sicuro di volere eliminare il nominativo selezionato ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, Me.Text)
                If Risposta = MsgBoxResult.No Then Exit Sub
                ' The four draft deletes and the restoration of the final record run in one
                ' transaction, so a failure rolls them all back in the Catch block.
                DBMain.BeginTrans()
                SQLQuery = "DELETE * FROM NominativiProvvisori WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLQuery)
                SQLQuery = "DELETE * FROM NominativiDettaglioProvvisori WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLQuery)
                SQLQuery = "DELETE * FROM NominativiProvvisoriValutazioneRischio WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLQuery)
                SQLQuery = "DELETE * FROM NominativiDettaglioTitolariProvvisori WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLQuery)
                SQLQuery = "SELECT * FROM Nominativi WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                rs = DBMain.OpenRecordset(SQLQuery)
                ' If Codice has no final record, the nominativo disappears completely, and its
                ' attached documents under the "NOM" key are removed too.
                If rs.Eof Then
                    EliminaDocumentiAllegati("NOM", UltraGrid1.ActiveRow.Cells("Codice").Value)
                Else
                    rs.Close()
                    ' Otherwise the final row with the highest Progressivo is made active again
                    ' and its DataRettifica is cleared.
                    SQLQuery = "SELECT MAX(Progressivo) AS UltimoProgressivo FROM Nominativi WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
                    rs = DBMain.OpenRecordset(SQLQuery)
                    If Not rs.Eof Then
                        Dim UltimoProgressivo As String
                        ' StatoRegistrazione becomes '0' when that highest Progressivo is 1 and
                        ' '1' for any other value. For example, a maximum of 3 gives '1'.
                        If rs.Campi("UltimoProgressivo") = 1 Then
                            UltimoProgressivo = 0
                        Else
                            UltimoProgressivo = 1
                        End If
                        SQLQuery = "UPDATE Nominativi SET Attivo = True, StatoRegistrazione =  '" & UltimoProgressivo & "', DataRettifica = NULL WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & rs.Campi("UltimoProgressivo")
                        DBMain.Execute(SQLQuery)
                    End If
                End If
                rs.Close()
                DBMain.CommitTrans()
            Else

                ' A row whose StatoDelNominativo is "E" is left unchanged, and no message is
                ' shown.
                If UltraGrid1.ActiveRow.Cells("StatoDelNominativo").Value = "E" Then Exit Sub
                Risposta = MsgBox("Sei sicuro di volere annullare il nominativo selezionato ?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, Me.Text)
                If Risposta = MsgBoxResult.No Then Exit Sub
                ' The text typed in the Eliminazione dialog's MotivoEliminazione box becomes the
                ' reason recorded for the annulment.
                Dim frmSpunta As New Eliminazione
                frmSpunta.ShowDialog()

                Dim MotivoEliminazione As String
                MotivoEliminazione = frmSpunta.MotivoEliminazione.Text.Trim
                ' A non-empty reason is prefixed with a line break, so it starts on a new line
                ' after the existing Annotazioni. An empty reason appends nothing.
                If MotivoEliminazione.Length > 0 Then MotivoEliminazione = vbCrLf & MotivoEliminazione

                DBMain.BeginTrans()
                ' Annulling sets StatoRegistrazione to '2' and stamps DataRettifica with today's
                ' date formatted as dd/MM/yyyy. Single quotes in the reason are doubled to fit the
                ' SQL literal, so "it's" becomes "it''s".
                SQLQuery = "UPDATE Nominativi SET Attivo = True, StatoRegistrazione = '2', DataRettifica = '" & Format(Now, "dd/MM/yyyy") & "', Annotazioni = Annotazioni & '" & MotivoEliminazione.Replace("'", "''") & "' WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value) & " AND Progressivo = " & CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLQuery)
                DBMain.CommitTrans()
            End If

            rs = Nothing
            ' The grid is reloaded after both a deletion and an annulment, so the changed row's
            ' new state is shown.
            RiempiGrid()
        Catch ex As Exception
            ' Rollback is attempted only when DBMain still holds a transaction, which covers
            ' errors raised between BeginTrans and CommitTrans.
            If Not DBMain.Trans Is Nothing Then DBMain.RollBackTrans()
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBStampa.Click
        Try
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub
            Dim Provvisorio As Boolean
            ' A True Provvisorio reads the draft table, and False reads the final one.
            Provvisorio = (UltraGrid1.ActiveRow.Cells("Definitivo").Value Is DBNull.Value)
            Dim tb As Tabella
            If Provvisorio = True Then
                tb = DBMain.OpenTable("NominativiProvvisori")
            Else
                tb = DBMain.OpenTable("Nominativi")
            End If

            ' The Primarykey index is searched with the pair Codice and Progressivo, in that
            ' order, matching the grid row.
            tb.Index = "Primarykey"
            tb.Seek("=", CLng(UltraGrid1.ActiveRow.Cells("Codice").Value), CLng(UltraGrid1.ActiveRow.Cells("Progressivo").Value))
            ' When no record matches, nothing is printed and the table is just closed.
            If tb.NoMatch Then
                ' Nessun record trovato
            Else
                ' StampaPrivacy is called only on the first print, after StampatoPrivacy and
                ' DataStampatoPrivacy have been saved. If the flag is already set, only the
                ' information message is shown.
                If tb.Campi("StampatoPrivacy") Then
                    MsgBox("La lettera è già stata stampata. E' possibile comunque ristamparla.", MsgBoxStyle.Information, Me.Text)
                Else
                    tb.Edit()
                    tb.Campi("StampatoPrivacy") = True
                    tb.Campi("DataStampatoPrivacy") = Now()
                    tb.Update()
                    StampaPrivacy(tb)
                End If
            End If
            tb.Close()
            tb = Nothing
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try


    End Sub


End Class
