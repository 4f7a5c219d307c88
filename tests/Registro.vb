Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

' The tests share the program's globals (DBMain, the open forms), so they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A register for the tests: a copy of the Master archive that the build writes beside Antiriciclaggio.exe,
''' in a temporary archive folder. Aperto opens it as the program's DBMain, as Login does after OK.
''' While it lives, a timer answers every message box Yes and counts them in Messaggi, and closes the
''' program's Errore dialog (an exception, which would wait for ever), keeping its exception in Errori.
''' The forms read the program's version from Application.StartupPath\Antiriciclaggio.exe, the runner's
''' folder here: a copy of the exe stands there while the register lives.
''' Each register starts with the arrow cursor: under Mono a WaitCursor that an earlier test's form left
''' (after an error) stays, and the Allegati buttons ignore clicks while it does.
''' </summary>
Friend Class Registro
    Implements IDisposable

    Public ReadOnly Archivi As String = Path.Combine(Path.GetTempPath(), "Archivi" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Master As String = Path.Combine(Archivi, "Master")
    Public Messaggi As Integer
    Public Errori As String = ""
    ' A file dialog set in Dialogo is answered with the file in Scelto.
    Public Dialogo As OpenFileDialog
    Public Scelto As String
    Private WithEvents Risponditore As New Timer With {.Interval = 200}
    Private ReadOnly Eseguibile As String = Path.Combine(Application.StartupPath, "Antiriciclaggio.exe")
    Private ReadOnly EseguibileCopiato As Boolean = Not File.Exists(Eseguibile)

    Public Sub New()
        Dim test As String = Path.GetDirectoryName(New Uri(GetType(Registro).Assembly.CodeBase).LocalPath)
        FileIO.FileSystem.CopyDirectory(Path.Combine(test, "..", "..", "..", "..", "Antiriciclaggio", "src", "bin", "Debug", "net48", "Archivi", "Master"), Master)
        If EseguibileCopiato Then File.Copy(GetType(Antiriciclaggio.Login).Assembly.Location, Eseguibile)
        Cursor.Current = Cursors.Default
        Risponditore.Start()
    End Sub

    Private Sub Risponditore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Risponditore.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" Then Messaggi += 1 : f.DialogResult = DialogResult.Yes
            If TypeOf f Is Antiriciclaggio.Errore Then Errori &= DirectCast(f, Antiriciclaggio.Errore).ex.ToString() & vbLf : f.Close()
            ' Mono's file dialog: the name typed in its box, then Apri.
            If f.GetType().Name = "DialogForm" AndAlso Dialogo IsNot Nothing Then
                Dim privato As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                CType(GetType(FileDialog).GetField("fileNameComboBox", privato).GetValue(Dialogo), ComboBox).Text = Scelto
                CType(GetType(FileDialog).GetField("openSaveButton", privato).GetValue(Dialogo), Button).PerformClick()
            End If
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

    ''' <summary>A row added through the program's Tabella: field names and values in pairs.</summary>
    Public Sub Aggiungi(ByVal NomeTabella As String, ByVal ParamArray Coppie() As Object)
        Dim t As CometaClass.Tabella = Antiriciclaggio.DBMain.OpenTable(NomeTabella, "")
        t.AddNew()
        For i As Integer = 0 To Coppie.Length - 1 Step 2
            t(CStr(Coppie(i))) = Coppie(i + 1)
        Next
        t.Update()
        t.Close()
    End Sub

    ''' <summary>Nominativi's TSBInserimento, with the list open as Main opens it (the open list kept).</summary>
    Public Function NuovoNominativo() As Antiriciclaggio.Nominativo
        If Antiriciclaggio.frmNominativi Is Nothing OrElse Antiriciclaggio.frmNominativi.Chiusa Then
            Antiriciclaggio.frmNominativi = New Antiriciclaggio.Nominativi
            Antiriciclaggio.frmNominativi.Show()
        End If
        Antiriciclaggio.frmNominativi.TSBInserimento.PerformClick()
        Return Antiriciclaggio.frmNominativo
    End Function

    ''' <summary>A new customer with the yellow fields of a person born and living in Torino, identified without a document.</summary>
    Public Function Nominativo(ByVal Cognome As String) As Antiriciclaggio.Nominativo
        Dim f As Antiriciclaggio.Nominativo = NuovoNominativo()
        f.Cognome.Text = Cognome
        f.Nome.Text = "MARIO"
        f.CodiceFiscale.Text = "RSSMRA80A01L219X"
        f.Natoil.Value = #1/1/1980#
        f.Provincia2.Value = 1
        f.ComuneNascita.Value = 1272
        f.TipologiaOperatore1.Value = 34
        f.Indirizzo.Text = "VIA ROMA 1"
        f.CAP.Text = "10100"
        f.Provincia.Value = 1
        f.Comune.Value = 1272
        f.TipoIdentificazione.Value = "0"
        Return f
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Risponditore.Dispose()
        If Antiriciclaggio.DBMain IsNot Nothing Then Antiriciclaggio.DBMain.Close()
        Antiriciclaggio.DBMain = Nothing
        Directory.Delete(Archivi, True)
        If EseguibileCopiato Then File.Delete(Eseguibile)
    End Sub
End Class
