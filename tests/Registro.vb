Imports System.IO
Imports System.Windows.Forms

' The tests share the program's globals (DBMain, the open forms), so they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A register for the tests: a copy of the Master archive that the build writes beside Antiriciclaggio.exe,
''' in a temporary archive folder. Aperto opens it as the program's DBMain, as Login does after OK.
''' While it lives, a timer answers every message box Yes and counts them in Messaggi.
''' </summary>
Friend Class Registro
    Implements IDisposable

    Public ReadOnly Archivi As String = Path.Combine(Path.GetTempPath(), "Archivi" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Master As String = Path.Combine(Archivi, "Master")
    Public Messaggi As Integer
    Private WithEvents Risponditore As New Timer With {.Interval = 200}

    Public Sub New()
        Dim test As String = Path.GetDirectoryName(New Uri(GetType(Registro).Assembly.CodeBase).LocalPath)
        FileIO.FileSystem.CopyDirectory(Path.Combine(test, "..", "..", "..", "..", "001_Antiriciclaggio", "src", "bin", "Debug", "net48", "Archivi", "Master"), Master)
        Risponditore.Start()
    End Sub

    Private Sub Risponditore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Risponditore.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" Then Messaggi += 1 : f.DialogResult = DialogResult.Yes
        Next
    End Sub

    ''' <summary>Opens the Master copy as DBMain, with the folders OpenMain sets.</summary>
    Public Function Aperto() As Registro
        Antiriciclaggio.DBMain = New CometaClass.Database
        Antiriciclaggio.DBMain.Open("Antiriciclaggio.mdb", Master & "\", False)
        Antiriciclaggio.DirLayout = Antiriciclaggio.DBMain.Percorso & "Layout"
        Antiriciclaggio.DirMasterRTF = Antiriciclaggio.DBMain.Percorso & "MasterRTF"
        Antiriciclaggio.DirMasterAllegati = Antiriciclaggio.DBMain.Percorso & "Allegati"
        Antiriciclaggio.IDLoggato = 1
        Return Me
    End Function

    ''' <summary>The first field of the first row a query gives, read through the program's own Recordset.</summary>
    Public Function Valore(ByVal sql As String) As Object
        Dim rs As CometaClass.Recordset = Antiriciclaggio.DBMain.OpenRecordset(sql, "")
        Valore = If(rs.Eof, Nothing, rs.Campi(0))
        rs.Close()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Risponditore.Dispose()
        If Antiriciclaggio.DBMain IsNot Nothing Then Antiriciclaggio.DBMain.Close()
        Antiriciclaggio.DBMain = Nothing
        Directory.Delete(Archivi, True)
    End Sub
End Class
