' Stands in for Infragistics.Win.Misc (the Infragistics Win.Misc assembly): label, button,
' group boxes and the grid-bag layout manager, as the matching Windows Forms controls.

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxViewStyle
        [Default] = 0
        Standard = 1
        XP = 2
        Office2003 = 3
        Office2007 = 4
        VisualStudio2005 = 5
    End Enum

    Public Enum GroupBoxBorderStyle
        [Default] = 0
        None = 1
        Rectangular3D = 2
        RectangularSolid = 3
        RectangularInset = 4
        HeaderSolid = 5
        Rounded = 6
        RoundedSoftFlat = 7
    End Enum

    ''' <summary>A label whose look comes from an Appearance.</summary>
    Public Class UltraLabel
        Inherits Label

        Private ReadOnly mLook As AppearanceHolder
        Private mBorderOuter, mBorderInner As UIElementBorderStyle

        Public Sub New()
            mLook = New AppearanceHolder(Me)
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        Public Property BorderStyleOuter As UIElementBorderStyle
            Get
                Return mBorderOuter
            End Get
            Set(value As UIElementBorderStyle)
                mBorderOuter = value
                BorderStyle = AppearanceHolder.ToBorderStyle(value, AppearanceHolder.ToBorderStyle(mBorderInner, BorderStyle.None))
            End Set
        End Property

        Public Property BorderStyleInner As UIElementBorderStyle
            Get
                Return mBorderInner
            End Get
            Set(value As UIElementBorderStyle)
                mBorderInner = value
                If mBorderOuter = UIElementBorderStyle.Default Then BorderStyle = AppearanceHolder.ToBorderStyle(value, BorderStyle.None)
            End Set
        End Property

        Public Property SupportThemes As Boolean = True
        Public Property AlphaBlendMode As AlphaBlendMode
    End Class

    ''' <summary>A push button whose look comes from an Appearance and a button style.</summary>
    Public Class UltraButton
        Inherits Button

        Private ReadOnly mLook As AppearanceHolder
        Private mButtonStyle As UIElementButtonStyle

        Public Sub New()
            mLook = New AppearanceHolder(Me)
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        ''' <summary>Flat and borderless styles draw the button flat, popup styles as popup; the others standard.</summary>
        Public Property ButtonStyle As UIElementButtonStyle
            Get
                Return mButtonStyle
            End Get
            Set(value As UIElementButtonStyle)
                mButtonStyle = value
                Select Case value
                    Case UIElementButtonStyle.Flat, UIElementButtonStyle.Borderless
                        FlatStyle = FlatStyle.Flat
                        FlatAppearance.BorderSize = If(value = UIElementButtonStyle.Borderless, 0, 1)
                    Case UIElementButtonStyle.Popup, UIElementButtonStyle.PopupBorderless
                        FlatStyle = FlatStyle.Popup
                    Case Else
                        FlatStyle = FlatStyle.Standard
                End Select
            End Set
        End Property

        Public Property SupportThemes As Boolean = True
    End Class

    ''' <summary>A group box with a header look, a view style and a border style kept as set.</summary>
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly mLook As AppearanceHolder

        Public Sub New()
            mLook = New AppearanceHolder(Me)
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        Public Property HeaderAppearance As Appearance = New Appearance
        Public Property ViewStyle As GroupBoxViewStyle
        Public Shadows Property BorderStyle As GroupBoxBorderStyle
        Public Property TextRenderingMode As TextRenderingMode
        Public Property SupportThemes As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLook.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLook.EndInit()
        End Sub
    End Class

    ''' <summary>
    ''' A group box that folds up to its header and opens again to ExpandedSize when its
    ''' header is clicked or Expanded is set.
    ''' </summary>
    Public Class UltraExpandableGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Private ReadOnly mLook As AppearanceHolder
        Private mExpanded As Boolean = True
        Private mExpandedSize As Size
        Private mInitializing As Boolean

        Public Event ExpandedStateChanged As EventHandler

        Public Sub New()
            mLook = New AppearanceHolder(Me)
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        Public Property HeaderAppearance As Appearance = New Appearance
        Public Property ViewStyle As GroupBoxViewStyle
        Public Property SupportThemes As Boolean = True

        ''' <summary>The size the box takes when expanded.</summary>
        Public Property ExpandedSize As Size
            Get
                If mExpandedSize.IsEmpty Then Return Size
                Return mExpandedSize
            End Get
            Set(value As Size)
                mExpandedSize = value
                If mExpanded AndAlso Not mInitializing Then Size = SizeFor(True)
            End Set
        End Property

        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(value As Boolean)
                If value = mExpanded Then Return
                If value = False Then mExpandedSize = Size
                mExpanded = value
                If Not mInitializing Then ApplyExpanded()
                RaiseEvent ExpandedStateChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return Font.Height + 6
            End Get
        End Property

        ''' <summary>The size for a state; a docked box keeps the width (or height) its dock gives it.</summary>
        Private Function SizeFor(expanded As Boolean) As Size
            Dim full As Size = If(mExpandedSize.IsEmpty, Size, mExpandedSize)
            Dim w As Integer = If(Dock = DockStyle.Top OrElse Dock = DockStyle.Bottom OrElse Dock = DockStyle.Fill, Width, full.Width)
            Return New Size(w, If(expanded, full.Height, HeaderHeight))
        End Function

        Private Sub ApplyExpanded()
            Size = SizeFor(mExpanded)
            For Each child As Control In Controls
                child.Visible = mExpanded
            Next
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
            mLook.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            mLook.EndInit()
            ApplyExpanded()
        End Sub

        ''' <summary>A click on the header line opens or folds the box.</summary>
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left AndAlso e.Y <= HeaderHeight Then Expanded = Not mExpanded
        End Sub

        ''' <summary>Draws the header as a band with an open/closed sign before the text.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim header As New Rectangle(0, 0, Width - 1, HeaderHeight - 1)
            Dim back As Color = If(HeaderAppearance.BackColor.IsEmpty, SystemColors.ControlLight, HeaderAppearance.BackColor)
            Dim fore As Color = If(HeaderAppearance.ForeColor.IsEmpty, ForeColor, HeaderAppearance.ForeColor)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, header)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, header)
            If mExpanded Then e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
            Dim sign As New Rectangle(4, (HeaderHeight - 9) \ 2, 8, 8)
            e.Graphics.DrawRectangle(SystemPens.ControlText, sign)
            e.Graphics.DrawLine(SystemPens.ControlText, sign.Left + 2, sign.Top + 4, sign.Right - 2, sign.Top + 4)
            If Not mExpanded Then e.Graphics.DrawLine(SystemPens.ControlText, sign.Left + 4, sign.Top + 2, sign.Left + 4, sign.Bottom - 2)
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(16, 0, Width - 18, HeaderHeight), fore,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        ''' <summary>The client area starts under the header.</summary>
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Return New Rectangle(1, HeaderHeight, Math.Max(0, Width - 2), Math.Max(0, Height - HeaderHeight - 1))
            End Get
        End Property
    End Class

    ''' <summary>The panel that holds the controls of an UltraExpandableGroupBox.</summary>
    Public Class UltraExpandableGroupBoxPanel
        Inherits Panel
    End Class

    ''' <summary>
    ''' The grid-bag layout manager. Antiriciclaggio's forms place it without giving it a container or
    ''' any constraints, so it has no controls to arrange: it is a component of the form
    ''' that takes part in the designer's initialisation.
    ''' </summary>
    Public Class UltraGridBagLayoutManager
        Inherits Component
        Implements ISupportInitialize

        Private mInitializing As Boolean

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property IsInitializing As Boolean
            Get
                Return mInitializing
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
        End Sub
    End Class

End Namespace
