Imports System.Data
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Dates typed with the keyboard as digits, which fill the date's mask in order: a new customer's birth date,
''' as the characters the system sends to the focused editor (WM_CHAR), and a split payment's date typed in
''' its grid cell.
''' </summary>
Public Class EditoriTests

    Private Const WM_CHAR As Integer = &H102

    Private Shared Sub Scrivi(ByVal c As Control, ByVal Testo As String)
        For Each ch As Char In Testo
            Dim m As Message = Message.Create(c.Handle, WM_CHAR, New IntPtr(AscW(ch)), IntPtr.Zero)
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {m})
        Next
        Application.DoEvents()
    End Sub

    <Fact> Public Sub La_data_di_nascita_si_scrive_con_la_tastiera()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Nominativo = r.NuovoNominativo()
            Try
                Scrivi(f.Natoil, "0102")
                Assert.Null(f.Natoil.Value)
                Scrivi(f.Natoil, "1990")
                Assert.Equal(#2/1/1990#, f.Natoil.Value)
                ' A 31 February is no date: the editor keeps the one it had.
                Scrivi(f.Natoil, "31021985")
                Assert.Equal(#2/1/1990#, f.Natoil.Value)
                Assert.Equal("", r.Errori)
            Finally
                f.Close()
                Antiriciclaggio.frmNominativi.Close()
            End Try
        End Using
    End Sub

    Private WithEvents Sorveglia As New Timer With {.Interval = 200}

    ''' <summary>A split payment whose date is typed into its grid cell as digits, then Precedente.</summary>
    Private Sub Sorveglia_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Sorveglia.Tick
        Dim fr As Antiriciclaggio.Frazionamenti = Application.OpenForms.OfType(Of Antiriciclaggio.Frazionamenti)().FirstOrDefault()
        If fr Is Nothing OrElse Not fr.Visible Then Return
        Sorveglia.Stop()
        CType(fr.UltraGrid1.DataSource, DataView).Table.Rows.Add(DBNull.Value, 1000.0, 400.0, 600.0, "")
        Application.DoEvents()
        Dim g As DataGridView = fr.UltraGrid1
        ' The part's row, under the grid's add row.
        g.CurrentCell = g.Rows(g.RowCount - 1).Cells("DataRegistrazione")
        g.BeginEdit(True)
        g.EditingControl.Text = "02052024"
        g.EndEdit()
        fr.TSBPrecedente.PerformClick()
        ' A part refused for its date keeps the window open: closed, so that the test fails instead of waiting.
        If fr.Visible Then fr.Close()
    End Sub

    <Fact> Public Sub La_data_di_un_frazionamento_si_scrive_in_cifre()
        Using r As Registro = New Registro().Aperto()
            Dim f As Antiriciclaggio.Prestazione = PrestazioniTests.Nuova(7)
            f.Frazionata.Checked = True
            Sorveglia.Start()
            f.TSBFrazionamenti.PerformClick()
            f.TSBRegistra.PerformClick()

            Assert.Equal("", r.Errori)
            Assert.Equal(#5/2/2024#, CDate(r.Valore("SELECT DataRegistrazione FROM PrestazioniProvvisorieFrazionate")))
        End Using
    End Sub

End Class
