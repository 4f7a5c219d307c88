' Stands in for Infragistics.Win.UltraWinToolbars (assembly Infragistics.Win.UltraWinToolbars):
' a toolbars manager whose tools are shown on the form as a real MenuStrip and ToolStrips,
' and whose buttons raise ToolClick.

Imports Infragistics.Shared

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>
    ''' Only Default and Office2003 exist in this stub, while Infragistics defines more toolbar
    ''' styles, such as Office2007.
    ''' </summary>
    Public Enum ToolbarStyle
        [Default] = 0
        Office2003 = 4
    End Enum

    Public Enum DockedPosition
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
    End Enum

    Public NotInheritable Class Resources
        Private Shared ReadOnly mCustomizer As New ResourceCustomizer

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Customizer As ResourceCustomizer
            Get
                Return mCustomizer
            End Get
        End Property
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs

        Private ReadOnly mTool As ToolBase

        Public Sub New(tool As ToolBase)
            mTool = tool
        End Sub

        Public ReadOnly Property Tool As ToolBase
            Get
                Return mTool
            End Get
        End Property
    End Class

    Public Delegate Sub ToolClickEventHandler(sender As Object, e As ToolClickEventArgs)

    ''' <summary>An appearance slot of a tool (small or large image set).</summary>
    Public Class ToolAppearances
        Friend Event Changed As EventHandler
        Private WithEvents mAppearance As Appearance

        Public Property Appearance As Appearance
            Get
                If mAppearance Is Nothing Then mAppearance = New Appearance
                Return mAppearance
            End Get
            Set(value As Appearance)
                mAppearance = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub mAppearance_Changed(sender As Object, e As EventArgs) Handles mAppearance.Changed
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Function GetImage() As Image
            If mAppearance Is Nothing Then Return Nothing
            Return mAppearance.GetImage(Nothing)
        End Function
    End Class

    ''' <summary>
    ''' The settings every instance of a tool shares (all tools of one key). Each menu or
    ''' toolbar item made for the tool is kept here and follows the settings when they change.
    ''' </summary>
    Public Class SharedProps
        Private mCaption As String = ""
        Private mToolTipText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private WithEvents mSmall As New ToolAppearances
        Private WithEvents mLarge As New ToolAppearances
        Private ReadOnly mItems As New List(Of ToolStripItem)

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = If(value, "") : Refresh()
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return mToolTipText
            End Get
            Set(value As String)
                mToolTipText = If(value, "") : Refresh()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value : Refresh()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value : Refresh()
            End Set
        End Property

        Public ReadOnly Property AppearancesSmall As ToolAppearances
            Get
                Return mSmall
            End Get
        End Property

        Public ReadOnly Property AppearancesLarge As ToolAppearances
            Get
                Return mLarge
            End Get
        End Property

        Private Sub Appearances_Changed(sender As Object, e As EventArgs) Handles mSmall.Changed, mLarge.Changed
            Refresh()
        End Sub

        Friend Sub Attach(item As ToolStripItem)
            mItems.Add(item)
            ApplyTo(item)
        End Sub

        Friend Sub DetachAll()
            mItems.Clear()
        End Sub

        Private Sub Refresh()
            For Each item As ToolStripItem In mItems
                ApplyTo(item)
            Next
        End Sub

        Private Sub ApplyTo(item As ToolStripItem)
            item.Text = mCaption
            item.Visible = mVisible
            item.Enabled = mEnabled
            Dim tip As String = If(mToolTipText <> "", mToolTipText, mCaption.Replace("&", ""))
            item.ToolTipText = tip
            Dim img As Image = mSmall.GetImage()
            If img Is Nothing Then img = mLarge.GetImage()
            item.Image = img
            ' On a toolbar a button with an image shows the image alone; the caption is its tip.
            If TypeOf item.Owner Is MenuStrip OrElse TypeOf item Is ToolStripMenuItem Then
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            ElseIf img IsNot Nothing Then
                item.DisplayStyle = ToolStripItemDisplayStyle.Image
            Else
                item.DisplayStyle = ToolStripItemDisplayStyle.Text
            End If
        End Sub
    End Class

    ''' <summary>The settings of one placement of a tool on a toolbar or menu.</summary>
    Public Class InstanceProps
        Public Property IsFirstInGroup As Boolean
    End Class

    Public MustInherit Class ToolBase
        Private ReadOnly mKey As String
        Private ReadOnly mSharedProps As New SharedProps
        Private ReadOnly mInstanceProps As New InstanceProps
        Friend Manager As UltraToolbarsManager

        Protected Sub New(key As String)
            mKey = If(key, "")
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        ''' <summary>The shared settings: those of the manager's tool of the same key.</summary>
        Public ReadOnly Property SharedProps As SharedProps
            Get
                Dim root As ToolBase = If(Manager Is Nothing, Nothing, Manager.Tools.Find(mKey))
                If root IsNot Nothing AndAlso root IsNot Me Then Return root.SharedProps
                Return mSharedProps
            End Get
        End Property

        Public ReadOnly Property InstanceProps As InstanceProps
            Get
                Return mInstanceProps
            End Get
        End Property
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class PopupMenuTool
        Inherits ToolBase

        Private ReadOnly mTools As New ToolsCollection

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub

        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return mTools
            End Get
        End Property
    End Class

    ''' <summary>The list of the MDI child windows, shown in the menu that holds it.</summary>
    Public Class MdiWindowListTool
        Inherits ToolBase

        Public Sub New(key As String)
            MyBase.New(key)
        End Sub
    End Class

    Public Class ToolsCollection
        Inherits Infragistics.Shared.KeyedItems(Of ToolBase)

        Public Sub New()
            MyBase.New("Tool")
        End Sub

        Friend Event Changed As EventHandler

        Public Sub Add(tool As ToolBase)
            mList.Add(tool)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub AddRange(tools As ToolBase())
            mList.AddRange(tools)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function KeyOf(tool As ToolBase) As String
            Return tool.Key
        End Function
    End Class

    Public Class UltraToolbar
        Private ReadOnly mKey As String
        Private ReadOnly mTools As New ToolsCollection

        Public Sub New(key As String)
            mKey = If(key, "")
            Text = mKey
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        Public Property Text As String
        Public Property DockedColumn As Integer
        Public Property DockedRow As Integer
        Public Property IsMainMenuBar As Boolean

        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return mTools
            End Get
        End Property
    End Class

    Public Class UltraToolbarsCollection
        Inherits Infragistics.Shared.KeyedItems(Of UltraToolbar)

        Public Sub New()
            MyBase.New("Toolbar")
        End Sub

        Friend Event Changed As EventHandler

        Public Sub AddRange(toolbars As UltraToolbar())
            mList.AddRange(toolbars)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function KeyOf(toolbar As UltraToolbar) As String
            Return toolbar.Key
        End Function
    End Class

    ''' <summary>
    ''' Holds the tools and toolbars of a form. Once initialized and bound to its container
    ''' (DockWithinContainer), it builds a MenuStrip for the main menu bar and a ToolStrip for
    ''' each other toolbar, in the top dock area of the container (or on the container itself).
    ''' </summary>
    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Private WithEvents mTools As New ToolsCollection
        Private WithEvents mToolbars As New UltraToolbarsCollection
        Private mContainer As Control
        Private mInitializing As Boolean
        Private ReadOnly mStrips As New List(Of ToolStrip)
        Private mHost As Control

        Public Event ToolClick As ToolClickEventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return mTools
            End Get
        End Property

        Public ReadOnly Property Toolbars As UltraToolbarsCollection
            Get
                Return mToolbars
            End Get
        End Property

        Public Property DockWithinContainer As Control
            Get
                Return mContainer
            End Get
            Set(value As Control)
                mContainer = value
                BuildStrips()
            End Set
        End Property

        ''' <summary>
        ''' This stub only stores these settings and nothing in it reads them, whereas Infragistics
        ''' draws its toolbars in the look that Style names.
        ''' </summary>
        Public Property DesignerFlags As Integer
        Public Property ShowFullMenusDelay As Integer
        Public Property Style As ToolbarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            BuildStrips()
        End Sub

        Protected Overridable Sub OnToolClick(e As ToolClickEventArgs)
            RaiseEvent ToolClick(Me, e)
        End Sub

        Private Sub Collections_Changed(sender As Object, e As EventArgs) Handles mTools.Changed, mToolbars.Changed
            BuildStrips()
        End Sub

        Friend Sub AttachDockArea(area As UltraToolbarsDockArea)
            If area.DockedPosition = DockedPosition.Top Then BuildStrips()
        End Sub

        ''' <summary>The manager's own tool of the instance's key (it holds the settings and sub-tools).</summary>
        Private Function Resolve(instance As ToolBase) As ToolBase
            Return If(mTools.Find(instance.Key), instance)
        End Function

        Private Sub BuildStrips()
            If mInitializing OrElse mContainer Is Nothing Then Return
            For Each t As ToolBase In mTools
                t.Manager = Me
                t.SharedProps.DetachAll()
            Next
            For Each s As ToolStrip In mStrips
                If s.Parent IsNot Nothing Then s.Parent.Controls.Remove(s)
                s.Dispose()
            Next
            mStrips.Clear()

            mHost = mContainer
            For Each c As Control In mContainer.Controls
                Dim area As UltraToolbarsDockArea = TryCast(c, UltraToolbarsDockArea)
                If area IsNot Nothing AndAlso area.ToolbarsManager Is Me AndAlso area.DockedPosition = DockedPosition.Top Then mHost = area
            Next

            Dim ordered As New List(Of UltraToolbar)(mToolbars)
            ordered.Sort(Function(a, b) If(a.DockedRow <> b.DockedRow, a.DockedRow.CompareTo(b.DockedRow), a.DockedColumn.CompareTo(b.DockedColumn)))
            Dim form As Form = TryCast(mContainer, Form)
            ' In this stub every toolbar goes into the top area, ordered by DockedRow and then
            ' DockedColumn, whereas Infragistics can dock a toolbar on any side of the container
            ' or let it float.
            For Each tb As UltraToolbar In ordered
                Dim strip As ToolStrip
                If tb.IsMainMenuBar Then
                    strip = New MenuStrip
                    If form IsNot Nothing Then form.MainMenuStrip = DirectCast(strip, MenuStrip)
                Else
                    strip = New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
                End If
                strip.Text = tb.Text
                strip.Dock = DockStyle.Top
                AddItems(strip.Items, Nothing, tb.Tools, tb.IsMainMenuBar)
                mStrips.Add(strip)
                AddHandler strip.SizeChanged, AddressOf Strip_SizeChanged
            Next
            ' Docked controls are laid out from the last one added, so the first toolbar goes in last.
            For i As Integer = mStrips.Count - 1 To 0 Step -1
                mHost.Controls.Add(mStrips(i))
            Next
            FitHost()
        End Sub

        Private Sub AddItems(items As ToolStripItemCollection, owner As ToolStripDropDownItem, tools As ToolsCollection, onMenu As Boolean)
            For Each instance As ToolBase In tools
                instance.Manager = Me
                Dim root As ToolBase = Resolve(instance)
                If instance.InstanceProps.IsFirstInGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
                Dim item As ToolStripItem
                If TypeOf root Is PopupMenuTool Then
                    Dim popup As ToolStripDropDownItem
                    If onMenu Then popup = New ToolStripMenuItem Else popup = New ToolStripDropDownButton
                    AddItems(popup.DropDownItems, popup, DirectCast(root, PopupMenuTool).Tools, True)
                    item = popup
                ElseIf TypeOf root Is MdiWindowListTool Then
                    If owner IsNot Nothing Then
                        Dim marker As New ToolStripSeparator With {.Tag = root, .Visible = False}
                        items.Add(marker)
                        AddHandler owner.DropDownOpening, AddressOf WindowList_DropDownOpening
                    End If
                    Continue For
                Else
                    If onMenu Then item = New ToolStripMenuItem Else item = New ToolStripButton
                    item.Tag = instance
                    AddHandler item.Click, AddressOf Item_Click
                End If
                items.Add(item)
                root.SharedProps.Attach(item)
            Next
        End Sub

        Private Sub Item_Click(sender As Object, e As EventArgs)
            Dim tool As ToolBase = TryCast(DirectCast(sender, ToolStripItem).Tag, ToolBase)
            If tool IsNot Nothing Then OnToolClick(New ToolClickEventArgs(tool))
        End Sub

        ''' <summary>Lists the open MDI children after the window-list marker, the active one checked.</summary>
        Private Sub WindowList_DropDownOpening(sender As Object, e As EventArgs)
            Dim owner As ToolStripDropDownItem = DirectCast(sender, ToolStripDropDownItem)
            Dim items As ToolStripItemCollection = owner.DropDownItems
            For i As Integer = items.Count - 1 To 0 Step -1
                If TypeOf items(i).Tag Is Form Then items.RemoveAt(i)
            Next
            Dim form As Form = If(mContainer Is Nothing, Nothing, mContainer.FindForm())
            If form Is Nothing Then Return
            Dim children As Form() = form.MdiChildren
            For i As Integer = 0 To items.Count - 1
                If TypeOf items(i).Tag Is MdiWindowListTool Then
                    items(i).Visible = i > 0 AndAlso children.Length > 0
                    Dim pos As Integer = i + 1
                    For n As Integer = 0 To children.Length - 1
                        Dim child As Form = children(n)
                        Dim w As New ToolStripMenuItem(String.Format("&{0} {1}", n + 1, child.Text)) With {.Tag = child, .Checked = child Is form.ActiveMdiChild}
                        AddHandler w.Click, Sub() child.Activate()
                        items.Insert(pos, w)
                        pos += 1
                    Next
                    Exit For
                End If
            Next
        End Sub

        Private Sub Strip_SizeChanged(sender As Object, e As EventArgs)
            FitHost()
        End Sub

        ''' <summary>The top dock area takes the height of the strips it holds.</summary>
        Private Sub FitHost()
            If Not TypeOf mHost Is UltraToolbarsDockArea Then Return
            Dim h As Integer = 0
            For Each s As ToolStrip In mStrips
                h += s.Height
            Next
            mHost.Height = h
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                For Each s As ToolStrip In mStrips
                    s.Dispose()
                Next
                mStrips.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A plain panel docked on one side of the form, where the manager puts its toolbars.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel

        Private mPosition As DockedPosition
        Private mManager As UltraToolbarsManager

        Public Sub New()
            Dock = DockStyle.Top
        End Sub

        Public Property DockedPosition As DockedPosition
            Get
                Return mPosition
            End Get
            Set(value As DockedPosition)
                mPosition = value
                Select Case value
                    Case DockedPosition.Top : Dock = DockStyle.Top
                    Case DockedPosition.Bottom : Dock = DockStyle.Bottom
                    Case DockedPosition.Left : Dock = DockStyle.Left
                    Case DockedPosition.Right : Dock = DockStyle.Right
                End Select
            End Set
        End Property

        Public Property ToolbarsManager As UltraToolbarsManager
            Get
                Return mManager
            End Get
            Set(value As UltraToolbarsManager)
                mManager = value
                If value IsNot Nothing Then value.AttachDockArea(Me)
            End Set
        End Property

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If mManager IsNot Nothing Then mManager.AttachDockArea(Me)
        End Sub
    End Class

End Namespace
