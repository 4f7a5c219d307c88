' Manages the birth-place fields and three person grids on the Segnalazione form. The
' birth-country text switches the layout between an Italian province/comune picker and a typed
' city field, and the province and comune lists are refilled just before they open. The three
' Aggiungi buttons open a ListaNominativi picker, skip a person already present in the matching
' grid, and look the record up by ID and Progressivo in either the provisional or the permanent
' names table. A found record goes to a grid-specific writer, and the Rimuovi buttons delete a
' single active row. Every handler catches exceptions and shows them in the Errore dialog instead
' of letting them propagate.
Imports CometaClass

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    Private Sub QBSTATONASCITA_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBSTATONASCITA.ValueChanged
        Try
            ' The comparison goes through UCase, so "Italia" and "italia" both select the Italian
            ' layout; any other text, including an empty box, selects the foreign-city layout.
            If UCase(QBSTATONASCITA.Text) = "ITALIA" Then
                lblQBPROVINCIACOMUNENASCITA.Text = "Provincia/Comune di nascita"
                QBPROVINCIANASCITA.Visible = True
                QBCOMUNENASCITA.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
                QBCOMUNENASCITA.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
            Else
                lblQBPROVINCIACOMUNENASCITA.Text = "Città di nascita"
                ' Clearing both lists leaves no stale Italian province or comune behind, and
                ' DropDownStyle.Default makes the comune box act as a field where the city is
                ' typed.
                QBPROVINCIANASCITA.Items.Clear()
                QBPROVINCIANASCITA.Visible = False
                QBCOMUNENASCITA.Items.Clear()
                QBCOMUNENASCITA.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.OnMouseEnter
                QBCOMUNENASCITA.DropDownStyle = Infragistics.Win.DropDownStyle.Default
            End If
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The province list is loaded each time it is about to open rather than once at form load.
    ''' </summary>
    Private Sub QBPROVINCIANASCITA_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBPROVINCIANASCITA.BeforeDropDown
        Try
            FillProvincia(QBPROVINCIANASCITA)
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the comunes for the province just committed. If Value cannot be converted to Short,
    ''' CShort throws and the catch shows the error dialog.
    ''' </summary>
    Private Sub QBPROVINCIANASCITA_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles QBPROVINCIANASCITA.SelectionChangeCommitted
        Try
            FillComune(QBCOMUNENASCITA, CShort(QBPROVINCIANASCITA.Value))
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The comune list is refilled on every open, so it always follows the province currently
    ''' selected.
    ''' </summary>
    Private Sub QBCOMUNENASCITA_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles QBCOMUNENASCITA.BeforeDropDown
        Try
            FillComune(QBCOMUNENASCITA, CShort(QBPROVINCIANASCITA.Value))
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Adds a person chosen from a picker filtered with Tipo "P" to UltraGrid1.
    ''' </summary>
    Private Sub BTNAggiungi1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungi1.Click
        Try

            Dim nomin As New ListaNominativi
            nomin.Tipo = "P"
            nomin.ShowDialog()
            ' Only a positive IDNominativo counts as a selection; zero or less skips the lookup
            ' entirely.
            If nomin.IDNominativo > 0 Then
                If UltraGrid1.Rows.Count > 0 Then
                    ' Duplicate check on IdNominativo alone, without Progressivo. If any row
                    ' already holds the chosen ID, the handler returns and nothing is added.
                    For i As Long = 0 To UltraGrid1.Rows.Count - 1
                        If CLng(UltraGrid1.Rows(i).Cells("IdNominativo").Value) = nomin.IDNominativo Then
                            Exit Sub
                        End If
                    Next
                End If
                Dim tabnominativi As CometaClass.Tabella
                ' The picker's provisional flag decides which table holds the record, so the same
                ' ID is looked up in NominativiProvvisori or in Nominativi.
                If nomin.NominativoProvvisorio = True Then
                    tabnominativi = DBMain.OpenTable("NominativiProvvisori", "")
                Else
                    tabnominativi = DBMain.OpenTable("Nominativi", "")
                End If
                tabnominativi.Index = "Primarykey"
                ' Seeks an exact match on the Primarykey index with the ID and Progressivo pair.
                ' For example, ID 120 with Progressivo 1 finds that row, or sets NoMatch so that
                ' no grid row is written.
                tabnominativi.Seek("=", nomin.IDNominativo, nomin.Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not tabnominativi.NoMatch Then
                    ScriviRigaClienti(tabnominativi)

                End If
                ' The table is closed whether or not a match was found. If Seek or the writer
                ' throws, execution jumps to the catch and this Close is not reached.
                tabnominativi.Close()
                tabnominativi = Nothing
            End If
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the first button, but the picker uses Tipo "S", duplicates are checked in
    ''' UltraGrid2, and the row is written by ScriviRigaClienti2.
    ''' </summary>
    Private Sub BTNAggiungi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungi2.Click
        Try

            Dim nomin As New ListaNominativi
            nomin.Tipo = "S"
            nomin.ShowDialog()
            If nomin.IDNominativo > 0 Then
                If UltraGrid2.Rows.Count > 0 Then
                    For i As Long = 0 To UltraGrid2.Rows.Count - 1
                        If CLng(UltraGrid2.Rows(i).Cells("IdNominativo").Value) = nomin.IDNominativo Then
                            Exit Sub
                        End If
                    Next
                End If
                Dim Tabtipo As String = ""
                Dim tabnominativi As CometaClass.Tabella
                If nomin.NominativoProvvisorio = True Then
                    tabnominativi = DBMain.OpenTable("NominativiProvvisori", "")
                Else
                    tabnominativi = DBMain.OpenTable("Nominativi", "")
                End If
                tabnominativi.Index = "Primarykey"
                tabnominativi.Seek("=", nomin.IDNominativo, nomin.Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not tabnominativi.NoMatch Then
                    Tabtipo = Convertnulls(tabnominativi.Campi("Tipo"), "")
                    ScriviRigaClienti2(tabnominativi)
                End If
                tabnominativi.Close()
                tabnominativi = Nothing

            End If
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same flow for UltraGrid3 with a Tipo "P" picker; ScriviRigaClienti3 additionally receives
    ''' the code "09".
    ''' </summary>
    Private Sub BTNAggiungi3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAggiungi3.Click
        Try
            Dim nomin As New ListaNominativi
            nomin.Tipo = "P"
            nomin.ShowDialog()
            If nomin.IDNominativo > 0 Then
                If UltraGrid3.Rows.Count > 0 Then
                    For i As Long = 0 To UltraGrid3.Rows.Count - 1
                        If CLng(UltraGrid3.Rows(i).Cells("IdNominativo").Value) = nomin.IDNominativo Then
                            Exit Sub
                        End If
                    Next
                End If
                Dim tabnominativi As CometaClass.Tabella
                If nomin.NominativoProvvisorio = True Then
                    tabnominativi = DBMain.OpenTable("NominativiProvvisori", "")
                Else
                    tabnominativi = DBMain.OpenTable("Nominativi", "")
                End If
                tabnominativi.Index = "Primarykey"
                tabnominativi.Seek("=", nomin.IDNominativo, nomin.Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not tabnominativi.NoMatch Then
                    ScriviRigaClienti3(tabnominativi, "09")
                End If
                tabnominativi.Close()
                tabnominativi = Nothing
            End If
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' The guards return early when there is no active row, when the grid is empty, when the active
    ''' row has index -1, when its cells are missing, or when more than one row is selected. This
    ''' keeps a multi-row selection from being reduced to deleting only the active row.
    ''' </summary>
    Private Sub BTNRimuovi1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi1.Click
        Try
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            ' Passing False to Delete removes the row without the grid's confirmation prompt.
            UltraGrid1.ActiveRow.Delete(False)
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same guard chain and prompt-free delete, applied to UltraGrid2.
    ''' </summary>
    Private Sub BTNRimuovi2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi2.Click
        Try
            If UltraGrid2.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid2.Rows.Count = 0 Then Exit Sub
            If UltraGrid2.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid2.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid2.Selected.Rows.Count > 1 Then Exit Sub
            UltraGrid2.ActiveRow.Delete(False)
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Same guard chain and prompt-free delete, applied to UltraGrid3.
    ''' </summary>
    Private Sub BTNRimuovi3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNRimuovi3.Click
        Try
            If UltraGrid3.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid3.Rows.Count = 0 Then Exit Sub
            If UltraGrid3.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid3.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid3.Selected.Rows.Count > 1 Then Exit Sub
            UltraGrid3.ActiveRow.Delete(False)
        Catch ex As Exception
            Dim ferrore As New Errore
            ferrore.ex = ex
            ferrore.ShowDialog()
        End Try
    End Sub
End Class
