Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The stand-in web services (stubs/Servizi, started here on a free port) answering the program's own
''' black-list proxy: it finds a name of the list file written here and not another.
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
        Dim servizio As New Antiriciclaggio.ServizioBlackList.Service With {.Url = Indirizzo & "BlackList"}
        Dim trovato As Antiriciclaggio.ServizioBlackList.StrutturaRisposta_Lista = servizio.InterrogaListe("Mario Fittizio", "")
        Assert.Equal("OK", trovato.Esito)
        Assert.Equal(New Date(2024, 1, 31), trovato.UltimoAggiornamentoEU)
        Dim voce As Antiriciclaggio.ServizioBlackList.Struttura_Lista = Assert.Single(trovato.Lista)
        Assert.Equal("UE", voce.Tipo)
        Assert.Equal("UE-1", voce.ID)
        Dim dettaglio As Antiriciclaggio.ServizioBlackList.StrutturaRisposta_Dettaglio = servizio.Dettaglio(voce.Tipo, voce.ID)
        Assert.Equal("OK", dettaglio.Esito)
        Assert.Contains(dettaglio.Dati, Function(d) d.Titolo = "Nota" AndAlso d.Valore = "di prova")

        Dim mancato As Antiriciclaggio.ServizioBlackList.StrutturaRisposta_Lista = servizio.InterrogaListe("Rossi Mario", "")
        Assert.Equal("OK", mancato.Esito)
        Assert.Null(mancato.Lista)
        Assert.Null(servizio.InterrogaListe("", "ZZ2").Lista)
        Assert.Equal("UE-1", Assert.Single(servizio.InterrogaListe("", "zz 1").Lista).ID)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
        File.Delete(Lista)
    End Sub
End Class
