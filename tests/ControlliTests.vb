Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The Infragistics stand-ins as the program's forms use them: tab pages, tab strips, combos, tool-strip
''' boxes and the status bar, on a fresh copy of the Master register.
''' </summary>
Public Class ControlliTests
    Implements IDisposable

    Private ReadOnly Registro As Registro = New Registro().Aperto()

    ''' <summary>Anadit scales itself from 800x600 in its Load; every page keeps its group boxes inside.</summary>
    <Fact> Public Sub Le_pagine_tengono_i_controlli_al_loro_posto()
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

    ''' <summary>The customer list that Prestazione's and Segnalazione's Aggiungi open lists the customers at once.</summary>
    <Fact> Public Sub La_lista_dei_nominativi_si_apre_piena()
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

    Public Sub Dispose() Implements IDisposable.Dispose
        Registro.Dispose()
    End Sub
End Class
