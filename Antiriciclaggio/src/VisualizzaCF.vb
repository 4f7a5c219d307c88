Public Class VisualizzaCF
    Public Riporta As Boolean

    Private Sub VisualizzaCF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub BtnRiporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRiporta.Click
        ' Set before Close so the caller can read it after closing.
        Riporta = True
        Me.Close()
    End Sub
End Class
