' Stands in for J#'s vjslib: java.util.zip.ZipOutputStream, with only the members that
' Antiriciclaggio/src/SOLNEREXZip calls. The archive is written by System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace java.util.zip

    ''' <summary>
    ''' Writes an archive to a java.io.OutputStream: putNextEntry starts an entry, write adds to
    ''' it, close finishes the archive and closes the stream it was given.
    ''' </summary>
    Public Class ZipOutputStream
        Inherits java.io.OutputStream

        Private _Archive As ZipArchive
        Private _Entry As Stream

        Public Sub New(ByVal out As java.io.OutputStream)
            _Archive = New ZipArchive(New SinkStream(out), ZipArchiveMode.Create, False)
        End Sub

        ''' <summary>
        ''' Closes the current entry and starts one with the name, method and time of e.
        ''' </summary>
        Public Sub putNextEntry(ByVal e As ZipEntry)
            closeEntry()
            ' A STORED entry is taken here without a size or CRC-32 having been set, unlike
            ' java.util.zip, where putNextEntry throws a ZipException for a STORED entry that
            ' lacks them.
            Dim ae As ZipArchiveEntry = _Archive.CreateEntry(e.getName(), _
                If(e.Method = ZipEntry.STORED, CompressionLevel.NoCompression, CompressionLevel.Optimal))
            If e.Time.HasValue Then ae.LastWriteTime = e.Time.Value
            _Entry = ae.Open()
        End Sub

        Public Sub closeEntry()
            If _Entry IsNot Nothing Then
                _Entry.Dispose()
                _Entry = Nothing
            End If
        End Sub

        Public Overrides Sub write(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer)
            If _Entry Is Nothing Then Throw New ZipException("no current ZIP entry")
            _Entry.Write(DirectCast(CObj(b), Byte()), off, len)
        End Sub

        Public Overrides Sub close()
            If _Archive IsNot Nothing Then
                closeEntry()
                _Archive.Dispose()
                _Archive = Nothing
            End If
        End Sub

        ''' <summary>
        ''' The write-only System.IO view of the java.io.OutputStream that the archive goes to.
        ''' </summary>
        Private Class SinkStream
            Inherits Stream

            Private _Out As java.io.OutputStream

            Public Sub New(ByVal out As java.io.OutputStream)
                _Out = out
            End Sub

            Public Overrides ReadOnly Property CanRead() As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property CanSeek() As Boolean
                Get
                    Return False
                End Get
            End Property

            Public Overrides ReadOnly Property CanWrite() As Boolean
                Get
                    Return True
                End Get
            End Property

            Public Overrides ReadOnly Property Length() As Long
                Get
                    Throw New NotSupportedException()
                End Get
            End Property

            Public Overrides Property Position() As Long
                Get
                    Throw New NotSupportedException()
                End Get
                Set(ByVal value As Long)
                    Throw New NotSupportedException()
                End Set
            End Property

            Public Overrides Sub Write(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
                _Out.write(DirectCast(CObj(buffer), SByte()), offset, count)
            End Sub

            Public Overrides Sub Flush()
            End Sub

            Public Overrides Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
                Throw New NotSupportedException()
            End Function

            Public Overrides Function Seek(ByVal offset As Long, ByVal origin As SeekOrigin) As Long
                Throw New NotSupportedException()
            End Function

            Public Overrides Sub SetLength(ByVal value As Long)
                Throw New NotSupportedException()
            End Sub

            Protected Overrides Sub Dispose(ByVal disposing As Boolean)
                If disposing AndAlso _Out IsNot Nothing Then
                    _Out.close()
                    _Out = Nothing
                End If
                MyBase.Dispose(disposing)
            End Sub
        End Class

    End Class

End Namespace
