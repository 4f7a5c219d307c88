' Calls a remote SOAP list-checking service with two operations. InterrogaListe searches by a name
' and a document number and returns an outcome, three last-update dates and an array of matching
' entries. Dettaglio takes a list string and an ID and returns an outcome with title/value pairs.
' Each operation exists as a blocking call and as an asynchronous call whose reply reaches an
' event through a cached callback and a completion-args object. The reply classes are plain
' property bags filled by the XML serializer, and Url and UseDefaultCredentials share a flag that
' drops automatically enabled credentials when the address leaves localhost.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServizioBlackList
    
    ''' <summary>
    ''' Client for the list service, bound to the SOAP binding named ServiceSoap; endpoint and
    ''' credential handling work the same way as in the activation client.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callbacks cached per operation, built on the first asynchronous call and reused after
        ''' that.
        ''' </summary>
        Private InterrogaListeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DettaglioOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor turned credentials on for a localhost address; any
        ''' explicit UseDefaultCredentials assignment, or a non-local starting address, sets it
        ''' true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The address comes from settings, as for the activation client. While no Url has been set
            ' before this line, the setter's local-address check cannot pass.
            Me.Url = My.MySettings.Default.Antiriciclaggio_ServizioBlackList_Service
            ' Localhost on port 1024 or higher turns default credentials on. The flag is then
            ' reset to false, after the property setter has set it true, to record that the choice
            ' was automatic.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For any other starting address the flag is true, so later Url changes leave
                ' credentials alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: starting on localhost port 8080 with automatic credentials, setting a
                ' remote host clears them, while setting localhost port 9090 keeps them. If the
                ' caller had assigned UseDefaultCredentials itself, nothing is cleared. The base
                ' property is written directly, so the flag stays false.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' Stored only after the check, because the check reads the old address.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Marks the choice as explicit even when the value is unchanged.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by asynchronous calls, and only when a handler is attached at completion
        ''' time.
        ''' </summary>
        Public Event InterrogaListeCompleted As InterrogaListeCompletedEventHandler
        
        Public Event DettaglioCompleted As DettaglioCompletedEventHandler
        
        ''' <summary>
        ''' Blocking search that sends the name and then the document number as wrapped request
        ''' elements, and casts the first result to StrutturaRisposta_Lista. A SOAP fault from the
        ''' service surfaces as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/InterrogaListe", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InterrogaListe(ByVal Nominativo As String, ByVal NumeroDocumento As String) As StrutturaRisposta_Lista
            Dim results() As Object = Me.Invoke("InterrogaListe", New Object() {Nominativo, NumeroDocumento})
            Return CType(results(0),StrutturaRisposta_Lista)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers see Nothing in UserState.
        ''' </summary>
        Public Overloads Sub InterrogaListeAsync(ByVal Nominativo As String, ByVal NumeroDocumento As String)
            Me.InterrogaListeAsync(Nominativo, NumeroDocumento, Nothing)
        End Sub
        
        Public Overloads Sub InterrogaListeAsync(ByVal Nominativo As String, ByVal NumeroDocumento As String, ByVal userState As Object)
            ' Created once, so every call of this operation shares one callback.
            If (Me.InterrogaListeOperationCompleted Is Nothing) Then
                Me.InterrogaListeOperationCompleted = AddressOf Me.OnInterrogaListeOperationCompleted
            End If
            ' Returns immediately; the reply arrives later through the cached callback.
            Me.InvokeAsync("InterrogaListe", New Object() {Nominativo, NumeroDocumento}, Me.InterrogaListeOperationCompleted, userState)
        End Sub
        
        Private Sub OnInterrogaListeOperationCompleted(ByVal arg As Object)
            ' InterrogaListeCompletedEvent is the hidden field behind the event. With no handler
            ' attached, the completed call is ignored and its error is never rethrown.
            If (Not (Me.InterrogaListeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InterrogaListeCompleted(Me, New InterrogaListeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches details for one entry by sending the list string and then the ID, and casts the
        ''' first result to StrutturaRisposta_Dettaglio.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Dettaglio", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Dettaglio(ByVal Lista As String, ByVal ID As String) As StrutturaRisposta_Dettaglio
            Dim results() As Object = Me.Invoke("Dettaglio", New Object() {Lista, ID})
            Return CType(results(0),StrutturaRisposta_Dettaglio)
        End Function
        
        Public Overloads Sub DettaglioAsync(ByVal Lista As String, ByVal ID As String)
            Me.DettaglioAsync(Lista, ID, Nothing)
        End Sub
        
        Public Overloads Sub DettaglioAsync(ByVal Lista As String, ByVal ID As String, ByVal userState As Object)
            If (Me.DettaglioOperationCompleted Is Nothing) Then
                Me.DettaglioOperationCompleted = AddressOf Me.OnDettaglioOperationCompleted
            End If
            ' Both strings are boxed into the argument array in the order the service expects.
            Me.InvokeAsync("Dettaglio", New Object() {Lista, ID}, Me.DettaglioOperationCompleted, userState)
        End Sub
        
        Private Sub OnDettaglioOperationCompleted(ByVal arg As Object)
            If (Not (Me.DettaglioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DettaglioCompleted(Me, New DettaglioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with this userState; its completed event
        ''' then reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws for a relative or malformed address, so a bad settings value stops the
            ' constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Reply of InterrogaListe, holding an outcome string, three last-update dates and the matching
    ''' entries; each property maps to a child element of the same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class StrutturaRisposta_Lista
        
        Private esitoField As String
        
        ''' <summary>
        ''' Date fields cannot be Nothing, so an absent element leaves the default Date value.
        ''' </summary>
        Private ultimoAggiornamentoEUField As Date
        
        Private ultimoAggiornamentoUSAField As Date
        
        Private ultimoAggiornamentoTALEBField As Date
        
        Private listaField() As Struttura_Lista
        
        Public Property Esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
            End Set
        End Property
        
        Public Property UltimoAggiornamentoEU() As Date
            Get
                Return Me.ultimoAggiornamentoEUField
            End Get
            Set
                Me.ultimoAggiornamentoEUField = value
            End Set
        End Property
        
        Public Property UltimoAggiornamentoUSA() As Date
            Get
                Return Me.ultimoAggiornamentoUSAField
            End Get
            Set
                Me.ultimoAggiornamentoUSAField = value
            End Set
        End Property
        
        Public Property UltimoAggiornamentoTALEB() As Date
            Get
                Return Me.ultimoAggiornamentoTALEBField
            End Get
            Set
                Me.ultimoAggiornamentoTALEBField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized as a wrapper element holding one element per entry, and IsNullable false
        ''' means a Nothing entry is left out rather than written as a nil element. The property
        ''' stays Nothing when the reply has no Lista element, and is an empty array when the
        ''' wrapper holds no items.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Lista() As Struttura_Lista()
            Get
                Return Me.listaField
            End Get
            Set
                Me.listaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One match from InterrogaListe, with its type, ID, name and document number all kept as
    ''' strings and not checked.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Struttura_Lista
        
        Private tipoField As String
        
        Private idField As String
        
        Private nominativoField As String
        
        Private numeroDocumentoField As String
        
        Public Property Tipo() As String
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
        
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Nominativo() As String
            Get
                Return Me.nominativoField
            End Get
            Set
                Me.nominativoField = value
            End Set
        End Property
        
        Public Property NumeroDocumento() As String
            Get
                Return Me.numeroDocumentoField
            End Get
            Set
                Me.numeroDocumentoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One title/value pair of a Dettaglio reply; both values are free strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Struttura_Dettaglio
        
        Private titoloField As String
        
        Private valoreField As String
        
        Public Property Titolo() As String
            Get
                Return Me.titoloField
            End Get
            Set
                Me.titoloField = value
            End Set
        End Property
        
        Public Property Valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply of Dettaglio, holding an outcome string plus the detail pairs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class StrutturaRisposta_Dettaglio
        
        Private esitoField As String
        
        Private datiField() As Struttura_Dettaglio
        
        Public Property Esito() As String
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As with Lista in the search reply, Dati is Nothing when its element is absent and empty
        ''' when the wrapper has no items, and Nothing items are not written.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Dati() As Struttura_Dettaglio()
            Get
                Return Me.datiField
            End Get
            Set
                Me.datiField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for InterrogaListeAsync, which keep the raw results array until Result is
    ''' read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InterrogaListeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StrutturaRisposta_Lista
            Get
                ' Throws if the call failed or was cancelled, before element 0 is cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StrutturaRisposta_Lista)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for DettaglioAsync, built the same way as the search ones.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DettaglioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As StrutturaRisposta_Dettaglio
            Get
                ' Runs the same failure check before casting the Dettaglio reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),StrutturaRisposta_Dettaglio)
            End Get
        End Property
    End Class
End Namespace
