Imports Xunit

''' <summary>
''' The collaborators' and users' saves (Tabelle › Collaboratori / Utenti, Nuovo and Variazione, then Registra)
''' and File › Cambia password with the rules of Password_parametri, on a fresh copy of the Master register
''' (user 1 ADMIN, password admin, at least 8 characters, no history). A password counts as stored when
''' Login's own reading of Utenti.Password gives it back.
''' </summary>
Public Class UtentiTests

    ''' <summary>The password Login's BTNOK_Click reads from the user's Utenti.Password.</summary>
    Private Shared Function PasswordPerLogin(ByVal r As Registro, ByVal ID As Integer) As String
        Return LCase(New Antiriciclaggio.Crypt().Encrypt(r.Valore("SELECT Password FROM Utenti WHERE ID = " & ID), "YOUR_PASSWORD_KEY"))
    End Function

    ''' <summary>
    ''' File › Cambia password as Main's CambiaPassword opens it, a modal UtenteCambiaPassword: the boxes are
    ''' filled and Registra pressed; True when Registra closed the form (else it is closed here).
    ''' </summary>
    Private Shared Function CambiaPassword(ByVal Corrente As String, ByVal Nuova As String, ByVal Conferma As String) As Boolean
        Dim f As New Antiriciclaggio.UtenteCambiaPassword
        Dim Chiusa, ChiusaDaRegistra As Boolean
        AddHandler f.FormClosing, Sub(s, e) Chiusa = True
        AddHandler f.Shown, Sub(s, e)
                                f.VecchiaPassword.Text = Corrente
                                f.NuovaPassword.Text = Nuova
                                f.ConfermaNuovaPassword.Text = Conferma
                                f.TSBRegistra.PerformClick()
                                ChiusaDaRegistra = Chiusa
                                If Not Chiusa Then f.Close()
                            End Sub
        f.ShowDialog()
        f.Dispose()
        Return ChiusaDaRegistra
    End Function

    <Fact> Public Sub Registra_un_collaboratore_nuovo_e_poi_variato()
        Using r As Registro = New Registro().Aperto()
            ' Tabelle › Collaboratori as Main's OpenCollaboratori opens it, then Nuovo.
            Antiriciclaggio.frmCollaboratori = New Antiriciclaggio.Collaboratori
            Dim lista As Antiriciclaggio.Collaboratori = Antiriciclaggio.frmCollaboratori
            lista.Show()
            lista.TSBInserimento.PerformClick()
            Dim f As Antiriciclaggio.Collaboratore = Antiriciclaggio.frmCollaboratore
            f.Cognome.Text = "BIANCHI"
            f.Nome.Text = "LUCA"
            f.Cellulare.Text = "3331234567"
            f.AbilitatoIdentificazione.Checked = True
            f.TSBRegistra.PerformClick()
            Assert.True(f.Chiusa)
            Assert.Equal("LUCA", r.Valore("SELECT Nome FROM Collaboratori WHERE Codice = 1 AND Cognome = 'BIANCHI'"))
            Assert.True(CBool(r.Valore("SELECT AbilitatoIdentificazione FROM Collaboratori WHERE Codice = 1")))
            Assert.Equal(1, lista.UltraGrid1.Rows.Count)

            ' Variazione on the listed row: Registra writes onto the same row.
            lista.UltraGrid1.Rows(0).Activate()
            lista.TSBVariazione.PerformClick()
            f = Antiriciclaggio.frmCollaboratore
            Assert.Equal("LUCA", f.Nome.Text)
            f.Cellulare.Text = "3470000000"
            f.TSBRegistra.PerformClick()
            Assert.True(f.Chiusa)
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Collaboratori")))
            Assert.Equal("3470000000", r.Valore("SELECT Cellulare FROM Collaboratori WHERE Codice = 1"))
            Assert.Equal("3470000000", lista.UltraGrid1.Rows(0).Cells("Cellulare").Value)
            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
            lista.Close()
        End Using
    End Sub

    <Fact> Public Sub Registra_un_utente_nuovo_e_poi_variato_con_la_password_che_Login_legge()
        Using r As Registro = New Registro().Aperto()
            ' Collaborator 1 (Codice is the table's counter).
            r.Aggiungi("Collaboratori", "Cognome", "VERDI", "Nome", "ANNA")

            ' Tabelle › Utenti as Main's OpenUtenti opens it, then Nuovo.
            Antiriciclaggio.frmUtenti = New Antiriciclaggio.Utenti
            Dim lista As Antiriciclaggio.Utenti = Antiriciclaggio.frmUtenti
            lista.Show()
            lista.TSBInserimento.PerformClick()
            Dim f As Antiriciclaggio.Utente = Antiriciclaggio.frmUtente
            f.Nome.Text = "MARIO"
            f.Password.Text = "Sole2024x"
            f.ConfermaPassword.Text = "Sole2024x"
            f.ProfessionistaCollaboratore.Value = 1
            f.Amministratore.Checked = True
            f.TSBRegistra.PerformClick()
            Assert.True(f.Chiusa)
            Assert.Equal("MARIO", r.Valore("SELECT Nome FROM Utenti WHERE ID = 2"))
            Assert.Equal("sole2024x", PasswordPerLogin(r, 2))
            Assert.Equal(1, CInt(r.Valore("SELECT IDCollaboratore FROM Utenti WHERE ID = 2")))
            Assert.True(CBool(r.Valore("SELECT Amministratore FROM Utenti WHERE ID = 2")))
            ' The history row without which Login sends the user to the password change.
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Password_lista WHERE Id_Person = 2")))
            Dim riga As Infragistics.Win.UltraWinGrid.UltraGridRow = lista.UltraGrid1.Rows.Single(Function(x) x.Cells("Nome").Value = "MARIO")
            Assert.Equal("VERDI ANNA", riga.Cells("Collaboratore").Value)

            ' Variazione shows the password as Login reads it; saved untouched, it stays the same.
            riga.Activate()
            lista.TSBVariazione.PerformClick()
            f = Antiriciclaggio.frmUtente
            Assert.Equal("Sole2024x", f.Password.Text)
            f.Annotazioni.Text = "Socio"
            f.TSBRegistra.PerformClick()
            Assert.True(f.Chiusa)
            Assert.Equal(2, CInt(r.Valore("SELECT COUNT(*) FROM Utenti")))
            Assert.Equal("Socio", r.Valore("SELECT Annotazioni FROM Utenti WHERE ID = 2"))
            Assert.Equal("sole2024x", PasswordPerLogin(r, 2))
            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
            lista.Close()
        End Using
    End Sub

    <Fact> Public Sub Un_utente_con_la_conferma_diversa_o_la_password_troppo_corta_non_si_registra()
        Using r As Registro = New Registro().Aperto()
            Antiriciclaggio.frmUtenti = New Antiriciclaggio.Utenti
            Antiriciclaggio.frmUtenti.Show()
            Antiriciclaggio.frmUtenti.TSBInserimento.PerformClick()
            Dim f As Antiriciclaggio.Utente = Antiriciclaggio.frmUtente
            f.Nome.Text = "LUIGI"
            f.Password.Text = "Sole2024x"
            f.ConfermaPassword.Text = "Sole2024y"
            f.TSBRegistra.PerformClick()
            Assert.Equal(1, r.Messaggi)
            ' Password_parametri asks at least 8 characters.
            f.Password.Text = "Sole24"
            f.ConfermaPassword.Text = "Sole24"
            f.TSBRegistra.PerformClick()
            Assert.Equal(2, r.Messaggi)
            Assert.False(f.Chiusa)
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Utenti")))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM Password_lista WHERE Id_Person = 2")))
            Assert.Equal("", r.Errori)
            f.Close()
            Antiriciclaggio.frmUtenti.Close()
        End Using
    End Sub

    <Fact> Public Sub Cambia_password_la_nuova_e_quella_che_Login_legge()
        Using r As Registro = New Registro().Aperto()
            Assert.True(CambiaPassword("admin", "Luna2024x", "Luna2024x"))
            Assert.Equal("luna2024x", PasswordPerLogin(r, 1))
            ' With no history kept, the list holds the new password alone, in Privacy's encoding.
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Password_lista WHERE Id_Person = 1")))
            Assert.Equal(New Antiriciclaggio.Crypt().Encrypt("Luna2024x", "CriteriPrivacy"), r.Valore("SELECT Password FROM Password_lista WHERE Id_Person = 1 AND Progressivo = 1"))
            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
        End Using
    End Sub

    <Fact> Public Sub Cambia_password_rifiuta_la_corrente_sbagliata_la_nuova_lunga_o_non_confermata()
        Using r As Registro = New Registro().Aperto()
            Assert.False(CambiaPassword("sbagliata", "Luna2024x", "Luna2024x"))
            Assert.False(CambiaPassword("admin", "Luna2024xyz", "Luna2024xyz"))
            Assert.False(CambiaPassword("admin", "Luna2024x", "Luna2024y"))
            Assert.Equal(3, r.Messaggi)
            Assert.Equal("admin", PasswordPerLogin(r, 1))
            Assert.Equal("", r.Errori)
        End Using
    End Sub

    <Fact> Public Sub Cambia_password_rifiuta_le_password_contro_le_regole_della_privacy()
        Using r As Registro = New Registro().Aperto()
            Assert.False(CambiaPassword("admin", "Luna24", "Luna24"))
            Assert.False(CambiaPassword("admin", "x12345678", "x12345678"))
            Assert.False(CambiaPassword("admin", "aaaa2024", "aaaa2024"))
            Assert.False(CambiaPassword("admin", "Admin2024", "Admin2024"))
            Assert.Equal(4, r.Messaggi)
            Assert.Equal("admin", PasswordPerLogin(r, 1))
            Assert.Equal(New Antiriciclaggio.Crypt().Encrypt("admin", "CriteriPrivacy"), r.Valore("SELECT Password FROM Password_lista WHERE Id_Person = 1 AND Progressivo = 1"))
            Assert.Equal("", r.Errori)
        End Using
    End Sub

    <Fact> Public Sub Cambia_password_con_lo_storico_rifiuta_una_delle_ultime_password()
        Using r As Registro = New Registro().Aperto()
            ' The last 2 passwords may not come back.
            Dim p As CometaClass.Tabella = Antiriciclaggio.DBMain.OpenTable("Password_parametri", "")
            p.MoveFirst() : p.Edit() : p("Numero_password_diverse") = 2 : p.Update() : p.Close()

            Assert.True(CambiaPassword("admin", "Luna2024x", "Luna2024x"))
            Assert.True(CambiaPassword("Luna2024x", "Sole2024x", "Sole2024x"))
            Assert.Equal(0, r.Messaggi)
            ' The oldest (admin) has left the list, the others moved down one place.
            Assert.Equal(2, CInt(r.Valore("SELECT COUNT(*) FROM Password_lista WHERE Id_Person = 1")))
            Assert.Equal(New Antiriciclaggio.Crypt().Encrypt("Luna2024x", "CriteriPrivacy"), r.Valore("SELECT Password FROM Password_lista WHERE Id_Person = 1 AND Progressivo = 2"))

            Assert.False(CambiaPassword("Sole2024x", "Luna2024x", "Luna2024x"))
            Assert.Equal(1, r.Messaggi)
            Assert.Equal("sole2024x", PasswordPerLogin(r, 1))
            Assert.Equal("", r.Errori)
        End Using
    End Sub

End Class
