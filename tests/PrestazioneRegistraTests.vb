Imports System.Data
Imports Xunit

''' <summary>
''' Prestazione's Registra on a new service, opened as Prestazioni's Nuovo (TSBInserimento_Click) opens it.
''' </summary>
Public Class PrestazioneRegistraTests

    ''' <summary>
    ''' Builds a new service in AddNew mode with the fifth tab (index 4) visible, all set before
    ''' Show so that Load already finds them.
    ''' </summary>
    Private Shared Function Nuova() As Antiriciclaggio.Prestazione
        Dim f As New Antiriciclaggio.Prestazione
        f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
        f.UltraTabControl1.Tabs(4).Visible = True
        f.Show()
        Return f
    End Function

    <Fact> Public Sub Registra_una_nuova_prestazione_provvisoria_con_il_suo_cliente()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Prestazione = Nuova()
            ' VB date literals read month first, so this is 2 May 2024, checked again after the
            ' save.
            f.DataRegistrazione.Value = #5/2/2024#
            f.ImportoVersato.Value = 10000D
            ' One customer in the "Cliente" grid, as BTNAggiungi's ScriviRigaClienti adds it.
            CType(f.UltraGrid1.DataSource, DataView).Table.Rows.Add("ROSSI", "MARIO", "", "", "", "", "", 7)
            ' A complete service saves with no message, and the form disposes itself.
            f.TSBRegistra.PerformClick()

            Assert.True(f.IsDisposed)
            Assert.Equal(0, r.Messaggi)
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie")))
            ' Riga selects the first service of a fresh register, where NumRegistrazione,
            ' Progressivo and ProgressivoRegistrazione are all 1.
            Const Riga As String = " FROM PrestazioniProvvisorie WHERE NumRegistrazione = 1 AND Progressivo = 1 AND ProgressivoRegistrazione = 1"
            ' The 7 here is the last value of the grid row added above, which becomes the
            ' service's Cliente.
            Assert.Equal(7, CInt(r.Valore("SELECT Cliente" & Riga)))
            Assert.Equal(#5/2/2024#, CDate(r.Valore("SELECT DataRegistrazione" & Riga)))
            Assert.Equal(10000.0, CDbl(r.Valore("SELECT ImportoVersato" & Riga)))
            ' The defaults Load gives a new service: the firm's operator type and EURO.
            Assert.Equal(13, CInt(r.Valore("SELECT CodiceTipoOperatore" & Riga)))
            Assert.Equal(242, CInt(r.Valore("SELECT Divisa" & Riga)))
            ' There is one risk-evaluation row for the service, matched on NumRegistrazione and
            ' Progressivo only.
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorieValutazioneRischio WHERE NumRegistrazione = 1 AND Progressivo = 1")))
        End Using
    End Sub

    ''' <summary>
    ''' Without DataRegistrazione the same save gives one message, keeps the form open and writes
    ''' nothing, so the test closes the form itself.
    ''' </summary>
    <Fact> Public Sub Senza_data_di_registrazione_non_registra()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Prestazione = Nuova()
            f.ImportoVersato.Value = 10000D
            f.TSBRegistra.PerformClick()

            Assert.Equal(1, r.Messaggi)
            Assert.False(f.IsDisposed)
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie")))
            f.Close()
        End Using
    End Sub

End Class
