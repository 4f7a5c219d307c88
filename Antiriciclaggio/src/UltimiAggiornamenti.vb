' Shows the startup folder's UltimiAggiornamenti.rtf in RichTextBox1, offers a print preview of
' it, and, when the form closes with NoAvvio checked, writes 0 to the logged user's
' UltimiAggiornamenti field. For printing, rtfPrintDocument wraps the RichTextBox and is exposed
' through PrintDocument. StampaUltimiAggiornamenti resets the character range and opens the
' preview. Print lays out one page through EM_FORMATRANGE and moves StartPosInRTFBox forward. The
' page-range fields let it skip pages before FromPage and stop after ToPage. Every handler reports
' exceptions through the Errore dialog instead of letting them escape.
Option Explicit On

Imports CometaClass
Imports System.Windows.Forms
Imports System.IO
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing
Imports Infragistics.Win
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Public Class UltimiAggiornamenti
    Implements Antiriciclaggio.ISupportPrint

    ''' <summary>
    ''' Built in New with the form's components container and bound to RichTextBox1, so it prints
    ''' that box's current content.
    ''' </summary>
    Private WithEvents rtfPrintDocument As RichTextPrintDocument
    ''' <summary>
    ''' ANSI SendMessage import, used only to send EM_FORMATRANGE to the RichTextBox handle.
    ''' </summary>
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument Implements ISupportPrint.PrintDocument
        Get
            Return rtfPrintDocument
        End Get
    End Property

    ''' <summary>
    ''' Full path set in Load; StampaUltimiAggiornamenti checks again that the file exists before it
    ''' builds a preview.
    ''' </summary>
    Private Documento As String
    Dim PrintDialog As New PrintDialog
    ''' <summary>
    ''' Character range still to print: Print moves the start to the first character that did not
    ''' fit on the page, and printing ends once it reaches the stop value.
    ''' </summary>
    Dim StartPosInRTFBox As Integer
    Dim StopPosInRTFBox As Integer
    ''' <summary>
    ''' When SomePagesActive is True, Print measures pages before FromPage without drawing them and
    ''' ends the range at ToPage; PageCounter counts formatted pages starting at 1.
    ''' </summary>
    Dim SomePagesActive As Boolean = False
    Dim PageCounter As Integer = 1
    Dim Loopmore As Boolean = False
    Dim FromPage As Integer = 0
    Dim ToPage As Integer = 0
    ''' <summary>
    ''' Converts MarginBounds hundredths of an inch into the twips that EM_FORMATRANGE expects (1440
    ''' per inch), e.g. a margin of 100 becomes 1440.
    ''' </summary>
    Const AnInch As Single = 14.4F
    ''' <summary>
    ''' Mirrors the native FORMATRANGE layout; field order must match because StructureToPtr copies
    ''' it byte for byte.
    ''' </summary>
    Private Structure FORMATRANGE
        Public hdc As IntPtr
        Public hdcTarget As IntPtr
        Public rc As RECT
        Public rcPage As RECT
        Public chrg As CHARRANGE
    End Structure
    Private Structure CHARRANGE
        Public cpMin As Integer
        Public cpMax As Integer
    End Structure
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        rtfPrintDocument = New RichTextPrintDocument(components)
        ' Without this binding the print document would have no text to render.
        rtfPrintDocument.RichTextBox = Me.RichTextBox1
    End Sub

    Private Sub UltimiAggiornamenti_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Lets pending window messages run before Comparire is called.
            Application.DoEvents()
            Call Comparire(Me, 1)
            BTNChiudi.Focus()

        Catch ex As Exception
            Dim errSeg As New Errore
            errSeg.ex = ex
            errSeg.ShowDialog()
        End Try
    End Sub

    Private Sub UltimiAggiornamenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Devo controllare se esiste il file Documento
            Documento = Path.Combine(Application.StartupPath, "UltimiAggiornamenti.rtf")
            ' A missing file leaves the box empty and raises no error.
            If Not File.Exists(Documento) Then
                Exit Sub
            End If

            RichTextBox1.LoadFile(Documento, RichTextBoxStreamType.RichText)

        Catch ex As Exception
            Dim errSeg As New Errore
            errSeg.ex = ex
            errSeg.ShowDialog()
        End Try
    End Sub

    Private Sub UltimiAggiornamenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tbUtenti As Tabella
        Try
            ' Looks up the logged user by primary key; if no record matches, nothing is written,
            ' but the table is still closed.
            If NoAvvio.Checked = True Then
                tbUtenti = DBMain.OpenTable("Utenti", "")
                tbUtenti.Index = "Primarykey"
                tbUtenti.Seek("=", IDLoggato, -1, -1, -1, -1, -1, -1, -1, -1, -1)
                If Not tbUtenti.NoMatch Then
                    ' Edit must come before the field assignment, and Update commits it.
                    tbUtenti.Edit()
                    tbUtenti.Campi("UltimiAggiornamenti") = 0

                    tbUtenti.Update()
                End If
                tbUtenti.Close()
                tbUtenti = Nothing
            End If

        Catch ex As Exception
            Dim errCaricamento As New Errore
            errCaricamento.ex = ex
            errCaricamento.ShowDialog()
        End Try
    End Sub

    Private Sub BTNStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNStampa.Click
        Try
            Call StampaUltimiAggiornamenti()

        Catch ex As Exception
            Dim errGrid As New Errore
            errGrid.ex = ex
            errGrid.ShowDialog()
        End Try
    End Sub

    Private Sub BTNChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNChiudi.Click
        Try
            Me.Close()

        Catch ex As Exception
            Dim errGrid As New Errore
            errGrid.ex = ex
            errGrid.ShowDialog()
        End Try
    End Sub

    Private Sub StampaUltimiAggiornamenti()
        Try
            'Devo controllare se esiste il file Documento
            If Not File.Exists(Documento) Then
                Exit Sub
            End If

            ' Resetting to 0 makes each preview start from the first character rather than where
            ' the last print stopped.
            StartPosInRTFBox = 0
            StopPosInRTFBox = RichTextBox1.TextLength

            UltraPrintPreviewDialog1.Document = PrintDocument
            PrintDialog.Document = PrintDocument
            UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            UltraPrintPreviewDialog1.ShowDialog(Me)
            ' Detaches the document once the dialog closes.
            UltraPrintPreviewDialog1.Document = Nothing

        Catch ex As Exception
            Dim errGrid As New Errore
            errGrid.ex = ex
            errGrid.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Prints one page per call and asks for another while text remains, e.g. with 5000 characters,
    ''' a page ending at 2100 sets HasMorePages to True.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try

            StartPosInRTFBox = Print(StartPosInRTFBox, StopPosInRTFBox, e)
            If StartPosInRTFBox < StopPosInRTFBox Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If

        Catch ex As Exception
            Dim errGrid As New Errore
            errGrid.ex = ex
            errGrid.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Works on the StartPosInRTFBox and StopPosInRTFBox fields rather than on its arguments;
    ''' charFrom is overwritten with the returned position.
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
        Dim rangeRTB As CHARRANGE
        Dim fmtRangeRTB As FORMATRANGE
        Dim hdc As IntPtr
        Dim lParam As IntPtr
        Dim renderRect As RECT
        Dim res As IntPtr
        Dim wParam As IntPtr
        Try
            ' The loop repeats only while Loopmore is True, that is, while pages before FromPage
            ' are being measured so that one call reaches the first page to draw.
            Do
                rangeRTB.cpMin = StartPosInRTFBox
                rangeRTB.cpMax = StopPosInRTFBox

                ' Calculate margins 
                renderRect.Top = Convert.ToInt32((e.MarginBounds.Top * AnInch))
                renderRect.Bottom = Convert.ToInt32((e.MarginBounds.Bottom * AnInch))
                renderRect.Left = Convert.ToInt32((e.MarginBounds.Left * AnInch))
                renderRect.Right = Convert.ToInt32((e.MarginBounds.Right * AnInch))

                ' GetHdc locks the Graphics, so ReleaseHdc must run before e.Graphics is used
                ' again.
                hdc = e.Graphics.GetHdc()

                fmtRangeRTB.chrg = rangeRTB
                fmtRangeRTB.hdc = hdc
                fmtRangeRTB.hdcTarget = hdc
                fmtRangeRTB.rc = renderRect
                fmtRangeRTB.rcPage = renderRect

                res = IntPtr.Zero

                ' A wParam of 1 tells EM_FORMATRANGE to render; 0 only measures how much text
                ' fits.
                wParam = New IntPtr(1)
                lParam = New IntPtr(0)


                If SomePagesActive = True Then
                    If PageCounter < FromPage Then
                        ' If before rigthe first page to print
                        wParam = CType(0, IntPtr)
                        Loopmore = True
                    Else
                        wParam = CType(1, IntPtr)
                        Loopmore = False
                    End If
                    If PageCounter = FromPage Then
                        ' Send EM_FORMATRANGE to get RTB to calculate formatting
                        res = SendMessage(Me.RichTextBox1.Handle, &H439, CType(0, IntPtr), CType(0, IntPtr))
                    End If
                End If

                ' Send EM_FORMATRANGE with lParam Not null to start printing
                lParam = Marshal.AllocCoTaskMem(Marshal.SizeOf(fmtRangeRTB))
                Marshal.StructureToPtr(fmtRangeRTB, lParam, False)
                res = SendMessage(Me.RichTextBox1.Handle, &H439, wParam, lParam)

                ' Zero free allocated memory
                ' and Release device context for measuring 
                ' is needed because every call to EM_FORMATRANGE 
                ' created DC that NEED to be released
                Marshal.FreeCoTaskMem(lParam)
                e.Graphics.ReleaseHdc(hdc)

                ' The result is the index of the first character that did not fit, which becomes
                ' the next page's start.
                charFrom = res.ToInt32()
                StartPosInRTFBox = charFrom

                If SomePagesActive = True Then
                    ' Ending the range here makes PrintDoc_PrintPage report no more pages after
                    ' ToPage.
                    If PageCounter = ToPage Then StopPosInRTFBox = charFrom
                End If

                PageCounter = PageCounter + 1

                ' If we want to print specific pages and now
                ' we have reached until the last page wilde
                ' we are on something wrog and we want to Stop printing
            Loop While Loopmore = True

            Print = charFrom

        Catch ex As Exception
            Dim errGrid As New Errore
            errGrid.ex = ex
            errGrid.ShowDialog()
        End Try

    End Function

End Class
