' Stands in for the maker's web services, which can't be had: one small HTTP server on 127.0.0.1 that
' answers the document/literal SOAP 1.1 sent by the program's proxies (Antiriciclaggio's ServizioAttivazione,
' ServizioBlackList and webserviceupdate, WebUpdate's webserviceupdate), for the methods the program calls.
' Start: Servizi.exe [port (8731)] [list file (BlackList.xml beside the exe)] [update folder (Aggiornamenti beside the exe)]
' Paths: /Attivazione, /BlackList, /LiveUpdate.
Imports System.IO
Imports System.Net
Imports System.Xml.Linq

Module Servizi

    Friend ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Friend ReadOnly Xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
    Friend ReadOnly Xsd As XNamespace = "http://www.w3.org/2001/XMLSchema"

    Sub Main(ByVal args() As String)
        Dim cartella As String = AppDomain.CurrentDomain.BaseDirectory
        Dim porta As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Dim lista As New BlackList(If(args.Length > 1, args(1), Path.Combine(cartella, "BlackList.xml")))
        Dim aggiornamenti As New LiveUpdate(If(args.Length > 2, args(2), Path.Combine(cartella, "Aggiornamenti")))
        Dim servizi As New Dictionary(Of String, Func(Of XElement, XElement))(StringComparer.OrdinalIgnoreCase) From {
            {"/Attivazione", AddressOf Attivazione.Rispondi},
            {"/BlackList", AddressOf lista.Rispondi},
            {"/LiveUpdate", AddressOf aggiornamenti.Rispondi}}
        Dim ascolto As New HttpListener
        ascolto.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        ascolto.Start()
        Console.WriteLine("Servizi in ascolto su http://127.0.0.1:" & porta & "/ (Attivazione, BlackList, LiveUpdate)")
        Do
            Dim contesto As HttpListenerContext = ascolto.GetContext()
            Try
                Dim corpo As XElement
                Try
                    Dim richiesta As XElement = XDocument.Load(contesto.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
                    Console.WriteLine(contesto.Request.Url.AbsolutePath & " " & richiesta.Name.LocalName)
                    Dim servizio As Func(Of XElement, XElement) = Nothing
                    If Not servizi.TryGetValue(contesto.Request.Url.AbsolutePath.TrimEnd("/"c), servizio) Then
                        Throw New InvalidOperationException("Servizio sconosciuto: " & contesto.Request.Url.AbsolutePath)
                    End If
                    corpo = servizio(richiesta)
                    contesto.Response.StatusCode = 200
                Catch ex As Exception
                    Console.WriteLine("  errore: " & ex.Message)
                    corpo = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
                    contesto.Response.StatusCode = 500
                End Try
                Dim busta As New XDocument(New XElement(Soap + "Envelope",
                    New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                    New XAttribute(XNamespace.Xmlns + "xsi", Xsi.NamespaceName),
                    New XAttribute(XNamespace.Xmlns + "xsd", Xsd.NamespaceName),
                    New XElement(Soap + "Body", corpo)))
                contesto.Response.ContentType = "text/xml; charset=utf-8"
                busta.Save(contesto.Response.OutputStream)
                contesto.Response.Close()
            Catch ex As Exception
                ' The client has gone (an unreadable request whose connection is closed): that request is dropped.
                Console.WriteLine("  richiesta abbandonata: " & ex.Message)
                contesto.Response.Abort()
            End Try
        Loop
    End Sub

    ''' <summary>A request parameter's text, or "" when the proxy left it out (a Nothing string).</summary>
    Friend Function Parametro(ByVal richiesta As XElement, ByVal nome As String) As String
        Dim e As XElement = richiesta.Element(richiesta.Name.Namespace + nome)
        Return If(e Is Nothing, "", e.Value)
    End Function

    ''' <summary>The wrapped literal answer: &lt;MethodResponse&gt;&lt;MethodResult&gt;contenuto&lt;/...&gt;, in the request's namespace.</summary>
    Friend Function Risposta(ByVal richiesta As XElement, ByVal ParamArray contenuto() As Object) As XElement
        Dim n As XName = richiesta.Name
        Return New XElement(n.Namespace + (n.LocalName & "Response"), New XElement(n.Namespace + (n.LocalName & "Result"), contenuto))
    End Function

    Friend Function Sconosciuto(ByVal richiesta As XElement) As Exception
        Return New InvalidOperationException("Metodo non servito: " & richiesta.Name.LocalName)
    End Function

End Module
