''' <summary>
''' A dialog whose link label opens a website in the default browser and silently ignores failures.
''' Its close button closes the form, then calls Scomparire with the form and 1.0. Any exception
''' from these steps is shown in an Errore dialog.
''' </summary>
Public Class AvvisoCyvemexImmobiliare
    Private Sub lnkSito_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSito.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.fornitore.example")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        Try
            Me.Close()
            Scomparire(Me, 1.0F)
        Catch ex As Exception
            Dim x As New Errore
            x.ex = ex
            x.ShowDialog()
        End Try
    End Sub

End Class
