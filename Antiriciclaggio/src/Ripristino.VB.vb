Public Class Ripristino
    Public Chiusa As Boolean

    ''' <summary>
    ''' The delete button is wired here with AddHandler because TsbElimina_Click has no Handles
    ''' clause, unlike the other toolbar handlers.
    ''' </summary>
    Public Sub New()
        'Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        AddHandler TsbElimina.Click, AddressOf TsbElimina_Click
    End Sub
    ''' <summary>
    ''' Adds the grid's columns by key, and the keys match the column names that RiempiGrid gives
    ''' the DataTable. The order Stato, Data, Utente, Dimensione, NomeFile puts the file path at
    ''' position 4, which the double-click handler reads by index.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try

            Dim cln8 As Infragistics.Win.UltraWinGrid.UltraGridColumn

            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add

            cln8.Header.Caption = "Stato"
            cln8.Key = "Stato"
            cln8.Width = 40
            cln8.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Image
            cln8.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            ' Status cells hold bitmaps, so grouping by this column uses a bitmap-aware evaluator.
            cln8.GroupByEvaluator = New CometaGroupByEvaluatorBitmap()
            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add
            cln8.Header.Caption = "Data Salvataggio"
            cln8.Key = "Data"
            cln8.Width = 100
            cln8.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            cln8.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Date
            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add
            cln8.Header.Caption = "Utente"
            cln8.Key = "Utente"
            cln8.Width = 150
            cln8.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add
            cln8.Header.Caption = "Dimensione(Kb)"
            cln8.Key = "Dimensione"
            cln8.Width = 100
            cln8.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
            cln8.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DoubleWithThousandsSeparator
            cln8.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add
            cln8.Header.Caption = "Percorso file di ripristino"
            cln8.Key = "NomeFile"
            cln8.Width = 500
            cln8.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True

            ' The record ID is kept in a hidden column so the delete handler can find the
            ' salvataggi row without showing the key.
            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add
            cln8.Header.Caption = ""
            cln8.Key = "id"
            cln8.Width = 0
            cln8.Hidden = True

            ' Also hidden, this holds the file state (0 missing, 1 intact, 2 changed), which the
            ' restore handler checks before starting.
            cln8 = Grid.DisplayLayout.Bands(0).Columns.Add
            cln8.Header.Caption = ""
            cln8.Key = "StatoFile"
            cln8.Width = 0
            cln8.Hidden = True
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
        End Try
    End Sub
#Region " Dichiarazioni "
    ''' <summary>
    ''' RiempiGrid rebuilds this DataSet on each call, and the grid is bound to DV over its single
    ''' table.
    ''' </summary>
    Private DT As New DataSet
    Private DV As New DataView

