' Shows a help document, loaded from an RTF file beside the executable, in a RichTextBox and lets
' the user preview and print it. Printing goes through rtfPrintDocument, which the ISupportPrint
' property exposes and which is handed to the preview dialog. A page handler and Print render
' successive character ranges of the box with EM_FORMATRANGE, keeping the current and end
' positions in form fields between pages. When closing, a checked option clears a flag in the
' logged-in user's database record. Each method apart from the property shows any exception in an
' Errore dialog.
Imports CometaClass
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid

Public Class DomandeFrequenti
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

#Region "Dim's"
    Private WithEvents rtfPrintDocument As RichTextPrintDocument
    ' rtfPrintDocument is the custom print document instance that prints
    ' the RichTextBox's content.
    '//*********************************************************************
    '// Declaration for the win32 API SendMessage routine
    '//
    Private Declare Function SendMessage Lib "USER32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr

    ''' <summary>
    ''' Full path of the RTF file, set in Load and checked again before printing.
    ''' </summary>
    Dim Documento As String
    '//*********************************************************************
    '// Definition of the Char Range structure
    '//
    Private Structure CHARRANGE
        Public cpMin As Int32
        Public cpMax As Int32
    End Structure
    '//
    '// Definition of the Rect structure
    '//
    Private Structure RECT
        Public Left As Int32
        Public Top As Int32
        Public Right As Int32
        Public Bottom As Int32
    End Structure
    ' Definition of the Format Range structure
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure FORMATRANGE
        Public hdc As IntPtr
        Public hdcTarget As IntPtr
        Public rc As RECT
        Public rcPage As RECT
        Public chrg As CHARRANGE
    End Structure
    Dim PrintDialog As New System.Windows.Forms.PrintDialog
    Dim StartPosInRTFBox As Integer
    Dim StopPosInRTFBox As Integer
    ''' <summary>
    ''' Converts MarginBounds units (hundredths of an inch) to twips at 1440 per inch, so a one-inch
    ''' margin of 100 becomes 1440.
    ''' </summary>
    Const AnInch As Single = 14.4
    ''' <summary>
    ''' Page-range state for Print. When SomePagesActive is True, pages before FromPage are measured
    ''' but not drawn, and printing stops after ToPage. FromPage and ToPage start at 0 because
    ''' Nothing is zero for Integer.
    ''' </summary>
    Dim SomePagesActive As Boolean = False
    Dim PageCounter As Integer = 1
    Dim Loopmore As Boolean = False
    Dim FromPage As Integer = Nothing
    Dim ToPage As Integer = Nothing
#End Region
#Region "New"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The print document is given the box to print from, and the PrintDocument property
        ' returns this same instance.
        Me.rtfPrintDocument = New RichTextPrintDocument(components)
        Me.rtfPrintDocument.RichTextBox = Me.RichTextBox1
    End Sub
