Imports CometaClass

''' <summary>
''' Lets the logged-in user change their password. Saving checks the current password against the
''' Utenti row for IDLoggato, then validates the new password and its confirmation. It then runs a
''' privacy check and writes the encrypted password inside a DBMain transaction. Each handler shows
''' unexpected exceptions in the Errore dialog.
''' </summary>
Public Class UtenteCambiaPassword

    Private Sub UtenteCambiaPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The keyword with the TopicId navigator makes F1 open a specific topic of the help
            ' file in DirHelp.
            HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, CStr(2030))
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
        Catch ex As Exception
            Dim fv As New Errore
            fv.ex = ex
            fv.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim fv As New Errore
            fv.ex = ex
            fv.ShowDialog()
        End Try
    End Sub

    Private Sub TSBRegistra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRegistra.Click
        Dim Errore As Short = 0
        Dim DES As Crypt
        Dim TabPasswordLista As Tabella
        Dim TabUtenti As Tabella
        ' Set only while BeginTrans has no matching commit or rollback, so the Catch block rolls
        ' back only a transaction that is still open.
        Dim TransazioneAperta As Boolean = False
        Try
            If VecchiaPassword.Text.TrimEnd.Length = 0 Then
                MsgBox("Il campo <Password Corrente> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                VecchiaPassword.Focus()
                Exit Sub
            End If

            ' Length counts trailing spaces, so an 11-character entry ending in spaces is still
            ' rejected.
            If VecchiaPassword.Text.Length > 10 Then
                MsgBox("La password non può superare i 10 caratteri.", MsgBoxStyle.Critical, Me.Text)
                VecchiaPassword.Focus()
                Exit Sub
            End If

            TabUtenti = DBMain.OpenTable("Utenti")
            TabUtenti.Index = "Primarykey"
            TabUtenti.Seek("=", IDLoggato)
            ' The table is closed before leaving because no row matches the logged-in user.
            If TabUtenti.NoMatch Then
                TabUtenti.Close()
                TabUtenti = Nothing
                MsgBox("L'utente non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            DES = New Crypt
            TabPasswordLista = DBMain.OpenTable("Password_lista")
            TabPasswordLista.Index = "Primarykey"
            ' Seeks on the user id and 1. Whether this reaches Eof decides how the current
            ' password is compared below.
            TabPasswordLista.Seek("=", IDLoggato, 1)

            Dim PasswordValida As Boolean = True
            If TabPasswordLista.Eof Then
                ' With no Password_lista row, the stored value is compared as is. LCase makes both
                ' branches case-insensitive.
                If LCase(TabUtenti.Campi("Password")) <> LCase(VecchiaPassword.Text) Then
                    MsgBox("La Password Corrente non è valida.", MsgBoxStyle.Critical, Me.Text)
                    VecchiaPassword.Focus()
                    PasswordValida = False
                End If
            Else
                ' Otherwise the stored value goes through DES.Encrypt with the fixed key before
                ' the comparison.
                If LCase(DES.Encrypt(TabUtenti.Campi("Password"), "YOUR_PASSWORD_KEY")) <> LCase(VecchiaPassword.Text) Then
                    MsgBox("La Password Corrente non è valida.", MsgBoxStyle.Critical, Me.Text)
                    VecchiaPassword.Focus()
                    PasswordValida = False
                End If
            End If

            If PasswordValida Then
                If NuovaPassword.Text.TrimEnd.Length = 0 Then
                    MsgBox("Il campo <Nuova Password> è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
                    NuovaPassword.Focus()
                ElseIf NuovaPassword.Text.Length > 10 Then
                    MsgBox("La password non può superare i 10 caratteri.", MsgBoxStyle.Critical, Me.Text)
                    NuovaPassword.Focus()
                ElseIf NuovaPassword.Text.TrimEnd <> ConfermaNuovaPassword.Text.TrimEnd Then
                    MsgBox("Le password digitate non corrispondono. Ridigitare la password in entrambe le caselle.", MsgBoxStyle.Critical, Me.Text)
                    NuovaPassword.Focus()
                Else
                    DBMain.BeginTrans()
                    TransazioneAperta = True

                    ' A rejection rolls back the just-opened transaction, leaving the stored
                    ' password unchanged. A Nothing name is passed as "".
                    If Not Privacy.VerificaPasswordInseritaPerPrivacy(DBMain, IDLoggato, Convertnulls(TabUtenti.Campi("Nome"), ""), ConfermaNuovaPassword.Text, Me.Text) Then
                        DBMain.RollBackTrans()
                        TransazioneAperta = False
                    Else
                        TabUtenti.Close()
                        ' Reopened and sought again so that Edit and Update act on the user's row
                        ' inside the transaction.
                        TabUtenti = DBMain.OpenTable("Utenti")
                        TabUtenti.Index = "Primarykey"
                        TabUtenti.Seek("=", IDLoggato)
                        TabUtenti.Edit()
                        TabUtenti.Campi("Password") = DES.Encrypt(ConfermaNuovaPassword.Text, "YOUR_PASSWORD_KEY")
                        TabUtenti.Update()
                        DBMain.CommitTrans()
                        TransazioneAperta = False

                        Me.Close()
                    End If
                End If
            End If

            ' Runs on every path past the user lookup, whether or not the password changed.
            TabUtenti.Close()
            TabUtenti = Nothing
            TabPasswordLista.Close()
            TabPasswordLista = Nothing

        Catch ex As Exception
            ' An exception after BeginTrans leaves the flag True, so the pending change is undone
            ' before the error dialog opens.
            If TransazioneAperta Then
                DBMain.RollBackTrans()
            End If
            Dim fv As New Errore
            fv.ex = ex
            fv.ShowDialog()
        End Try
    End Sub

End Class
