' Stands in for Infragistics.Win (the core namespace of the Infragistics Windows Forms
' library): Appearance, the enumerations the designers set, ValueList and ValueListItem.

Namespace Infragistics.Win

    ''' <summary>
    ''' Imitates the core Infragistics Windows Forms types: the option enumerations, FontData and
    ''' Appearance as plain holders of settings that raise Changed on every set, the value-list
    ''' classes, and AppearanceHolder. A FontData change reaches the owning Appearance through its
    ''' WithEvents handler and comes out as the Appearance's own Changed event. AppearanceHolder
    ''' catches that event and calls Apply, so setting any value updates the owner control at once,
    ''' unless BeginInit has been called without a matching EndInit. Nothing is drawn here.
    ''' Appearance.ApplyTo copies the back and fore colours and a font built by FontData.Apply onto
    ''' the standard control's own properties. For Label, ButtonBase and TextBox it also copies
    ''' alignment, ellipsis and image. Value lists keep their items in a collection that reports
    ''' each insert, replace, remove and clear through Changed, and ValueListsCollection finds lists
    ''' by key with case ignored.
    ''' </summary>
    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum HAlign
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum VAlign
        [Default] = 0
        Top = 1
        Middle = 2
        Bottom = 3
    End Enum

    Public Enum Alpha
        [Default] = 0
        Opaque = 1
        Transparent = 2
        UseAlphaLevel = 3
    End Enum

    Public Enum AlphaBlendMode
        [Default] = 0
        Optimized = 1
        Standard = 2
        Disabled = 3
    End Enum

    Public Enum GradientStyle
        [Default] = 0
        None = 1
        Vertical = 2
        Horizontal = 3
        ForwardDiagonal = 4
        BackwardDiagonal = 5
        GlassTop = 6
        GlassTop50 = 7
    End Enum

    Public Enum GradientAlignment
        [Default] = 0
        Element = 1
        Client = 2
        Container = 3
        Form = 4
    End Enum

    Public Enum BackHatchStyle
        [Default] = 0
        None = 1
        DarkUpwardDiagonal = 2
    End Enum

    Public Enum UIElementBorderStyle
        [Default] = 0
        None = 1
        Solid = 2
        Dotted = 3
        Dashed = 4
        Inset = 5
        Raised = 6
        InsetSoft = 7
        RaisedSoft = 8
        Rounded1 = 9
    End Enum

    Public Enum UIElementButtonStyle
        [Default] = 0
        Flat = 1
        Button = 2
        Button3D = 3
        Office = 4
        WindowsXPButton = 5
        WindowsVistaButton = 6
        Borderless = 7
        PopupBorderless = 8
        Popup = 9
        Office2007RibbonButton = 10
        Office2003Button = 11
    End Enum

    Public Enum HeaderStyle
        [Default] = 0
        Standard = 1
        XPThemed = 2
        WindowsXPCommand = 3
    End Enum

    Public Enum ButtonDisplayStyle
        Always = 0
        OnMouseEnter = 1
        OnMouseHover = 2
        Never = 3
    End Enum

    Public Enum DropDownStyle
        [Default] = 0
        DropDown = 1
        DropDownList = 2
    End Enum

    Public Enum TextTrimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum

    Public Enum TextRenderingMode
        [Default] = 0
        GDI = 1
        GDIPlus = 2
    End Enum

    ''' <summary>The font settings of an Appearance; unset values leave the control's font alone.</summary>
    Public Class FontData
        Public Event Changed As EventHandler

        Private mBold, mItalic As DefaultableBoolean
        Private mName As String
        Private mSize As Single

        Public Property Bold As DefaultableBoolean
            Get
                Return mBold
            End Get
            Set(value As DefaultableBoolean)
                mBold = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Italic As DefaultableBoolean
            Get
                Return mItalic
            End Get
            Set(value As DefaultableBoolean)
                mItalic = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Name As String
            Get
                Return mName
            End Get
            Set(value As String)
                mName = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SizeInPoints As Single
            Get
                Return mSize
            End Get
            Set(value As Single)
                mSize = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>Bold as the designer writes it: "True", "False" or "Default".</summary>
        Public Property BoldAsString As String
            Get
                Return mBold.ToString()
            End Get
            Set(value As String)
                Bold = ParseDefaultable(value)
            End Set
        End Property

        Public Property ItalicAsString As String
            Get
                Return mItalic.ToString()
            End Get
            Set(value As String)
                Italic = ParseDefaultable(value)
            End Set
        End Property

        Private Shared Function ParseDefaultable(value As String) As DefaultableBoolean
            If String.IsNullOrEmpty(value) Then Return DefaultableBoolean.Default
            Return CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
        End Function

        ''' <summary>The font these settings make out of the given one.</summary>
        Public Function Apply(baseFont As Font) As Font
            If baseFont Is Nothing Then baseFont = Control.DefaultFont
            Dim style As FontStyle = baseFont.Style
            style = SetStyle(style, FontStyle.Bold, mBold)
            style = SetStyle(style, FontStyle.Italic, mItalic)
            Dim family As String = If(String.IsNullOrEmpty(mName), baseFont.FontFamily.Name, mName)
            Dim size As Single = If(mSize > 0, mSize, baseFont.SizeInPoints)
            If family = baseFont.FontFamily.Name AndAlso size = baseFont.SizeInPoints AndAlso style = baseFont.Style Then Return baseFont
            Return New Font(family, size, style, GraphicsUnit.Point)
        End Function

        Private Shared Function SetStyle(style As FontStyle, flag As FontStyle, value As DefaultableBoolean) As FontStyle
            If value = DefaultableBoolean.True Then Return style Or flag
            If value = DefaultableBoolean.False Then Return style And Not flag
            Return style
        End Function
    End Class

    ''' <summary>
    ''' A set of look settings (colours, alignment, image, font) that a control or a part of
    ''' a control takes. The settings are kept as plain values; ApplyTo carries the ones a
    ''' Windows Forms control can show onto it.
    ''' </summary>
    Public Class Appearance
        Public Event Changed As EventHandler

        Private mBackColor, mBackColor2, mForeColor, mBorderColor As Color
        Private mBackGradientStyle As GradientStyle
        Private mBackGradientAlignment As GradientAlignment
        Private mBackHatchStyle As BackHatchStyle
        Private mImage As Object
        Private mTextHAlign, mImageHAlign As HAlign
        Private mTextVAlign, mImageVAlign As VAlign
        Private mTextTrimming As TextTrimming
        Private mBackColorAlpha, mImageAlpha, mBorderAlpha, mThemedElementAlpha As Alpha
        Private mAlphaLevel As Short
        Private WithEvents mFontData As New FontData

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(value As Color)
                mBackColor = value : OnChanged()
            End Set
        End Property

        Public Property BackColor2 As Color
            Get
                Return mBackColor2
            End Get
            Set(value As Color)
                mBackColor2 = value : OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(value As Color)
                mForeColor = value : OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorderColor
            End Get
            Set(value As Color)
                mBorderColor = value : OnChanged()
            End Set
        End Property

        Public Property BackGradientStyle As GradientStyle
            Get
                Return mBackGradientStyle
            End Get
            Set(value As GradientStyle)
                mBackGradientStyle = value : OnChanged()
            End Set
        End Property

        Public Property BackGradientAlignment As GradientAlignment
            Get
                Return mBackGradientAlignment
            End Get
            Set(value As GradientAlignment)
                mBackGradientAlignment = value : OnChanged()
            End Set
        End Property

        Public Property BackHatchStyle As BackHatchStyle
            Get
                Return mBackHatchStyle
            End Get
            Set(value As BackHatchStyle)
                mBackHatchStyle = value : OnChanged()
            End Set
        End Property

        ''' <summary>An Image, or the index of an image in the owner's image list.</summary>
        Public Property Image As Object
            Get
                Return mImage
            End Get
            Set(value As Object)
                mImage = value : OnChanged()
            End Set
        End Property

        Public Property TextHAlign As HAlign
            Get
                Return mTextHAlign
            End Get
            Set(value As HAlign)
                mTextHAlign = value : OnChanged()
            End Set
        End Property

        Public Property TextVAlign As VAlign
            Get
                Return mTextVAlign
            End Get
            Set(value As VAlign)
                mTextVAlign = value : OnChanged()
            End Set
        End Property

        Public Property ImageHAlign As HAlign
            Get
                Return mImageHAlign
            End Get
            Set(value As HAlign)
                mImageHAlign = value : OnChanged()
            End Set
        End Property

        Public Property ImageVAlign As VAlign
            Get
                Return mImageVAlign
            End Get
            Set(value As VAlign)
                mImageVAlign = value : OnChanged()
            End Set
        End Property

        Public Property TextTrimming As TextTrimming
            Get
                Return mTextTrimming
            End Get
            Set(value As TextTrimming)
                mTextTrimming = value : OnChanged()
            End Set
        End Property

        Public Property BackColorAlpha As Alpha
            Get
                Return mBackColorAlpha
            End Get
            Set(value As Alpha)
                mBackColorAlpha = value : OnChanged()
            End Set
        End Property

        ''' <summary>Transparent hides the image.</summary>
        Public Property ImageAlpha As Alpha
            Get
                Return mImageAlpha
            End Get
            Set(value As Alpha)
                mImageAlpha = value : OnChanged()
            End Set
        End Property

        Public Property BorderAlpha As Alpha
            Get
                Return mBorderAlpha
            End Get
            Set(value As Alpha)
                mBorderAlpha = value : OnChanged()
            End Set
        End Property

        Public Property ThemedElementAlpha As Alpha
            Get
                Return mThemedElementAlpha
            End Get
            Set(value As Alpha)
                mThemedElementAlpha = value : OnChanged()
            End Set
        End Property

        Public Property AlphaLevel As Short
            Get
                Return mAlphaLevel
            End Get
            Set(value As Short)
                mAlphaLevel = value : OnChanged()
            End Set
        End Property

        Public ReadOnly Property FontData As FontData
            Get
                Return mFontData
            End Get
        End Property

        Private Sub mFontData_Changed(sender As Object, e As EventArgs) Handles mFontData.Changed
            OnChanged()
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The image to show: Nothing when there is none or ImageAlpha is Transparent.</summary>
        Public Function GetImage(imageList As ImageList) As Image
            If mImageAlpha = Alpha.Transparent Then Return Nothing
            If TypeOf mImage Is Image Then Return DirectCast(mImage, Image)
            If imageList IsNot Nothing AndAlso mImage IsNot Nothing Then
                If TypeOf mImage Is String Then
                    If imageList.Images.ContainsKey(CStr(mImage)) Then Return imageList.Images(CStr(mImage))
                ElseIf IsNumeric(mImage) Then
                    Dim i As Integer = CInt(mImage)
                    If i >= 0 AndAlso i < imageList.Images.Count Then Return imageList.Images(i)
                End If
            End If
            Return Nothing
        End Function

        ''' <summary>A ContentAlignment out of a horizontal and a vertical alignment.</summary>
        Public Shared Function ToContentAlignment(h As HAlign, v As VAlign, defaultAlignment As ContentAlignment) As ContentAlignment
            If h = HAlign.Default AndAlso v = VAlign.Default Then Return defaultAlignment
            Dim col As Integer = 0, row As Integer = 0
            Select Case CInt(defaultAlignment)
                Case 1, 16, 256 : col = 0
                Case 2, 32, 512 : col = 1
                Case Else : col = 2
            End Select
            If CInt(defaultAlignment) >= 256 Then
                row = 2
            ElseIf CInt(defaultAlignment) >= 16 Then
                row = 1
            End If
            If h = HAlign.Left Then col = 0
            If h = HAlign.Center Then col = 1
            If h = HAlign.Right Then col = 2
            If v = VAlign.Top Then row = 0
            If v = VAlign.Middle Then row = 1
            If v = VAlign.Bottom Then row = 2
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function

        ''' <summary>Puts the colours, the font and, on labels and buttons, the image and the alignment on a control.</summary>
        Public Sub ApplyTo(target As Control)
            If target Is Nothing Then Return
            If Not mBackColor.IsEmpty AndAlso mBackColorAlpha <> Alpha.Transparent Then
                target.BackColor = mBackColor
            ElseIf mBackColorAlpha = Alpha.Transparent AndAlso Not TypeOf target Is TextBoxBase Then
                Try
                    target.BackColor = Color.Transparent
                Catch ex As ArgumentException
                End Try
            End If
            If Not mForeColor.IsEmpty Then target.ForeColor = mForeColor
            Dim f As Font = mFontData.Apply(target.Font)
            If f IsNot target.Font Then target.Font = f
            Dim lbl As Label = TryCast(target, Label)
            If lbl IsNot Nothing Then
                lbl.TextAlign = ToContentAlignment(mTextHAlign, mTextVAlign, lbl.TextAlign)
                lbl.AutoEllipsis = mTextTrimming >= TextTrimming.EllipsisCharacter
                lbl.Image = GetImage(lbl.ImageList)
                lbl.ImageAlign = ToContentAlignment(mImageHAlign, mImageVAlign, lbl.ImageAlign)
            End If
            Dim btn As ButtonBase = TryCast(target, ButtonBase)
            If btn IsNot Nothing Then
                btn.TextAlign = ToContentAlignment(mTextHAlign, mTextVAlign, btn.TextAlign)
                btn.Image = GetImage(btn.ImageList)
                btn.ImageAlign = ToContentAlignment(mImageHAlign, mImageVAlign, btn.ImageAlign)
                If btn.Image IsNot Nothing AndAlso Not String.IsNullOrEmpty(btn.Text) AndAlso btn.TextImageRelation = TextImageRelation.Overlay Then
                    btn.TextImageRelation = TextImageRelation.ImageBeforeText
                End If
            End If
            Dim tb As TextBox = TryCast(target, TextBox)
            If tb IsNot Nothing AndAlso mTextHAlign <> HAlign.Default Then
                tb.TextAlign = If(mTextHAlign = HAlign.Right, HorizontalAlignment.Right, If(mTextHAlign = HAlign.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            End If
        End Sub
    End Class

    ''' <summary>One entry of a value list: the stored value and the text shown for it.</summary>
    Public Class ValueListItem
        Public Sub New()
        End Sub

        Public Sub New(dataValue As Object, displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        Public Property DataValue As Object

        Private mDisplayText As String

        ''' <summary>The shown text; with none set, the data value's text.</summary>
        Public Property DisplayText As String
            Get
                If mDisplayText Is Nothing AndAlso DataValue IsNot Nothing Then Return DataValue.ToString()
                Return mDisplayText
            End Get
            Set(value As String)
                mDisplayText = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return If(DisplayText, "")
        End Function
    End Class

    ''' <summary>The items of a ValueList; tells its owner when it changes.</summary>
    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)

        ''' <summary>Raised after each change: Add with the added item, Remove with the removed one, Refresh otherwise.</summary>
        Public Event Changed As CollectionChangeEventHandler

        Public Overloads Function Add(dataValue As Object, displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            Add(item)
            Return item
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Add, item))
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As ValueListItem)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As ValueListItem = Me(index)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Remove, item))
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, New CollectionChangeEventArgs(CollectionChangeAction.Refresh, Nothing))
        End Sub
    End Class

    ''' <summary>A list of data values with their display texts, as combos and grid columns use it.</summary>
    Public Class ValueList
        Private ReadOnly mItems As New ValueListItemsCollection

        Public Sub New()
        End Sub

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String

        Public ReadOnly Property ValueListItems As ValueListItemsCollection
            Get
                Return mItems
            End Get
        End Property

        ''' <summary>The first item whose data value equals the given one (Nothing if none).</summary>
        Public Function FindByDataValue(dataValue As Object) As ValueListItem
            For Each item As ValueListItem In mItems
                If SameValue(item.DataValue, dataValue) Then Return item
            Next
            Return Nothing
        End Function

        ''' <summary>The first item showing the given text, ignoring case (Nothing if none).</summary>
        Public Function FindByDisplayText(displayText As String) As ValueListItem
            For Each item As ValueListItem In mItems
                If String.Equals(item.DisplayText, displayText, StringComparison.CurrentCultureIgnoreCase) Then Return item
            Next
            Return Nothing
        End Function

        ''' <summary>Values are equal if they are equal as they are or as text (a list of "07" matches a stored 7 only as text).</summary>
        Friend Shared Function SameValue(a As Object, b As Object) As Boolean
            If a Is Nothing OrElse TypeOf a Is DBNull Then Return b Is Nothing OrElse TypeOf b Is DBNull
            If b Is Nothing OrElse TypeOf b Is DBNull Then Return False
            If a.Equals(b) Then Return True
            If IsNumeric(a) AndAlso IsNumeric(b) AndAlso Not TypeOf a Is String AndAlso Not TypeOf b Is String Then
                Return CDec(a) = CDec(b)
            End If
            Return String.Equals(a.ToString(), b.ToString())
        End Function
    End Class

    ''' <summary>Value lists by key, as a grid layout keeps them.</summary>
    Public Class ValueListsCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, ValueList)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Public Overloads Function Add(key As String) As ValueList
            Dim list As New ValueList(key)
            Add(list)
            Return list
        End Function

        Protected Overrides Function GetKeyForItem(item As ValueList) As String
            Return item.Key
        End Function
    End Class

End Namespace

Namespace Infragistics.Win

    ''' <summary>
    ''' Keeps a control's Appearance and puts it on the control whenever it or one of its
    ''' settings changes, except between BeginInit and EndInit.
    ''' </summary>
    Friend Class AppearanceHolder
        Private ReadOnly mOwner As Control
        Private WithEvents mAppearance As New Appearance
        Private mInitializing As Boolean

        Public Sub New(owner As Control)
            mOwner = owner
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mAppearance
            End Get
            Set(value As Appearance)
                mAppearance = If(value, New Appearance)
                Apply()
            End Set
        End Property

        Public Sub BeginInit()
            mInitializing = True
        End Sub

        Public Sub EndInit()
            mInitializing = False
            Apply()
        End Sub

        Public Sub Apply()
            If Not mInitializing Then mAppearance.ApplyTo(mOwner)
        End Sub

        Private Sub mAppearance_Changed(sender As Object, e As EventArgs) Handles mAppearance.Changed
            Apply()
        End Sub

        ''' <summary>The Windows Forms border that comes closest to an element border style.</summary>
        Public Shared Function ToBorderStyle(style As UIElementBorderStyle, fallback As BorderStyle) As BorderStyle
            Select Case style
                Case UIElementBorderStyle.Default : Return fallback
                Case UIElementBorderStyle.None : Return BorderStyle.None
                Case UIElementBorderStyle.Inset, UIElementBorderStyle.Raised, UIElementBorderStyle.InsetSoft, UIElementBorderStyle.RaisedSoft
                    Return BorderStyle.Fixed3D
                Case Else : Return BorderStyle.FixedSingle
            End Select
        End Function
    End Class

End Namespace
