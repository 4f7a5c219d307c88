Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' The update library's example caller (WebUpdate/example) against the update stand-in: the check
''' finds the version of the update folder and the download puts its files in LiveUpdate.&lt;version&gt;
''' beside Antiriciclaggio.exe.
''' </summary>
Public Class AggiornamentiTests

    Private ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "Aggiornamenti" & Guid.NewGuid().ToString("N"))

    <Fact> Public Sub L_esempio_verifica_e_scarica_l_aggiornamento()
        Dim versione As String = Path.Combine(Cartella, "Servizio", "CyvemexAntiriciclaggio", "9.0.0.0")
        Directory.CreateDirectory(versione)
        File.WriteAllText(Path.Combine(versione, "Leggimi.txt"), "nuova versione")
        File.WriteAllText(versione & ".txt", "- Nuove stampe")
        Dim programma As String = Path.Combine(Cartella, "Programma")
        Directory.CreateDirectory(programma)
        File.Copy(Path.Combine(ServiziAvviati.Uscita("Antiriciclaggio", "src"), "Antiriciclaggio.exe"), Path.Combine(programma, "Antiriciclaggio.exe"))
        Dim esempio As String = Path.Combine(Cartella, "Esempio")
        FileIO.FileSystem.CopyDirectory(ServiziAvviati.Uscita("WebUpdate", "example"), esempio)
        Dim config As String = Path.Combine(esempio, "Esempio.exe.config")
        Try
            Using servizi As New ServiziAvviati(Path.Combine(ServiziAvviati.Uscita("stubs", "Servizi"), "BlackList.xml"), Path.Combine(Cartella, "Servizio"))
                ' The example's config points at the README's port: here the server's.
                File.WriteAllText(config, File.ReadAllText(config).Replace("http://127.0.0.1:8731/", servizi.Indirizzo))

                Dim verifica As String = Esegui(esempio, programma, "web")
                Assert.Contains("Stato: OK", verifica)
                Assert.Contains("Oggetto: True", verifica)
                Assert.Contains("Versione aggiornamento: 9.0.0.0", verifica)
                Assert.Contains("- Nuove stampe", verifica)

                Dim download As String = Esegui(esempio, programma, "scarica")
                Assert.Contains("Stato: OK", download)
                Assert.Equal("nuova versione", File.ReadAllText(Path.Combine(programma, "LiveUpdate.9.0.0.0", "Leggimi.txt")))
                Assert.True(File.Exists(Path.Combine(programma, "LiveUpdate.9.0.0.0", "LiveUpdate.9.0.0.0.inf")), download)
            End Using
        Finally
            Directory.Delete(Cartella, True)
        End Try
    End Sub

    ''' <summary>What the example prints for the folder of Antiriciclaggio.exe and the call asked.</summary>
    Private Shared Function Esegui(ByVal esempio As String, ByVal programma As String, ByVal chiamata As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(esempio, "Esempio.exe") & """ """ & programma & """ " & chiamata) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Esegui = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
    End Function

End Class

''' <summary>The web-service stand-in (stubs/Servizi), started on a free port with the list file and update folder given.</summary>
Friend Class ServiziAvviati
    Implements IDisposable

    Public ReadOnly Indirizzo As String
    Private ReadOnly Server As Process

    Public Sub New(ByVal ParamArray Argomenti() As String)
        Dim libera As New TcpListener(IPAddress.Loopback, 0)
        libera.Start()
        Dim porta As Integer = CType(libera.LocalEndpoint, IPEndPoint).Port
        libera.Stop()
        Indirizzo = "http://127.0.0.1:" & porta & "/"
        Dim servizi As String = Path.Combine(Uscita("stubs", "Servizi"), "Servizi.exe")
        Server = Process.Start(New ProcessStartInfo("mono", """" & servizi & """ " & porta & String.Concat(From a In Argomenti Select " """ & a & """")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server's first line says that it is listening.
        Server.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The build folder of a project of the repository.</summary>
    Public Shared Function Uscita(ByVal ParamArray Progetto() As String) As String
        Dim test As String = Path.GetDirectoryName(New Uri(GetType(ServiziAvviati).Assembly.CodeBase).LocalPath)
        Return Path.Combine({test, "..", "..", "..", ".."}.Concat(Progetto).Concat({"bin", "Debug", "net48"}).ToArray())
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
    End Sub
End Class
