' Stands in for J#'s vjslib: java.util.zip.ZipFile, with only the members that
' Antiriciclaggio/src/SOLNEREXZip calls. The archive is read by System.IO.Compression.
Imports System.Collections.Generic
Imports System.IO
Imports System.IO.Compression

Namespace java.util.zip

    ''' <summary>
    ''' An archive opened for reading. The list of entries is read when it opens and stays available
    ''' after close; reading an entry's data needs it open.
    ''' </summary>
    Public Class ZipFile

        Private _Name As String
        Private _Archive As ZipArchive
        Private _Entries As New List(Of ZipEntry)

        Public Sub New(ByVal name As String)
            _Name = name
            Dim fs As New FileStream(name, FileMode.Open, FileAccess.Read, FileShare.Read)
            Try
                _Archive = New ZipArchive(fs, ZipArchiveMode.Read, False)
            Catch ex As InvalidDataException
                fs.Dispose()
                Throw New ZipException(ex.Message)
            End Try
            For Each ae As ZipArchiveEntry In _Archive.Entries
                Dim ze As New ZipEntry(ae.FullName)
                ze.Time = ae.LastWriteTime
                _Entries.Add(ze)
            Next
        End Sub

        Public Function getName() As String
            Return _Name
        End Function

        Public Function entries() As java.util.Enumeration
            Return New EntryEnumeration(_Entries.ToArray())
        End Function

        ''' <summary>
        ''' The data of the entry of that name, or Nothing when the archive holds none.
        ''' </summary>
        Public Function getInputStream(ByVal entry As ZipEntry) As java.io.InputStream
            If _Archive Is Nothing Then Throw New InvalidOperationException("zip file closed")
            Dim ae As ZipArchiveEntry = _Archive.GetEntry(entry.getName())
            If ae Is Nothing Then Return Nothing
            Return New EntryInputStream(ae.Open())
        End Function

        Public Sub close()
            If _Archive IsNot Nothing Then
                _Archive.Dispose()
                _Archive = Nothing
            End If
        End Sub

        Private Class EntryEnumeration
            Implements java.util.Enumeration

            Private _Items As ZipEntry()
            Private _Next As Integer

            Public Sub New(ByVal items As ZipEntry())
                _Items = items
            End Sub

            Public Function hasMoreElements() As Boolean Implements java.util.Enumeration.hasMoreElements
                Return _Next < _Items.Length
            End Function

            Public Function nextElement() As Object Implements java.util.Enumeration.nextElement
                If _Next >= _Items.Length Then Throw New InvalidOperationException("no more entries")
                _Next += 1
                Return _Items(_Next - 1)
            End Function
        End Class

        Private Class EntryInputStream
            Inherits java.io.InputStream

            Public Sub New(ByVal source As Stream)
                MyBase.New(source)
            End Sub
        End Class

    End Class

End Namespace
