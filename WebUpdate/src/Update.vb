Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports Chilkat

Public Class Update

    ''' <summary>
    ''' Passed as the level argument to VersioneNew, FilesNew and DownloadFileNew. It is public, so
    ''' a caller that needs another level sets it before calling Scarica or
    ''' VerificaAggiornamentiWeb.
    ''' </summary>
    Public Livello As Short = 1 'Livellodi aggiornamento 
    ''' <summary>
    ''' Base folder for every path built in Scarica, ScaricaCDROM and the three Verifica methods, so
    ''' it must be set before any of them runs. Paths are formed by appending a backslash and a name
    ''' to it.
    ''' </summary>
    Public Dirlav As String 'Cartella di lavoro utente
    ''' <summary>
    ''' Sent as the first argument of every call on wsu.
    ''' </summary>
    Public keyApp As String = "CyvemexAntiriciclaggio" 'Identificativo dell'applicazione

    ''' <summary>
    ''' One web service proxy per Update instance, shared by Scarica and VerificaAggiornamentiWeb.
    ''' </summary>
    Dim wsu As New WebUpdate.webserviceupdate.LiveUpdate 'Web service LiveUpdate

    'DOMANDA DI AGGIORNAMENTO DALLA RETE
    Public Function Scarica() As Risposta

        ' The result starts as Stato "OK" with Oggetto False. Every early exit below returns it
        ' with Stato either copied from the service or set to "NO".
        Dim r As New Risposta
        Dim filecart() As StrutturaFile
        Dim l As Short

        Dim risp As webserviceupdate.Risposta

        Dim dataserver, datamac As Date
        Dim writefile As Boolean

        Dim filesc As System.IO.FileStream

        Dim infile As System.IO.FileInfo

        Dim dirversion As String

        Dim zip As Chilkat.Zip
        Dim miaUnlockCode As String
        Dim success As Boolean

        Dim FileEstratti As Integer

        Dim infileorig As System.IO.FileInfo
        Dim infiledest As System.IO.FileInfo
        Dim lastver As String
        Dim Nnnn As String
        Dim PathFile As String

        Dim PathFileOrig As String
        Dim PathFileDest As String

        Dim descrfile As Integer


        Try

            r.Stato = "OK"
            r.Oggetto = False

            'ricerca versione aggiornamento disponibile solo alla versione
            'superiore installata


            risp = wsu.VersioneNew(keyApp, Livello)

            ' The version string returned here becomes part of the folder name
            ' LiveUpdate.<version>. It is validated as a single file name first, so path
            ' separators cannot place the folder outside Dirlav.
            Select Case risp.Stato
                Case "OK"
                    lastver = risp.Oggetto
                    If Not IsNomeFileSemplice(lastver) Then
                        r.Stato = "NO"
                        r.Motivo = "ERRORE"
                        r.Message = "Versione aggiornamento non valida: " & lastver
                        Scarica = r
                        Exit Function
                    End If
                    dirversion = Dirlav & "\LiveUpdate." & lastver
                ' Any status other than "OK" is passed back unchanged, with the service's Motivo,
                ' Message and Stack.
                Case Else
                    r.Stato = risp.Stato
                    r.Motivo = risp.Motivo
                    r.Message = risp.Message
                    r.Stack = risp.Stack
                    Scarica = r
                    Exit Function
            End Select

            'ricerca elenco file aggiornamento disponibili
            risp = wsu.FilesNew(keyApp, Livello)

            ' Each listed name is checked before it is used in a path. A single bad name aborts
            ' the whole call before the version folder is created or any file is written.
            Select Case risp.Stato
                Case "OK"
                    ' When InfoFile is empty, ReDim to -1 yields a zero-length array, so the
                    ' download loop below does nothing and the method goes on to write the .inf
                    ' file.
                    ReDim filecart(risp.InfoFile.Length - 1)
                    For l = 0 To risp.InfoFile.Length - 1
                        filecart(l).Name = risp.InfoFile(l).Name
                        If Not IsNomeFileSemplice(filecart(l).Name) Then
                            r.Stato = "NO"
                            r.Motivo = "ERRORE"
                            r.Message = "Nome file aggiornamento non valido: " & filecart(l).Name
                            Scarica = r
                            Exit Function
                        End If
                        filecart(l).Length = risp.InfoFile(l).Length
                        filecart(l).LastWriteTime = risp.InfoFile(l).LastWriteTime
                    Next
                Case Else
                    r.Stato = risp.Stato
                    r.Motivo = risp.Motivo
                    r.Message = risp.Message
                    r.Stack = risp.Stack
                    Scarica = r
                    Exit Function
            End Select

            'creazione cartella aggiornamento
            If Dir(dirversion, FileAttribute.Directory).Length = 0 Then MkDir(dirversion)

            'scarica file aggiornamento
            For l = 0 To filecart.Length - 1

                ' Whether to download is decided in three steps: missing locally, different from
                ' the installed copy, and not already present in the version folder.
                writefile = False

                ' Step one: a file that does not exist in Dirlav is always downloaded.
                PathFile = Dirlav & "\" & filecart(l).Name
                If Not System.IO.File.Exists(PathFile) Then
                    writefile = True
                Else
                    Dim infilecart As New System.IO.FileInfo(PathFile)
                    dataserver = infilecart.LastWriteTime
                    datamac = filecart(l).LastWriteTime
                    ' Timestamps within 120 seconds count as equal, while any size difference
                    ' forces a download. Example: server 10:00:00 and local 10:01:30 differ by 90
                    ' s, so with equal sizes nothing is fetched; at 10:03:00 the gap is 180 s and
                    ' the file is fetched.
                    If Math.Abs(DateDiff(DateInterval.Second, dataserver, datamac)) > 120 Or filecart(l).Length <> New System.IO.FileInfo(PathFile).Length Then
                        writefile = True
                    End If
                End If

                ' Step two: a file already sitting in the version folder with a matching date and
                ' size is not fetched again. A retried download therefore only fetches what is
                ' still missing.
                If writefile AndAlso System.IO.File.Exists(dirversion & "\" & filecart(l).Name) Then
                    Dim infilever As New System.IO.FileInfo(dirversion & "\" & filecart(l).Name)
                    dataserver = infilever.LastWriteTime
                    datamac = filecart(l).LastWriteTime
                    ' This condition is the exact negation of the mismatch test above, applied to
                    ' the copy in the version folder instead of the installed one.
                    If Math.Abs(DateDiff(DateInterval.Second, dataserver, datamac)) <= 120 And filecart(l).Length = New System.IO.FileInfo(dirversion & "\" & filecart(l).Name).Length Then
                        writefile = False
                    End If
                End If

                If writefile Then

                    ' Records progress text in the per-user VB settings under section Temp, key
                    ' File. It is overwritten for each file.
                    SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Download di " & filecart(l).Name & " in corso. Attendere prego...")

                    ' PathFile is repointed from the installed copy to the version-folder copy. It
                    ' is this path whose timestamp is stamped after the download.
                    PathFile = dirversion & "\" & filecart(l).Name

                    If System.IO.File.Exists(PathFile) Then
                        infile = New System.IO.FileInfo(PathFile)
                        dataserver = infile.LastWriteTime
                        datamac = filecart(l).LastWriteTime
                        ' A stale copy in the version folder is deleted before the request. After
                        ' step two this only happens when that copy's date or size differs from
                        ' the server's.
                        If Math.Abs(DateDiff(DateInterval.Second, dataserver, datamac)) > 120 Or filecart(l).Length <> New System.IO.FileInfo(PathFile).Length Then Kill(PathFile)
                    End If

                    ' A successful response carries the file bytes in Oggetto and the file's name
                    ' in InfoFile(0).
                    risp = wsu.DownloadFileNew(keyApp, filecart(l).Name, Livello)

                    Select Case risp.Stato
                        Case "OK"

                            ' The name returned with the content is validated on its own, because
                            ' it is what names the file written to disk.
                            If Not IsNomeFileSemplice(risp.InfoFile(0).Name) Then
                                r.Stato = "NO"
                                r.Motivo = "ERRORE"
                                r.Message = "Nome file aggiornamento non valido: " & risp.InfoFile(0).Name
                                Scarica = r
                                Exit Function
                            End If
                            ' The destination is the version folder rebuilt from Dirlav and
                            ' lastver, so it equals dirversion.
                            PathFileDest = Dirlav & "\LiveUpdate." & lastver & "\" & risp.InfoFile(0).Name
                            ' File.Create replaces any existing file of that name, and the whole
                            ' payload is written in a single call.
                            filesc = File.Create(PathFileDest)
                            filesc.Write(risp.Oggetto, 0, risp.Oggetto.Length)
                            filesc.Close()


                            ' The extension test is case-insensitive through UCase. A ".zip"
                            ' download is unpacked into the version folder and then removed.
                            If UCase(GetExtensionFile(PathFileDest)) = ".ZIP" Then

                                zip = New Chilkat.Zip

                                miaUnlockCode = "<CHILKAT-UNLOCK-CODE>"

                                ' The component must be unlocked before OpenZip. On failure the
                                ' library's LastErrorText becomes the message.
                                success = zip.UnlockComponent(miaUnlockCode)
                                If (Not success) Then
                                    r.Stato = "NO"
                                    r.Motivo = "ERRORE"
                                    r.Message = zip.LastErrorText
                                    Scarica = r
                                    Exit Function
                                End If

                                ' A failed open falls to the Else branch, which aborts the whole
                                ' download with an error naming the archive.
                                success = zip.OpenZip(PathFileDest)

                                If success = True Then

                                    'chiude eventuale file aperto
                                    If File.Exists(Dirlav & "\LiveUpdate." & lastver & "\" & filecart(l).Name) Then Kill(Dirlav & "\LiveUpdate." & lastver & "\" & filecart(l).Name)

                                    'estrae tutti i file dall'archivio zip
                                    FileEstratti = zip.UnzipInto(Dirlav & "\LiveUpdate." & lastver)

                                    ' The archive is closed before the downloaded .zip is deleted
                                    ' further down this branch.
                                    zip.CloseZip()

                                    ' UnzipInto returns -1 on failure and otherwise the count of
                                    ' extracted files, so only -1 is treated as an error.
                                    If FileEstratti = -1 Then
                                        r.Stato = "NO"
                                        r.Motivo = "ERRORE"
                                        r.Message = "Errore durante l'estrazione del file " & filecart(l).Name & " dall'archivio ZIP " & filecart(l).Name & ".zip"
                                        Scarica = r
                                        Exit Function
                                    End If

                                    ' Only the extracted files stay in the version folder; the
                                    ' archive itself is removed.
                                    Kill(PathFileDest)

                                Else
                                    r.Stato = "NO"
                                    r.Motivo = "ERRORE"
                                    r.Message = "Errore in apertura dell'archivio ZIP: " & filecart(l).Name & ".zip"
                                    Scarica = r
                                    Exit Function
                                End If

                            End If

                            ' Stamps the server's LastWriteTime on PathFile, so the 120-second
                            ' comparisons in steps two and three can match it on a later run.
                            infileorig = New System.IO.FileInfo(PathFile)
                            infileorig.LastWriteTime = filecart(l).LastWriteTime
                        ' A failed download aborts here. Files fetched so far stay in the version
                        ' folder, no .inf is written, and step two skips those files on a retry.
                        Case Else
                            r.Stato = risp.Stato
                            r.Motivo = risp.Motivo
                            r.Message = risp.Message
                            r.Stack = risp.Stack
                            Scarica = r
                            Exit Function
                    End Select

                End If

            Next

            'file aggiornamento scaricati correttamente


            'messaggio da ricercare:
            'mnl1 se la versione aggiornamento è uguale alla versione aggiornamenti disponibili
            'mnlx se la versione aggiornamento è inferiore alla versione aggiornamenti disponibili

            Nnnn = FileVersionInfo.GetVersionInfo(Dirlav & "\Antiriciclaggio.exe").FileVersion

            ' Nnnn is the FileVersion of the installed Antiriciclaggio.exe. Equal versions ask
            ' Motivo2 with "=", and different ones ask Motivo. In both cases the Oggetto of an
            ' "OK" reply is the text stored in the .inf file.
            If lastver = Nnnn Then
                risp = wsu.Motivo2(keyApp, Nnnn, "=")
            Else
                risp = wsu.Motivo(keyApp, Nnnn)
            End If

            Select Case risp.Stato
                Case "OK"

                    Dim verask As String
                    verask = risp.Oggetto

                    ' Four updater files, when present in the version folder, are copied next to
                    ' the program with a ".new" suffix and then deleted from the version folder.
                    ' Installa, which copies the version folder's contents, therefore never copies
                    ' them. liveupdexe records that at least one was staged.
                    Dim liveupdexe As Boolean = False

                    PathFileOrig = Dirlav & "\LiveUpdate." & lastver & "\LiveUpdate.exe"
                    PathFileDest = Dirlav & "\LiveUpdate.exe.new"
                    If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                        liveupdexe = True
                        FileCopy(PathFileOrig, PathFileDest)
                        infiledest = New System.IO.FileInfo(PathFileDest)
                        infileorig = New System.IO.FileInfo(PathFileOrig)
                        ' The .new copy is given the source's timestamp before the source is
                        ' deleted.
                        infiledest.LastWriteTime = infileorig.LastWriteTime
                        Kill(PathFileOrig)
                    End If

                    ' Same staging as above for LiveUpdate.pdb.
                    PathFileOrig = Dirlav & "\LiveUpdate." & lastver & "\LiveUpdate.pdb"
                    PathFileDest = Dirlav & "\LiveUpdate.pdb.new"
                    If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                        liveupdexe = True
                        FileCopy(PathFileOrig, PathFileDest)
                        infiledest = New System.IO.FileInfo(PathFileDest)
                        infileorig = New System.IO.FileInfo(PathFileOrig)
                        infiledest.LastWriteTime = infileorig.LastWriteTime
                        Kill(PathFileOrig)
                    End If

                    ' Same staging for WebUpdate.dll.
                    PathFileOrig = Dirlav & "\LiveUpdate." & lastver & "\WebUpdate.dll"
                    PathFileDest = Dirlav & "\WebUpdate.dll.new"
                    If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                        liveupdexe = True
                        FileCopy(PathFileOrig, PathFileDest)
                        infiledest = New System.IO.FileInfo(PathFileDest)
                        infileorig = New System.IO.FileInfo(PathFileOrig)
                        infiledest.LastWriteTime = infileorig.LastWriteTime
                        Kill(PathFileOrig)
                    End If

                    ' Same staging for WebUpdate.pdb.
                    PathFileOrig = Dirlav & "\LiveUpdate." & lastver & "\WebUpdate.pdb"
                    PathFileDest = Dirlav & "\WebUpdate.pdb.new"
                    If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                        liveupdexe = True
                        FileCopy(PathFileOrig, PathFileDest)
                        infiledest = New System.IO.FileInfo(PathFileDest)
                        infileorig = New System.IO.FileInfo(PathFileOrig)
                        infiledest.LastWriteTime = infileorig.LastWriteTime
                        Kill(PathFileOrig)
                    End If

                    'creazione file inf
                    descrfile = FreeFile()

                    ' The .inf file is written last, only after every download succeeded. Its
                    ' presence is what VerificaAggiornamentiLocali and Installa take as a complete
                    ' update. Example name: LiveUpdate.2.1.0.5.inf inside LiveUpdate.2.1.0.5.
                    PathFile = dirversion & "\LiveUpdate." & lastver & ".inf"
                    FileOpen(descrfile, PathFile, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                    ' Write stores the text as a quoted field, which is the form the Input calls
                    ' in the Verifica methods read back.
                    Write(descrfile, verask)
                    FileClose(descrfile)


                    ' Oggetto is False when updater files were staged and True otherwise. The
                    ' Motivo text differs accordingly.
                    If liveupdexe Then
                        r.Oggetto = False
                        r.Motivo = "Il download è completato correttamente." & vbCrLf _
                                & "LiveUpdate necessita di essere aggiornato." & vbCrLf _
                                & "Quindi chiudere e riaprire il programma di LiveUpdate."
                    Else
                        r.Oggetto = True
                        r.Motivo = "Il download è completato correttamente."
                        ' Equal server and installed versions produce the reinstall wording rather
                        ' than the new-update wording.
                        If lastver = Nnnn Then
                            r.Motivo = r.Motivo & vbCrLf & "Questi aggiornamenti sono già stati installati precedentemente." & vbCrLf & "Per procedere alla reinstallazione fare clic qui sotto."
                        Else
                            r.Motivo = r.Motivo & vbCrLf & "Gli aggiornamenti sono ora disponibili nel computer in uso per essere installati." & vbCrLf & "La procedura d'installazione può essere eseguita anche in un secondo momento."
                        End If
                    End If
                    Scarica = r
                ' If the description request fails, the files stay in the version folder but no
                ' .inf is written. VerificaAggiornamentiLocali then reports the update as
                ' incomplete.
                Case Else
                    r.Stato = risp.Stato
                    r.Motivo = risp.Motivo
                    r.Message = risp.Message
                    r.Stack = risp.Stack
                    Scarica = r
            End Select

        Catch ex As Exception
            ' Any exception is turned into Stato "NO", Motivo "ERRORE" plus message and stack, so
            ' the caller gets a Risposta instead of an exception.
            r.Stato = "NO"
            r.Motivo = "ERRORE"
            r.Message = ex.Message
            r.Stack = ex.StackTrace
            Scarica = r
        End Try

    End Function

    'SCARICARE AGGIORNAMENTI PER ALTRI COMPUTER
    Public Function ScaricaCDROM(ByVal PathCDROM As String, ByVal Motivo As String) As Risposta

        ' Does the same job as Scarica, but takes its files from a folder such as removable media
        ' instead of the web service.
        Dim r As New Risposta
        Dim l As Short
        Dim scrivifile As String

        Dim dirversion As String

        Dim infileorig As System.IO.FileInfo
        Dim infiledest As System.IO.FileInfo
        Dim lastver As String
        Dim Nnnn As String
        Dim descrfile As Integer

        Dim filesCDROM() As String
        Dim PathFile As String

        Dim PathFileOrig As String
        Dim PathFileDest As String

        Try

            r.Stato = "OK"
            r.Oggetto = False

            ' The media's Antiriciclaggio.exe version names the target folder. GetVersionInfo
            ' throws when that file is absent, which ends in the catch with Stato "NO".
            lastver = FileVersionInfo.GetVersionInfo(PathCDROM & "\Antiriciclaggio.exe").FileVersion

            Nnnn = FileVersionInfo.GetVersionInfo(Dirlav & "\Antiriciclaggio.exe").FileVersion

            'creazione cartella aggiornamento
            dirversion = Dirlav & "\LiveUpdate." & lastver
            ' The version folder is created only when Dir finds no directory of that name.
            If Dir(dirversion, FileAttribute.Directory).Length = 0 Then MkDir(dirversion)

            'copia dei file dal CDROM
            filesCDROM = System.IO.Directory.GetFiles(PathCDROM)
            ' Only files directly inside PathCDROM are copied, not subfolders. Any existing copy
            ' is deleted before FileCopy.
            For l = 0 To filesCDROM.Length - 1

                scrivifile = System.IO.Path.GetFileName(filesCDROM(l))
                SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Copia di " & scrivifile & " in corso. Attendere prego...")

                PathFile = dirversion & "\" & scrivifile
                If File.Exists(PathFile) Then Kill(PathFile)
                FileCopy(filesCDROM(l), PathFile)

                Dim infil As New System.IO.FileInfo(PathFile)
                ' Resets attributes such as read-only carried over from the source, so later Kill
                ' and FileCopy calls on these files succeed.
                infil.Attributes = IO.FileAttributes.Normal

            Next

            ' Same staging of the four updater files as in Scarica, so Installa never copies them.
            Dim liveupdexe As Boolean = False

            PathFileOrig = dirversion & "\LiveUpdate.exe"
            PathFileDest = Dirlav & "\LiveUpdate.exe.new"
            If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                liveupdexe = True
                FileCopy(PathFileOrig, PathFileDest)
                infiledest = New System.IO.FileInfo(PathFileDest)
                infileorig = New System.IO.FileInfo(PathFileOrig)
                infiledest.LastWriteTime = infileorig.LastWriteTime
                Kill(PathFileOrig)
            End If

            PathFileOrig = dirversion & "\LiveUpdate.pdb"
            PathFileDest = Dirlav & "\LiveUpdate.pdb.new"
            If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                liveupdexe = True
                FileCopy(PathFileOrig, PathFileDest)
                infiledest = New System.IO.FileInfo(PathFileDest)
                infileorig = New System.IO.FileInfo(PathFileOrig)
                infiledest.LastWriteTime = infileorig.LastWriteTime
                Kill(PathFileOrig)
            End If

            PathFileOrig = dirversion & "\WebUpdate.dll"
            PathFileDest = Dirlav & "\WebUpdate.dll.new"
            If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                liveupdexe = True
                FileCopy(PathFileOrig, PathFileDest)
                infiledest = New System.IO.FileInfo(PathFileDest)
                infileorig = New System.IO.FileInfo(PathFileOrig)
                infiledest.LastWriteTime = infileorig.LastWriteTime
                Kill(PathFileOrig)
            End If

            PathFileOrig = dirversion & "\WebUpdate.pdb"
            PathFileDest = Dirlav & "\WebUpdate.pdb.new"
            If Dir(PathFileOrig, FileAttribute.Normal).Length > 0 Then
                liveupdexe = True
                FileCopy(PathFileOrig, PathFileDest)
                infiledest = New System.IO.FileInfo(PathFileDest)
                infileorig = New System.IO.FileInfo(PathFileOrig)
                infiledest.LastWriteTime = infileorig.LastWriteTime
                Kill(PathFileOrig)
            End If

            'creazione file inf
            descrfile = FreeFile()

            ' The .inf is written with the caller's Motivo text. If the media held its own
            ' LiveUpdate.<version>.inf, the copy loop brought it into this folder and
            ' OpenMode.Output now replaces its contents.
            PathFile = dirversion & "\LiveUpdate." & lastver & ".inf"
            FileOpen(descrfile, PathFile, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
            Write(descrfile, Motivo)
            FileClose(descrfile)

            ' The result has the same shape as Scarica's, with wording that mentions the CD-ROM.
            If liveupdexe Then
                r.Oggetto = False
                r.Motivo = "L'aggiornamento contenuto nel CD-Rom è stato scaricato correttamente." & vbCrLf _
                        & "LiveUpdate necessita di essere aggiornato." & vbCrLf _
                        & "Quindi chiudere e riaprire il programma di LiveUpdate."
            Else
                r.Oggetto = True
                r.Motivo = "L'aggiornamento contenuto nel CD-Rom è stato scaricato correttamente."
                If lastver = Nnnn Then
                    r.Motivo = r.Motivo & vbCrLf & "Questi aggiornamenti sono già stati installati precedentemente." & vbCrLf _
                            & "Per procedere alla reinstallazione fare clic qui sotto."
                Else
                    r.Motivo = r.Motivo & vbCrLf & "Gli aggiornamenti sono ora disponibili nel computer in uso per essere installati." & vbCrLf _
                            & "La procedura d'installazione può essere eseguita anche in un secondo momento."
                End If
            End If
            ScaricaCDROM = r

        Catch ex As Exception
            r.Stato = "NO"
            r.Motivo = "ERRORE"
            r.Message = ex.Message
            r.Stack = ex.StackTrace
            ScaricaCDROM = r
        End Try

    End Function


    'VERIFICA AGGIORNAMENTO SCARICATO NELL'UTILITà DI AGGIORNAMENTO DALLA RETE PER SCARICATMENTO
    Public Function VerificaAggiornamentiWeb() As Risposta

        Dim r As New Risposta
        Dim Nnnn As String
        Dim risp As webserviceupdate.Risposta
        Dim nserie As String
        Dim ver As String

        Try

            ' Motivo and MotivoAggiornamento start empty, because notices and update text are
            ' appended to them below.
            r.Stato = "OK"
            r.Oggetto = False
            r.Motivo = ""
            r.MotivoAggiornamento = ""

            ' Nnnn is the installed program's FileVersion. It throws, and ends in the catch, if
            ' Antiriciclaggio.exe is missing from Dirlav.
            Nnnn = FileVersionInfo.GetVersionInfo(Dirlav & "\Antiriciclaggio.exe").FileVersion

            ' The serial number is read from settings and is empty when it was never stored.
            nserie = GetSetting("CyvemexAntiriciclaggio", "Settings", "Nserie", "")

            'cerca verifica avvisi
            risp = wsu.Messaggio(keyApp, nserie)

            ' Messaggio's status selects the path. "OK" keeps any notice, followed by a line break
            ' when it is not empty. "NO" aborts with the error. "BLOCCATO" returns only the
            ' notice, with Stato "BLOCCATO". Any other status is ignored.
            Select Case risp.Stato
                Case "OK"
                    r.MotivoAggiornamento = risp.Motivo & IIf(Len(risp.Motivo) > 0, vbCrLf, "")

                Case "NO"
                    r.Stato = risp.Stato
                    r.Motivo = risp.Motivo
                    r.Message = risp.Message
                    r.Stack = risp.Stack
                    VerificaAggiornamentiWeb = r
                    Exit Function
                Case "BLOCCATO"
                    r.Stato = risp.Stato
                    r.MotivoAggiornamento = risp.Motivo
                    VerificaAggiornamentiWeb = r
                    Exit Function
                ' Unknown statuses fall through, and the version check still runs.
                Case Else
            End Select

            risp = wsu.VersioneNew(keyApp, Livello)

            Select Case risp.Stato
                Case "OK"
                    ver = risp.Oggetto
                    If ConfrontaVersioni(ver, Nnnn) < 0 Then
                        r.Oggetto = False
                        r.Motivo = "Nessun aggiornamento disponibile." & vbCrLf & "La versione del Software Antiriciclaggio attualmente installata è già aggiornata."
                        VerificaAggiornamentiWeb = r
                        Exit Function
                    End If
                Case Else
                    r.Stato = risp.Stato
                    r.Motivo = risp.Motivo
                    r.Message = risp.Message
                    r.Stack = risp.Stack
                    VerificaAggiornamentiWeb = r
                    Exit Function
            End Select

            'messaggio da ricercare:
            'mnl1 se la versione aggiornamento è uguale alla versione aggiornamenti disponibili
            'mnlx se la versione aggiornamento è inferiore alla versione aggiornamenti disponibili

            If ver = Nnnn Then
                ' The same choice between Motivo2 and Motivo as in Scarica.
                risp = wsu.Motivo2(keyApp, Nnnn, "=")
            Else
                risp = wsu.Motivo(keyApp, Nnnn)
            End If

            Select Case risp.Stato
                Case "OK"

                    ' Nothing is downloaded here. Oggetto True only signals that an update
                    ' description was obtained, and that text is appended after any notice.
                    r.Oggetto = True
                    r.MotivoAggiornamento = r.MotivoAggiornamento _
                                                & "Versione aggiornamento: " & ver & vbCrLf _
                                                & "L'aggiornamento comprende:" & vbCrLf _
                                                & risp.Oggetto
                    VerificaAggiornamentiWeb = r
                Case Else
                    r.Stato = risp.Stato
                    r.Motivo = risp.Motivo
                    r.Message = risp.Message
                    r.Stack = risp.Stack
                    VerificaAggiornamentiWeb = r
            End Select

        Catch ex As Exception
            r.Stato = "NO"
            r.Motivo = "ERRORE"
            r.Message = ex.Message
            r.Stack = ex.StackTrace
            VerificaAggiornamentiWeb = r
        End Try

    End Function


    'VERIFICA AGGIORNAMENTO SUL CD-ROM
    Public Function VerificaAggiornamentiCDROM(ByVal PathCDROM As String) As Risposta

        Dim r As New Risposta
        Dim descr As Integer
        Dim Nnnn As String
        Dim novita As String

        Dim filleCDROM As String
        Dim Nnnncdrom As String

        Try

            r.Stato = "OK"
            r.Oggetto = False
            r.Motivo = ""
            r.MotivoAggiornamento = ""

            ' Throws, and ends in the catch, if the installed Antiriciclaggio.exe cannot be found.
            Nnnn = FileVersionInfo.GetVersionInfo(Dirlav & "\Antiriciclaggio.exe").FileVersion

            'ricerca file inf aggiornamento con la versione più alta disponibile
            Nnnncdrom = FileVersionInfo.GetVersionInfo(PathCDROM & "\Antiriciclaggio.exe").FileVersion

            filleCDROM = PathCDROM & "\LiveUpdate." & Nnnncdrom & ".inf"
            ' FreeFile supplies an unused VB file number for the Input call.
            descr = FreeFile()
            FileOpen(descr, filleCDROM, OpenMode.Input, OpenAccess.Read)
            ' Input reads one quoted field, matching the Write used when the .inf files are
            ' created.
            Input(descr, novita)
            FileClose(descr)

            ' Oggetto is True whenever the .inf could be read, whatever version is installed.
            r.Oggetto = True
            r.MotivoAggiornamento = "Versione aggiornamento nel CD-ROM: " & Nnnncdrom & vbCrLf _
                                    & "L'aggiornamento comprende:" & vbCrLf & novita
            VerificaAggiornamentiCDROM = r


        Catch ex As Exception
            r.Stato = "NO"
            r.Motivo = "ERRORE"
            r.Message = ex.Message
            r.Stack = ex.StackTrace
            VerificaAggiornamentiCDROM = r
        End Try

    End Function

    'VERIFICA AGGIORNAMENTI LOCALI
    Public Function VerificaAggiornamentiLocali() As Risposta

        Dim r As New Risposta
        Dim descr As Integer
        Dim nomefile As String
        Dim novita As String
        Dim Nnnn As String
        Dim cartvers As String
        Dim titlecart As String
        Dim versione As String
        Dim versmin As String

        Try

            r.Stato = "OK"
            r.Oggetto = False
            r.Motivo = ""
            r.MotivoAggiornamento = ""

            ' The installed version is the reference against which the newest local update folder
            ' is judged.
            Nnnn = FileVersionInfo.GetVersionInfo(Dirlav & "\Antiriciclaggio.exe").FileVersion

            'ricerca file inf aggiornamento con la versione più alta disponibile
            versmin = -1
            ' Matches the folders LiveUpdate.<version> created by Scarica and ScaricaCDROM.
            cartvers = Dirlav & "\LiveUpdate.*"

            ' Dir with the Directory attribute also returns plain files, which is why each entry's
            ' attributes are checked inside the loop.
            titlecart = Dir(cartvers, FileAttribute.Directory)
            Do While titlecart <> ""
                If (GetAttr(Dirlav & "\" & titlecart) And FileAttribute.Directory) = FileAttribute.Directory Then
                    versione = Mid(titlecart, 12)
                    If ConfrontaVersioni(versione, versmin) > 0 Then versmin = versione
                End If
                titlecart = Dir()
            Loop

            ' With no update folders versmin stays "-1", which compares below any installed
            ' version, so the result is Oggetto False with an empty Motivo. An equal version
            ' counts as available so it can be reinstalled.
            If ConfrontaVersioni(versmin, Nnnn) >= 0 Then
                ' The .inf sits inside its own folder and repeats the version in its name.
                nomefile = Dirlav & "\LiveUpdate." & versmin & "\LiveUpdate." & versmin & ".inf"
                titlecart = Dir(nomefile, FileAttribute.Normal)
                ' Dir returns an empty string when the .inf is absent.
                If titlecart.Length > 0 Then

                    'file inf aggiornamento presente

                    r.Oggetto = True
                    r.Motivo = "Sono stati rilevati degli aggiornamenti disponibili nel computer in uso."
                    ' When the newest folder equals the installed version, the reinstall wording
                    ' is appended.
                    If versmin = Nnnn Then r.Motivo = r.Motivo & vbCrLf & "Questi aggiornamenti sono già stati installati precedentemente." & vbCrLf & "Per procedere alla reinstallazione fare clic qui sotto."

                    ' The .inf text becomes the description returned in MotivoAggiornamento.
                    descr = FreeFile()
                    FileOpen(descr, nomefile, OpenMode.Input, OpenAccess.Read)
                    Input(descr, novita)
                    FileClose(descr)
                    r.MotivoAggiornamento = "Versione aggiornamento: " & versmin & vbCrLf _
                                            & "L'aggiornamento comprende:" & vbCrLf _
                                            & novita
                Else
                    'file inf aggiornamento non presente
                    r.Oggetto = False
                    ' A folder without an .inf is one whose download stopped before the .inf was
                    ' written.
                    r.Motivo = "Sono stati rilevati degli aggiornamenti incompleti nel computer in uso." & vbCrLf & "Connettersi per completare e ottenere il dowload degli aggiornamenti."
                End If

            Else
                ' Nothing newer than, or equal to, the installed version exists locally.
                r.Oggetto = False
                r.Motivo = ""
            End If

            VerificaAggiornamentiLocali = r

        Catch ex As Exception
            r.Stato = "NO"
            r.Motivo = "ERRORE"
            r.Message = ex.Message
            r.Stack = ex.StackTrace
            VerificaAggiornamentiLocali = r
        End Try

    End Function

    ''' <summary>
    ''' VB names ignore case, so the DirLav parameter hides the Dirlav field. Every Dirlav and
    ''' DirLav inside this method means the parameter.
    ''' </summary>
    Public Function Installa(ByVal DirLav As String) As Risposta

        Dim r As New Risposta
        Dim titlecart As String
        Dim versione As String
        Dim versmin As String
        Dim dirlivello As String
        Dim file_versione As String
        Dim pathfilever As String
        Dim file As String
        Dim pathnamefile As String
        Dim pathnamefileSHV As String
        Dim pathnamefileBAK As String

        Dim dirarchivi As String
        Dim dirarchivipers As String

        Dim nameapplication As String
        Dim PathNameFileExeBackup As String

        'Update Database
        Dim arraydatabase() As String
        Dim v As Short
        Dim l As Integer
        Dim OleDbDataAdapterFilemdb As OleDb.OleDbDataAdapter
        Dim OleDbConnectionFilemdb As OleDb.OleDbConnection
        Dim sqlstr As String = ""
        Dim path_db As String
        Dim FileName As String
        Dim LevelVer As Short
        Dim livdb As Short
        Dim crypt As WebUpdate.Crypt
        Dim DSdb As DataSet
        Dim pathtempfile As String
        Dim pathtempfileenc As String

        Dim processi() As Process
        'Update Database

        Dim NNNN_VERSION As String

        Dim infileorig As System.IO.FileInfo
        Dim infiledest As System.IO.FileInfo

        Dim Xr As Xml.XmlTextReader
        Dim query As String
        Dim SQLConnectionString As String
        Dim dstable As DataTable
        Dim dsrow As DataRow
        Dim ObjWait As Wait
        Dim attesa As String
        Dim otr As System.Data.OleDb.OleDbTransaction
        Dim numriga As Integer

        Try

            r.Stato = "OK"
            r.Oggetto = False
            r.Motivo = ""
            r.MotivoAggiornamento = ""

            'controllo se il programma è disponibile e utilizzabile
            processi = System.Diagnostics.Process.GetProcessesByName("Antiriciclaggio")
            ' The install refuses to run while any process named Antiriciclaggio exists. Stato
            ' stays "OK" and Oggetto True carries the message.
            If processi.Length <> 0 Then
                r.Oggetto = True
                r.Motivo = "Impossibile installare l'aggiornamento. Assicurarsi che il programma non sia utilizzato da nessun utente e riprovare."
                Installa = r
                Exit Function
            End If

            'ricerca componenti aggiornamento rilasciati dopo quello scaricato

            'versione installata
            NNNN_VERSION = FileVersionInfo.GetVersionInfo(DirLav & "\Antiriciclaggio.exe").FileVersion

            ' The same highest-folder search as VerificaAggiornamentiLocali, starting from "-1".
            versmin = -1

            dirlivello = Dirlav & "\LiveUpdate.*"

            titlecart = Dir(dirlivello, FileAttribute.Directory)
            Do While titlecart <> ""
                If (GetAttr(Dirlav & "\" & titlecart) And FileAttribute.Directory) = FileAttribute.Directory Then
                    versione = Mid(titlecart, 12)
                    If ConfrontaVersioni(versione, versmin) > 0 Then versmin = versione

                End If
                titlecart = Dir()
            Loop

            'aggiornamento rilasciato dopo quello installato
            If ConfrontaVersioni(versmin, NNNN_VERSION) >= 0 Then

                'file inf aggiornamento
                file_versione = "LiveUpdate." & versmin & ".inf"
                ' pathfilever is the .inf path. Its presence is the condition for installing.
                pathfilever = Dirlav & "\LiveUpdate." & versmin & "\" & file_versione

                titlecart = Dir(pathfilever, FileAttribute.Normal)

                ' Without the .inf nothing is copied or changed.
                If titlecart.Length > 0 Then

                    'file inf aggiornamento presente allora procede alla copia

                    'COPIA DIRECTORY BACKUP
                    pathnamefileBAK = Dirlav & "\Backup." & NNNN_VERSION

                    If Not Directory.Exists(pathnamefileBAK) Then Call MkDir(pathnamefileBAK)

                    ' First pass over the version folder: back up each installed file the update
                    ' will touch.
                    file = Dir(Dirlav & "\LiveUpdate." & versmin & "\*.*", FileAttribute.Normal)

                    Dim point_backup As String

                    Do While file <> ""

                        ' titlecart still holds the .inf name returned by Dir, so the .inf file is
                        ' neither backed up nor copied.
                        If file = titlecart Then GoTo prx
                        pathnamefile = Dirlav & "\" & file

                        If System.IO.File.Exists(pathnamefile) Then

                            SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Backup di " & file & " in corso. Attendere prego...")
                            point_backup = pathnamefileBAK & "\" & file & ".backup"
                            ' An existing backup is never overwritten, so repeated installs keep
                            ' the first backup taken from that installed version.
                            If Not System.IO.File.Exists(point_backup) Then FileCopy(pathnamefile, point_backup)

                        End If
prx:
                        file = Dir()

                    Loop

                    nameapplication = "Antiriciclaggio"

                    ' Second pass over the version folder: copy files into DirLav.
                    file = Dir(Dirlav & "\LiveUpdate." & versmin & "\*.*", FileAttribute.Normal)

                    Do While file <> ""

                        If file = titlecart Then GoTo prxx

                        'verifica se il file è l'applicazione o i filerepo

                        If UCase(file) <> UCase(nameapplication & ".EXE") _
                        And UCase(file) <> UCase(nameapplication & ".PDB") Then


                            ' Antiriciclaggio.exe and .pdb are skipped in this pass and copied
                            ' only after the database update.
                            pathnamefile = Dirlav & "\" & file

                            ' RTF files other than the three named ones are not copied into
                            ' DirLav. They go to each archive's MasterRTF folder later.
                            If UCase(System.IO.Path.GetExtension(file)) = ".RTF" And _
                                    UCase(file) <> UCase("ManualeUso.rtf") And _
                                    UCase(file) <> UCase("DomandeFrequenti.rtf") And _
                                    UCase(file) <> UCase("UltimiAggiornamenti.rtf") Then
                                GoTo prxx
                            End If


                            SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Copia di " & file & " in corso. Attendere prego...")

                            pathnamefileSHV = Dirlav & "\LiveUpdate." & versmin & "\" & file
                            ' The installed file is replaced with the version-folder copy.
                            FileCopy(pathnamefileSHV, pathnamefile)

                            'imposta uguale la data di aggiornamento del modulo
                            infiledest = New System.IO.FileInfo(pathnamefile)
                            infileorig = New System.IO.FileInfo(pathnamefileSHV)
                            ' The copy takes the source's timestamp.
                            infiledest.LastWriteTime = infileorig.LastWriteTime


                        End If
prxx:
                        file = Dir()

                    Loop

                    'Inizio - aggiornamento database 

                    'verifica esistenza archivi 
                    dirarchivi = System.IO.Path.Combine(DirLav, "Archivi")

                    'verifica cartella personalizzata per archivi
                    dirarchivipers = GetSetting("CyvemexAntiriciclaggio", "Settings", "Dirlav", "")
                    ' A non-empty Dirlav setting replaces DirLav\Archivi as the archive folder.
                    If dirarchivipers.Length > 0 Then dirarchivi = dirarchivipers

                    ' Without an archive folder the database step is skipped and the install goes
                    ' straight to the program files.
                    If Not System.IO.Directory.Exists(dirarchivi) Then GoTo finearchivi

                    ' The archives to update are every subfolder starting with "Registro", plus
                    ' "Master".
                    arraydatabase = System.IO.Directory.GetDirectories(dirarchivi, "Registro*")
                    ' UBound of an empty array is -1, so v is never below 0 and the array always
                    ' ends with Master. Example: two Registro folders give UBound 1, v 2, and
                    ' Master at index 2.
                    v = UBound(arraydatabase) + 1
                    ReDim Preserve arraydatabase(v)
                    arraydatabase(v) = System.IO.Path.Combine(dirarchivi, "Master")

                    If arraydatabase.Length > 0 Then


                        Dim OleDbCommandDatabase As OleDb.OleDbCommand

                        For l = 0 To arraydatabase.Length - 1

                            ' A listed folder that does not exist, Master included, is skipped.
                            If Not System.IO.Directory.Exists(arraydatabase(l)) Then GoTo sal


                            'copia la master di zero (quella che va in produzione)

                            FileName = "Antiriciclaggio.mdb"
                            path_db = System.IO.Path.Combine(arraydatabase(l), FileName)

                            ' An archive folder without Antiriciclaggio.mdb is skipped.
                            If Not System.IO.File.Exists(path_db) Then GoTo sal


                            'aggiornamento RTF

                            file = Dir(Dirlav & "\LiveUpdate." & versmin & "\*.rtf", FileAttribute.Normal)

                            ' Per archive, the extra RTF files are copied into its MasterRTF
                            ' folder when that folder exists.
                            Do While file <> ""

                                'verifica se il file è l'applicazione o i filerepo

                                If UCase(System.IO.Path.GetExtension(file)) = ".RTF" And _
                                        UCase(file) <> UCase("ManualeUso.rtf") And _
                                        UCase(file) <> UCase("DomandeFrequenti.rtf") And _
                                        UCase(file) <> UCase("UltimiAggiornamenti.rtf") Then

                                    Dim Pathdirrtf As String
                                    Pathdirrtf = System.IO.Path.Combine(arraydatabase(l), "MasterRTF")

                                    ' Archives without a MasterRTF folder receive no RTF files.
                                    If Not System.IO.Directory.Exists(Pathdirrtf) Then GoTo skipper

                                    Dim pathfiler_rtf As String
                                    pathfiler_rtf = System.IO.Path.Combine(Pathdirrtf, file)

                                    ' An RTF already present in MasterRTF is never overwritten.
                                    If Not System.IO.File.Exists(pathfiler_rtf) Then

                                        SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Copia di " & file & " in corso. Attendere prego...")

                                        pathnamefileSHV = Dirlav & "\LiveUpdate." & versmin & "\" & file

                                        FileCopy(pathnamefileSHV, pathfiler_rtf)

                                        'imposta uguale la data di aggiornamento del modulo
                                        infiledest = New System.IO.FileInfo(pathfiler_rtf)
                                        infileorig = New System.IO.FileInfo(pathnamefileSHV)
                                        infiledest.LastWriteTime = infileorig.LastWriteTime

                                    End If

                                End If
skipper:
                                file = Dir()

                            Loop

                            'Aggiordanmento MASTER.... relativo a aggiornamento LIVELLO DATABASE 

                            If System.IO.File.Exists(Dirlav & "\Service.xml") Then


                                ' Progress text names the archive folder being updated.
                                SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Aggiornamento database " & System.IO.Path.GetDirectoryName(path_db) & " in corso. Attendere prego...")

                                ' A fresh connection, adapter and Crypt object are made for each
                                ' archive, and livdb is reset to 0 so each archive's own level is
                                ' read.
                                OleDbDataAdapterFilemdb = New OleDb.OleDbDataAdapter
                                OleDbConnectionFilemdb = New OleDb.OleDbConnection
                                crypt = New WebUpdate.Crypt
                                pathtempfile = System.IO.Path.GetTempPath
                                livdb = 0

                                Xr = Nothing

                                pathtempfileenc = pathtempfile & "Service.tmp"

                                ' CryptFile writes Service.tmp in the temp folder from Service.xml
                                ' with the given key. The reader below parses that temp file, not
                                ' Service.xml itself.
                                crypt.CryptFile(DirLav & "\Service.xml", "<SERVICE-FILE-KEY>", pathtempfileenc)

                                ' Whitespace nodes are dropped, and a null XmlResolver stops the
                                ' reader from resolving external resources.
                                Xr = New Xml.XmlTextReader(pathtempfileenc)
                                Xr.WhitespaceHandling = Xml.WhitespaceHandling.None
                                Xr.XmlResolver = Nothing
                                ' Each Read advances one node. Only element and end-element nodes
                                ' named livello, database and query are acted on; all other nodes
                                ' pass through.
                                Do While Not Xr.EOF

                                    ' A new Wait object is made for each node, and it is used both
                                    ' after CREATE TABLE and for a query's wait attribute.
                                    ObjWait = New Wait

                                    sqlstr = ""

                                    Xr.Read()
                                    ' The current XML line is kept so the catch can report where a
                                    ' failure happened.
                                    numriga = Xr.LineNumber

                                    Select Case Xr.Name

                                        ' BeginTransaction needs the connection opened by a
                                        ' database element, so a livello element must sit inside
                                        ' one. Its end element writes the new level when it is
                                        ' higher and commits.
                                        Case "livello"
                                            If Xr.NodeType = Xml.XmlNodeType.Element Then
                                                ' CInt into a Short overflows above 32767. That
                                                ' throws, and the catch reports it.
                                                LevelVer = CInt(Xr.GetAttribute("value"))
                                                otr = OleDbConnectionFilemdb.BeginTransaction(IsolationLevel.ReadCommitted)
                                            End If
                                            If Xr.NodeType = Xml.XmlNodeType.EndElement Then
                                                ' Example: livdb 3 and LevelVer 5 run the block's
                                                ' queries and set the level to 5. With LevelVer 3
                                                ' the queries are skipped and an empty transaction
                                                ' is committed.
                                                If livdb < LevelVer Then
                                                    query = "UPDATE Livello_db SET Livello = " & CType(LevelVer, String)
                                                    OleDbCommandDatabase = New OleDb.OleDbCommand(query, OleDbConnectionFilemdb, otr)
                                                    OleDbCommandDatabase.ExecuteNonQuery()
                                                End If
                                                'commit transaction
                                                otr.Commit()
                                            End If

                                        ' The database element opens the archive's mdb, makes sure
                                        ' Livello_db exists, and reads its level into livdb.
                                        Case "database"

                                            If Xr.NodeType = Xml.XmlNodeType.Element Then

                                                Try
                                                    SQLConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & path_db & "; Mode=12; Jet OLEDB:Database Password=<DATABASE-PASSWORD>;"
                                                    OleDbConnectionFilemdb.ConnectionString = SQLConnectionString
                                                    OleDbConnectionFilemdb.Open()
                                                Catch ex As Exception
                                                    ' If the mdb cannot be opened, the install stops
                                                    ' here with Stato "OK" and Oggetto True. The reader
                                                    ' is closed and the temp file removed before
                                                    ' returning.
                                                    r.Oggetto = True
                                                    r.Motivo = "Impossibile installare l'aggiornamento. Assicurarsi che il programma non sia utilizzato da nessun utente e riprovare. Se il problema persiste riavviare il computer su cui risiedono gli archivi e riprovare."
                                                    Xr.Close()
                                                    Try
                                                        Kill(pathtempfileenc)
                                                    Catch ex1 As Exception
                                                    End Try
                                                    Installa = r
                                                    Exit Function
                                                End Try

                                                Try

                                                    ' On a new database this creates Livello_db and
                                                    ' inserts level 0. If the table already exists the
                                                    ' CREATE throws, the error is swallowed, and the
                                                    ' INSERT is skipped, so the stored level is kept.
                                                    query = "CREATE TABLE Livello_db (Livello INT DEFAULT 0)"
                                                    OleDbCommandDatabase = New OleDb.OleDbCommand(query, OleDbConnectionFilemdb, otr)
                                                    OleDbCommandDatabase.ExecuteNonQuery()
                                                    ObjWait.Start(3000)

                                                    query = "INSERT INTO Livello_db (Livello) VALUES(0)"
                                                    OleDbCommandDatabase = New OleDb.OleDbCommand(query, OleDbConnectionFilemdb, otr)
                                                    OleDbCommandDatabase.ExecuteNonQuery()

                                                Catch ex As Exception
                                                End Try

                                                ' Only the first row is read. An empty table leaves
                                                ' livdb at 0.
                                                query = "SELECT * FROM Livello_db"
                                                OleDbDataAdapterFilemdb.SelectCommand = New OleDb.OleDbCommand(query, OleDbConnectionFilemdb, otr)
                                                ' A 300-second timeout applies to the level read.
                                                OleDbDataAdapterFilemdb.SelectCommand.CommandTimeout = 300
                                                DSdb = New DataSet
                                                DSdb.Clear()
                                                dstable = New DataTable("Comodo")
                                                OleDbDataAdapterFilemdb.Fill(dstable)
                                                DSdb.Tables.Add(dstable)
                                                If DSdb.Tables(0).Rows.Count > 0 Then
                                                    dsrow = DSdb.Tables(0).Rows(0)
                                                    livdb = dsrow.Item("Livello")
                                                End If
                                                DSdb = Nothing

                                            End If

                                            ' The end of the database element closes the
                                            ' connection.
                                            If Xr.NodeType = Xml.XmlNodeType.EndElement Then
                                                OleDbConnectionFilemdb.Close()
                                            End If
                                        Case "query"

                                            ' Queries are skipped when the database is already at
                                            ' or above the level of the enclosing livello block.
                                            If livdb >= LevelVer Then GoTo nextq

                                            If Xr.NodeType = Xml.XmlNodeType.Element Then
                                                ' sqlstr keeps the raw statement for the error
                                                ' report, while query receives the placeholder
                                                ' substitution.
                                                sqlstr = Xr.GetAttribute("sql")
                                                query = Xr.GetAttribute("sql")

                                                ' The presence test ignores case, but String.Replace
                                                ' substitutes only exact-case tokens. $ARC$ always
                                                ' means DirLav\Archivi, even when a custom archive
                                                ' folder is set, and $TEMP$ carries the temp path's
                                                ' trailing separator.
                                                If InStr(1, query, "$APP$", CompareMethod.Text) > 0 Then query = query.Replace("$APP$", DirLav)
                                                If InStr(1, query, "$ARC$", CompareMethod.Text) > 0 Then query = query.Replace("$ARC$", System.IO.Path.Combine(DirLav, "Archivi"))
                                                If InStr(1, query, "$TEMP$", CompareMethod.Text) > 0 Then query = query.Replace("$TEMP$", System.IO.Path.GetTempPath)
                                                If InStr(1, query, "$SYSTEM$", CompareMethod.Text) > 0 Then query = query.Replace("$SYSTEM$", Environment.SystemDirectory)

                                                OleDbCommandDatabase = New OleDb.OleDbCommand(query, OleDbConnectionFilemdb, otr)
                                                ' A failing statement throws. The catch then rolls
                                                ' back the open transaction and reports the XML line
                                                ' and the raw SQL.
                                                OleDbCommandDatabase.ExecuteNonQuery()

                                                ' An optional numeric "wait" attribute is passed to
                                                ' the Wait object's Start.
                                                attesa = Xr.GetAttribute("wait")
                                                If IsNumeric(attesa) Then ObjWait.Start(attesa)
                                            End If
                                            sqlstr = ""
nextq:
                                    End Select

                                Loop
                                ' After the whole file is read, the reader is closed and the temp
                                ' file deleted. Continue For then moves to the next archive and
                                ' skips the missing-Service.xml error.
                                Xr.Close()
                                Try
                                    Kill(pathtempfileenc)
                                Catch ex As Exception
                                End Try
                                Continue For

                            End If

                            ' This is reached only when Service.xml is absent. By then the other
                            ' files have been copied to DirLav, but the program exe has not.
                            r.Oggetto = True
                            r.Motivo = "Il file '" & DirLav & "\Service.xml' necessario per l'aggiornamento del database, non è stato trovato." & vbCr & _
                                       "Per risolvere il problema chiudere e riaprire il LiveUpdate Software Antiriciclaggio, connettersi per recuperare il file e successivamente installarlo seguendo le procedure dettate da LiveUpdate."

                            Installa = r
                            Exit Function

                            'Fine - aggiornamento database 
sal:
                        Next

                    End If

finearchivi:
                    ' The program's .pdb is copied after all archives have been updated.
                    pathnamefile = Dirlav & "\LiveUpdate." & versmin & "\" & nameapplication & ".pdb"
                    PathNameFileExeBackup = Dirlav & "\" & nameapplication & ".pdb"
                    If System.IO.File.Exists(pathnamefile) Then

                        SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Copia di " & nameapplication & ".pdb in corso. Attendere prego...")
                        FileCopy(pathnamefile, PathNameFileExeBackup)

                        'imposta uguale la data di aggiornamento del modulo
                        infiledest = New System.IO.FileInfo(PathNameFileExeBackup)
                        infileorig = New System.IO.FileInfo(pathnamefile)
                        infiledest.LastWriteTime = infileorig.LastWriteTime

                    End If


                    'aggiornamento exe

                    pathnamefile = Dirlav & "\LiveUpdate." & versmin & "\" & nameapplication & ".exe"
                    ' The exe is copied last. Because the installed version is read from it, a run
                    ' that fails earlier leaves that version unchanged, and a retry uses the same
                    ' backup folder.
                    PathNameFileExeBackup = Dirlav & "\" & nameapplication & ".exe"
                    If System.IO.File.Exists(pathnamefile) Then
                        SaveSetting("CyvemexAntiriciclaggio", "Temp", "File", "Copia di " & nameapplication & ".exe in corso. Attendere prego...")
                        FileCopy(pathnamefile, PathNameFileExeBackup)
                        'aggiornamento componenti EXE


                        'imposta uguale la data di aggiornamento del modulo
                        infiledest = New System.IO.FileInfo(PathNameFileExeBackup)
                        infileorig = New System.IO.FileInfo(pathnamefile)
                        infiledest.LastWriteTime = infileorig.LastWriteTime
                    End If

                    ' Success is reported with Oggetto True and Stato "OK".
                    r.Oggetto = True
                    r.Motivo = "L'aggiornamento è stato completato correttamente."

                    Installa = r
                    Exit Function

                End If

            End If


        Catch ex As Exception
            ' On any error the pending transaction is rolled back, the connection and reader are
            ' closed, and the temp file is removed. The result then reports the XML line and SQL
            ' being processed.
            Try
                If otr IsNot Nothing Then otr.Rollback()
            Catch ex2 As Exception
            End Try
            If OleDbConnectionFilemdb IsNot Nothing Then OleDbConnectionFilemdb.Close()
            If Xr IsNot Nothing Then Xr.Close()
            Try
                Kill(pathtempfileenc)
            Catch ex1 As Exception
            End Try
            r.Stato = "NO"
            r.Motivo = "ERRORE" & vbCrLf & vbCrLf
            ' numriga and sqlstr come from the last node read. sqlstr is empty unless a query
            ' statement was running.
            r.Motivo = r.Motivo & "Linea XML: " & numriga & vbCrLf
            r.Motivo = r.Motivo & "Query SQL: " & sqlstr
            r.Message = ex.Message
            r.Stack = ex.StackTrace
            Installa = r
        End Try

    End Function

    ''' <summary>
    ''' Returns the extension with its leading dot, for example ".zip", or an empty string when
    ''' there is none.
    ''' </summary>
    Private Function GetExtensionFile(ByVal PathFile As String) As String

        GetExtensionFile = System.IO.Path.GetExtension(PathFile)

    End Function

    ''' <summary>
    ''' Accepts only a single file-name component: not empty, not "." or "..", and containing no
    ''' character from GetInvalidFileNameChars. On Windows that list includes the path separators,
    ''' so "..\x.dll" returns False.
    ''' </summary>
    Private Function IsNomeFileSemplice(ByVal nome As String) As Boolean

        If nome Is Nothing OrElse nome.Length = 0 Then Return False
        If nome = "." OrElse nome = ".." Then Return False
        If nome.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Compares dotted versions part by part, numerically where both parts parse, with missing
    ''' parts read as 0. Example: "2.1.10" against "2.1.9" returns 1, where a plain string
    ''' comparison would rank it lower, and "2.1" equals "2.1.0".
    ''' </summary>
    Private Function ConfrontaVersioni(ByVal a As String, ByVal b As String) As Integer

        ' Appending an empty string turns Nothing into "", which splits into a single empty part.
        Dim pa() As String = (a & "").Split("."c)
        Dim pb() As String = (b & "").Split("."c)
        Dim i As Integer
        Dim sa, sb As String
        Dim na, nb As Long
        For i = 0 To Math.Max(pa.Length, pb.Length) - 1
            ' A part missing from the shorter version counts as "0".
            sa = "0"
            sb = "0"
            If i < pa.Length Then sa = pa(i)
            If i < pb.Length Then sb = pb(i)
            If Long.TryParse(sa, na) AndAlso Long.TryParse(sb, nb) Then
                If na < nb Then Return -1
                If na > nb Then Return 1
            ElseIf sa <> sb Then
                ' When either part is not numeric, the two parts are compared as ordinal strings.
                ' The result's sign matters, not its size, and callers test only whether it is
                ' below, equal to or above 0.
                Return String.CompareOrdinal(sa, sb)
            End If
        Next
        ' All parts were equal numerically or textually.
        Return 0

    End Function


End Class
