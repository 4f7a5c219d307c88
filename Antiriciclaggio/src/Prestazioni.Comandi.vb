' Handles the commands of a grid window listing prestazioni. A double-click opens a read-only
' detail window, and the toolbar buttons add, edit, delete or annul a record, or switch between
' three mutually exclusive views and re-run RiempiGrid. Every detail window is kept in the shared
' frmPrestazione or frmNominativo variable, and any instance still open is closed before a new one
' is created. A record counts as provisional when its Definitivo column is DBNull. Provisional
' records are deleted inside a transaction, while definitive ones are only marked with state '2'
' through an UPDATE.
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports CometaClass

Partial Public Class Prestazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public flag of the same kind this code reads on Prestazione and Nominativo to decide whether
    ''' an old instance still needs Close; nothing shown here sets it.
    ''' </summary>
    Public Chiusa As Boolean
    ''' <summary>
    ''' These three menu items act as a radio group: after any of their Click handlers runs, exactly
    ''' one is checked. The double-click handler also reads TSBStorico and TSBNominativi.
    ''' </summary>
    Friend WithEvents TSBNormale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBStorico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBNominativi As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Chooses the detail window from the band and the view. A band-0 row, or any row when the
    ''' Nominativi view is off, opens Prestazione keyed by NumRegistrazione and Progressivo. Only a
    ''' child-band row in the Nominativi view opens Nominativo keyed by Codice. Example: Nominativi
    ''' checked and a row in band 1 gives Nominativo.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            Dim RsTesta As CellsCollection
            Dim RsNominativo As CellsCollection

            Dim Provvisorio As Boolean

            ' Header or otherwise non-data rows have no usable index or cells, so nothing opens
            ' for them.
            If e.Row.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub

            ' The band test reads ActiveRow, while the cells below are taken from e.Row.
            If UltraGrid1.ActiveRow.Band.Index = 0 Or TSBNominativi.Checked = False Then

                RsTesta = e.Row.Cells

                ' Keeps a single detail window: a closed instance is simply replaced, and an open
                ' one is closed first, so it never stays orphaned behind the new one.
                If frmPrestazione Is Nothing Then
                    frmPrestazione = New Prestazione
                Else
                    If frmPrestazione.Chiusa = True Then
                        frmPrestazione = New Prestazione
                    Else
                        frmPrestazione.Close()
                        frmPrestazione = New Prestazione
                    End If
                End If

                ' Child-band rows always open with Provvisorio False, because the flag starts False
                ' and nothing here sets it True.
                If e.Row.Band.Index > 0 Then
                    If TSBStorico.Checked Then
                        Provvisorio = False
                    End If
                Else
                    ' Example: Definitivo DBNull gives Provvisorio True; any stored value gives
                    ' False.
                    Provvisorio = IIf(RsTesta("Definitivo").Value Is DBNull.Value, True, False)
                End If

                frmPrestazione.MdiParent = Me.MdiParent
                ' With EditMode None the window is view-only. View returns False when the record
                ' is not found, in which case the window is closed and never shown.
                frmPrestazione.EditMode = Prestazione.DataEditMode.None

                ' CLng and CStr throw on DBNull cells. The exception goes to the Catch below and
                ' appears in the Errore dialog instead of opening a window.
                If frmPrestazione.View(CLng(RsTesta("NumRegistrazione").Value), CLng(RsTesta("Progressivo").Value), Provvisorio, CStr(RsTesta("StatoDellaPrestazione").Value)) = False Then
                    MsgBox("La prestazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                    frmPrestazione.Close()
                    Exit Sub
                End If

                frmPrestazione.Show()
                frmPrestazione.Focus()

            Else
                RsNominativo = e.Row.Cells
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

                ' Same provisional rule as for prestazioni, read from the nominativo row.
                Provvisorio = IIf(RsNominativo("Definitivo").Value Is DBNull.Value, True, False)

                frmNominativo.MdiParent = Me.MdiParent
                frmNominativo.EditMode = Nominativo.DataEditMode.None

                ' Nominativi are looked up by Codice and Progressivo, not by NumRegistrazione.
                If frmNominativo.View(CLng(RsNominativo("Codice").Value), CLng(RsNominativo("Progressivo").Value), Provvisorio, CStr(RsNominativo("StatoDelNominativo").Value)) = False Then
                    MsgBox("Il nominativo non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                    frmNominativo.Close()
                    Exit Sub
                End If

                frmNominativo.Show()
                frmNominativo.Focus()
            End If
        Catch ex As Exception
            ' Every handler ends this way, so no exception leaves an event handler; the Errore
            ' window shows it modally.
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub UltraGrid1_BeforeEnterEditMode(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UltraGrid1.BeforeEnterEditMode
        Try
            ' Editing is cancelled for every data row, which keeps the grid read-only; changes go
            ' only through the detail windows.
            If UltraGrid1.ActiveRow.IsDataRow = True Then e.Cancel = True
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            ' Reload on demand, keeping the current view mode.
            RiempiGrid()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBInserimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBInserimento.Click
        Try
            If frmPrestazione Is Nothing Then
                frmPrestazione = New Prestazione
            Else
                If frmPrestazione.Chiusa = True Then
                    frmPrestazione = New Prestazione
                Else
                    frmPrestazione.Close()
                    frmPrestazione = New Prestazione
                End If
            End If

            ' AddNew opens an empty record. Tab 4 is made visible here, while the view and edit
            ' paths in this form leave it untouched.
            frmPrestazione.EditMode = Prestazione.DataEditMode.AddNew
            frmPrestazione.MdiParent = Me.MdiParent
            frmPrestazione.UltraTabControl1.Tabs(4).Visible = True
            frmPrestazione.Show()
            frmPrestazione.Focus()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected record in edit mode. The guards require exactly one active data row in
    ''' the top band; child rows, empty grids and multiple selections return silently.
    ''' </summary>
    Private Sub TSBVariazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBVariazione.Click
        Try
            Dim Provvisorio As Boolean

            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

            If frmPrestazione Is Nothing Then
                frmPrestazione = New Prestazione
            Else
                If frmPrestazione.Chiusa = True Then
                    frmPrestazione = New Prestazione
                Else
                    frmPrestazione.Close()
                    frmPrestazione = New Prestazione
                End If
            End If

            Provvisorio = IIf(Me.UltraGrid1.ActiveRow.Cells.Item("Definitivo").Value Is DBNull.Value, True, False)

            frmPrestazione.MdiParent = Me.MdiParent
            frmPrestazione.EditMode = Prestazione.DataEditMode.Edit

            ' Edit plays the same role as View, with the same not-found handling.
            If frmPrestazione.Edit(CLng(Me.UltraGrid1.ActiveRow.Cells.Item("NumRegistrazione").Value), CLng(Me.UltraGrid1.ActiveRow.Cells.Item("Progressivo").Value), Provvisorio, CStr(Me.UltraGrid1.ActiveRow.Cells.Item("StatoDellaPrestazione").Value)) = False Then
                MsgBox("La prestazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                frmPrestazione.Close()
                Exit Sub
            End If

            frmPrestazione.Show()
            frmPrestazione.Focus()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Uses two paths. A provisional record is physically deleted with its details, after a check
    ''' that no segnalazione uses it. A definitive record is annulled instead, with the reason
    ''' appended to Note.
    ''' </summary>
    Private Sub TSBElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBElimina.Click
        Try

            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

            Dim Provvisorio As Boolean
            Provvisorio = IIf(Me.UltraGrid1.ActiveRow.Cells.Item("Definitivo").Value Is DBNull.Value, True, False)

            If Provvisorio Then
                Dim TbSegnalazioni As Tabella

                ' Seeks the provisional row by NumRegistrazione, Progressivo and 1 on index
                ' Primarykey. An IDSegnalazione above 0 blocks the deletion, and ConvertNulls
                ' turns a null into 0 so it does not block.
                TbSegnalazioni = DBMain.OpenTable("PrestazioniProvvisorie", "")
                TbSegnalazioni.Index = "Primarykey"

                TbSegnalazioni.Seek("=", CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value), CLng(Me.UltraGrid1.ActiveRow.Cells("Progressivo").Value), 1)

                If TbSegnalazioni.NoMatch = False Then
                    If ConvertNulls(TbSegnalazioni.Campi("IDSegnalazione"), 0) > 0 Then
                        TbSegnalazioni.Close() : TbSegnalazioni = Nothing
                        MsgBox("Impossibile eliminare la prestazione selezionata perchè utilizzata nell'archivo delle segnalazioni.", MsgBoxStyle.Critical, Me.Text)
                        Exit Sub
                    End If
                End If

                ' The table is closed on every path before the confirmation prompt, including when
                ' no row matched.
                TbSegnalazioni.Close() : TbSegnalazioni = Nothing

                ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
                If MsgBox("Sei sicuro di volere eliminare la prestazione selezionata ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

                'Cancello la registrazione e i suoi dettagli e gli eventuali documenti allegati
                Dim SQLStr As String
                Dim Rstemp As Recordset
                Dim StatoDellaSegnalazione As String

                ' All deletes and updates below share one transaction; the Catch rolls it back if
                ' any statement throws.
                DBMain.BeginTrans()

                SQLStr = "DELETE * FROM PrestazioniProvvisorie WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(Me.UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLStr)

                SQLStr = "DELETE * FROM PrestazioniProvvisorieFrazionate WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(Me.UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLStr)

                SQLStr = "DELETE * FROM PrestazioniProvvisorieValutazioneRischio WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(Me.UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLStr)

                ' After the provisional row is gone, the code checks whether Prestazioni still
                ' holds definitive rows for the same NumRegistrazione. If none exist, the
                ' registration's anomalies and its attached documents of type "PRE" are removed
                ' too.
                SQLStr = "SELECT * FROM Prestazioni WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value)

                Rstemp = DBMain.OpenRecordset(SQLStr)
                If Rstemp.Eof Then
                    SQLStr = "DELETE * FROM PrestazioniAnomalie WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value)
                    DBMain.Execute(SQLStr)

                    EliminaDocumentiAllegati("PRE", CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value))
                Else
                    Rstemp.Close()
                    ' Otherwise the definitive row with the highest Progressivo is reactivated:
                    ' Attivo True, DataRettifica cleared, and StatoRegistrazione '0' if that
                    ' Progressivo is 1, else '1'. Example: definitive rows 1, 2 and 3 give row 3
                    ' state '1'.
                    SQLStr = "SELECT MAX(Progressivo) AS UltimoProgressivo FROM Prestazioni WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value)
                    Rstemp = DBMain.OpenRecordset(SQLStr)
                    If Rstemp.Eof = False Then
                        If Rstemp.Campi("UltimoProgressivo") = 1 Then
                            ' The String variable receives 0 or 1 and is concatenated as '0' or
                            ' '1' in the UPDATE.
                            StatoDellaSegnalazione = 0
                        Else
                            StatoDellaSegnalazione = 1
                        End If

                        SQLStr = "UPDATE Prestazioni SET Attivo = True, StatoRegistrazione = '" & StatoDellaSegnalazione & "', DataRettifica = NULL WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & Rstemp.Campi("UltimoProgressivo")
                        DBMain.Execute(SQLStr)
                    End If
                End If

                ' Closes whichever recordset is current on either branch; the first one in the
                ' Else branch was already closed before reopening.
                Rstemp.Close() : Rstemp = Nothing
                ' Commit happens only after every statement has succeeded.
                DBMain.CommitTrans()
            Else
                Dim Frm As Eliminazione
                Dim MotivoEliminazione As String

                ' Rows whose StatoDellaPrestazione is "E" are left untouched, without any message.
                If Me.UltraGrid1.ActiveRow.Cells("StatoDellaPrestazione").Value = "E" Then Exit Sub
                If MsgBox("Sei sicuro di volere annullare la prestazione selezionata ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

                'Preso il motivo di eliminazione
                Frm = New Eliminazione

                ' The dialog result is not read; the reason text is taken however the dialog
                ' closes, and an empty reason still annuls.
                Frm.ShowDialog()
                MotivoEliminazione = Frm.MotivoEliminazione.Text.Trim

                ' A non-empty reason is prefixed with a line break so it starts on its own line
                ' after the existing Note; an empty one appends nothing.
                If MotivoEliminazione.Length > 0 Then MotivoEliminazione = vbCrLf & MotivoEliminazione

                Dim SQLStr As String

                DBMain.BeginTrans()

                ' Marks the definitive row with state '2' and today's date as DataRettifica in
                ' dd/MM/yyyy, and appends the reason. Single quotes are doubled so the reason
                ' stays inside the SQL literal.
                SQLStr = "UPDATE Prestazioni SET Attivo = True, StatoRegistrazione = '2', DataRettifica = '" & Format(Now, "dd/MM/yyyy") & "', [Note] = [Note] & '" & MotivoEliminazione.Replace("'", "''") & "' WHERE NumRegistrazione = " & CLng(Me.UltraGrid1.ActiveRow.Cells("NumRegistrazione").Value) & " AND Progressivo = " & CLng(Me.UltraGrid1.ActiveRow.Cells("Progressivo").Value)
                DBMain.Execute(SQLStr)

                DBMain.CommitTrans()
            End If

            ' Reached after either path completes, but not after an early Exit Sub.
            RiempiGrid()
        Catch ex As Exception
            ' Rollback only when a transaction was opened, since the failure may come before
            ' BeginTrans.
            If Not DBMain.Trans Is Nothing Then DBMain.RollBackTrans()
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBNormale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBNormale.Click
        Try
            ' Clicking the already-checked view does nothing, avoiding a needless reload;
            ' otherwise the other two items are unchecked.
            If Me.TSBNormale.Checked Then Exit Sub
            Me.TSBNormale.Checked = True
            Me.TSBStorico.Checked = False
            Me.TSBNominativi.Checked = False
            RiempiGrid()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBStorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBStorico.Click
        Try
            ' Same radio logic, selecting the historical view.
            If Me.TSBStorico.Checked Then Exit Sub
            Me.TSBNormale.Checked = False
            Me.TSBStorico.Checked = True
            Me.TSBNominativi.Checked = False
            RiempiGrid()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub TSBNominativi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBNominativi.Click
        Try
            ' Same radio logic. In this view, double-clicking a child row opens Nominativo.
            If Me.TSBNominativi.Checked Then Exit Sub
            Me.TSBNormale.Checked = False
            Me.TSBStorico.Checked = False
            Me.TSBNominativi.Checked = True
            RiempiGrid()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

End Class
