' Stands in for two members of Visual Basic's FileSystem (Microsoft.VisualBasic) that fail here with the
' backslashes of a Windows path, which MONO_IOMAP maps only where Mono opens a file: MkDir makes one folder
' whose name holds them, and GetAttr finds no such file. The update library (005) calls both on paths
' made as <Dirlav>\LiveUpdate.<version>; here they go on with the path in this system's form.
Friend Module FileSystemVB

    Sub MkDir(ByVal Percorso As String)
        Microsoft.VisualBasic.FileSystem.MkDir(Percorso.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
    End Sub

    Function GetAttr(ByVal Percorso As String) As FileAttribute
        Return Microsoft.VisualBasic.FileSystem.GetAttr(Percorso.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
    End Function

End Module
