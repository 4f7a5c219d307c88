Imports System.IO

Namespace Global.Immagini

    ''' <summary>
    ''' Acquires the image of an attachment: the image is kept in the file given to ApriImmagine.
    ''' When that file does not exist yet, the user picks an image file and it is copied there;
    ''' "Scegli immagine..." replaces it with another one.
    ''' </summary>
    Public Class Immagini

        Private _NomeFile As String
        Private _Immagine As RALNEZO.Drawing.Image

        ''' <summary>
        ''' The image now in the file, or Nothing when there is none.
        ''' </summary>
        Public ReadOnly Property Immagine() As RALNEZO.Drawing.Image
            Get
                Return _Immagine
            End Get
        End Property

        ''' <summary>
        ''' Opens the image in NomeFile, or asks for one when the file does not exist.
        ''' </summary>
        Public Sub ApriImmagine(ByVal NomeFile As String)
            _NomeFile = NomeFile
            If File.Exists(_NomeFile) Then
                MostraImmagine(Leggi(_NomeFile))
            Else
                ScegliImmagine()
            End If
        End Sub

        ''' <summary>
        ''' Lets the user pick an image file. It is read first, so a file that is not an image
        ''' leaves the current one in place; then it is copied over the attachment's file.
        ''' </summary>
        Private Sub ScegliImmagine()
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim bm As RALNEZO.Drawing.Bitmap
            Try
                bm = Leggi(OpenFileDialog1.FileName)
            Catch ex As Exception
                MsgBox("Il file " & OpenFileDialog1.FileName & " non è un'immagine leggibile." & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End Try
            File.Copy(OpenFileDialog1.FileName, _NomeFile, True)
            MostraImmagine(bm)
        End Sub

        Private Shared Function Leggi(ByVal NomeFile As String) As RALNEZO.Drawing.Bitmap
            Dim bm As New RALNEZO.Drawing.Bitmap
            Dim cd As New RALNEZO.Drawing.Imaging.Codecs.Codecs
            cd.Load(bm, NomeFile, RALNEZO.Drawing.Imaging.PixelFormat.[Default], 0, 1)
            Return bm
        End Function

        Private Sub MostraImmagine(ByVal bm As RALNEZO.Drawing.Bitmap)
            _Immagine = bm
            PictureBox1.RALNEZOImage = bm
            Me.Text = "Immagine - " & Path.GetFileName(_NomeFile)
        End Sub

        Private Sub BtnSfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSfoglia.Click
            Try
                ScegliImmagine()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            End Try
        End Sub

    End Class

End Namespace
