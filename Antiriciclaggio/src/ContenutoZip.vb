Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Lists the files held in a backup zip: name (with its folder inside the zip), size and date.
''' </summary>
Public Class ContenutoZip

    ''' <summary>
    ''' Reads the entries of NomeFileZip into the list. A missing or damaged file throws, and the
    ''' caller shows the error instead of the window.
    ''' </summary>
    Public Sub CaricaFile(ByVal NomeFileZip As String)
        lblFileZip.Text = NomeFileZip
        ListView1.Items.Clear()
        Using Archivio As New ZipArchive(File.OpenRead(NomeFileZip), ZipArchiveMode.Read)
            For Each Voce As ZipArchiveEntry In Archivio.Entries
                ' Folder entries end with "/" and hold no data of their own.
                If Voce.FullName.EndsWith("/") Then Continue For
                Dim Riga As New ListViewItem(Voce.FullName)
                Riga.SubItems.Add(Format(Voce.Length, "#,##0"))
                Riga.SubItems.Add(Format(Voce.LastWriteTime.LocalDateTime, "dd/MM/yyyy HH:mm"))
                ListView1.Items.Add(Riga)
            Next
        End Using
    End Sub

End Class
