Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Infragistics.Win.Printing
' the following class is an example of how to extend the UltraPrintDocument to build a print document that renders
' rich text to the page
'
Public Class RichTextPrintDocument
    Inherits UltraPrintDocument

#Region "Private imports..."

    ''' <summary>
    ''' These overloads differ only in how wParam and lParam are marshalled: a RECT by reference, a
    ''' pointer, or a FORMATRANGE by reference.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As Integer, ByRef rect As RECT) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Private Shared Function SendMessage(ByVal hWnd As System.Runtime.InteropServices.HandleRef, ByVal msg As Integer, ByVal wParam As Integer, ByRef range As FORMATRANGE) As Integer
    End Function

#End Region

#Region "Private fields..."

    Private Const WM_USER As Integer = &H400
    ''' <summary>
    ''' EM_FORMATRANGE lays out a span of text for a device. EM_DISPLAYBAND then draws what was last
    ''' laid out.
    ''' </summary>
    Private Const EM_FORMATRANGE As Integer = WM_USER + 57
    Private Const EM_DISPLAYBAND As Integer = WM_USER + 51

    Private richTextBoxControl As RichTextBox

    ''' <summary>
    ''' currentCharacter is the first character of the page being printed. nextCharacterToRender is
    ''' the first character after that page. It becomes currentCharacter only once the page is
    ''' printed and not reprinted.
    ''' </summary>
    Private currentCharacter As Integer
    Private nextCharacterToRender As Integer
    Private textLength As Integer

    ''' <summary>
    ''' Page bounds arrive in hundredths of an inch. Dividing by 100 and multiplying by 1440 gives
    ''' twips, so 100 becomes 1440.
    ''' </summary>
    Private twipsPerInchX As Single
    Private twipsPerInchY As Single

#End Region

#Region "Constructors..."

    ''' <summary>
    ''' Initializes a new instance of the RichTextPrintDocument class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.twipsPerInchX = 1440
        Me.twipsPerInchY = 1440
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the RichTextPrintDocument class.
    ''' </summary>
    ''' <param name="container">Container</param>
    Public Sub New(ByVal container As IContainer)
        MyBase.New(container)
        Me.twipsPerInchX = 1440
        Me.twipsPerInchY = 1440
    End Sub

#End Region

#Region "Scentence properties..."

    ''' <summary>
    ''' Returns/sets the 'RichTextBox' control to be printed. This property cannot be changed while a print operation is in progress.
    ''' </summary>
    ''' <remarks>
    ''' <p class="body">Any changes made during the printing proccess will not be shown in this document, unless the 'RichTextBox' is set again.</p>
    ''' </remarks>
    Public Property RichTextBox() As RichTextBox
        Get
            Return richTextBoxControl
        End Get
        Set(ByVal Value As RichTextBox)
            ' The text length and offsets are captured at the start of printing, so swapping the
            ' control mid-run would make them stale.
            If Me.IsPrinting Then
                Throw New InvalidOperationException("Cannot change the 'RichTextBox' during a print operation.")
            End If
            richTextBoxControl = Value
        End Set
    End Property

#End Region

