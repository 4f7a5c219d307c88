' Stands in for Chilkat's ZipEntry class (ChilkatDotNet2 assembly), with only the members that
' Antiriciclaggio calls.
Imports System.IO
Imports System.IO.Compression

Namespace Chilkat

    ''' <summary>
    ''' One entry of a Zip: a file on disk added by AppendFilesEx, or an entry of the archive read
    ''' by OpenZip.
    ''' </summary>
    Public Class ZipEntry

        Private _FileName As String
        Private _SourcePath As String
        Private _ArchiveEntry As ZipArchiveEntry

        Friend Owner As Zip
        Friend Index As Integer

        Friend Sub New(ByVal fileName As String, ByVal sourcePath As String, ByVal archiveEntry As ZipArchiveEntry)
            _FileName = fileName
            _SourcePath = sourcePath
            _ArchiveEntry = archiveEntry
        End Sub

        ''' <summary>
        ''' The entry's name inside the zip, folders separated by "/".
        ''' </summary>
        Public ReadOnly Property FileName() As String
            Get
                Return _FileName
            End Get
        End Property

        ''' <summary>
        ''' The following entry, or Nothing after the last one or once the zip is closed.
        ''' </summary>
        Public Function NextEntry() As ZipEntry
            If Owner Is Nothing Then Return Nothing
            Return Owner.EntryAt(Index + 1)
        End Function

        Friend ReadOnly Property LastWriteTime() As DateTimeOffset
            Get
                If _ArchiveEntry IsNot Nothing Then Return _ArchiveEntry.LastWriteTime
                Return New DateTimeOffset(File.GetLastWriteTime(_SourcePath))
            End Get
        End Property

        Friend Function OpenData() As Stream
            If _ArchiveEntry IsNot Nothing Then Return _ArchiveEntry.Open()
            Return File.OpenRead(_SourcePath)
        End Function

    End Class

End Namespace
