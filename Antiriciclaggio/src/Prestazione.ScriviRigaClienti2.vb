' Turns one record into a row of the first table of DT2, filling an eight-slot array by position.
' Municipality and country codes become descriptions through lookups in the Comuni and PaesiEsteri
' recordsets. Both recordsets are opened on each call and closed on success or error. Failures are
' shown in an Errore dialog, not raised.
Imports CometaClass
Imports Infragistics.Win.UltraWinGrid
Imports System.Security.Cryptography
Imports System.Windows.Forms

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


    Private Sub ScriviRigaClienti2(ByVal Nominativi As CometaClass.Tabella)

        Dim Rec As Recordset
        Dim RecCategorie As Recordset
        Dim DataRow1 As Data.DataRow
        Try
            ' A Nothing record adds no row and opens no recordset.
            If Nominativi Is Nothing Then Exit Sub

            Rec = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            RecCategorie = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")

            ' Rows.Add maps values by position, so the slot order must match the column order of
            ' DT2.Tables(0).
            Dim NewRowOfTable(7) As Object

            ' Tipo is compared in upper case; a value other than P or S leaves slots 0 and 1 as
            ' Nothing.
            If UCase(Convertnulls(Nominativi.Campi("Tipo"), "")) = "P" Then
                NewRowOfTable(0) = Convertnulls(Nominativi.Campi("Cognome"), "")
                NewRowOfTable(1) = Convertnulls(Nominativi.Campi("Nome"), "")
            End If
            If UCase(Convertnulls(Nominativi.Campi("Tipo"), "")) = "S" Then
                NewRowOfTable(0) = Convertnulls(Nominativi.Campi("RagioneSociale1"), "")
                NewRowOfTable(1) = Convertnulls(Nominativi.Campi("RagioneSociale2"), "")
            End If
            NewRowOfTable(2) = Convertnulls(Nominativi.Campi("Indirizzo"), "")

            'Comune
            DataRow1 = Rec.FindRow("Codice = " & Convertnulls(Nominativi.Campi("Comune"), 0))
            ' An unknown code falls back to ComuneEstero; a null Comune searches for code 0.
            If Not DataRow1 Is Nothing Then
                NewRowOfTable(3) = Convertnulls(DataRow1("Descrizione"), "")
            Else
                If Convertnulls(Nominativi.Campi("ComuneEstero"), "") <> "" Then
                    NewRowOfTable(3) = Convertnulls(Nominativi.Campi("ComuneEstero"), "")
                End If
            End If

            'Stato
            DataRow1 = RecCategorie.FindRow("CodiceUIC = " & Convertnulls(Nominativi.Campi("Stato"), 0))
            ' No fallback here: an unmatched country leaves slot 4 as Nothing.
            If Not DataRow1 Is Nothing Then
                NewRowOfTable(4) = Convertnulls(DataRow1("Descrizione"), "")
            End If
            NewRowOfTable(5) = Convertnulls(Nominativi.Campi("CodiceFiscale"), "")
            NewRowOfTable(6) = Convertnulls(Nominativi.Campi("PartitaIva"), "")
            NewRowOfTable(7) = Convertnulls(Nominativi.Campi("Codice"), 0)


            DT2.Tables(0).Rows.Add(NewRowOfTable)

            Rec.Close()
            Rec = Nothing

            RecCategorie.Close()
            RecCategorie = Nothing
        Catch ex As Exception
            ' Either recordset may still be Nothing if the error came before it was opened.
            If Not Rec Is Nothing Then Rec.Close()
            Rec = Nothing
            If Not RecCategorie Is Nothing Then RecCategorie.Close()
            RecCategorie = Nothing
            Dim newerr As New Errore
            newerr.ex = ex
            newerr.ShowDialog()
        End Try

    End Sub


End Class
