' Stands in for Infragistics.Win.UltraWinTabControl (assembly Infragistics.Win.UltraWinTabControl):
' a tab control and a tab strip built on the Windows Forms TabControl, whose tabs (UltraTab)
' show their UltraTabPageControl pages.

Imports Infragistics.Win.UltraWinTabs

Namespace Infragistics.Win.UltraWinTabControl

    Public Enum ViewStyle
        [Default] = 0
        Standard = 1
    End Enum

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs

        Private ReadOnly mTab, mPrevious As UltraTab

        Public Sub New(tab As UltraTab, previousSelectedTab As UltraTab)
            mTab = tab
            mPrevious = previousSelectedTab
        End Sub

        Public ReadOnly Property Tab As UltraTab
            Get
                Return mTab
            End Get
        End Property

        Public ReadOnly Property PreviousSelectedTab As UltraTab
            Get
                Return mPrevious
            End Get
        End Property
    End Class

    Public Delegate Sub SelectedTabChangedEventHandler(sender As Object, e As SelectedTabChangedEventArgs)

    ''' <summary>The page of a tab: the controls it shows when its tab is selected.</summary>
    Public Class UltraTabPageControl
        Inherits TabPage

        ' Mono's layout keeps these distances of a child from its container's right and bottom edges.
        Private Shared ReadOnly DistRight As Reflection.FieldInfo = GetType(Control).GetField("dist_right", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Private Shared ReadOnly DistBottom As Reflection.FieldInfo = GetType(Control).GetField("dist_bottom", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            KeepPlaces(e.Control)
        End Sub

        ''' <summary>
        ''' Mono centres a child anchored to no side within the display rectangle's size but measures
        ''' its distances from the rectangle's edges: in a group box, whose display rectangle starts below
        ''' the caption, every layout after the designer or a scale set its bounds moves it up by half
        ''' that offset. The group boxes and panels of a page keep such children where they were put.
        ''' </summary>
        Private Shared Sub KeepPlaces(c As Control)
            If Not (TypeOf c Is GroupBox OrElse TypeOf c Is Panel) OrElse DistRight Is Nothing OrElse DistBottom Is Nothing Then Return
            AddHandler c.Layout, AddressOf Container_Layout
            AddHandler c.ControlAdded, Sub(sender As Object, e As ControlEventArgs) KeepPlaces(e.Control)
            For Each child As Control In c.Controls
                KeepPlaces(child)
            Next
        End Sub

        Private Shared Sub Container_Layout(sender As Object, e As LayoutEventArgs)
            Dim c As Control = DirectCast(sender, Control)
            Dim r As Rectangle = c.DisplayRectangle
            For Each child As Control In c.Controls
                If child.Anchor <> AnchorStyles.None OrElse child.Dock <> DockStyle.None Then Continue For
                DistRight.SetValue(child, r.Width - child.Right)
                DistBottom.SetValue(child, r.Height - child.Bottom)
            Next
        End Sub
    End Class

    ''' <summary>The page of the controls common to every tab; it is kept off the tab row.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits UltraTabPageControl
    End Class

    Public Class UltraTab
        Private mKey As String = ""
        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private mPage As TabPage
        Friend Owner As UltraTabControlBase

        Public Sub New()
        End Sub

        Public Sub New(key As String)
            mKey = If(key, "")
        End Sub

        Public Property Key As String
            Get
                Return mKey
            End Get
            Set(value As String)
                mKey = If(value, "")
            End Set
        End Property

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                Page.Text = mText
            End Set
        End Property

        Public Property FixedWidth As Integer

        ''' <summary>The page the tab shows; a tab without one gets an empty page of its own.</summary>
        Public Property TabPage As UltraTabPageControl
            Get
                Return TryCast(mPage, UltraTabPageControl)
            End Get
            Set(value As UltraTabPageControl)
                mPage = value
                If mPage IsNot Nothing Then
                    mPage.Text = mText
                    mPage.Enabled = mEnabled
                End If
                If Owner IsNot Nothing Then Owner.RebuildPages()
            End Set
        End Property

        Friend ReadOnly Property Page As TabPage
            Get
                If mPage Is Nothing Then mPage = New TabPage(mText) With {.Enabled = mEnabled}
                Return mPage
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If Owner IsNot Nothing Then Owner.RebuildPages()
            End Set
        End Property

        ''' <summary>A disabled tab can't be selected and its page's controls don't respond.</summary>
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Page.Enabled = value
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.Tabs.IndexOf(Me))
            End Get
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits Infragistics.Shared.KeyedItems(Of UltraTab)

        Private ReadOnly mOwner As UltraTabControlBase

        Friend Sub New(owner As UltraTabControlBase)
            MyBase.New("Tab")
            mOwner = owner
        End Sub

        Public Sub AddRange(tabs As UltraTab())
            For Each t As UltraTab In tabs
                t.Owner = mOwner
                mList.Add(t)
            Next
            mOwner.RebuildPages()
        End Sub

        Public Function IndexOf(tab As UltraTab) As Integer
            Return mList.IndexOf(tab)
        End Function

        Protected Overrides Function KeyOf(tab As UltraTab) As String
            Return tab.Key
        End Function
    End Class

    ''' <summary>
    ''' A TabControl whose pages are those of its visible UltraTabs, in the order of Tabs.
    ''' SelectedTabChanged is raised when the user or the code selects another tab, and at the end
    ''' of the initialization for the tab then selected, not while the control is being initialized.
    ''' </summary>
    Public MustInherit Class UltraTabControlBase
        Inherits System.Windows.Forms.TabControl
        Implements ISupportInitialize

        Private ReadOnly mTabs As UltraTabsCollection
        Private mShared As UltraTabSharedControlsPage
        Private mInitializing As Boolean
        Private mRebuilding As Boolean
        Private mLastSelected As UltraTab
        Private mPagesCreated As Boolean

        Public Event SelectedTabChanged As SelectedTabChangedEventHandler

        Protected Sub New()
            mTabs = New UltraTabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs As UltraTabsCollection
            Get
                Return mTabs
            End Get
        End Property

        Public Property SharedControlsPage As UltraTabSharedControlsPage
            Get
                Return mShared
            End Get
            Set(value As UltraTabSharedControlsPage)
                mShared = value
                RebuildPages()
            End Set
        End Property

        Public Property TabLayoutStyle As TabLayoutStyle
        Public Property ViewStyle As ViewStyle

        Public Shadows Property SelectedTab As UltraTab
            Get
                Dim page As TabPage = MyBase.SelectedTab
                If page Is Nothing Then Return Nothing
                For Each t As UltraTab In mTabs
                    If t.Page Is page Then Return t
                Next
                Return Nothing
            End Get
            Set(value As UltraTab)
                If value Is Nothing OrElse Not value.Visible OrElse Not TabPages.Contains(value.Page) Then Return
                MyBase.SelectedTab = value.Page
                CheckSelection()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            RebuildPages()
            CheckSelection()
        End Sub

        ''' <summary>Puts on the tab row the pages of the visible tabs, keeping the selection.</summary>
        Friend Sub RebuildPages()
            Dim wanted As New List(Of TabPage)
            For Each t As UltraTab In mTabs
                If t.Visible Then wanted.Add(t.Page)
            Next
            Dim same As Boolean = wanted.Count = TabPages.Count
            For i As Integer = 0 To wanted.Count - 1
                If Not same Then Exit For
                same = TabPages(i) Is wanted(i)
            Next
            If same Then Return
            Dim selected As TabPage = MyBase.SelectedTab
            mRebuilding = True
            Try
                SuspendLayout()
                TabPages.Clear()
                TabPages.AddRange(wanted.ToArray())
                If selected IsNot Nothing AndAlso wanted.Contains(selected) Then MyBase.SelectedTab = selected
                ResumeLayout()
            Finally
                mRebuilding = False
            End Try
            CheckSelection()
        End Sub

        ''' <summary>
        ''' The controls of every page are made when the tab control first shows, not when their page is
        ''' first chosen: a user control on a later page runs its Load with the form, as the forms expect.
        ''' </summary>
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If mPagesCreated OrElse Not Visible OrElse Not Created Then Return
            mPagesCreated = True
            For Each page As Control In TabPages
                If page Is MyBase.SelectedTab OrElse page.Created Then Continue For
                page.Visible = True
                page.CreateControl()
                page.Visible = False
            Next
        End Sub

        ''' <summary>
        ''' A scaled tab control resizes its pages before they scale their controls: their layout waits
        ''' till then, so that the controls keep the place the designer gave them, scaled.
        ''' </summary>
        Protected Overrides Sub ScaleCore(dx As Single, dy As Single)
            For Each page As Control In TabPages
                page.SuspendLayout()
            Next
            MyBase.ScaleCore(dx, dy)
            For Each page As Control In TabPages
                page.ResumeLayout()
            Next
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If mRebuilding OrElse e.TabPage Is Nothing Then Return
            For Each t As UltraTab In mTabs
                If t.Page Is e.TabPage AndAlso Not t.Enabled Then e.Cancel = True
            Next
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            CheckSelection()
        End Sub

        Private Sub CheckSelection()
            If mRebuilding OrElse mInitializing Then Return
            Dim current As UltraTab = SelectedTab
            If current Is mLastSelected Then Return
            Dim previous As UltraTab = mLastSelected
            mLastSelected = current
            OnSelectedTabChanged(New SelectedTabChangedEventArgs(current, previous))
        End Sub

        Protected Overridable Sub OnSelectedTabChanged(e As SelectedTabChangedEventArgs)
            RaiseEvent SelectedTabChanged(Me, e)
        End Sub
    End Class

    Public Class UltraTabControl
        Inherits UltraTabControlBase
    End Class

    ''' <summary>A row of tabs with no page area of its own.</summary>
    Public Class UltraTabStripControl
        Inherits UltraTabControlBase
    End Class

End Namespace
