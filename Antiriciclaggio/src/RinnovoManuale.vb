''' <summary>
''' Checks a manually typed unlock code for a licence renewal. On click it requires an expiry date
''' and a code. It then rebuilds the expected code from _Impronta, _NumSerie, the date as yyyyMMdd
''' and any R and B flags, and compares it with the typed text. On a match it fills r and sets
''' Ritorno to "OK" before closing, so callers must set _Impronta and _NumSerie first and read
''' Ritorno and r afterwards.
''' </summary>
Public Class RinnovoManuale
    Public Ritorno As String
    Public _NumSerie As String
    Public _Impronta As String
    Public r As New ServizioAttivazione.Risposta
    Private Sub UlbRinnova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UlbRinnova.Click

        Try
            Dim codice, FlagRete, FlagBlack As String

            If DataScadenza.Value Is Nothing Then
                MsgBox("Il campo <Data scadenza> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                DataScadenza.Focus()
                Exit Sub
            End If

            If CodiceSblocco.Text = "" Then
                MsgBox("Il campo <Codice Sblocco> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                CodiceSblocco.Focus()
                Exit Sub
            End If

            'RINNOVO
            FlagRete = "" : FlagBlack = ""
            ' The flags are read from the typed code itself, so they take part in the hash and are
            ' also appended after it.
            If GetFlagRete(CodiceSblocco.Text) = True Then FlagRete = "R"
            If GetFlagBlackList(CodiceSblocco.Text) = True Then FlagBlack = "B"

            codice = CalcolaImpronta(_Impronta & _NumSerie & Format(DataScadenza.Value, "yyyyMMdd") & FlagRete & FlagBlack) & FlagRete & FlagBlack
            ' Groups seven four-character blocks and a final block of up to six with dashes, then
            ' compares exactly with the typed text.
            If Mid(codice, 1, 4) & "-" & Mid(codice, 5, 4) & "-" & Mid(codice, 9, 4) & "-" & Mid(codice, 13, 4) & "-" & Mid(codice, 17, 4) & "-" & Mid(codice, 21, 4) & "-" & Mid(codice, 25, 4) & "-" & Mid(codice, 29, 6) <> CodiceSblocco.Text Then
                MsgBox("Il Codice Sblocco digitato non è corretto.", MsgBoxStyle.Critical, Me.Text)
                CodiceSblocco.Focus()
                Exit Sub
            End If

            r.Attivazione = codice
            r.DataScadenza = DataScadenza.Value
            r.Messaggio = "OK"
            Ritorno = "OK"
            Me.Close()
        Catch ex As Exception
            Dim err As New Errore
            err.ex = ex
            err.ShowDialog()
        End Try

    End Sub

    Private Sub RinnovoManuale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
