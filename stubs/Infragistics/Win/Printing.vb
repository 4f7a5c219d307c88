' Stands in for Infragistics.Win.Printing (the Infragistics UltraWinPrintPreviewDialog and Win
' assemblies): a print preview dialog over a PrintDocument, with a Printing event before it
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
    ''' Print raises Printing first; when a handler cancels it nothing is printed and the
    ''' preview stays open.
    ''' </summary>
    Public Class UltraPrintPreviewDialog
        Inherits Form

        Private ReadOnly mPreview As New PrintPreviewControl
        Private ReadOnly mTools As New ToolStrip
        Private ReadOnly mStatus As New StatusStrip
        Private ReadOnly mPageLabel As New ToolStripStatusLabel
        Private ReadOnly mPrint As New ToolStripButton
        Private ReadOnly mZoom As New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Private ReadOnly mZoomValues As Double() = {0, 0.5, 0.75, 1, 1.5, 2}
        Private mDocument As PrintDocument
        Private mPageCount, mCounted As Integer

        Public Event Printing As PrintingEventHandler

        Public Sub New()
            Text = T("PrintPreview_DialogCaption", "Print Preview")
            StartPosition = FormStartPosition.CenterParent
            Size = New Size(800, 600)
            ShowInTaskbar = False
            MinimizeBox = False
            KeyPreview = True

            mPreview.Dock = DockStyle.Fill
            mPreview.UseAntiAlias = True
            mPreview.AutoZoom = True
            AddHandler mPreview.StartPageChanged, Sub(s, e) ShowPageNumber()
            mStatus.Items.Add(mPageLabel)

            mPrint.Text = T("PrintPreview_Tool_Print", "&Print")
            AddHandler mPrint.Click, Sub(s, e) PrintDocument()
            Dim first As New ToolStripButton(T("PrintPreview_Tool_First_Page", "First Page"))
            AddHandler first.Click, Sub(s, e) GoToPage(0)
            Dim previous As New ToolStripButton(T("PrintPreview_Tool_Previous_Page", "Previous Page"))
            AddHandler previous.Click, Sub(s, e) GoToPage(mPreview.StartPage - 1)
            Dim [next] As New ToolStripButton(T("PrintPreview_Tool_Next_Page", "Next Page"))
            AddHandler [next].Click, Sub(s, e) GoToPage(mPreview.StartPage + 1)
            Dim last As New ToolStripButton(T("PrintPreview_Tool_Last_Page", "Last Page"))
            AddHandler last.Click, Sub(s, e) GoToPage(mPageCount - 1)
            mZoom.Items.AddRange(New Object() {T("PrintPreview_ZoomListItem_WholePage", "Whole Page"), "50%", "75%", "100%", "150%", "200%"})
            mZoom.SelectedIndex = 0
            AddHandler mZoom.SelectedIndexChanged,
                Sub(s, e)
                    Dim z As Double = mZoomValues(mZoom.SelectedIndex)
                    mPreview.AutoZoom = z = 0
                    If z > 0 Then mPreview.Zoom = z
                End Sub
            Dim close As New ToolStripButton(T("PrintPreview_Tool_ClosePreview", "&Close"))
            AddHandler close.Click, Sub(s, e) Me.Close()
            mTools.Items.AddRange(New ToolStripItem() {mPrint, New ToolStripSeparator, first, previous, [next], last,
                                                       New ToolStripSeparator, New ToolStripLabel(T("PrintPreview_Tool_Zoom", "Zoom:")), mZoom,
                                                       New ToolStripSeparator, close})
            Controls.Add(mPreview)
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

        ''' <summary>The document to preview; its pages are counted as the preview lays them out.</summary>
        Public Property Document As PrintDocument
            Get
                Return mDocument
            End Get
            Set(value As PrintDocument)
                If mDocument IsNot Nothing Then
                    RemoveHandler mDocument.BeginPrint, AddressOf Document_BeginPrint
                    RemoveHandler mDocument.PrintPage, AddressOf Document_PrintPage
                    RemoveHandler mDocument.EndPrint, AddressOf Document_EndPrint
                End If
                mDocument = value
                If mDocument IsNot Nothing Then
                    AddHandler mDocument.BeginPrint, AddressOf Document_BeginPrint
                    AddHandler mDocument.PrintPage, AddressOf Document_PrintPage
                    AddHandler mDocument.EndPrint, AddressOf Document_EndPrint
                End If
                mPageCount = 0
                If value Is Nothing Then mPreview.Document = Nothing
            End Set
        End Property

        Private Sub Document_BeginPrint(sender As Object, e As PrintEventArgs)
            mCounted = 0
        End Sub

        Private Sub Document_PrintPage(sender As Object, e As PrintPageEventArgs)
            mCounted += 1
        End Sub

        Private Sub Document_EndPrint(sender As Object, e As PrintEventArgs)
            mPageCount = mCounted
            ShowPageNumber()
        End Sub

        Private Sub GoToPage(page As Integer)
            mPreview.StartPage = Math.Max(0, Math.Min(page, mPageCount - 1))
        End Sub

        Private Sub ShowPageNumber()
            Dim shown As Integer = Math.Min(mPreview.StartPage + 1, Math.Max(mPageCount, 1))
            mPageLabel.Text = String.Format(T("StatusBar_Page_X_OF_X", "Page {0} of {1}"), shown, mPageCount)
        End Sub

        ''' <summary>Raises Printing and, unless a handler cancels, prints the document.</summary>
        Private Sub PrintDocument()
            If mDocument Is Nothing Then Return
            Dim args As New PrintingEventArgs
            RaiseEvent Printing(Me, args)
            If args.Cancel Then Return
            mDocument.Print()
        End Sub

        ''' <summary>
        ''' Lays out the pages anew. Pages are laid out for the document's printer; with no
        ''' printer installed there is nothing to lay them out for, and the status bar says so.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Dim usable As Boolean = mDocument IsNot Nothing AndAlso mDocument.PrinterSettings.IsValid
            mPrint.Enabled = usable
            mPreview.Document = If(usable, mDocument, Nothing)
            mPreview.StartPage = 0
            If usable Then
                mPreview.InvalidatePreview()
                ShowPageNumber()
            ElseIf mDocument IsNot Nothing Then
                mPageLabel.Text = New InvalidPrinterException(mDocument.PrinterSettings).Message
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Escape Then Close()
            If e.KeyCode = Keys.PageDown Then GoToPage(mPreview.StartPage + 1)
            If e.KeyCode = Keys.PageUp Then GoToPage(mPreview.StartPage - 1)
        End Sub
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
