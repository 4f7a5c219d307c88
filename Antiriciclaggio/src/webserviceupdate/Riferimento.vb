' Holds the data types that client code uses with an XML web service. StrutturaFile carries a
' file's name, size and last write time in a form XmlSerializer can read and write, while each
' delegate and event-args pair delivers the outcome of one asynchronous operation. When an
' operation finishes, code in the same assembly builds the event args from the raw results array,
' any error and the cancellation flag, then raises the event through the matching delegate.
' Handlers should check Error and Cancelled before reading Result, because Result rethrows the
' failure or cancellation instead of returning a value.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace webserviceupdate

    ''' <summary>
    ''' Serializable, so it can also be binary-serialized; the XmlType attribute qualifies its
    ''' elements with the given namespace on write and expects that namespace on read.
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/WebServiceUpdate/Main")>  _
    Public Class StrutturaFile

        ''' <summary>
        ''' Backing field for Name; it stays Nothing until set, and XmlSerializer then leaves the
        ''' element out.
        ''' </summary>
        Private nameField As String

        ''' <summary>
        ''' File size as a 64-bit count; it remains 0 when the XML has no matching element.
        ''' </summary>
        Private lengthField As Long

        ''' <summary>
        ''' Remains Date.MinValue if never set; serialized in XML date-time form.
        ''' </summary>
        Private lastWriteTimeField As Date

        ''' <summary>
        ''' XmlSerializer maps the public read/write properties, not the private fields, so each
        ''' property needs both a getter and a setter to round-trip.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                ' Stored as given, with no checks on length or characters.
                Me.nameField = value
            End Set
        End Property

        Public Property Length() As Long
            Get
                Return Me.lengthField
            End Get
            Set
                ' A negative value is accepted unchanged.
                Me.lengthField = value
            End Set
        End Property

        Public Property LastWriteTime() As Date
            Get
                Return Me.lastWriteTimeField
            End Get
            Set
                Me.lastWriteTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Signature for subscribers to the completion of the Versione operation; sender is the object
    ''' that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub VersioneCompletedEventHandler(ByVal sender As Object, ByVal e As VersioneCompletedEventArgs)

    ''' <summary>
    ''' Wraps the outcome of one asynchronous Versione call: the base class keeps the error, the
    ''' cancellation flag and the caller's user state, while this class keeps the raw results.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersioneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Values returned by the call, in order; only element 0 is ever read.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can build these args; exception is Nothing when
        ''' the call succeeded.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Throws TargetInvocationException wrapping Error if the call failed, or
                ' InvalidOperationException if it was cancelled, so no reply from a failed call is
                ' returned.
                Me.RaiseExceptionIfNecessary
                ' The first result is the reply; the cast throws InvalidCastException if it holds
                ' some other type.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of VersioneNew.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub VersioneNewCompletedEventHandler(ByVal sender As Object, ByVal e As VersioneNewCompletedEventArgs)

    ''' <summary>
    ''' Carries the outcome of an asynchronous VersioneNew call, with the same layout as the
    ''' Versione args.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersioneNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' The array is kept as the same reference, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Runs before the array is touched, so after an error or cancellation Result
                ' throws rather than reading element 0.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of Files.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub FilesCompletedEventHandler(ByVal sender As Object, ByVal e As FilesCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous Files call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FilesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Must hold at least one element for Result to succeed.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' A handler that skips checking Error gets the exception here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of FilesNew.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub FilesNewCompletedEventHandler(ByVal sender As Object, ByVal e As FilesNewCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous FilesNew call; the user state passed to the call comes
    ''' back through UserState.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FilesNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' userState is handed to the base class so the handler can tell apart several calls in
        ''' flight.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 cast to Risposta is the whole reply.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of FilesNew2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub FilesNew2CompletedEventHandler(ByVal sender As Object, ByVal e As FilesNew2CompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous FilesNew2 call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FilesNew2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Checks Error first, then Cancelled, before reading the results.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of Motivo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub MotivoCompletedEventHandler(ByVal sender As Object, ByVal e As MotivoCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous Motivo call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MotivoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Throws instead of returning when the call did not complete normally.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of Motivo2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub Motivo2CompletedEventHandler(ByVal sender As Object, ByVal e As Motivo2CompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous Motivo2 call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Motivo2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Guards Result the same way as the other args classes here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of DownloadFile.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DownloadFileCompletedEventHandler(ByVal sender As Object, ByVal e As DownloadFileCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous DownloadFile call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DownloadFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the reply object itself; any content it carries arrives inside Risposta.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of DownloadFileNew.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DownloadFileNewCompletedEventHandler(ByVal sender As Object, ByVal e As DownloadFileNewCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous DownloadFileNew call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DownloadFileNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Rethrows a stored failure or cancellation before any result is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for the completion of Messaggio.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub MessaggioCompletedEventHandler(ByVal sender As Object, ByVal e As MessaggioCompletedEventArgs)

    ''' <summary>
    ''' Delivers the reply of an asynchronous Messaggio call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class MessaggioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As [Object])
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Risposta
            Get
                ' Reading Result in a handler for a cancelled call raises
                ' InvalidOperationException here.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
End Namespace
