Imports Xunit

''' <summary>
''' The report's save (Segnalazione, Registra) and the rectification (Segnalazioni, Crea Rettifica)
''' on a fresh copy of the Master register. No code of the program creates a report, so the test
''' adds the report rows itself, through Tabella.
''' </summary>
Public Class SegnalazioneRegistraTests

    <Fact> Public Sub Registra_scrive_la_segnalazione_aperta_con_Variazione()
        ' The register is opened by a separate call to Aperto.
        Using r As New Registro
            r.Aperto()
            ' Customer 7 is the one the report's D section points to.
            r.Aggiungi("NominativiProvvisori", "Codice", 7, "Progressivo", 1, "Tipo", "P", "Cognome", "Verdi")
            r.Aggiungi("Segnalazioni_QuadroABC", "IDSegnalazione", 1, "ProgRettifica", 1, "Attivo", True, "QB-COGNOME", "Rossi", "QB-TELEFONO", "06123456")
            r.Aggiungi("Segnalazioni_QuadroD", "IDSegnalazione", 1, "ProgRettifica", 1, "IDNominativo", 7)

            Dim f As New Antiriciclaggio.Segnalazione
            f.EditMode = Antiriciclaggio.Segnalazione.DataEditMode.Edit
            ' Edit loads report 1, rectification 1, before Show and returns True when it finds it.
            Assert.True(f.Edit(1, 1))
            f.Show()
            Assert.Equal("Rossi", f.QBCOGNOME.Text)
            f.QBCOGNOME.Text = "Bianchi"
            f.QBTELEFONO.Text = ""
            f.TSBRegistra.PerformClick()

            ' A successful Registra disposes the form.
            Assert.True(f.IsDisposed)
            Assert.Equal("Bianchi", r.Valore("SELECT [QB-COGNOME] FROM Segnalazioni_QuadroABC WHERE IDSegnalazione = 1 AND ProgRettifica = 1"))
            ' A phone left empty is stored as NULL.
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Segnalazioni_QuadroABC WHERE [QB-TELEFONO] IS NULL AND Attivo")))
            ' The D section row is kept with its customer.
            Assert.Equal(7, CInt(r.Valore("SELECT IDNominativo FROM Segnalazioni_QuadroD WHERE IDSegnalazione = 1 AND ProgRettifica = 1")))
            Assert.Equal(0, r.Messaggi)
        End Using
    End Sub

    <Fact> Public Sub Crea_Rettifica_copia_la_segnalazione_e_la_apre()
        Using r As New Registro
            r.Aperto()
            r.Aggiungi("Segnalazioni_QuadroABC", "IDSegnalazione", 2, "ProgRettifica", 1, "Attivo", True, "QB-COGNOME", "Neri")
            r.Aggiungi("Segnalazioni_QuadroF", "IDSegnalazione", 2, "ProgRettifica", 1, "IDNominativo", 7, "QF-TIPOLEGAME", "08")

            Dim lista As New Antiriciclaggio.Segnalazioni
            lista.Show()
            ' The only row in the list, report 2.
            lista.UltraGrid1.Rows(0).Activate()
            lista.TSBRettifica.PerformClick()
            ' The Finally closes both forms even when an assertion fails.
            Try
                ' One question, answered Yes by Registro's timer.
                Assert.Equal(1, r.Messaggi)
                ' The old rectification is kept but marked inactive.
                Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Segnalazioni_QuadroABC WHERE IDSegnalazione = 2 AND ProgRettifica = 1 AND NOT Attivo")))
                ' The copy is rectification 2, active, with the same fields.
                Assert.Equal("Neri", r.Valore("SELECT [QB-COGNOME] FROM Segnalazioni_QuadroABC WHERE IDSegnalazione = 2 AND ProgRettifica = 2 AND Attivo"))
                ' The F section is copied to the new rectification along with the rest.
                Assert.Equal("08", r.Valore("SELECT [QF-TIPOLEGAME] FROM Segnalazioni_QuadroF WHERE IDSegnalazione = 2 AND ProgRettifica = 2 AND IDNominativo = 7"))
                Assert.True(Antiriciclaggio.frmSegnalazione.Visible)
                Assert.Equal("2", Antiriciclaggio.frmSegnalazione.IDSegnalazione.Text)
                ' The list still shows a single row for report 2.
                Assert.Equal(1, lista.UltraGrid1.Rows.Count)
            Finally
                ' frmSegnalazione stays Nothing when Rettifica did not open it.
                If Antiriciclaggio.frmSegnalazione IsNot Nothing Then Antiriciclaggio.frmSegnalazione.Close()
                lista.Close()
            End Try
        End Using
    End Sub

End Class
