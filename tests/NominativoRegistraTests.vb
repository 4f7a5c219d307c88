Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Nominativo's Registra on a customer opened as Nominativi's Nuovo opens it: the provisional
''' record is written and the list shows it; an empty yellow field refuses the save.
''' </summary>
Public Class NominativoRegistraTests
    Implements IDisposable

    ' An exception opens the program's Errore dialog, which would wait for ever: it is closed here
    ' and its exception kept.
    Private Errori As String = ""
    Private WithEvents Sorveglia As New Timer With {.Interval = 200, .Enabled = True}

    Private Sub Sorveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sorveglia.Tick
        For Each f As Antiriciclaggio.Errore In Application.OpenForms.OfType(Of Antiriciclaggio.Errore)().ToArray()
            Errori &= f.ex.ToString() & vbLf
            f.Close()
        Next
    End Sub

    ''' <summary>Nominativi's TSBInserimento, with the list open as Main opens it.</summary>
    Private Shared Function Nuovo() As Antiriciclaggio.Nominativo
        Antiriciclaggio.frmNominativi = New Antiriciclaggio.Nominativi
        Antiriciclaggio.frmNominativi.Show()
        Antiriciclaggio.frmNominativi.TSBInserimento.PerformClick()
        Dim f As Antiriciclaggio.Nominativo = Antiriciclaggio.frmNominativo
        ' The yellow fields of a person born and living in Italy, identified without a document.
        f.Cognome.Text = "ROSSI"
        f.Nome.Text = "MARIO"
        f.CodiceFiscale.Text = "RSSMRA80A01L219X"
        f.Natoil.Value = #1/1/1980#
        f.Provincia2.Value = 1
        f.ComuneNascita.Value = 1272
        f.TipologiaOperatore1.Value = 34
        f.Indirizzo.Text = "VIA ROMA 1"
        f.CAP.Text = "10100"
        f.Provincia.Value = 1
        f.Comune.Value = 1272
        f.TipoIdentificazione.Value = "0"
        Return f
    End Function

    <Fact> Public Sub Nuovo_nominativo_registrato_tra_i_provvisori()
        Using r As New Registro
            r.Aperto()
            Dim f As Antiriciclaggio.Nominativo = Nuovo()
            f.TSBRegistra.PerformClick()
            Assert.Equal("", Errori)
            Assert.Equal(0, r.Messaggi)
            Assert.True(f.Chiusa)
            Assert.Equal("ROSSI", r.Valore("SELECT Cognome FROM NominativiProvvisori WHERE Codice = 1 AND Progressivo = 1"))
            Assert.Equal("P", r.Valore("SELECT Tipo FROM NominativiProvvisori WHERE Codice = 1"))
            Assert.Equal(1272L, CLng(r.Valore("SELECT Comune FROM NominativiProvvisori WHERE Codice = 1")))
            Assert.Equal(1L, CLng(r.Valore("SELECT COUNT(*) FROM NominativiProvvisoriValutazioneRischio WHERE Codice = 1")))
            Assert.Equal(1, Antiriciclaggio.frmNominativi.UltraGrid1.Rows.Count)
            Antiriciclaggio.frmNominativi.Close()
        End Using
    End Sub

    <Fact> Public Sub Un_campo_giallo_vuoto_non_registra()
        Using r As New Registro
            r.Aperto()
            Dim f As Antiriciclaggio.Nominativo = Nuovo()
            f.CAP.Text = ""
            f.TSBRegistra.PerformClick()
            Assert.Equal("", Errori)
            Assert.Equal(1, r.Messaggi)
            Assert.False(f.Chiusa)
            Assert.Equal(0L, CLng(r.Valore("SELECT COUNT(*) FROM NominativiProvvisori")))
            f.Close()
            Antiriciclaggio.frmNominativi.Close()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sorveglia.Dispose()
    End Sub

End Class