#End Region

    Private Sub Ripristino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Help opens at a fixed topic ID in the program's CHM file.
            HelpProvider1.HelpNamespace = System.IO.Path.Combine(Module1.DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 2020)
            HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)

            ' The saved default layout is loaded first, and editing is disabled after it, so the
            ' layout file cannot make the list editable. The columns are added next, and the grid
            ' is filled last.
            UltraGrid1.DisplayLayout.LoadFromXml(IO.Path.Combine(Module1.DirLayout, "Default.xml"))
            UltraGrid1.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            GestioneColonne(UltraGrid1)
            RiempiGrid()
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            ' Disposing the form closes it.
            Me.Dispose()
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
        End Try

    End Sub

    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try

            ' Double-clicking a header or special row gives index -1, which has no backup to show.
            If e.Row.Index = -1 Then Exit Sub
            If e.Row.Cells Is Nothing Then Exit Sub
            Dim Cell As Infragistics.Win.UltraWinGrid.CellsCollection = e.Row.Cells
            Dim FrmContenuto As New ContenutoZip()
            ' Cell(4) is the file path, which ContenutoZip receives to list the archive's
            ' contents.
            FrmContenuto.CaricaFile(Cell(4).Text)
            FrmContenuto.ShowDialog()
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Restores from any zip chosen on disk, bypassing the list and its integrity check.
    ''' </summary>
    Private Sub TSBCercaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBCercaFile.Click
        Try
            OpenFileDialog1.CheckFileExists = True
            OpenFileDialog1.Filter = "File Compressi di salvataggio (*.zip)|*.zip"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                If OpenFileDialog1.FileName <> "" Then
                    ' The MDI parent is read before Dispose because a disposed child can no longer
                    ' reach it. The restore then starts on Main with the path already stored.
                    Dim it As Main = Me.MdiParent
                    it.FileRipristino = OpenFileDialog1.FileName
                    Me.Dispose()
                    it.IncominciaRipristino()
                End If
            End If
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
        End Try
    End Sub
    Private Sub TSBRipristina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRipristina.Click
        Try
            ' Together these guards require exactly one active top-level data row.
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub
            ' Only a missing file blocks the restore. State 2 (file changed since the backup) is
            ' still allowed through.
            If UltraGrid1.ActiveRow.Cells("StatoFile").Value = 0 Then
                MsgBox("Impossibile avviare il ripristino, file inesistente.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If
            Dim it As Main = Me.MdiParent
            it.FileRipristino = UltraGrid1.ActiveRow.Cells("NomeFile").Value
            Me.Dispose()
            it.IncominciaRipristino()
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the backups of the salvataggi table, newest first, with the user's name, the size in
    ''' KB and the state of the file: 1 available and intact (its MD5 still matches Impronta), 2
    ''' available but changed since the backup, 0 not found.
    ''' </summary>
    Private Sub RiempiGrid()
        Try
            Dim CursoreAttuale As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Clearing and re-adding the table means a reload after a delete starts from an empty
            ' list.
            DT.Tables.Clear()
            DT.Tables.Add("Salvataggi")
            DT.Tables(0).Columns.Add("Stato", System.Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("Data", System.Type.GetType("System.DateTime"))
            DT.Tables(0).Columns.Add("Utente", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Dimensione", System.Type.GetType("System.Double"))
            DT.Tables(0).Columns.Add("NomeFile", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("id", System.Type.GetType("System.Int32"))
            DT.Tables(0).Columns.Add("StatoFile", System.Type.GetType("System.Int32"))

            ' The view is bound before rows are added, so the grid shows the rows as they are
            ' filled.
            Dim dvm As New DataViewManager(DT)
            DV = dvm.CreateDataView(DT.Tables(0))
            UltraGrid1.DataSource = DV

            Dim Rec As CometaClass.Recordset = DBMain.OpenRecordset("SELECT ID, Data, Utente, Impronta, NomeFile FROM Salvataggi ORDER BY Data DESC", "")
            If Not Rec.Eof Then
                ' The user table is read once and searched per backup with FindRow, instead of
                ' querying per row.
                Dim RecU As CometaClass.Recordset = DBMain.OpenRecordset("SELECT ID, Nome FROM Utenti", "")
                Dim Riga As DataRow
                Dim NomeFile As String
                Do While Not Rec.Eof
                    Dim r(6) As Object
                    NomeFile = Convertnulls(Rec("NomeFile"), "")
                    ' An empty or null path counts as missing, like a path that no longer exists.
                    If NomeFile <> "" AndAlso System.IO.File.Exists(NomeFile) Then
                        ' The size is truncated to whole KB. For example, 5000 bytes gives
                        ' 5000/1024 = 4.88, and Int makes it 4.
                        r(3) = Int(New System.IO.FileInfo(NomeFile).Length / 1024)
                        ' The MD5 comparison ignores case, so a stored fingerprint in upper- or
                        ' lower-case hex still matches.
                        If String.Compare(Attivazione.CalcolaImprontadaFile(NomeFile), Convertnulls(Rec("Impronta"), ""), True) = 0 Then
                            r(0) = ImageList1.Images(0)
                            r(6) = 1
                        Else
                            r(0) = ImageList1.Images(2)
                            r(6) = 2
                        End If
                    Else
                        ' The image indices differ from the state codes: image 1 marks a missing
                        ' file (state 0), and image 2 marks a changed one (state 2).
                        r(0) = ImageList1.Images(1)
                        r(3) = DBNull.Value
                        r(6) = 0
                    End If
                    r(1) = Rec("Data")
                    ' A null user becomes ID 0. If no user row matches, the Utente cell is left
                    ' empty.
                    Riga = RecU.FindRow("ID = " & Convertnulls(Rec("Utente"), 0))
                    If Not Riga Is Nothing Then r(2) = Convertnulls(Riga("Nome"), "")
                    r(4) = NomeFile
                    r(5) = Rec("ID")
                    DT.Tables(0).Rows.Add(r)
                    Rec.MoveNext()
                Loop
                RecU.Close()
            End If
            Rec.Close()

            System.Windows.Forms.Cursor.Current = CursoreAttuale
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
            obj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected backup: its salvataggi row and its zip file, in one
    ''' transaction, then reloads the list.
    ''' </summary>
    Private Sub TsbElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub
            If UltraGrid1.Rows.Count = 0 Then Exit Sub
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub
            If UltraGrid1.ActiveRow.Band.Index > 0 Then Exit Sub

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Sei sicuro di volere eliminare il salvataggio selezionato ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            ' The path is read before the transaction. An empty value means there is no file to
            ' remove.
            Dim NomeFile As String = Convertnulls(UltraGrid1.ActiveRow.Cells("NomeFile").Value, "")
            DBMain.BeginTrans()
            Try
                ' The row is located by seeking the primary key with the hidden id. If the row is
                ' already gone, NoMatch skips the delete without an error.
                Dim TBSalvataggi As CometaClass.Tabella = DBMain.OpenTable("salvataggi", "")
                TBSalvataggi.Index = "Primarykey"
                TBSalvataggi.Seek("=", CLng(UltraGrid1.ActiveRow.Cells("id").Value))
                If Not TBSalvataggi.NoMatch Then TBSalvataggi.Delete()
                TBSalvataggi.Close()
                ' The file is deleted after the row because a file deletion cannot be undone. If
                ' the row delete fails, the rollback leaves both the row and the file in place.
                If NomeFile <> "" AndAlso System.IO.File.Exists(NomeFile) Then System.IO.File.Delete(NomeFile)
            Catch
                ' The rollback undoes the row delete, and the rethrow sends the error to the outer
                ' handler, which shows it. Because of this, the commit below is reached only on
                ' success.
                DBMain.RollBackTrans()
                Throw
            End Try
            DBMain.CommitTrans()

            ' The list is reloaded so that the deleted backup disappears and the other rows'
            ' states are recomputed.
            RiempiGrid()
        Catch ex As Exception
            Dim obj As New Errore
            obj.ex = ex
            obj.ShowDialog()
            obj.Dispose()
        End Try
    End Sub
End Class
