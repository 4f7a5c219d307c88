' Builds one eight-column row from a customer record and appends it to the first table of DT. The
' municipality and country codes are turned into descriptions by looking them up in two
' recordsets, which are opened and closed on each call.
Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinGrid

Partial Public Class Segnalazione
    Inherits System.Windows.Forms.Form

    Private Sub ScriviRigaClienti(ByVal Nominativi As Object)

        Dim rec As CometaClass.Recordset
        Dim rec1 As CometaClass.Recordset
        Dim Riga(7) As Object
        Dim row As DataRow

        Try
            If Nominativi Is Nothing Then
                Exit Sub
            End If


            rec = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
            rec1 = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")


            ' The type check is case-insensitive. "P" fills columns 0 and 1 with surname and first
            ' name, and "S" fills them with the two company-name lines. Any other type leaves both
            ' columns Nothing.
            If UCase(Convertnulls(Nominativi("Tipo"), "")) = "P" Then
                Riga(0) = Convertnulls(Nominativi("Cognome"), "")
                Riga(1) = Convertnulls(Nominativi("Nome"), "")
            End If

            If UCase(Convertnulls(Nominativi("Tipo"), "")) = "S" Then
                Riga(0) = Convertnulls(Nominativi("RagioneSociale1"), "")
                Riga(1) = Convertnulls(Nominativi("RagioneSociale2"), "")
            End If

            Riga(2) = Convertnulls(Nominativi("Indirizzo"), "")

            ' A null Comune becomes 0 in the filter. When no row matches, column 3 stays Nothing.
            row = rec.FindRow("Codice = " & Convertnulls(Nominativi("Comune"), 0))
            If Not row Is Nothing Then
                Riga(3) = Convertnulls(row("Descrizione"), "")
            End If

            row = rec1.FindRow("CodiceUIC = " & Convertnulls(Nominativi("Stato"), 0))
            If Not row Is Nothing Then
                Riga(4) = Convertnulls(row("Descrizione"), "")
            End If

            Riga(5) = Convertnulls(Nominativi("CodiceFiscale"), "")
            Riga(6) = Convertnulls(Nominativi("PartitaIva"), "")
            Riga(7) = Convertnulls(Nominativi("Codice"), 0)

            ' The element order of Riga must match the column order of DT.Tables(0).
            DT.Tables(0).Rows.Add(Riga)

            rec.Close()
            rec = Nothing

            rec1.Close()
            rec1 = Nothing

        Catch ex As Exception
            ' A failure is shown in the Errore dialog instead of being rethrown, so the caller
            ' carries on.
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
            Exit Sub
        End Try

    End Sub


End Class
