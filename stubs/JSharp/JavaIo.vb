' Stands in for J#'s vjslib: java.io.InputStream, OutputStream, FileInputStream and
' FileOutputStream, with only the members that Antiriciclaggio/src/SOLNEREXZip calls. J#'s byte
' is a signed byte, so the buffers are SByte arrays; they are handed to System.IO as the same bytes.
Imports System.IO

Namespace java.io

    ''' <summary>
    ''' Reads from a System.IO stream. read returns -1 at the end, as in Java.
    ''' </summary>
    Public MustInherit Class InputStream

        Private _Stream As Stream

        Friend Sub New(ByVal source As Stream)
            _Stream = source
        End Sub

        Public Function read(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer) As Integer
            If len = 0 Then Return 0
            Dim n As Integer = _Stream.Read(DirectCast(CObj(b), Byte()), off, len)
            Return If(n = 0, -1, n)
        End Function

        Public Sub close()
            _Stream.Dispose()
        End Sub

    End Class

    Public MustInherit Class OutputStream

        Public MustOverride Sub write(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer)

        Public MustOverride Sub close()

    End Class

    Public Class FileInputStream
        Inherits InputStream

        Public Sub New(ByVal name As String)
            MyBase.New(New FileStream(name, FileMode.Open, FileAccess.Read, FileShare.Read))
        End Sub

    End Class

    ''' <summary>
    ''' Creates the file, or empties an existing one.
    ''' </summary>
    Public Class FileOutputStream
        Inherits OutputStream

        Private _Stream As FileStream

        Public Sub New(ByVal name As String)
            _Stream = New FileStream(name, FileMode.Create, FileAccess.Write, FileShare.Read)
        End Sub

        Public Overrides Sub write(ByVal b As SByte(), ByVal off As Integer, ByVal len As Integer)
            _Stream.Write(DirectCast(CObj(b), Byte()), off, len)
        End Sub

        Public Overrides Sub close()
            _Stream.Dispose()
        End Sub

    End Class

End Namespace
