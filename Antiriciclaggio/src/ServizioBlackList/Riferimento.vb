' Declares the handler signatures raised when two asynchronous web service operations complete;
' each takes the sender and a call-specific event-args object with that call's outcome.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ServizioBlackList

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub InterrogaListeCompletedEventHandler(ByVal sender As Object, ByVal e As InterrogaListeCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.5483")>  _
    Public Delegate Sub DettaglioCompletedEventHandler(ByVal sender As Object, ByVal e As DettaglioCompletedEventArgs)

End Namespace
