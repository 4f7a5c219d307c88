Imports System.Data
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The services' register jobs on a fresh copy of the Master register: making provisional services
''' definitive (PrestazioniR, Rendi definitivo), deleting a provisional one from the list (Prestazioni,
''' Elimina) and the split payments a service hands to its save (Prestazione, Frazionamenti).
''' </summary>
Public Class PrestazioniTests
    Implements IDisposable

    ' The split-payment window, when it shows, gets its rows from Frazioni; if it is still open
    ' after them it is noted and closed, so that a test never waits for it.
    Private Frazioni As Action(Of Antiriciclaggio.Frazionamenti)
    ''' <summary>
    ''' Set by the watcher once Frazioni has run: True when the window's DialogResult was still
    ''' None, so none of the action's clicks had closed it.
    ''' </summary>
    Private RimastaAperta As Boolean
    ''' <summary>
    ''' Enabled from construction and ticking every 200 ms, it acts only while messages are pumped,
    ''' so it reaches the split window while TSBFrazionamenti's click is still running; a test can
    ''' assert RimastaAperta as soon as that click returns.
    ''' </summary>
    Private WithEvents Sorveglia As New Timer With {.Interval = 200, .Enabled = True}

    Private Sub Sorveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sorveglia.Tick
        ' Only a visible Frazionamenti counts; the first one found is used.
        Dim w As Antiriciclaggio.Frazionamenti = Application.OpenForms.OfType(Of Antiriciclaggio.Frazionamenti)().FirstOrDefault(Function(x) x.Visible)
        If w IsNot Nothing AndAlso Frazioni IsNot Nothing Then
            ' Frazioni is cleared before it runs because the action's own clicks can pump messages
            ' and let another tick fire; that tick then finds Nothing and cannot run the action
            ' twice on the same window.
            Dim a As Action(Of Antiriciclaggio.Frazionamenti) = Frazioni
            Frazioni = Nothing
            a(w)
            ' DialogResult None means the action left the window open; closing it here lets the
            ' pending click return instead of waiting.
            RimastaAperta = w.DialogResult = DialogResult.None
            If RimastaAperta Then w.Close()
        End If
    End Sub

    ''' <summary>A new service as Prestazioni's Nuovo opens it, with the fields PrestazioniR requires.</summary>
    Friend Shared Function Nuova(ByVal Cliente As Long) As Antiriciclaggio.Prestazione
        ' EditMode is set to AddNew before Show.
        Dim f As New Antiriciclaggio.Prestazione
        f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
        f.UltraTabControl1.Tabs(4).Visible = True
        ' The field values are set after Show.
        f.Show()
        f.DataRegistrazione.Value = #5/2/2024#
        f.DataFinanziamento.Value = #5/1/2024#
        f.ValoreImmobile.Value = 150000D
        f.ImportoVersato.Value = 10000D
        ' The row goes into the table behind the customer grid, with the customer's code in the
        ' last column; with Cliente 0 nothing is added and the service has no customer.
        If Cliente > 0 Then CType(f.UltraGrid1.DataSource, DataView).Table.Rows.Add("ROSSI", "MARIO", "", "", "", "", "", Cliente)
        Return f
    End Function

    ''' <summary>Main's Prestazioni › Inserisci nel registro, every row ticked, Rendi definitivo.</summary>
    Private Shared Sub RendiDefinitive()
        ' The form is held in the program's global, where Main holds it.
        Antiriciclaggio.frmPrestazioniR = New Antiriciclaggio.PrestazioniR
        Antiriciclaggio.frmPrestazioniR.Show()
        Antiriciclaggio.frmPrestazioniR.TSBSeleziona.PerformClick()
        Antiriciclaggio.frmPrestazioniR.TSBDefinitivo.PerformClick()
        ' Closed so that no later test finds it still open.
        Antiriciclaggio.frmPrestazioniR.Close()
    End Sub

    <Fact> Public Sub Rende_definitiva_la_prestazione_provvisoria_col_suo_cliente()
        Using r As Registro = New Registro().Aperto()
            ' A customer with every yellow field, saved through Nominativi's Nuovo and Nominativo's Registra.
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            ' Nominativo opened the customers' list through NuovoNominativo; it is closed here
            ' once the customer is saved.
            Antiriciclaggio.frmNominativi.Close()
            ' On a fresh register the customer just saved has code 1, which the assertions below
            ' read back as the service's Cliente.
            Nuova(1).TSBRegistra.PerformClick()
            RendiDefinitive()

            ' An empty Errori and no message boxes mean the whole path ran without an error dialog
            ' or a question.
            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
            ' Both provisional tables are emptied once the service turns definitive.
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie")))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorieValutazioneRischio")))
            ' The definitive row is looked up by its three numbers, all 1 on a fresh register, and
            ' must be active.
            Const Riga As String = " FROM Prestazioni WHERE NumRegistrazione = 1 AND Progressivo = 1 AND ProgressivoRegistrazione = 1 AND Attivo"
            Assert.Equal(1, CInt(r.Valore("SELECT Cliente" & Riga)))
            Assert.Equal("0", r.Valore("SELECT StatoRegistrazione" & Riga))
            Assert.Equal(150000.0, CDbl(r.Valore("SELECT ValoreImmobile" & Riga)))
            ' The risk evaluation moves with the service into the definitive table.
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniValutazioneRischio WHERE NumRegistrazione = 1 AND Progressivo = 1")))
        End Using
    End Sub

    <Fact> Public Sub Dati_mancanti_della_prestazione_o_del_cliente_la_lasciano_provvisoria()
        Using r As Registro = New Registro().Aperto()
            ' Service 1 lacks its value; service 2 has a customer with no tax code nor address.
            Dim f As Antiriciclaggio.Prestazione = Nuova(0)
            ' A value of 0 counts as missing.
            f.ValoreImmobile.Value = 0D
            f.TSBRegistra.PerformClick()
            ' Customer 8 is written straight into the provisional table with only names, so it has
            ' no tax code and no address.
            r.Aggiungi("NominativiProvvisori", "Codice", 8, "Progressivo", 1, "Tipo", "P", "Cognome", "VERDI", "Nome", "LUCA")
            Nuova(8).TSBRegistra.PerformClick()
            RendiDefinitive()

            Assert.Equal("", r.Errori)
            ' Neither service becomes definitive, and both stay provisional.
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM Prestazioni")))
            Assert.Equal(2, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie")))
        End Using
    End Sub

    <Fact> Public Sub Elimina_la_provvisoria_ma_non_quella_in_una_segnalazione()
        Using r As Registro = New Registro().Aperto()
            Nuova(0).TSBRegistra.PerformClick()
            r.Aggiungi("PrestazioniProvvisorie", "NumRegistrazione", 2, "Progressivo", 1, "ProgressivoRegistrazione", 1,
                     "DataRegistrazione", #5/3/2024#, "IDSegnalazione", 4)

            ' Main's Prestazioni › Gestione; a row is chosen and Elimina pressed.
            Dim lista As New Antiriciclaggio.Prestazioni
            lista.Show()
            ' The row is found by its NumRegistrazione, activated, then Elimina is pressed; First
            ' throws when no listed row has that number.
            Dim Elimina = Sub(Numero As Integer)
                              lista.UltraGrid1.Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow)().First(Function(x) CInt(x.Cells("NumRegistrazione").Value) = Numero).Activate()
                              lista.TSBElimina.PerformClick()
                          End Sub
            Elimina(2)
            ' Service 2 belongs to report 4: one message box, and its row is kept.
            Assert.Equal(1, r.Messaggi)
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie WHERE NumRegistrazione = 2")))
            Elimina(1)
            ' The second message is the question about service 1, answered Yes by Registro's
            ' timer; the row and its risk rows are then deleted.
            Assert.Equal(2, r.Messaggi)
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie WHERE NumRegistrazione = 1")))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorieValutazioneRischio")))
            ' Only service 2 is still listed.
            Assert.Equal(1, lista.UltraGrid1.Rows.Count)

            ' A confirmed service with no notes is cancelled, not deleted: the reason typed in
            ' Eliminazione goes into its notes.
            r.Aggiungi("Prestazioni", "NumRegistrazione", 3, "Progressivo", 1, "ProgressivoRegistrazione", 1,
                     "DataRegistrazione", #5/4/2024#, "Attivo", True, "StatoRegistrazione", "0")
            ' Aggiorna reloads the list, so service 3 can be found.
            lista.TSBAggiorna.PerformClick()
            ' This timer types the reason into each open Eliminazione and confirms; the Using
            ' disposes it once Elimina returns.
            Using Motivo As New Timer With {.Interval = 200, .Enabled = True}
                AddHandler Motivo.Tick, Sub()
                                            ' ToArray copies the list first, since confirming
                                            ' closes the form and changes OpenForms during the
                                            ' loop.
                                            For Each w In Application.OpenForms.OfType(Of Antiriciclaggio.Eliminazione)().ToArray()
                                                w.MotivoEliminazione.Text = "DOPPIONE"
                                                w.BTNConferma.PerformClick()
                                            Next
                                        End Sub
                Elimina(3)
            End Using
            ' With empty notes the result is a line break followed by the reason, so the notes
            ' become vbCrLf & "DOPPIONE".
            Assert.Equal(vbCrLf & "DOPPIONE", r.Valore("SELECT [Note] FROM Prestazioni WHERE NumRegistrazione = 3"))
            ' The cancelled row has status "2" in place of "0".
            Assert.Equal("2", r.Valore("SELECT StatoRegistrazione FROM Prestazioni WHERE NumRegistrazione = 3"))
            Assert.Equal("", r.Errori)
            lista.Close()
        End Using
    End Sub

    <Fact> Public Sub I_frazionamenti_danno_data_e_importo_alla_prestazione_e_sono_registrati()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Prestazione = Nuova(0)
            f.Frazionata.Checked = True
            ' Frazioni must be set before the click, so the watcher has it when the window
            ' appears.
            Frazioni = Sub(w)
                           Dim t As DataTable = CType(w.UltraGrid1.DataSource, DataView).Table
                           ' The date goes first, then the amount paid, two further amounts and
                           ' the note.
                           t.Rows.Add(#3/10/2024#, 4000.0, 1000.0, 0.0, "primo")
                           t.Rows.Add(#4/20/2024#, 6000.0, 0.0, 6000.0, "")
                           ' Precedente closes the window with a result when every row has both a
                           ' date and an amount.
                           w.TSBPrecedente.PerformClick()
                       End Sub
            f.TSBFrazionamenti.PerformClick()
            Assert.False(RimastaAperta)
            ' The service takes the date of the later split, not the earlier one.
            Assert.Equal(#4/20/2024#, CDate(f.DataRegistrazione.Value))
            ' 4000 + 6000 = 10000, the same amount Nuova set, so the total must not change.
            Assert.Equal(10000D, CDec(f.ImportoVersato.Value))
            f.TSBRegistra.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal(0, r.Messaggi)
            ' The saved row has the split date, not the one Nuova set.
            Assert.Equal(#4/20/2024#, CDate(r.Valore("SELECT DataRegistrazione FROM PrestazioniProvvisorie WHERE NumRegistrazione = 1")))
            Assert.Equal(2, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorieFrazionate WHERE NumRegistrazione = 1 AND Progressivo = 1")))
            Assert.Equal(4000.0, CDbl(r.Valore("SELECT ImportoVersato FROM PrestazioniProvvisorieFrazionate WHERE Note = 'primo'")))
        End Using
    End Sub

    <Fact> Public Sub Un_frazionamento_senza_data_o_importo_non_chiude_la_finestra()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Prestazione = Nuova(0)
            f.Frazionata.Checked = True
            Dim Aperta As New List(Of Boolean)
            Frazioni = Sub(w)
                           Dim t As DataTable = CType(w.UltraGrid1.DataSource, DataView).Table
                           t.Rows.Add(DBNull.Value, 4000.0, 0.0, 0.0, "")
                           ' The first try has no date, so the window stays open.
                           w.TSBPrecedente.PerformClick()
                           Aperta.Add(w.DialogResult = DialogResult.None)
                           t.Rows(0)("DataRegistrazione") = #3/10/2024#
                           ' With the date given but an amount of 0, it still stays open.
                           t.Rows(0)("ImportoVersato") = 0.0
                           w.TSBPrecedente.PerformClick()
                           Aperta.Add(w.DialogResult = DialogResult.None)
                           t.Rows(0)("ImportoVersato") = 4000.0
                           ' With an amount of 4000 the window closes.
                           w.TSBPrecedente.PerformClick()
                           Aperta.Add(w.DialogResult = DialogResult.None)
                       End Sub
            f.TSBFrazionamenti.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal(New Boolean() {True, True, False}, Aperta.ToArray())
            ' One message box for each refused try.
            Assert.Equal(2, r.Messaggi)
            ' The service was never saved; it is only closed.
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test has its own watcher, disposed here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sorveglia.Dispose()
    End Sub

End Class
