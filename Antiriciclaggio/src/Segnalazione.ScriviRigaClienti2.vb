' Appends one row to the first table of DT2 for a single person or company record: name columns
' chosen by the record's type, the address, municipality and foreign-country descriptions looked
' up by code, the tax and VAT codes, and the record's code. Any exception opens an Errore dialog.
Imports CometaClass

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    Private Sub ScriviRigaClienti2(ByVal Nominativi As Object)
        Dim RsClienti As Recordset
        Dim RsProvince As Recordset
        Dim Riga(7) As Object
        Dim Linea As DataRow
        Try
            If Nominativi Is Nothing Then
                Exit Sub
            End If
            RsClienti = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            RsProvince = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            ' The match ignores case; a type other than P or S leaves columns 0 and 1 as Nothing.
            If UCase(Convertnulls(Nominativi("Tipo"), "")) = "P" Then
                Riga(0) = Convertnulls(Nominativi("Cognome"), "")
                Riga(1) = Convertnulls(Nominativi("Nome"), "")
            End If

            If UCase(Convertnulls(Nominativi("Tipo"), "")) = "S" Then
                Riga(0) = Convertnulls(Nominativi("RagioneSociale1"), "")
                Riga(1) = Convertnulls(Nominativi("RagioneSociale2"), "")
            End If

            Riga(2) = Convertnulls(Nominativi("Indirizzo"), "")
            ' A null Comune becomes 0, giving "Codice = 0"; with no matching row, column 3 stays
            ' Nothing.
            Linea = RsClienti.FindRow("Codice = " & Convertnulls(Nominativi("Comune"), 0))
            If Not Linea Is Nothing Then Riga(3) = Convertnulls(Linea("Descrizione"), "")
            Linea = RsProvince.FindRow("CodiceUIC = " & Convertnulls(Nominativi("Stato"), 0))
            If Not Linea Is Nothing Then Riga(4) = Convertnulls(Linea("Descrizione"), "")
            Riga(5) = Convertnulls(Nominativi("CodiceFiscale"), "")
            Riga(6) = Convertnulls(Nominativi("PartitaIva"), "")
            Riga(7) = Convertnulls(Nominativi("Codice"), 0)

            ' The eight values go into the columns by position, so their order must match the
            ' columns of Tables(0).
            DT2.Tables(0).Rows.Add(Riga)
            RsClienti.Close()
            RsClienti = Nothing
            RsProvince.Close()
            RsProvince = Nothing
        Catch ex As Exception
            Dim FrmErrore As New Errore
            FrmErrore.ex = ex
            FrmErrore.ShowDialog()
        End Try
    End Sub

End Class
