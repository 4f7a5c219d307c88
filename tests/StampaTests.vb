Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A print through the program's own preview, on the machine's default printer: the service list of
''' Prestazioni (Stampa › Lista) draws its page. A timer notes the preview and closes it.
''' </summary>
Public Class StampaTests
    Private Anteprime, Pagine As Integer
    Private WithEvents Guardiano As New Timer With {.Interval = 500}

    Private Sub Guardiano_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Guardiano.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is Infragistics.Win.Printing.UltraPrintPreviewDialog Then Anteprime += 1 : f.Close()
        Next
    End Sub

    <Fact> Public Sub La_lista_delle_prestazioni_va_in_anteprima()
        Using r As Registro = New Registro().Aperto()
            ' A service saved through its own form, as the user enters one.
            Dim p As New Antiriciclaggio.Prestazione
            p.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
            p.Show()
            p.DataRegistrazione.Value = #5/2/2024#
            CType(p.UltraGrid1.DataSource, DataView).Table.Rows.Add("ROSSI", "MARIO", "", "", "", "", "", 7)
            p.TSBRegistra.PerformClick()

            Dim lista As New Antiriciclaggio.Prestazioni
            lista.Show()
            AddHandler lista.PrintDocument1.PrintPage, Sub(s, e) Pagine += 1
            Guardiano.Start()
            GetType(Antiriciclaggio.Prestazioni).GetMethod("TSMLista_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lista, New Object() {Nothing, EventArgs.Empty})
            Guardiano.Stop()
            lista.Close()
            Assert.Equal(1, Anteprime)
            Assert.Equal(1, Pagine)
            Assert.Equal("", r.Errori)
        End Using
    End Sub
End Class
