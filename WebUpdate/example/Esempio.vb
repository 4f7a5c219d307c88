' An example of the update library's caller (the updater, which the repository doesn't hold): it sets
' Dirlav to the folder of Antiriciclaggio.exe and calls what its arguments ask for, printing each Risposta.
'   Esempio.exe <folder of Antiriciclaggio.exe> web | scarica | cdrom <folder> | locali | installa
' Esempio.exe.config points the library's web service (WebUpdate_webserviceupdate_LiveUpdate) at stubs/Servizi.
Module Esempio

    Sub Main(ByVal args() As String)
        If args.Length < 2 OrElse (args(1) = "cdrom" AndAlso args.Length < 3) Then
            Console.WriteLine("Uso: Esempio.exe <cartella di Antiriciclaggio.exe> web | scarica | cdrom <cartella> | locali | installa")
            Exit Sub
        End If
        Dim u As New WebUpdate.Update
        ' A full path: the library joins its names to it with backslashes, which MONO_IOMAP maps only in a full path.
        u.Dirlav = System.IO.Path.GetFullPath(args(0))
        Select Case args(1)
            Case "web"
                Stampa("VerificaAggiornamentiWeb", u.VerificaAggiornamentiWeb())
            Case "scarica"
                Stampa("Scarica", u.Scarica())
            Case "cdrom"
                Dim r As WebUpdate.Risposta = u.VerificaAggiornamentiCDROM(args(2))
                Stampa("VerificaAggiornamentiCDROM", r)
                If r.Oggetto Then Stampa("ScaricaCDROM", u.ScaricaCDROM(args(2), r.MotivoAggiornamento))
            Case "locali"
                Stampa("VerificaAggiornamentiLocali", u.VerificaAggiornamentiLocali())
            Case "installa"
                Stampa("Installa", u.Installa(u.Dirlav))
        End Select
    End Sub

    Private Sub Stampa(ByVal Metodo As String, ByVal r As WebUpdate.Risposta)
        Console.WriteLine(Metodo)
        Console.WriteLine("  Stato: " & r.Stato)
        Console.WriteLine("  Oggetto: " & CStr(r.Oggetto))
        Console.WriteLine("  Motivo: " & r.Motivo)
        Console.WriteLine("  MotivoAggiornamento: " & r.MotivoAggiornamento)
        Console.WriteLine("  Message: " & r.Message)
    End Sub

End Module
