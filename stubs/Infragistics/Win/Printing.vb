' Stands in for Infragistics.Win.Printing (the Infragistics UltraWinPrintPreviewDialog and Win
' assemblies): a print preview dialog that draws a PrintDocument's pages, with a Printing event before it
' prints; the Resources.Customizer that holds its translated texts; UltraPrintDocument.

Imports System.Drawing.Printing

Namespace Infragistics.Win.Printing

    ''' <summary>The texts of the print preview: the ones set through Customizer replace the built-in ones.</summary>
    Public NotInheritable Class Resources
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Customizer As New Infragistics.Shared.ResourceCustomizer
    End Class

    Public Class PrintingEventArgs
        Inherits CancelEventArgs
    End Class

    Public Delegate Sub PrintingEventHandler(sender As Object, e As PrintingEventArgs)

    ''' <summary>
    ''' A window that shows the pages of Document, with page, zoom, print and close commands.
    ''' The pages are drawn once, as the window opens, on page images of the paper each page asks
    ''' for in QueryPageSettings (turned for landscape). Print raises Printing first; when a
    ''' handler cancels it nothing is printed and the preview stays open; otherwise the document
    ''' goes to its printer in the orientation of its first page.
    ''' </summary>
    Public Class UltraPrintPreviewDialog
        Inherits Form

        Private ReadOnly mView As New PageView
        Private ReadOnly mTools As New ToolStrip
        Private ReadOnly mStatus As New StatusStrip
        Private ReadOnly mPageLabel As New ToolStripStatusLabel
        Private ReadOnly mPrint As New ToolStripButton
        Private ReadOnly mZoom As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly mZoomValues As Double() = {0, 0.5, 0.75, 1, 1.5, 2}
        Private ReadOnly mPages As New PageImages(100)

        Public Event Printing As PrintingEventHandler

        Public Sub New()
            Text = T("PrintPreview_DialogCaption", "Print Preview")
            StartPosition = FormStartPosition.CenterParent
            Size = New Size(800, 600)
            ShowInTaskbar = False
            MinimizeBox = False
            KeyPreview = True

            mView.Dock = DockStyle.Fill
            mStatus.Items.Add(mPageLabel)

            mPrint.Text = T("PrintPreview_Tool_Print", "&Print")
            AddHandler mPrint.Click, Sub(s, e) PrintDocument()
            Dim first As New ToolStripButton(T("PrintPreview_Tool_First_Page", "First Page"))
            AddHandler first.Click, Sub(s, e) GoToPage(0)
            Dim previous As New ToolStripButton(T("PrintPreview_Tool_Previous_Page", "Previous Page"))
            AddHandler previous.Click, Sub(s, e) GoToPage(mView.Page - 1)
            Dim [next] As New ToolStripButton(T("PrintPreview_Tool_Next_Page", "Next Page"))
            AddHandler [next].Click, Sub(s, e) GoToPage(mView.Page + 1)
            Dim last As New ToolStripButton(T("PrintPreview_Tool_Last_Page", "Last Page"))
            AddHandler last.Click, Sub(s, e) GoToPage(mPages.Pages.Count - 1)
            mZoom.Items.AddRange(New Object() {T("PrintPreview_ZoomListItem_WholePage", "Whole Page"), "50%", "75%", "100%", "150%", "200%"})
            mZoom.SelectedIndex = 0
            AddHandler mZoom.SelectedIndexChanged, Sub(s, e) mView.Zoom = mZoomValues(mZoom.SelectedIndex)
            Dim close As New ToolStripButton(T("PrintPreview_Tool_ClosePreview", "&Close"))
            AddHandler close.Click, Sub(s, e) Me.Close()
            mTools.Items.AddRange(New ToolStripItem() {mPrint, New ToolStripSeparator, first, previous, [next], last,
                                                       New ToolStripSeparator, New ToolStripLabel(T("PrintPreview_Tool_Zoom", "Zoom:")), mZoom,
                                                       New ToolStripSeparator, close})
            Controls.Add(mView)
            Controls.Add(mTools)
            Controls.Add(mStatus)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Private Shared Function T(name As String, builtIn As String) As String
            Return Resources.Customizer.GetString(name, builtIn)
        End Function

        ''' <summary>The document to preview.</summary>
        Public Property Document As PrintDocument

        Private Sub GoToPage(page As Integer)
            mView.Page = Math.Max(0, Math.Min(page, mPages.Pages.Count - 1))
            ShowPageNumber()
        End Sub

        Private Sub ShowPageNumber()
            mPageLabel.Text = String.Format(T("StatusBar_Page_X_OF_X", "Page {0} of {1}"), Math.Min(mView.Page + 1, mPages.Pages.Count), mPages.Pages.Count)
        End Sub

        ''' <summary>
        ''' Raises Printing and, unless a handler cancels, prints the document through its own
        ''' print controller, page by page as images, on paper turned as its first previewed page was.
        ''' </summary>
        Private Sub PrintDocument()
            If Document Is Nothing Then Return
            Dim args As New PrintingEventArgs
            RaiseEvent Printing(Me, args)
            If args.Cancel Then Return
            Dim landscape As Boolean = Document.DefaultPageSettings.Landscape
            Dim controller As PrintController = Document.PrintController
            Document.DefaultPageSettings.Landscape = mPages.Landscape
            Document.PrintController = New PageImages(200, controller)
            Try
                Document.Print()
            Finally
                Document.DefaultPageSettings.Landscape = landscape
                Document.PrintController = controller
            End Try
        End Sub

        ''' <summary>
        ''' Draws the pages. Pages are laid out for the document's printer; with no printer
        ''' installed there is nothing to lay them out for, and the status bar says so.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Dim usable As Boolean = Document IsNot Nothing AndAlso Document.PrinterSettings.IsValid
            mPrint.Enabled = usable
            mPages.Clear()
            If usable Then
                Dim controller As PrintController = Document.PrintController
                Document.PrintController = mPages
                Try
                    Document.Print()
                Finally
                    Document.PrintController = controller
                End Try
                ShowPageNumber()
            ElseIf Document IsNot Nothing Then
                mPageLabel.Text = New InvalidPrinterException(Document.PrinterSettings).Message
            End If
            mView.Pages = mPages.Pages
            GoToPage(0)
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            mView.Pages = Nothing
            mPages.Clear()
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.PageDown Then GoToPage(mView.Page + 1)
            If e.KeyCode = Keys.PageUp Then GoToPage(mView.Page - 1)
        End Sub

        ''' <summary>
        ''' A print controller that has each page drawn on a white image of its paper, turned when
        ''' the page asks for landscape, at Dpi dots an inch and in hundredths of an inch as on a
        ''' printer (an image of 100 dots an inch, enlarged Dpi / 100 times). With no Printer the images are kept for the preview; with one, each image is
        ''' drawn on the printer's page, since text drawn straight on it lands out of place here.
        ''' </summary>
        Private Class PageImages
            Inherits PrintController

            Public ReadOnly Pages As New List(Of Image)
            ''' <summary>Whether the first page asked for landscape.</summary>
            Public Landscape As Boolean
            Private ReadOnly mDpi As Integer
            Private ReadOnly mPrinter As PrintController
            Private mGraphics, mPrinterGraphics As Graphics

            Public Sub New(dpi As Integer, Optional printer As PrintController = Nothing)
                mDpi = dpi
                mPrinter = printer
            End Sub

            Public Overrides ReadOnly Property IsPreview As Boolean
                Get
                    Return mPrinter Is Nothing
                End Get
            End Property

            Public Overrides Sub OnStartPrint(document As PrintDocument, e As PrintEventArgs)
                If mPrinter IsNot Nothing Then mPrinter.OnStartPrint(document, e)
            End Sub

            Public Overrides Sub OnEndPrint(document As PrintDocument, e As PrintEventArgs)
                If mPrinter IsNot Nothing Then mPrinter.OnEndPrint(document, e)
            End Sub

            Public Overrides Function OnStartPage(document As PrintDocument, e As PrintPageEventArgs) As Graphics
                If mPrinter IsNot Nothing Then mPrinterGraphics = mPrinter.OnStartPage(document, e)
                Dim paper As PaperSize = e.PageSettings.PaperSize
                If Pages.Count = 0 Then Landscape = e.PageSettings.Landscape
                Dim width As Integer = If(e.PageSettings.Landscape, paper.Height, paper.Width)
                Dim height As Integer = If(e.PageSettings.Landscape, paper.Width, paper.Height)
                Dim page As New Bitmap(width * mDpi \ 100, height * mDpi \ 100, Imaging.PixelFormat.Format24bppRgb)
                page.SetResolution(100, 100)
                Pages.Add(page)
                mGraphics = Graphics.FromImage(page)
                mGraphics.Clear(Color.White)
                mGraphics.ScaleTransform(mDpi / 100.0!, mDpi / 100.0!)
                Return mGraphics
            End Function

            Public Overrides Sub OnEndPage(document As PrintDocument, e As PrintPageEventArgs)
                mGraphics.Dispose()
                If mPrinter Is Nothing Then Return
                Dim page As Image = Pages(Pages.Count - 1)
                mPrinterGraphics.DrawImage(page, 0, 0, page.Width * 100 \ mDpi, page.Height * 100 \ mDpi)
                Clear()
                mPrinter.OnEndPage(document, e)
            End Sub

            Public Sub Clear()
                For Each page As Image In Pages
                    page.Dispose()
                Next
                Pages.Clear()
            End Sub
        End Class

        ''' <summary>
        ''' Shows one page image: fitted to the window at Zoom 0, otherwise at Zoom times its size,
        ''' with scroll bars when it is larger than the window.
        ''' </summary>
        Private Class PageView
            Inherits ScrollableControl

            Private mPages As List(Of Image)
            Private mPage As Integer
            Private mZoom As Double

            Public Sub New()
                DoubleBuffered = True
                ResizeRedraw = True
                AutoScroll = True
                BackColor = SystemColors.AppWorkspace
            End Sub

            Public Property Pages As List(Of Image)
                Get
                    Return mPages
                End Get
                Set(value As List(Of Image))
                    mPages = value
                    Arrange()
                End Set
            End Property

            Public Property Page As Integer
                Get
                    Return mPage
                End Get
                Set(value As Integer)
                    mPage = value
                    Arrange()
                End Set
            End Property

            Public Property Zoom As Double
                Get
                    Return mZoom
                End Get
                Set(value As Double)
                    mZoom = value
                    Arrange()
                End Set
            End Property

            Private ReadOnly Property Shown As Image
                Get
                    If mPages Is Nothing OrElse mPage < 0 OrElse mPage >= mPages.Count Then Return Nothing
                    Return mPages(mPage)
                End Get
            End Property

            ''' <summary>Where the page goes at the current zoom, 10 points from the edges.</summary>
            Private Function PageRectangle() As Rectangle
                Dim scale As Double = mZoom
                If scale = 0 Then scale = Math.Max(0.01, Math.Min((ClientSize.Width - 20) / Shown.Width, (ClientSize.Height - 20) / Shown.Height))
                Dim size As New Size(CInt(Shown.Width * scale), CInt(Shown.Height * scale))
                Return New Rectangle(Math.Max(10, (ClientSize.Width - size.Width) \ 2), 10, size.Width, size.Height)
            End Function

            Private Sub Arrange()
                AutoScrollMinSize = If(Shown Is Nothing OrElse mZoom = 0, Size.Empty, PageRectangle().Size + New Size(20, 20))
                Invalidate()
            End Sub

            Protected Overrides Sub OnPaint(e As PaintEventArgs)
                MyBase.OnPaint(e)
                If Shown Is Nothing Then Return
                Dim r As Rectangle = PageRectangle()
                r.Offset(AutoScrollPosition)
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                e.Graphics.DrawImage(Shown, r)
                e.Graphics.DrawRectangle(Pens.Black, r)
            End Sub
        End Class
    End Class

    Public Class PagePrintingEventArgs
        Inherits CancelEventArgs

        Public Sub New(pageNumber As Integer)
            Me.PageNumber = pageNumber
        End Sub

        Public ReadOnly Property PageNumber As Integer
    End Class

    Public Class PagePrintedEventArgs
        Inherits EventArgs

        Public Sub New(pageNumber As Integer)
            Me.PageNumber = pageNumber
        End Sub

        Public ReadOnly Property PageNumber As Integer

        ''' <summary>Set to True to print the same page content once more.</summary>
        Public Property ReprintPage As Boolean
    End Class

    ''' <summary>A band of text printed under the margins of each page.</summary>
    Public Class PageSection
        Public Property TextCenter As String = ""
        Public Property Font As Font = New Font("Tahoma", 8.0!)
    End Class

    ''' <summary>
    ''' A print document that prints each page in steps a subclass can take part in:
    ''' OnPagePrinting (Cancel stops the job), OnPrintPageBody (draws the page; by default the
    ''' PrintPage event), the footer, and OnPagePrinted (ReprintPage prints the page again).
    ''' </summary>
    Public Class UltraPrintDocument
        Inherits PrintDocument

        Private mIsPrinting As Boolean
        Private mPage As Integer

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Footer As New PageSection

        ''' <summary>True from the start of a print run to its end.</summary>
        Public ReadOnly Property IsPrinting As Boolean
            Get
                Return mIsPrinting
            End Get
        End Property

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            mIsPrinting = True
            mPage = 0
            MyBase.OnBeginPrint(e)
            If e.Cancel Then mIsPrinting = False
        End Sub

        Protected Overrides Sub OnEndPrint(e As PrintEventArgs)
            MyBase.OnEndPrint(e)
            mIsPrinting = False
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            mPage += 1
            Dim printing As New PagePrintingEventArgs(mPage)
            OnPagePrinting(printing)
            If printing.Cancel Then
                e.Cancel = True
                e.HasMorePages = False
                Return
            End If
            OnPrintPageBody(e)
            PrintFooter(e)
            Dim printed As New PagePrintedEventArgs(mPage)
            OnPagePrinted(printed)
            If printed.ReprintPage Then e.HasMorePages = True
        End Sub

        ''' <summary>Called before a page is drawn. A subclass may set Cancel to stop the job.</summary>
        Protected Overridable Sub OnPagePrinting(e As PagePrintingEventArgs)
        End Sub

        ''' <summary>Draws the page inside its margins: raises PrintPage.</summary>
        Protected Overridable Sub OnPrintPageBody(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
        End Sub

        ''' <summary>Called after a page is drawn. A subclass may set ReprintPage to draw the same content again.</summary>
        Protected Overridable Sub OnPagePrinted(e As PagePrintedEventArgs)
        End Sub

        Private Sub PrintFooter(e As PrintPageEventArgs)
            If String.IsNullOrEmpty(Footer.TextCenter) Then Return
            Dim band As New Rectangle(e.MarginBounds.Left, e.MarginBounds.Bottom, e.MarginBounds.Width, e.PageBounds.Bottom - e.MarginBounds.Bottom)
            Using format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                e.Graphics.DrawString(Footer.TextCenter, Footer.Font, Brushes.Black, band, format)
            End Using
        End Sub
    End Class

End Namespace
