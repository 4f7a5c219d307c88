' Stands in for Chilkat's Zip class (ChilkatDotNet2 assembly), with only the members that
' Antiriciclaggio and WebUpdate call. The zip work is done by System.IO.Compression.
' UnlockComponent is the component's licence check: it always refuses.
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Compression

Namespace Chilkat

    ''' <summary>
    ''' A zip held in memory: NewZip starts an empty one, AppendFilesEx adds files from disk (read
    ''' when the zip is written), OpenZip lists an archive on disk (kept open until CloseZip).
    ''' </summary>
    Public Class Zip
        Implements IDisposable

        Private _FileName As String
        Private _Entries As New List(Of ZipEntry)
        Private _Archive As ZipArchive
        Private _LastErrorText As String = ""
        Private _AppendFromDir As String = ""
        Private _PathPrefix As String = ""

        Public ReadOnly Property LastErrorText() As String
            Get
                Return _LastErrorText
            End Get
        End Property

        ''' <summary>
        ''' Base folder for relative patterns given to AppendFilesEx.
        ''' </summary>
        Public Property AppendFromDir() As String
            Get
                Return _AppendFromDir
            End Get
            Set(ByVal Value As String)
                _AppendFromDir = If(Value, "")
            End Set
        End Property

        ''' <summary>
        ''' Put in front of the name of every entry that AppendFilesEx adds.
        ''' </summary>
        Public Property PathPrefix() As String
            Get
                Return _PathPrefix
            End Get
            Set(ByVal Value As String)
                _PathPrefix = If(Value, "")
            End Set
        End Property

        ''' <summary>
        ''' The component licence check. No unlock code is accepted here.
        ''' </summary>
        Public Function UnlockComponent(ByVal unlockCode As String) As Boolean
            _LastErrorText = "UnlockComponent: the Zip component is not licensed on this computer. The unlock code was refused."
            Return False
        End Function

        Public Function NewZip(ByVal zipPath As String) As Boolean
            CloseZip()
            _FileName = zipPath
            _LastErrorText = ""
            Return True
        End Function

        ''' <summary>
        ''' Adds the files matching filePattern ("folder\mask", the folder relative to AppendFromDir
        ''' unless rooted). Entry names are the paths below the pattern's folder, or below
        ''' AppendFromDir when saveExtraPath is set, with PathPrefix in front.
        ''' </summary>
        Public Function AppendFilesEx(ByVal filePattern As String, ByVal recurse As Boolean, ByVal saveExtraPath As Boolean, _
                ByVal archiveOnly As Boolean, ByVal includeHidden As Boolean, ByVal includeSystem As Boolean) As Boolean
            Try
                Dim cut As Integer = Math.Max(filePattern.LastIndexOf("\"c), filePattern.LastIndexOf("/"c))
                Dim dirPart As String = If(cut >= 0, filePattern.Substring(0, cut), "")
                Dim mask As String = filePattern.Substring(cut + 1)
                Dim fromDir As String = _AppendFromDir.TrimEnd("\"c, "/"c)
                Dim searchDir As String

                If Path.IsPathRooted(dirPart) Then
                    searchDir = dirPart
                ElseIf fromDir = "" Then
                    searchDir = If(dirPart = "", ".", dirPart)
                ElseIf dirPart = "" Then
                    searchDir = fromDir
                Else
                    searchDir = fromDir & Path.DirectorySeparatorChar & dirPart
                End If

                Dim nameBase As String = searchDir
                If saveExtraPath AndAlso fromDir <> "" AndAlso searchDir.StartsWith(fromDir, StringComparison.OrdinalIgnoreCase) Then
                    nameBase = fromDir
                End If

                Dim found As String() = Directory.GetFiles(searchDir, If(mask = "", "*", mask), _
                    If(recurse, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly))

                For Each f As String In found
                    Dim attr As FileAttributes = File.GetAttributes(f)
                    If archiveOnly AndAlso (attr And FileAttributes.Archive) = 0 Then Continue For
                    If Not includeHidden AndAlso (attr And FileAttributes.Hidden) <> 0 Then Continue For
                    If Not includeSystem AndAlso (attr And FileAttributes.System) <> 0 Then Continue For

                    Dim rel As String
                    If f.StartsWith(nameBase, StringComparison.OrdinalIgnoreCase) Then
                        rel = f.Substring(nameBase.Length).TrimStart("\"c, "/"c)
                    Else
                        rel = Path.GetFileName(f)
                    End If
                    AddEntry(New ZipEntry(_PathPrefix & rel.Replace("\"c, "/"c), f, Nothing))
                Next
                Return True
            Catch ex As Exception
                _LastErrorText = "AppendFilesEx: " & ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The whole zip as bytes. An empty array means failure, with the reason in LastErrorText.
        ''' </summary>
        Public Function WriteToMemory() As Byte()
            Try
                Using ms As New MemoryStream()
                    WriteTo(ms)
                    Return ms.ToArray()
                End Using
            Catch ex As Exception
                _LastErrorText = "WriteToMemory: " & ex.Message
                Return New Byte() {}
            End Try
        End Function

        ''' <summary>
        ''' Writes the zip to the path given to NewZip or OpenZip.
        ''' </summary>
        Public Function WriteZip() As Boolean
            Try
                If String.IsNullOrEmpty(_FileName) Then Throw New InvalidOperationException("no zip file name: call NewZip first.")
                Using fs As FileStream = File.Create(_FileName)
                    WriteTo(fs)
                End Using
                Return True
            Catch ex As Exception
                _LastErrorText = "WriteZip: " & ex.Message
                Return False
            End Try
        End Function

        Public Function OpenZip(ByVal zipPath As String) As Boolean
            CloseZip()
            Try
                _Archive = ZipFile.OpenRead(zipPath)
                For Each ae As ZipArchiveEntry In _Archive.Entries
                    AddEntry(New ZipEntry(ae.FullName, Nothing, ae))
                Next
                _FileName = zipPath
                Return True
            Catch ex As Exception
                CloseZip()
                _LastErrorText = "OpenZip: " & ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Unzips every file into dirPath, each in the folder its entry names. Returns the number of
        ''' files written, or -1 on failure (reason in LastErrorText).
        ''' </summary>
        Public Function Unzip(ByVal dirPath As String) As Integer
            Return Estrai(dirPath, True, "Unzip")
        End Function

        ''' <summary>
        ''' Unzips every file into dirPath itself, leaving out the folders of the entries. Returns
        ''' the number of files written, or -1 on failure (reason in LastErrorText).
        ''' </summary>
        Public Function UnzipInto(ByVal dirPath As String) As Integer
            Return Estrai(dirPath, False, "UnzipInto")
        End Function

        Private Function Estrai(ByVal dirPath As String, ByVal conCartelle As Boolean, ByVal metodo As String) As Integer
            Try
                Directory.CreateDirectory(dirPath)
                Dim count As Integer = 0
                For Each ze As ZipEntry In _Entries
                    Dim name As String = ze.FileName.Replace("\"c, "/"c)
                    Dim fileOnly As String = name.Substring(name.LastIndexOf("/"c) + 1)
                    If fileOnly = "" Then Continue For
                    Dim target As String = Path.Combine(dirPath, If(conCartelle, name, fileOnly))
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    Using src As Stream = ze.OpenData(), dst As FileStream = File.Create(target)
                        src.CopyTo(dst)
                    End Using
                    count += 1
                Next
                Return count
            Catch ex As Exception
                _LastErrorText = metodo & ": " & ex.Message
                Return -1
            End Try
        End Function

        Public Function FirstEntry() As ZipEntry
            Return EntryAt(0)
        End Function

        ''' <summary>
        ''' Drops the entries and releases an archive opened by OpenZip.
        ''' </summary>
        Public Sub CloseZip()
            If _Archive IsNot Nothing Then
                _Archive.Dispose()
                _Archive = Nothing
            End If
            For Each ze As ZipEntry In _Entries
                ze.Owner = Nothing
            Next
            _Entries.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseZip()
        End Sub

        Friend Function EntryAt(ByVal index As Integer) As ZipEntry
            If index >= 0 AndAlso index < _Entries.Count Then Return _Entries(index)
            Return Nothing
        End Function

        Private Sub AddEntry(ByVal ze As ZipEntry)
            ze.Owner = Me
            ze.Index = _Entries.Count
            _Entries.Add(ze)
        End Sub

        Private Sub WriteTo(ByVal target As Stream)
            Using archive As New ZipArchive(target, ZipArchiveMode.Create, True)
                For Each ze As ZipEntry In _Entries
                    Dim ae As ZipArchiveEntry = archive.CreateEntry(ze.FileName, CompressionLevel.Optimal)
                    ae.LastWriteTime = ze.LastWriteTime
                    Using src As Stream = ze.OpenData(), dst As Stream = ae.Open()
                        src.CopyTo(dst)
                    End Using
                Next
            End Using
        End Sub

    End Class

End Namespace
