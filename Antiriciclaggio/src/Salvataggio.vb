Imports System.IO
Imports Infragistics.Win
Imports CometaClass

''' <summary>
''' Dialog that zips the current register folder into a timestamped archive, records it in the
''' salvataggi table, and counts or deletes existing backups.
''' </summary>
Public Class Salvataggio


    Public main As Main


#Region "Routine del Form"
    ' Questa serie di routine serve a mantenere aperto il database anche fuori dal form Main per evitare
    ' che l'amministratore modifichi le tabelle degli utenti

    Dim ComodoPercorso As String = DBMain.Percorso
    Dim ComodoDatabase As String = DBMain.Nome

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf Salvataggio_Load
    End Sub

    ''' <summary>
    ''' Reopens the database with the name and path captured when the form was created, whatever
    ''' DBMain points to at closing time.
    ''' </summary>
    Private Sub Salvataggio_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Riapre il nuovo database
        DBMain.Close()
        DBMain = New Database
        DBMain.Open(ComodoDatabase, ComodoPercorso, False)

    End Sub

#End Region


    ''' <summary>
    ''' Runs the two checks of the Verifiche box (every window of Main closed, no other user on the
    ''' register); only when both pass can the backup start. Then the backups are counted and the
    ''' date to delete up to is left empty, to be chosen.
    ''' </summary>
    Private Sub Salvataggio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim Verificato As Boolean = True

            If Not main Is Nothing AndAlso main.MdiChildren.Length > 0 Then
                Verificato = False
                lblNo1.Visible = True
                ico1.Image = ImageList1.Images(0)
            Else
                ico1.Image = ImageList1.Images(1)
            End If

            If AltriUtentiCollegati() Then
                Verificato = False
                LblNo2.Visible = True
                ico2.Image = ImageList1.Images(0)
            Else
                ico2.Image = ImageList1.Images(1)
            End If

            TSBRegistra.Enabled = Verificato

            CalcolaSalvataggi()
            DataEliminazioneSalvataggi.Value = Nothing
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
            Errore.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' True when the register cannot be opened for this program alone, because another user has it
    ''' open. DBMain is closed for the test and reopened afterwards.
    ''' </summary>
    Private Function AltriUtentiCollegati() As Boolean
        DBMain.Close()
        Try
            Dim Prova As New Database
            Prova.Open(ComodoDatabase, ComodoPercorso, True)
            Prova.Close()
            Return False
        Catch ex As Exception
            Return True
        Finally
            DBMain = New Database
            DBMain.Open(ComodoDatabase, ComodoPercorso, False)
        End Try
    End Function

    Private Sub CalcolaSalvataggi()

        Dim DirDaAnalizzare As String
        Dim ElencoFile As String() = Nothing
        Dim Occupazione As FileInfo
        Dim Comodo As String

        ' Takes the 10 characters starting at "Registro", so a path ending in "\Registro01" gives
        ' "Registro01". If "Registro" is absent, InStrRev returns 0 and Mid throws.
        Comodo = Mid(ComodoPercorso, InStrRev(ComodoPercorso, "Registro"), 10)

        DirDaAnalizzare = DirArchivi & "\Salvataggi\" & Comodo

        Dim TotaleFile As Double = 0

        lblTotale.Text = "0"
        lblOccupazione.Text = "0 KB"

        If Directory.Exists(DirDaAnalizzare) Then
            ' Only files named "<Comodo>-*.zip" are counted, which matches the names built in
            ' TSBRegistra_Click.
            ElencoFile = Directory.GetFiles(DirDaAnalizzare, Comodo & "-*.zip")
            lblTotale.Text = ElencoFile.Length
            For i As Integer = 0 To ElencoFile.Length - 1
                Occupazione = New FileInfo(ElencoFile(i))
                TotaleFile += Occupazione.Length
            Next
        End If

        ' The first three characters of DirArchivi give the drive root, for example "C:\". That is
        ' the folder TSBRegistra_Click writes new archives to, so both locations are counted.
        DirDaAnalizzare = Mid(DirArchivi, 1, 3) & "SalvataggiAntiriciclaggio" & "\" & Comodo

        If Directory.Exists(DirDaAnalizzare) Then
            ElencoFile = Directory.GetFiles(DirDaAnalizzare, Comodo & "-*.zip")
            lblTotale.Text = CInt(lblTotale.Text) + ElencoFile.Length
            For i As Short = 0 To ElencoFile.Length - 1
                Occupazione = New FileInfo(ElencoFile(i))
                TotaleFile += Occupazione.Length
            Next
        End If


        ' Int truncates, so 1536 bytes shows "1 KB". A total below 1024 bytes shows "0 KB".
        If TotaleFile > 0 Then lblOccupazione.Text = Int(TotaleFile / 1024) & " KB"

        ' The delete controls are shown only when the backups found take some space.
        lblLabel3.Visible = TotaleFile <> 0
        DataEliminazioneSalvataggi.Visible = TotaleFile <> 0
        btnEliminaSalvataggi.Visible = TotaleFile <> 0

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

    Private Sub TSBRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRegistra.Click
        Dim NomeFileTemp As String
        Dim impronta As String
        Try

            ' *** Salvataggio ***
            Dim CursoreCorrente As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim zip As New Chilkat.Zip

            ' Qualsiasi programma non farà nulla finchè non fornisci qua dentro il giusto codice di sblocco
            Dim success As Boolean = zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            ' NomeFileTemp is still Nothing here, and VB compares Nothing equal to "", so
            ' GestioneErrori skips the file delete and only reopens the database.
            If (success = False) Then MsgBox(zip.LastErrorText, MsgBoxStyle.Critical, Me.Text) : GoTo GestioneErrori

            ' Recupero drive principale cartella 
            Dim Drive As String
            Drive = System.IO.Directory.GetDirectoryRoot(DirArchivi)

            Dim Comodo As String

            ' Archives are named "<Comodo>-dd.MM.yyyy HH.mm.ss.zip". The name changes only once
            ' per second.
            Comodo = Mid(ComodoPercorso, InStrRev(ComodoPercorso, "Registro"), 10)

            ' *** Imposta percorso salvataggio ***
            ' NotaBene : la prima volta viene crata la cartella di salvataggi
            ' per ogni nuovo registro ( in genere uno per anno )
            NomeFileTemp = Drive & "\SalvataggiAntiriciclaggio" & "\" & Comodo & "\" & Comodo & "-" & Format(Now, "dd.MM.yyyy HH.mm.ss") & ".zip"
            Dim NomeFile As String = Comodo & "\" & Comodo & "-" & Format(Now, "dd.MM.yyyy HH.mm.ss") & ".zip"

            If Directory.Exists(Drive & "\SalvataggiAntiriciclaggio" & "\" & Comodo) = False Then
                Try
                    Directory.CreateDirectory(Drive & "\SalvataggiAntiriciclaggio" & "\" & Comodo)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
                    GoTo GestioneErrori
                End Try
            End If


            ' The database stays closed while the archive is built. It is reopened either after
            ' archiving or at GestioneErrori, so nothing between here and there may use DBMain.
            DBMain.Close()

            ' In base al sistema operativo esegue la procedura di zippatura delle cartelle
            Select Case System.Environment.OSVersion.Platform
                ' Procedura di zippatura per sistemi operativi Windows 9x
                Case PlatformID.Win32Windows
                    ' cancello variabile 
                    arrFiles = Nothing
                    ' ReadFiles appends to the shared arrFiles field, so it must be emptied before
                    ' each collection.
                    ReadFiles(Path.Combine(DirArchivi, Comodo))
                    If arrFiles IsNot Nothing Then
                        If arrFiles.Length > 0 Then

                            Dim Zp As New SOLNEREXZip.SOLNEREXZipFile(NomeFileTemp)
                            Zp.Open()
                            Zp.SaveFullPathInfo = True
                            ' Aggiunge e zippa file
                            For i As Long = 0 To arrFiles.Length - 1
                                Zp.Entries.AddFile(arrFiles(i))
                                Zp.Update(Path.Combine(DirArchivi, Comodo))
                            Next
                            Zp.Close()
                        End If
                    End If
                    ' Procedura di zippatura per sistemi operativi Windows NT
                Case PlatformID.Win32NT
                    ' Creo un nuovo file zip
                    zip.NewZip(NomeFileTemp)

                    zip.AppendFromDir = DirArchivi & "\" & Comodo & "\"

                    ' Stesso comportamento di default (1).
                    zip.PathPrefix = ""

                    ' Aggiunge tutti i file
                    success = zip.AppendFilesEx(DirArchivi & "\" & Comodo & "\*", True, False, False, True, True)

                    If (success = False) Then MsgBox(zip.LastErrorText, MsgBoxStyle.Critical, Me.Text) : GoTo GestioneErrori

                    ' Scrive i file temporanei nella memeoria invece che sul disco:
                    Try

                        Dim bytes() As Byte = zip.WriteToMemory()
                        ' An empty byte array is treated as a failure, the same as a thrown error.
                        If (bytes.Length = 0) Then MsgBox(zip.LastErrorText, MsgBoxStyle.Critical, Me.Text) : GoTo GestioneErrori
                        ' Possiamo salviare il file zip in memoria in questo modo :
                        System.IO.File.WriteAllBytes(NomeFileTemp, bytes)
                    Catch ex As Exception

                        ' Se fallisce è perche ci sono download più grandi della ram disponinbile quindi
                        ' scriviamo alcuni files temporanei

                        success = zip.WriteZip()
                        If (success = False) Then MsgBox(zip.LastErrorText, MsgBoxStyle.Critical, Me.Text) : GoTo GestioneErrori

                    End Try

                    ' Chiude e libera la memoria 
                    zip.CloseZip()
                    zip.Dispose()
            End Select

            ' Only one backup can be started per opening of this dialog.
            TSBRegistra.Enabled = False


            ' *** Riapre il database ***
            DBMain = New Database
            DBMain.Open(ComodoDatabase, ComodoPercorso, False)

            ' *** Inserisce impronta in base dati
            Dim TBSalvataggi As Tabella
            ' The fingerprint is computed from the archive written to disk, after the zip object
            ' is closed.
            impronta = Attivazione.CalcolaImprontadaFile(NomeFileTemp)
            TBSalvataggi = DBMain.OpenTable("salvataggi", "")
            TBSalvataggi.AddNew()
            TBSalvataggi.Campi("data") = Now
            TBSalvataggi.Campi("utente") = IDLoggato
            TBSalvataggi.Campi("impronta") = impronta
            ' The full path is stored, which is what the second File.Exists check in
            ' btnEliminaSalvataggi_Click matches.
            TBSalvataggi.Campi("nomefile") = NomeFileTemp
            TBSalvataggi.Update()
            TBSalvataggi.Close()
            TBSalvataggi = Nothing

            System.Windows.Forms.Cursor.Current = CursoreCorrente

            MsgBox("Il salvataggio è terminato correttamente. Si consiglia di salvare su supporto esterno (cd, chiavetta usb o disco) il seguente file : " & NomeFileTemp, MsgBoxStyle.Information, Me.Text)

            CalcolaSalvataggi()

            DataEliminazioneSalvataggi.Enabled = False
            btnEliminaSalvataggi.Enabled = False

            ' Keeps the success path from falling into the error cleanup below.
            Exit Sub
            ' Errore
GestioneErrori:
            If NomeFileTemp <> "" Then
                Try
                    Kill(NomeFileTemp)
                Catch ex1 As Exception

                End Try
            End If
            Try
                DBMain.Close()
            Catch ex1 As Exception

            End Try
            ' Riapre il nuovo database
            DBMain = New Database
            DBMain.Open(ComodoDatabase, ComodoPercorso, False)
            System.Windows.Forms.Cursor.Current = CursoreCorrente
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub


    Dim arrFiles() As String
    ''' <summary>
    ''' Collects full file paths recursively, each folder's files before its subfolders. A missing
    ''' folder leaves arrFiles unchanged. The array grows by one element per file.
    ''' </summary>
    Private Sub ReadFiles(ByVal SourcePath As String)
        Dim objDirSource As New IO.DirectoryInfo(SourcePath)
        Dim i As Long
        Dim objFile As IO.FileInfo
        Dim objDirectory As IO.DirectoryInfo

        If objDirSource.Exists Then
            For Each objFile In objDirSource.GetFiles
                If arrFiles Is Nothing Then
                    i = 0
                    ReDim arrFiles(i)
                Else
                    i = UBound(arrFiles) + 1
                    ReDim Preserve arrFiles(i)
                End If
                arrFiles(i) = objFile.FullName
            Next
            For Each objDirectory In objDirSource.GetDirectories
                ReadFiles(objDirectory.FullName)
            Next
        End If
    End Sub

    Private Sub btnEliminaSalvataggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEliminaSalvataggi.Click


        Try

            ' Value is Nothing when the editor is left empty.
            If DataEliminazioneSalvataggi.Value Is Nothing Then
                MsgBox("Il campo <Data> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                DataEliminazioneSalvataggi.Focus()
                Exit Sub
            End If

            ' DefaultButton2 makes No the default answer.
            If MsgBox("Sei sicuro di volere eliminare i salvataggi fino al " & DataEliminazioneSalvataggi.Value & " ?", MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            TSBRegistra.Enabled = False
            DataEliminazioneSalvataggi.Enabled = False
            btnEliminaSalvataggi.Enabled = False

            DBMain.Close()

            ' Riapre il database
            DBMain = New Database
            DBMain.Open(ComodoDatabase, ComodoPercorso, False)

            Dim DataLimite As Date
            Dim Sql As String
            Dim Rec As Recordset
            Dim NomeFileDaEliminare As String


            Dim Comodo As String = Mid(ComodoPercorso, InStrRev(ComodoPercorso, "Registro"), 10)


            ' Impostiamo data limite
            DataLimite = DateSerial(Year(CDate(DataEliminazioneSalvataggi.Value)), Month(CDate(DataEliminazioneSalvataggi.Value)), DateAndTime.Day(CDate(DataEliminazioneSalvataggi.Value)) + 1)

            ' Eliminio backup
            Sql = "Select ID, NomeFile from Salvataggi Where [Data] < #" & Format(DataLimite, "MM/dd/yyyy") & " 00:00:00#"
            ' DataLimite is midnight at the start of the day after the chosen date. DateSerial rolls
            ' Day + 1 over, so the last day of a month becomes the first of the next, and backups
            ' made on the chosen day are included, those of the next day not.
            Rec = DBMain.OpenRecordset(Sql, "")
            Do Until Rec.Eof
                ' CANCELLAZIONE SALVATAGGIO
                DBMain.BeginTrans()
                Try
                    ' Cancello nome file dalla BD
                    ' E cancello file salvato
                    DBMain.Execute("Delete * from Salvataggi Where ID = " & Rec.Campi("ID"))
                    ' Both the path joined to DirArchivi and the stored value on its own are
                    ' tried. A record whose nomefile is a full path, as TSBRegistra writes it, is
                    ' removed by the second check.
                    NomeFileDaEliminare = DirArchivi & Rec.Campi("Nomefile")
                    If File.Exists(NomeFileDaEliminare) Then File.Delete(NomeFileDaEliminare)
                    If File.Exists(Rec.Campi("Nomefile")) Then File.Delete(Rec.Campi("Nomefile"))
                Catch ex As Exception
                    DBMain.RollBackTrans()
                    Dim Errore As New Errore
                    Errore.ex = ex
                    Errore.ShowDialog()
                    Exit Sub
                End Try
                DBMain.CommitTrans()
                Rec.MoveNext()
            Loop
            Rec.Close()
            Rec = Nothing

            CalcolaSalvataggi()

            DataEliminazioneSalvataggi.Enabled = False
            btnEliminaSalvataggi.Enabled = False
            MsgBox("Eliminazione salvataggi fino al " & DataEliminazioneSalvataggi.Value & ", eseguita in modo corretto.", MsgBoxStyle.Information, Me.Text)

        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try

    End Sub


    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
