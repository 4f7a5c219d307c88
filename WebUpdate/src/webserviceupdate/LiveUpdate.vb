' Wraps a SOAP web service in a client class with ten remote operations, each taking a keyApp
' string plus up to two further arguments and returning a Risposta. Every operation comes in three
' forms that share one transport, the inherited SoapHttpClientProtocol: a blocking call through
' Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and an event form through
' InvokeAsync. In the event form, a completion callback is cached in a per-operation field, and a
' private handler raises the matching Completed event. The endpoint address is read from
' application settings at construction. The Url and UseDefaultCredentials properties share a flag
' that decides whether default credentials, turned on automatically for a localhost address, are
' turned off again when the address moves elsewhere. Option Strict Off permits late binding and
' implicit narrowing anywhere below, while Option Explicit On still requires every variable to be
' declared.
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
    ''' The binding name and namespace given here, together with the per-method SoapDocumentMethod
    ''' attributes, fix the SOAP action and the XML element namespaces of every request. Renaming a
    ''' method therefore does not change what is sent on the wire, because the operation name passed
    ''' to Invoke is a string literal. DebuggerStepThrough makes the debugger step over these
    ''' members, and DesignerCategory "code" keeps the designer from opening the class as a
    ''' component surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="LiveUpdateSoap", [Namespace]:="http://tempuri.org/WebServiceUpdate/Main")>  _
    Public Class LiveUpdate
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these ten SendOrPostCallback fields starts as Nothing and is filled the first
        ''' time its XxxAsync overload runs. Later async calls for the same operation then reuse one
        ''' delegate instead of allocating a new one per call.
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
        ''' True once UseDefaultCredentials has been assigned through this class's own property, or
        ''' once the constructor started on a non-local address. While true, the Url setter leaves
        ''' UseDefaultCredentials alone. While false, default credentials were switched on only
        ''' because the address was local, and the Url setter may switch them off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below, so the credential rule
            ' applies to the starting address as well; the settings value must be an absolute URI
            ' or IsLocalFileSystemWebService will throw.
            Me.Url = Global.WebUpdate.My.MySettings.Default.WebUpdate_webserviceupdate_LiveUpdate
            ' Example: with a setting of a localhost address on port 8080, this branch is taken
            ' and default credentials are used; with port 80 or any other host, the Else branch
            ' runs.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, which sets the flag to True
                ' as a side effect.
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above, because that assignment sets the flag to
                ' True. Clearing it here marks the credentials as automatic, so a later move to a
                ' remote address can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local start marks the credentials as explicitly chosen. As a result, a
                ' later Url change never clears UseDefaultCredentials, even after a round trip
                ' through a localhost address.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the inherited Url so that changing the endpoint can also reset automatically
        ''' enabled default credentials. Code that holds the object as the base type bypasses this
        ''' setter.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is localhost on port 1024 or
                ' above, the credentials were not set explicitly, and the new address is not such
                ' a localhost address. For example, changing from localhost:8080 to a remote host
                ' clears the credentials, while changing from localhost:8080 to localhost:9090
                ' keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes to the base property directly, so the explicit-set flag stays False.
                    ' Moving back to a local address later does not turn the credentials on again,
                    ' because only the constructor does that.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old address is checked before this assignment, which is why MyBase.Url is
                ' still the previous value in the condition above.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed only so that any assignment made through this class is recorded as explicit,
        ''' which stops the Url setter from overriding the caller's choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set after the base assignment; from now on the Url setter never clears
                ' UseDefaultCredentials, whether the value given was True or False.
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
            ' Invoke blocks until the response arrives or the inherited Timeout expires. The
            ' arguments are serialized in array order, so this order must match the parameter
            ' order of the service operation. Server faults surface as SoapException and transport
            ' failures as WebException.
            Dim results() As Object = Me.Invoke("Versione", New Object() {keyApp})
            ' Index 0 holds the return value. A Nothing result stays Nothing after CType, and an
            ' object of another type raises InvalidCastException.
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginVersione(ByVal keyApp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; the callback, if any, runs when the exchange finishes, and
            ' EndVersione must then be called with the returned IAsyncResult to get the value or
            ' the exception.
            Return Me.BeginInvoke("Versione", New Object() {keyApp}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndVersione(ByVal asyncResult As System.IAsyncResult) As Risposta
            ' EndInvoke waits if the call is still running and rethrows any error from the call
            ' here rather than in the callback.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersioneAsync(ByVal keyApp As String)
            ' Passing Nothing as userState means the call cannot be singled out later through
            ' CancelAsync.
            Me.VersioneAsync(keyApp, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersioneAsync(ByVal keyApp As String, ByVal userState As Object)
            ' Lazily created once per instance, so every VersioneAsync call shares the same
            ' completion delegate.
            If (Me.VersioneOperationCompleted Is Nothing) Then
                Me.VersioneOperationCompleted = AddressOf Me.OnVersioneOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context, so on a Windows Forms or
            ' WPF UI thread the completion handler, and hence the VersioneCompleted event, runs
            ' back on that thread.
            Me.InvokeAsync("Versione", New Object() {keyApp}, Me.VersioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersioneOperationCompleted(ByVal arg As Object)
            ' VersioneCompletedEvent is the backing delegate that VB creates for the event; when
            ' no handler is attached, the result, including any error, is dropped without notice.
            If (Not (Me.VersioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over along with the error, the cancellation
                ' flag and the caller's userState, so handlers can tell concurrent calls apart by
                ' userState.
                RaiseEvent VersioneCompleted(Me, New VersioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/VersioneNew", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VersioneNew(ByVal keyApp As String, ByVal Livello As Short) As Risposta
            ' Livello is sent as a Short, so callers passing a larger Integer under Option Strict
            ' Off get an implicit narrowing that throws OverflowException for values outside the
            ' Short range.
            Dim results() As Object = Me.Invoke("VersioneNew", New Object() {keyApp, Livello})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginVersioneNew(ByVal keyApp As String, ByVal Livello As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same argument order as VersioneNew, keyApp then Livello; the IAsyncResult must go to
            ' EndVersioneNew, not to another End method.
            Return Me.BeginInvoke("VersioneNew", New Object() {keyApp, Livello}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndVersioneNew(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub VersioneNewAsync(ByVal keyApp As String, ByVal Livello As Short)
            ' Delegates to the overload with a Nothing userState, so this call cannot be cancelled
            ' individually.
            Me.VersioneNewAsync(keyApp, Livello, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub VersioneNewAsync(ByVal keyApp As String, ByVal Livello As Short, ByVal userState As Object)
            If (Me.VersioneNewOperationCompleted Is Nothing) Then
                Me.VersioneNewOperationCompleted = AddressOf Me.OnVersioneNewOperationCompleted
            End If
            ' Shares the cached VersioneNewOperationCompleted delegate across calls; the arguments
            ' array is built fresh for each call.
            Me.InvokeAsync("VersioneNew", New Object() {keyApp, Livello}, Me.VersioneNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnVersioneNewOperationCompleted(ByVal arg As Object)
            ' With no VersioneNewCompleted handler attached, the outcome of the call is discarded.
            If (Not (Me.VersioneNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VersioneNewCompleted(Me, New VersioneNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/Files", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Files(ByVal keyApp As String) As Risposta
            ' Same request shape as Versione, with keyApp as the only argument, but sent under the
            ' Files operation name and SOAP action.
            Dim results() As Object = Me.Invoke("Files", New Object() {keyApp})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginFiles(ByVal keyApp As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Files", New Object() {keyApp}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndFiles(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub FilesAsync(ByVal keyApp As String)
            ' Without a userState, FilesCompleted handlers cannot tell two overlapping FilesAsync
            ' calls apart.
            Me.FilesAsync(keyApp, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub FilesAsync(ByVal keyApp As String, ByVal userState As Object)
            If (Me.FilesOperationCompleted Is Nothing) Then
                Me.FilesOperationCompleted = AddressOf Me.OnFilesOperationCompleted
            End If
            ' Completion is routed through OnFilesOperationCompleted, which raises FilesCompleted
            ' only when a handler is attached.
            Me.InvokeAsync("Files", New Object() {keyApp}, Me.FilesOperationCompleted, userState)
        End Sub
        
        Private Sub OnFilesOperationCompleted(ByVal arg As Object)
            If (Not (Me.FilesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is passed through rather than thrown, so FilesCompleted handlers must
                ' check it before reading any result.
                RaiseEvent FilesCompleted(Me, New FilesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebServiceUpdate/Main/FilesNew", RequestNamespace:="http://tempuri.org/WebServiceUpdate/Main", ResponseNamespace:="http://tempuri.org/WebServiceUpdate/Main", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FilesNew(ByVal keyApp As String, ByVal Livello As Short) As Risposta
            ' Livello goes second here, after keyApp, which is the same position as in
            ' VersioneNew.
            Dim results() As Object = Me.Invoke("FilesNew", New Object() {keyApp, Livello})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginFilesNew(ByVal keyApp As String, ByVal Livello As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("FilesNew", New Object() {keyApp, Livello}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndFilesNew(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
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
            ' Uses the same lazily cached callback pattern as the other async overloads, with its
            ' own field for FilesNew.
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
            ' The only operation that sends three arguments of mixed type: keyApp, the Short
            ' Livello and the NSerie string, in that order.
            Dim results() As Object = Me.Invoke("FilesNew2", New Object() {keyApp, Livello, NSerie})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginFilesNew2(ByVal keyApp As String, ByVal Livello As Short, ByVal NSerie As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asyncState given here comes back on the IAsyncResult, so a shared callback can
            ' identify which FilesNew2 call finished.
            Return Me.BeginInvoke("FilesNew2", New Object() {keyApp, Livello, NSerie}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndFilesNew2(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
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
            ' NSerie is passed through as given; a Nothing value is still sent as a request
            ' argument.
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
            ' The second argument, versione, is a String here, unlike the Short Livello used by
            ' the New operations.
            Dim results() As Object = Me.Invoke("Motivo", New Object() {keyApp, versione})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginMotivo(ByVal keyApp As String, ByVal versione As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Motivo", New Object() {keyApp, versione}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMotivo(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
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
            ' Motivo completions are reported only through MotivoCompleted, and only when a
            ' handler is attached at the moment the call finishes.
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
            ' Extends Motivo with a third string, operatoreconfronto, sent last; all three values
            ' travel as strings with no checking on this side.
            Dim results() As Object = Me.Invoke("Motivo2", New Object() {keyApp, versione, operatoreconfronto})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginMotivo2(ByVal keyApp As String, ByVal versione As String, ByVal operatoreconfronto As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Motivo2", New Object() {keyApp, versione, operatoreconfronto}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMotivo2(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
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
            ' The argument order in this array must match the blocking Motivo2 call above, or the
            ' service receives the values in swapped roles.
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
            ' filename is the second argument; the whole answer comes back as a single Risposta in
            ' results(0).
            Dim results() As Object = Me.Invoke("DownloadFile", New Object() {keyApp, filename})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginDownloadFile(ByVal keyApp As String, ByVal filename As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DownloadFile", New Object() {keyApp, filename}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDownloadFile(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DownloadFileAsync(ByVal keyApp As String, ByVal filename As String)
            ' Delegates to the overload with a Nothing userState.
            Me.DownloadFileAsync(keyApp, filename, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DownloadFileAsync(ByVal keyApp As String, ByVal filename As String, ByVal userState As Object)
            If (Me.DownloadFileOperationCompleted Is Nothing) Then
                Me.DownloadFileOperationCompleted = AddressOf Me.OnDownloadFileOperationCompleted
            End If
            ' Several downloads can run at once as long as each is given a distinct userState,
            ' which is also the key CancelAsync uses.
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
            ' Livello is placed last here, after filename, unlike FilesNew and VersioneNew where
            ' it directly follows keyApp.
            Dim results() As Object = Me.Invoke("DownloadFileNew", New Object() {keyApp, filename, Livello})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginDownloadFileNew(ByVal keyApp As String, ByVal filename As String, ByVal Livello As Short, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DownloadFileNew", New Object() {keyApp, filename, Livello}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDownloadFileNew(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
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
            ' The arguments keep the same order as the blocking DownloadFileNew call: keyApp,
            ' filename, then Livello.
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
            ' Takes keyApp and NSerie, with the same request and response handling as the other
            ' single-result operations.
            Dim results() As Object = Me.Invoke("Messaggio", New Object() {keyApp, NSerie})
            Return CType(results(0),Risposta)
        End Function
        
        '''<remarks/>
        Public Function BeginMessaggio(ByVal keyApp As String, ByVal NSerie As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Messaggio", New Object() {keyApp, NSerie}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMessaggio(ByVal asyncResult As System.IAsyncResult) As Risposta
            Dim results() As Object = Me.EndInvoke(asyncResult)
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
            ' The callback is cached in MessaggioOperationCompleted after the first call.
            Me.InvokeAsync("Messaggio", New Object() {keyApp, NSerie}, Me.MessaggioOperationCompleted, userState)
        End Sub
        
        Private Sub OnMessaggioOperationCompleted(ByVal arg As Object)
            If (Not (Me.MessaggioCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the caller's userState unchanged, so it can carry context such
                ' as the form or record that started the request.
                RaiseEvent MessaggioCompleted(Me, New MessaggioCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadowed to expose the base cancellation under this class. It affects only pending
            ' XxxAsync calls started with this same userState, whose Completed event then reports
            ' Cancelled as True.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' A URL counts as local here only when its host is localhost, compared case-insensitively,
        ''' and its port is 1024 or higher. This is the test behind both the constructor and the Url
        ''' setter.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty-string reference return False before parsing, so clearing Url
            ' never counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other text that is not an absolute URI makes the Uri constructor throw
            ' UriFormatException, which reaches the caller of the constructor or of the Url
            ' setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port or the scheme default. For example, a localhost address on
            ' port 8080 returns True, while a plain localhost address over HTTP uses port 80 and
            ' returns False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host, including a loopback IP address written as numbers, falls through
            ' to False.
            Return false
        End Function
    End Class
    
End Namespace
