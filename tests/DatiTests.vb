Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The data a new register and the program ship with, through the forms that use them: the anomaly
''' catalogue of a new service, the privacy letter's template, the firm's unset towns in the identification
''' card, the quick guide beside the exe.
''' </summary>
Public Class DatiTests
    Private Anteprime As Integer
    ' The preview is closed once its pages are laid out (Mono may crash when it closes during the layout).
    Private Pronta As Boolean = True
    Private WithEvents Guardiano As New Timer With {.Interval = 300}

    Private Sub Guardiano_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Guardiano.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is Infragistics.Win.Printing.UltraPrintPreviewDialog AndAlso Pronta Then Anteprime += 1 : f.Close()
        Next
    End Sub

    <Fact> Public Sub Una_nuova_prestazione_elenca_le_anomalie_e_registra_le_spunte()
        Using r As Registro = New Registro().Aperto()
            Dim f As New Antiriciclaggio.Prestazione
            f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
            f.Show()
            Assert.Equal(3, f.UltraTree1.GetNodeByKey("Categorie").Nodes.Count)
            Assert.Equal(4, f.Causale.Items.Count)
            ' A detail and a description that has no details are the items a user ticks.
            f.UltraTree1.GetNodeByKey("1-1-2").CheckedState = CheckState.Checked
            f.UltraTree1.GetNodeByKey("2-2-0").CheckedState = CheckState.Checked
            f.DataRegistrazione.Value = #5/2/2024#
            f.TSBRegistra.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal(2, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniAnomalie WHERE NumRegistrazione = 1")))
            Assert.Equal(2, CInt(r.Valore("SELECT AnomaliaDettaglio FROM PrestazioniAnomalie WHERE AnomaliaCategoria = 1 AND AnomaliaDescrizione = 1")))
            Assert.Equal(0, CInt(r.Valore("SELECT AnomaliaDettaglio FROM PrestazioniAnomalie WHERE AnomaliaCategoria = 2 AND AnomaliaDescrizione = 2")))
        End Using
    End Sub

    <Fact> Public Sub La_lettera_della_privacy_prende_i_dati_del_cliente_e_della_ditta()
        Using r As Registro = New Registro().Aperto()
            Dim t As CometaClass.Tabella = Antiriciclaggio.DBMain.OpenTable("Anadit", "")
            t.MoveFirst()
            t.Edit()
            t("IndirizzoSedeLegale") = "CORSO FRANCIA 2"
            t("ComuneSedeLegale") = 1272
            t("EmailPrivacy") = "privacy@studio.example"
            t.Update()
            t.Close()
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            Dim lista As Antiriciclaggio.Nominativi = Antiriciclaggio.frmNominativi
            lista.UltraGrid1.Rows(0).Activate()
            ' The rich-text print needs Windows: its preview is stopped before it lays out a page.
            AddHandler lista.PrintDocument.BeginPrint, Sub(s, e) e.Cancel = True
            Guardiano.Start()
            lista.TSBStampa.PerformClick()
            Guardiano.Stop()

            Assert.Equal("", r.Errori)
            Assert.Equal(1, Anteprime)
            Dim Testo As String = lista.RichTextBox1.Text
            lista.Close()
            Assert.Contains("ROSSI MARIO" & vbLf & "VIA ROMA 1" & vbLf & "TORINO (TO)", Testo)
            Assert.Contains("Titolare del trattamento: VERSIONE DIMOSTRATIVA, CORSO FRANCIA 2 TORINO (TO)", Testo)
            Assert.Contains("privacy@studio.example", Testo)
            Assert.Contains("Data: " & Format(Today, "dd/MM/yyyy"), Testo)
            Assert.DoesNotContain("%,%", Testo)
        End Using
    End Sub

    <Fact> Public Sub La_scheda_di_identificazione_del_cliente_va_in_anteprima_sul_nuovo_registro()
        Using r As Registro = New Registro().Aperto()
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            Dim lista As Antiriciclaggio.Nominativi = Antiriciclaggio.frmNominativi
            lista.UltraGrid1.Rows(0).Activate()
            ' The standard card seeks the firm's town and province, which a new register leaves unset.
            Pronta = False
            AddHandler lista.PrintDocument2.EndPrint, Sub(s, e) Pronta = True
            Guardiano.Start()
            lista.SMIdentificazioneClienteStandard.PerformClick()
            Guardiano.Stop()
            lista.Close()
            Assert.Equal("", r.Errori)
            Assert.Equal(1, Anteprime)
        End Using
    End Sub

    <Fact> Public Sub La_guida_rapida_mostra_il_suo_testo()
        ' The guide is read beside the exe: Application.StartupPath, the runner's folder here.
        Dim Guida As String = Path.Combine(Application.StartupPath, "ManualeUso.rtf")
        Dim Copiata As Boolean = Not File.Exists(Guida)
        Dim Test As String = Path.GetDirectoryName(New Uri(GetType(DatiTests).Assembly.CodeBase).LocalPath)
        If Copiata Then File.Copy(Path.Combine(Test, "..", "..", "..", "..", "Antiriciclaggio", "src", "bin", "Debug", "net48", "ManualeUso.rtf"), Guida)
        Try
            Dim f As New Antiriciclaggio.GuidaRapida
            f.Show()
            Assert.Contains("Crea nuovo Registro", f.RichTextBox1.Text)
            f.Close()
        Finally
            If Copiata Then File.Delete(Guida)
        End Try
    End Sub
End Class
