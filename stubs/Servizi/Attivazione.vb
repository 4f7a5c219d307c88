' Stands in for the maker's activation web service (ServizioAttivazione.Attivazione). It is a licence
' server, so it grants nothing: VerificaRinnovo, Rinnovo and AttivaPgm, the methods the program calls,
' always answer a refusal (never "OK"), and no activation code or expiry date is ever sent.
Imports System.Xml.Linq

Friend Module Attivazione

    Private Const Rifiuto As String = "Il servizio di attivazione non è disponibile: nessun rinnovo viene concesso."
    Private Const RifiutoAttivazione As String = "Il servizio di attivazione non è disponibile: nessuna attivazione viene concessa."

    Function Rispondi(ByVal richiesta As XElement) As XElement
        Select Case richiesta.Name.LocalName
            Case "VerificaRinnovo"
                ' Returns a plain string; the program goes on to Rinnovo only on "OK".
                Return Risposta(richiesta, Rifiuto)
            Case "Rinnovo"
                ' A Risposta with only Messaggio: Attivazione stays Nothing and DataScadenza Date.MinValue.
                Return Risposta(richiesta, New XElement(richiesta.Name.Namespace + "Messaggio", Rifiuto))
            Case "AttivaPgm"
                ' The same Risposta as Rinnovo's: Anadit's Registra shows Messaggio and rolls the identity back.
                Return Risposta(richiesta, New XElement(richiesta.Name.Namespace + "Messaggio", RifiutoAttivazione))
        End Select
        Throw Sconosciuto(richiesta)
    End Function

End Module
