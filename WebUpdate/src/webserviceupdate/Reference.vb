' Client-side types for a SOAP web service. Risposta and StrutturaFile are the reply payloads that
' XmlSerializer maps to and from XML in the service's namespace. Ten delegate and
' AsyncCompletedEventArgs pairs, Versione through Messaggio, carry the outcome of asynchronous
' calls to completion handlers. When a call finishes, its event args object receives the raw
' result array, the error, the cancel flag and the caller's user state. Its Result property first
' rethrows any error or cancellation and then casts the first array element to Risposta. Option
' Strict Off lets late binding and narrowing conversions such as that cast compile here.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Namespace webserviceupdate
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebServiceUpdate/Main")>  _
    Partial Public Class Risposta
        
        ''' <summary>
        ''' Backing fields are stored and returned as given, and no property does any checks, so
        ''' Nothing and empty strings pass straight through to and from XML. This class has the
        ''' members of the global Risposta structure except MotivoAggiornamento, and no implicit
        ''' conversion exists between the two types.
        ''' </summary>
        Private stackField As String
        
        Private statoField As String
        
        Private motivoField As String
        
        Private messageField As String
        
        ''' <summary>
        ''' Typed as Object, so the runtime type of the stored value decides what the XML holds and
        ''' what a reader must cast it to.
        ''' </summary>
        Private oggettoField As Object
        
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
                ' Returns the stored array itself, not a copy, so changing its elements changes
                ' this reply; its items are declared non-nullable for the XML mapping.
                Return Me.infoFileField
            End Get
            Set
                ' The setter keeps the caller's array reference, so later edits the caller makes
                ' to that array show through here as well.
                Me.infoFileField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.8773"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WebServiceUpdate/Main")>  _
    Partial Public Class StrutturaFile
        
        ''' <summary>
        ''' One file entry made of name, size and last write time, each held as plain storage with
        ''' no validation.
        ''' </summary>
        Private nameField As String
        
        ''' <summary>
        ''' Long holds sizes beyond the roughly 2 GB an Integer can express; an entry whose size was
        ''' never set reads as 0.
        ''' </summary>
        Private lengthField As Long
        
        ''' <summary>
        ''' Date defaults to DateTime.MinValue when never set, so an entry without a time compares
        ''' as no later than any real timestamp.
        ''' </summary>
        Private lastWriteTimeField As Date
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Length() As Long
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastWriteTime() As Date
            Get
                Return Me.lastWriteTimeField
            End Get
            Set
                Me.lastWriteTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub VersioneCompletedEventHandler(ByVal sender As Object, ByVal e As VersioneCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VersioneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The result array handed over on completion; only element 0 is ever read, and only
        ''' through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend keeps construction inside this assembly; exception, cancelled and userState go to
        ''' AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                ' Throws before any cast. A failed call raises a TargetInvocationException
                ' wrapping Error, and a cancelled one raises an InvalidOperationException, so
                ' handlers should check Error and Cancelled first or catch here.
                Me.RaiseExceptionIfNecessary
                ' For results = {r} with r a Risposta, returns r. Nothing at index 0 returns
                ' Nothing, an unrelated type throws InvalidCastException and an empty array throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub VersioneNewCompletedEventHandler(ByVal sender As Object, ByVal e As VersioneNewCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class VersioneNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Same pattern as the Versione args: the base class keeps the error, cancel flag and user
        ''' state that Result checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                ' The check runs on every access to the getter, so reading Result twice for a
                ' failed call throws twice.
                Me.RaiseExceptionIfNecessary
                ' Result keeps no cache: each read casts results(0) again and returns the same
                ' reference.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub FilesCompletedEventHandler(ByVal sender As Object, ByVal e As FilesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class FilesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored by reference, not copied, so any later change to it by its
            ' creator is seen through Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                ' UserState stays readable even when this line throws, since it comes from the
                ' base class rather than from Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub FilesNewCompletedEventHandler(ByVal sender As Object, ByVal e As FilesNewCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class FilesNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                ' Because the cast is a CType compiled with Option Strict Off, a result that does
                ' not convert to Risposta fails only at run time.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub FilesNew2CompletedEventHandler(ByVal sender As Object, ByVal e As FilesNew2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class FilesNew2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The args layout matches the other completion types, so code reading Result is shaped the
        ''' same for each; only the delegate and class names differ.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                ' A call that is both failed and cancelled reports the error, since
                ' RaiseExceptionIfNecessary checks Error before Cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub MotivoCompletedEventHandler(ByVal sender As Object, ByVal e As MotivoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MotivoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                ' With Error unset and Cancelled false, the getter goes straight on to the cast
                ' below.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub Motivo2CompletedEventHandler(ByVal sender As Object, ByVal e As Motivo2CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class Motivo2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                ' Motivo2 returns the same Risposta type as Motivo, so code that reads one Result
                ' can read the other unchanged.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DownloadFileCompletedEventHandler(ByVal sender As Object, ByVal e As DownloadFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DownloadFileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                ' A cancelled DownloadFile call never reaches this line, because the check above
                ' throws first.
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DownloadFileNewCompletedEventHandler(ByVal sender As Object, ByVal e As DownloadFileNewCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DownloadFileNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                ' Reading Result inside a handler that does not catch exceptions lets a failed
                ' download's error escape that handler.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub MessaggioCompletedEventHandler(ByVal sender As Object, ByVal e As MessaggioCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class MessaggioCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Last of the ten completion types; like the others, it stores one results array and
        ''' exposes only its first element.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Risposta
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Risposta)
            End Get
        End Property
    End Class
    
End Namespace
