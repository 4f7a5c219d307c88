''' <summary>
''' A dialog for activating by phone: it shows the serial and fingerprint given in _numserie and
''' _impronta, then checks the unlock code the user types against one rebuilt from them and the
''' chosen expiry date. The caller sets both fields before showing the form and reads Ritorno after
''' it closes: "AN" means cancel, "RI" means retry, and "OK" means the codes matched, in which case
''' r also holds the new activation string and the expiry date.
''' </summary>
Public Class AttivazioneTelefonica
  Public Ritorno As String
	Public _numserie As String
  Public _impronta As String
  Public r As New ServizioAttivazione.Risposta

	Private Sub AttivazioneTelefonica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Height = 175
    ' The serial and the fingerprint that the user reads to the vendor.
    Nserie.Text = _numserie
    CodiceAttivazione.Text = _impronta
	End Sub

  Private Sub UlbAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UlbAnnulla.Click
    Ritorno = "AN"
    Me.Close()
  End Sub

  Private Sub UlbRiprova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UlbRiprova.Click
    Ritorno = "RI"
    Me.Close()
  End Sub

  Private Sub Ulbtelefono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ulbtelefono.Click
    ' Enlarges the form from its starting height of 175 and hides this button.
    Me.Height = 404
    Me.Ulbtelefono.Visible = False
  End Sub

  Private Sub UlbAttiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles UlbAttiva.Click
    Dim newimpronta As Object
    Dim codsbloccok, flRete, flBlack As String

    If DataScadenza.Value Is Nothing Then
      MsgBox("Il campo <Data scadenza> è obbligatorio.", MsgBoxStyle.Critical, Text)
      DataScadenza.Focus()
      Exit Sub
    End If

    If CodiceSblocco.Text = "" Then
      MsgBox("Il campo <Codice Sblocco> è obbligatorio.", MsgBoxStyle.Critical, Text)
      CodiceSblocco.Focus()
      Exit Sub
    End If

    'calcolo Flag Rete e BlkLst
    flRete = ""
    flBlack = ""
    ' The network and blacklist flags are read from the typed code itself, and they go both into
    ' the hashed input and onto the end of the result.
    If GetFlagRete(CodiceSblocco.Text) Then flRete = "R"
    If GetFlagBlackList(CodiceSblocco.Text) Then flBlack = "B"

    'nuova impronta
    newimpronta = Attivazione.CalcolaImpronta(_impronta & _numserie & Format(DataScadenza.Value, "yyyyMMdd") & flRete & flBlack) & flRete & flBlack

    'nuovo codice sblocco
    codsbloccok = Mid(CStr(newimpronta), 1, 4) & "-" & _
    Mid(CStr(newimpronta), 5, 4) & "-" & _
    Mid(CStr(newimpronta), 9, 4) & "-" & _
    Mid(CStr(newimpronta), 13, 4) & "-" & _
    Mid(CStr(newimpronta), 17, 4) & "-" & _
    Mid(CStr(newimpronta), 21, 4) & "-" & _
    Mid(CStr(newimpronta), 25, 4) & "-" & _
    Mid(CStr(newimpronta), 29, 6)

    'confronto
    If codsbloccok <> CodiceSblocco.Text Then
      ' The user must type the dashes, because a 34-character value gives the groups
      ' 4-4-4-4-4-4-4-6.
      MsgBox("Il Codice Sblocco digitato non è corretto.", MsgBoxStyle.Critical, Text)
      CodiceSblocco.Focus()
      Exit Sub
    End If

    ' r keeps the value without dashes.
    r.Attivazione = CStr(newimpronta)
    r.DataScadenza = CDate(DataScadenza.Value)
    r.Messaggio = "OK"
    Ritorno = "OK"
    Me.Close()

  End Sub
End Class
