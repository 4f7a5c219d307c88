Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The black-list search of the BlackList form against the stand-in web services (stubs/Servizi, started
''' here on a free port): it finds a name of the list file written here and not another.
''' </summary>
Public Class ServiziTests
    Implements IDisposable

    Private ReadOnly Lista As String = Path.GetTempFileName()
    Private ReadOnly Indirizzo As String
    Private ReadOnly Server As Process

    Public Sub New()
        File.WriteAllText(Lista, "<Liste><Lista Nome=""UE"" Aggiornamento=""2024-01-31"">" &
                                 "<Voce ID=""UE-1"" Nominativo=""ESEMPIO FITTIZIO MARIO"" NumeroDocumento=""ZZ1""><Dato Titolo=""Nota"" Valore=""di prova"" /></Voce>" &
                                 "</Lista></Liste>")
        Dim libera As New TcpListener(IPAddress.Loopback, 0)
        libera.Start()
        Dim porta As Integer = CType(libera.LocalEndpoint, IPEndPoint).Port
        libera.Stop()
        Indirizzo = "http://127.0.0.1:" & porta & "/"
        Dim test As String = Path.GetDirectoryName(New Uri(GetType(ServiziTests).Assembly.CodeBase).LocalPath)
        Dim servizi As String = Path.Combine(test, "..", "..", "..", "..", "stubs", "Servizi", "bin", "Debug", "net48", "Servizi.exe")
        Server = Process.Start(New ProcessStartInfo("mono", """" & servizi & """ " & porta & " """ & Lista & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server's first line says that it is listening.
        Server.StandardOutput.ReadLine()
    End Sub

    <Fact> Public Sub La_black_list_trova_un_nome_in_lista_e_non_un_altro()
        Using registro As Registro = New Registro().Aperto()
            ' The address the program reads from its settings (app.config), here the server's port.
            Antiriciclaggio.My.MySettings.Default("Antiriciclaggio_ServizioBlackList_Service") = Indirizzo & "BlackList"
            ' A licensed register: in demo the search is fixed to a preset name.
            Antiriciclaggio.Demo = False
            Dim f As New Antiriciclaggio.BlackList
            Try
                f.Show()
                f.TSTNominativo.Text = "Mario Fittizio"
                f.TSBRicerca.PerformClick()
                Assert.Equal(1, f.UltraGrid1.Rows.Count)
                Assert.Equal("UE-1", f.UltraGrid1.Rows(0).Cells("ID").Value)
                Assert.Equal("ESEMPIO FITTIZIO MARIO", f.UltraGrid1.Rows(0).Cells("Nominativo").Value)
                f.TSTNominativo.Text = "Rossi Mario"
                f.TSBRicerca.PerformClick()
                Assert.Equal(1, f.UltraGrid1.Rows.Count)
                Assert.Equal("", f.UltraGrid1.Rows(0).Cells("ID").Value)
                Assert.Equal(0, registro.Messaggi)
            Finally
                Antiriciclaggio.Demo = True
                f.Close()
            End Try
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
        File.Delete(Lista)
    End Sub
End Class
