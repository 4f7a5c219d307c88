' Declares a module-wide FileStream array and the reply structures Risposta and StrutturaFile,
' whose fields largely match the web service reply types in webserviceupdate.
Imports System.Collections.Generic
Imports ChilkatDotNet2
Module Module1

    Public _fs() As IO.FileStream
End Module
Public Structure Risposta
    Public Stack As String
    Public Stato As String
    Public Motivo As String
    Public Message As String
    Public Oggetto As Object
    Public MotivoAggiornamento As String
    Public InfoFile() As StrutturaFile

End Structure
Public Structure StrutturaFile
    Public Name As String
    Public Length As Long
    Public LastWriteTime As DateTime
End Structure
