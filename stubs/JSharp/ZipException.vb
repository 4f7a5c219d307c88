' Stands in for J#'s vjslib: java.util.zip.ZipException, with only the members that
' Antiriciclaggio/src/SOLNEREXZip calls.
Namespace java.util.zip

    Public Class ZipException
        Inherits System.IO.IOException

        Public Sub New(ByVal s As String)
            MyBase.New(s)
        End Sub

    End Class

End Namespace
