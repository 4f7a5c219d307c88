' A SOAP client for a remote update service whose operations all return a Risposta object. Each
' operation has three parts. A blocking function sends the call through Invoke. An XAsync pair
' starts it through InvokeAsync. A private completion handler turns the base class's callback into
' a typed public event. The constructor reads the endpoint from application settings. The shadowed
' Url and UseDefaultCredentials properties share one flag, which decides whether switching away
' from a high-port localhost endpoint turns off the default credentials. Handlers must be attached
' to an XCompleted event before the matching XAsync call, or the result and any error are dropped.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace webserviceupdate
    
    ''' <summary>
    ''' Calls are serialized as document/literal wrapped SOAP under one binding namespace. Every
    ''' method's action, request and response namespace below must agree with it and with the
    ''' server. Transport, serialization and fault handling come from SoapHttpClientProtocol.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LiveUpdateSoap", [Namespace]:="http://tempuri.org/WebServiceUpdate/Main")>  _
    Public Class LiveUpdate
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion delegates like this one are created on the first asynchronous call of their
        ''' operation and then reused. Each operation keeps a single delegate, no matter how many
        ''' calls are started.
        ''' </summary>
        Private VersioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VersioneNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FilesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FilesNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private FilesNew2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private MotivoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Motivo2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DownloadFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DownloadFileNewOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MessaggioOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tells the Url setter whether UseDefaultCredentials was set by a caller or only switched
        ''' on automatically for a local endpoint. True means the Url setter never touches
        ''' credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor must run first so the protocol is initialised before the
            ' shadowed Url setter uses it.
            MyBase.New
            ' This goes through the shadowed Url setter. The base Url is still empty here, so the
            ' local-endpoint test inside the setter is false and only the address is stored. A
            ' malformed setting makes the Uri parse in IsLocalFileSystemWebService throw, and
            ' construction fails.
            Me.Url = Global.Antiriciclaggio.My.MySettings.Default.Antiriciclaggio_webserviceupdate_LiveUpdate
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed setter also sets the flag to true, which is why the next line must
                ' come after it to clear the flag again.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Marking non-local endpoints as explicit stops later Url changes from ever
                ' resetting credentials that a caller chooses.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url, so this logic only runs when the variable is typed as
        ''' LiveUpdate. It does not run through a SoapHttpClientProtocol reference.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the object was built for localhost:8080, so credentials were switched
                ' on automatically and the flag is false. Setting Url to a remote host makes all
                ' three tests pass, and the automatic credentials are dropped. If a caller had set
                ' UseDefaultCredentials, or the new URL is also local, nothing changes.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the flag stays false and a later
                    ' move back to localhost does not switch credentials on again.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, even of the current value, counts as explicit and shuts off the
        ''' automatic behaviour in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event VersioneCompleted As VersioneCompletedEventHandler
        
        '''<remarks/>
        Public Event VersioneNewCompleted As VersioneNewCompletedEventHandler
        
        '''<remarks/>
        Public Event FilesCompleted As FilesCompletedEventHandler
        
        '''<remarks/>
        Public Event FilesNewCompleted As FilesNewCompletedEventHandler
        
        '''<remarks/>
        Public Event FilesNew2Completed As FilesNew2CompletedEventHandler
        
        '''<remarks/>
        Public Event MotivoCompleted As MotivoCompletedEventHandler
        
        '''<remarks/>
        Public Event Motivo2Completed As Motivo2CompletedEventHandler
        
        '''<remarks/>
        Public Event DownloadFileCompleted As DownloadFileCompletedEventHandler
        
        '''<remarks/>
        Public Event DownloadFileNewCompleted As DownloadFileNewCompletedEventHandler
        
        '''<remarks/>
        Public Event MessaggioCompleted As MessaggioCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/Versione", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Versione(ByVal keyApp As String) As Risposta
            ' Invoke finds the method by this name and its SOAP attribute and sends the arguments
            ' in array order, which must match the signature. It blocks until the reply arrives. A
            ' SOAP fault or transport failure comes back as an exception, not as a Risposta. The
            ' wrapped reply's single return element is results(0).
            Dim results() As Object = Me.Invoke("Versione", New Object() {keyApp})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersioneAsync(ByVal keyApp As String)
            ' Sends Nothing as userState, so this call cannot be singled out later through
            ' CancelAsync.
            Me.VersioneAsync(keyApp, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersioneAsync(ByVal keyApp As String, ByVal userState As Object)
            ' Lazy creation means no delegate is allocated for operations that are never called
            ' asynchronously.
            If (Me.VersioneOperationCompleted Is Nothing) Then
                Me.VersioneOperationCompleted = AddressOf Me.OnVersioneOperationCompleted
            End If
            ' This returns at once. The completion delegate is later posted through the
            ' synchronization context captured when the call started, so on a UI thread the event
            ' arrives on that thread.
            Me.InvokeAsync("Versione", New Object() {keyApp}, Me.VersioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersioneOperationCompleted(ByVal arg As Object)
            ' VersioneCompletedEvent is the hidden backing field that VB creates for the event.
            ' When nothing is subscribed, the reply, including any Error, is discarded without
            ' notice.
            If (Not (Me.VersioneCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs to this callback. The cast
                ' only narrows the Object parameter the delegate signature requires.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed as the whole array. The error, cancel flag and userState go
                ' along unchanged, so callers must check Error and Cancelled before they read a
                ' result.
                RaiseEvent VersioneCompleted(Me, New VersioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/VersioneNew", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersioneNew(ByVal keyApp As String, ByVal Livello As Short) As Risposta
            ' Livello is sent as a Short, second in the array. Values outside the Short range
            ' cannot reach this call because VB's conversion throws first at the caller.
            Dim results() As Object = Me.Invoke("VersioneNew", New Object() {keyApp, Livello})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersioneNewAsync(ByVal keyApp As String, ByVal Livello As Short)
            Me.VersioneNewAsync(keyApp, Livello, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersioneNewAsync(ByVal keyApp As String, ByVal Livello As Short, ByVal userState As Object)
            If (Me.VersioneNewOperationCompleted Is Nothing) Then
                Me.VersioneNewOperationCompleted = AddressOf Me.OnVersioneNewOperationCompleted
            End If
            ' The argument array here must list the same values in the same order as the
            ' synchronous VersioneNew. If they differ, the asynchronous path sends a different
            ' request.
            Me.InvokeAsync("VersioneNew", New Object() {keyApp, Livello}, Me.VersioneNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersioneNewOperationCompleted(ByVal arg As Object)
            ' Same subscriber check as the other handlers: no VersioneNewCompleted handler means
            ' the reply is dropped.
            If (Not (Me.VersioneNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersioneNewCompleted(Me, New VersioneNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/Files", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Files(ByVal keyApp As String) As Risposta
            ' Same request shape as Versione under another operation name. The reply's InfoFile
            ' array, if the server fills it, is where file details end up.
            Dim results() As Object = Me.Invoke("Files", New Object() {keyApp})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FilesAsync(ByVal keyApp As String)
            Me.FilesAsync(keyApp, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FilesAsync(ByVal keyApp As String, ByVal userState As Object)
            If (Me.FilesOperationCompleted Is Nothing) Then
                Me.FilesOperationCompleted = AddressOf Me.OnFilesOperationCompleted
            End If
            ' Starts Files in the background. The outcome arrives only through FilesCompleted,
            ' raised by the handler below.
            Me.InvokeAsync("Files", New Object() {keyApp}, Me.FilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnFilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.FilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FilesCompleted(Me, New FilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/FilesNew", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FilesNew(ByVal keyApp As String, ByVal Livello As Short) As Risposta
            ' FilesNew adds the Short Livello, sent after keyApp, as in VersioneNew.
            Dim results() As Object = Me.Invoke("FilesNew", New Object() {keyApp, Livello})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FilesNewAsync(ByVal keyApp As String, ByVal Livello As Short)
            Me.FilesNewAsync(keyApp, Livello, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FilesNewAsync(ByVal keyApp As String, ByVal Livello As Short, ByVal userState As Object)
            If (Me.FilesNewOperationCompleted Is Nothing) Then
                Me.FilesNewOperationCompleted = AddressOf Me.OnFilesNewOperationCompleted
            End If
            ' Keeping keyApp then Livello matches the order Invoke uses in FilesNew.
            Me.InvokeAsync("FilesNew", New Object() {keyApp, Livello}, Me.FilesNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnFilesNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.FilesNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FilesNewCompleted(Me, New FilesNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/FilesNew2", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FilesNew2(ByVal keyApp As String, ByVal Livello As Short, ByVal NSerie As String) As Risposta
            ' Three arguments in the fixed order keyApp, Livello, NSerie. A Nothing NSerie is
            ' serialized by the base class rather than rejected here.
            Dim results() As Object = Me.Invoke("FilesNew2", New Object() {keyApp, Livello, NSerie})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FilesNew2Async(ByVal keyApp As String, ByVal Livello As Short, ByVal NSerie As String)
            Me.FilesNew2Async(keyApp, Livello, NSerie, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FilesNew2Async(ByVal keyApp As String, ByVal Livello As Short, ByVal NSerie As String, ByVal userState As Object)
            If (Me.FilesNew2OperationCompleted Is Nothing) Then
                Me.FilesNew2OperationCompleted = AddressOf Me.OnFilesNew2OperationCompleted
            End If
            ' The four-argument overload shares the lazily created FilesNew2 delegate with every
            ' later FilesNew2Async call on this instance.
            Me.InvokeAsync("FilesNew2", New Object() {keyApp, Livello, NSerie}, Me.FilesNew2OperationCompleted, userState)
        End Sub
        
        Private Sub OnFilesNew2OperationCompleted(ByVal arg As Object)
            If (Not (Me.FilesNew2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FilesNew2Completed(Me, New FilesNew2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/Motivo", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Motivo(ByVal keyApp As String, ByVal versione As String) As Risposta
            ' The second argument is the method parameter versione, which is unrelated to the
            ' Versione operation. It is only a string value sent after keyApp.
            Dim results() As Object = Me.Invoke("Motivo", New Object() {keyApp, versione})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MotivoAsync(ByVal keyApp As String, ByVal versione As String)
            Me.MotivoAsync(keyApp, versione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MotivoAsync(ByVal keyApp As String, ByVal versione As String, ByVal userState As Object)
            If (Me.MotivoOperationCompleted Is Nothing) Then
                Me.MotivoOperationCompleted = AddressOf Me.OnMotivoOperationCompleted
            End If
            ' Like every XAsync method, this does not check whether an earlier Motivo call is
            ' still pending. Overlapping calls are told apart only by their userState.
            Me.InvokeAsync("Motivo", New Object() {keyApp, versione}, Me.MotivoOperationCompleted, userState)
        End Sub
        
        Private Sub OnMotivoOperationCompleted(ByVal arg As Object)
            If (Not (Me.MotivoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MotivoCompleted(Me, New MotivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/Motivo2", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Motivo2(ByVal keyApp As String, ByVal versione As String, ByVal operatoreconfronto As String) As Risposta
            ' Motivo2 sends operatoreconfronto as a third string after versione. No check is made
            ' on its content before sending.
            Dim results() As Object = Me.Invoke("Motivo2", New Object() {keyApp, versione, operatoreconfronto})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub Motivo2Async(ByVal keyApp As String, ByVal versione As String, ByVal operatoreconfronto As String)
            Me.Motivo2Async(keyApp, versione, operatoreconfronto, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub Motivo2Async(ByVal keyApp As String, ByVal versione As String, ByVal operatoreconfronto As String, ByVal userState As Object)
            If (Me.Motivo2OperationCompleted Is Nothing) Then
                Me.Motivo2OperationCompleted = AddressOf Me.OnMotivo2OperationCompleted
            End If
            ' The array matches Motivo2's parameter order, keeping both paths sending the same
            ' request.
            Me.InvokeAsync("Motivo2", New Object() {keyApp, versione, operatoreconfronto}, Me.Motivo2OperationCompleted, userState)
        End Sub
        
        Private Sub OnMotivo2OperationCompleted(ByVal arg As Object)
            If (Not (Me.Motivo2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Motivo2Completed(Me, New Motivo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/DownloadFile", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadFile(ByVal keyApp As String, ByVal filename As String) As Risposta
            ' The file name is sent as given, with no path or content check here. Any file data or
            ' error text comes back inside the Risposta.
            Dim results() As Object = Me.Invoke("DownloadFile", New Object() {keyApp, filename})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DownloadFileAsync(ByVal keyApp As String, ByVal filename As String)
            Me.DownloadFileAsync(keyApp, filename, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DownloadFileAsync(ByVal keyApp As String, ByVal filename As String, ByVal userState As Object)
            If (Me.DownloadFileOperationCompleted Is Nothing) Then
                Me.DownloadFileOperationCompleted = AddressOf Me.OnDownloadFileOperationCompleted
            End If
            ' Results of this call come back only through DownloadFileCompleted.
            Me.InvokeAsync("DownloadFile", New Object() {keyApp, filename}, Me.DownloadFileOperationCompleted, userState)
        End Sub
        
        Private Sub OnDownloadFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.DownloadFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DownloadFileCompleted(Me, New DownloadFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/DownloadFileNew", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DownloadFileNew(ByVal keyApp As String, ByVal filename As String, ByVal Livello As Short) As Risposta
            ' Argument order here is keyApp, filename, Livello, which differs from FilesNew, where
            ' Livello comes second.
            Dim results() As Object = Me.Invoke("DownloadFileNew", New Object() {keyApp, filename, Livello})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DownloadFileNewAsync(ByVal keyApp As String, ByVal filename As String, ByVal Livello As Short)
            Me.DownloadFileNewAsync(keyApp, filename, Livello, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DownloadFileNewAsync(ByVal keyApp As String, ByVal filename As String, ByVal Livello As Short, ByVal userState As Object)
            If (Me.DownloadFileNewOperationCompleted Is Nothing) Then
                Me.DownloadFileNewOperationCompleted = AddressOf Me.OnDownloadFileNewOperationCompleted
            End If
            ' The same three values in the same order as DownloadFileNew, so a swap would change
            ' the request sent.
            Me.InvokeAsync("DownloadFileNew", New Object() {keyApp, filename, Livello}, Me.DownloadFileNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnDownloadFileNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.DownloadFileNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DownloadFileNewCompleted(Me, New DownloadFileNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/Messaggio", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Messaggio(ByVal keyApp As String, ByVal NSerie As String) As Risposta
            ' Same keyApp-then-NSerie pattern as FilesNew2, without the Livello value.
            Dim results() As Object = Me.Invoke("Messaggio", New Object() {keyApp, NSerie})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MessaggioAsync(ByVal keyApp As String, ByVal NSerie As String)
            Me.MessaggioAsync(keyApp, NSerie, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MessaggioAsync(ByVal keyApp As String, ByVal NSerie As String, ByVal userState As Object)
            If (Me.MessaggioOperationCompleted Is Nothing) Then
                Me.MessaggioOperationCompleted = AddressOf Me.OnMessaggioOperationCompleted
            End If
            ' Last of the asynchronous starters. Its outcome is reported through
            ' MessaggioCompleted.
            Me.InvokeAsync("Messaggio", New Object() {keyApp, NSerie}, Me.MessaggioOperationCompleted, userState)
        End Sub
        
        Private Sub OnMessaggioOperationCompleted(ByVal arg As Object)
            ' A handler attached after the reply has arrived does not receive this earlier result.
            If (Not (Me.MessaggioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MessaggioCompleted(Me, New MessaggioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call started with this same userState object. Its XCompleted
            ' event is still raised, with Cancelled set to true.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns false before any parsing. Otherwise the string must be an absolute
            ' URI or the Uri constructor below throws.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebServiceUpdate/Main")>  _
    Public Class Risposta
        
        ''' <summary>
        ''' These fields back the public properties that XmlSerializer reads and writes as elements
        ''' in the namespace given in XmlTypeAttribute. Any member missing from the reply stays
        ''' Nothing.
        ''' </summary>
        Private stackField As String
        
        Private statoField As String
        
        Private motivoField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' Declared as Object, so its runtime type depends on the type information in the reply.
        ''' Callers should check the type before casting.
        ''' </summary>
        Private oggettoField As Object
        
        ''' <summary>
        ''' Stays Nothing when the reply has no InfoFile element. IsNullable false on the items
        ''' means array entries are never written as nil elements.
        ''' </summary>
        Private infoFileField() As StrutturaFile
        
        '''<remarks/>
        Public Property Stack() As String
            Get
                Return Me.stackField
            End Get
            Set
                Me.stackField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Stato() As String
            Get
                ' Stato is free text holding whatever the server sent. No value is validated or
                ' mapped here.
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Motivo() As String
            Get
                Return Me.motivoField
            End Get
            Set
                Me.motivoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Message() As String
            Get
                Return Me.messageField
            End Get
            Set
                Me.messageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Oggetto() As Object
            Get
                Return Me.oggettoField
            End Get
            Set
                Me.oggettoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property InfoFile() As StrutturaFile()
            Get
                ' Returns the stored array itself, not a copy, so changes a caller makes to its
                ' elements show up in this Risposta.
                Return Me.infoFileField
            End Get
            Set
                Me.infoFileField = value
            End Set
        End Property
    End Class
    
End Namespace
