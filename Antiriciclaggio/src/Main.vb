''' <summary>
''' The main window is the hub of the program. On load it starts a background update check, reads
''' the digital-signature program setting and the logged-in user's name, and sets which admin and
''' blacklist tools are visible. Toolbar clicks open child windows, and each window is kept in a
''' shared variable so that it is reused until it reports itself closed. The update thread passes
''' its result to the VersioneLiveUpdateOnLine label through Invoke. The label's TextChanged handler
''' turns on Timer2, which makes the status-bar icon blink until the notices window is open. Closing
''' the form closes the shared database connection DBMain.
''' </summary>
Public Class Main
    ''' <summary>
    ''' Only read in this class, by IncominciaRipristino, which shows it in the restore dialog, so
    ''' it has to be assigned from outside before that call.
    ''' </summary>
    Public FileRipristino As String
    ''' <summary>
    ''' When False, Dispose ends the whole program with Application.Exit. CambiaUtente sets it to True first, so
    ''' the login form can be shown again after this form closes.
    ''' </summary>
    Private Logout As Boolean = False

    ''' <summary>
    ''' Its signature matches UpdateTarget, so the worker thread can hand a single string to the UI
    ''' thread through Control.Invoke.
    ''' </summary>
    Delegate Sub VersioneLiveUpdateOnLineDelegate(ByVal Info As String)
    ''' <summary>
    ''' Created and started in Main_Load. Nothing in this class joins or stops it.
    ''' </summary>
    Private ThreadLiveUpdate As System.Threading.Thread

    ''' <summary>
    ''' Exceptions are swallowed, so a connection that is already closed or Nothing does not stop
    ''' the form from closing.
    ''' </summary>
    Private Sub Main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            DBMain.Close()
            DBMain = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim TAnadit As Tabella
            Dim TUtenti As Tabella
            ' Timer2 is turned off before the update thread starts, so the icon cannot blink until
            ' a newer version has actually been reported through the label.
            Timer2.Enabled = False
            'attiva il thread per il contolo della presenza di annunci 
            VersioneLiveUpdateOnLine.Text = ""
            UltraStatusBar1.Panels("LiveUpdate").ToolTipText = ""
            UltraStatusBar1.Panels("LiveUpdate").Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
            ' The web-service call runs off the UI thread so the form can finish loading while it
            ' waits. The result comes back later through DoLiveUpdate's Invoke.
            ThreadLiveUpdate = New System.Threading.Thread(AddressOf DoLiveUpdate)
            ThreadLiveUpdate.Start()
            'Traduzione sulle varie maschere di sistema
            TraduciGrid()
            TraduciPreview()
            TraduciToolbar()

            'help per le funzionalità BASE
            Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            Me.HelpProvider1.SetHelpKeyword(Me, "2060")
            Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)

            ' Reset first, so the value stays an empty string when Anadit has no rows or the field
            ' is null.
            PGMFirmaDigitale = ""
            TAnadit = DBMain.OpenTable("Anadit")
            TAnadit.Index = "Primarykey"
            If Not TAnadit.Eof Then
                ' Only the first record in primary-key order is read, and it is treated as the
                ' single settings row.
                TAnadit.MoveFirst()
                PGMFirmaDigitale = Convertnulls( _
                                                TAnadit.Campi("ProgrammaFirmaDigitale"), "")
            End If
            TAnadit.Close()
            TAnadit = Nothing

            TUtenti = DBMain.OpenTable("Utenti")
            TUtenti.Index = "Primarykey"
            ' IDLoggato is the key of the user who logged in. If no row matches, the "Loggato"
            ' panel keeps its designer text.
            TUtenti.Seek("=", IDLoggato)
            If Not TUtenti.Eof Then
                UltraStatusBar1.Panels("Loggato").Text = "Accesso con utente: " & _
                                                            Convertnulls( _
                                                            TUtenti.Campi("Nome"), "")
                ' The company name is added only when the login form offered more than one company
                ' to choose from.
                If Login.Società.Items.Count > 1 Then
                    UltraStatusBar1.Panels("Loggato").Text = UltraStatusBar1.Panels("Loggato").Text & Space(3) & "Società: " & Login.Società.Text
                End If
            End If
            TUtenti.Close()
            TUtenti = Nothing

            'sono un utente di amministrazione ?
            Me.UltraToolbarsManager1.Tools("Utenti").SharedProps.Visible = UtenteAmministratore

            ' In demo mode the setter is skipped, so the two blacklist tools keep their designer
            ' visibility and FlagBlackList keeps its current value.
            If Not Demo Then
                Me.SetFlagBlackList = FlagBlackList
            End If

        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' The parameter is untyped (Object). The setter stores the value in the shared FlagBlackList
    ''' and shows or hides both blacklist tools to match, so the flag and the toolbar stay in step.
    ''' </summary>
    Public WriteOnly Property SetFlagBlackList()
        Set(ByVal value)
            FlagBlackList = value
            Me.UltraToolbarsManager1.Tools("BlackList").SharedProps.Visible = FlagBlackList
            Me.UltraToolbarsManager1.Tools("ControlloBlackList").SharedProps.Visible = FlagBlackList
        End Set
    End Property

    Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick
        Try
            ' The key is upper-cased so matching ignores case. Menu keys and their "BTN"
            ' toolbar-button twins go to the same handler.
            Select Case UCase(e.Tool.Key)
                Case "ANAGRAFICA"
                    OpenAnagrafica()
                Case "AVVISI"
                    OpenAvvisi()
                Case "CAMBIAPASSWORD"
                    CambiaPassword()
                Case "CAMBIAUTENTE"
                    CambiaUtente()
                Case "COLLABORATORI"
                    OpenCollaboratori()
                Case "NOMINATIVIGESTIONE", "BTNNOMINATIVIGESTIONE"
                    OpenNominativi()
                Case "NOMINATIVIREGISTRO", "BTNNOMINATIVIREGISTRO"
                    OpenNominativiRegistro()
                Case "PRESTAZIONIGESTIONE", "BTNPRESTAZIONIGESTIONE"
                    OpenPrestazioni()
                Case "PRESTAZIONIREGISTRO", "BTNPRESTAZIONIREGISTRO"
                    OpenPrestazioniRegistro()
                Case "UTENTI"
                    OpenUtenti()
                Case "SEGNALAZIONIGESTIONE", "BTNSEGNALAZIONIGESTIONE"
                    OpenSegnalazioni()
                Case "GUIDA"
                    ' Unlike the F1 help set up in Main_Load, this path is built from the
                    ' executable's folder rather than DirHelp.
                    Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\Antiriciclaggio.chm", HelpNavigator.TopicId, "2060")
                Case "GUIDARAPIDA"
                    Dim f As New GuidaRapida
                    f.Opacity = 0
                    f.NoAvvio.Visible = False
                    f.ShowDialog()
                Case "DOMANDEFREQUENTI"
                Case "ULTIMIAGGIORNAMENTI"
                    Dim f As New UltimiAggiornamenti
                    f.Opacity = 0
                    f.ShowDialog()
                Case "SALVATAGGIO"
                    Dim f As New Antiriciclaggio.Salvataggio
                    ' Gives the backup dialog a reference back to this form.
                    f.main = Me
                    f.ShowDialog()
                Case "RIPRISTINO"
                    OpenRipristino()
                Case "CONTROLLOBLACKLIST"
                    OpenBlackList()
                Case "ESCI"
                    ' Application.Exit closes every open form, so Main_FormClosed still runs and
                    ' closes DBMain.
                    System.Windows.Forms.Application.Exit()
            End Select
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Any failure, such as the web service being unreachable or a
    ''' version string that cannot be parsed, is swallowed, and the label then stays empty with no
    ''' blinking.
    ''' </summary>
    Private Sub DoLiveUpdate()
        Try
            Dim Release As Short = 1
            Dim LiveUpd As New Antiriciclaggio.webserviceupdate.LiveUpdate
            Dim Esito As Antiriciclaggio.webserviceupdate.Risposta
            Dim Progetto As String = "CometaAntiriciclaggio"
            Dim Versione(0) As String

            Versione(0) = ""
            ' This is the file version of the running executable, read from its own folder.
            Dim VersioneInstallata As String = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.StartupPath & "\Antiriciclaggio.exe").FileVersion
            Dim VersioneInLinea As String

            ' Release is fixed at 1. The reply's Stato must be exactly "OK" for Oggetto to be
            ' treated as a version string.
            Esito = LiveUpd.VersioneNew(Progetto, Release)
            If Esito.Stato = "OK" Then
                VersioneInLinea = Esito.Oggetto
                ' The comparison is between version numbers, not between strings.
                If New System.Version(VersioneInLinea) > New System.Version(VersioneInstallata) Then
                    Versione(0) = Esito.Oggetto
                End If
            End If
            ' Invoke runs UpdateTarget on the UI thread and blocks this worker until it finishes.
            ' If the online version is not newer, an empty string is passed.
            VersioneLiveUpdateOnLine.Invoke(New VersioneLiveUpdateOnLineDelegate(AddressOf UpdateTarget), Versione(0))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateTarget(ByVal Info As String)
        VersioneLiveUpdateOnLine.Text = Info
    End Sub

    Private Sub VersioneLiveUpdateOnLine_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VersioneLiveUpdateOnLine.TextChanged
        Try
            ' The blink timer runs only while a version is shown. Clearing the text stops it, but
            ' the icon stays at whatever alpha it had last.
            Timer2.Enabled = VersioneLiveUpdateOnLine.Text.Length <> 0
            If VersioneLiveUpdateOnLine.Text.Length > 0 Then
                ' The tooltip is set when a version appears and is not cleared here if the text
                ' later becomes empty.
                UltraStatusBar1.Panels("LiveUpdate").ToolTipText = "LiveUpdate ha rilevato un nuovo aggiornamento il linea. " & Chr(13) & _
                                                                   "Per maggiori informazioni consultare gli Avvisi dal menù File."

            End If
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' This pattern is shared by every Open method below. A window is created when its shared
    ''' variable is Nothing or its Chiusa flag says it was closed; otherwise the existing instance
    ''' is brought to the front. InitLoad is called only on a new Avvisi instance.
    ''' </summary>
    Private Sub OpenAvvisi()
        Try
            If frmAvvisi Is Nothing Then
                frmAvvisi = New Antiriciclaggio.Avvisi
                frmAvvisi.InitLoad()
            Else
                If frmAvvisi.Chiusa Then
                    frmAvvisi = New Antiriciclaggio.Avvisi
                    frmAvvisi.InitLoad()
                End If
            End If
            ' MdiParent is reassigned on every call, including when the window already exists.
            frmAvvisi.MdiParent = Me
            frmAvvisi.Show()
            frmAvvisi.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub CambiaPassword()
        Try
            ' Shown modally, so this method returns only after the password dialog closes.
            Dim ixfrmCambioPassword As New UtenteCambiaPassword

            ixfrmCambioPassword.ShowDialog()

            ixfrmCambioPassword = Nothing

        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub CambiaUtente()
        Try
            ' This must be set before Close. Otherwise Dispose would end the program and the login form
            ' below would never appear.
            Logout = True
            Me.Close()

            ' The company ID is the text before the first " - " in the login form's company box.
            ' For example, "12 - Studio" gives InStr = 3, length 2, Mid = "12", and CInt = 12. If
            ' there is no separator, InStr returns 0 and the length becomes -1, which Mid rejects
            ' with an exception that the error form reports.
            frmLogin.FillSocietà(CInt(Mid(frmLogin.Società.Text, 1, InStr(frmLogin.Società.Text, " - ", CompareMethod.Text) - 1)))

            ' The name and password are cleared so the next login starts blank. Nome gets focus
            ' once the form is visible.
            frmLogin.Nome.Text = ""
            frmLogin.Password.Text = ""
            frmLogin.Show()
            frmLogin.Nome.Select()

        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenAnagrafica()
        Try
            If frmAnagrafica Is Nothing Then
                frmAnagrafica = New Antiriciclaggio.Anadit
            Else
                If frmAnagrafica.Chiusa Then
                    frmAnagrafica = New Antiriciclaggio.Anadit
                End If
            End If
            frmAnagrafica.MdiParent = Me
            frmAnagrafica.Show()
            frmAnagrafica.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenBlackList()
        Try
            If frmBlackList Is Nothing Then
                frmBlackList = New BlackList
            Else
                If frmBlackList.Chiusa Then
                    frmBlackList = New BlackList
                End If
            End If
            frmBlackList.MdiParent = Me
            frmBlackList.Show()
            frmBlackList.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenNominativi()
        Try
            If frmNominativi Is Nothing Then
                frmNominativi = New Nominativi
            Else
                If frmNominativi.Chiusa Then
                    frmNominativi = New Nominativi
                End If
            End If
            frmNominativi.MdiParent = Me
            frmNominativi.Show()
            frmNominativi.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenNominativiRegistro()
        Try
            If frmNominativiR Is Nothing Then
                frmNominativiR = New NominativiR
            Else
                If frmNominativiR.Chiusa Then
                    frmNominativiR = New NominativiR
                End If
            End If
            frmNominativiR.MdiParent = Me
            frmNominativiR.Show()
            frmNominativiR.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenPrestazioni()
        Try
            If frmPrestazioni Is Nothing Then
                frmPrestazioni = New Prestazioni
            Else
                If frmPrestazioni.Chiusa Then
                    frmPrestazioni = New Prestazioni
                End If
            End If
            frmPrestazioni.MdiParent = Me
            frmPrestazioni.Show()
            frmPrestazioni.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenPrestazioniRegistro()
        Try
            If frmPrestazioniR Is Nothing Then
                frmPrestazioniR = New PrestazioniR
            Else
                If frmPrestazioniR.Chiusa Then
                    frmPrestazioniR = New PrestazioniR
                End If
            End If
            frmPrestazioniR.MdiParent = Me
            frmPrestazioniR.Show()
            frmPrestazioniR.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenCollaboratori()
        Try
            If frmCollaboratori Is Nothing Then
                frmCollaboratori = New Collaboratori
            Else
                If frmCollaboratori.Chiusa Then
                    frmCollaboratori = New Collaboratori
                End If
            End If
            frmCollaboratori.MdiParent = Me
            frmCollaboratori.Show()
            frmCollaboratori.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenUtenti()
        Try
            If frmUtenti Is Nothing Then
                frmUtenti = New Utenti
            Else
                If frmUtenti.Chiusa Then
                    frmUtenti = New Utenti
                End If
            End If
            frmUtenti.MdiParent = Me
            frmUtenti.Show()
            frmUtenti.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenSegnalazioni()
        Try
            If frmSegnalazioni Is Nothing Then
                frmSegnalazioni = New Segnalazioni
            Else
                If frmSegnalazioni.Chiusa Then
                    frmSegnalazioni = New Segnalazioni
                End If
            End If
            frmSegnalazioni.MdiParent = Me
            frmSegnalazioni.Show()
            frmSegnalazioni.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    Private Sub OpenRipristino()
        Try
            If frmRipristino Is Nothing Then
                frmRipristino = New Ripristino
            Else
                If frmRipristino.Chiusa Then
                    frmRipristino = New Ripristino
                End If
            End If
            frmRipristino.MdiParent = Me
            frmRipristino.Show()
            frmRipristino.Activate()
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Declared as a Function but used as a procedure: it runs the restore dialog modally for the
    ''' file in FileRipristino.
    ''' </summary>
    Public Function IncominciaRipristino()
        Try
            Dim f As New Antiriciclaggio.RipristinoEsegui
            f.lblFileZip.Text = FileRipristino
            f.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is released
            ' explicitly here.
            f.Dispose()
        Catch exc As Exception
            Dim ff As New Antiriciclaggio.Errore
            ff.ex = exc
            ff.ShowDialog()
        End Try


    End Function


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Updates the date and time panels on every tick. Minutes use the 24-hour "HH"
            ' pattern.
            UltraStatusBar1.Panels("Data").Text = Format(Now, "dd/MM/yyyy")
            UltraStatusBar1.Panels("Ora").Text = Format(Now, "HH:mm")
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Each tick flips the icon between transparent and opaque, which makes it blink. While the
    ''' notices window is open (frmAvvisi exists and Chiusa is False), a transparent icon stays
    ''' transparent. An opaque one turns transparent on the next tick and then stays that way, so
    ''' the blinking stops once the user is reading the notices.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            If VersioneLiveUpdateOnLine.Text.Length > 0 Then
                If UltraStatusBar1.Panels("LiveUpdate").Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent Then
                    If Not frmAvvisi Is Nothing Then
                        If Not frmAvvisi.Chiusa Then Exit Sub
                    End If
                    UltraStatusBar1.Panels("LiveUpdate").Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
                Else
                    UltraStatusBar1.Panels("LiveUpdate").Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
                End If
            End If
        Catch exc As Exception
            Dim f As New Antiriciclaggio.Errore
            f.ex = exc
            f.ShowDialog()
        End Try
    End Sub

End Class
