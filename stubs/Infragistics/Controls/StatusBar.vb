' Stands in for Infragistics.Win.UltraWinStatusBar (assembly Infragistics.Win.UltraWinStatusBar):
' a StatusStrip whose panels are keyed labels; Date and Time panels show the current date
' and time.

Namespace Infragistics.Win.UltraWinStatusBar

    ''' <summary>
    ''' Only three panel styles exist in this stub, while the Infragistics enumeration has more,
    ''' such as a progress style.
    ''' </summary>
    Public Enum PanelStyle
        Text = 0
        [Date] = 1
        Time = 2
    End Enum

    Public Enum PanelSizingMode
        [Default] = 0
        Fixed = 1
        Spring = 2
    End Enum

    Public Class UltraStatusPanel
        Inherits ToolStripStatusLabel

        Private mStyle As PanelStyle
        Private mSizingMode As PanelSizingMode
        Private WithEvents mAppearance As New Appearance

        Public Sub New()
            BorderSides = ToolStripStatusLabelBorderSides.All
            BorderStyle = Border3DStyle.SunkenOuter
            TextAlign = ContentAlignment.MiddleLeft
            ImageAlign = ContentAlignment.MiddleLeft
        End Sub

        Public Property Key As String = ""

        Public Property Style As PanelStyle
            Get
                Return mStyle
            End Get
            Set(value As PanelStyle)
                mStyle = value
                ShowClock()
            End Set
        End Property

        Public Property SizingMode As PanelSizingMode
            Get
                Return mSizingMode
            End Get
            Set(value As PanelSizingMode)
                mSizingMode = value
                Spring = value = PanelSizingMode.Spring
            End Set
        End Property

        ''' <summary>A panel given a width keeps it.</summary>
        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width
            End Get
            Set(value As Integer)
                AutoSize = False
                MyBase.Width = value
            End Set
        End Property

        Public Property Appearance As Appearance
            Get
                Return mAppearance
            End Get
            Set(value As Appearance)
                mAppearance = If(value, New Appearance)
                ApplyAppearance()
            End Set
        End Property

        Private Sub mAppearance_Changed(sender As Object, e As EventArgs) Handles mAppearance.Changed
            ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            Image = mAppearance.GetImage(Nothing)
            If Not mAppearance.ForeColor.IsEmpty Then ForeColor = mAppearance.ForeColor
            If Not mAppearance.BackColor.IsEmpty Then BackColor = mAppearance.BackColor
        End Sub

        ''' <summary>A Date or Time panel shows the current date or time.</summary>
        Friend Sub ShowClock()
            Select Case mStyle
                Case PanelStyle.Date : Text = DateTime.Now.ToShortDateString()
                Case PanelStyle.Time : Text = DateTime.Now.ToShortTimeString()
                Case Else : Return
            End Select
            ' A fixed width never cuts the date or time short.
            If Not AutoSize Then MyBase.Width = Math.Max(MyBase.Width, GetPreferredSize(Size.Empty).Width)
        End Sub
    End Class

    Public Class UltraStatusPanelsCollection
        Inherits Infragistics.Shared.KeyedItems(Of UltraStatusPanel)

        Private ReadOnly mOwner As UltraStatusBar

        Friend Sub New(owner As UltraStatusBar)
            MyBase.New("Panel")
            mOwner = owner
        End Sub

        Public Sub AddRange(panels As UltraStatusPanel())
            mList.AddRange(panels)
            mOwner.Items.AddRange(panels)
        End Sub

        Protected Overrides Function KeyOf(panel As UltraStatusPanel) As String
            Return panel.Key
        End Function
    End Class

    ''' <summary>A StatusStrip of keyed panels that show their tool tips; a clock keeps the Date and Time panels current.</summary>
    Public Class UltraStatusBar
        Inherits StatusStrip

        Private ReadOnly mPanels As UltraStatusPanelsCollection
        Private WithEvents mClock As New Timer With {.Interval = 1000}

        Public Sub New()
            mPanels = New UltraStatusPanelsCollection(Me)
            SizingGrip = False
            ShowItemToolTips = True
        End Sub

        Public ReadOnly Property Panels As UltraStatusPanelsCollection
            Get
                Return mPanels
            End Get
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            mClock.Start()
        End Sub

        Private Sub mClock_Tick(sender As Object, e As EventArgs) Handles mClock.Tick
            For Each p As UltraStatusPanel In mPanels
                p.ShowClock()
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mClock.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
