Imports System.Windows.Forms
Imports Xunit

''' <summary>Faults seen by hand on a service's form: the attachments after the customer list, the date editor's calendar.</summary>
Public Class VerificaTests

    ''' <summary>A service's customer list opened and closed, then an attachment without a description: refused with a message, not ignored.</summary>
    <Fact> Public Sub Un_allegato_dopo_la_lista_dei_clienti()
        Using r As Registro = New Registro().Aperto()
            Dim f As New Antiriciclaggio.Prestazione
            f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
            f.Show()
            Dim Chiudi As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler Chiudi.Tick, Sub() Application.OpenForms.OfType(Of Antiriciclaggio.ListaNominativi)().ToList().ForEach(Sub(l) l.TSBChiudi.PerformClick())
            Try
                f.UltraTabControl1.SelectedTab = f.UltraTabControl1.Tabs(1)
                f.BTNAggiungi.PerformClick()
                f.UltraTabControl1.SelectedTab = f.UltraTabControl1.Tabs(3)
                f.Allegati1.btnSalvaImg.PerformClick()

                Assert.Equal("", r.Errori)
                Assert.Equal(1, r.Messaggi)
            Finally
                Chiudi.Dispose()
                f.Close()
            End Try
        End Using
    End Sub

    ''' <summary>A new service's empty registration date, its drop-down button clicked: the calendar opens on today, which the date takes.</summary>
    <Fact> Public Sub Il_calendario_di_una_data_vuota_apre_su_oggi()
        Using r As Registro = New Registro().Aperto()
            Dim f As New Antiriciclaggio.Prestazione
            f.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
            f.Show()
            Try
                Dim d As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor = f.DataRegistrazione
                Assert.Null(d.Value)
                Dim Clic As New MouseEventArgs(MouseButtons.Left, 1, d.ClientSize.Width - 5, d.ClientSize.Height \ 2, 0)
                GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, {Clic})

                Assert.Equal(Date.Today, d.Value)
            Finally
                f.Close()
            End Try
        End Using
    End Sub
End Class
