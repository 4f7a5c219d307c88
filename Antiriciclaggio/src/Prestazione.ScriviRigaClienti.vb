' Builds one row of the form's client grid from a Nominativi record and appends it to the first
' table of DT. It takes surname and first name, or the two company-name fields, depending on the
' type flag. It turns the municipality and country codes into descriptions through two lookup
' recordsets. On any exception it shows the Errore dialog and closes whichever recordsets were
' opened.
Imports CometaClass
Imports System.Data

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    Private Sub ScriviRigaClienti(ByVal Nominativi As Tabella)

        Dim RC As Recordset
        Dim RC1 As Recordset

        ' Eight slots in the order the row is added: two name parts, address, municipality,
        ' country, tax code, VAT number and record code.
        Dim a(7) As Object
        Dim c As DataRow

        Dim TrovatoIt As Boolean
        Dim TrovatoEs As Boolean

        If Nominativi Is Nothing Then Exit Sub
        Try

            RC = Nothing
            RC1 = Nothing

            RC = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            RC1 = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            ' A Tipo other than P or S leaves a(0) and a(1) as Nothing, so those name cells stay
            ' empty.
            If UCase(Convertnulls(Nominativi.Campi("Tipo"), "")) = "P" Then
                a(0) = Convertnulls(Nominativi.Campi("Cognome"), "")
                a(1) = Convertnulls(Nominativi.Campi("Nome"), "")
            End If
            If UCase(Convertnulls(Nominativi.Campi("Tipo"), "")) = "S" Then
                a(0) = Convertnulls(Nominativi.Campi("RagioneSociale1"), "")
                a(1) = Convertnulls(Nominativi.Campi("RagioneSociale2"), "")
            End If
            a(2) = Convertnulls(Nominativi.Campi("Indirizzo"), "")
            ' A null Comune becomes 0, giving the filter "Codice = 0"; if no row matches, the
            ' foreign municipality text is used when it is not empty.
            c = RC.FindRow("Codice = " & Convertnulls(Nominativi.Campi("Comune"), 0))
            If Not c Is Nothing Then
                a(3) = Convertnulls(c.Item("Descrizione"), "")
            Else
                If Convertnulls(Nominativi.Campi("ComuneEstero"), "") <> "" Then a(3) = Convertnulls(Nominativi.Campi("ComuneEstero"), "")
            End If
            c = RC1.FindRow("CodiceUIC = " & Convertnulls(Nominativi.Campi("Stato"), 0))
            If Not c Is Nothing Then
                a(4) = Convertnulls(c.Item("Descrizione"), "")
            End If
            a(5) = Convertnulls(Nominativi.Campi("CodiceFiscale"), "")
            a(6) = Convertnulls(Nominativi.Campi("PartitaIva"), "")
            a(7) = Convertnulls(Nominativi.Campi("Codice"), 0)

            DT.Tables(0).Rows.Add(a)

            RC.Close()
            RC = Nothing
            RC1.Close()
            RC1 = Nothing

        Catch ex As Exception
            Dim E As New Errore
            E.ex = ex
            E.ShowDialog()
            ' Either recordset may still be Nothing if the exception came while opening them.
            If Not RC Is Nothing Then RC.Close()
            If Not RC1 Is Nothing Then RC1.Close()
            Exit Sub
        End Try

    End Sub
End Class
