' Stands in for the maker's black-list web service (ServizioBlackList.Service): InterrogaListe and
' Dettaglio, answered from a list file read at each request. The file's format:
'   <Liste>
'     <Lista Nome="UE|USA|TALEB" Aggiornamento="yyyy-MM-dd">
'       <Voce ID="..." Nominativo="..." NumeroDocumento="...">
'         <Dato Titolo="..." Valore="..." />   (any number, shown by Dettaglio)
'       </Voce>
'     </Lista>
'   </Liste>
' A name matches when every word sent is one of the entry's words; a document number matches when it
' is the same, ignoring case and spaces.
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Friend Class BlackList

    Private ReadOnly File As String

    Public Sub New(ByVal file As String)
        Me.File = file
    End Sub

    Function Rispondi(ByVal richiesta As XElement) As XElement
        Dim ns As XNamespace = richiesta.Name.Namespace
        Dim liste As XElement = XDocument.Load(File).Root
        Select Case richiesta.Name.LocalName
            Case "InterrogaListe"
                Dim parole() As String = ParoleDi(Parametro(richiesta, "Nominativo"))
                Dim documento As String = Normale(Parametro(richiesta, "NumeroDocumento"))
                If parole.Length = 0 AndAlso documento.Length = 0 Then
                    Return Risposta(richiesta, New XElement(ns + "Esito", "Nessun parametro di ricerca specificato."))
                End If
                Dim trovate = (From v In liste.Elements("Lista").Elements("Voce")
                              Where (parole.Length > 0 AndAlso parole.All(Function(p) ParoleDi(v.@Nominativo).Contains(p))) _
                                 OrElse (documento.Length > 0 AndAlso Normale(v.@NumeroDocumento) = documento)
                              Select New XElement(ns + "Struttura_Lista",
                                                  New XElement(ns + "Tipo", v.Parent.@Nome),
                                                  New XElement(ns + "ID", v.@ID),
                                                  New XElement(ns + "Nominativo", v.@Nominativo),
                                                  New XElement(ns + "NumeroDocumento", If(v.@NumeroDocumento, "")))).ToList()
                ' With no match the Lista element is left out: the program then shows its "no match" row.
                Return Risposta(richiesta, New XElement(ns + "Esito", "OK"),
                                Aggiornamento(liste, "UE", ns + "UltimoAggiornamentoEU"),
                                Aggiornamento(liste, "USA", ns + "UltimoAggiornamentoUSA"),
                                Aggiornamento(liste, "TALEB", ns + "UltimoAggiornamentoTALEB"),
                                If(trovate.Count > 0, New XElement(ns + "Lista", trovate), Nothing))
            Case "Dettaglio"
                Dim nome As String = Parametro(richiesta, "Lista"), id As String = Parametro(richiesta, "ID")
                ' The program's "no match" row has an empty ID: there is nothing to detail, and its sheet prints the negative result.
                If id.Length = 0 Then Return Risposta(richiesta, New XElement(ns + "Esito", "OK"))
                Dim voce As XElement = (From v In liste.Elements("Lista").Elements("Voce")
                                        Where String.Equals(v.Parent.@Nome, nome, StringComparison.OrdinalIgnoreCase) AndAlso v.@ID = id).FirstOrDefault()
                If voce Is Nothing Then
                    Return Risposta(richiesta, New XElement(ns + "Esito", "Nessuna voce " & id & " nella lista " & nome & "."))
                End If
                Dim dati As New List(Of String()) From {New String() {"Lista", voce.Parent.@Nome}, New String() {"Nominativo", voce.@Nominativo}}
                If voce.@NumeroDocumento IsNot Nothing Then dati.Add(New String() {"Numero documento", voce.@NumeroDocumento})
                dati.AddRange(From d In voce.Elements("Dato") Select New String() {d.@Titolo, d.@Valore})
                Return Risposta(richiesta, New XElement(ns + "Esito", "OK"),
                                New XElement(ns + "Dati", From d In dati
                                                          Select New XElement(ns + "Struttura_Dettaglio", New XElement(ns + "Titolo", d(0)), New XElement(ns + "Valore", d(1)))))
        End Select
        Throw Sconosciuto(richiesta)
    End Function

    ''' <summary>The words of a name, upper case, without punctuation.</summary>
    Private Shared Function ParoleDi(ByVal testo As String) As String()
        Return Regex.Split(If(testo, "").ToUpperInvariant(), "[^\p{L}\p{N}]+").Where(Function(p) p.Length > 0).ToArray()
    End Function

    Private Shared Function Normale(ByVal testo As String) As String
        Return Regex.Replace(If(testo, "").ToUpperInvariant(), "\s+", "")
    End Function

    ''' <summary>The update date of one list, as an xsd:dateTime element; left out when the file has no such list.</summary>
    Private Shared Function Aggiornamento(ByVal liste As XElement, ByVal nome As String, ByVal elemento As XName) As XElement
        Dim lista As XElement = liste.Elements("Lista").FirstOrDefault(Function(l) l.@Nome = nome)
        If lista Is Nothing OrElse lista.@Aggiornamento Is Nothing Then Return Nothing
        Return New XElement(elemento, CDate(lista.Attribute("Aggiornamento")))
    End Function

End Class
