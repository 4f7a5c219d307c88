Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' A date typed with the keyboard into a new customer's birth date, as the characters the system sends to
''' the focused editor (WM_CHAR): the digits fill the date's mask in order.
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

End Class
