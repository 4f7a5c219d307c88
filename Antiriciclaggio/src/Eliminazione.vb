''' <summary>
''' Closes itself when the confirm button is clicked and exposes a public Motivo string field.
''' </summary>
Public Class Eliminazione

    Public Motivo As String

    Private Sub BTNConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNConferma.Click

        Me.Close()

    End Sub

End Class
