' Stands in for the maker's update web service (webserviceupdate.LiveUpdate, in Antiriciclaggio and WebUpdate): the methods
' the program calls, VersioneNew, FilesNew, DownloadFileNew, Motivo, Motivo2 and Messaggio, answered
' from a folder laid out per application key (the keyApp the caller sends):
'   <folder>\<keyApp>\<version>\*        the files of that update (version as in 1.2.0.0)
'   <folder>\<keyApp>\<version>.txt      its change notes (Motivo, Motivo2)
'   <folder>\<keyApp>\Messaggio.txt      an optional notice (Messaggio)
' The newest version is the highest version folder. Livello (the update level) is not used.
Imports System.IO
Imports System.Xml.Linq

Friend Class LiveUpdate

    Private ReadOnly Cartella As String

    Public Sub New(ByVal cartella As String)
        Me.Cartella = cartella
    End Sub

    Function Rispondi(ByVal richiesta As XElement) As XElement
        Dim ns As XNamespace = richiesta.Name.Namespace
        Dim applicazione As String = Path.Combine(Cartella, Path.GetFileName(Parametro(richiesta, "keyApp")))
        Dim versioni As List(Of Version) = If(Directory.Exists(applicazione),
            (From d In Directory.GetDirectories(applicazione) Let v = Versione(Path.GetFileName(d)) Where v IsNot Nothing Order By v Select v).ToList(),
            New List(Of Version))
        Select Case richiesta.Name.LocalName
            Case "Messaggio"
                Dim avviso As String = Path.Combine(applicazione, "Messaggio.txt")
                Return Esito(richiesta, "OK", New XElement(ns + "Motivo", If(File.Exists(avviso), File.ReadAllText(avviso), "")))
            Case "Motivo", "Motivo2"
                ' Motivo gives the notes of the versions after the one sent; Motivo2 of those that compare to it as asked.
                Dim inviata As Version = Versione(Parametro(richiesta, "versione"))
                If inviata Is Nothing Then Return Esito(richiesta, "NO", New XElement(ns + "Motivo", "Versione non valida: " & Parametro(richiesta, "versione")))
                Dim operatore As String = If(richiesta.Name.LocalName = "Motivo", ">", Parametro(richiesta, "operatoreconfronto"))
                Dim note = From v In versioni Where Confronta(v.CompareTo(inviata), operatore)
                           Let f = Path.Combine(applicazione, v.ToString() & ".txt") Where File.Exists(f) Select File.ReadAllText(f)
                Return Esito(richiesta, "OK", Oggetto(ns, "string", String.Join(vbCrLf, note)))
        End Select
        If versioni.Count = 0 Then Return Esito(richiesta, "NO", New XElement(ns + "Motivo", "Nessun aggiornamento disponibile."))
        Dim ultima As String = Path.Combine(applicazione, versioni.Last().ToString())
        Select Case richiesta.Name.LocalName
            Case "VersioneNew"
                Return Esito(richiesta, "OK", Oggetto(ns, "string", versioni.Last().ToString()))
            Case "FilesNew"
                Return Esito(richiesta, "OK", New XElement(ns + "InfoFile", From f In Directory.GetFiles(ultima) Select InfoFile(ns, f)))
            Case "DownloadFileNew"
                Dim nome As String = Parametro(richiesta, "filename")
                Dim f As String = Path.Combine(ultima, Path.GetFileName(nome))
                If Path.GetFileName(nome) <> nome OrElse Not File.Exists(f) Then
                    Return Esito(richiesta, "NO", New XElement(ns + "Motivo", "File non disponibile: " & nome))
                End If
                Return Esito(richiesta, "OK", Oggetto(ns, "base64Binary", Convert.ToBase64String(File.ReadAllBytes(f))),
                             New XElement(ns + "InfoFile", InfoFile(ns, f)))
        End Select
        Throw Sconosciuto(richiesta)
    End Function

    ''' <summary>A Risposta with its Stato and the other members given.</summary>
    Private Shared Function Esito(ByVal richiesta As XElement, ByVal stato As String, ByVal ParamArray altro() As Object) As XElement
        Return Risposta(richiesta, New XElement(richiesta.Name.Namespace + "Stato", stato), altro)
    End Function

    ''' <summary>Oggetto is declared As Object, so its type goes with it (xsi:type) for the proxy to read a String or a Byte().</summary>
    Private Shared Function Oggetto(ByVal ns As XNamespace, ByVal tipo As String, ByVal valore As String) As XElement
        Return New XElement(ns + "Oggetto", New XAttribute(Xsi + "type", "xsd:" & tipo), valore)
    End Function

    Private Shared Function InfoFile(ByVal ns As XNamespace, ByVal file As String) As XElement
        Dim i As New FileInfo(file)
        Return New XElement(ns + "StrutturaFile", New XElement(ns + "Name", i.Name), New XElement(ns + "Length", i.Length), New XElement(ns + "LastWriteTime", i.LastWriteTime))
    End Function

    Private Shared Function Versione(ByVal testo As String) As Version
        Dim v As Version = Nothing
        Return If(Version.TryParse(testo, v), v, Nothing)
    End Function

    Private Shared Function Confronta(ByVal segno As Integer, ByVal operatore As String) As Boolean
        Select Case operatore
            Case "=" : Return segno = 0
            Case "<>" : Return segno <> 0
            Case "<" : Return segno < 0
            Case "<=" : Return segno <= 0
            Case ">" : Return segno > 0
            Case ">=" : Return segno >= 0
        End Select
        Throw New ArgumentException("Operatore di confronto sconosciuto: " & operatore)
    End Function

End Class
