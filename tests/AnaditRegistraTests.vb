Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Anadit's Registra, on a fresh copy of the Master register (a demo register), with the form opened as
''' Main.OpenAnagrafica opens it. A timer cancels the telephone activation; the register's closes any
''' error dialog.
''' </summary>
Public Class AnaditRegistraTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each fact, so every test gets its own register
    ''' copy, opened here and closed in Dispose after the forms that used it.
    ''' </summary>
    Private ReadOnly Registro As Registro = New Registro().Aperto()
    ''' <summary>
    ''' A Forms timer ticks on the test thread's message loop, so it only fires while a click is
    ''' pumping messages for a modal form, never between two test statements.
    ''' </summary>
    Private WithEvents Guardiano As New Timer With {.Interval = 200}
    ''' <summary>
    ''' Counts the activation forms the timer cancelled; the failed-activation test expects exactly
    ''' one.
    ''' </summary>
    Private Telefonate As Integer
    ''' <summary>
    ''' Keeps every form Anagrafica showed, so that Dispose can release them even when an assertion
    ''' fails while a form is still open.
    ''' </summary>
    Private ReadOnly Aperte As New List(Of Antiriciclaggio.Anadit)

    Public Sub New()
        ' Started here so the timer already runs when the first click of a fact opens a modal
        ' form.
        Guardiano.Start()
    End Sub

    Private Sub Guardiano_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Guardiano.Tick
        ' ToArray takes a snapshot, because cancelling a form closes it and changes OpenForms
        ' while the loop walks it.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is Antiriciclaggio.AttivazioneTelefonica Then Telefonate += 1 : DirectCast(f, Antiriciclaggio.AttivazioneTelefonica).UlbAnnulla.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Show rather than ShowDialog keeps the test in control, so it can fill the form's fields and
    ''' press its buttons.
    ''' </summary>
    Private Function Anagrafica() As Antiriciclaggio.Anadit
        Dim f As New Antiriciclaggio.Anadit
        f.Show()
        Aperte.Add(f)
        Return f
    End Function

    <Fact> Public Sub Registra_scrive_altri_dati_e_dipendenze()
        Dim f As Antiriciclaggio.Anadit = Anagrafica()
        ' The second tab is selected before its fields are filled, as a user would do it.
        f.UltraTabControl1.SelectedTab = f.UltraTabControl1.Tabs(1)
        f.EmailPrivacy.Text = "privacy@studio.example"
        f.IndirizzoUnitàOperativaDipendenze.Text = "VIA ROMA 1"
        f.StatoUnitàOperativaDipendenze.Value = 86
        f.ProvinciaUnitàOperativaDipendenze.Value = 1
        f.ComuneUnitàOperativaDipendenze.Value = 1272
        ' The branch typed above becomes a row; the queries below find it in AnaditDipendenze with
        ' Progressivo 1.
        f.BTNAggiungi.PerformClick()

        ' Registra is expected to save with one message and close the form, while CognomeDitta
        ' keeps the demo name of the master copy.
        f.TSBRegistra.PerformClick()

        Assert.True(Registro.Errori = "", Registro.Errori)
        Assert.Equal(1, Registro.Messaggi)
        Assert.True(f.Chiusa)
        Assert.Equal("privacy@studio.example", Registro.Valore("SELECT EmailPrivacy FROM Anadit"))
        Assert.Equal("VIA ROMA 1", Registro.Valore("SELECT IndirizzoUnitàOperativa FROM AnaditDipendenze WHERE Progressivo = 1"))
        Assert.Equal(1272, CInt(Registro.Valore("SELECT ComuneUnitàOperativa FROM AnaditDipendenze WHERE Progressivo = 1")))
        Assert.Equal("VERSIONE DIMOSTRATIVA", Registro.Valore("SELECT CognomeDitta FROM Anadit"))
    End Sub

    <Fact> Public Sub Attivazione_annullata_non_lascia_i_dati_del_segnalante()
        Dim Chiave As String = "Antiriciclaggio_ServizioAttivazione_Attivazione"
        ' The configured address is saved so that Finally can put it back, because the settings
        ' object is shared by every test.
        Dim Indirizzo As Object = Antiriciclaggio.My.MySettings.Default(Chiave)
        ' Nothing listens there: the request fails with a WebException and the telephone form opens.
        Antiriciclaggio.My.MySettings.Default(Chiave) = "http://127.0.0.1:9/attivazione.asmx"
        Try
            Dim f As Antiriciclaggio.Anadit = Anagrafica()
            ' The state TSBAttivazione_Click leaves once a serial has passed its check.
            f.UltraTabControl1.Tabs(0).Enabled = True
            f.TSBAttivazione.Enabled = False
            f.TLTKey1.Text = "AAA" : f.TLTKey2.Text = "BBB" : f.TLTKey3.Text = "CCC" : f.TLTKey4.Text = "DDD"
            f.Ditta.Text = "STUDIO ROSSI SRL"
            f.EmailPrivacy.Text = "privacy@studio.example"

            f.TSBRegistra.PerformClick()

            Assert.True(Registro.Errori = "", Registro.Errori)
            ' With the request failing, one activation form appeared and the timer cancelled it;
            ' the form stays open and enabled, DBMain has no transaction left, and
            ' CodiceAttivazione stays null.
            Assert.Equal(1, Telefonate)
            Assert.Equal(0, Registro.Messaggi)
            Assert.False(f.Chiusa)
            Assert.True(f.Enabled)
            Assert.Null(Antiriciclaggio.DBMain.Trans)
            Assert.Equal("VERSIONE DIMOSTRATIVA", Registro.Valore("SELECT CognomeDitta FROM Anadit"))
            Assert.True(IsDBNull(Registro.Valore("SELECT CodiceAttivazione FROM Anadit")))
            Assert.Equal("privacy@studio.example", Registro.Valore("SELECT EmailPrivacy FROM Anadit"))
        Finally
            Antiriciclaggio.My.MySettings.Default(Chiave) = Indirizzo
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono leaves the form's ToolStripTextBoxes undisposed; their finalizers would lay out the toolbar
        ' while the runner unloads and make it fail.
        For Each f As Antiriciclaggio.Anadit In Aperte
            f.Dispose()
            For Each k As ToolStripTextBox In {f.TLTKey1, f.TLTKey2, f.TLTKey3, f.TLTKey4}
                k.Dispose()
            Next
        Next
        Guardiano.Dispose()
        ' The register is closed only after the forms and the timer are disposed.
        Registro.Dispose()
    End Sub
End Class
