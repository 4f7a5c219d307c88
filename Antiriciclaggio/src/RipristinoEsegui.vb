' Dialog that checks a backup zip named in lblFileZip and, if the checks allow, restores it over
' the register's folder. On load the checks set the status icons and enable the restore button;
' the button, the contents viewer and the archive scan all read the zip path from lblFileZip. The
' global DBMain connection is shared state: the other-user test, the restore and disposal each
' close it and replace it with a new Database opened from the name and path captured when the form
' was built. Errors are shown through the Errore dialog rather than passed to the caller.
Partial Public Class RipristinoEsegui
    ''' <summary>
    ''' Captured once, at construction, so every reopen of DBMain uses the same name and folder even
    ''' after DBMain itself has been replaced.
    ''' </summary>
    Dim comodopercorso As String = DBMain.Percorso
    Dim comododatabase As String = DBMain.Nome

    Public Sub New()
        InitializeComponent()
        ' Load and the restore button are wired here rather than with Handles, so removing these
        ' lines leaves the checks and the restore unreachable.
        AddHandler Me.Load, AddressOf RipristinoEsegui_Load
        AddHandler TSBRegistra.Click, AddressOf TSBRegistra_Click
    End Sub

    ''' <summary>
    ''' Reopens the register with a fresh Database object when the dialog goes away, so the program
    ''' continues on a connection opened after any restore.
    ''' </summary>
    Private Sub RipristinoEsegui_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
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
            Me.Close()
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
        End Try
    End Sub

    Private Sub BtnContenuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContenuto.Click
        Try
            Dim frm As New ContenutoZip
            ' The contents dialog receives the same path that the checks and the restore use.
            Call frm.CaricaFile(lblFileZip.Text)
            frm.ShowDialog()
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Case-insensitive substring match on each entry name; for example
    ''' "backup\Antiriciclaggio.mdb" becomes "BACKUP\ANTIRICICLAGGIO.MDB" and matches. A failed
    ''' licence check or an exception leaves the result at its default False.
    ''' </summary>
    Public Function TrovatoMdb() As Boolean
        Try
            Dim Zip As New Chilkat.Zip
            Dim rc As Boolean
            Dim ne As Chilkat.ZipEntry

            rc = Zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If (Not (rc)) Then
                MsgBox(Zip.LastErrorText, MsgBoxStyle.Critical, Me.Text)
                Exit Function
            End If

            Zip.OpenZip(lblFileZip.Text)

            ne = Zip.FirstEntry

            While (Not ne Is Nothing)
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

    ''' <summary>
    ''' Runs the four checks of the Verifiche box on the file in lblFileZip. Every window of Main
    ''' closed, no other user on the register and a database in the zip are required; a file that
    ''' is not among the backups of the salvataggi table is only a warning.
    ''' </summary>
    Private Sub RipristinoEsegui_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim Verificato As Boolean = True

            ' A missing main form counts as having no open windows. Image 0 marks failure, 1
            ' success and 2 a warning.
            If Not frmMain Is Nothing AndAlso frmMain.MdiChildren.Length > 0 Then
                Verificato = False
                lblNo1.Visible = True
                ico1.Image = ImageList1.Images(0)
            Else
                ico1.Image = ImageList1.Images(1)
            End If

            If AltriUtentiCollegati() Then
                Verificato = False
                LblNo2.Visible = True
                ico2.Image = ImageList1.Images(0)
            Else
                ico2.Image = ImageList1.Images(1)
            End If

            Dim Conosciuto As Boolean = False
            ' Every backup row is read and its full file name compared with the label text,
            ' ignoring case; a null name becomes an empty string and never matches a real path.
            Dim Rec As CometaClass.Recordset = DBMain.OpenRecordset("SELECT NomeFile FROM Salvataggi", "")
            Do While Not Rec.Eof
                If String.Compare(Convertnulls(Rec("NomeFile"), ""), lblFileZip.Text, True) = 0 Then Conosciuto = True
                Rec.MoveNext()
            Loop
            Rec.Close()
            ' This check never clears Verificato, so an unknown file shows the warning icon but
            ' still allows the restore.
            If Conosciuto Then
                Ico3.Image = ImageList1.Images(1)
            Else
                LblNo3.Visible = True
                Ico3.Image = ImageList1.Images(2)
            End If

            If TrovatoMdb() Then
                ico4.Image = ImageList1.Images(1)
            Else
                Verificato = False
                LblNo4.Visible = True
                ico4.Image = ImageList1.Images(0)
            End If

            ' Only checks one, two and four can block the restore.
            TSBRegistra.Enabled = Verificato
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
            edlg.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' True when the register cannot be opened for this program alone, because another user has it
    ''' open. DBMain is closed for the test and reopened afterwards.
    ''' </summary>
    Private Function AltriUtentiCollegati() As Boolean
        ' Our own connection is closed first so that the test open is not blocked by it; any
        ' exception from the test open counts as another user being connected.
        DBMain.Close()
        Try
            Dim Prova As New CometaClass.Database
            Prova.Open(comododatabase, comodopercorso, True)
            Prova.Close()
            Return False
        Catch ex As Exception
            Return True
        Finally
            ' The Finally reopens DBMain whatever the test gave; if this reopen throws, the error
            ' reaches the Load handler's Catch.
            DBMain = New CometaClass.Database
            DBMain.Open(comododatabase, comodopercorso, False)
        End Try
    End Function

    ''' <summary>
    ''' Closes the register, unzips the backup over its folder (the backup holds the folder's files
    ''' with their sub-folders) and reopens it. The zip component's licence check must pass first.
    ''' </summary>
    Private Sub TSBRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The saved cursor is restored on the licence failure path and in the Finally below.
            Dim CursoreCorrente As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim Zip As New Chilkat.Zip
            If Not Zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE") Then
                System.Windows.Forms.Cursor.Current = CursoreCorrente
                MsgBox(Zip.LastErrorText, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            Dim Ripristinato As Boolean = False
            ' The register is closed before unzipping so that its files can be overwritten.
            DBMain.Close()
            Try
                If Zip.OpenZip(lblFileZip.Text) Then
                    ' Unzip returns the number of files extracted, negative on failure, so an
                    ' archive with zero entries still counts as restored.
                    Ripristinato = Zip.Unzip(comodopercorso) >= 0
                End If
                If Not Ripristinato Then MsgBox(Zip.LastErrorText, MsgBoxStyle.Critical, Me.Text)
                Zip.CloseZip()
            Finally
                ' *** Riapre il database ***
                DBMain = New CometaClass.Database
                ' Reached even when opening or extracting failed, so DBMain is reopened on every
                ' path.
                DBMain.Open(comododatabase, comodopercorso, False)
                System.Windows.Forms.Cursor.Current = CursoreCorrente
            End Try

            If Ripristinato Then
                ' Only one restore can be run per opening of this dialog.
                TSBRegistra.Enabled = False
                MsgBox("Il ripristino è terminato correttamente.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            Dim edlg As New Errore
            edlg.ex = ex
            edlg.ShowDialog()
            edlg.Dispose()
        End Try
    End Sub

End Class
