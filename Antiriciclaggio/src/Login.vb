Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.io
Imports CometaClass


''' <summary>
''' Login form. It lists the registries found under the archive folder and checks the chosen
''' registry's database level, offering to upgrade it when it is too low. It then validates the
''' user's credentials and the licence fingerprint, opens the main window and starts a background
''' licence renewal.
''' </summary>
Public Class Login

    Public Impronta As String
    ''' <summary>
    ''' Holds the thread that runs DoRinnovo after a non-demo login reaches the end of BTNOK_Click;
    ''' nothing in this form joins or stops it.
    ''' </summary>
    Private ThreadRinnovo As System.Threading.Thread

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

  Private Sub Login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try

      HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
      ' Topic 1020 is the same topic BTNGuida_Click opens explicitly.
      HelpProvider1.SetHelpKeyword(Me, 1020)
      HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

      ' Zero means no registry is preselected; every registry whose database opens is listed.
      FillSocietà(0)

    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' Rebuilds the registry combo from the subfolders named Registro* under DirArchivi. Each entry's
  ''' value is the full path of its Antiriciclaggio.mdb, and its text is the folder number plus the
  ''' company name. A positive RegistroSelezionato picks the entry whose number matches, as
  ''' BTNNuovaSocietà_Click does after creating one.
  ''' </summary>
  Public Sub FillSocietà(Optional ByVal RegistroSelezionato As Integer = 0)
    Try
      ' These labels are refilled only by Società_ValueChanged; until then BTNOK_Click reads the
      ' empty LivelloDB as level 0 and refuses entry.
      Indirizzo.Text = ""
      NSerie.Text = ""
      Scadenza.Text = ""
      LivelloDB.Text = ""
      Dim ValueDefault As String = ""
      ' A working folder saved in the user settings under Dirlav overrides DirArchivi; an empty
      ' setting keeps the current DirArchivi.
      Dim appp As String = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")
      If appp.Length > 0 Then DirArchivi = appp
      lblRelease.Text = "Release: " & FileVersionInfo.GetVersionInfo(Application.StartupPath & "\Antiriciclaggio.exe").FileVersion

      Società.Items.Clear()
      Società.Text = ""
      If Directory.Exists(DirArchivi) = True Then
        Dim aRegistri() As String = Directory.GetDirectories(DirArchivi, "Registro*")
        If aRegistri.Length > 0 Then
          For i As Integer = 0 To aRegistri.Length - 1
            If Directory.Exists(aRegistri(i)) Then
              Dim DbNameIn As String = Path.Combine(aRegistri(i), "Antiriciclaggio.mdb")
              If File.Exists(DbNameIn) Then
                ' DBMain is the shared global database object; here it is opened briefly for each
                ' registry and set back to Nothing before the next one.
                DBMain = New Database
                Try
                  ' Open receives the file name and its folder with a trailing backslash; a
                  ' registry whose database fails to open is left out of the list instead of
                  ' aborting the loop.
                  DBMain.Open(Path.GetFileName(DbNameIn), Path.GetDirectoryName(DbNameIn) & "\", False)
                Catch ex As Exception
                  DBMain = Nothing
                  Continue For
                End Try
                Dim Sql As String = "SELECT CognomeDitta FROM Anadit"
                Dim RecLegge As Recordset = DBMain.OpenRecordset(Sql, "")
                ' A registry whose Anadit table has no row is not listed.
                If RecLegge.Eof = False Then
                  ' The number is whatever follows the last "Registro" in the path, 8 being the
                  ' length of "Registro": a folder ending in Registro03 gives "03", shown as "03 -
                  ' " plus the company name, and CInt("03") = 3 matches a RegistroSelezionato of
                  ' 3.
                  Dim CifraInterna As Short = InStrRev(aRegistri(i), "Registro")
                  If CifraInterna > 0 Then
                    Dim Cifra As String = Mid(aRegistri(i), CifraInterna + 8)
                    Società.Items.Add(DbNameIn, Cifra & " - " & RecLegge.Campi("CognomeDitta"))
                    If RegistroSelezionato > 0 Then
                      If CInt(Cifra) = RegistroSelezionato Then ValueDefault = DbNameIn
                    End If
                  End If
                End If
                RecLegge.Close()
                RecLegge = Nothing
                DBMain.Close()
                DBMain = Nothing
              End If
            End If
          Next
        End If
      Else
        ' Without a valid archive folder the settings form is opened so the path can be corrected;
        ' if the user confirms there, LoadSettaggi calls this method again.
        MsgBox("Percorso degli archivi inesistente o errato.", MsgBoxStyle.Critical, Me.Text)
        LoadSettaggi()
        Exit Sub
      End If

      ' With exactly one registry it is selected and focus goes to the user name; otherwise the
      ' preselected registry, if one was found, is set and the user chooses.
      If Società.Items.Count = 1 Then
        Società.SelectedIndex = 0
        Nome.Select()
      Else
        If ValueDefault.Trim.Length > 0 Then Società.Value = ValueDefault
        Società.Select()
      End If
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  Private Sub BTNAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNAnnulla.Click
    Try
      ' Application.Exit closes every open form, so cancelling here ends the program.
      Application.Exit()
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' Login sequence: validate the registry and its database level, optionally upgrade it, check
  ''' name and password, apply the password-history and privacy rules, verify the licence
  ''' fingerprint, then open the main window and start renewal. On success DBMain is left open
  ''' because OpenMain and DoRinnovo use it.
  ''' </summary>
  Private Sub BTNOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNOK.Click
    Try


      ' Stays True unless the user has a Password_lista row and passes the privacy checks; while
      ' True the main window is not opened and the login form stays up for another attempt.
      Dim EntraDemo As Boolean = True

      If Società.Text.Trim.Length = 0 Then
        MsgBox("Specificare la Società di lavoro.", MsgBoxStyle.Critical, Me.Text)
        Società.Focus()
        Exit Sub
      End If

      ' The selected database may have disappeared since the list was built; the list is rebuilt
      ' and the user has to confirm again.
      If File.Exists(Società.Value) = False Then
        FillSocietà()
        Exit Sub
      End If

      ' LivelloDB shows the level read from Livello_db; Val of an empty or non-numeric label gives
      ' 0.
      If CInt(Val(LivelloDB.Text)) = 0 Then
        MsgBox("Livelli di database errati, impossibile entrare. Percorso degli archivi non valido.", _
          MsgBoxStyle.Critical, Me.Text)
        Exit Sub
      End If

      ' A database level above LivelloDBRichiesto means the program is older than the archive, so
      ' entry is refused.
      If LivelloDBRichiesto < CInt(Val(LivelloDB.Text)) Then
        MsgBox("Livelli di database errati, impossibile entrare. Il programma necessita di essere aggiornato. Per risolvere il problema provare ad eseguire il LiveUpdate Software Antiriciclaggio, scaricare e installare gli aggiornamenti e poi riprovare ad entrare nel programma.", _
          MsgBoxStyle.Critical, Me.Text)
        Exit Sub
      End If

      ' At this point the database level is below the required one. The upgrade script runs only
      ' with the user's consent, and entry continues only if the level it leaves in LivelloDB
      ' equals LivelloDBRichiesto.
      If LivelloDBRichiesto <> CInt(Val(LivelloDB.Text)) Then
        Dim risposta As MsgBoxResult
        risposta = MsgBox("Livelli di database errati, impossibile entrare. Gli archivi necessitano di essere aggiornati." & ControlChars.CrLf & ControlChars.CrLf & "Procedere con l'aggiornamento ora ?", _
            MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text)
        If risposta = MsgBoxResult.Yes Then
          ' The shared object is closed before the upgrade opens its own connection to the same
          ' file; errors are ignored because DBMain may already be closed or Nothing.
          Try
            DBMain.Close()
            DBMain = Nothing
          Catch ex As Exception
          End Try
          Dim CursorePrecedente As Cursor = Cursor.Current
          Cursor.Current = Cursors.WaitCursor
          If Not EseguiServiceXML() Then
            Cursor.Current = CursorePrecedente
            Exit Sub
          Else
            Cursor.Current = CursorePrecedente
            If LivelloDBRichiesto <> CInt(Val(LivelloDB.Text)) Then
              Exit Sub
            End If
          End If
        Else
          Exit Sub
        End If
      End If

      DBMain = New Database
      ' The folder passed to Open is the selected path cut just before the file name, e.g.
      ' C:\Archivi\Registro03\Antiriciclaggio.mdb gives C:\Archivi\Registro03\. Each early exit
      ' below closes it again.
      DBMain.Open("Antiriciclaggio.mdb", Mid(Società.Value, 1, InStr(1, Società.Value, "Antiriciclaggio.mdb", CompareMethod.Text) - 1), False)

      If Nome.Text.Trim.Length = 0 Then
        MsgBox("Il campo Nome utente è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
        Nome.Focus()
        DBMain.Close()
        DBMain = Nothing
        Exit Sub
      End If

      If Password.Text.Trim.Length = 0 Then
        MsgBox("Il campo Password è obbligatorio.", MsgBoxStyle.Critical, Me.Text)
        Password.Focus()
        DBMain.Close()
        DBMain = Nothing
        Exit Sub
      End If

      Dim ChiaroCript As New Crypt
      ' Nome is passed through Apici before being placed in the SQL text; only the first matching
      ' row is checked.
      Dim SQL As String = "SELECT ID, Password, Amministratore, GuidaRapida, DomandeFrequenti, UltimiAggiornamenti" & _
                " FROM Utenti WHERE Nome = '" & Apici(Nome.Text.Trim) & "'"
      Dim Reclegge As Recordset = DBMain.OpenRecordset(SQL, "")
      If Reclegge.Eof = False Then
        ' The stored Password field is run through Crypt.Encrypt with the key and compared
        ' case-insensitively with the typed text. On a match, the user's ID and preference flags
        ' go into the globals read by OpenMain and the rest of the program.
        If LCase(ChiaroCript.Encrypt(Reclegge.Campi("Password"), "YOUR_PASSWORD_KEY")) = LCase(Password.Text) Then
          IDLoggato = Reclegge.Campi("ID")
          UtenteAmministratore = Reclegge.Campi("Amministratore")
          UtenteGuidaRapida = Reclegge.Campi("GuidaRapida")
          UtenteDomandeFrequenti = Reclegge.Campi("DomandeFrequenti")
          UtenteUltimiAggiornamenti = Reclegge.Campi("UltimiAggiornamenti")
          GoTo NomeApplicazione
        End If
      End If
' Reached by falling through after a failed match or by GoTo from the Password_lista branch; it
' releases the recordset and the database before leaving.
PasswordNonValida:
      MsgBox("Il campo Nome utente o Password non è valido.", MsgBoxStyle.Critical, Me.Text)
      Nome.Focus()
      Reclegge.Close()
      Reclegge = Nothing

      DBMain.Close()
      DBMain = Nothing
      Exit Sub

' Password_lista is sought by the user's ID on its primary key. With no row the user must change
' password, and because EntraDemo stays True the main window is not opened afterwards.
NomeApplicazione:
      Dim Tb As Tabella
      Tb = DBMain.OpenTable("Password_lista", "")
      Tb.Index = "Primarykey"
      Tb.Seek("=", IDLoggato, 1, -1, -1, -1, -1, -1, -1, -1, -1)
      If Tb.Eof = True Then
        Tb.Close()
        Tb = Nothing
        Dim frmCambiaPassword As New UtenteCambiaPassword
        frmCambiaPassword.ShowDialog()
        frmCambiaPassword = Nothing
      Else
        Tb.Close()
        Tb = Nothing
        If LCase(ChiaroCript.Encrypt(Reclegge.Campi("Password"), "YOUR_PASSWORD_KEY")) <> LCase(Password.Text) Then GoTo PasswordNonValida
        ' Privacy criteria apply only outside demo mode. When they fail, the user changes password
        ' and the jump skips clearing EntraDemo, so the login has to be repeated.
        If Demo = False Then
          If Privacy.CriteriPrivacy(DBMain, IDLoggato, Reclegge.Campi("Password"), DescProgramma) = False Then
            Dim frmCambiaPassword As New UtenteCambiaPassword
            frmCambiaPassword.ShowDialog()
            frmCambiaPassword = Nothing
            GoTo CambiataPassword
          End If
        End If
        EntraDemo = False
      End If
' Reclegge is reused for the Anadit query, so the user recordset is closed first.
CambiataPassword:
      Reclegge.Close()
      SQL = "SELECT * FROM Anadit "
      Reclegge = DBMain.OpenRecordset(SQL, "")
      If Reclegge.Eof = False Then
        ' A registry named "VERSIONE DIMOSTRATIVA" with an empty activation code runs as demo; any
        ' other registry must carry a CodiceAttivazione equal to the computed fingerprint.
        If Convertnulls(Reclegge.Campi("cognomeditta"), "") = "VERSIONE DIMOSTRATIVA" And Convertnulls(Reclegge.Campi("codiceattivazione"), "") = "" Then
          Demo = True
        Else
          Dim Imp As String
          'Calcolo l'impronta della stringa anagrafica
          Imp = Attivazione.CalcolaImpronta(CalcolaStringaAnadit(DBMain))
          'Calcolo l'impronta della stringa della licenza
          Imp = Attivazione.CalcolaImpronta(Imp & NumeroSerie & Format(Reclegge.Campi("DataScadenza"), "yyyyMMdd") & _
                                       IIf(CBool(Reclegge.Campi("FlagRete")), "R", "") & _
                                       IIf(CBool(Reclegge.Campi("FlagBlackList")), "B", ""))
          ' The fingerprint is CalcolaImpronta of the Anadit string, then CalcolaImpronta of that
          ' result followed by NumeroSerie, the expiry as yyyyMMdd, "R" when FlagRete and "B" when
          ' FlagBlackList; with FlagRete true and FlagBlackList false the suffix is just "R". A
          ' mismatch closes everything and End stops the process.
          If Imp <> Convertnulls(Reclegge.Campi("CodiceAttivazione"), "") Then
            MsgBox("Registro con codici di attivazione errati, impossibile proseguire", MsgBoxStyle.Critical, Me.Text)
            Reclegge.Close()
            Reclegge = Nothing
            DBMain.Close()
            DBMain = Nothing
            End
          End If
          Demo = False
          ' DataScadenza drives the expiry notice in OpenMain and the renewal request in
          ' DoRinnovo.
          DataScadenza = Reclegge.Campi("DataScadenza")
        End If
      End If
      Reclegge.Close()
      Reclegge = Nothing

      If EntraDemo = False Then
        OpenMain()
      End If

      ' Renewal starts for every non-demo login that gets here, including those where the main
      ' window was not opened; it works on the DBMain left open above.
      If Not Demo Then
        ThreadRinnovo = New Threading.Thread(AddressOf DoRinnovo)
        ThreadRinnovo.Start()
      End If

    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' Applies the upgrade script. Service.xml beside the executable is decrypted with
  ''' Crypt.CryptFile into Service.tmp in the temp folder and read node by node. A database element
  ''' opens a connection to the selected registry and reads its level. Each livello element opens a
  ''' transaction; its query children run only when the block's value is above that level, and its
  ''' closing tag writes the new level and commits. Returns True after the whole script is read,
  ''' with LivelloDB set to the last livello value.
  ''' </summary>
  Private Function EseguiServiceXML() As Boolean
    EseguiServiceXML = False
    Dim DbConn As New OleDb.OleDbConnection
    Dim m_xmld As Xml.XmlTextReader = Nothing
    Try
      If Not File.Exists(Application.StartupPath & "\Service.xml") Then
        MsgBox("Il file '" & Application.StartupPath & "\Service.xml' necessario per l'aggiornamento del database, non è stato trovato." & vbCr & _
        "Per risolvere il problema provare ad eseguire il LiveUpdate Software Antiriciclaggio, scaricare e installare gli aggiornamenti e poi riprovare ad entrare nel programma.", MsgBoxStyle.Critical, Me.Text)
        Exit Function
      End If

      Dim DbCmd As OleDb.OleDbCommand
      Dim Sql As String

      Dim DbDaCorrente As New OleDb.OleDbDataAdapter
      Dim Xcripta As New Crypt
      Dim Ds As Data.DataSet
      Dim Tmp As String = System.IO.Path.GetTempPath
      Dim NomeFileXmlscript As String
      Dim TagCorrente As String = ""
      Dim NRigaCorrente As Integer = 0
      Dim LivelloCorrente As Short = 0
      Dim LivelloMassimo As Short = 0
      Dim Wait As Wait
      Dim percSpecificata As String

      Dim Trs As OleDb.OleDbTransaction

      m_xmld = Nothing

      NomeFileXmlscript = Tmp & "Service.tmp"

      Xcripta.CryptFile((Application.StartupPath) & "\Service.xml", "YOUR_SERVICE_FILE_KEY", NomeFileXmlscript)
      ' Apro il file XML in lettura
      m_xmld = New Xml.XmlTextReader(NomeFileXmlscript)
      ' Clearing the resolver stops the reader from fetching external resources while parsing.
      m_xmld.XmlResolver = Nothing
      m_xmld.WhitespaceHandling = WhitespaceHandling.None

      ' Each Read advances one node; both the start and end tags of livello and database share a
      ' name, so they reach the same Case and are told apart by NodeType.
      Do While Not m_xmld.EOF
        Wait = New Wait()
        TagCorrente = ""
        m_xmld.Read()
        NRigaCorrente = m_xmld.LineNumber

        Select Case m_xmld.Name

          Case "livello"
            If m_xmld.NodeType = XmlNodeType.Element Then
              LivelloMassimo = CInt(m_xmld.GetAttribute("value"))
              ' BeginTransaction needs DbConn already open, so livello blocks have to sit inside a
              ' database element.
              Trs = DbConn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If

            If m_xmld.NodeType = XmlNodeType.EndElement Then

              ' LivelloCorrente is not advanced after a block, so every block is compared with the
              ' level read when the database was opened. With a stored level of 10 and blocks 9,
              ' 10, 11, 12: blocks 9 and 10 commit without changes and skip their queries, while
              ' 11 and 12 run theirs and write 11, then 12.
              If LivelloCorrente >= LivelloMassimo Then
                Trs.Commit()
                Continue Do
              End If

              Sql = "UPDATE Livello_db SET Livello = " & CInt(LivelloMassimo)
              DbCmd = New OleDb.OleDbCommand(Sql, DbConn, Trs)
              DbCmd.ExecuteNonQuery()
              Trs.Commit()
            End If

          Case "database"
            If m_xmld.NodeType = XmlNodeType.Element Then
              Dim cnStr As String
              Try
                cnStr = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
                     "Data Source=" & Società.Value & "; Mode=12; " & _
                     "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
                DbConn.ConnectionString = cnStr
                DbConn.Open()

              Catch ex As Exception
                If Società.Items.Count > 1 Then
                  MsgBox("Impossibile installare l'aggiornamento." & vbCr & _
                        "Assicurarsi che il programma non sia utilizzato da nessun utente con la società di lavoro " & Società.Text & " e riprovare.", MsgBoxStyle.Critical, Me.Text)
                Else
                  MsgBox("Impossibile installare l'aggiornamento." & vbCr & _
                       "Assicurarsi che il programma non sia utilizzato da nessun utente e riprovare.", MsgBoxStyle.Critical, Me.Text)
                End If
                Exit Function
              End Try

              ' Creating Livello_db fails when the table already exists; that error is ignored, so
              ' an existing level is kept and a new table starts at 0.
              Try
                Sql = "CREATE TABLE Livello_db (Livello INT DEFAULT 0)"
                DbCmd = New OleDb.OleDbCommand(Sql, DbConn, Trs)
                DbCmd.ExecuteNonQuery()
                Wait.Start(3000)
                Sql = "INSERT INTO Livello_db (Livello) VALUES(0)"
                DbCmd = New OleDb.OleDbCommand(Sql, DbConn, Trs)
                DbCmd.ExecuteNonQuery()
              Catch ex As Exception
              End Try

              ' The level is read with a 300-second command timeout; with no row LivelloCorrente
              ' keeps its previous value, initially 0.
              Sql = "SELECT * FROM Livello_db"
              DbDaCorrente.SelectCommand = New OleDb.OleDbCommand(Sql, DbConn, Trs)
              DbDaCorrente.SelectCommand.CommandTimeout = 300
              Ds = New Data.DataSet()
              Ds.Clear()

              Dim TbTmp As New Data.DataTable("Comodo")

              DbDaCorrente.Fill(TbTmp)

              Ds.Tables.Add(TbTmp)
              If Ds.Tables(0).Rows.Count > 0 Then
                Dim rt As Data.DataRow = Ds.Tables(0).Rows(0)
                LivelloCorrente = rt("Livello")
              End If
              Ds = Nothing

            End If

            If m_xmld.NodeType = XmlNodeType.EndElement Then
              DbConn.Close()
            End If

          Case "query"

            ' Queries inside a block that is not above the current level are skipped.
            If LivelloCorrente >= LivelloMassimo Then
              Continue Do
            End If

            If m_xmld.NodeType = XmlNodeType.Element Then
              TagCorrente = m_xmld.GetAttribute("sql")
              Sql = m_xmld.GetAttribute("sql")

              ' Placeholders in the sql attribute are expanded before running: $APP$ to the
              ' program folder, $ARC$ to DirArchivi, $TEMP$ to the temp folder and $SYSTEM$ to the
              ' system folder.
              If InStr(1, Sql, "$APP$", CompareMethod.Text) > 0 Then
                Sql = Sql.Replace("$APP$", Application.StartupPath)
              End If
              If InStr(1, Sql, "$ARC$", CompareMethod.Text) > 0 Then
                Sql = Sql.Replace("$ARC$", DirArchivi)
              End If
              If InStr(1, Sql, "$TEMP$", CompareMethod.Text) > 0 Then
                Sql = Sql.Replace("$TEMP$", System.IO.Path.GetTempPath)
              End If
              If InStr(1, Sql, "$SYSTEM$", CompareMethod.Text) > 0 Then
                Sql = Sql.Replace("$SYSTEM$", Environment.SystemDirectory)
              End If

              percSpecificata = Sql
              ' Each query runs inside its block's transaction; an optional numeric wait attribute
              ' is then passed to Wait.Start.
              DbCmd = New OleDb.OleDbCommand(Sql, DbConn, Trs)
              DbCmd.ExecuteNonQuery()
              Dim attr As String = m_xmld.GetAttribute("wait")
              If IsNumeric(attr) Then
                Wait.Start(attr)
              End If
            End If
            TagCorrente = ""
        End Select
      Loop

      m_xmld.Close()

      Try
        ' The decrypted copy is deleted after a complete read; a failed delete is ignored.
        Kill(NomeFileXmlscript)
      Catch ex As Exception
      End Try

      ' The last livello value becomes the displayed level, which BTNOK_Click compares with
      ' LivelloDBRichiesto.
      LivelloDB.Text = LivelloMassimo

      EseguiServiceXML = True

    Catch ex As Exception
      ' Any failure closes the reader and the connection and returns False, so BTNOK_Click stops
      ' the login.
      If m_xmld IsNot Nothing Then m_xmld.Close()
      DbConn.Close()
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
      Exit Function
    End Try
  End Function

  ''' <summary>
  ''' Opens the main window after a successful login. It derives the Layout, MasterRTF and Allegati
  ''' folders from the open database's path and hides this form, keeping it in frmLogin. It then
  ''' shows the optional start-up dialogs in turn.
  ''' </summary>
  Private Sub OpenMain()
    Try

      DirLayout = DBMain.Percorso & "Layout"
      DirMasterRTF = DBMain.Percorso & "MasterRTF"
      DirMasterAllegati = DBMain.Percorso & "Allegati"

      frmMain = New Main
      frmMain.Show()
      frmMain.Focus()

      frmLogin = Me

      Me.Hide()

      If UtenteUltimiAggiornamenti = True Then
        Dim frmAggiornamenti As New UltimiAggiornamenti
        frmAggiornamenti.Opacity = 0
        frmAggiornamenti.ShowDialog()
      End If

      If Not Demo Then
        ' The expiry notice appears from 40 days before DataScadenza onward, including after the
        ' date has passed; demo registries never show it.
        If Now > DataScadenza.AddDays(-40) Then
          Dim frmService As New AvvisoScadenza
          frmService.Opacity = 0
          frmService.ShowDialog()
        End If
      End If

      If UtenteGuidaRapida = True Then
        Dim frmGuidaRapida As New GuidaRapida
        frmGuidaRapida.Opacity = 0
        frmGuidaRapida.ShowDialog()
      End If

      If UtenteDomandeFrequenti = True Then
      End If

      Dim Tb As Tabella
      Tb = DBMain.OpenTable("Anadit", "")
      Tb.Index = "Primarykey"
      If Tb.Eof = False Then
        Tb.MoveFirst()
        ' Start-up notices are enabled per registry by AvvisiAvvioPgm; an existing Avvisi form is
        ' reused unless it is Nothing or flagged Chiusa.
        If Tb.Campi("AvvisiAvvioPgm") Then
          If frmAvvisi Is Nothing Then
            frmAvvisi = New Avvisi
          ElseIf frmAvvisi.Chiusa Then
            frmAvvisi = New Avvisi
          End If
          ' The form becomes an MDI child of the main window and is shown only when InitLoad finds
          ' notices; otherwise it is closed.
          frmAvvisi.MdiParent = frmMain
          frmAvvisi.InitLoad()
          If frmAvvisi.EsistenzaDiAvvisi = True Then
            frmAvvisi.Show()
            frmAvvisi.Focus()
          Else
            frmAvvisi.Close()
          End If
        End If
      End If
      Tb.Close()
      Tb = Nothing

    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' Runs whenever the chosen registry changes. It opens the registry's database briefly to fill
  ''' the address, serial, expiry and level labels and the NumeroSerie, FlagRete and FlagBlackList
  ''' globals, then closes it again.
  ''' </summary>
  Private Sub Società_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Società.ValueChanged
    Try
      If Società.Text.Trim.Length = 0 Then Exit Sub
      If File.Exists(Società.Value) = False Then
        FillSocietà()
        Exit Sub
      End If
      Indirizzo.Text = ""
      NSerie.Text = ""
      Scadenza.Text = ""
      LivelloDB.Text = ""

      DBMain = New Database
      DBMain.Open("Antiriciclaggio.mdb", Mid(Società.Value, 1, InStr(1, Società.Value, "Antiriciclaggio.mdb", CompareMethod.Text) - 1), False)
      ' Without a Livello_db row LivelloDB stays empty, which BTNOK_Click reads as level 0.
      Dim SQL As String = "SELECT * FROM Livello_db"
      Dim Reclegge As Recordset = DBMain.OpenRecordset(SQL, "")
      If Reclegge.Eof = False Then
        Reclegge.MoveFirst()
        LivelloDB.Text = Convertnulls(Reclegge.Campi("Livello"), "")
      End If
      Reclegge.Close()

      ' Only above level 9 are FlagRete and FlagBlackList read from Anadit; at 9 or below both
      ' come back as constant 0, so the same field names exist either way.
      If Val(LivelloDB.Text) > 9 Then
        SQL = "SELECT Anadit.CognomeDitta, Anadit.CodiceAttivazione, Anadit.DataScadenza, Anadit.NSerie, Anadit.IndirizzoSedeLegale, " & _
           "Anadit.ComuneSedeLegale, Anadit.ComuneSedeLegaleEstero, Anadit.FlagRete, Anadit.FlagBlackList, Comuni.Descrizione AS DescrizioneComune, Provincie.Sigla " & _
           "FROM (Anadit LEFT JOIN Comuni ON Anadit.ComuneSedeLegale = Comuni.Codice) " & _
           "LEFT JOIN Provincie ON Comuni.Provincia = Provincie.Codice"
        Reclegge = DBMain.OpenRecordset(SQL, "")
      Else
        SQL = "SELECT Anadit.CognomeDitta, Anadit.CodiceAttivazione, Anadit.DataScadenza, Anadit.NSerie, Anadit.IndirizzoSedeLegale, " & _
           "Anadit.ComuneSedeLegale, Anadit.ComuneSedeLegaleEstero, 0 AS FlagRete, 0 AS FlagBlackList, Comuni.Descrizione AS DescrizioneComune, Provincie.Sigla " & _
           "FROM (Anadit LEFT JOIN Comuni ON Anadit.ComuneSedeLegale = Comuni.Codice) " & _
           "LEFT JOIN Provincie ON Comuni.Provincia = Provincie.Codice"
        Reclegge = DBMain.OpenRecordset(SQL, "")
      End If

      If Reclegge.Eof = False Then
        Indirizzo.Text = Convertnulls(Reclegge.Campi("IndirizzoSedeLegale"), "") & Space(1)
        ' When ComuneSedeLegale is 0 or null the foreign municipality text is appended; otherwise
        ' the municipality name and province code in brackets are appended.
        If Convertnulls(Reclegge.Campi("ComuneSedeLegale"), 0) = 0 Then
          Indirizzo.Text = Indirizzo.Text & Convertnulls(Reclegge.Campi("ComuneSedeLegaleEstero"), "")
        Else
          Indirizzo.Text = Indirizzo.Text & Convertnulls(Reclegge.Campi("DescrizioneComune"), "") & " (" & Convertnulls(Reclegge.Campi("Sigla"), "") & ")"
        End If
        NSerie.Text = Convertnulls(Reclegge.Campi("NSerie"), "")
        Scadenza.Text = IIf(IsDate(Reclegge.Campi("DataScadenza")), Reclegge.Campi("DataScadenza"), "")
        ' NumeroSerie is read later by the licence fingerprint in BTNOK_Click and by DoRinnovo.
        NumeroSerie = NSerie.Text
        ' For the demo registry the credential fields are prefilled.
        If Convertnulls(Reclegge.Campi("CognomeDitta"), "") = "VERSIONE DIMOSTRATIVA" And Convertnulls(Reclegge.Campi("CodiceAttivazione"), "") = "" Then
          Nome.Text = "ADMIN"
          Password.Text = "admin"
        End If
        FlagRete = Reclegge.Campi("FlagRete")
        FlagBlackList = Reclegge.Campi("FlagBlackList")
        ' The background image follows FlagRete.
        If FlagRete = False Then
          Me.BackgroundImage = SfondoCometa.Image
        Else
          Me.BackgroundImage = SfondoRalsazo.Image
        End If
      Else
        ' With no Anadit row both flags are reset to False.
        FlagRete = False
        FlagBlackList = False
      End If
      Reclegge.Close()
      Reclegge = Nothing
      DBMain.Close()
      DBMain = Nothing
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub
  ''' <summary>
  ''' Opens the settings form beside the login form, showing the current registry details, the
  ''' current and required levels and the archive folder; when the user confirms there, the registry
  ''' list is rebuilt.
  ''' </summary>
  Private Sub LoadSettaggi()
    Try
      Dim frmSettaggi As New Settaggi
      frmSettaggi.Opacity = 0
      frmSettaggi.Location = New Point(Me.Location.X + 345, Me.Location.Y + 31)
      frmSettaggi.Società.Text = Società.Text
      frmSettaggi.Indirizzo.Text = Indirizzo.Text
      frmSettaggi.NSerie.Text = NSerie.Text
      frmSettaggi.Scadenza.Text = Scadenza.Text
      frmSettaggi.LivelloDatabase.Text = LivelloDB.Text
      frmSettaggi.LivelloDatabaseRichiesto.Text = LivelloDBRichiesto

      Dim appp As String = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")
      If appp.Length > 0 Then DirArchivi = appp
      Try
        frmSettaggi.PercorsoArchivi.Text = DirArchivi
      Catch ex As Exception
        frmSettaggi.PercorsoArchivi.Text = ""
      End Try

      ' The settings form gets a reference back to this form.
      frmSettaggi.frmLogin = Me

      frmSettaggi.ShowDialog()
      If frmSettaggi.Confermato Then FillSocietà()
      frmSettaggi = Nothing
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  Private Sub BTNGuida_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNGuida.Click
    Try
      ' Opens the same help topic, 1020, that HelpProvider1 is set to in Login_Load.
      Help.ShowHelp(Me, System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm"), HelpNavigator.TopicId, "1020")
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  Private Sub BTNAttivazione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNAttivazione.Click
    Try
      LoadSettaggi()
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub

  ''' <summary>
  ''' Creates a new registry by copying the Master folder of DirArchivi into the next free Registro
  ''' folder, then reloads the list with the new one selected.
  ''' </summary>
  Private Sub BTNNuovaSocietà_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNNuovaSocietà.Click
    Try
      Dim appp As String = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")
      If appp.Length > 0 Then DirArchivi = appp
      If Directory.Exists(DirArchivi) = False Then
        MsgBox("Percorso degli archivi inesistente o errato.", MsgBoxStyle.Critical, Me.Text)
        LoadSettaggi()
        Exit Sub
      End If

      Dim testo As String = "Prima di creare un nuovo registro, richiedere il numero di serie alla Contoso Software. " & ControlChars.CrLf & ControlChars.CrLf & _
                            " Sei sicuro di volere creare un nuovo Registro di lavoro ?"
      Dim risposta As MsgBoxResult = MsgBox(testo, MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text)
      If risposta = MsgBoxResult.No Then
        Exit Sub
      End If
      Dim CursorePrecedente As Cursor = Cursor.Current
      Cursor.Current = Cursors.WaitCursor
      'Calcolo l'ultimo registro
      Dim localPath As String
      Dim hiReg As Integer = 0
      ' Only Registro folders that contain Antiriciclaggio.mdb count, and the number after the
      ' last "Registro" gives the highest number in use.
      Dim SubDir() As String = Directory.GetDirectories(DirArchivi, "Registro*")
      If SubDir.Length > 0 Then
        For it As Integer = 0 To SubDir.Length - 1
          If Directory.Exists(SubDir(it)) Then
            Dim sottoshare() As String = Directory.GetFiles(SubDir(it), "Antiriciclaggio.mdb")
            If sottoshare.Length > 0 Then
              Dim CifraInterna As Short = InStrRev(SubDir(it), "Registro")
              If CifraInterna > 0 Then
                Dim Cifra As Integer = Mid(SubDir(it), CifraInterna + 8)
                If hiReg < Cifra Then hiReg = Cifra
              End If
            End If
          End If
        Next
      End If
      ' The new number is one above the highest, formatted to at least two digits: with Registro01
      ' and Registro04 present the new folder is Registro05, and with none it is Registro01.
      hiReg = hiReg + 1
      Dim sourcePath As String = DirArchivi & "\Master"
      localPath = DirArchivi & "\Registro" & Format(hiReg, "00")
      ' Overwrite is True, so files already in a folder of the same name are replaced.
      Dim CopyOK As Boolean = CopyDirectory(sourcePath, localPath, True)
      Cursor.Current = CursorePrecedente
      If CopyOK Then
        MsgBox("Registro N° " & Format(hiReg, "00") & " creato in modo corretto in '" & localPath & "'.", MsgBoxStyle.Information, Me.Text)
        FillSocietà(hiReg)
      End If
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Sub
  ''' <summary>
  ''' Recursively copies every file and subfolder of SourcePath into DestPath, creating folders as
  ''' needed; with Overwrite False, existing destination files are kept. Returns False with a
  ''' message when SourcePath does not exist, and returns the default False after showing the error
  ''' form on an exception.
  ''' </summary>
  Private Function CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String, ByVal Overwrite As Boolean) As Boolean
    Try
      Dim SourceDir As System.IO.DirectoryInfo
      Dim DestDir As System.IO.DirectoryInfo
      Dim ChildFile As System.IO.FileInfo
      Dim ChildDir As System.IO.DirectoryInfo
      Dim ChildFileName As String

      SourceDir = New System.IO.DirectoryInfo(SourcePath)
      DestDir = New System.IO.DirectoryInfo(DestPath)

      'verifica che SourcePath esista
      If SourceDir.Exists Then

        'se DestPath non esiste lo creo   
        If Not DestDir.Exists Then
          DestDir.Create()
        End If

        'copio i files nella cartella
        For Each ChildFile In SourceDir.GetFiles     'itera su tutti i files
          ChildFileName = ChildFile.Name    'ricavo il nome del file

          If Overwrite Then
            ChildFile.CopyTo(System.IO.Path.Combine(DestDir.FullName, ChildFileName), True)     'copio il file in DestDir
          Else
            If Not System.IO.File.Exists(System.IO.Path.Combine(DestDir.FullName, ChildFileName)) Then
              ChildFile.CopyTo(System.IO.Path.Combine(DestDir.FullName, ChildFileName), False)     'copio il file in DestDir
            End If
          End If
        Next

        'copio le sottocartelle
        For Each ChildDir In SourceDir.GetDirectories
          CopyDirectory(ChildDir.FullName, System.IO.Path.Combine(DestDir.FullName, ChildDir.Name), Overwrite)
        Next

      Else
        MsgBox("Impossibile creare un nuovo Registro." & vbCr & "La cartella '" & SourcePath & "' utilizzata come modello per la creazione del nuovo Registro, non esiste.", MsgBoxStyle.Critical, Me.Text)
        Return False
      End If
      Return True
    Catch ex As Exception
      Dim frmErr As New Errore
      frmErr.ex = ex
      frmErr.ShowDialog()
    End Try
  End Function
  ''' <summary>
  ''' Runs on ThreadRinnovo. It asks the activation web service whether a renewal is due for
  ''' NumeroSerie and DataScadenza. On "OK" it sends the Anadit string with its fingerprint, and if
  ''' the reply's message is OK in any case, it writes the new expiry, activation code and flags
  ''' into Anadit and the globals. Every error is swallowed, so nothing is reported to the user.
  ''' </summary>
  Private Sub DoRinnovo()
    Try

      Dim Service As New ServizioAttivazione.Attivazione
      Dim Result As String
      Result = Service.VerificaRinnovo(NumeroSerie, DataScadenza)
      If Result = "OK" Then
        Dim Imp As String
        Dim sDati As String = CalcolaStringaAnadit(DBMain)
        'Calcolo l'impronta della stringa anagrafica e la metto in imprint
        Imp = Attivazione.CalcolaImpronta(sDati)
        Dim objRis As New ServizioAttivazione.Risposta
        objRis = Service.Rinnovo(NumeroSerie, Imp, sDati)
        If UCase(objRis.Messaggio) = "OK" Then
          Dim Tb As Tabella
          ' This uses the DBMain connection that the login left open.
          Tb = DBMain.OpenTable("Anadit", "")
          Tb.Index = "Primarykey"
          Tb.MoveFirst()
          Tb.Edit()
          Tb.Campi("DataScadenza") = objRis.DataScadenza
          ' Only the first 32 characters of the returned activation string are stored as
          ' CodiceAttivazione; both flags are derived from the full string.
          Tb.Campi("CodiceAttivazione") = Mid(objRis.Attivazione, 1, 32)
          Tb.Campi("FlagRete") = GetFlagRete(objRis.Attivazione)
          Tb.Campi("FlagBlackList") = GetFlagBlackList(objRis.Attivazione)
          FlagBlackList = Tb.Campi("FlagBlackList")
          Tb.Update()
          Tb.Close()
          Tb = Nothing
          DataScadenza = objRis.DataScadenza
        End If
      End If
    Catch ex As Exception

    End Try
  End Sub


End Class
