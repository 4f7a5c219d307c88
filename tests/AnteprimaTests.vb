Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The prints through the program's own menu items and its print preview: each preview of a session
''' draws its pages, turned as the form asks in QueryPageSettings, and the preview's print button
''' sends a job to the default printer (CUPS's PDF printer), whose PDF is read back for the data.
''' A timer notes the pages of each preview (how many, landscape or not, whether inked) and closes
''' it, or first presses its print button when Stampa is set; it answers the print dialog OK.
''' </summary>
Public Class AnteprimaTests
    Implements IDisposable

    Private ReadOnly Viste As New List(Of String)
    Private ReadOnly Fogli As New List(Of Byte()())
    Private Stampa As Boolean
    Private WithEvents Guardiano As New Timer With {.Interval = 300, .Enabled = True}

    Private Sub Guardiano_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Guardiano.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If TypeOf f Is Infragistics.Win.Printing.UltraPrintPreviewDialog AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                f.Tag = True
                Dim Pagine As List(Of Image) = Immagini(f)
                Fogli.Add(Pagine.Select(AddressOf Png).ToArray())
                Viste.Add(Pagine.Count & If(Pagine.Count > 0 AndAlso Pagine(0).Width > Pagine(0).Height, " orizzontale", " verticale") & If(Pagine.Count > 0 AndAlso Scritta(Pagine(0)), " scritta", " bianca"))
                ' The print button is pressed once this tick is over, so that the timer sees the print dialog.
                Dim Anteprima As Form = f
                Dim Pulsante As ToolStripItem = f.Controls.OfType(Of ToolStrip)().First(Function(t) Not TypeOf t Is StatusStrip).Items(0)
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    If Stampa Then Pulsante.PerformClick()
                                                    Anteprima.Close()
                                                End Sub))
            ElseIf f.GetType().Namespace = "System.Windows.Forms" AndAlso f.AcceptButton IsNot Nothing AndAlso f.Text.Contains("Print") Then
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>The page images the preview drew.</summary>
    Private Shared Function Immagini(ByVal f As Form) As List(Of Image)
        Dim Campo As FieldInfo = f.GetType().GetField("mPages", BindingFlags.Instance Or BindingFlags.NonPublic)
        If Campo Is Nothing Then Return New List(Of Image)
        Dim Pagine As Object = Campo.GetValue(f)
        Return DirectCast(Pagine.GetType().GetField("Pages").GetValue(Pagine), List(Of Image))
    End Function

    Private Shared Function Png(ByVal Pagina As Image) As Byte()
        Using m As New MemoryStream()
            Pagina.Save(m, Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function

    Private Shared Function Scritta(ByVal Pagina As Image) As Boolean
        Dim b As Bitmap = DirectCast(Pagina, Bitmap)
        For y As Integer = 0 To b.Height - 1 Step 2
            For x As Integer = 0 To b.Width - 1
                If b.GetPixel(x, y).GetBrightness() < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>The folder where CUPS's PDF printer writes the jobs of this user (cups-pdf's ${HOME}/PDF).</summary>
    Private Shared Function CartellaPdf() As String
        Return Path.Combine(File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(c) c(0) = Environment.UserName)(5), "PDF")
    End Function

    Private Shared Function Pdf() As String()
        Return If(Directory.Exists(CartellaPdf()), Directory.GetFiles(CartellaPdf(), "*.pdf"), New String() {})
    End Function

    ''' <summary>
    ''' The page size (pdfinfo's "Page size") of a PDF that the default printer made since Prima,
    ''' waiting for it up to 30 seconds; the PDF is then deleted.
    ''' </summary>
    Private Shared Function Stampato(ByVal Prima As String()) As String
        For i As Integer = 1 To 60
            Dim Nuovo As String = Pdf().Except(Prima).FirstOrDefault()
            If Nuovo IsNot Nothing Then
                Threading.Thread.Sleep(1000)
                Dim p As Process = Process.Start(New ProcessStartInfo("pdfinfo", """" & Nuovo & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim Info As String = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                File.Delete(Nuovo)
                Return Info.Split(ChrW(10)).First(Function(l) l.StartsWith("Page size:"))
            End If
            Threading.Thread.Sleep(500)
        Next
        Return ""
    End Function

    ''' <summary>A service of ROSSI MARIO saved through its own form, as the user enters one.</summary>
    Private Shared Function ListaPrestazioni(ByVal r As Registro) As Antiriciclaggio.Prestazioni
        r.Nominativo("ROSSI").TSBRegistra.PerformClick()
        Antiriciclaggio.frmNominativi.Close()
        Dim p As New Antiriciclaggio.Prestazione
        p.EditMode = Antiriciclaggio.Prestazione.DataEditMode.AddNew
        p.Show()
        p.DataRegistrazione.Value = #5/2/2024#
        CType(p.UltraGrid1.DataSource, DataView).Table.Rows.Add("ROSSI", "MARIO", "", "", "", "", "", 1)
        p.TSBRegistra.PerformClick()
        Dim lista As New Antiriciclaggio.Prestazioni
        lista.Show()
        lista.UltraGrid1.Rows(0).Activate()
        Return lista
    End Function

    <Fact> Public Sub Scheda_e_lista_delle_prestazioni_in_anteprima_e_in_stampa()
        Using r As Registro = New Registro().Aperto()
            Dim lista As Antiriciclaggio.Prestazioni = ListaPrestazioni(r)
            Try
                lista.TSMScheda.PerformClick()
                lista.SchedaCompletaconStampaNominativiToolStripMenuItem.PerformClick()
                ' The buyer's risk model of a service with no counterparty and one score missing
                ' (counted as 1), then again once the service has its date, which the sheet shows.
                Antiriciclaggio.DBMain.Execute("UPDATE PrestazioniProvvisorieValutazioneRischio SET ValutazioneTipologia = NULL")
                lista.ModelloValutazioneRischioToolStripMenuItem.PerformClick()
                Antiriciclaggio.DBMain.Execute("UPDATE PrestazioniProvvisorie SET DataPrestazione = '2024-05-10 00:00:00'")
                lista.ModelloValutazioneRischioToolStripMenuItem.PerformClick()
                Assert.NotEqual(Fogli(2)(0), Fogli(3)(0))
                Dim Prima As String() = Pdf()
                Stampa = True
                lista.TSMLista.PerformClick()
                Assert.Equal({"1 verticale scritta", "3 verticale scritta", "2 verticale scritta", "2 verticale scritta", "1 orizzontale scritta"}, Viste)
                ' A4 landscape, in points.
                Assert.Contains("841 x 595", Stampato(Prima))
                Assert.Equal("", r.Errori)
            Finally
                lista.Close()
            End Try
        End Using
    End Sub

    <Fact> Public Sub Scheda_valutazione_del_rischio_e_liste_dei_nominativi_in_anteprima()
        Using r As Registro = New Registro().Aperto()
            r.Nominativo("ROSSI").TSBRegistra.PerformClick()
            Dim lista As Antiriciclaggio.Nominativi = Antiriciclaggio.frmNominativi
            Try
                lista.UltraGrid1.Rows(0).Activate()
                lista.TSMScheda.PerformClick()
                lista.ModelloValutazioneRischioToolStripMenuItem.PerformClick()
                lista.ListaNominativiattiviToolStripMenuItem.PerformClick()
                ' The credit brokers' identification card, then again for a firm that is a person,
                ' whose first name its second page adds.
                lista.SMIdentificazioneClienteRegistroMediatoriCreditizi.PerformClick()
                Antiriciclaggio.DBMain.Execute("UPDATE Anadit SET Tipo = 'PF', Nome = 'LUCA'")
                lista.SMIdentificazioneClienteRegistroMediatoriCreditizi.PerformClick()
                Assert.Equal("", r.Errori)
                Assert.Equal({"1 verticale scritta", "2 verticale scritta", "1 orizzontale scritta", "2 verticale scritta", "2 verticale scritta"}, Viste)
                Assert.NotEqual(Fogli(3)(1), Fogli(4)(1))
            Finally
                lista.Close()
            End Try
        End Using
    End Sub

    ''' <summary>The report's text is made for the rich-text print, whose pages need Windows: the test stops the job at its start.</summary>
    <Fact> Public Sub La_stampa_della_segnalazione_ne_scrive_i_dati()
        Using r As Registro = New Registro().Aperto()
            r.Aggiungi("Segnalazioni_QuadroABC", "IDSegnalazione", 3, "ProgRettifica", 1, "Attivo", True, "QB-COGNOME", "Neri")
            Dim lista As New Antiriciclaggio.Segnalazioni
            lista.Show()
            Try
                AddHandler lista.PrintDocument.BeginPrint, Sub(s, e) e.Cancel = True
                lista.UltraGrid1.Rows(0).Activate()
                lista.TSBStampa.PerformClick()
                Assert.Equal("", r.Errori)
                Assert.Contains("N° Segnalazione: 3", lista.RichTextBox1.Text)
                Assert.Contains("Cognome: Neri", lista.RichTextBox1.Text)
            Finally
                lista.Close()
            End Try
        End Using
    End Sub

    <Fact> Public Sub La_stampa_errore_manda_la_pagina_alla_stampante()
        Dim f As New Antiriciclaggio.Errore
        f.ex = New InvalidOperationException("Prova di stampa")
        f.Show()
        Try
            Dim Prima As String() = Pdf()
            f.btnStampa.PerformClick()
            Assert.Contains("Page size:", Stampato(Prima))
        Finally
            f.Close()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Guardiano.Dispose()
    End Sub
End Class
