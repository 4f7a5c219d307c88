Imports System.IO

Namespace Global.Immagini

    ''' <summary>
    ''' Shows a list of photo files: the list gives their names, the picture box the one selected.
    ''' </summary>
    Public Class VisImmagini

        ''' <summary>
        ''' Full paths of the photos shown in the list; empty slots are skipped.
        ''' </summary>
        Private _Foto As New List(Of String)

        ''' <summary>
        ''' Get returns a new array from the stored paths. Set rebuilds the path list and the list
        ''' box together, so index i in one always matches index i in the other.
        ''' </summary>
        Public Property ElencoFoto() As String()
            Get
                Return _Foto.ToArray()
            End Get
            Set(ByVal Value As String())
                _Foto.Clear()
                ListBox1.Items.Clear()
                If Value Is Nothing Then Exit Property
                For Each NomeFile As String In Value
                    ' Null or empty names are skipped in both lists, so {"a.jpg", "", "b.jpg"}
                    ' gives two entries, at indexes 0 and 1.
                    If String.IsNullOrEmpty(NomeFile) Then Continue For
                    _Foto.Add(NomeFile)
                    ListBox1.Items.Add(Path.GetFileName(NomeFile))
                Next
                ' Setting the index raises SelectedIndexChanged, which loads the first photo.
                If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
            End Set
        End Property

        Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
            ' Clearing first means a missing or unreadable file never leaves the previous photo
            ' showing.
            PictureBox1.RALNEZOImage = Nothing
            lblNomeFile.Text = ""
            If ListBox1.SelectedIndex < 0 Then Exit Sub
            ' The list box index works directly in _Foto because the setter fills both lists in
            ' the same order.
            Dim NomeFile As String = _Foto(ListBox1.SelectedIndex)
            If Not File.Exists(NomeFile) Then
                lblNomeFile.Text = NomeFile & " non presente su disco"
                Exit Sub
            End If
            Try
                Dim bm As New RALNEZO.Drawing.Bitmap
                Dim cd As New RALNEZO.Drawing.Imaging.Codecs.Codecs
                cd.Load(bm, NomeFile, RALNEZO.Drawing.Imaging.PixelFormat.[Default], 0, 1)
                PictureBox1.RALNEZOImage = bm
                lblNomeFile.Text = NomeFile & " (" & bm.Width & " x " & bm.Height & ")"
            Catch ex As Exception
                ' A load failure only shows in the label, and the list stays usable.
                lblNomeFile.Text = NomeFile & ": " & ex.Message
            End Try
        End Sub

    End Class

End Namespace
