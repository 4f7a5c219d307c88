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

    ''' <summary>
    ''' With a register there, Crea nuovo Registro chooses the new one by its value; OK then enters it,
    ''' and so it does again after File › Cambia utente, which chooses it again the same way.
    ''' </summary>
    <Fact> Public Sub Il_registro_scelto_dal_programma_fa_entrare()
        Dim VecchiaCartella As String = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")
        ' Login reads its own version from Application.StartupPath, the runner's folder here.
        Dim Eseguibile As String = Path.Combine(Application.StartupPath, "Antiriciclaggio.exe")
        Dim Copiato As Boolean = Not File.Exists(Eseguibile)
        If Copiato Then File.Copy(GetType(Antiriciclaggio.Login).Assembly.Location, Eseguibile)
        SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", Registro.Archivi)
        Dim login As New Antiriciclaggio.Login
        Try
            login.Show()
            login.BTNNuovaSocietà.PerformClick()
            login.BTNNuovaSocietà.PerformClick()
            Assert.Equal("02 - VERSIONE DIMOSTRATIVA", login.Società.Text)
            For Each volta As Integer In {1, 2}
                login.Nome.Text = "ADMIN"
                login.Password.Text = "admin"
                Dim Messaggi As Integer = Registro.Messaggi
                login.BTNOK.PerformClick()
                Assert.Equal(Messaggi, Registro.Messaggi)
                Assert.True(Antiriciclaggio.frmMain.Visible)
                Antiriciclaggio.frmMain.GetType().GetMethod("CambiaUtente", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Antiriciclaggio.frmMain, Nothing)
                Assert.Equal("02 - VERSIONE DIMOSTRATIVA", login.Società.Text)
            Next
        Finally
            login.Close()
            SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", VecchiaCartella)
            If Copiato Then File.Delete(Eseguibile)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registro.Dispose()
    End Sub
End Class
