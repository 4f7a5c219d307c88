Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The customers' list jobs on provisional customers saved through Nominativo: NominativiR's Rendi
''' definitivo, Nominativi's Elimina, and the tax code that Nominativo's field button computes.
''' </summary>
Public Class NominativiTests
    Implements IDisposable

    ' The tax-code window is answered with its Riporta button, after noting the code and date it shows.
    Private WithEvents Sorveglia As New Timer With {.Interval = 200, .Enabled = True}
    Private Mostrati As String

    Private Sub Sorveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sorveglia.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is Antiriciclaggio.VisualizzaCF Then
                Dim v As Antiriciclaggio.VisualizzaCF = DirectCast(f, Antiriciclaggio.VisualizzaCF)
                Mostrati = String.Join(" ", {v.LblCF, v.lbldata}.Where(AddressOf Disegnata).Select(Function(l) l.Text))
                v.BtnRiporta.PerformClick()
            End If
        Next
    End Sub

    ' Whether the label draws its text: Mono draws none in a label lower than its font's line.
    Private Shared Function Disegnata(ByVal l As Label) As Boolean
        Using b As New Drawing.Bitmap(l.Width, l.Height)
            l.DrawToBitmap(b, New Drawing.Rectangle(Drawing.Point.Empty, l.Size))
            Return Enumerable.Range(0, l.Width * l.Height).Any(Function(i) b.GetPixel(i Mod l.Width, i \ l.Width).ToArgb() <> l.BackColor.ToArgb())
        End Using
    End Function

    <Fact> Public Sub Rendi_definitivo_sposta_il_completo_e_trattiene_quello_con_dati_mancanti()
        Using r As Registro = New Registro().Aperto()
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            ' A provisional customer with no first name, tax code or address.
            r.Aggiungi("NominativiProvvisori", "Codice", 2, "Progressivo", 1, "Tipo", "P", "Cognome", "VERDI", "StampatoPrivacy", False)
            Antiriciclaggio.frmNominativi.Close()

            Antiriciclaggio.frmNominativiR = New Antiriciclaggio.NominativiR
            Dim f As Antiriciclaggio.NominativiR = Antiriciclaggio.frmNominativiR
            f.Show()
            Assert.Equal(2, f.UltraGrid1.Rows.Count)
            f.TSBSeleziona.PerformClick()
            f.TSBDefinitivo.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal("ROSSI", r.Valore("SELECT Cognome FROM Nominativi WHERE Codice = 1 AND Progressivo = 1 AND Attivo AND StatoRegistrazione = '0'"))
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM NominativiValutazioneRischio WHERE Codice = 1 AND Progressivo = 1")))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM NominativiProvvisori WHERE Codice = 1")))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM NominativiProvvisoriValutazioneRischio WHERE Codice = 1")))
            Assert.Equal("VERDI", r.Valore("SELECT Cognome FROM NominativiProvvisori WHERE Codice = 2"))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM Nominativi WHERE Codice = 2")))
            Assert.True(f.ToolLegenda.Visible)
            Assert.False(f.TSBDefinitivo.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact> Public Sub Elimina_cancella_il_provvisorio_ma_non_quello_usato_in_una_prestazione()
        Using r As Registro = New Registro().Aperto()
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            r.Nominativo("VERDI").TSBRegistra.PerformClick()
            r.Aggiungi("PrestazioniProvvisorie", "NumRegistrazione", 1, "Progressivo", 1, "ProgressivoRegistrazione", 1, "Cliente", 2)
            Dim lista As Antiriciclaggio.Nominativi = Antiriciclaggio.frmNominativi
            Try
                Assert.Equal(1, CInt(lista.UltraGrid1.Rows(0).Cells("Codice").Value))
                lista.UltraGrid1.Rows(0).Activate()
                lista.TSBElimina.PerformClick()
                Assert.Equal(1, r.Messaggi)
                Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM NominativiProvvisori WHERE Codice = 1")))
                Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM NominativiProvvisoriValutazioneRischio WHERE Codice = 1")))
                Assert.Equal(1, lista.UltraGrid1.Rows.Count)

                ' VERDI is the customer of a provisional service: refused with a message.
                lista.UltraGrid1.Rows(0).Activate()
                lista.TSBElimina.PerformClick()
                Assert.Equal(2, r.Messaggi)
                Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM NominativiProvvisori WHERE Codice = 2")))
                Assert.Equal("", r.Errori)
            Finally
                lista.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The codes worked out by hand: BIANCHI gives BNC, LUCIA LCU, GIANFRANCO (four consonants) GFR;
    ''' 15 March 1985 gives 85C15, 55 for a woman; Genova is D969; the check letters are W and S.
    ''' The tax-code window shows the code and the birth date it was computed from.
    ''' </summary>
    <Fact> Public Sub Il_pulsante_del_codice_fiscale_lo_calcola()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Nominativo = r.NuovoNominativo()
            Try
                f.Cognome.Text = "BIANCHI"
                f.Nome.Text = "LUCIA"
                f.Natoil.Value = #3/15/1985#
                f.Provincia2.Value = 10
                f.ComuneNascita.Value = 10025
                f.SessoDocumentoF.Checked = True
                ' The field is on the tab "Dati identificativi".
                f.tabModelloValutazioneRischio.Tabs(1).Selected = True
                Dim Pulsante As Button = f.CodiceFiscale.Controls.OfType(Of Button)().Single()
                Pulsante.PerformClick()
                Assert.Equal("BNCLCU85C55D969W", f.CodiceFiscale.Text)
                ' The window showed the code and the birth date before Riporta.
                Assert.Equal("BNCLCU85C55D969W 15/03/1985", Mostrati)
                ' Riporta closes the window and gives the customer back to the user.
                Assert.True(f.Enabled)

                f.Nome.Text = "GIANFRANCO"
                f.SessoDocumentoM.Checked = True
                Pulsante.PerformClick()
                Assert.Equal("BNCGFR85C15D969S", f.CodiceFiscale.Text)
                Assert.Equal("", r.Errori)
            Finally
                f.Close()
                Antiriciclaggio.frmNominativi.Close()
            End Try
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sorveglia.Dispose()
    End Sub

End Class
