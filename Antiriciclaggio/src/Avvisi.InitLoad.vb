' Drives a notices window that, once prepared, reads alert settings from the Anadit table, fills a
' services grid, lists print RTF documents that differ from the copies in the running executable's
' update folder, and checks how long ago the last backup was taken. InitLoad must be called first:
' it applies layouts and adds columns to both grids before filling them, then runs InitSalvataggi,
' while the refresh button repeats only the filling steps. Timer1 polls the main form until an
' online update version appears and then hands over to Timer2, which blinks the update icon;
' Timer3 blinks the backup icon. PrimaVolta is shared across ticks so the update notice is set up
' once per instance. Exceptions are mostly shown through an Errore dialog instead of being
' rethrown.
Imports System.IO
Imports CometaClass

Partial Public Class Avvisi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by Timer1 once the online version has been shown, and never reset, so every
    ''' later tick returns at once.
    ''' </summary>
    Dim PrimaVolta As Boolean
#Region " GESTIONE PRESTAZIONI "

    ''' <summary>
    ''' Opens the double-clicked service in a Prestazione window, keyed by the row's
    ''' NumRegistrazione, Progressivo and StatoDellaPrestazione cells. A window already held in
    ''' frmPrestazione is closed unless it reports itself as Chiusa, and is always replaced by a new
    ''' instance, so the field tracks one window at a time.
    ''' </summary>
    Private Sub UltraGrid2_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid2.DoubleClickRow
        Try
            Dim curCells As Infragistics.Win.UltraWinGrid.CellsCollection
            Dim PrestazioneProvvisoria As Boolean

            ' Rows with index -1 have no position in the grid's rows collection and are ignored.
            If e.Row.Index = -1 Then Exit Sub
            If Not e.Row.Cells Is Nothing Then
                curCells = e.Row.Cells
                If frmPrestazione Is Nothing Then
                    frmPrestazione = New Prestazione
                Else
                    If frmPrestazione.Chiusa Then
                        frmPrestazione = New Prestazione
                    Else
                        frmPrestazione.Close()
                        frmPrestazione = New Prestazione
                    End If
                End If
                ' The record is always requested with the provisional flag set to True from this
                ' grid.
                PrestazioneProvvisoria = True
                frmPrestazione.MdiParent = Me.MdiParent
                frmPrestazione.EditMode = Prestazione.DataEditMode.None
                ' View returning False means the record was not found; the new window is closed
                ' without ever being shown.
                If Not frmPrestazione.View(curCells("NumRegistrazione").Value, curCells("Progressivo").Value, PrestazioneProvvisoria, curCells("StatoDellaPrestazione").Value) Then
                    MsgBox("La prestazione non è stata trovata nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                    frmPrestazione.Close()
                    Exit Sub
                End If
                frmPrestazione.Show()
                frmPrestazione.Focus()
            End If
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
#End Region
#Region " GESTIONE LIVEUPDATE "
    ''' <summary>
    ''' Adds four columns to band 0 whose keys match the DT3 columns built by RiempiGrid3: a visible
    ''' file name, two hidden folder paths read later by the button handler, and an always-visible
    ''' button column.
    ''' </summary>
    Private Sub GestioneColonne3(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim curColumn As Infragistics.Win.UltraWinGrid.UltraGridColumn
            curColumn = Grid.DisplayLayout.Bands(0).Columns.Add
            curColumn.Header.Caption = "Nome file"
            curColumn.Key = "Nome"
            curColumn.Width = 250
            curColumn.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            curColumn = Grid.DisplayLayout.Bands(0).Columns.Add
            curColumn.Header.Caption = "Percorso del file aggiornato"
            curColumn.Key = "Percorsoaggiornato"
            ' Zero width together with Hidden keeps the folder out of sight while its value stays
            ' readable through the row's cells.
            curColumn.Width = 0
            curColumn.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            curColumn.Hidden = True
            curColumn = Grid.DisplayLayout.Bands(0).Columns.Add
            curColumn.Header.Caption = "Percorso del file da aggiornare"
            curColumn.Key = "Percorsodaaggiornare"
            curColumn.Width = 0
            curColumn.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            curColumn.Hidden = True
            curColumn = Grid.DisplayLayout.Bands(0).Columns.Add
            curColumn.Header.Caption = "Aggiorna"
            curColumn.Key = "Aggiorna"
            curColumn.Width = 220
            curColumn.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
            curColumn.AllowRowFiltering = Infragistics.Win.DefaultableBoolean.False
            curColumn.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds DT3 on every call and lists each RTF in the update folder whose same-named file
    ''' exists in DirMasterRTF but differs from it. The update folder is only scanned when its
    ''' matching .inf file exists; files missing from DirMasterRTF are never listed.
    ''' </summary>
    Private Sub RiempiGrid3()
        Try
            Dim Cursor As Cursor
            Dim DV As DataViewManager
            Dim nomeFile As String
            Dim InfoDocumentiRTF As String()
            Dim Ordinale As Integer
            Dim InfoDocumentiRTFMaster As String()
            Dim nomeFileMaster As Object
            Dim DateEliminating As Date
            Dim DateMaster As Date
            Dim data(3) As Object
            Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Relations and tables are dropped first so the table can be recreated from scratch on
            ' each refresh.
            DT3.Relations.Clear()
            DT3.Tables.Clear()
            DT3.Tables.Add("Testata")
            DT3.Tables(0).Columns.Add("Nome", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Percorsoaggiornato", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Percorsodaaggiornare", System.Type.GetType("System.String"))
            DT3.Tables(0).Columns.Add("Aggiorna", System.Type.GetType("System.Object"))
            ' The grid is bound to a view over the rebuilt table, so rows added below appear in
            ' UltraGrid3.
            DV = New DataViewManager(DT3)
            DV3 = DV.CreateDataView(DT3.Tables(0))
            UltraGrid3.DataSource = DV3
            VersioneLiveUpdate = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.StartupPath & "\Antiriciclaggio.exe").FileVersion
            nomeFile = Application.StartupPath & "\LiveUpdate." & VersioneLiveUpdate & "\LiveUpdate." & VersioneLiveUpdate & ".inf"
            If File.Exists(nomeFile) Then
                InfoDocumentiRTF = Directory.GetFiles(Path.GetDirectoryName(nomeFile), "*.rtf")
                If InfoDocumentiRTF.Length > 0 Then
                    UltraExpandableGroupBox4.Text = " Documenti RTF di stampa aggiornati da Esempio Software e rilevati da LiveUpdate nella versione " & VersioneLiveUpdate
                    If Directory.Exists(DirMasterRTF) Then
                        InfoDocumentiRTFMaster = Directory.GetFiles(DirMasterRTF, "*.rtf")
                        ' If the master folder holds no RTF at all, nothing is listed even when
                        ' the update folder has documents.
                        If InfoDocumentiRTFMaster.Length > 0 Then
                            For Ordinale = 0 To InfoDocumentiRTF.Length - 1
                                nomeFileMaster = DirMasterRTF & "\" & Path.GetFileName(InfoDocumentiRTF(Ordinale))
                                If File.Exists(nomeFileMaster) Then
                                    DateEliminating = (New FileInfo(InfoDocumentiRTF(Ordinale))).LastWriteTime
                                    DateMaster = (New FileInfo(nomeFileMaster)).LastWriteTime
                                    ' A pair counts as different when last-write times are more
                                    ' than 120 seconds apart in either direction or the sizes
                                    ' differ; e.g. same size with times 10:00:00 and 10:01:30 is
                                    ' 90 s and not listed, while 10:03:00 is 180 s and listed.
                                    If (Math.Abs(DateDiff(DateInterval.Second, DateEliminating, DateMaster)) > 120) Or ((New FileInfo(InfoDocumentiRTF(Ordinale))).Length <> (New FileInfo(nomeFileMaster)).Length) Then
                                        ' Values go in DT3's column order: name, update folder,
                                        ' master folder, button caption.
                                        data(0) = Path.GetFileName(InfoDocumentiRTF(Ordinale))
                                        data(1) = Path.GetDirectoryName(InfoDocumentiRTF(Ordinale))
                                        data(2) = Path.GetDirectoryName(nomeFileMaster)
                                        data(3) = "Clicca qui per aggiornare il documento"
                                        DT3.Tables(0).Rows.Add(data)
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            End If
            System.Windows.Forms.Cursor.Current = Cursor
            ' The group box opens when at least one row is listed, since a nonzero count converts
            ' to True.
            UltraExpandableGroupBox4.Expanded = UltraGrid3.Rows.Count
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes answer, replaces the master copy with the updated one using the active row's
    ''' hidden path cells: the target is deleted, then the file is copied from the update folder.
    ''' Any failure in that step shows a message suggesting the document is in use and leaves the
    ''' grid as it is; on success the grid is rebuilt so rows that no longer differ drop out.
    ''' </summary>
    Private Sub UltraGrid3_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid3.ClickCellButton
        Try
            Dim curRow As Infragistics.Win.UltraWinGrid.UltraGridRow
            Dim curCells As Infragistics.Win.UltraWinGrid.CellsCollection
            Dim Rispo As MsgBoxResult
            curRow = UltraGrid3.ActiveRow
            curCells = curRow.Cells
            Rispo = MsgBox("Sei sicuro di volere sostituire il documento di stampa ' " & curCells("Nome").Value & " ' con quello rilasciato e aggiornato da Esempio Software nella versione " & VersioneLiveUpdate & " del Software Antiriciclaggio ?" & vbCr & "Attenzione, eventuali modifiche da Voi apportate al documento di origine verranno perse." & vbCr & "Sovrascrivere e aggiornare il documento di stampa ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Me.Text)
            ' DefaultButton2 makes No the default, so pressing Enter cancels the overwrite.
            If Rispo = MsgBoxResult.No Then Exit Sub
            Try
                Kill(Path.Combine(curCells("Percorsodaaggiornare").Value, curCells("Nome").Value))
                FileCopy(Path.Combine(curCells("Percorsoaggiornato").Value, curCells("Nome").Value), Path.Combine(curCells("Percorsodaaggiornare").Value, curCells("Nome").Value))
            Catch ex As Exception
                MsgBox("Si è verificato un errore nel tentativo di aggiornare il documento di stampa ' " & curCells("Nome").Value & " '." & vbCr & "Verificare che il documento non sia utilizzato e riprovare.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End Try
            MsgBox("Il documento di stampa ' " & curCells("Nome").Value & " ' è stato aggiornato in modo corretto.", MsgBoxStyle.Information, Me.Text)
            RiempiGrid3()
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Prepares the whole window; the settings are read first because InitSalvataggi compares
    ''' against PeriodoSalvataggi. For each grid the order is saved layout, then overrides, then
    ''' columns, then data.
    ''' </summary>
    Public Sub InitLoad()
        Dim DBTabella As Tabella
        Try
            ' Only the first record in Primarykey order is read; Convertnulls is given 0 as the
            ' fallback for both settings.
            DBTabella = DBMain.OpenTable("Anadit", "")
            DBTabella.Index = "Primarykey"
            DBTabella.MoveFirst()
            AvvisoScadenze = Convertnulls(DBTabella.Campi("AvvisoScadenze"), 0)
            PeriodoSalvataggi = Convertnulls(DBTabella.Campi("PeriodoSalvataggi"), 0)
            DBTabella.Close()
            DBTabella = Nothing
            ' Timer1 starts polling for an online version; Timer2's blinking stays off until
            ' Timer1 finds one.
            Timer1.Enabled = True
            Timer2.Enabled = False
            UltraExpandableGroupBox1.Expanded = False
            UltraExpandableGroupBox2.Expanded = False
            UltraExpandableGroupBox3.Expanded = False
            UltraExpandableGroupBox4.Expanded = False
            ' The update notice stays hidden until Timer1 reveals it.
            lblVersioneLiveUpdate.Visible = False
            lblNumeroVersioneLiveUpdate.Visible = False
            lnkLiveUpdate.Visible = False
            ' Both grids start from the same Default.xml layout in DirLayout, then are made
            ' read-only, with the group-by box hidden and filter icons in the headers.
            UltraGrid2.DisplayLayout.LoadFromXml(Path.Combine(DirLayout, "Default.xml"))
            UltraGrid2.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            UltraGrid2.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid2.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons
            GestioneColonne2(UltraGrid2)
            RiempiGrid2()
            UltraGrid3.DisplayLayout.LoadFromXml(Path.Combine(DirLayout, "Default.xml"))
            UltraGrid3.DisplayLayout.Bands(0).Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.False
            UltraGrid3.DisplayLayout.GroupByBox.Hidden = True
            UltraGrid3.DisplayLayout.Bands(0).Override.FilterUIType = Infragistics.Win.UltraWinGrid.FilterUIType.HeaderIcons
            GestioneColonne3(UltraGrid3)
            RiempiGrid3()
            InitSalvataggi()
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
    ''' <summary>
    ''' Decides whether to flag an overdue backup from the newest Salvataggi date. Whole days
    ''' between that date and today are compared with PeriodoSalvataggi; e.g. a backup on the 1st,
    ''' today the 8th and a period of 7 gives 7, which is not below 7, so the date is shown, the
    ''' link appears, Timer3 blinks and the group box opens. With no backups at all, the link and
    ''' blinking start but the date labels stay hidden.
    ''' </summary>
    Private Sub InitSalvataggi()
        Dim DBRecordset As Recordset
        Dim SQL As String
        Try
            lblSalvataggi.Visible = False
            lblSalvataggiData.Visible = False
            lnkSalvataggi.Visible = False
            Timer3.Enabled = False
            PictureBoxSalvataggi.Visible = True
            ' The inner join keeps only backups whose Utente matches a user row; descending order
            ' puts the latest first, so only the first record is read.
            SQL = "SELECT Salvataggi.Data FROM Salvataggi INNER JOIN Utenti ON Salvataggi.Utente = Utenti.ID"
            SQL = SQL & " ORDER BY Salvataggi.Data DESC"
            DBRecordset = DBMain.OpenRecordset(SQL, "")
            If Not DBRecordset.Eof Then
                ' Formatting to dd/MM/yyyy and converting back drops the time of day, so the count
                ' is in calendar days.
                If Not (DateDiff(DateInterval.Day, CDate(Format(DBRecordset.Campi("Data"), "dd/MM/yyyy")), CDate(Format(Now, "dd/MM/yyyy"))) < PeriodoSalvataggi) Then
                    lblSalvataggi.Visible = True
                    lblSalvataggiData.Visible = True
                    lblSalvataggiData.Text = Format(DBRecordset.Campi("Data"), "dd/MM/yyyy")
                    lnkSalvataggi.Visible = True
                    Timer3.Enabled = True
                    UltraExpandableGroupBox3.Expanded = True
                End If
            Else
                lblSalvataggi.Visible = False
                lblSalvataggiData.Visible = False
                lblSalvataggiData.Text = ""
                lnkSalvataggi.Visible = True
                Timer3.Enabled = True
                UltraExpandableGroupBox3.Expanded = True
            End If
            DBRecordset.Close()
            DBRecordset = Nothing
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
    ''' <summary>
    ''' Releases the grid data references before closing the window.
    ''' </summary>
    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            DT1 = Nothing
            DV1 = Nothing
            DT2 = Nothing
            DV2 = Nothing
            Me.Close()
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Refills both grids and repeats the backup check without reloading layouts or adding columns
    ''' again, which InitLoad has already done.
    ''' </summary>
    Private Sub TSBAggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click
        Try
            RiempiGrid2()
            RiempiGrid3()
            InitSalvataggi()
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
    ''' <summary>
    ''' Polls the main form's VersioneLiveUpdateOnLine label; once it has text, the version is
    ''' copied here, the main form's status-bar indicator is cleared and its blinking timer stopped,
    ''' and this form's own blinking takes over.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If PrimaVolta Then Exit Sub
            If frmMain.VersioneLiveUpdateOnLine.Text.Length > 0 Then
                PrimaVolta = True
                frmMain.Timer2.Enabled = False
                frmMain.UltraStatusBar1.Panels("LiveUpdate").ToolTipText = ""
                frmMain.UltraStatusBar1.Panels("LiveUpdate").Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
                lblNumeroVersioneLiveUpdate.Text = frmMain.VersioneLiveUpdateOnLine.Text
                lblVersioneLiveUpdate.Visible = True
                lblNumeroVersioneLiveUpdate.Visible = True
                lnkLiveUpdate.Visible = True
                Timer1.Enabled = False
                Timer2.Enabled = True
                UltraExpandableGroupBox3.Expanded = True
            End If
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
    ''' <summary>
    ''' Each tick flips the update icon's visibility to make it blink; errors are ignored.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            If PictureBoxLiveUpdate.Visible Then
                PictureBoxLiveUpdate.Visible = False
            Else
                PictureBoxLiveUpdate.Visible = True
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Same blinking for the backup icon, started by InitSalvataggi.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Try
            If PictureBoxSalvataggi.Visible Then
                PictureBoxSalvataggi.Visible = False
            Else
                PictureBoxSalvataggi.Visible = True
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Opens the help file in the startup folder at a fixed topic id, restoring the previous cursor
    ''' on both success and failure.
    ''' </summary>
    Private Sub lnkLiveUpdate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLiveUpdate.LinkClicked
        Dim Cursor As Cursor = System.Windows.Forms.Cursor.Current
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Help.ShowHelp(Me, Application.StartupPath & "\Antiriciclaggio.chm", HelpNavigator.TopicId, "2090")
            System.Windows.Forms.Cursor.Current = Cursor
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursor
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Closes this window first, then shows the Salvataggio dialog modally with frmMain passed as
    ''' main.
    ''' </summary>
    Private Sub lnkSalvataggi_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSalvataggi.LinkClicked
        Dim Cursor As Cursor = System.Windows.Forms.Cursor.Current
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Close()
            With New Salvataggio
                .main = frmMain
                .ShowDialog()
            End With
            System.Windows.Forms.Cursor.Current = Cursor
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursor
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' F1 help uses the help file in DirHelp, opened by topic id, whereas the update link opens the
    ''' copy in the startup folder.
    ''' </summary>
    Private Sub Avvisi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.HelpProvider1.HelpNamespace = Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, 2080)
            HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Catch ex As Exception
            With New Errore
                .ex = ex
                .ShowDialog()
            End With
        End Try
    End Sub
End Class
