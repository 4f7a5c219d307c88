Imports System.Data
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Jobs that stopped in use: the way out of the program, the split payments, a second attachment, the
''' tax code without a birth date, the telephone activation's data and the deletion of old backups.
''' A timer drives the dialogs the jobs open; the register's answers the message boxes.
''' </summary>
Public Class GuastiTests
    Implements IDisposable

    Private WithEvents Sorveglia As New Timer With {.Interval = 200, .Enabled = True}
    ' What the telephone activation showed before it was cancelled.
    Private Telefonata As String
    Private ReadOnly Aperte As New List(Of Antiriciclaggio.Anadit)

    Private Sub Sorveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sorveglia.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' One split payment of 1000 (400 cash), then Precedente.
            If TypeOf f Is Antiriciclaggio.Frazionamenti AndAlso f.Visible Then
                Dim fr As Antiriciclaggio.Frazionamenti = DirectCast(f, Antiriciclaggio.Frazionamenti)
                CType(fr.UltraGrid1.DataSource, DataView).Table.Rows.Add(#5/2/2024#, 1000.0, 400.0, 600.0, "")
                fr.TSBPrecedente.PerformClick()
            End If
            If TypeOf f Is Antiriciclaggio.AttivazioneTelefonica Then
                Dim t As Antiriciclaggio.AttivazioneTelefonica = DirectCast(f, Antiriciclaggio.AttivazioneTelefonica)
                Telefonata = t.Nserie.Text & " " & t.CodiceAttivazione.Text
                t.UlbAnnulla.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>xdotool, as a user's keyboard; its exit code.</summary>
    Private Shared Function Xdotool(ByVal Argomenti As String, Optional ByRef Uscita As String = Nothing) As Integer
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", Argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Uscita = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return p.ExitCode
    End Function

    ''' <summary>Keys typed into the window of this title once it shows (at most 30 s).</summary>
    Private Shared Sub Tasti(ByVal Titolo As String, ByVal Tasti As String)
        Dim Finestra As String = ""
        For i As Integer = 1 To 60
            If Xdotool("search --onlyvisible --name ""^" & Titolo & "$""", Finestra) = 0 Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Xdotool("windowfocus " & Finestra.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)(0))
        Threading.Thread.Sleep(500)
        Xdotool("key " & Tasti)
    End Sub

    ''' <summary>
    ''' The built program run by mono from its folder, as the README starts it, on a register of its own:
    ''' OK on Login (ADMIN / admin filled in), then File › Esci with the keyboard. The process ends.
    ''' </summary>
    <Fact> Public Sub Esci_termina_il_programma()
        Dim VecchiaCartella As String = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")
        Using r As New Registro
            FileIO.FileSystem.CopyDirectory(r.Master, Path.Combine(r.Archivi, "Registro01"))
            SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", r.Archivi)
            ' Mono writes its registry to disk later: now, for the other process.
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\CometaAntiriciclaggio\Settings").Flush()
            Dim test As String = Path.GetDirectoryName(New Uri(GetType(Registro).Assembly.CodeBase).LocalPath)
            Dim programma As New ProcessStartInfo("mono", "Antiriciclaggio.exe") With {.UseShellExecute = False,
                .WorkingDirectory = Path.Combine(test, "..", "..", "..", "..", "Antiriciclaggio", "src", "bin", "Debug", "net48")}
            Dim p As Process = Process.Start(programma)
            Try
                Tasti("Login", "Return")
                Tasti("Software Antiriciclaggio", "alt+f e")
                Assert.True(p.WaitForExit(30000))
            Finally
                If Not p.HasExited Then p.Kill()
                p.WaitForExit()
                SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", VecchiaCartella)
            End Try
        End Using
    End Sub

    ''' <summary>A new service paid in parts: Frazionata, Frazionamenti, one part, Precedente; then Registra saves it.</summary>
    <Fact> Public Sub Registra_dopo_i_Frazionamenti()
        Using r As Registro = New Registro().Aperto()
            Dim f As New Antiriciclaggio.Prestazione
            f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
            f.UltraTabControl1.Tabs(4).Visible = True
            f.Show()
            CType(f.UltraGrid1.DataSource, DataView).Table.Rows.Add("ROSSI", "MARIO", "", "", "", "", "", 7)
            f.Frazionata.Checked = True
            f.TSBFrazionamenti.PerformClick()
            Assert.Equal(1000.0, CDbl(f.ImportoVersato.Value))
            f.TSBRegistra.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.True(f.IsDisposed)
            Assert.Equal(1000.0, CDbl(r.Valore("SELECT ImportoVersato FROM PrestazioniProvvisorie")))
            Assert.Equal(400.0, CDbl(r.Valore("SELECT DiCuiInContanti FROM PrestazioniProvvisorieFrazionate")))
        End Using
    End Sub

    ''' <summary>An attachment saved without a description is refused; with one, Salva adds it.</summary>
    <Fact> Public Sub Un_allegato_dopo_uno_rifiutato()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Nominativo = r.Nominativo("ROSSI")
            Try
                r.Scelto = Path.Combine(r.Archivi, "documento.pdf")
                File.WriteAllText(r.Scelto, "%PDF-1.4 documento")
                f.tabModelloValutazioneRischio.SelectedTab = f.tabModelloValutazioneRischio.Tabs(2)
                Dim a As Antiriciclaggio.Allegati = f.Allegati1
                a.pckTipoFoto.Value = "PDF"
                r.Dialogo = a.OpenFileDialog1
                a.BtnAcrobat.PerformClick()
                a.btnSalvaImg.PerformClick()
                Assert.Equal(1, r.Messaggi)
                a.txtDescriFoto.Text = "CARTA D'IDENTITA"
                a.btnSalvaImg.PerformClick()

                Assert.Equal("", r.Errori)
                Assert.Equal(1, a.UltraGrid1.Rows.Count)
                Assert.Equal("CARTA D'IDENTITA", a.UltraGrid1.Rows(0).Cells(0).Value)
            Finally
                f.Close()
                Antiriciclaggio.frmNominativi.Close()
            End Try
        End Using
    End Sub

    ''' <summary>The tax-code button of a customer with no birth date: a message, and the code typed stays.</summary>
    <Fact> Public Sub Il_codice_fiscale_senza_data_di_nascita_lo_dice()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Nominativo = r.Nominativo("ROSSI")
            Try
                f.Natoil.Value = Nothing
                f.tabModelloValutazioneRischio.Tabs(1).Selected = True
                f.CodiceFiscale.Controls.OfType(Of Button)().Single().PerformClick()

                Assert.Equal("", r.Errori)
                Assert.Equal(1, r.Messaggi)
                Assert.Equal("RSSMRA80A01L219X", f.CodiceFiscale.Text)
            Finally
                f.Close()
                Antiriciclaggio.frmNominativi.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Anadit's Registra after a serial, with the activation service out of reach: the telephone
    ''' activation shows the serial and the fingerprint to read to the vendor.
    ''' </summary>
    <Fact> Public Sub L_attivazione_telefonica_mostra_il_numero_di_serie()
        Dim Chiave As String = "Antiriciclaggio_ServizioAttivazione_Attivazione"
        Dim Indirizzo As Object = Antiriciclaggio.My.MySettings.Default(Chiave)
        Antiriciclaggio.My.MySettings.Default(Chiave) = "http://127.0.0.1:9/attivazione.asmx"
        Using r As Registro = New Registro().Aperto()
            Try
                Dim f As New Antiriciclaggio.Anadit
                f.Show()
                Aperte.Add(f)
                ' The state TSBAttivazione_Click leaves once a serial has passed its check.
                f.UltraTabControl1.Tabs(0).Enabled = True
                f.TSBAttivazione.Enabled = False
                f.TLTKey1.Text = "AAA" : f.TLTKey2.Text = "BBB" : f.TLTKey3.Text = "CCC" : f.TLTKey4.Text = "DDD"
                f.Ditta.Text = "STUDIO ROSSI SRL"
                f.TSBRegistra.PerformClick()

                Assert.Equal("", r.Errori)
                Assert.Matches("^AAABBBCCCDDD \w{32}$", Telefonata)
            Finally
                Antiriciclaggio.My.MySettings.Default(Chiave) = Indirizzo
            End Try
        End Using
    End Sub

    ''' <summary>Elimina salvataggi up to 10/11/2026 deletes the backup of that morning and keeps the next morning's.</summary>
    <Fact> Public Sub Elimina_salvataggi_tiene_quello_del_giorno_dopo()
        Dim DirArchivi As String = Antiriciclaggio.DirArchivi
        Using r As Registro = New Registro().Aperto()
            Try
                Dim cartella As String = Path.Combine(r.Archivi, "Registro01")
                Antiriciclaggio.DBMain.Close()
                FileIO.FileSystem.CopyDirectory(r.Master, cartella)
                Antiriciclaggio.DBMain.Open("Antiriciclaggio.mdb", cartella & "\", False)
                Antiriciclaggio.DirArchivi = r.Archivi
                Dim salvataggi As String = Path.Combine(r.Archivi, "Salvataggi", "Registro01")
                Directory.CreateDirectory(salvataggi)
                Dim vecchio As String = Path.Combine(salvataggi, "Registro01-10.11.2026 09.00.00.zip")
                Dim nuovo As String = Path.Combine(salvataggi, "Registro01-11.11.2026 10.00.00.zip")
                File.WriteAllText(vecchio, "zip")
                File.WriteAllText(nuovo, "zip")
                r.Aggiungi("Salvataggi", "ID", 1, "Data", #11/10/2026 9:00:00 AM#, "Utente", 1, "NomeFile", vecchio)
                r.Aggiungi("Salvataggi", "ID", 2, "Data", #11/11/2026 10:00:00 AM#, "Utente", 1, "NomeFile", nuovo)

                Dim f As New Antiriciclaggio.Salvataggio
                f.Show()
                f.DataEliminazioneSalvataggi.Value = #11/10/2026#
                f.btnEliminaSalvataggi.PerformClick()
                f.Close()

                Assert.Equal("", r.Errori)
                Assert.Equal(2, r.Messaggi)
                Assert.False(File.Exists(vecchio))
                Assert.True(File.Exists(nuovo))
                Assert.Equal(2L, CLng(r.Valore("SELECT ID FROM Salvataggi")))
            Finally
                Antiriciclaggio.DirArchivi = DirArchivi
            End Try
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' As in AnaditRegistraTests: Mono leaves Anadit's ToolStripTextBoxes undisposed.
        For Each f As Antiriciclaggio.Anadit In Aperte
            f.Dispose()
            For Each k As ToolStripTextBox In {f.TLTKey1, f.TLTKey2, f.TLTKey3, f.TLTKey4}
                k.Dispose()
            Next
        Next
        Sorveglia.Dispose()
    End Sub

End Class
