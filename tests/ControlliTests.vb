Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Infragistics stand-ins as the program's forms use them: tab pages, tab strips, combos, tool-strip
''' boxes and the status bar, on a fresh copy of the Master register.
''' </summary>
Public Class ControlliTests
    Implements IDisposable

    Private ReadOnly Registro As New Registro
    Private ReadOnly Eseguibile As String = Path.Combine(Application.StartupPath, "Antiriciclaggio.exe")
    Private VecchiaCartella As String, Copiato As Boolean
    Private Login As Antiriciclaggio.Login

    ''' <summary>Anadit scales itself from 800x600 in its Load; every page keeps its group boxes inside.</summary>
    <Fact> Public Sub Le_pagine_tengono_i_controlli_al_loro_posto()
        Registro.Aperto()
        Dim f As New Antiriciclaggio.Anadit
        f.Show()
        Try
            For Each tab As Infragistics.Win.UltraWinTabControl.UltraTab In f.UltraTabControl1.Tabs
                f.UltraTabControl1.SelectedTab = tab
                Application.DoEvents()
                For Each c As Control In tab.TabPage.Controls
                    Assert.True(New Rectangle(Point.Empty, tab.TabPage.ClientSize).Contains(c.Bounds), tab.Text & ": " & c.Name & " " & c.Bounds.ToString())
                Next
            Next
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Anadit › Altri dati, scaled: the e-mail box lies below the branches' grid and a new branch's address below its province, as designed.</summary>
    <Fact> Public Sub I_riquadri_tengono_i_controlli_al_loro_posto()
        Registro.Aperto()
        Dim f As New Antiriciclaggio.Anadit
        f.Show()
        Try
            f.UltraTabControl1.SelectedTab = f.UltraTabControl1.Tabs(1)
            Application.DoEvents()
            Assert.True(f.EmailPrivacy.Top >= f.UltraGrid1.Bottom, f.EmailPrivacy.Bounds.ToString() & " " & f.UltraGrid1.Bounds.ToString())
            Dim Indirizzo As Integer = f.GroupBox11.Top + f.IndirizzoUnitàOperativaDipendenze.Top
            Assert.True(Indirizzo >= f.ProvinciaUnitàOperativaDipendenze.Bottom, Indirizzo & " " & f.ProvinciaUnitàOperativaDipendenze.Bounds.ToString())
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Anadit's four serial boxes show at their designed width of 30, ready to be typed into.</summary>
    <Fact> Public Sub Le_caselle_del_numero_di_serie_si_vedono()
        Registro.Aperto()
        Dim f As New Antiriciclaggio.Anadit
        f.Show()
        Try
            For Each casella As ToolStripTextBox In {f.TLTKey1, f.TLTKey2, f.TLTKey3, f.TLTKey4}
                Assert.Equal(30, casella.Bounds.Width)
            Next
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>The customer list that Prestazione's and Segnalazione's Aggiungi open lists the customers at once.</summary>
    <Fact> Public Sub La_lista_dei_nominativi_si_apre_piena()
        Registro.Aperto()
        Registro.Aggiungi("NominativiProvvisori", "Codice", 7, "Progressivo", 1, "Tipo", "P", "Cognome", "ROSSI", "Nome", "MARIO", "StampatoPrivacy", False)
        Dim f As New Antiriciclaggio.ListaNominativi
        f.Show()
        Try
            Assert.Equal(1, f.UltraGrid1.Rows.Count)
            Assert.Equal("ROSSI", f.UltraGrid1.Rows(0).Cells("CognomeRagioneSociale1").Value)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A new customer's Tipologia 1 is filled as it opens (BeforeDropDown): the first click opens it with the types.</summary>
    <Fact> Public Sub La_tendina_si_apre_al_primo_clic()
        Registro.Aperto()
        Dim f As Antiriciclaggio.Nominativo = Registro.NuovoNominativo()
        Dim Tendina As Infragistics.Win.UltraWinEditors.UltraComboEditor = f.TipologiaOperatore1
        Try
            Application.DoEvents()
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Tendina, {New MouseEventArgs(MouseButtons.Left, 1, Tendina.Width - 5, 5, 0)})
            Assert.True(Tendina.DroppedDown)
            Assert.True(Tendina.Items.Count > 1)
        Finally
            Tendina.DroppedDown = False
            f.Close()
            Antiriciclaggio.frmNominativi.Close()
        End Try
    End Sub

    ''' <summary>Login at the start of the program, on the test's archive folder, after Crea nuovo Registro.</summary>
    Private Function NuovoRegistro() As Antiriciclaggio.Login
        VecchiaCartella = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")
        SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", Registro.Archivi)
        ' Login reads its own version from Application.StartupPath, the runner's folder here.
        Copiato = Not File.Exists(Eseguibile)
        If Copiato Then File.Copy(GetType(Antiriciclaggio.Login).Assembly.Location, Eseguibile)
        Login = New Antiriciclaggio.Login
        Login.Show()
        Login.BTNNuovaSocietà.PerformClick()
        Return Login
    End Function

    Private Sub Entra()
        Login.Nome.Text = "ADMIN"
        Login.Password.Text = "admin"
        Login.BTNOK.PerformClick()
    End Sub

    Private Sub CambiaUtente()
        Antiriciclaggio.frmMain.GetType().GetMethod("CambiaUtente", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Antiriciclaggio.frmMain, Nothing)
    End Sub

    ''' <summary>
    ''' With a register there, Crea nuovo Registro chooses the new one by its value; OK then enters it,
    ''' and so it does again after File › Cambia utente, which chooses it again the same way.
    ''' </summary>
    <Fact> Public Sub Il_registro_scelto_dal_programma_fa_entrare()
        NuovoRegistro().BTNNuovaSocietà.PerformClick()
        Assert.Equal("02 - VERSIONE DIMOSTRATIVA", Login.Società.Text)
        For Each volta As Integer In {1, 2}
            Dim Messaggi As Integer = Registro.Messaggi
            Entra()
            Assert.Equal(Messaggi, Registro.Messaggi)
            Assert.True(Antiriciclaggio.frmMain.Visible)
            CambiaUtente()
            Assert.Equal("02 - VERSIONE DIMOSTRATIVA", Login.Società.Text)
        Next
    End Sub

    ''' <summary>When the update service offers a new version, the mouse on Main's LiveUpdate panel shows its tip.</summary>
    <Fact> Public Sub Il_pannello_LiveUpdate_mostra_il_suggerimento()
        NuovoRegistro()
        Entra()
        Dim main As Antiriciclaggio.Main = Antiriciclaggio.frmMain
        Try
            ' What the update thread hands to the form when the service offers a newer version.
            main.VersioneLiveUpdateOnLine.Text = "9.0.0.0"
            Dim barra As ToolStrip = main.UltraStatusBar1
            Dim pannello As ToolStripItem = main.UltraStatusBar1.Panels("LiveUpdate")
            ' The user brings the panel into view (Main may be larger than the screen) and points at it.
            Dim Centro As New Point(pannello.Bounds.Left + pannello.Width \ 2, pannello.Bounds.Top + pannello.Height \ 2)
            Dim Punto As Point = barra.PointToScreen(Centro)
            main.Location = New Point(main.Left - Punto.X + Screen.PrimaryScreen.Bounds.Width \ 2, main.Top - Punto.Y + Screen.PrimaryScreen.Bounds.Height \ 2)
            Application.DoEvents()
            Cursor.Position = barra.PointToScreen(Centro)
            Dim Fine As Date = Now.AddSeconds(3)
            Dim Mostrato As Object = Nothing
            Do While Mostrato Is Nothing AndAlso Now < Fine
                Application.DoEvents()
                Threading.Thread.Sleep(20)
                ' The item whose tip the tool strip shows (Mono's ToolStrip keeps it in this field).
                Mostrato = GetType(ToolStrip).GetField("tooltip_currently_showing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(barra)
            Loop
            Assert.Same(pannello, Mostrato)
            Assert.StartsWith("LiveUpdate ha rilevato un nuovo aggiornamento", pannello.ToolTipText)
        Finally
            CambiaUtente()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Login IsNot Nothing Then
            Login.Close()
            SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", VecchiaCartella)
            If Copiato Then File.Delete(Eseguibile)
        End If
        Registro.Dispose()
    End Sub
End Class
