' Builds a one-line description of a linked person. TrovaCliente locates the person's row, and
' CodificaNominativo joins name, address, town, country and conferred power into one string. Both
' functions catch every exception and show it in an Errore dialog, in which case they return
' Nothing.
Partial Module StampaValutazioneRischioNominativo
	''' <summary>
	''' The name part is Cognome and Nome for Tipo P, or RagioneSociale1 and RagioneSociale2 for
	''' Tipo S, and is left empty for any other Tipo. Each non-empty later part is appended after "
	''' - ".
	''' </summary>
	Private Function CodificaNominativo(ByVal ID As Long, ByVal Codice As Long, ByVal Progressivo As Long) As String
		Try
			Dim Rs, RsComuni, RsStati As CometaClass.Recordset
			Dim RwC, RwSt As DataRow
			Dim SQL As String
			Dim Codifica As String = ""
			Dim Tb As CometaClass.Tabella

			' When no person is found, Codifica stays "" and is returned unchanged.
			Tb = TrovaCliente(ID)
			If Tb Is Nothing = False Then
				RsComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
				RsStati = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
				If UCase(CStr(Convertnulls(Tb.Campi("Tipo"), ""))) = "P" Then
					Codifica = CStr(Convertnulls(Tb.Campi("Cognome"), ""))
					Codifica = Codifica & " " & CStr(Convertnulls(Tb.Campi("Nome"), ""))
				End If
				If UCase(CStr(Convertnulls(Tb.Campi("Tipo"), ""))) = "S" Then
					Codifica = CStr(Convertnulls(Tb.Campi("RagioneSociale1"), ""))
					If CStr(Convertnulls(Tb.Campi("RagioneSociale2"), "")) <> "" Then
						Codifica = Codifica & " " & CStr(Convertnulls(Tb.Campi("RagioneSociale2"), ""))
					End If
				End If
				If CStr(Convertnulls(Tb.Campi("Indirizzo"), "")) <> "" Then
					Codifica = Codifica & " - " & CStr(Convertnulls(Tb.Campi("Indirizzo"), ""))
				End If
				' A null Comune becomes 0 in the filter. When no row matches, nothing is appended,
				' and the same holds for Stato.
				RwC = RsComuni.FindRow("Codice = " & CStr(Convertnulls(Tb.Campi("Comune"), 0)))
				If RwC Is Nothing = False Then
					Codifica = Codifica & " - " & CStr(Convertnulls(RwC("Descrizione"), ""))
				End If
				RwSt = RsStati.FindRow("CodiceUIC = " & CStr(Convertnulls(Tb.Campi("Stato"), 0)))
				If RwSt Is Nothing = False Then
					Codifica = Codifica & " - " & CStr(Convertnulls(RwSt("Descrizione"), ""))
				End If
				RsComuni.Close()
				RsComuni = Nothing
				RsStati.Close()
				RsStati = Nothing
				SQL = "SELECT * FROM"
				If Provvisorio = True Then
					SQL = SQL & " NominativiDettaglioProvvisori"
				Else
					SQL = SQL & " NominativiDettaglio"
				End If
				' Provvisorio picks the detail table. Only the first matching row's
				' PotereConferito is used.
				SQL = SQL & " WHERE Codice = " & CStr(Codice)
				SQL = SQL & " AND Progressivo = " & CStr(Progressivo)
				SQL = SQL & " AND IDRappresentante = " & CStr(ID)
				Rs = DBMain.OpenRecordset(SQL, "")
				If Rs.Eof = False Then
					If CStr(Convertnulls(Rs.Campi("PotereConferito"), "")) <> "" Then
						Codifica = Codifica & " - " & CStr(Convertnulls(Rs.Campi("PotereConferito"), ""))
					End If
				End If
				Rs.Close()
				Rs = Nothing
			End If
			Return Codifica
		Catch ex As Exception
			Dim er As New Errore
			er.ex = ex
			er.ShowDialog()
		End Try
	End Function
	''' <summary>
	''' First seeks key (ID, 1) in NominativiProvvisori. Failing that, it seeks the highest
	''' Progressivo for ID in Nominativi, so Progressivo values 1, 2 and 3 lead to a seek on (ID,
	''' 3).
	''' </summary>
	Private Function TrovaCliente(ByVal ID As Long) As CometaClass.Tabella
		Try
			Dim Tb As CometaClass.Tabella
			Dim SQL As String
			Dim Codificaset As CometaClass.Recordset
			Dim maxpro As Long
			TrovaCliente = Nothing
			Tb = DBMain.OpenTable("NominativiProvvisori", "")
			Tb.Index = "Primarykey"
			Tb.Seek("=", ID, 1)
			If Tb.NoMatch = False Then
				TrovaCliente = Tb
			Else
				Tb.Close()
				maxpro = 0
				SQL = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
				Codificaset = DBMain.OpenRecordset(SQL, "")
				If Codificaset.Eof = False Then
					maxpro = Convertnulls(Codificaset.Campi("Ultimo"), 0)
				End If
				Codificaset.Close()
				Codificaset = Nothing
				Tb = DBMain.OpenTable("Nominativi", "")
				Tb.Index = "Primarykey"
				Tb.Seek("=", ID, maxpro)
				If Tb.NoMatch = False Then
					TrovaCliente = Tb
				End If
			End If
			Tb.Close()

		Catch ex As Exception
			Dim er As New Errore
			er.ex = ex
			er.ShowDialog()
		End Try
	End Function
	''' <summary>
	''' Starts from 0, so an empty or all-negative array yields 0. Each element is narrowed to
	''' Integer in the loop.
	''' </summary>
	Private Function getMax(ByVal myArray() As Long) As Long
		Dim i As Integer = 0
		For Each Intero As Integer In myArray
			If Intero > i Then i = Intero
		Next
		getMax = i
	End Function

End Module
