Imports System.Drawing
Imports Xunit
Imports RALNEZO.Windows.Forms

''' <summary>The picture box that shows an attachment's image (Allegati): points between the control and the image, and its background.</summary>
Public Class PictureBoxTests

    <Fact> Public Sub I_punti_vanno_dal_controllo_all_immagine_e_ritorno()
        Using p As New PictureBox With {.Size = New Size(300, 200)}, b As New Bitmap(100, 50)
            p.SystemImage = b
            ' Centred in the control, the image's top-left corner is at (100, 75).
            p.SizeMode = PictureBox.PictureBoxSizeMode.CenterImage
            Assert.Equal(New Point(10, 5), p.ClientToPicture(New Point(110, 80)))
            ' At zoom 2, a client point turned into an image point and back is the same point.
            p.SizeMode = PictureBox.PictureBoxSizeMode.Normal
            p.Zoom = 2
            Assert.Equal(New Point(30, 40), p.PictureToClient(p.ClientToPicture(New Point(30, 40))))
            ' A background image can be taken away again.
            p.BackgroundImage = b
            p.BackgroundImage = Nothing
            Assert.Null(p.BackgroundImage)
        End Using
    End Sub

End Class
