Imports CometaClass
Partial Public Class LoginCometaImmobiliare

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    Public Db As Database
    ''' <summary>
    ''' Only the cancel button sets this to True. Because the form is hidden rather than closed, the
    ''' flag can still be read after the form disappears.
    ''' </summary>
    Public Annulla_Click As Boolean = False
    ''' <summary>
    ''' This is the working folder read from the settings at load time, and it is where Immonew.mdb
    ''' is opened.
    ''' </summary>
    Private DirLav As String = ""

#Region "BOTTONI"

    ''' <summary>
    ''' Both fields are cleared on each load, so no earlier credentials stay on screen.
    ''' </summary>
    Private Sub LoginCometaImmobiliare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.TxtLogin.Text = ""
            Me.TxtPassword.Text = ""
            DirLav = GetSetting("CometaImmobiliare", "Settings", "DirLav", "")
        Catch ex As Exception
            Dim fErrore As New Errore
            fErrore.ex = ex
            fErrore.ShowDialog()
        End Try
    End Sub

    Private Sub BTNAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNAnnulla.Click
        Try
            Annulla_Click = True
            Me.Hide()
        Catch ex As Exception
            Dim fErrore As New Errore
            fErrore.ex = ex
            fErrore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the typed name and password against the Person table, then hands the user's ID and
    ''' the open database to the names list form.
    ''' </summary>
    Private Sub BTNOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNOK.Click
        Dim fListaNominativiDaCometa As ListaNominativiDaCometa
        Dim IdLogin As Long
        Try

            Db = New Database
            Db.Open("Immonew.mdb", DirLav, False)

            Dim CR As New Crypt()
            Dim Tb As New Tabella()

            Tb = Db.OpenTable("Person", "")
            Tb.Index = "Name"
            ' A Seek with "=" on the Name index positions the table on the row matching the typed
            ' login, and NoMatch signals a miss.
            Tb.Seek("=", Me.TxtLogin.Text)
            If Tb.NoMatch Then
                MsgBox("Login errato.", MsgBoxStyle.Critical, Me.Text)
                Me.TxtLogin.Focus()
                Tb.Close()
                Tb = Nothing
                Db.Close()
                Exit Sub
            End If

            ' The stored Password value is passed through Encrypt with a fixed key, and the result
            ' must equal the typed text exactly.
            If CR.Encrypt(Tb("Password"), "ENCRYPTION_KEY_PLACEHOLDER") <> Me.TxtPassword.Text Then
                MsgBox("Password errata.", MsgBoxStyle.Critical, Me.Text)
                Me.TxtPassword.Focus()
                Tb.Close()
                Tb = Nothing
                Db.Close()
                Exit Sub
            End If

            ' The ID is read while the table is still on the matched row.
            IdLogin = Tb("ID")

            Tb.Close()
            Tb = Nothing

            Me.Hide()

            fListaNominativiDaCometa = New ListaNominativiDaCometa()
            fListaNominativiDaCometa.IdLogin = IdLogin
            fListaNominativiDaCometa.Db = Db
            ' ShowDialog blocks until the list form closes, so Db stays open for that form's whole
            ' use and is closed only afterwards.
            fListaNominativiDaCometa.ShowDialog()

            Db.Close()

        Catch ex As Exception
            Db.Close()
            Dim fErrore As New Errore
            fErrore.ex = ex
            fErrore.ShowDialog()
        End Try
    End Sub

#End Region

End Class
