Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Anadit's Registra after a serial, against the activation stand-in (a licence server, which refuses):
''' the refusal is shown and nothing of the activation is written.
''' </summary>
Public Class AttivazioneTests
    Implements IDisposable

    Private ReadOnly Registro As Registro = New Registro().Aperto()
    Private ReadOnly Servizi As New ServiziAvviati()
    Private ReadOnly Chiave As String = "Antiriciclaggio_ServizioAttivazione_Attivazione"
    Private ReadOnly Indirizzo As Object = Antiriciclaggio.My.MySettings.Default(Chiave)
    Private ReadOnly f As New Antiriciclaggio.Anadit

    <Fact> Public Sub L_attivazione_rifiutata_mostra_il_rifiuto_e_non_attiva()
        Antiriciclaggio.My.MySettings.Default(Chiave) = Servizi.Indirizzo & "Attivazione"
        f.Show()
        ' The state TSBAttivazione_Click leaves once a serial has passed its check.
        f.UltraTabControl1.Tabs(0).Enabled = True
        f.TSBAttivazione.Enabled = False
        f.TLTKey1.Text = "AAA" : f.TLTKey2.Text = "BBB" : f.TLTKey3.Text = "CCC" : f.TLTKey4.Text = "DDD"
        f.Ditta.Text = "STUDIO ROSSI SRL"

        f.TSBRegistra.PerformClick()

        Assert.True(Registro.Errori = "", Registro.Errori)
        Assert.Equal(1, Registro.Messaggi)
        Assert.False(f.Chiusa)
        Assert.Equal("VERSIONE DIMOSTRATIVA", Registro.Valore("SELECT CognomeDitta FROM Anadit"))
        Assert.True(IsDBNull(Registro.Valore("SELECT CodiceAttivazione FROM Anadit")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Antiriciclaggio.My.MySettings.Default(Chiave) = Indirizzo
        ' As in AnaditRegistraTests: Mono leaves the ToolStripTextBoxes undisposed.
        f.Dispose()
        For Each k As ToolStripTextBox In {f.TLTKey1, f.TLTKey2, f.TLTKey3, f.TLTKey4}
            k.Dispose()
        Next
        Servizi.Dispose()
        Registro.Dispose()
    End Sub
End Class
