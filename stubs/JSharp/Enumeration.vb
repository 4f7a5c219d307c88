' Stands in for J#'s vjslib: java.util.Enumeration, with only the members that
' Antiriciclaggio/src/SOLNEREXZip calls.
Namespace java.util

    Public Interface Enumeration
        Function hasMoreElements() As Boolean
        Function nextElement() As Object
    End Interface

End Namespace
