Imports CometaClass

Module Privacy

    ''' <summary>
    ''' Returns True when the user may go on. That happens when checking is switched off, when this
    ''' is the user's first recorded password, or when the stored password is not older than the
    ''' validity limit. An expired password shows a message and returns False.
    ''' </summary>
    Public Function CriteriPrivacy(ByVal DB As Database, ByVal IDUtente As Long, ByVal Password As String, ByVal Descprogramma As String) As Boolean

        Dim Continua As Boolean = False

        Dim RsPriv As Recordset
        Dim TbPrivCampi As Tabella
        Dim TbPrivPassword As Tabella

        Dim SQL As String

        Dim Privacy As Crypt = New Crypt
        Dim Giorni As Integer

        TbPrivCampi = DB.OpenTable("Password_parametri", "")
        TbPrivCampi.Index = "Primarykey"

        ' All settings are read from the first row of Password_parametri. This covers the on/off
        ' flag, the validity days and the warning days.
        TbPrivCampi.MoveFirst()

        ' With checking off, the function returns True without opening or writing Password_lista.
        ' Only the parameters table needs closing here.
        If Not TbPrivCampi("Controllo_password") Then
            'Accesso al programma senza lasciare traccia
            Continua = True
            TbPrivCampi.Close()
            Return Continua
        End If

        TbPrivPassword = DB.OpenTable("Password_lista", "")
        TbPrivPassword.Index = "Primarykey"
        ' Looks for the user's row with Progressivo 1. VerificaPasswordInseritaPerPrivacy always
        ' gives that number to the newest password, so this row holds the current password and its
        ' date.
        TbPrivPassword.Seek("=", IDUtente, 1, -1, -1, -1, -1, -1, -1, -1, -1)

        If TbPrivPassword.NoMatch Then
            'inserisco il nuovo utente nella lista del database
            TbPrivPassword.AddNew()
            TbPrivPassword("Id_person") = IDUtente
            TbPrivPassword("Progressivo") = 1
            TbPrivPassword("Data_password") = Now
            TbPrivPassword("Password") = Privacy.Encrypt(Password, "CriteriPrivacy")
            TbPrivPassword.Update()
            Continua = True
        Else

            'Password già esistente
            'Verifico la data della password
            Giorni = CInt(DateDiff("d", TbPrivPassword("Data_password"), Now))

            ' With a validity of 90, a password 91 days old is expired and Continua stays False.
            ' At 90 days it still passes.
            If Giorni > Val(TbPrivCampi("Validità_password")) Then
                MsgBox("La password è scaduta!", MsgBoxStyle.Critical, Descprogramma)
            Else
                ' A warning value of 0 turns the warning off. With a validity of 90 and a warning
                ' of 10, ages 81 to 90 warn. At 81 days the message shows 90 - 81 = 9 days.
                If Val(TbPrivCampi("Avviso_scadenza")) <> 0 And (Giorni > Val(TbPrivCampi("Validità_password")) - Val(TbPrivCampi("Avviso_scadenza"))) Then
                    MsgBox("La password scade tra " & Val(TbPrivCampi("Validità_password")) - Giorni & " giorni.", MsgBoxStyle.Exclamation, Descprogramma)
                End If
                Continua = True
            End If

        End If


        ' Both tables are closed here on every path that reaches this point.
        TbPrivPassword.Close()
        TbPrivCampi.Close()

        Return Continua

    End Function

    ''' <summary>
    ''' Checks a new password against the rules in order. At the first failure it shows a message
    ''' and uses Exit Function, which returns the default False. On success it rotates the history,
    ''' stores the new password as Progressivo 1 and returns True.
    ''' </summary>
    Public Function VerificaPasswordInseritaPerPrivacy(ByVal DB As Database, ByVal IDUtente As Long, ByVal NomeUtente As String, ByVal NuovaPwd As String, ByVal Descprogramma As String) As Boolean

        Dim CriteriValidi As Boolean = False

        Dim TbPrivPassword As Tabella
        Dim TbPrivCampi As Tabella
        Dim RsPriv As Recordset

        Dim Privacy As Crypt
        Dim SQL As String

        TbPrivCampi = DB.OpenTable("Password_parametri", "")
        TbPrivCampi.Index = "Primarykey"

        TbPrivCampi.MoveFirst()

        ' The minimum length comes from the parameters row.
        If Len(NuovaPwd) < Val(TbPrivCampi("Lunghezza_password")) Then
            MsgBox("La lunghezza della Password non può essere inferiore a " & TbPrivCampi("Lunghezza_password") & " caratteri.", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            TbPrivCampi = Nothing
            Exit Function
        End If

        ' The sequence is looked for only at the first, second and third starting positions.
        If (Mid(NuovaPwd, 1, 8) = "12345678" Or Mid(NuovaPwd, 2, 8) = "12345678" Or Mid(NuovaPwd, 3, 8) = "12345678") Then
            MsgBox("Password non valida.", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            Exit Function
        End If

        If (Mid(NuovaPwd, 1, 8) = "87654321" Or Mid(NuovaPwd, 2, 8) = "87654321" Or Mid(NuovaPwd, 3, 8) = "87654321") Then
            MsgBox("Password non valida.", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            Exit Function
        End If

        If (Mid(NuovaPwd, 1, 8) = "ABCDEFGH" Or Mid(NuovaPwd, 2, 8) = "ABCDEFGH" Or Mid(NuovaPwd, 3, 8) = "ABCDEFGH") Then
            MsgBox("Password non valida.", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            Exit Function
        End If

        If (Mid(NuovaPwd, 1, 8) = "HGFEDCBA" Or Mid(NuovaPwd, 2, 8) = "HGFEDCBA" Or Mid(NuovaPwd, 3, 8) = "HGFEDCBA") Then
            MsgBox("Password non valida", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            Exit Function
        End If

        ' Only the first four characters are compared. For example, "aaaa1234" is rejected.
        If (Mid(NuovaPwd, 1, 1) = Mid(NuovaPwd, 2, 1) And Mid(NuovaPwd, 1, 1) = Mid(NuovaPwd, 3, 1) And Mid(NuovaPwd, 1, 1) = Mid(NuovaPwd, 4, 1)) Then
            MsgBox("Password non valida, troppi caratteri uguali.", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            Exit Function
        End If

        ' The comparison ignores case. For user "rossi", "XROSSI1" is rejected.
        If InStr(1, NuovaPwd, NomeUtente, CompareMethod.Text) <> 0 Then
            MsgBox("Password non valida, non può contenere il nome utente.", MsgBoxStyle.Critical, Descprogramma)
            TbPrivCampi.Close()
            Exit Function
        End If

        ' A value of 0 means no history is kept, so reuse is not checked.
        If Val(TbPrivCampi("Numero_password_diverse")) = 0 Then
            'OK
        Else
            'verifico le ultime X password usate
            Privacy = New Crypt

            SQL = " SELECT * FROM Password_lista WHERE Id_Person = " & IDUtente
            ' The history is matched on the encrypted text, which relies on Encrypt giving the
            ' same output for the same password and key. Quotes are doubled for the SQL literal.
            SQL = SQL & " AND Password = '" & Replace(CStr(Privacy.Encrypt(NuovaPwd, "CriteriPrivacy")), "'", "''") & "'"

            RsPriv = DB.OpenRecordset(SQL, "")
            If Not RsPriv.Eof Then
                MsgBox("La password non è valida perchè è già stata usata tra le ultime " & TbPrivCampi("Numero_password_diverse") & " , digitare una nuova password", MsgBoxStyle.Exclamation)
                RsPriv.Close()
                TbPrivCampi.Close()
                Exit Function
            End If
            RsPriv.Close()
            RsPriv = Nothing
        End If

        ' The history is rotated. With N = 3 and rows 1, 2 and 3, row 3 is deleted, then 2 becomes
        ' 3 and 1 becomes 2, leaving 1 free for the new password. The descending order makes each
        ' update land on a number that is already free.
        If Val(TbPrivCampi("Numero_password_diverse")) <> 0 Then

            SQL = " DELETE FROM Password_lista WHERE Id_Person = " & IDUtente
            SQL = SQL & " AND Progressivo = " & Val(TbPrivCampi("Numero_password_diverse"))

            DB.Execute(SQL)

            SQL = "Select Id_Person, Progressivo from Password_lista WHERE Id_Person = " & IDUtente & " Order by Progressivo Desc"

            RsPriv = DB.OpenRecordset(SQL, "")

            Do While Not RsPriv.Eof
                SQL = "Update Password_lista SET Progressivo = Progressivo + 1 WHERE " _
                & "Id_Person = " & IDUtente & " and Progressivo = " & RsPriv("Progressivo")
                DB.Execute(SQL)
                RsPriv.MoveNext()
            Loop
            RsPriv.Close()
        Else
            ' With no history, all of the user's rows are deleted, so only the new row remains.
            SQL = " DELETE FROM Password_lista WHERE Id_Person = " & IDUtente
            DB.Execute(SQL)
            Privacy = New Crypt
        End If

        'si modifica la password in Password_lista

        'Inserimento password
        TbPrivPassword = DB.OpenTable("Password_lista", "")
        TbPrivPassword.Index = "Primarykey"
        'inserisco il nuovo utente nella lista del database
        TbPrivPassword.AddNew()
        TbPrivPassword("Id_Person") = IDUtente
        ' This uses Progressivo 1 because that is the row CriteriPrivacy seeks. Setting
        ' Data_password to now restarts the validity count.
        TbPrivPassword("Progressivo") = 1
        TbPrivPassword("Data_password") = Now
        TbPrivPassword("Password") = Privacy.Encrypt(NuovaPwd, "CriteriPrivacy")
        TbPrivPassword.Update()

        TbPrivPassword.Close()
        TbPrivPassword = Nothing

        TbPrivCampi.Close()
        TbPrivCampi = Nothing

        CriteriValidi = True

        Return CriteriValidi

    End Function


End Module