#End Region

    Public ReadOnly Property PrintDocument() As System.Drawing.Printing.PrintDocument Implements ISupportPrint.PrintDocument
        Get
            Return rtfPrintDocument
        End Get
    End Property

    Private Sub DomandeFrequenti_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Lets pending window messages be processed before Comparire runs and focus moves to
            ' the close button.
            Application.DoEvents()
            Comparire(Me, 1)
            BTNChiudi.Focus()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub
    Private Sub DomandeFrequenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tbGen As CometaClass.Tabella
        Try
            ' Only when the box is checked, it seeks the Utenti row whose primary key equals
            ' IDLoggato and sets its DomandeFrequenti column to False. If no row matches, nothing
            ' is written, but the table is still closed.
            If NoAvvio.Checked Then
                tbGen = DBMain.OpenTable("Utenti")
                tbGen.Index = "Primarykey"
                tbGen.Seek("=", IDLoggato)
                If Not tbGen.NoMatch Then
                    tbGen.Edit()
                    tbGen("DomandeFrequenti") = False
                    tbGen.Update()
                End If
                tbGen.Close()
                tbGen = Nothing
            End If
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub
    Private Sub DomandeFrequenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Documento = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "DomandeFrequenti.rtf")
            ' A missing file leaves the box empty without an error. StampaDomandeFrequenti repeats
            ' this check, so nothing is printed either.
            If Not System.IO.File.Exists(Documento) Then
                Exit Sub
            End If
            Me.RichTextBox1.LoadFile(Documento, RichTextBoxStreamType.RichText)
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub
    Private Sub BTNStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNStampa.Click
        Try
            StampaDomandeFrequenti()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub BTNChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub StampaDomandeFrequenti()
        Try
            If Not System.IO.File.Exists(Documento) Then
                Exit Sub
            End If
            ' Resets the range to the whole text so each preview starts from the first character.
            ' Page rendering then advances StartPosInRTFBox.
            StartPosInRTFBox = 0
            StopPosInRTFBox = Me.RichTextBox1.TextLength
            UltraPrintPreviewDialog1.Document = Me.PrintDocument
            PrintDialog.Document = Me.PrintDocument
            Me.UltraPrintPreviewDialog1.WindowState = FormWindowState.Maximized
            Me.UltraPrintPreviewDialog1.ShowDialog(Me)
            ' Detaches the document once the modal preview closes.
            UltraPrintPreviewDialog1.Document = Nothing
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            ' Continues from where the previous page ended. For example, with 5000 characters, a
            ' page ending at 1800 sets HasMorePages to True, and the next call starts at 1800.
            StartPosInRTFBox = Print(StartPosInRTFBox, StopPosInRTFBox, e)
            If StartPosInRTFBox < StopPosInRTFBox Then
                '//
                '// If there are more text... print next pages
                e.HasMorePages = True
            Else
                e.HasMorePages = False
            End If
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Renders one page and returns the index of the first character still to print. The range
    ''' comes from StartPosInRTFBox and StopPosInRTFBox, and the method updates StartPosInRTFBox
    ''' itself.
    ''' </summary>
    Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Try
            '//
            '// Declare variable to track the position at which to start printing text.
            '//
            Dim FormatRangeVar As New FORMATRANGE
            Dim rectVar As RECT
            Dim renderDC As IntPtr
' Jumped back to while pages before FromPage are being skipped.
PrintAgain:
            '//
            '// Setup the position to start printing from, in the RichText box
            '//
            With FormatRangeVar.chrg
                .cpMin = StartPosInRTFBox
                .cpMax = StopPosInRTFBox
            End With
            '//
            '// Calculate the area to render and print
            '//
            rectVar.Top = CInt((e.MarginBounds.Top) * AnInch)
            rectVar.Bottom = CInt((e.MarginBounds.Bottom) * AnInch)
            rectVar.Left = CInt((e.MarginBounds.Left) * AnInch)
            rectVar.Right = CInt((e.MarginBounds.Right) * AnInch)

            ' The printer's device context serves for both drawing and measuring, and it is
            ' released after the message before the next GetHdc.
            renderDC = e.Graphics.GetHdc()

            With FormatRangeVar
                .hdc = renderDC
                .hdcTarget = renderDC
                .rc = rectVar
                .rcPage = rectVar
            End With
            '//
            '// Call the start position of the RichTextBox
            '//
            Dim Res As New IntPtr
            Dim wp As New IntPtr(1)

            '//
            '// If you check the next variable you can print pageinterval
            '//
            Dim lp As New IntPtr(0)
            ' With a range active, wParam 0 makes EM_FORMATRANGE only measure, so earlier pages
            ' advance the position without drawing, while wParam 1 draws. On reaching FromPage, a
            ' message with a null lParam first clears the control's cached formatting.
            If SomePagesActive = True Then
                If PageCounter < FromPage Then
                    wp = 0
                    Loopmore = True
                Else
                    wp = 1
                    Loopmore = False
                End If
                If PageCounter = FromPage Then
                    Res = SendMessage(Me.RichTextBox1.Handle, 1081, 0, 0)
                End If
            Else
                '//
                '// Going to print whole document
                '//
            End If

            '//
            '// Allocate memory for the RichTextBox's Text
            '//
            lp = Marshal.AllocCoTaskMem(Marshal.SizeOf(FormatRangeVar))
            ' The structure is copied to CoTaskMem so the control can read it through lParam, and
            ' the block is freed right after the call.
            Marshal.StructureToPtr(FormatRangeVar, lp, False)
            '//
            '// Send the rendered data for printing 
            '//
            Res = SendMessage(Me.RichTextBox1.Handle, 1081, wp, lp) ' EM_FORMATRANGE
            '//
            '// Free the block of memory allocated
            '//
            Marshal.FreeCoTaskMem(lp)
            e.Graphics.ReleaseHdc(renderDC)
            ' The message returns the index of the first character that did not fit on the page.
            charFrom = Res.ToInt32
            StartPosInRTFBox = charFrom
            If SomePagesActive = True Then
                ' After the last requested page, the stop position is pulled back to where that
                ' page ended, so the caller's comparison ends the job.
                If PageCounter = ToPage Then
                    StopPosInRTFBox = charFrom
                Else
                End If
            End If
            PageCounter += 1
            ' For example, with FromPage 3, pages 1 and 2 are measured and loop back. At 3,
            ' Loopmore is False and the page is drawn on this event's graphics.
            If Loopmore = True Then
                GoTo PrintAgain
            Else
            End If
            Print = charFrom
        Catch ex As Exception
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Function

End Class
