' Declares the handler signatures called when asynchronous web service operations finish; each
' handler gets the object that raised the completion event and an event-args instance specific to
' that operation.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServizioAttivazione

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub VerificaRinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As VerificaRinnovoCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub RinnovoCompletedEventHandler(ByVal sender As Object, ByVal e As RinnovoCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub AttivaPgmCompletedEventHandler(ByVal sender As Object, ByVal e As AttivaPgmCompletedEventArgs)

End Namespace
