' Builds a one-line description of a client from its stored record. CodificaNominativo asks
' TrovaCliente for the client row, then appends the personal or company name, the address, the
' descriptions of the municipality and foreign country looked up by code, and the conferred power
' from a detail table chosen by the Provvisorio flag. Both functions show any exception in the
' Errore dialog and then return their current value.
Partial Module StampaValutazioneRischioPrestazione

	Private Function CodificaNominativo(ByVal ID As Long, ByVal Codice As Long, ByVal Progressivo As Long) As String

		Dim RsComuni As Recordset
		Dim RsTemp As Recordset
		Dim Rec As DataRow
		Dim SQL As String
		Dim Tabella As Tabella

		Try

			' Starts empty, so a client that is not found yields "" and an exception returns
			' whatever had been built so far.
			CodificaNominativo = ""

			Tabella = TrovaCliente(ID)

			If Tabella Is Nothing Then Exit Function

			RsComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni")
			RsTemp = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri")

			' Type P gives "Cognome Nome" and type S gives the company name lines; any other type
			' gets no name, so the parts added later still begin with " - ".
			If UCase(Convertnulls(Tabella.Campi("Tipo"), "")) = "P" Then
				CodificaNominativo = CType(Convertnulls(Tabella.Campi("Cognome"), ""), String) & " "
				CodificaNominativo += CType(Convertnulls(Tabella.Campi("Nome"), ""), String)
			End If

			If UCase(Convertnulls(Tabella.Campi("Tipo"), "")) = "S" Then
				CodificaNominativo = CType(Convertnulls(Tabella.Campi("RagioneSociale1"), ""), String)
				If CType(Convertnulls(Tabella.Campi("RagioneSociale2"), ""), String) <> "" Then
					CodificaNominativo += " " & Convertnulls(Tabella.Campi("RagioneSociale2"), "")
				End If
			End If

			If CType(Convertnulls(Tabella.Campi("Indirizzo"), ""), String) <> "" Then
				CodificaNominativo += " - " & Convertnulls(Tabella.Campi("Indirizzo"), "")
			End If

			' A null Comune or Stato becomes 0 in the filter, for example "Codice = 0"; when no
			' row matches, that part is simply skipped.
			Rec = RsComuni.FindRow("Codice = " & CType(Convertnulls(Tabella.Campi("Comune"), 0), String))
			If Not Rec Is Nothing Then
				CodificaNominativo += " - " & CType(Convertnulls(Rec("Descrizione"), ""), String)
			End If

			Rec = RsTemp.FindRow("CodiceUIC = " & CType(Convertnulls(Tabella.Campi("Stato"), 0), String))
			If Not Rec Is Nothing Then
				CodificaNominativo += " - " & CType(Convertnulls(Rec("Descrizione"), ""), String)
			End If

			RsComuni.Close()
			RsComuni = Nothing

			RsTemp.Close()
			RsTemp = Nothing

			SQL = "SELECT * FROM"

			If Provvisorio Then
				SQL = SQL & " NominativiDettaglioProvvisori"
			Else
				SQL = SQL & " NominativiDettaglio"
			End If

			' The detail row is keyed by the caller's Codice and Progressivo, with this client's
			' ID as the representative; only the first row returned is used.
			SQL = SQL & " WHERE Codice = " & Codice & _
					  " AND Progressivo = " & Progressivo & _
					  " AND IDRappresentante = " & ID

			RsTemp = DBMain.OpenRecordset(SQL)

			If Not RsTemp.Eof Then

				If Convertnulls(RsTemp.Campi("PotereConferito"), "") <> "" Then
					CodificaNominativo += " - " & Convertnulls(RsTemp.Campi("PotereConferito"), "")
				End If

			End If

			RsTemp.Close()
			RsTemp = Nothing

        Catch ex As Exception

            ' The error is shown modally and not rethrown.
            Dim FrmErrore As New Errore
            FrmErrore.ex = ex
            FrmErrore.ShowDialog()

        End Try

	End Function

	Private Function TrovaCliente(ByVal ID As Long) As Tabella

		Dim Rec As Recordset
		Dim SQL As String
		Dim Tabella As Tabella
		Dim Indice As Long

		Try

			TrovaCliente = Nothing

			' Provisional clients are searched first, by ID with progressive 1; otherwise
			' permanent clients are searched with the highest Progressivo stored for that Codice.
			Tabella = DBMain.OpenTable("NominativiProvvisori")
			Tabella.Index = "Primarykey"
			Tabella.Seek("=", ID, 1)

			If Not Tabella.NoMatch Then
				TrovaCliente = Tabella
			Else

				Tabella.Close()

				Indice = 0

				SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
				Rec = DBMain.OpenRecordset(SQL)

				' With no rows or a null maximum, Indice stays 0 and the seek uses 0.
				If Not Rec.Eof Then Indice = Convertnulls(Rec.Campi("Ultimo"), 0)

				Rec.Close()
				Rec = Nothing

				Tabella = DBMain.OpenTable("Nominativi")

				Tabella.Index = "Primarykey"
				Tabella.Seek("=", ID, Indice)

				If Not Tabella.NoMatch Then TrovaCliente = Tabella

			End If

			Tabella.Close()

        Catch ex As Exception

            Dim FrmErrore As New Errore
            FrmErrore.ex = ex
            FrmErrore.ShowDialog()

        End Try

	End Function

End Module