#Region "Rendering Events..."

    ''' <summary>
    ''' Executes before the printing of the 'Document' begins.
    ''' </summary>
    ''' <param name="e">Contains information about the printing of the 'Document' (See <see cref="UltraPrintDocument.OnBeginPrint"></see>)</param>
    Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnBeginPrint(e)

        ' The offsets are reset so that every print run starts at the first character. With no
        ' RichTextBox set, printing is cancelled.
        currentCharacter = 0
        nextCharacterToRender = 0

        If RichTextBox Is Nothing Then e.Cancel = True

        If e.Cancel = False Then
            ' The length is read once, so text edited during printing is not tracked.
            textLength = RichTextBox.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Executes after the printing of the 'Document' ends.
    ''' </summary>
    ''' <param name="e">Contains information about the printing of the 'Document' (See <see cref="OnEndPrint"></see>)</param>
    Protected Overrides Sub OnEndPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
        MyBase.OnEndPrint(e)
    End Sub

    ''' <summary>
    ''' Renders the body of the current page (or what's left to render from the previous page if no new content fit on the previous page).
    ''' </summary>
    ''' <param name="e">Contains information about the printing of the current page (See <see cref="UltraPrintDocument.OnPrintPageBody"></see>)</param>
    Protected Overrides Sub OnPrintPageBody(ByVal e As PrintPageEventArgs)
        ' The return value is the first character that did not fit. Pages keep coming while that
        ' index is below the text length.
        Me.nextCharacterToRender = PrintRichTextPage(e, False)
        e.HasMorePages = Me.nextCharacterToRender < textLength
        MyBase.OnPrintPageBody(e)
    End Sub

    ''' <summary>
    ''' Occurs immediately before a page is printed by this document.
    ''' </summary>
    ''' <param name="e">Contains information about the printing of the current page.</param>
    ''' <remarks>
    ''' <p class="body">The 'UltraPrintDocument Class' raises the 'PagePrinting' event before rendering any part of the page. At this point you can interrupt page rendering by setting  ( see <see cref="PagePrintingEventArgs.Cancel PagePrintingEventArgs.Cancel"></see> ) property to 'True'.</p>
    ''' <p class="body">Please be very careful when you change the 'Document' properties at this point (like content, page layout, etc) because any changes made now can affect the rendering of other pages.</p>
    ''' </remarks>
    Protected Overrides Sub OnPagePrinting(ByVal e As PagePrintingEventArgs)
        MyBase.OnPagePrinting(e)

        If Not e.Cancel Then
            ' Every rendered page starts from the last committed offset.
            Me.nextCharacterToRender = currentCharacter
        End If
    End Sub

    ''' <summary>
    ''' Occurs immediately after a page is printed by this document.
    ''' </summary>
    ''' <param name="e">Contains information about the printed page.</param>
    Protected Overrides Sub OnPagePrinted(ByVal e As PagePrintedEventArgs)
        MyBase.OnPagePrinted(e)

        ' A reprinted page does not advance, so the same text is drawn again.
        If Not e.ReprintPage Then
            currentCharacter = nextCharacterToRender
        End If
    End Sub

#End Region

#Region "System overrides..."

    ''' <summary>
    ''' The reference is cleared through the property, so disposing while IsPrinting is true throws
    ''' InvalidOperationException.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            RichTextBox = Nothing
        End If

        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "Private methods..."

    ''' <summary>
    ''' With measureOnly True the text is only laid out and the next offset is returned; nothing is
    ''' drawn.
    ''' </summary>
    Private Function PrintRichTextPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal measureOnly As Boolean) As Integer
        Dim g As Graphics = e.Graphics
        Dim r As New CHARRANGE
        r.cpMin = currentCharacter
        r.cpMax = textLength

        ' While the HDC is held, the Graphics object cannot be used for drawing. Releasing it in
        ' Finally keeps it usable after a failed message.
        Dim hdc As IntPtr = g.GetHdc()
        Try
            Dim rect As New RECT
            rect.left = (e.MarginBounds.Left / 100 * twipsPerInchX)
            rect.top = (e.MarginBounds.Top / 100 * twipsPerInchY)
            rect.right = (e.MarginBounds.Right / 100 * twipsPerInchX)
            rect.bottom = (e.MarginBounds.Bottom / 100 * twipsPerInchY)
            Dim rectPage As New RECT
            rectPage.left = (e.PageBounds.Left / 100 * twipsPerInchX)
            rectPage.top = (e.PageBounds.Top / 100 * twipsPerInchY)
            rectPage.right = (e.PageBounds.Right / 100 * twipsPerInchX)
            rectPage.bottom = (e.PageBounds.Bottom / 100 * twipsPerInchY)

            Dim handle As IntPtr = RichTextBox.Handle
            Dim hwndRichTextBox As New System.Runtime.InteropServices.HandleRef(RichTextBox, handle)

            Dim hdcHandle As New System.Runtime.InteropServices.HandleRef(g, hdc)

            Dim rangeToPrint As New FORMATRANGE
            rangeToPrint.hdc = hdc
            ' Using the same DC as the target makes line breaks match the printer's metrics.
            rangeToPrint.hdcTarget = hdc
            rangeToPrint.chrg = r
            rangeToPrint.rc = rect
            rangeToPrint.rcPage = rectPage

            Dim result As Integer = SendMessage(hwndRichTextBox, EM_FORMATRANGE, 0, rangeToPrint)

            ' The band drawn is the margin rectangle, in twips.
            If measureOnly = False Then SendMessage(hwndRichTextBox, EM_DISPLAYBAND, 0, rangeToPrint.rc)
            ' A null lParam makes the control free the formatting data cached by EM_FORMATRANGE.
            ' This must follow every page.
            SendMessage(hwndRichTextBox, EM_FORMATRANGE, 0, IntPtr.Zero)

            Return result
        Finally
            g.ReleaseHdc(hdc)
        End Try
    End Function

    Private Sub InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' These structures mirror the Win32 layouts and are marshalled by reference, so their field
    ''' order and types must stay as declared.
    ''' </summary>
    Friend Structure CHARRANGE
        Public cpMin As Integer        ' First character of range (0 for start of doc)
        Public cpMax As Integer        ' Last character of range (-1 for end of doc)
    End Structure

    Friend Structure FORMATRANGE
        Public hdc As IntPtr           ' Actual DC to draw on
        Public hdcTarget As IntPtr     ' Target DC for determining text formatting
        Public rc As RECT        ' Region of the DC to draw to (in twips)
        Public rcPage As RECT    ' Region of the whole DC (page size) (in twips)
        Public chrg As CHARRANGE       ' Range of text to draw (see earlier declaration)
    End Structure

    Friend Structure RECT
        Public left As Int32
        Public top As Int32
        Public right As Int32
        Public bottom As Int32
    End Structure

End Class
