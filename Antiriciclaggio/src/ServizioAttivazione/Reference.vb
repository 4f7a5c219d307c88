' Calls a remote SOAP service over HTTP with three operations, AttivaPgm, Rinnovo and
' VerificaRinnovo, each offered as a blocking call and as an asynchronous call that reports back
' through an event. Every call hands the operation name and its arguments, in order, to the base
' protocol's Invoke or InvokeAsync, and casts the first element of the returned object array to
' the reply type. Asynchronous replies pass from a cached callback delegate into a completion-args
' object, whose Result rethrows any stored error. The Url and UseDefaultCredentials properties
' share one flag, so credentials switched on automatically for a localhost address are dropped
' when the address moves off localhost.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServizioAttivazione
    
    ''' <summary>
    ''' Client for the activation service, bound to the SOAP binding named AttivazioneSoap, with its
    ''' endpoint address taken at first from application settings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AttivazioneSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Attivazione
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback delegates, one per asynchronous operation, each created on the first call of
        ''' that operation and reused for every later call.
        ''' </summary>
        Private AttivaPgmOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VerificaRinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor itself switched credentials on for a localhost address,
        ''' which is the one state in which the Url setter may undo them; any explicit
        ''' UseDefaultCredentials assignment, or a non-local starting address, makes it true.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The settings value is only the default endpoint; callers can replace it later
            ' through Url.
            Me.Url = My.MySettings.Default.Antiriciclaggio_ServizioAttivazione_Attivazione
            ' Example: a settings address on host localhost, port 8080, turns default credentials
            ' on and leaves the flag false; port 80, or any other host, leaves credentials
            ' untouched and sets the flag true, so later Url changes never reset them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the property assignment above, because that setter sets the flag
                ' true; resetting it records that the choice was automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are dropped only when all three hold: the current address is local,
                ' they were set automatically, and the new address is not local. Example: moving
                ' from localhost port 8080 to a remote host clears them, while moving to localhost
                ' port 9090 keeps them. The base property is written directly, so the flag stays
                ' false.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check, because the check must read the
                ' old value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any explicit assignment, even of the current value, stops the Url setter from
                ' touching credentials later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised only by the asynchronous calls, and only when a handler is
        ''' attached at the moment the call completes.
        ''' </summary>
        Public Event AttivaPgmCompleted As AttivaPgmCompletedEventHandler
        
        Public Event RinnovoCompleted As RinnovoCompletedEventHandler
        
        Public Event VerificaRinnovoCompleted As VerificaRinnovoCompletedEventHandler
        
        ''' <summary>
        ''' Blocks until the reply arrives. The three strings are sent in this order as wrapped
        ''' request elements, and the reply is deserialized into Risposta; a SOAP fault from the
        ''' service surfaces as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/AttivaPgm", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AttivaPgm(ByVal Nserie As String, ByVal impronta As String, ByVal stringa As String) As Risposta
            Dim results() As Object = Me.Invoke("AttivaPgm", New Object() {Nserie, impronta, stringa})
            Return CType(results(0),Risposta)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so handlers see Nothing in UserState.
        ''' </summary>
        Public Overloads Sub AttivaPgmAsync(ByVal Nserie As String, ByVal impronta As String, ByVal stringa As String)
            Me.AttivaPgmAsync(Nserie, impronta, stringa, Nothing)
        End Sub
        
        Public Overloads Sub AttivaPgmAsync(ByVal Nserie As String, ByVal impronta As String, ByVal stringa As String, ByVal userState As Object)
            ' Built once and cached, so repeated calls share one callback instead of allocating a
            ' new delegate each time.
            If (Me.AttivaPgmOperationCompleted Is Nothing) Then
                Me.AttivaPgmOperationCompleted = AddressOf Me.OnAttivaPgmOperationCompleted
            End If
            ' Returns at once; the base class later calls the cached callback with
            ' InvokeCompletedEventArgs that carry the results, the error, the cancellation state
            ' and userState.
            Me.InvokeAsync("AttivaPgm", New Object() {Nserie, impronta, stringa}, Me.AttivaPgmOperationCompleted, userState)
        End Sub
        
        Private Sub OnAttivaPgmOperationCompleted(ByVal arg As Object)
            ' AttivaPgmCompletedEvent is the hidden field behind the event; with no handler
            ' attached, the reply or error is dropped without ever being read.
            If (Not (Me.AttivaPgmCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged, and reading Result
                ' on the new args rethrows a stored error.
                RaiseEvent AttivaPgmCompleted(Me, New AttivaPgmCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same request shape and reply type as AttivaPgm, sent under the Rinnovo
        ''' operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Rinnovo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Rinnovo(ByVal Nserie As String, ByVal impronta As String, ByVal stringa As String) As Risposta
            Dim results() As Object = Me.Invoke("Rinnovo", New Object() {Nserie, impronta, stringa})
            Return CType(results(0),Risposta)
        End Function
        
        Public Overloads Sub RinnovoAsync(ByVal Nserie As String, ByVal impronta As String, ByVal stringa As String)
            Me.RinnovoAsync(Nserie, impronta, stringa, Nothing)
        End Sub
        
        Public Overloads Sub RinnovoAsync(ByVal Nserie As String, ByVal impronta As String, ByVal stringa As String, ByVal userState As Object)
            If (Me.RinnovoOperationCompleted Is Nothing) Then
                Me.RinnovoOperationCompleted = AddressOf Me.OnRinnovoOperationCompleted
            End If
            Me.InvokeAsync("Rinnovo", New Object() {Nserie, impronta, stringa}, Me.RinnovoOperationCompleted, userState)
        End Sub
        
        Private Sub OnRinnovoOperationCompleted(ByVal arg As Object)
            If (Not (Me.RinnovoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RinnovoCompleted(Me, New RinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a series string and a Date and returns a plain string instead of Risposta; the XML
        ''' serializer writes the Date as an xs:dateTime value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/VerificaRinnovo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerificaRinnovo(ByVal NSerie As String, ByVal DataScadenza As Date) As String
            Dim results() As Object = Me.Invoke("VerificaRinnovo", New Object() {NSerie, DataScadenza})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub VerificaRinnovoAsync(ByVal NSerie As String, ByVal DataScadenza As Date)
            Me.VerificaRinnovoAsync(NSerie, DataScadenza, Nothing)
        End Sub
        
        Public Overloads Sub VerificaRinnovoAsync(ByVal NSerie As String, ByVal DataScadenza As Date, ByVal userState As Object)
            If (Me.VerificaRinnovoOperationCompleted Is Nothing) Then
                Me.VerificaRinnovoOperationCompleted = AddressOf Me.OnVerificaRinnovoOperationCompleted
            End If
            ' The Date is boxed into the argument array after the series string, in the order the
            ' service expects.
            Me.InvokeAsync("VerificaRinnovo", New Object() {NSerie, DataScadenza}, Me.VerificaRinnovoOperationCompleted, userState)
        End Sub
        
        Private Sub OnVerificaRinnovoOperationCompleted(ByVal arg As Object)
            If (Not (Me.VerificaRinnovoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VerificaRinnovoCompleted(Me, New VerificaRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with the
        ''' same userState; its completed event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Null or empty input counts as not local, so no Uri is built for it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws on a relative or malformed address, so a bad settings
            ' value makes the client's constructor fail.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Reply of AttivaPgm and Rinnovo, filled by the XML serializer, with each property mapped to a
    ''' child element of the same name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class Risposta
        
        Private attivazioneField As String
        
        ''' <summary>
        ''' A Date cannot be Nothing, so when its element is absent this field keeps the default
        ''' Date value.
        ''' </summary>
        Private dataScadenzaField As Date
        
        Private messaggioField As String
        
        Public Property Attivazione() As String
            Get
                Return Me.attivazioneField
            End Get
            Set
                Me.attivazioneField = value
            End Set
        End Property
        
        Public Property DataScadenza() As Date
            Get
                Return Me.dataScadenzaField
            End Get
            Set
                Me.dataScadenzaField = value
            End Set
        End Property
        
        Public Property Messaggio() As String
            Get
                Return Me.messaggioField
            End Get
            Set
                Me.messaggioField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for AttivaPgmAsync. The three event-args classes differ only in the type
    ''' that Result casts to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AttivaPgmCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the object array from InvokeCompletedEventArgs; only element 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Risposta
            Get
                ' Throws first if the call failed or was cancelled, so results(0) is read only
                ' after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RinnovoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion args for VerificaRinnovoAsync, whose Result is the plain string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VerificaRinnovoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast gives Nothing when the service sent no value.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
