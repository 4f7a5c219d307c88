Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The register's files around its records: the backup (Salvataggio), the restore list (Ripristino),
''' the attachments of a customer (Allegati in Nominativo) and the notices (Avvisi), each on a fresh
''' copy of the Master register.
''' </summary>
Public Class ArchiviTests
    Implements IDisposable

    ''' <summary>
    ''' Counts the restore dialogs the timer closed; the restore test only needs at least one.
    ''' </summary>
    Private Ripristini As Integer
    ''' <summary>
    ''' Like any Forms timer it ticks only while a click pumps messages, which is when the restore
    ''' dialog is shown modally.
    ''' </summary>
    Private WithEvents Sorveglia As New Timer With {.Interval = 200, .Enabled = True}

    Private Sub Sorveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sorveglia.Tick
        ' The snapshot keeps the loop valid while pressing Chiudi closes the dialog and changes
        ' OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' The restore dialog is left with Chiudi.
            If TypeOf f Is Antiriciclaggio.RipristinoEsegui AndAlso f.Visible Then Ripristini += 1 : DirectCast(f, Antiriciclaggio.RipristinoEsegui).TSBChiudi.PerformClick()
        Next
    End Sub

    ''' <summary>The register copied into a RegistroNN folder of the archive folder, as the program keeps one, and opened as DBMain.</summary>
    Private Shared Sub Registro01(ByVal r As Registro)
        Dim cartella As String = Path.Combine(r.Archivi, "Registro01")
        ' The current DBMain is closed before the copy is made, and a new one is then opened on
        ' the copied folder.
        Antiriciclaggio.DBMain.Close()
        FileIO.FileSystem.CopyDirectory(r.Master, cartella)
        Antiriciclaggio.DBMain = New CometaClass.Database
        ' The folder is passed with a trailing backslash, because the path is built by plain
        ' concatenation.
        Antiriciclaggio.DBMain.Open("Antiriciclaggio.mdb", cartella & "\", False)
        ' DirArchivi is a global, so the backup test saves the old value first and puts it back in
        ' its Finally.
        Antiriciclaggio.DirArchivi = r.Archivi
    End Sub

    <Fact> Public Sub Il_salvataggio_si_ferma_alla_licenza_del_componente_zip()
        Dim DirArchivi As String = Antiriciclaggio.DirArchivi
        Using r As Registro = New Registro().Aperto()
            Try
                Registro01(r)
                ' An earlier backup of this register, counted when the form opens.
                Dim salvataggi As String = Path.Combine(r.Archivi, "Salvataggi", "Registro01")
                Directory.CreateDirectory(salvataggi)
                ' The name follows the pattern register, dash, then day.month.year
                ' hour.minute.second; the form's count in lblTotale is expected to be 1.
                File.WriteAllText(Path.Combine(salvataggi, "Registro01-01.05.2024 10.00.00.zip"), "zip")
                ' The destination lies under the root of the archive folder's drive, so its file
                ' count is taken before the run and compared after it.
                Dim destinazione As String = Path.Combine(Path.GetPathRoot(r.Archivi), "SalvataggiAntiriciclaggio", "Registro01")
                Dim prima As Integer = If(Directory.Exists(destinazione), Directory.GetFiles(destinazione).Length, 0)

                Dim f As New Antiriciclaggio.Salvataggio
                f.Show()
                Assert.True(f.TSBRegistra.Enabled)
                Assert.Equal("1", f.lblTotale.Text)
                f.TSBRegistra.PerformClick()
                f.Close()

                Assert.Equal("", r.Errori)
                ' One message marks the stop; no file is added to the destination and Salvataggi
                ' gets no row.
                Assert.Equal(1, r.Messaggi)
                Assert.Equal(prima, If(Directory.Exists(destinazione), Directory.GetFiles(destinazione).Length, 0))
                Assert.Equal(0L, CLng(r.Valore("SELECT COUNT(*) FROM Salvataggi")))
            Finally
                Antiriciclaggio.DirArchivi = DirArchivi
            End Try
        End Using
    End Sub

    ''' <summary>A backup file as TSBRegistra names it, recorded in Salvataggi with the given fingerprint or its own.</summary>
    Private Shared Function Salvataggio(ByVal r As Registro, ByVal ID As Integer, ByVal Nome As String, ByVal Scrivi As Boolean, Optional ByVal Impronta As String = Nothing) As String
        Dim file As String = Path.Combine(r.Archivi, "SalvataggiAntiriciclaggio", "Registro01", Nome)
        If Scrivi Then
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, "salvataggio " & ID)
            ' The fingerprint is the MD5 of the written bytes as hexadecimal without dashes. For
            ' example, hash bytes 01 and AB become "01-AB" and then "01AB".
            If Impronta Is Nothing Then Impronta = BitConverter.ToString(MD5.Create().ComputeHash(IO.File.ReadAllBytes(file))).Replace("-", "")
        End If
        ' The day of the month equals the ID, so a higher ID means a newer backup; that is the
        ' order the restore grid uses.
        r.Aggiungi("Salvataggi", "ID", ID, "Data", DateSerial(2024, 5, ID), "Utente", 1, "Impronta", Impronta, "NomeFile", file)
        Return file
    End Function

    <Fact> Public Sub Il_ripristino_elenca_i_salvataggi_con_lo_stato_del_file()
        Using r As Registro = New Registro().Aperto()
            Salvataggio(r, 1, "Registro01-01.05.2024 10.00.00.zip", True)
            ' ID 2 has a row but no file, and ID 3 has a file whose fingerprint does not match its
            ' row; only ID 1 matches.
            Salvataggio(r, 2, "Registro01-02.05.2024 10.00.00.zip", False, "0123456789ABCDEF0123456789ABCDEF")
            Salvataggio(r, 3, "Registro01-03.05.2024 10.00.00.zip", True, "0123456789ABCDEF0123456789ABCDEF")

            Dim f As New Antiriciclaggio.Ripristino
            f.Show()
            Try
                Assert.Equal("", r.Errori)
                ' Newest first: changed since the backup, missing, intact.
                Assert.Equal(3, f.UltraGrid1.Rows.Count)
                ' Newest first gives IDs 3, 2, 1, which map to StatoFile values 2 (changed), 0
                ' (missing) and 1 (intact).
                Assert.Equal({2, 0, 1}, f.UltraGrid1.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)().Select(Function(x) CInt(x.Cells("StatoFile").Value)).ToArray())
                ' The last row is ID 1; its Utente value of 1 is shown as the name ADMIN.
                Assert.Equal("ADMIN", f.UltraGrid1.Rows(2).Cells("Utente").Value)
                Assert.Equal(0, r.Messaggi)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    <Fact> Public Sub Chiudere_il_ripristino_ridà_Main_e_il_registro()
        Using r As Registro = New Registro().Aperto()
            Registro01(r)
            Salvataggio(r, 1, "Registro01-01.05.2024 10.00.00.zip", True)
            ' The path is kept so the test can check that closing the restore leaves DBMain on the
            ' same register.
            Dim percorso As String = Antiriciclaggio.DBMain.Percorso
            Dim m As New Antiriciclaggio.Main
            m.Show()
            Antiriciclaggio.frmMain = m
            Try
                ' Salvataggi › Ripristino, then Ripristina on the backup: the restore dialog opens over Main.
                GetType(Antiriciclaggio.Main).GetMethod("OpenRipristino", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m, Nothing)
                Antiriciclaggio.frmRipristino.UltraGrid1.Rows(0).Activate()
                Antiriciclaggio.frmRipristino.TSBRipristina.PerformClick()
                Assert.True(Ripristini > 0)
                Assert.Equal("", r.Errori)
                ' Once the timer closes the dialog with Chiudi, Main must be enabled again and
                ' DBMain must point at the same path.
                Assert.True(m.Enabled)
                Assert.Equal(percorso, Antiriciclaggio.DBMain.Percorso)
            Finally
                ' Main's Dispose ends the process unless the user is logging out.
                GetType(Antiriciclaggio.Main).GetField("Logout", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(m, True)
                m.Close()
            End Try
        End Using
    End Sub

    ''' <summary>The backup's zip library, given a folder: its files keep their paths inside it.</summary>
    <Fact> Public Sub Lo_zip_di_una_cartella_tiene_le_sottocartelle()
        ' A unique temporary folder keeps parallel or repeated runs apart.
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "Zip" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Cartella, "sub"))
        File.WriteAllText(Path.Combine(Cartella, "a.txt"), "1")
        File.WriteAllText(Path.Combine(Cartella, "sub", "a.txt"), "2")
        Try
            ' The archive is created beside the folder rather than inside it, and the Finally
            ' deletes both.
            Dim Zp As New Antiriciclaggio.SOLNEREXZip.SOLNEREXZipFile(Cartella & ".zip")
            Zp.Open()
            Zp.Entries.AddDirectory(Cartella)
            Zp.Update()
            Dim Nomi As New List(Of String)
            For Each Voce As Antiriciclaggio.SOLNEREXZip.SOLNEREXZipEntry In Zp.Entries
                ' Keys are normalised before they are compared. For example, "/sub\a.txt" loses
                ' its leading slash and becomes "sub/a.txt".
                Nomi.Add(Voce.Key.TrimStart("/"c).Replace("\", "/"))
            Next
            ' The archive is closed before the assertion and before the Finally deletes its file.
            Zp.Close()
            Assert.Equal({"a.txt", "sub/a.txt"}, Nomi)
        Finally
            Directory.Delete(Cartella, True)
            File.Delete(Cartella & ".zip")
        End Try
    End Sub

    <Fact> Public Sub Elimina_Salvataggio_toglie_riga_e_file()
        Using r As Registro = New Registro().Aperto()
            ' Two backups are written; the grid lists the newest first, so Rows(0) is ID 2.
            Dim tenuto As String = Salvataggio(r, 1, "Registro01-01.05.2024 10.00.00.zip", True)
            Dim eliminato As String = Salvataggio(r, 2, "Registro01-02.05.2024 10.00.00.zip", True)

            Dim f As New Antiriciclaggio.Ripristino
            f.Show()
            Try
                ' Deleting the active row removes ID 2's file and record, and leaves ID 1's file
                ' and row.
                f.UltraGrid1.Rows(0).Activate()
                f.TsbElimina.PerformClick()
                Assert.Equal("", r.Errori)
                Assert.Equal(1, r.Messaggi)
                Assert.False(File.Exists(eliminato))
                Assert.True(File.Exists(tenuto))
                Assert.Equal(1L, CLng(r.Valore("SELECT ID FROM Salvataggi")))
                Assert.Equal(1L, CLng(r.Valore("SELECT COUNT(*) FROM Salvataggi")))
                Assert.Equal(1, f.UltraGrid1.Rows.Count)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A new customer as Nominativi's Nuovo opens it (the yellow fields filled), with a PDF written in the
    ''' archive folder attached in the Allegati tab: type Acrobat Pdf, the file chosen in the dialog, Salva.
    ''' </summary>
    Private Function NuovoConAllegato(ByVal r As Registro) As Antiriciclaggio.Nominativo
        Dim f As Antiriciclaggio.Nominativo = r.Nominativo("ROSSI")
        ' With Dialogo set to the attachment's file dialog, the Acrobat button's dialog returns
        ' Scelto; Dialogo is cleared right after that one click.
        r.Scelto = Path.Combine(r.Archivi, "documento.pdf")
        File.WriteAllText(r.Scelto, "%PDF-1.4 documento")
        ' The third tab, where the attachments are, is selected before the control is used.
        f.tabModelloValutazioneRischio.SelectedTab = f.tabModelloValutazioneRischio.Tabs(2)
        Dim a As Antiriciclaggio.Allegati = f.Allegati1
        ' The type value "PDF" is what the Tipo column of DocumentiAllegati is expected to hold
        ' after Registra.
        a.pckTipoFoto.Value = "PDF"
        a.txtDescriFoto.Text = "CARTA D'IDENTITA"
        r.Dialogo = a.OpenFileDialog1
        a.BtnAcrobat.PerformClick()
        r.Dialogo = Nothing
        ' Salva only lists the attachment in the control's grid; its file stays in the temp
        ' folder, under the grid's Nome, until Registra.
        a.btnSalvaImg.PerformClick()
        Return f
    End Function

    <Fact> Public Sub Un_allegato_registrato_va_nella_cartella_Allegati()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Nominativo = NuovoConAllegato(r)
            f.TSBRegistra.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
            Assert.True(f.Chiusa)
            ' The stored name NOM_1_1.pdf matches the keys the next query uses: TipoGestione NOM,
            ' ID 1 and Progressivo 1.
            Assert.Equal("%PDF-1.4 documento", File.ReadAllText(Path.Combine(Antiriciclaggio.DirMasterAllegati, "NOM_1_1.pdf")))
            Assert.Equal("NOM_1_1.pdf", r.Valore("SELECT Nome FROM DocumentiAllegati WHERE TipoGestione = 'NOM' AND ID = 1 AND Progressivo = 1"))
            Assert.Equal("PDF", r.Valore("SELECT Tipo FROM DocumentiAllegati WHERE ID = 1"))
            Assert.Equal("CARTA D'IDENTITA", r.Valore("SELECT Descrizione FROM DocumentiAllegati WHERE ID = 1"))
            Antiriciclaggio.frmNominativi.Close()
        End Using
    End Sub

    <Fact> Public Sub Un_allegato_sparito_dal_disco_non_registra()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Nominativo = NuovoConAllegato(r)
            ' The copy the attachment keeps until Registra is gone.
            File.Delete(Path.GetTempPath() & CStr(f.Allegati1.UltraGrid1.Rows(0).Cells("Nome").Value))
            f.TSBRegistra.PerformClick()

            Assert.Equal("", r.Errori)
            ' The missing copy stops Registra with one message; neither the customer nor the
            ' attachment row is written, and the form stays open.
            Assert.Equal(1, r.Messaggi)
            Assert.False(f.Chiusa)
            Assert.Equal(0L, CLng(r.Valore("SELECT COUNT(*) FROM NominativiProvvisori")))
            Assert.Equal(0L, CLng(r.Valore("SELECT COUNT(*) FROM DocumentiAllegati")))
            f.Close()
            Antiriciclaggio.frmNominativi.Close()
        End Using
    End Sub

    <Fact> Public Sub Gli_Avvisi_mostrano_la_prestazione_provvisoria_in_scadenza()
        Using r As Registro = New Registro().Aperto()
            ' Warn 10 days before the 30-day deadline; a service of 25 days ago has 5 days left.
            Dim t As CometaClass.Tabella = Antiriciclaggio.DBMain.OpenTable("Anadit", "")
            t.MoveFirst()
            t.Edit()
            t("AvvisoScadenze") = 10
            t.Update()
            t.Close()
            ' Codice 7 is the customer that the service's Cliente field refers to below.
            r.Aggiungi("NominativiProvvisori", "Codice", 7, "Progressivo", 1, "Tipo", "P", "Cognome", "ROSSI", "Nome", "MARIO")
            ' Grid 2 lists only services registered up to 3 July 2017.
            r.Aggiungi("PrestazioniProvvisorie", "NumRegistrazione", 1, "Progressivo", 1, "ProgressivoRegistrazione", 1,
                     "DataRegistrazione", #6/1/2017#, "DataPrestazione", Today.AddDays(-25), "Cliente", 7)

            Dim f As New Antiriciclaggio.Avvisi
            f.InitLoad()
            f.Show()
            Try
                Assert.Equal("", r.Errori)
                Assert.Equal(1, f.UltraGrid2.Rows.Count)
                Assert.Equal(5, CInt(f.UltraGrid2.Rows(0).Cells("Scadenza").Value))
                Assert.Equal("ROSSI MARIO", f.UltraGrid2.Rows(0).Cells("Cliente").Value)
                Assert.True(f.UltraExpandableGroupBox2.Expanded)
            Finally
                f.Close()
            End Try
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each test instance has its own timer, so disposing it keeps it from ticking while later
        ' tests run.
        Sorveglia.Dispose()
    End Sub

End Class
