' Stands in for J#'s vjslib: java.util.zip.ZipEntry, with only the members that
' Antiriciclaggio/src/SOLNEREXZip calls.
Namespace java.util.zip

    Public Class ZipEntry

        Public Const DEFLATED As Integer = 8
        Friend Const STORED As Integer = 0

        Private _Name As String
        Private _Method As Integer = -1

        ''' <summary>
        ''' The entry's time as read from an archive; Nothing for a new entry, which gets the time
        ''' it is written.
        ''' </summary>
        Friend Time As DateTimeOffset?

        Public Sub New(ByVal name As String)
            If name Is Nothing Then Throw New ArgumentNullException("name")
            _Name = name
        End Sub

        Public Function getName() As String
            Return _Name
        End Function

        ''' <summary>
        ''' A directory entry is one whose name ends with "/".
        ''' </summary>
        Public Function isDirectory() As Boolean
            Return _Name.EndsWith("/")
        End Function

        Public Sub setMethod(ByVal method As Integer)
            If method <> DEFLATED AndAlso method <> STORED Then Throw New ArgumentException("invalid compression method")
            _Method = method
        End Sub

        Public Function getMethod() As Integer
            Return _Method
        End Function

        ''' <summary>
        ''' Nothing to keep: the archive that System.IO.Compression writes sets each entry's sizes
        ''' itself.
        ''' </summary>
        Public Sub setCompressedSize(ByVal csize As Long)
        End Sub

        Friend ReadOnly Property Method() As Integer
            Get
                Return _Method
            End Get
        End Property

    End Class

End Namespace
