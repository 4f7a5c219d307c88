' Implements a form for adding, editing or viewing one row of the Utenti table. Edit loads the row
' into the controls and remembers the displayed password; View calls Edit and then locks the
' controls and hides saving. The EditMode setter prefixes the window title, and Load fills the
' collaborator list only for new users because Edit fills it itself. Saving checks the password,
' writes inside a transaction, refreshes the open user list and closes the form.
Option Strict Off
Option Explicit On

Imports CometaClass

Public Class Utente
    Inherits System.Windows.Forms.Form
    Public IDUtente As Long
    ''' <summary>
    ''' Password text as shown after Edit; saving compares against it to decide whether the privacy
    ''' check must run.
    ''' </summary>
    Private mSalvaPassword As String
	Public Chiusa As Boolean
	Enum DataEditMode
		None
		[Edit]
		AddNew
	End Enum
	
	Private mEditMode As DataEditMode

    Public Sub New()
        InitializeComponent()
        ' Wired here because TSBRegistra_Click has no Handles clause.
        AddHandler TSBRegistra.Click, AddressOf TSBRegistra_Click
    End Sub
	
	Public Property EditMode() As DataEditMode
		Get
			EditMode = mEditMode
		End Get
		Set(ByVal Value As DataEditMode)
			mEditMode = Value
			' Each set adds a prefix to the current title, so for a title "Utente" AddNew gives
			' "Inserimento Utente", and setting the mode twice stacks two prefixes.
			Select Case mEditMode
				Case DataEditMode.AddNew
                    Me.Text = "Inserimento" & Space(1) & Me.Text
                Case DataEditMode.Edit
                    Me.Text = "Variazione" & Space(1) & Me.Text
                Case DataEditMode.None
                    Me.Text = "Visualizzazione" & Space(1) & Me.Text
            End Select
        End Set
	End Property
	
	''' <summary>
	''' Returns True only if the row exists and every field loads; a missing ID or an exception
	''' (shown in the error dialog) leaves the result False.
	''' </summary>
	Public Function Edit(ByVal ID As Long) As Boolean
		Dim Cursore As Cursor
		Dim Rs As Tabella
		Dim ErrorMsg As Errore
		Dim C As Crypt
		Try
			Cursore = Cursor.Current
			Cursor.Current = Cursors.WaitCursor
			IDUtente = ID
			Rs = DBMain.OpenTable("Utenti", "")
			Rs.Index = "Primarykey"
			Rs.Seek("=", IDUtente, -1, -1, -1, -1, -1, -1, -1, -1, -1)
			' A missing row restores the cursor and returns False without touching the controls.
			If Rs.Eof Then
				Rs.Close()
				Rs = Nothing
				Cursor.Current = Cursore
				Edit = False
				Exit Function
			End If
			Nome.Text = ConvertNulls(Rs("Nome"), "")
			' The list must be filled before Value is assigned, or the stored collaborator code
			' would match no item.
			Call FillProfessionistaCollaboratore()
			' A null collaborator becomes 0, the blank first item.
			ProfessionistaCollaboratore.Value = ConvertNulls(Rs("IDCollaboratore"), 0)
			C = New Crypt
			Password.Text = C.Encrypt(ConvertNulls(Rs("Password"), ""), "YOUR_PASSWORD_KEY")
			ConfermaPassword.Text = Password.Text
			' ConfermaPassword gets the same text so an untouched form passes the match check when
			' saved.
			Me.mSalvaPassword = Password.Text
			Annotazioni.Text = ConvertNulls(Rs("Annotazioni"), "")
			Amministratore.Checked = Rs("Amministratore")
            Rs.Close()
            Rs = Nothing

			Cursor.Current = Cursore
			Edit = True
		Catch Ex As Exception
			ErrorMsg = New Errore
			ErrorMsg.ex = Ex
			ErrorMsg.ShowDialog()
		End Try
        Return Edit
    End Function

    Public Function View(ByVal ID As Long) As Boolean
        Dim F As Object
        Dim ErrorMsg As Errore
		Try
			View = Edit(ID)
			If Not View Then
				View = View
				Exit Function
			End If
			' Top-level controls and those inside GBPrincipale are both passed to InitControl,
			' since the first loop does not reach the group box's children.
			For Each F In Me.Controls
				Call InitControl(F)
			Next 
			For Each F In Me.GBPrincipale.Controls
				Call InitControl(F)
			Next 
			' With the save button and its separator hidden, the form can only be closed.
			Me.TSBRegistra.Visible = False
			Me.ToolStripSeparator1.Visible = False
            View = True
        Catch Ex As Exception
            ErrorMsg = New Errore
            ErrorMsg.ex = Ex
			ErrorMsg.ShowDialog()
		End Try
    End Function


    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim msg As New Errore
            msg.ex = ex
            msg.ShowDialog()
        End Try
    End Sub

    Private Sub FillProfessionistaCollaboratore()
        Dim Rs As Recordset
        Dim Testo As String, testo1 As String
        Try
            ProfessionistaCollaboratore.Items.Clear()
            ' Key 0 with a blank caption lets the user choose no collaborator, matching the 0
            ' written when the field is null.
            ProfessionistaCollaboratore.Items.Add(0, Space(1))
            Testo = "SELECT Codice, Cognome, Nome FROM Collaboratori ORDER BY Cognome, Nome"
            Rs = DBMain.OpenRecordset(Testo, "")
            Do While Not Rs.Eof
                ' The caption is "Cognome Nome", and rows come sorted by surname and then first
                ' name.
                testo1 = ConvertNulls(Rs("Cognome"), "") & Space(1) & ConvertNulls(Rs("Nome"), "")
                ProfessionistaCollaboratore.Items.Add(Rs("Codice"), testo1)
                Rs.MoveNext()
            Loop
            Rs.Close()
            Rs = Nothing
        Catch ex As Exception
            Dim msg As New Errore
            msg.ex = ex
            msg.ShowDialog()
        End Try
    End Sub

    Private Sub Utente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ScaleMe(Me)
            HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            HelpProvider1.SetHelpKeyword(Me, CStr(1030))
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            ' In Edit and View modes Edit has already filled the list, so it is filled here only
            ' for new users.
            If Me.EditMode = DataEditMode.AddNew Then Call FillProfessionistaCollaboratore()
        Catch ex As Exception
            Dim msg As New Errore
            msg.ex = ex
            msg.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the user to Utenti: a new row numbered after the highest ID, or the row loaded by
    ''' Edit. A new or changed password must match its confirmation and pass the privacy rules,
    ''' as in UtenteCambiaPassword; it is stored encrypted. The open list is refilled and the form
    ''' closes.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Rs As Tabella
        Dim C As New Crypt
        Try
            ' Trailing spaces are ignored for this comparison only; the untrimmed Password text is
            ' what gets stored.
            If Password.Text.TrimEnd <> ConfermaPassword.Text.TrimEnd Then
                MsgBox("Le password digitate non corrispondono. Ridigitare la password in entrambe le caselle.", MsgBoxStyle.Critical, Me.Text)
                Password.Focus()
                Exit Sub
            End If
            If Me.EditMode = DataEditMode.AddNew Then
                Dim Ultimo As Recordset = DBMain.OpenRecordset("SELECT MAX(ID) FROM Utenti", "")
                ' The new ID is one above the current highest, e.g. 7 gives 8; an empty table
                ' yields a null MAX, hence 0 and ID 1. This read happens before the transaction
                ' starts.
                IDUtente = ConvertNulls(Ultimo(0), 0) + 1
                Ultimo.Close()
            End If
            DBMain.BeginTrans()
            ' An unchanged password on an existing user skips the privacy rules; a rejected
            ' password rolls back the empty transaction and returns focus.
            If Me.EditMode = DataEditMode.AddNew Or Password.Text <> mSalvaPassword Then
                If Not Privacy.VerificaPasswordInseritaPerPrivacy(DBMain, IDUtente, Nome.Text, Password.Text, Me.Text) Then
                    DBMain.RollBackTrans()
                    Password.Focus()
                    Exit Sub
                End If
            End If
            Rs = DBMain.OpenTable("Utenti", "")
            Rs.Index = "Primarykey"
            If Me.EditMode = DataEditMode.AddNew Then
                Rs.AddNew()
                Rs("ID") = IDUtente
                ' New users start with these three flags set to True; editing leaves them
                ' untouched.
                Rs("GuidaRapida") = True
                Rs("DomandeFrequenti") = True
                Rs("UltimiAggiornamenti") = True
            Else
                Rs.Seek("=", IDUtente)
                Rs.Edit()
            End If
            Rs("Nome") = Nome.Text
            Rs("Password") = C.Encrypt(Password.Text, "YOUR_PASSWORD_KEY")
            Rs("IDCollaboratore") = ConvertNulls(ProfessionistaCollaboratore.Value, 0)
            Rs("Annotazioni") = Annotazioni.Text
            Rs("Amministratore") = Amministratore.Checked
            Rs.Update()
            Rs.Close()
            Rs = Nothing
            DBMain.CommitTrans()
            ' The user list is refreshed only if that form exists and has not marked itself
            ' closed.
            If Not frmUtenti Is Nothing AndAlso Not frmUtenti.Chiusa Then frmUtenti.RiempiGrid()
            Me.Close()
        Catch ex As Exception
            Dim msg As New Errore
            msg.ex = ex
            msg.ShowDialog()
            msg.Dispose()
        End Try
    End Sub

End Class
