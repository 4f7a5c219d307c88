Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class Errore
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Exception to display; it must be set before the form loads, because Load reads its Message
    ''' and StackTrace outside the Try block.
    ''' </summary>
    Public ex As Exception

    ''' <summary>
    ''' Fills the company labels from the first row of Anadit, joined to its town and province, then
    ''' the version and current time. An empty Catch silently drops any failure in that part, so the
    ''' exception text below is still shown.
    ''' </summary>
    Private Sub Errore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If DBMain IsNot Nothing Then
                Dim Sql As String = _
                    "SELECT Anadit.CognomeDitta, Anadit.NSerie, Anadit.IndirizzoSedeLegale, Anadit.ComuneSedeLegale, Anadit.ComuneSedeLegaleEstero, Comuni.Descrizione AS DescrizioneComune, Provincie.Sigla FROM (Anadit LEFT JOIN Comuni ON Anadit.ComuneSedeLegale = Comuni.Codice) LEFT JOIN Provincie ON Comuni.Provincia = Provincie.Codice"
                Dim Mydit As CometaClass.Recordset = DBMain.OpenRecordset(Sql, "")
                If Not Mydit.Eof Then
                    lblRagionesociale1.Text = Convertnulls(Mydit.Campi("CognomeDitta"), "")
                    lblIndirizzo1.Text = Convertnulls(Mydit.Campi("IndirizzoSedeLegale"), "") & Space(1)
                    ' A town code of 0, or a null converted to 0, takes the foreign town text.
                    ' Otherwise the label gets the town description and the province abbreviation,
                    ' for example "Via X 1 Roma (RM)".
                    If Convertnulls(Mydit.Campi("ComuneSedeLegale"), 0) = 0 Then
                        lblIndirizzo1.Text = lblIndirizzo1.Text & Convertnulls(Mydit.Campi("ComuneSedeLegaleEstero"), "")
                    Else
                        lblIndirizzo1.Text = lblIndirizzo1.Text & Convertnulls(Mydit.Campi("DescrizioneComune"), "") & " (" & Convertnulls(Mydit.Campi("Sigla"), "") & ")"
                    End If
                    lblNumerodiserie1.Text = Convertnulls(Mydit.Campi("NSerie"), "")
                End If
                Mydit.Close()
                Mydit = Nothing
            End If
            ' The version is read from Antiriciclaggio.exe in the startup folder. If that file is
            ' missing, the exception is caught and the date label stays unset.
            lblVersione1.Text = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\" & "Antiriciclaggio.exe").FileVersion
            lblData1.Text = Now()
        Catch exp As Exception
        End Try

        Messaggio.Text = ex.Message.ToString
        Dim Tmp As String = ex.StackTrace
        Dim stackText As String = ""
        Dim riga As Integer
        Dim NewString As String
        ' The loop cuts the stack trace at each CR and skips the CR LF pair with riga + 2. Each
        ' piece is put in front of the text built so far, so the lines come out in reverse order,
        ' each followed by a " *** " line. For example, "a" CRLF "b" becomes "b", " *** ", "a", "
        ' *** ".
        riga = InStr(Tmp, Chr(13))
        Do While riga > 0
            NewString = Mid(Tmp, 1, riga - 1) & Chr(13) & Chr(10) & " *** " & Chr(13) & Chr(10) & stackText
            stackText = NewString
            Tmp = Mid(Tmp, riga + 2)
            riga = InStr(Tmp, Chr(13))
        Loop
        stackText = Tmp & Chr(13) & Chr(10) & " *** " & Chr(13) & Chr(10) & stackText
        Stack.Text = stackText
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        PrintForm()
    End Sub

    Private Sub btnTermina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermina.Click
        ' The main window is asked to close, then the process is ended at once, whatever the
        ' window does.
        System.Diagnostics.Process.GetCurrentProcess.CloseMainWindow()
        System.Diagnostics.Process.GetCurrentProcess.Kill()
    End Sub

    Private bmpScreenshot As Bitmap
    ''' <summary>
    ''' The form is captured before the print dialog is shown, so the dialog does not appear in the
    ''' printed image.
    ''' </summary>
    Public Sub PrintForm()
        ' Grab the screen
        GrabScreen()
        ' Set the Document property of the PrintDialog set to our PrintDocument (MyPrintDocument)
        MyPrintDialog.Document = MyPrintDocument
        ' If the user displays the PrintDialog and clicks Print, send the output to our PrintDocument.
        If MyPrintDialog.ShowDialog = DialogResult.OK Then
            MyPrintDocument.Print()
        End If
    End Sub


    Private Sub GrabScreen()
        Dim graphicsScreenshot As Graphics = Me.CreateGraphics()
        Dim graphicsBitmap As Graphics
        'Screenshot
        With Me.Size
            ' The bitmap uses the full form size, but BitBlt below copies only the client-area
            ' width and height from the form's client origin.
            bmpScreenshot = New Bitmap(.Width, .Height, graphicsScreenshot)
        End With
        graphicsBitmap = Graphics.FromImage(bmpScreenshot)
        Dim hdcScreen As IntPtr = graphicsScreenshot.GetHdc()
        Dim hdcBitmap As IntPtr = graphicsBitmap.GetHdc()
        Const SRCCOPY As Int32 = &HCC0020
        BitBlt(hdcBitmap, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height, hdcScreen, 0, 0, SRCCOPY)
        ' Each device context is released before its Graphics is disposed.
        graphicsScreenshot.ReleaseHdc(hdcScreen)
        graphicsBitmap.ReleaseHdc(hdcBitmap)
        graphicsBitmap.Dispose()
        graphicsScreenshot.Dispose()
    End Sub

    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles MyPrintDocument.PrintPage
        Dim GraphicContext As Graphics = e.Graphics
        'Screenshot
        GraphicContext.DrawImage(bmpScreenshot, 0, 0)
        ' The bitmap is freed after one page is drawn, so every print needs a fresh GrabScreen,
        ' which PrintForm does. Setting HasMorePages to False limits the output to one page.
        bmpScreenshot.Dispose()
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Declares the GDI BitBlt function. Its Boolean result is ignored in GrabScreen.
    ''' </summary>
    <DllImport("gdi32.dll", EntryPoint:="BitBlt", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Int32, ByVal nYDest As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal hdcSrc As IntPtr, ByVal nXSrc As Int32, ByVal nYSrc As Int32, ByVal dwRop As Int32) As Boolean
    End Function
End Class
