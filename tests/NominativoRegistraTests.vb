Imports Xunit

''' <summary>
''' Nominativo's Registra on a customer opened as Nominativi's Nuovo opens it: the provisional
''' record is written and the list shows it; an empty yellow field refuses the save.
''' </summary>
Public Class NominativoRegistraTests

    <Fact> Public Sub Nuovo_nominativo_registrato_tra_i_provvisori()
        Using r As New Registro
            r.Aperto()
            Dim f As Antiriciclaggio.Nominativo = r.Nominativo("ROSSI")
            ' Registra on a complete customer must save without showing any message box. Chiusa is
            ' expected true after this save and false after the refused one in the next test.
            f.TSBRegistra.PerformClick()
            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
            Assert.True(f.Chiusa)
            ' The first customer of a fresh register gets Codice 1 and Progressivo 1. It goes into
            ' NominativiProvvisori, not Nominativi, with Tipo "P" and exactly one row in
            ' NominativiProvvisoriValutazioneRischio.
            Assert.Equal("ROSSI", r.Valore("SELECT Cognome FROM NominativiProvvisori WHERE Codice = 1 AND Progressivo = 1"))
            Assert.Equal("P", r.Valore("SELECT Tipo FROM NominativiProvvisori WHERE Codice = 1"))
            Assert.Equal(1272L, CLng(r.Valore("SELECT Comune FROM NominativiProvvisori WHERE Codice = 1")))
            Assert.Equal(1L, CLng(r.Valore("SELECT COUNT(*) FROM NominativiProvvisoriValutazioneRischio WHERE Codice = 1")))
            ' The list behind frmNominativi shows the new record and stays open after the save, so
            ' the test closes it itself.
            Assert.Equal(1, Antiriciclaggio.frmNominativi.UltraGrid1.Rows.Count)
            Antiriciclaggio.frmNominativi.Close()
        End Using
    End Sub

    <Fact> Public Sub Un_campo_giallo_vuoto_non_registra()
        Using r As New Registro
            r.Aperto()
            Dim f As Antiriciclaggio.Nominativo = r.Nominativo("ROSSI")
            ' With CAP emptied, the same Registra must give exactly one message, leave the form
            ' open and write no row.
            f.CAP.Text = ""
            f.TSBRegistra.PerformClick()
            Assert.Equal("", r.Errori)
            Assert.Equal(1, r.Messaggi)
            Assert.False(f.Chiusa)
            Assert.Equal(0L, CLng(r.Valore("SELECT COUNT(*) FROM NominativiProvvisori")))
            f.Close()
            Antiriciclaggio.frmNominativi.Close()
        End Using
    End Sub

End Class
