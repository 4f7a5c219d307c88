' Lets the user choose the archive folder, check it, and store it as a per-user setting.
' Confirming requires a non-blank, existing folder with at least one subfolder whose name starts
' with "Registro" and holds Antiriciclaggio.mdb. Only then is the trimmed path saved and
' Confermato set. Every handler sends exceptions to an Errore dialog instead of letting them
' escape.
Option Explicit On
Option Strict On
Public Class Settaggi

    Public frmLogin As Login
    ''' <summary>
    ''' Stays False on close or failed validation, so after the form closes it tells whether a path
    ''' was saved.
    ''' </summary>
    Public Confermato As Boolean = False

    Private Sub Settaggi_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Processes pending window messages before Comparire runs, on every activation, not
            ' only the first.
            System.Windows.Forms.Application.DoEvents()
            Call Comparire(Me, 1)
        Catch ex As System.Exception
            Dim f As New Errore
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    Private Sub BTNSfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNSfoglia.Click
        Try
            FolderBrowserDialog1.Description = "Selezionare la cartella degli archivi di Software Antiriciclaggio:"
            If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                PercorsoArchivi.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As System.Exception
            Dim f As New Errore()
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    Private Sub TSBChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click
        Try
            ' Closing here leaves Confermato False, so nothing counts as saved.
            Me.Close()
            Call Scomparire(Me, 1)
        Catch ex As System.Exception
            Dim f As New Errore()
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
    Private Sub TSBConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBConferma.Click
        Try
            ' Whitespace-only input counts as empty; the trimmed text is used in every later check
            ' and is the value saved.
            If PercorsoArchivi.Text.Trim.Length = 0 Then
                MsgBox("Specificare il percorso degli archivi.", MsgBoxStyle.Critical, Me.Text)
                PercorsoArchivi.Focus()
                Exit Sub
            End If
            If System.IO.Directory.Exists(PercorsoArchivi.Text.Trim) = False Then
                MsgBox("Percorso degli archivi inesistente o errato.", MsgBoxStyle.Critical, Me.Text)
                PercorsoArchivi.Focus()
                Exit Sub
            End If
            Dim Dirs() As String
            Dim Booleano As Boolean = False
            ' Only immediate subfolders are listed; for example, RegistroA containing
            ' Antiriciclaggio.mdb makes the folder valid.
            Dirs = System.IO.Directory.GetDirectories(Me.PercorsoArchivi.Text.Trim, "Registro*")
            If Dirs.Length > 0 Then
                For Cont1 As Integer = 0 To Dirs.Length - 1
                    ' Rechecks each folder before searching it, and the loop stops at the first
                    ' database found.
                    If System.IO.Directory.Exists(Dirs(Cont1)) = True Then
                        Dim stresult() As String = System.IO.Directory.GetFiles(Dirs(Cont1), "Antiriciclaggio.mdb")
                        If stresult.Length > 0 Then
                            Booleano = True
                            Exit For
                        End If
                    End If
                Next Cont1
            End If
            If Booleano = False Then
                MsgBox("Percorso degli archivi non valido.", MsgBoxStyle.Critical, Me.Text)
                PercorsoArchivi.Focus()
                Exit Sub
            Else
                ' SaveSetting stores the path under the per-user Visual Basic application-settings
                ' registry key.
                SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", PercorsoArchivi.Text.Trim)
            End If
            Confermato = True
            Me.Close()
            Call Scomparire(Me, 1)
        Catch ex As System.Exception
            Dim f As New Errore()
            f.ex = ex
            f.ShowDialog()
        End Try
    End Sub
End Class
