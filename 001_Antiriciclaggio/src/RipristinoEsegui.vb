Partial Public Class RipristinoEsegui
    ''' <summary>
    ''' Captured when the form is built, so the database reopened on disposal is the one open now,
    ''' even though DBMain itself gets replaced.
    ''' </summary>
    Dim comodopercorso As String = DBMain.Percorso
    Dim comododatabase As String = DBMain.Nome

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf RipristinoEsegui_Load
        AddHandler TSBRegistra.Click, AddressOf TSBRegistra_Click
    End Sub

    ''' <summary>
    ''' Runs on every disposal, including Chiudi; DBMain is swapped for a new object reopened with
    ''' the captured name and path.
    ''' </summary>
    Private Sub Salvataggio_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            DBMain.Close()
            DBMain = New CometaClass.Database
            DBMain.Open(comododatabase, comodopercorso, False)
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
        End Try
    End Sub

    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            Me.Dispose()
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
        End Try
    End Sub

    Private Sub BtnContenuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContenuto.Click
        Try
            Dim frm As New ContenutoZip
            Call frm.CaricaFile(lblFileZip.Text)
            frm.ShowDialog()
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
        End Try
    End Sub

    Public Function TrovatoMdb() As Boolean
        Try
            Dim Zip As New Chilkat.Zip
            Dim rc As Boolean
            Dim ne As Chilkat.ZipEntry

            rc = Zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If (Not (rc)) Then
                MsgBox(Zip.LastErrorText, MsgBoxStyle.Critical, Me.Text)
                ' An unlock failure or a caught exception returns False, the default.
                Exit Function
            End If

            Zip.OpenZip(lblFileZip.Text)

            ne = Zip.FirstEntry

            While (Not ne Is Nothing)
                ' Case-insensitive substring test, so an entry in a subfolder or with a prefixed
                ' name also counts.
                If InStr(UCase(ne.FileName), "ANTIRICICLAGGIO.MDB") <> 0 Then
                    TrovatoMdb = True
                    Call Zip.CloseZip()
                    Exit Function
                End If
                ne = ne.NextEntry
            End While

            Call Zip.CloseZip()

            TrovatoMdb = False
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
        End Try
    End Function

End Class
