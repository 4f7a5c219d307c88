Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The start jobs through Login's own code, on an archive folder holding a copy of the Master register
''' that the build writes beside Antiriciclaggio.exe; the register's timer answers the message boxes.
''' </summary>
Public Class LoginTests
    Implements IDisposable

    Private ReadOnly Registro As New Registro
    Private ReadOnly Archivi As String = Registro.Archivi
    Private ReadOnly VecchiaCartella As String = GetSetting("CometaAntiriciclaggio", "Settings", "Dirlav", "")

    Public Sub New()
        SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", Archivi)
    End Sub

    Private Shared Sub Premi(ByVal o As Object, ByVal metodo As String, ByVal ParamArray argomenti() As Object)
        o.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o, argomenti)
    End Sub

    ''' <summary>Crea nuovo Registro, answered Yes, copies Master to Registro01, which Login then lists and chooses.</summary>
    Private Function LoginConRegistro() As Antiriciclaggio.Login
        Dim login As New Antiriciclaggio.Login
        login.Show()
        Premi(login, "BTNNuovaSocietà_Click", Nothing, EventArgs.Empty)
        Assert.True(File.Exists(Path.Combine(Archivi, "Registro01", "Antiriciclaggio.mdb")))
        Assert.True(File.Exists(Path.Combine(Archivi, "Registro01", "Layout", "Default.xml")))
        Assert.True(Directory.Exists(Path.Combine(Archivi, "Registro01", "Allegati")))
        Assert.Equal("01 - VERSIONE DIMOSTRATIVA", login.Società.Text)
        Return login
    End Function

    <Fact> Public Sub Crea_un_registro_e_lo_sceglie_in_demo()
        Dim login As Antiriciclaggio.Login = LoginConRegistro()
        Assert.Equal("ADMIN", login.Nome.Text)
        Assert.Equal(2, Registro.Messaggi)
        login.Close()
    End Sub

    <Fact> Public Sub La_password_giusta_apre_Main_quella_sbagliata_no()
        Dim login As Antiriciclaggio.Login = LoginConRegistro()
        login.Password.Text = "sbagliata"
        Premi(login, "BTNOK_Click", Nothing, EventArgs.Empty)
        Assert.Equal(3, Registro.Messaggi)
        Assert.Null(Antiriciclaggio.DBMain)
        login.Password.Text = "admin"
        Premi(login, "BTNOK_Click", Nothing, EventArgs.Empty)
        Dim main As Antiriciclaggio.Main = Antiriciclaggio.frmMain
        Try
            Assert.Equal(3, Registro.Messaggi)
            Assert.Equal(1, Antiriciclaggio.IDLoggato)
            Assert.True(main.Visible)
            Assert.False(login.Visible)
        Finally
            ' Change user, the program's own way out of Main without ending the process.
            Premi(main, "CambiaUtente")
        End Try
        login.Close()
    End Sub

    ''' <summary>A quick button of a list that is already open, behind another, brings it to the front.</summary>
    <Fact> Public Sub Il_pulsante_di_una_lista_aperta_la_porta_davanti()
        Dim login As Antiriciclaggio.Login = LoginConRegistro()
        Premi(login, "BTNOK_Click", Nothing, EventArgs.Empty)
        Dim main As Antiriciclaggio.Main = Antiriciclaggio.frmMain
        Try
            For Each Chiave As String In {"BTNNominativiGestione", "BTNPrestazioniGestione", "BTNNominativiGestione"}
                Premi(main, "UltraToolbarsManager1_ToolClick", main.UltraToolbarsManager1, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(main.UltraToolbarsManager1.Tools(Chiave)))
                Application.DoEvents()
            Next
            Assert.Same(Antiriciclaggio.frmNominativi, main.ActiveMdiChild)
        Finally
            Premi(main, "CambiaUtente")
        End Try
        login.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SaveSetting("CometaAntiriciclaggio", "Settings", "Dirlav", VecchiaCartella)
        Registro.Dispose()
    End Sub
End Class
