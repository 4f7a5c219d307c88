''' <summary>
''' Shows every record of the Collaboratori table in a grid and is the entry point for viewing,
''' adding, editing and deleting one of them. On load it applies the saved grid layout, adds the
''' columns and fills the grid; the refresh button and a successful delete fill it again. The view,
''' insert and edit handlers share one frmCollaboratore detail form: they close any instance still
''' open and create a new one before setting its mode. Delete runs several reference counts and
''' stops at the first archive that still uses the record. Only after those checks and a
''' confirmation does it delete the record and its attached documents inside one DBMain transaction.
''' </summary>
Public Class Collaboratori

    Public Chiusa As Boolean

    ''' <summary>
    ''' Adds five columns to band 0 with keys Cognome, Nome, Indirizzo, Cellulare and Codice. These
    ''' keys are the same names RiempiGrid gives the DataTable columns. The first four can be
    ''' filtered, with widths 200, 200, 400 and 100.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)

        Try

            Dim ColData As Infragistics.Win.UltraWinGrid.UltraGridColumn

            'Prima Colonna
            ColData = Grid.DisplayLayout.Bands(0).Columns.Add
            ColData.Header.Caption = "Cognome"
            ColData.Key = "Cognome"
            ColData.Width = 200
            ColData.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'Seconda Colonna
            ColData = Grid.DisplayLayout.Bands(0).Columns.Add
            ColData.Header.Caption = "Nome"
            ColData.Key = "Nome"
            ColData.Width = 200
            ColData.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'Terza Colonna
            ColData = Grid.DisplayLayout.Bands(0).Columns.Add
            ColData.Header.Caption = "Indirizzo"
            ColData.Key = "Indirizzo"
            ColData.Width = 400
            ColData.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'Quarta Colonna
            ColData = Grid.DisplayLayout.Bands(0).Columns.Add
            ColData.Header.Caption = "Cellulare"
            ColData.Key = "Cellulare"
            ColData.Width = 100
            ColData.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            'Quinta Colonna
            ColData = Grid.DisplayLayout.Bands(0).Columns.Add
            ' Codice has no caption, zero width and is hidden. It stays in the row so the view,
            ' edit and delete handlers can read the record key from the active or clicked row.
            ColData.Header.Caption = ""
            ColData.Key = "Codice"
            ColData.Width = 0
            ColData.Hidden = True

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Each call builds a new DataSet holding one table, "Comodo", with four string columns and an
    ''' Int32 Codice, then binds a view of it to UltraGrid1. This replaces whatever the grid showed
    ''' before. The rows are then copied from Collaboratori, sorted by Cognome and then Nome, so
    ''' they reach the grid through the view that is already bound.
    ''' </summary>
    Public Sub RiempiGrid()

        Try

            Dim CursorOld As System.Windows.Forms.Cursor
            Dim RstCollaboratori As CometaClass.Recordset
            Dim StrSql As String

            ' The current cursor is saved so the wait cursor can be swapped back once loading
            ' finishes.
            CursorOld = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'Predisposizione colonne
            Dim MyDataTable As New DataTable
            Dim MyDataSet As New DataSet
            Dim MyDataView As New DataView

            MyDataSet.Tables.Clear()
            MyDataSet.Tables.Add("Comodo")
            MyDataSet.Tables(0).Columns.Add("Cognome", System.Type.GetType("System.String"))
            MyDataSet.Tables(0).Columns.Add("Nome", System.Type.GetType("System.String"))
            MyDataSet.Tables(0).Columns.Add("Indirizzo", System.Type.GetType("System.String"))
            MyDataSet.Tables(0).Columns.Add("Cellulare", System.Type.GetType("System.String"))
            MyDataSet.Tables(0).Columns.Add("Codice", System.Type.GetType("System.Int32"))
            Dim MyDataViewManager As New DataViewManager(MyDataSet)
            MyDataView = MyDataViewManager.CreateDataView(MyDataSet.Tables(0))
            ' The grid is bound before any row exists. The rows added in the loop below appear
            ' through this view without binding it again.
            UltraGrid1.DataSource = MyDataView

            StrSql = "SELECT Cognome, Nome, Indirizzo, Cellulare, Codice FROM Collaboratori"
            StrSql = StrSql & " ORDER BY Cognome, Nome"
            RstCollaboratori = DBMain.OpenRecordset(StrSql)
            ' Checking Eof first skips MoveFirst on an empty result. With no collaborators the
            ' grid stays bound to an empty table.
            If Not RstCollaboratori.Eof Then
                RstCollaboratori.MoveFirst()
                Do While Not RstCollaboratori.Eof

                    ' New Object(4) has five slots, indexes 0 to 4. Their order must match the
                    ' order in which the DataTable columns were added.
                    Dim NewRow As Object() = New Object(4) {}

                    ' Database nulls become empty strings for the text fields and 0 for Codice. A
                    ' record with a null key therefore shows up with Codice 0.
                    NewRow(0) = Convertnulls(RstCollaboratori.Campi("Cognome"), "")
                    NewRow(1) = Convertnulls(RstCollaboratori.Campi("Nome"), "")
                    NewRow(2) = Convertnulls(RstCollaboratori.Campi("Indirizzo"), "")
                    NewRow(3) = Convertnulls(RstCollaboratori.Campi("Cellulare"), "")
                    NewRow(4) = Convertnulls(RstCollaboratori.Campi("Codice"), 0)

                    MyDataSet.Tables(0).Rows.Add(NewRow)

                    RstCollaboratori.MoveNext()
                Loop
            End If
            RstCollaboratori.Close()
            RstCollaboratori = Nothing
            ' Only these local references are cleared. The grid still holds the DataView, and
            ' through it the DataSet, so the displayed data survives.
            MyDataTable = Nothing
            MyDataSet = Nothing
            MyDataView = Nothing

            System.Windows.Forms.Cursor.Current = CursorOld

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Help is tied to topic 1040 of Antiriciclaggio.chm in DirHelp. The layout from Default.xml in
    ''' DirLayout is applied first, then the columns are added and the data loaded.
    ''' </summary>
    Private Sub Collaboratori_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 1040)
            HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)

            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))
            GestioneColonne(UltraGrid1)
            RiempiGrid()

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' A double-click opens the chosen record read-only. The key comes from the clicked row, e.Row,
    ''' not from the selection.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow

        Try

            Dim ROW As Infragistics.Win.UltraWinGrid.CellsCollection

            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub
            ROW = e.Row.Cells

            ' With no detail form yet, or one flagged Chiusa, a new one is created. An instance
            ' still open is closed first. Either way the variable ends up pointing at a new
            ' Collaboratore, so through it only one detail form is shown at a time.
            If frmCollaboratore Is Nothing Then

                frmCollaboratore = New Collaboratore

            Else

                If frmCollaboratore.Chiusa Then

                    frmCollaboratore = New Collaboratore

                Else

                    frmCollaboratore.Close()
                    frmCollaboratore = New Collaboratore

                End If

            End If

            frmCollaboratore.MdiParent = Me.MdiParent
            ' EditMode is set to None before View loads the record, which puts the detail form in
            ' display-only mode.
            frmCollaboratore.EditMode = Collaboratore.DataEditMode.None
            ' View returns False when no record with this Codice is found. The new form is then
            ' closed without ever being shown.
            If Not frmCollaboratore.View(ROW("Codice").Value) Then
                MsgBox("Il collaboratore non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                frmCollaboratore.Close()
                Exit Sub
            End If
            frmCollaboratore.Show()
            frmCollaboratore.Focus()

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Closing goes through Me.Close, so the form's normal closing events still run.
    ''' </summary>
    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click

        Try
            Me.Close()
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Refresh rebuilds the grid from the database, picking up changes saved from the detail form.
    ''' </summary>
    Private Sub TSBAggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click

        Try
            RiempiGrid()
        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Insert reuses the same detail-form pattern but loads no record. It only sets AddNew mode and
    ''' shows the empty form.
    ''' </summary>
    Private Sub TSBInserimento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBInserimento.Click

        Try

            If frmCollaboratore Is Nothing Then

                frmCollaboratore = New Collaboratore

            Else

                If frmCollaboratore.Chiusa Then

                    frmCollaboratore = New Collaboratore

                Else

                    frmCollaboratore.Close()
                    frmCollaboratore = New Collaboratore

                End If

            End If
            frmCollaboratore.EditMode = Collaboratore.DataEditMode.AddNew
            frmCollaboratore.MdiParent = Me.MdiParent
            frmCollaboratore.Show()
            frmCollaboratore.Focus()

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Edit opens the active row's record in Edit mode. It does nothing with no active row, an
    ''' empty grid, or more than one selected row.
    ''' </summary>
    Private Sub TSBVariazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBVariazione.Click

        Try

            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub

            If frmCollaboratore Is Nothing Then

                frmCollaboratore = New Collaboratore

            Else

                If frmCollaboratore.Chiusa Then

                    frmCollaboratore = New Collaboratore

                Else

                    frmCollaboratore.Close()
                    frmCollaboratore = New Collaboratore

                End If

            End If
            frmCollaboratore.MdiParent = Me.MdiParent
            frmCollaboratore.EditMode = Collaboratore.DataEditMode.Edit
            ' Edit returns False when the record is missing. The message is shown and the new form
            ' is closed unshown.
            If Not frmCollaboratore.Edit(UltraGrid1.ActiveRow.Cells("Codice").Value) Then
                MsgBox("Il Collaboratore non è trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                frmCollaboratore.Close()
                Exit Sub
            End If
            frmCollaboratore.Show()
            frmCollaboratore.Focus()

        Catch ex As Exception
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Deletion is refused while the record is referenced anywhere. The checks run in order on
    ''' Utenti, then NominativiProvvisori plus Nominativi, then PrestazioniProvvisorie plus
    ''' Prestazioni, each with its own message. For example, 0 users, 2 provisional names and 0
    ''' names gives 2 &gt; 0, so deletion stops at the names check.
    ''' </summary>
    Private Sub TSBElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBElimina.Click

        ' The flag is declared outside Try so the Catch block can tell whether BeginTrans has run
        ' and a rollback is needed.
        Dim TransazioneAperta As Boolean = False

        Try

            Dim RstControllo As CometaClass.Recordset
            Dim MsgRis As MsgBoxResult
            Dim StrSql As String

            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub

            StrSql = "SELECT COUNT(*) AS TotaleUtenti FROM Utenti"
            ' The hidden Codice cell is converted with CLng before being concatenated into the
            ' WHERE clause as a number.
            StrSql = StrSql & " WHERE IDCollaboratore = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
            RstControllo = DBMain.OpenRecordset(StrSql)
            If Not RstControllo.Eof Then
                ' A null count is treated as 0. Any other value blocks deletion, and the recordset
                ' is closed before leaving.
                If Convertnulls(RstControllo.Campi("TotaleUtenti"), 0) <> 0 Then
                    MsgBox("Impossibile eliminare il collaboratore selezionato perchè utilizzato nell'archivo degli utenti.", MsgBoxStyle.Critical, Me.Text)
                    RstControllo.Close()
                    Exit Sub
                End If

            End If
            RstControllo.Close()

            Dim TotaleNominativiProvvisori As Long = 0
            Dim TotaleNominativi As Long = 0

            StrSql = "SELECT COUNT(*) AS TotaleNominativiProvvisori FROM NominativiProvvisori"
            StrSql = StrSql & " WHERE IdentificatoDa = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
            RstControllo = DBMain.OpenRecordset(StrSql)
            If Not RstControllo.Eof Then
                TotaleNominativiProvvisori = Convertnulls(RstControllo.Campi("TotaleNominativiProvvisori"), 0)
            End If
            RstControllo.Close()

            StrSql = "SELECT COUNT(*) AS TotaleNominativi FROM Nominativi"
            StrSql = StrSql & " WHERE IdentificatoDa = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
            RstControllo = DBMain.OpenRecordset(StrSql)
            If Not RstControllo.Eof Then
                TotaleNominativi = Convertnulls(RstControllo.Campi("TotaleNominativi"), 0)
            End If
            RstControllo.Close()
            RstControllo = Nothing

            ' The provisional and final name tables are checked together. A reference in either
            ' one blocks deletion.
            If TotaleNominativiProvvisori + TotaleNominativi > 0 Then
                MsgBox("Impossibile eliminare il collaboratore selezionato perchè utilizzato nell'archivo dei nominativi.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            Dim TotalePrestazioniProvvisorie As Long = 0
            Dim TotalePrestazioni As Long = 0

            StrSql = "SELECT COUNT(*) AS TotalePrestazioniProvvisorie FROM PrestazioniProvvisorie"
            StrSql = StrSql & " WHERE Collaboratore = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
            RstControllo = DBMain.OpenRecordset(StrSql)
            If Not RstControllo.Eof Then
                TotalePrestazioniProvvisorie = Convertnulls(RstControllo.Campi("TotalePrestazioniProvvisorie"), 0)
            End If
            RstControllo.Close()

            StrSql = "SELECT COUNT(*) AS TotalePrestazioni FROM Prestazioni"
            StrSql = StrSql & " WHERE Collaboratore = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
            RstControllo = DBMain.OpenRecordset(StrSql)
            If Not RstControllo.Eof Then
                TotalePrestazioni = Convertnulls(RstControllo.Campi("TotalePrestazioni"), 0)
            End If
            RstControllo.Close()
            RstControllo = Nothing

            ' The same combined rule applies to provisional and final services. Both counts must
            ' be zero to continue.
            If TotalePrestazioniProvvisorie + TotalePrestazioni > 0 Then
                MsgBox("Impossibile eliminare il collaboratore selezionato perchè utilizzato nell'archivo delle prestazioni.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            ' DefaultButton2 makes No the default, so pressing Enter does not delete. With a YesNo
            ' box, any answer other than No means Yes.
            MsgRis = MsgBox("Sei sicuro di volere eliminare il Collaboratore selezionato ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If MsgRis = MsgBoxResult.No Then Exit Sub

            ' The record and its attached documents, identified by "COL" and Codice, are removed
            ' in one transaction. If either step throws, the Catch block rolls both back.
            DBMain.BeginTrans()
            TransazioneAperta = True

            StrSql = "DELETE * FROM Collaboratori WHERE Codice = " & CLng(UltraGrid1.ActiveRow.Cells("Codice").Value)
            DBMain.Execute(StrSql)
            EliminaDocumentiAllegati("COL", UltraGrid1.ActiveRow.Cells("Codice").Value)

            ' The flag is cleared right after the commit so a later exception cannot roll back
            ' work already committed. The grid is then reloaded without the deleted row.
            DBMain.CommitTrans()
            TransazioneAperta = False
            RiempiGrid()


        Catch ex As Exception
            ' The flag is reset before RollbackTrans is called.
            If TransazioneAperta Then
                TransazioneAperta = False
                DBMain.RollbackTrans()
            End If
            Dim FormErrore As New Errore
            FormErrore.ex = ex
            FormErrore.ShowDialog()
        End Try

    End Sub

    Private Sub UltraGrid1_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles UltraGrid1.InitializeLayout

    End Sub

End Class
