' Manages the attachments (images, PDFs and signed .p7m files) of one record, chosen by
' TipoGestione and IdNominativo, in a grid-based editor. RiempiGrid loads the DocumentiAllegati
' rows into the in-memory table DT and copies each master file from DirMasterAllegati into the
' temp folder, so all viewing and editing works on temp copies and DT rows. Double-clicking a row
' loads it into the edit panel, save adds or replaces a row by file name, and delete removes it
' and queues it in DTEliminateDaDisco. Nothing reaches the database or master folder until
' Registra runs, which first applies the queued deletions and then inserts or updates every DT row
' and copies its temp file back. TipoGestione and IdNominativo must be set before the control
' loads, and ScaleMe must run before any image is shown.
Imports CometaClass

Imports System.IO
Imports Immagini
Public Class Allegati
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Working copy of the attachments shown in the grid: Descrizione, Tipo as display text
    ''' ("Immagine", "Acrobat Pdf", "Documento Firmato"), Nome as the file name in the temp folder,
    ''' and Progressivo, which is 0 for rows not yet stored.
    ''' </summary>
    Dim DT As New DataSet
    ''' <summary>
    ''' Queue of removed rows that already existed in the database: file name, whether the file must
    ''' also be deleted from disk, and the stored progressivo used as the key when Registra deletes
    ''' the record.
    ''' </summary>
    Dim DTEliminateDaDisco As New DataSet
    ''' <summary>
    ''' View over DT that the grid is bound to; it is rebuilt on each RiempiGrid call.
    ''' </summary>
    Dim DV As New DataView
    Dim TestataMessaggio As String
    Public IdNominativo As Integer
    Public TipoGestione As String
    Public Annullato As Boolean 'Introdotto per duplicare una una immagine e quindi non lo faccio vedere nella datagrial altrimenti ci sarebbero due immagini con stesso nome
#Region "Inizializzazioni"
    ''' <summary>
    ''' Adds four unbound columns whose keys match the DT column names, so the grid shows the bound
    ''' data in this order and width; Progressivo is hidden because it is only needed as the
    ''' database key. Load calls it before RiempiGrid binds the data.
    ''' </summary>
    Private Sub GestioneColonne(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            Dim Col As Infragistics.Win.UltraWinGrid.UltraGridColumn

            Col = Grid.DisplayLayout.Bands(0).Columns.Add
            Col.Header.Caption = ("Descrizione")
            Col.Key = "Descrizione"
            Col.Width = 350
            Col.AllowRowFiltering() = Infragistics.Win.DefaultableBoolean.True

            Col = Grid.DisplayLayout.Bands(0).Columns.Add
            Col.Header.Caption = "Tipo"
            Col.Key = "Tipo"
            Col.Width = 150
            Col.AllowRowFiltering() = Infragistics.Win.DefaultableBoolean.True


            Col = Grid.DisplayLayout.Bands(0).Columns.Add
            Col.Header.Caption = "Nome"
            Col.Key = "Nome"
            Col.Width = 200
            Col.AllowRowFiltering() = Infragistics.Win.DefaultableBoolean.True

            Col = Grid.DisplayLayout.Bands(0).Columns.Add
            Col.Header.Caption = ""
            Col.Key = "Progressivo"
            Col.Width = 0
            Col.Hidden() = True

        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds both tables from scratch on every call, so any pending edits or queued deletions
    ''' not yet saved with Registra are discarded.
    ''' </summary>
    Public Sub RiempiGrid()
        Try
            Dim TipoImmagine As String
            Dim nome As String
            Dim Riga As DataRow
            DTEliminateDaDisco.Tables.Clear()
            DTEliminateDaDisco.Tables.Add("Comodo")
            DTEliminateDaDisco.Tables(0).Columns.Add("Nome", System.Type.GetType("System.Object"))
            DTEliminateDaDisco.Tables(0).Columns.Add("Elimina", System.Type.GetType("System.Boolean"))
            DTEliminateDaDisco.Tables(0).Columns.Add("id", System.Type.GetType("System.Int64"))

            DT.Tables.Clear()
            DT.Tables.Add("Comodo")
            DT.Tables(0).Columns.Add("Descrizione", System.Type.GetType("System.Object"))
            DT.Tables(0).Columns.Add("Tipo", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Nome", System.Type.GetType("System.String"))
            DT.Tables(0).Columns.Add("Progressivo", System.Type.GetType("System.Int32"))

            Dim DM As New DataViewManager(DT)
            DV = DM.CreateDataView(DT.Tables(0))

            UltraGrid1.DataSource = DV

            ' Single quotes in TipoGestione are doubled so the value stays inside the SQL string
            ' literal.
            Dim sSQL As String = "SELECT * FROM documentiallegati where tipogestione = '" & Replace(TipoGestione, "'", "''") & "' and id = " & IdNominativo
            Dim OldrsDb As CometaClass.Recordset = DBMain.OpenRecordset(sSQL) 'CONNESSIONE CON  RECORDSET IN SOLA LETTURA
            If Not OldrsDb.Eof Then
                OldrsDb.MoveFirst()
                Do While Not OldrsDb.Eof
                    Dim a(3) As Object : Dim Nn As String
                    a(0) = Convertnulls(OldrsDb("Descrizione"), "")
                    ' A null tipo becomes "IMG", which, like any code other than IM, PDF or DF,
                    ' matches no case here and leaves the Tipo cell empty.
                    Select Case UCase(Convertnulls(OldrsDb("tipo"), "IMG"))
                        Case "IM"
                            a(1) = "Immagine"
                            Nn = ".Jpg"
                        Case "PDF"
                            a(1) = "Acrobat Pdf"
                            Nn = ".Pdf"
                        Case "DF"
                            a(1) = "Documento Firmato"
                            Nn = ".P7m"
                    End Select
                    If Annullato Then
                        ' When duplicating, each file gets a fresh "NUOVA ..." name: "NUOVA " plus
                        ' date and time digits, the row position and the extension. Registra then
                        ' stores it as a new file instead of overwriting the source.
                        nome = "NUOVA " & Format(Now(), "ddMMyy") & Format(Now(), "hhmmss") & "_" & DT.Tables(0).Rows.Count & Nn
                    Else
                        ' Normal load keeps the stored file name, so the temp copy has the same
                        ' name as the master file and Registra writes it back in place.
                        nome = Convertnulls(OldrsDb("nome"), "")
                    End If
                    a(2) = nome
                    a(3) = Convertnulls(OldrsDb("Progressivo"), "")
                    ' The row is added before the file copy, so it stays in the grid even when the
                    ' master file turns out to be missing.
                    DT.Tables(0).Rows.Add(a)

                    Try
                        ' Removes any stale temp copy with this name first; a missing file raises
                        ' an error that is ignored.
                        Kill(System.IO.Path.GetTempPath & nome)
                    Catch
                    End Try
                    Try
                        Dim Pathdocumentiallegati As String = DirMasterAllegati & "\"

                        ' The source is always the stored name in the master folder, while the
                        ' target is nome, so when duplicating the original file is copied under
                        ' its new NUOVA name.
                        FileCopy(Pathdocumentiallegati & Convertnulls(OldrsDb("nome"), ""), System.IO.Path.GetTempPath & nome)
                    Catch Err As Exception
                        ' A missing master file only shows a message; the loop goes on with the
                        ' next record.
                        MsgBox("Documento allegato " & a(2) & " non presente su disco ", MsgBoxStyle.Critical, TestataMessaggio)
                    End Try
                    OldrsDb.MoveNext()
                Loop
            End If
            OldrsDb.Close()
            OldrsDb = Nothing
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Runs only at run time, because the designer has no DirLayout, database or temp files to work
    ''' with.
    ''' </summary>
    Private Sub Allegati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Grid Order
        If Me.DesignMode = False Then
            ' Applies the saved grid layout before the columns are added and the data bound.
            UltraGrid1.DisplayLayout.LoadFromXml(IO.Path.Combine(DirLayout, "Default.xml"))
            TestataMessaggio = "Gestione Allegati"
            pckTipoFoto.Value = "IM"
            btnEliminaImg.Visible = False
            chkEliminadadisco.Visible = False
            ' The columns must exist before RiempiGrid sets the DataSource, which is why the order
            ' is fixed here.
            GestioneColonne(UltraGrid1)
            RiempiGrid()

        End If
    End Sub


#End Region
    ''' <summary>
    ''' Original bounds of PictureBox1, taken by ScaleMe, used as the frame that every displayed
    ''' image is fitted into and that Precedente restores.
    ''' </summary>
    Dim ImmagineLeft, ImmagineTop, ImmagineWidth, ImmagineHeight As Integer
    ''' <summary>
    ''' Must be called by the host once the control has its final size; until then the frame is all
    ''' zero and the aspect fit produces zero-sized pictures.
    ''' </summary>
    Public Sub ScaleMe()
        ImmagineLeft = PictureBox1.Left
        ImmagineTop = PictureBox1.Top
        ImmagineWidth = PictureBox1.Width
        ImmagineHeight = PictureBox1.Height
    End Sub

    ''' <summary>
    ''' In edit mode opens the image editor on the temp file; in view mode (set by Visualizzazione)
    ''' opens the viewer on the same file instead.
    ''' </summary>
    Private Sub btnGestImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGestImg.Click
        Try
            ' A wait cursor means another handler is still running, so a repeated click is
            ' ignored.
            If Cursor.Current Is Cursors.WaitCursor Then Exit Sub
            If _Visualizzazione = False Then
                Dim Img As New Immagini.Immagini
                Dim Cu As System.Windows.Forms.Cursor
                Cu = System.Windows.Forms.Cursor.Current
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                If NomeFoto.TextLength = 0 Then
                    ' A new attachment gets a temp name of "NUOVA " plus ddMMyy and hhmmss digits;
                    ' the NUOVA prefix is what later makes Registra give it a permanent name.
                    NomeFoto.Text = "NUOVA " & Format(Now(), "ddMMyy") & Format(Now(), "hhmmss") & ".JPG"
                End If
                Img.ApriImmagine(System.IO.Path.GetTempPath & NomeFoto.Text)
                Img.ShowDialog()
                ' The editor leaves Immagine empty when the user cancels, and the current picture
                ' is then kept.
                If Not IsNothing(Img.Immagine) Then
                    PictureBox1.RALNEZOImage = Img.Immagine
                    ' Aspect fit: the smaller of the two ratios decides which side fills the
                    ' frame. Frame 400x300 and image 800x400 give rapporto 0.75 and rapporto1 0.5,
                    ' so the width fills 400, height becomes 400*400/800 = 200 and the top moves
                    ' down (300-200)/2 = 50.
                    Dim rapporto As Double = ImmagineHeight / PictureBox1.RALNEZOImage.Height
                    Dim rapporto1 As Double = ImmagineWidth / PictureBox1.RALNEZOImage.Width
                    If rapporto1 < rapporto Then
                        PictureBox1.Height = PictureBox1.RALNEZOImage.Height * ImmagineWidth / PictureBox1.RALNEZOImage.Width
                        PictureBox1.Width = ImmagineWidth
                        PictureBox1.Left = ImmagineLeft
                        PictureBox1.Top = ImmagineTop + (ImmagineHeight - PictureBox1.Height) / 2
                    Else
                        PictureBox1.Width = PictureBox1.RALNEZOImage.Width * ImmagineHeight / PictureBox1.RALNEZOImage.Height
                        PictureBox1.Height = ImmagineHeight
                        PictureBox1.Top = ImmagineTop
                        PictureBox1.Left = ImmagineLeft + (ImmagineWidth - PictureBox1.Width) / 2
                    End If

                End If
                txtDescriFoto.Focus()
                ' Restores the cursor saved above, which also re-enables the wait-cursor guard of
                ' the other handlers.
                System.Windows.Forms.Cursor.Current = Cu
            Else
                Dim Img As New Immagini.VisImmagini
                Dim a(1) As String
                a(0) = System.IO.Path.GetTempPath & NomeFoto.Text
                Img.ElencoFoto = a
                Img.ShowDialog()
            End If
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Shows the controls that fit the chosen type; for PDF and DF it also sets the file dialog
    ''' filter so only that extension can be picked.
    ''' </summary>
    Private Sub pckTipoFoto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pckTipoFoto.ValueChanged
        Select Case pckTipoFoto.Value
            Case "IM"
                PictureBox1.Visible = True
                ' In view mode the image button stays hidden here; it is shown on double-click as
                ' a viewer.
                If _Visualizzazione = False Then btnGestImg.Visible = True
                BtnAcrobat.Visible = False
                imgacrobat.Visible = False
                imgp7m.Visible = False
                BtnVisualizzaPdf.Visible = False
            Case "PDF"
                PictureBox1.Visible = False
                btnGestImg.Visible = False
                BtnAcrobat.Visible = True
                BtnAcrobat.ImageIndex = 1
                BtnAcrobat.Text = "Seleziona PDF"
                OpenFileDialog1.Filter = "Pdf(*.pdf)|*.pdf"
            Case "DF"
                PictureBox1.Visible = False
                btnGestImg.Visible = False
                BtnAcrobat.Visible = True
                BtnAcrobat.ImageIndex = 0
                BtnAcrobat.Text = "Seleziona Docum."
                OpenFileDialog1.Filter = "Documenti Firmati(*.p7m)|*.p7m"
        End Select
    End Sub

    ''' <summary>
    ''' Copies the picked PDF or P7M file into the temp folder under NomeFoto, where save, view and
    ''' Registra all expect it.
    ''' </summary>
    Private Sub BtnAcrobat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAcrobat.Click
        Try
            Dim Estensione As String
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The marker icon made visible here is what BtnSalvaImg_Click checks to know that
                ' a file was chosen.
                BtnVisualizzaPdf.Visible = True
                If pckTipoFoto.Value = "PDF" Then
                    imgacrobat.Visible = True
                    Estensione = ".pdf"
                Else
                    imgp7m.Visible = True
                    Estensione = ".p7m"
                End If
                ' Keeps an existing name when replacing the file of a row loaded from the grid, so
                ' the save replaces that row instead of adding another.
                If NomeFoto.TextLength = 0 Then
                    NomeFoto.Text = "NUOVA " & Format(Now(), "ddMMyy") & Format(Now(), "hhmmss") & Estensione
                End If
                FileCopy(OpenFileDialog1.FileName, System.IO.Path.GetTempPath & NomeFoto.Text)
                lblNomeFoto.Text = NomeFoto.Text
            End If
        Catch Err As Exception
            ' If the copy fails the markers are hidden again, so the save is refused until a file
            ' is picked successfully.
            imgacrobat.Visible = False
            imgp7m.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Opens the temp copy named in lblNomeFoto: a PDF through the shell file association, a P7M
    ''' through the program configured in PGMFirmaDigitale.
    ''' </summary>
    Private Sub BtnVisualizzaPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVisualizzaPdf.Click
        Try
            If pckTipoFoto.Value = "PDF" Then
                Dim a(1) As String
                a(0) = System.IO.Path.GetTempPath & lblNomeFoto.Text
                Process.Start(System.IO.Path.GetTempPath & lblNomeFoto.Text)
            Else
                Try
                    ' Both the program path and the file path are wrapped in quotes so paths with
                    ' spaces are passed as single arguments.
                    Shell("""" & PGMFirmaDigitale & """ """ & System.IO.Path.GetTempPath & lblNomeFoto.Text & """")
                Catch Err As Exception
                    MsgBox("Errore nell'esecuzione del programma di Firma Digitale. Verificare di avere impostato correttamente il percorso del programma nella videata Personalizzazioni dell'Anagrafica Ditta.", MsgBoxStyle.Critical, TestataMessaggio)
                End Try
            End If
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Validates the edit panel, then writes it into DT as a new row or as a replacement of the row
    ''' with the same file name, and clears the panel.
    ''' </summary>
    Private Sub BtnSalvaImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalvaImg.Click
        Try
            If Cursor.Current Is Cursors.WaitCursor Then Exit Sub
            Dim Cu As System.Windows.Forms.Cursor
            ' Checks run in order: description, then a loaded image for IM, then a chosen file
            ' (shown by its marker icon) for PDF and DF.
            If txtDescriFoto.Text = "" Then
                MsgBox("Campo descrizione obbligatorio.", MsgBoxStyle.Critical, TestataMessaggio)
                txtDescriFoto.Focus()
                Exit Sub
            End If
            If IsNothing(PictureBox1.RALNEZOImage) = True And pckTipoFoto.Value = "IM" Then
                MsgBox("Inserire un'immagine.", MsgBoxStyle.Critical, TestataMessaggio)
                txtDescriFoto.Focus()
                Exit Sub
            End If
            If imgacrobat.Visible = False And pckTipoFoto.Value = "PDF" Then
                MsgBox("Inserire un file PDF.", MsgBoxStyle.Critical, TestataMessaggio)
                txtDescriFoto.Focus()
                Exit Sub
            End If
            If imgp7m.Visible = False And pckTipoFoto.Value = "DF" Then
                MsgBox("Inserire un file P7M.", MsgBoxStyle.Critical, TestataMessaggio)
                txtDescriFoto.Focus()
                Exit Sub
            End If
            Cu = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim Trovato As Boolean = False
            Dim Ric As DataRow
            ' Rows are matched by file name in column 2, which is unique because new names carry a
            ' timestamp.
            For Each Ric In DT.Tables(0).Rows
                If Ric(2) = NomeFoto.Text Then Trovato = True : Exit For
            Next
            Dim a(3) As Object
            a(0) = txtDescriFoto.Text
            ' The display text of the picker is stored, and it must be one of "Immagine", "Acrobat
            ' Pdf" or "Documento Firmato", since Registra maps only these back to IM, PDF and DF.
            a(1) = pckTipoFoto.Text
            a(2) = NomeFoto.Text
            ' Val turns an empty progressivo into 0, which marks the row as new for Registra and
            ' for the delete queue.
            a(3) = Val(ProgressivoFoto.Text)
            ' The old row is removed and the new one appended, so an edited row moves to the end
            ' of the grid.
            If Trovato Then DT.Tables(0).Rows.Remove(Ric)
            DT.Tables(0).Rows.Add(a)
            UltraGrid1.Refresh()

            Precedente()

            System.Windows.Forms.Cursor.Current = Cu
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Resets the edit panel to a blank new attachment and puts PictureBox1 back to the frame taken
    ''' by ScaleMe.
    ''' </summary>
    Private Sub Precedente()
        Try
            NomeFoto.Text = ""
            lblNomeFoto.Text = ""
            ProgressivoFoto.Text = ""
            txtDescriFoto.Text = ""
            ' Selecting the first type also raises ValueChanged, which resets the type-specific
            ' buttons.
            pckTipoFoto.SelectedIndex = 0
            PictureBox1.RALNEZOImage = Nothing
            PictureBox1.Height = ImmagineHeight
            PictureBox1.Width = ImmagineWidth
            Dim Pto As System.Drawing.Point
            Pto = New System.Drawing.Point(ImmagineLeft, ImmagineTop)
            PictureBox1.Location = Pto
            chkEliminadadisco.Checked = False
            chkEliminadadisco.Visible = False
            btnEliminaImg.Visible = False
            btnPrecedente.Visible = False
            If _Visualizzazione = False Then txtDescriFoto.Focus()
            ' In view mode there is nothing to show until a row is double-clicked, so the viewer
            ' button is hidden.
            If _Visualizzazione = True Then btnGestImg.Visible = False
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub


    ''' <summary>
    ''' Loads the clicked row into the edit panel and shows its temp file according to its type.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow
        Try
            If e.Row.Cells Is Nothing Then Exit Sub
            ' Rows with a null description, such as an empty new row, are ignored.
            If e.Row.Cells(0).Value Is System.DBNull.Value Then Exit Sub
            Dim Cell As Infragistics.Win.UltraWinGrid.CellsCollection = e.Row.Cells
            Dim cd As New RALNEZO.Drawing.Imaging.Codecs.Codecs
            Dim bm As New RALNEZO.Drawing.Bitmap
            txtDescriFoto.Text = Cell(0).Value
            ' Maps the grid display text back to the picker code, the reverse of the mapping in
            ' RiempiGrid.
            Select Case Cell(1).Value
                Case "Immagine"
                    pckTipoFoto.Value = "IM"
                Case "Acrobat Pdf"
                    pckTipoFoto.Value = "PDF"
                Case "Documento Firmato"
                    pckTipoFoto.Value = "DF"
            End Select
            ' The temp copy made by RiempiGrid or by a previous save must exist; if not, the panel
            ' is left partly filled and the handler stops.
            If Not File.Exists(System.IO.Path.GetTempPath & Cell(2).Value) Then MsgBox("Documento allegato " & Cell(2).Value & " non presente su disco ", MsgBoxStyle.Critical, TestataMessaggio) : Exit Sub
            Select Case pckTipoFoto.Value
                Case "IM"
                    ' The image is read from the temp file with the RALNEZO codec into bm, then
                    ' fitted with the same ratio rule used in btnGestImg_Click.
                    cd.Load(bm, System.IO.Path.GetTempPath & Cell(2).Value, RALNEZO.Drawing.Imaging.PixelFormat.[Default], 0, 1)
                    PictureBox1.RALNEZOImage = bm

                    Dim rapporto As Double = ImmagineHeight / PictureBox1.RALNEZOImage.Height
                    Dim rapporto1 As Double = ImmagineWidth / PictureBox1.RALNEZOImage.Width
                    If rapporto1 < rapporto Then
                        PictureBox1.Height = PictureBox1.RALNEZOImage.Height * ImmagineWidth / PictureBox1.RALNEZOImage.Width
                        PictureBox1.Width = ImmagineWidth
                        PictureBox1.Left = ImmagineLeft
                        PictureBox1.Top = ImmagineTop + (ImmagineHeight - PictureBox1.Height) / 2
                    Else
                        PictureBox1.Width = PictureBox1.RALNEZOImage.Width * ImmagineHeight / PictureBox1.RALNEZOImage.Height
                        PictureBox1.Height = ImmagineHeight
                        PictureBox1.Top = ImmagineTop
                        PictureBox1.Left = ImmagineLeft + (ImmagineWidth - PictureBox1.Width) / 2
                    End If
                    ' The option to delete from disk is offered only for rows already stored
                    ' (progressivo not 0), since only those are queued for Registra.
                    If _Visualizzazione = False Then chkEliminadadisco.Visible = Not (Val(Cell(3).Value) = 0)
                    PictureBox1.Visible = True
                    btnGestImg.Visible = True
                    BtnAcrobat.Visible = False
                    imgacrobat.Visible = False
                    imgp7m.Visible = False
                    BtnVisualizzaPdf.Visible = False
                Case "PDF"
                    PictureBox1.Visible = False
                    btnGestImg.Visible = False
                    If _Visualizzazione = False Then BtnAcrobat.Visible = True Else BtnAcrobat.Visible = False
                    imgacrobat.Visible = True
                    imgp7m.Visible = False
                    BtnVisualizzaPdf.Visible = True
                    If _Visualizzazione = False Then chkEliminadadisco.Visible = Not (Val(Cell(3).Value) = 0)
                    BtnAcrobat.ImageIndex = 1
                    BtnAcrobat.Text = "Seleziona PDF"
                    OpenFileDialog1.Filter = "Pdf(*.pdf)|*.pdf"
                Case "DF"
                    PictureBox1.Visible = False
                    btnGestImg.Visible = False
                    If _Visualizzazione = False Then BtnAcrobat.Visible = True Else BtnAcrobat.Visible = False
                    imgacrobat.Visible = False
                    imgp7m.Visible = True
                    BtnVisualizzaPdf.Visible = True
                    If _Visualizzazione = False Then chkEliminadadisco.Visible = Not (Val(Cell(3).Value) = 0)
                    BtnAcrobat.ImageIndex = 0
                    BtnAcrobat.Text = "Seleziona Docum."
                    OpenFileDialog1.Filter = "Documenti Firmati(*.p7m)|*.p7m"
            End Select
            NomeFoto.Text = Cell(2).Value
            lblNomeFoto.Text = Cell(2).Value
            ' Carrying the progressivo into the panel lets save and delete keep the link to the
            ' stored record.
            ProgressivoFoto.Text = Cell(3).Value
            chkEliminadadisco.Checked = False
            If _Visualizzazione = False Then btnEliminaImg.Visible = True
            btnPrecedente.Visible = True
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try

    End Sub

    Private Sub btnPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrecedente.Click
        Try
            If Cursor.Current Is Cursors.WaitCursor Then Exit Sub
            Dim Cu As System.Windows.Forms.Cursor
            Cu = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Precedente()

            System.Windows.Forms.Cursor.Current = Cu
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation removes the current row from DT, queues it for Registra if it is already
    ''' stored, and deletes its temp copy.
    ''' </summary>
    Private Sub btnEliminaImg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEliminaImg.Click
        Try
            If Cursor.Current Is Cursors.WaitCursor Then Exit Sub
            Dim Cu As System.Windows.Forms.Cursor
            Cu = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Dim Risp As Integer
            Dim Msg As String

            Msg = "Si vuole realmente disallegare il documento selelezionato"
            If chkEliminadadisco.Checked Then Msg = Msg & " eliminandolo dal disco"
            Msg = Msg & " ?"

            ' The default button is No, and 7 is the value MsgBox returns for No, so any other
            ' answer goes ahead.
            Risp = MsgBox(Msg, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, TestataMessaggio)
            If Risp <> 7 Then
                Dim Trovato As Boolean = False
                Dim Ric As DataRow
                ' The loop exits right after removing the row, because changing the Rows
                ' collection ends a For Each enumeration.
                For Each Ric In DT.Tables(0).Rows
                    If Ric(2) = NomeFoto.Text Then
                        DT.Tables(0).Rows.Remove(Ric)
                        ' New rows have progressivo "0" and exist only in the temp folder, so they
                        ' need no database deletion. A stored row with progressivo 5 is queued as
                        ' (name, checkbox value, "5").
                        If Not ProgressivoFoto.Text = "0" Then
                            Dim a(2) As Object
                            a(0) = NomeFoto.Text
                            a(1) = chkEliminadadisco.Checked
                            a(2) = ProgressivoFoto.Text
                            DTEliminateDaDisco.Tables(0).Rows.Add(a)
                        End If
                        UltraGrid1.Refresh()
                        Try
                            Kill(System.IO.Path.GetTempPath & "\" & NomeFoto.Text)
                        Catch
                        End Try
                        Exit For
                    End If
                Next
                Precedente()
            End If

            System.Windows.Forms.Cursor.Current = Cu
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' Writes the attachment list to DocumentiAllegati for the given type and id. Queued deletions
    ''' are applied first, then every DT row is inserted or updated and its temp file copied into
    ''' DirMasterAllegati.
    ''' </summary>
    Public Sub Registra(ByVal id As Integer, ByVal Tipo As String)
        Try
            Dim Tb As CometaClass.Tabella

            Tb = DBMain.OpenTable("DocumentiAllegati")
            ' Seek uses the primarykey index with the key (TipoGestione, id, progressivo).
            Tb.Index = "primarykey"

            Dim ProgActual As Integer = 0
            Dim Riga As DataRow
            Dim ProgressivoDaRitornare As Integer
            Dim NomeFile As String

            'Cancello File e Recordset eliminati
            For Each Riga In DTEliminateDaDisco.Tables(0).Rows
                Tb.Seek("=", Tipo, id, Riga(2))
                ' After a deletion the table is closed and reopened with its index before the next
                ' Seek.
                If Not Tb.NoMatch Then Tb.Delete() : Tb.Close() : Tb = DBMain.OpenTable("DocumentiAllegati") : Tb.Index = "primarykey"
                ' Only rows whose checkbox was ticked lose their files; otherwise just the
                ' database record goes and the master file stays.
                If Riga(1) = True Then
                    ' A failure of this deletion, such as a master file already missing, is
                    ' ignored so the remaining rows are still saved.
                    Try
                        Kill(DirMasterAllegati & "\" & Riga(0))
                    Catch

                    End Try
                    Try
                        Kill(System.IO.Path.GetTempPath & Riga(0))
                    Catch

                    End Try
                End If
            Next
            ' The highest progressivo is read once for this id across all types, and new rows are
            ' numbered after it: with a maximum of 4, two new rows get 5 and 6.
            Dim ActualDB As CometaClass.Recordset = DBMain.OpenRecordset("select max(progressivo) from DocumentiAllegati where id = " & id)
            ProgActual = Convertnulls(ActualDB(0), 0)

            ActualDB.Close()
            For Each Riga In DT.Tables(0).Rows
                ' New rows carry progressivo 0, so the Seek finds nothing and the row is inserted;
                ' stored rows are found and edited.
                Tb.Seek("=", Tipo, id, Riga(3))
                If Tb.NoMatch Then
                    Tb.AddNew()
                    Tb.Campi("TipoGestione") = Tipo
                    Tb.Campi("id") = id
                    ProgActual += 1
                    Tb.Campi("progressivo") = ProgActual
                    ProgressivoDaRitornare = ProgActual
                Else
                    Tb.Edit()
                    ProgressivoDaRitornare = Tb.Campi("progressivo")
                End If
                Tb.Campi("descrizione") = Riga(0)
                Select Case Riga(1)
                    Case "Immagine"
                        Tb.Campi("tipo") = "IM"
                    Case "Acrobat Pdf"
                        Tb.Campi("tipo") = "PDF"
                    Case "Documento Firmato"
                        Tb.Campi("tipo") = "DF"
                End Select
                ' Files with a temporary NUOVA name get a permanent name made of type, id and
                ' progressivo, for example type X, id 12 and progressivo 5 give "X_12_5.jpg".
                If Mid(Riga(2), 1, 5) = "NUOVA" Then
                    Select Case Riga(1)
                        Case "Immagine"
                            NomeFile = Tipo & "_" & id & "_" & ProgActual & ".jpg"
                        Case "Acrobat Pdf"
                            NomeFile = Tipo & "_" & id & "_" & ProgActual & ".pdf"
                        Case "Documento Firmato"
                            NomeFile = Tipo & "_" & id & "_" & ProgActual & ".p7m"
                    End Select
                Else
                    NomeFile = Riga(2)
                End If
                Tb.Campi("nome") = NomeFile
                Try
                    ' Any master file with the target name is removed before the copy; an error,
                    ' such as the file not existing, is ignored.
                    Kill(DirMasterAllegati & "\" & NomeFile)
                Catch

                End Try
                ' The temp copy is moved into the master folder and removed from the temp folder
                ' once copied.
                If File.Exists(System.IO.Path.GetTempPath & Riga(2)) Then
                    FileCopy(System.IO.Path.GetTempPath & Riga(2), DirMasterAllegati & "\" & NomeFile)
                    Try
                        Kill(System.IO.Path.GetTempPath & Riga(2))
                    Catch

                    End Try
                End If
                Tb.Update()
            Next
            Tb.Close()
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Checks that every grid row still has its temp file; the first missing one is reported and
    ''' False is returned, otherwise True, also after an error shown in the Errore dialog.
    ''' </summary>
    Public Function VerificaFile(ByVal id As Integer, ByVal Tipo As String)
        Try
            Dim Tb As CometaClass.Tabella
            Tb = DBMain.OpenTable("DocumentiAllegati")
            Tb.Index = "primarykey"

            Dim ProgActual As Integer = 0
            Dim Riga As DataRow
            Dim ProgressivoDaRitornare As Integer
            Dim NomeFile As String

            ' The maximum progressivo and the Seek results are computed but the result depends
            ' only on the temp files.
            Dim ActualDB As CometaClass.Recordset = DBMain.OpenRecordset("select max(progressivo) from DocumentiAllegati where id = " & id)
            ProgActual = Convertnulls(ActualDB(0), 0)
            ActualDB.Close()

            For Each Riga In DT.Tables(0).Rows
                Tb.Seek("=", Tipo, id, Riga(3))
                If Not File.Exists(System.IO.Path.GetTempPath & Riga(2)) Then MsgBox("Documento allegato " & Riga(2) & " non presente su disco ", MsgBoxStyle.Critical, TestataMessaggio) : Tb.Close() : Return False
            Next
            Tb.Close()

        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Read-only mode flag, set by Visualizzazione and checked by the handlers to hide editing
    ''' buttons and turn the image button into a viewer.
    ''' </summary>
    Dim _Visualizzazione As Boolean
    ''' <summary>
    ''' Switches the control to read-only: save is hidden, the image button is relabelled for
    ''' viewing and stays hidden until a row is double-clicked.
    ''' </summary>
    Public Sub Visualizzazione()
        Try
            InitControl(txtDescriFoto)
            InitControl(pckTipoFoto)
            btnSalvaImg.Visible = False
            btnGestImg.Visible = False
            btnGestImg.Text = "Visualizza Immagine"
            _Visualizzazione = True
        Catch Err As Exception
            Dim f As New Errore
            f.ex = Err
            f.ShowDialog()
        End Try
    End Sub

End Class
