Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The grids as a user drives them with the mouse, on a fresh copy of the Master register: a double-click
''' on a row, the switch between the service list's views, the tick of the services to register and the
''' removal of a party. A click is the message pair the system sends to the control under the pointer, as
''' Mono's X11 driver does: the second click of a double-click is a double-click only on the same control.
''' </summary>
Public Class GriglieTests

    Private Const WM_LBUTTONDOWN As Integer = &H201, WM_LBUTTONUP As Integer = &H202, WM_LBUTTONDBLCLK As Integer = &H203

    Private Shared Sub Manda(ByVal c As Control, ByVal Messaggio As Integer, ByVal p As Point)
        Dim m As Message = Message.Create(c.Handle, Messaggio, New IntPtr(If(Messaggio = WM_LBUTTONUP, 0, 1)), New IntPtr((p.Y << 16) Or p.X))
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {m})
    End Sub

    ''' <summary>A left click at a point of a control, on the innermost visible control there; True if that is the control itself.</summary>
    Private Shared Function Clic(ByVal c As Control, ByVal p As Point, Optional ByVal Secondo As Boolean = False) As Boolean
        Dim t As Control = c
        Dim f As Control = t.GetChildAtPoint(p)
        While f IsNot Nothing AndAlso f.Visible
            p = f.PointToClient(t.PointToScreen(p))
            t = f
            f = t.GetChildAtPoint(p)
        End While
        Manda(t, If(Secondo AndAlso t Is c, WM_LBUTTONDBLCLK, WM_LBUTTONDOWN), p)
        Manda(t, WM_LBUTTONUP, p)
        Application.DoEvents()
        Return t Is c
    End Function

    Private Shared Sub DoppioClic(ByVal c As Control, ByVal p As Point)
        Clic(c, p)
        Clic(c, p, True)
        Application.DoEvents()
    End Sub

    ''' <summary>The middle of a cell of the grid's shown rows.</summary>
    Private Shared Function Cella(ByVal g As DataGridView, ByVal Colonna As String, ByVal Riga As Integer) As Point
        Dim r As Rectangle = g.GetCellDisplayRectangle(g.Columns(Colonna).Index, Riga, False)
        Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
    End Function

    <Fact> Public Sub Il_doppio_clic_su_un_collaboratore_lo_mostra()
        Using r As Registro = New Registro().Aperto()
            r.Aggiungi("Collaboratori", "Cognome", "VERDI", "Nome", "ANNA", "AbilitatoIdentificazione", False)
            ' Tabelle › Collaboratori as Main's OpenCollaboratori opens it.
            Antiriciclaggio.frmCollaboratori = New Antiriciclaggio.Collaboratori
            Antiriciclaggio.frmCollaboratore = Nothing
            Dim lista As Antiriciclaggio.Collaboratori = Antiriciclaggio.frmCollaboratori
            lista.Show()
            Application.DoEvents()
            DoppioClic(lista.UltraGrid1, Cella(lista.UltraGrid1, "Cognome", 0))

            Assert.NotNull(Antiriciclaggio.frmCollaboratore)
            Assert.True(Antiriciclaggio.frmCollaboratore.Visible)
            Assert.Equal("VERDI", Antiriciclaggio.frmCollaboratore.Cognome.Text)
            Assert.Equal("", r.Errori)
            Antiriciclaggio.frmCollaboratore.Close()
            lista.Close()
        End Using
    End Sub

    <Fact> Public Sub Prestazioni_torna_alla_vista_normale_dopo_i_nominativi_scorsi_a_destra()
        Using r As Registro = New Registro().Aperto()
            ' Main's Prestazioni › Gestione, Visualizzazione › Nominativi, the scroll bar's track clicked on its right.
            Dim lista As New Antiriciclaggio.Prestazioni
            lista.Show()
            lista.TSBNominativi.PerformClick()
            Application.DoEvents()
            Dim g As DataGridView = lista.UltraGrid1
            For i As Integer = 1 To 5
                Clic(g, New Point(g.ClientSize.Width - 30, g.ClientSize.Height - 5))
            Next
            lista.TSBNormale.PerformClick()
            Application.DoEvents()

            Using b As New Bitmap(g.Width, g.Height)
                g.DrawToBitmap(b, New Rectangle(Point.Empty, g.Size))
            End Using
            Assert.Equal("", r.Errori)
            lista.Close()
        End Using
    End Sub

    <Fact> Public Sub La_spunta_cliccata_rende_definitiva_la_prestazione()
        Using r As Registro = New Registro().Aperto()
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            Antiriciclaggio.frmNominativi.Close()
            PrestazioniTests.Nuova(1).TSBRegistra.PerformClick()

            ' Main's Prestazioni › Inserisci nel registro: a click on another cell, then on the tick, then Rendi definitiva.
            Dim lista As New Antiriciclaggio.PrestazioniR
            lista.Show()
            Application.DoEvents()
            Clic(lista.UltraGrid1, Cella(lista.UltraGrid1, "DataRegistrazione", 0))
            Clic(lista.UltraGrid1, Cella(lista.UltraGrid1, "Definitivo", 0))
            lista.TSBDefinitivo.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal(1, CInt(r.Valore("SELECT COUNT(*) FROM Prestazioni")))
            Assert.Equal(0, CInt(r.Valore("SELECT COUNT(*) FROM PrestazioniProvvisorie")))
            lista.Close()
        End Using
    End Sub

    ''' <summary>Segnalazione opened with Variazione, Quadro F: a click on the Tipo Legame cell shows its list at the stored entry; the one chosen is registered.</summary>
    <Fact> Public Sub Il_tipo_legame_del_quadro_F_si_sceglie()
        Using r As Registro = New Registro().Aperto()
            r.Aggiungi("Segnalazioni_QuadroABC", "IDSegnalazione", 1, "ProgRettifica", 1, "Attivo", True, "QB-COGNOME", "Rossi")
            r.Aggiungi("NominativiProvvisori", "Codice", 7, "Progressivo", 1, "Tipo", "P", "Cognome", "VERDI")
            r.Aggiungi("Segnalazioni_QuadroF", "IDSegnalazione", 1, "ProgRettifica", 1, "IDNominativo", 7, "QF-TIPOLEGAME", "09")
            Dim f As New Antiriciclaggio.Segnalazione
            f.EditMode = Antiriciclaggio.Segnalazione.DataEditMode.Edit
            f.Edit(1, 1)
            f.Show()
            f.UltraTabControl1.Tabs(5).Selected = True
            Application.DoEvents()
            Dim g As DataGridView = f.UltraGrid3
            Clic(g, Cella(g, "TipoLegame", 0))
            Dim Tendina As ComboBox = TryCast(g.EditingControl, ComboBox)
            Assert.NotNull(Tendina)
            Assert.Equal("Per altro", Tendina.Text)
            Tendina.SelectedIndex = 1
            f.TSBRegistra.PerformClick()

            Assert.Equal("08", r.Valore("SELECT [QF-TIPOLEGAME] FROM Segnalazioni_QuadroF WHERE IDSegnalazione = 1 AND ProgRettifica = 1"))
            Assert.Equal("", r.Errori)
        End Using
    End Sub

    <Fact> Public Sub Rimuovi_toglie_il_cliente_dalla_griglia()
        Using r As Registro = New Registro().Aperto()
            ' A new service (Prestazioni's Nuovo), tab Clienti with one party; its row clicked, then Rimuovi.
            Dim f As New Antiriciclaggio.Prestazione
            f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
            f.Show()
            f.UltraTabControl1.Tabs(1).Selected = True
            CType(f.UltraGrid1.DataSource, DataView).Table.Rows.Add("ROSSI", "MARIO", "", "", "", "", "", 1)
            Application.DoEvents()
            Dim g As DataGridView = f.UltraGrid1
            Clic(g, Cella(g, g.Columns(0).Name, 0))
            f.BTNRimuovi.PerformClick()
            Application.DoEvents()

            Assert.Equal(0, CType(f.UltraGrid1.DataSource, DataView).Count)
            Assert.Equal(0, g.Rows.Count)
            Assert.Equal("", r.Errori)
            f.Close()
        End Using
    End Sub

    ''' <summary>Nominativi › Visualizzazione › Storico rettifiche, with a customer edited once (the older version inactive).</summary>
    Private Shared Function Storico(ByVal r As Registro) As Antiriciclaggio.Nominativi
        r.Aggiungi("Nominativi", "Codice", 1, "Progressivo", 2, "Attivo", True, "Tipo", "P", "StatoRegistrazione", "0", "Cognome", "ROSSI", "Nome", "MARIO", "StampatoPrivacy", False)
        r.Aggiungi("Nominativi", "Codice", 1, "Progressivo", 1, "Attivo", False, "Tipo", "P", "StatoRegistrazione", "0", "Cognome", "ROSSA", "Nome", "MARIO", "StampatoPrivacy", False, "DataRettifica", #12/1/2026#)
        Dim lista As New Antiriciclaggio.Nominativi
        lista.Show()
        lista.TSBStorico.PerformClick()
        Application.DoEvents()
        Return lista
    End Function

    <Fact> Public Sub Il_clic_sul_piu_apre_lo_storico_e_sul_meno_lo_chiude()
        Using r As Registro = New Registro().Aperto()
            Dim lista As Antiriciclaggio.Nominativi = Storico(r)
            Dim g As DataGridView = lista.UltraGrid1
            Dim Segno As Rectangle = g.GetCellDisplayRectangle(-1, 0, False)
            Dim Centro As New Point(Segno.X + Segno.Width \ 2, Segno.Y + Segno.Height \ 2)
            Clic(g, Centro)
            Assert.True(g.Rows.Count > 1)
            Clic(g, Centro)
            Assert.Equal(1, g.Rows.Count)
            Assert.Equal("", r.Errori)
            lista.Close()
        End Using
    End Sub

    ''' <summary>The older version opened with the keypad's +: its surname in the first columns, under the child band's caption.</summary>
    <Fact> Public Sub Lo_storico_si_legge_da_sinistra_sotto_le_sue_intestazioni()
        Using r As Registro = New Registro().Aperto()
            Dim lista As Antiriciclaggio.Nominativi = Storico(r)
            Dim g As DataGridView = lista.UltraGrid1
            g.CurrentCell = g.Rows(0).Cells(1)
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, New Object() {Message.Create(g.Handle, &H100, New IntPtr(Keys.Add), IntPtr.Zero)})
            Application.DoEvents()

            Dim Testi As List(Of String) = g.Rows.Cast(Of DataGridViewRow)().Select(Function(riga) String.Join("|", riga.Cells.Cast(Of DataGridViewCell)().Take(3).Select(Function(c) Convert.ToString(c.FormattedValue)))).ToList()
            Assert.Equal(3, Testi.Count)
            Assert.Contains("Cognome \ Ragione Sociale 1", Testi(1))
            Assert.Contains("ROSSA", Testi(2))
            Assert.Equal("", r.Errori)
            lista.Close()
        End Using
    End Sub

End Class
