' Stands in for Infragistics.Win.UltraWinEditors (the Infragistics UltraWinEditors assembly)
' and the MaskMode of Infragistics.Win.UltraWinMaskedEdit: text, combo, date, currency,
' numeric and check editors as the matching Windows Forms controls.

Imports System.Globalization

Namespace Infragistics.Win.UltraWinMaskedEdit

    ''' <summary>What the text of a masked editor includes besides the typed characters.</summary>
    Public Enum MaskMode
        Raw = 0
        IncludeLiterals = 1
        IncludePromptChars = 2
        IncludeBoth = 3
        IncludeLiteralsWithPadding = 4
    End Enum

End Namespace

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>A button shown at the side of an editor; clicking it raises the editor's EditorButtonClick.</summary>
    Public Class EditorButton
        Private WithEvents mAppearance As New Appearance
        Private mVisible As Boolean = True

        Friend Event Changed As EventHandler

        Public Property Appearance As Appearance
            Get
                Return mAppearance
            End Get
            Set(value As Appearance)
                mAppearance = If(value, New Appearance) : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub mAppearance_Changed(sender As Object, e As EventArgs) Handles mAppearance.Changed
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class EditorButtonEventArgs
        Inherits EventArgs

        Public Sub New(button As EditorButton)
            Me.Button = button
        End Sub

        Public ReadOnly Property Button As EditorButton
    End Class

    Public Delegate Sub EditorButtonEventHandler(sender As Object, e As EditorButtonEventArgs)

    ''' <summary>The buttons on one side of an editor; tells the editor when it changes.</summary>
    Public Class EditorButtonsCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Friend Event Changed As EventHandler

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf ItemChanged
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As EditorButton)
            RemoveHandler Me(index).Changed, AddressOf ItemChanged
            MyBase.SetItem(index, item)
            AddHandler item.Changed, AddressOf ItemChanged
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me(index).Changed, AddressOf ItemChanged
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each item As EditorButton In Me
                RemoveHandler item.Changed, AddressOf ItemChanged
            Next
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Sub ItemChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A text box with an Appearance and optional buttons at its right side.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly mLook As AppearanceHolder
        Private WithEvents mButtonsRight As New EditorButtonsCollection
        Private mBorderOuter, mBorderInner As UIElementBorderStyle

        Public Event EditorButtonClick As EditorButtonEventHandler
        Public Event ValueChanged As EventHandler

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

        Public ReadOnly Property ButtonsRight As EditorButtonsCollection
            Get
                Return mButtonsRight
            End Get
        End Property

        Public Property BorderStyleOuter As UIElementBorderStyle
            Get
                Return mBorderOuter
            End Get
            Set(value As UIElementBorderStyle)
                mBorderOuter = value
                BorderStyle = AppearanceHolder.ToBorderStyle(value, BorderStyle.Fixed3D)
            End Set
        End Property

        Public Property BorderStyleInner As UIElementBorderStyle
            Get
                Return mBorderInner
            End Get
            Set(value As UIElementBorderStyle)
                mBorderInner = value
            End Set
        End Property

        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Puts one Windows Forms button per visible editor button at the right edge.</summary>
        Private Sub mButtonsRight_Changed(sender As Object, e As EventArgs) Handles mButtonsRight.Changed
            For i As Integer = Controls.Count - 1 To 0 Step -1
                Dim old As Control = Controls(i)
                If TypeOf old.Tag Is EditorButton Then
                    Controls.RemoveAt(i)
                    old.Dispose()
                End If
            Next
            For Each eb As EditorButton In mButtonsRight
                If Not eb.Visible Then Continue For
                Dim b As New Button With {.Tag = eb, .Dock = DockStyle.Right, .Width = Math.Max(16, ClientSize.Height),
                                          .FlatStyle = FlatStyle.Flat, .TabStop = False, .Cursor = Cursors.Default}
                b.FlatAppearance.BorderSize = 0
                b.Image = eb.Appearance.GetImage(Nothing)
                If b.Image Is Nothing Then b.Text = "..."
                AddHandler b.Click, AddressOf EditorButton_Click
                Controls.Add(b)
            Next
        End Sub

        Private Sub EditorButton_Click(sender As Object, e As EventArgs)
            RaiseEvent EditorButtonClick(Me, New EditorButtonEventArgs(DirectCast(DirectCast(sender, Control).Tag, EditorButton)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLook.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLook.EndInit()
        End Sub
    End Class

    ''' <summary>
    ''' A combo box over a ValueList: each entry stores a DataValue and shows its DisplayText;
    ''' Value is the data value of the chosen entry (or, in DropDown style, the typed text).
    ''' A Value with no matching entry is kept and selected as soon as an entry for it comes.
    ''' </summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize

        Private ReadOnly mLook As AppearanceHolder
        Private mValueList As ValueList
        Private mValue As Object
        Private mStyle As DropDownStyle = DropDownStyle.Default
        Private mSyncing As Boolean
        Private mReadOnly As Boolean
        Private mBorderOuter, mBorderInner As UIElementBorderStyle
        Private mBefore As CancelEventArgs

        Public Event ValueChanged As EventHandler
        Public Event BeforeDropDown As CancelEventHandler

        Public Sub New()
            mLook = New AppearanceHolder(Me)
            ValueList = New ValueList
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        Public Property ValueList As ValueList
            Get
                Return mValueList
            End Get
            Set(value As ValueList)
                If mValueList IsNot Nothing Then RemoveHandler mValueList.ValueListItems.Changed, AddressOf Items_Changed
                mValueList = If(value, New ValueList)
                AddHandler mValueList.ValueListItems.Changed, AddressOf Items_Changed
                RebuildItems()
            End Set
        End Property

        Public Shadows ReadOnly Property Items As ValueListItemsCollection
            Get
                Return mValueList.ValueListItems
            End Get
        End Property

        Public Shadows Property DropDownStyle As DropDownStyle
            Get
                Return mStyle
            End Get
            Set(value As DropDownStyle)
                mStyle = value
                mSyncing = True
                MyBase.DropDownStyle = If(value = DropDownStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
                mSyncing = False
                ShowValue()
            End Set
        End Property

        ''' <summary>
        ''' This stub only stores DropDownButtonDisplayStyle, and the drop-down arrow is always
        ''' shown. In Infragistics the property decides when the combo's drop-down button is
        ''' displayed.
        ''' </summary>
        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle = ButtonDisplayStyle.Always

        Public Property BorderStyleOuter As UIElementBorderStyle
            Get
                Return mBorderOuter
            End Get
            Set(value As UIElementBorderStyle)
                mBorderOuter = value
                FlatStyle = If(value = UIElementBorderStyle.Solid OrElse value = UIElementBorderStyle.Dotted, FlatStyle.Flat, FlatStyle.Standard)
            End Set
        End Property

        Public Property BorderStyleInner As UIElementBorderStyle
            Get
                Return mBorderInner
            End Get
            Set(value As UIElementBorderStyle)
                mBorderInner = value
            End Set
        End Property

        ''' <summary>A read-only combo shows its value but takes neither typing nor a choice from the list.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
            End Set
        End Property

        ''' <summary>Empties the list and the value.</summary>
        Public Sub Clear()
            Items.Clear()
            Value = Nothing
        End Sub

        ''' <summary>An index past the end of the list, such as 0 on an empty list, selects nothing.</summary>
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                MyBase.SelectedIndex = If(value < MyBase.Items.Count, value, -1)
            End Set
        End Property

        ''' <summary>The data value of the chosen entry; Nothing when there is none.</summary>
        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                SetValue(value, True)
            End Set
        End Property

        ''' <summary>ValueChanged comes after the entry of the value is shown (show), so that its handlers read the new Text.</summary>
        Private Sub SetValue(value As Object, Optional show As Boolean = False)
            Dim changed As Boolean = Not ValueList.SameValue(mValue, value) OrElse (mValue Is Nothing) <> (value Is Nothing)
            mValue = value
            If show Then ShowValue()
            If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Selects the entry of the current value, or shows the value as text when no entry has it.</summary>
        Private Sub ShowValue()
            mSyncing = True
            Try
                Dim index As Integer = IndexOfValue(mValue)
                If index >= 0 Then
                    If SelectedIndex <> index Then SelectedIndex = index
                Else
                    If SelectedIndex <> -1 Then SelectedIndex = -1
                    If mStyle <> DropDownStyle.DropDownList Then
                        MyBase.Text = If(mValue Is Nothing OrElse TypeOf mValue Is DBNull, "", mValue.ToString())
                    End If
                End If
            Finally
                mSyncing = False
            End Try
        End Sub

        Private Function IndexOfValue(value As Object) As Integer
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return -1
            Dim list As ValueListItemsCollection = mValueList.ValueListItems
            For i As Integer = 0 To list.Count - 1
                If ValueList.SameValue(list(i).DataValue, value) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Keeps the shown list in step with the value list.</summary>
        Private Sub Items_Changed(sender As Object, e As CollectionChangeEventArgs)
            Dim list As ValueListItemsCollection = mValueList.ValueListItems
            If e.Action = CollectionChangeAction.Add AndAlso list.Count = MyBase.Items.Count + 1 AndAlso list(list.Count - 1) Is e.Element Then
                MyBase.Items.Add(e.Element)
                If SelectedIndex = -1 AndAlso mValue IsNot Nothing AndAlso ValueList.SameValue(DirectCast(e.Element, ValueListItem).DataValue, mValue) Then ShowValue()
            Else
                RebuildItems()
            End If
        End Sub

        Private Sub RebuildItems()
            mSyncing = True
            Try
                BeginUpdate()
                MyBase.Items.Clear()
                For Each item As ValueListItem In mValueList.ValueListItems
                    MyBase.Items.Add(item)
                Next
                EndUpdate()
            Finally
                mSyncing = False
            End Try
            ShowValue()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not mSyncing Then
                If SelectedIndex >= 0 Then
                    SetValue(DirectCast(MyBase.Items(SelectedIndex), ValueListItem).DataValue)
                ElseIf mStyle = DropDownStyle.DropDownList Then
                    SetValue(Nothing)
                End If
            End If
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        ''' <summary>The value is the chosen entry's before the handlers of a committed choice run.</summary>
        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            If SelectedIndex >= 0 Then SetValue(DirectCast(MyBase.Items(SelectedIndex), ValueListItem).DataValue)
            MyBase.OnSelectionChangeCommitted(e)
        End Sub

        ''' <summary>In DropDown style typed text picks the entry showing it, or else is the value itself.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not mSyncing AndAlso mStyle <> DropDownStyle.DropDownList Then
                Dim item As ValueListItem = mValueList.FindByDisplayText(Text)
                If item IsNot Nothing Then
                    SetValue(item.DataValue)
                ElseIf Text.Length = 0 Then
                    SetValue(Nothing)
                Else
                    SetValue(Text)
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>Mono sizes the list (and opens none while it is empty) before it raises DropDown, so
        ''' BeforeDropDown, whose handlers may fill the list, comes before the click or key that opens it.</summary>
        Private Sub BeforeOpening()
            If DroppedDown Then Return
            mBefore = New CancelEventArgs
            RaiseEvent BeforeDropDown(Me, mBefore)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then BeforeOpening()
            MyBase.OnMouseDown(e)
            mBefore = Nothing
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            Dim cancel As CancelEventArgs = mBefore
            mBefore = Nothing
            If cancel Is Nothing Then
                cancel = New CancelEventArgs
                RaiseEvent BeforeDropDown(Me, cancel)
            End If
            If cancel.Cancel OrElse mReadOnly Then
                BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
                Return
            End If
            MyBase.OnDropDown(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If mReadOnly AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.PageDown OrElse
                                  e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.F4 OrElse e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End) Then
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            If (e.KeyCode = Keys.F4 AndAlso Not e.Alt) OrElse (e.Alt AndAlso (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up)) Then BeforeOpening()
            MyBase.OnKeyDown(e)
            mBefore = Nothing
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If mReadOnly Then
                e.Handled = True
                Return
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            If mReadOnly Then
                Dim h As HandledMouseEventArgs = TryCast(e, HandledMouseEventArgs)
                If h IsNot Nothing Then h.Handled = True
                Return
            End If
            MyBase.OnMouseWheel(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLook.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLook.EndInit()
        End Sub
    End Class

    ''' <summary>
    ''' A date picker whose Value can be empty (Nothing): then it shows no date until the
    ''' user picks one; Delete or Backspace empties it again.
    ''' </summary>
    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private ReadOnly mLook As AppearanceHolder
        Private mEmpty As Boolean
        Private mSetting As Boolean
        Private mReadOnly As Boolean
        Private mLocked As Date
        ' The digits typed so far into the mask.
        Private mTyped As String = ""

        Public Sub New()
            mLook = New AppearanceHolder(Me)
            ShowState()
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        ''' <summary>The culture dates are read and shown with (the current one when unset).</summary>
        Public Property FormatProvider As IFormatProvider

        ''' <summary>The input mask; a mask of day, month and year letters gives the shown date format.</summary>
        Public Property MaskInput As String
            Get
                Return mMaskInput
            End Get
            Set(value As String)
                mMaskInput = value
                ShowState()
            End Set
        End Property
        Private mMaskInput As String = ""

        ''' <summary>
        ''' This stub only stores DropDownButtonDisplayStyle, and the picker keeps its drop-down
        ''' button in all cases. In Infragistics the property decides when the editor's drop-down
        ''' button appears.
        ''' </summary>
        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle = ButtonDisplayStyle.Always

        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
                mLocked = MyBase.Value
            End Set
        End Property

        ''' <summary>The date, or Nothing when the editor is empty. Takes a Date, a date text, Nothing or DBNull.</summary>
        Public Shadows Property Value As Object
            Get
                If mEmpty Then Return Nothing
                Return MyBase.Value
            End Get
            Set(value As Object)
                Dim d As Date
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    SetState(True, MyBase.Value)
                ElseIf TypeOf value Is Date Then
                    SetState(False, CDate(value))
                ElseIf TypeOf value Is String Then
                    If CStr(value).Trim.Length = 0 Then
                        SetState(True, MyBase.Value)
                    ElseIf Date.TryParse(CStr(value), Culture, DateTimeStyles.None, d) Then
                        SetState(False, d)
                    Else
                        Throw New ArgumentException("'" & CStr(value) & "' is not a date.", NameOf(value))
                    End If
                Else
                    SetState(False, Convert.ToDateTime(value, Culture))
                End If
            End Set
        End Property

        ''' <summary>The date the editor holds, also while it shows none.</summary>
        Public Property DateTime As Date
            Get
                Return MyBase.Value
            End Get
            Set(value As Date)
                SetState(mEmpty, value)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                If mEmpty Then Return ""
                Return MyBase.Value.ToString(If(Format = DateTimePickerFormat.Custom, CustomFormat, "d"), Culture)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property

        Private ReadOnly Property Culture As CultureInfo
            Get
                Return If(TryCast(FormatProvider, CultureInfo), CultureInfo.CurrentCulture)
            End Get
        End Property

        Private Sub SetState(empty As Boolean, d As Date)
            Dim wasEmpty As Boolean = mEmpty
            Dim before As Date = MyBase.Value
            If d < MinDate Then d = MinDate
            If d > MaxDate Then d = MaxDate
            mSetting = True
            Try
                mEmpty = empty
                MyBase.Value = d
                mLocked = d
                ShowState()
            Finally
                mSetting = False
            End Try
            If wasEmpty <> empty OrElse (Not empty AndAlso before <> d) Then MyBase.OnValueChanged(EventArgs.Empty)
        End Sub

        ''' <summary>An empty editor shows a blank; otherwise the mask's format, or the short date.</summary>
        Private Sub ShowState()
            mTyped = ""
            Format = DateTimePickerFormat.Custom
            If mEmpty Then
                CustomFormat = " "
            Else
                CustomFormat = DatePattern()
            End If
        End Sub

        Private Function DatePattern() As String
            Return If(MaskToFormat(mMaskInput), Culture.DateTimeFormat.ShortDatePattern)
        End Function

        Private Shared Function MaskToFormat(mask As String) As String
            If String.IsNullOrEmpty(mask) OrElse mask.StartsWith("{") Then Return Nothing
            Dim m As String = mask.ToLowerInvariant()
            If m.IndexOfAny({"d"c, "y"c}) < 0 Then Return Nothing
            Return m.Replace("mm", "MM").Replace("hh", "HH").Replace("nn", "mm")
        End Function

        ''' <summary>A date the user picks fills an empty editor; a read-only one goes back to its date.</summary>
        Protected Overrides Sub OnValueChanged(e As EventArgs)
            If mSetting Then Return
            If mReadOnly Then
                If MyBase.Value <> mLocked Then
                    mSetting = True
                    MyBase.Value = mLocked
                    mSetting = False
                End If
                Return
            End If
            If mEmpty Then
                mEmpty = False
                ShowState()
            End If
            mLocked = MyBase.Value
            MyBase.OnValueChanged(e)
        End Sub

        Protected Overrides Sub OnCloseUp(e As EventArgs)
            MyBase.OnCloseUp(e)
            If mEmpty AndAlso Not mReadOnly Then SetState(False, MyBase.Value)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If mReadOnly Then
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            If e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back Then
                SetState(True, MyBase.Value)
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>
        ''' Digits fill the mask in order, as the editor's masked input takes them (01021990 gives 01/02/1990),
        ''' shown as they come; the last one sets the date, and one that makes no date gives the old one back.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If mReadOnly OrElse Not Char.IsDigit(e.KeyChar) Then
                MyBase.OnKeyPress(e)
                Return
            End If
            e.Handled = True
            Dim pattern As String = DatePattern()
            Dim letters As String = New String(pattern.Where(AddressOf Char.IsLetter).ToArray())
            Dim typed As String = mTyped & e.KeyChar
            If typed.Length < letters.Length Then
                Dim shown As String = ""
                Dim i As Integer = 0
                For Each c As Char In pattern
                    If Char.IsLetter(c) Then
                        shown &= If(i < typed.Length, typed(i), "_"c)
                        i += 1
                    Else
                        shown &= c
                    End If
                Next
                mTyped = typed
                CustomFormat = "'" & shown & "'"
                Invalidate()
                Return
            End If
            Dim d As Date
            If Date.TryParseExact(typed, letters, Culture, DateTimeStyles.None, d) Then SetState(False, d) Else ShowState()
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If mTyped.Length > 0 Then ShowState()
            MyBase.OnLeave(e)
        End Sub

        ''' <summary>An empty editor's calendar opens on today, which it takes (Mono drops the calendar down from its mouse handler, calling neither OnDropDown nor OnCloseUp).</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If mEmpty AndAlso Not mReadOnly AndAlso e.X >= ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 2 Then SetState(False, Date.Today)
            MyBase.OnMouseDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLook.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLook.EndInit()
            ShowState()
        End Sub
    End Class

    ''' <summary>
    ''' A text box for amounts: takes digits and one decimal separator, holds a Decimal Value and
    ''' shows it with group separators and the decimals the mask gives (two by default).
    ''' </summary>
    Public Class UltraCurrencyEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private ReadOnly mLook As AppearanceHolder
        Private mMaskInput As String = ""
        Private mValue As Decimal
        Private mFormatting As Boolean

        Public Event ValueChanged As EventHandler

        Public Sub New()
            mLook = New AppearanceHolder(Me)
            TextAlign = HorizontalAlignment.Right
            ShowValue()
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        ''' <summary>An "n" mask such as nnn,nnn,nnn.nn: its digits before and after the point bound the value.</summary>
        Public Property MaskInput As String
            Get
                Return mMaskInput
            End Get
            Set(value As String)
                mMaskInput = If(value, "")
                ShowValue()
            End Set
        End Property

        ''' <summary>
        ''' MaskDataMode, MaskClipMode and MaskDisplayMode are only stored in this stub, and the
        ''' text always comes from the formatted Decimal. In Infragistics they choose whether
        ''' literals and prompt characters are included in the data value, in text copied to the
        ''' clipboard, and in the text shown when not editing.
        ''' </summary>
        Public Property MaskDataMode As UltraWinMaskedEdit.MaskMode
        Public Property MaskClipMode As UltraWinMaskedEdit.MaskMode
        Public Property MaskDisplayMode As UltraWinMaskedEdit.MaskMode
        Public Property PromptChar As Char = "_"c

        ''' <summary>A .NET number format for the shown value; empty means the mask's.</summary>
        Public Property FormatString As String
            Get
                Return mFormatString
            End Get
            Set(value As String)
                mFormatString = If(value, "")
                ShowValue()
            End Set
        End Property
        Private mFormatString As String = ""

        Public Property Value As Decimal
            Get
                Return mValue
            End Get
            Set(value As Decimal)
                Dim changed As Boolean = value <> mValue
                mValue = Math.Round(value, Decimals)
                ShowValue()
                If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private ReadOnly Property Decimals As Integer
            Get
                If mMaskInput.Length = 0 Then Return 2
                Dim p As Integer = mMaskInput.IndexOf("."c)
                If p < 0 Then Return 0
                Return mMaskInput.Length - p - 1
            End Get
        End Property

        Private ReadOnly Property IntegerDigits As Integer
            Get
                If mMaskInput.Length = 0 Then Return 15
                Dim p As Integer = mMaskInput.IndexOf("."c)
                Dim whole As String = If(p < 0, mMaskInput, mMaskInput.Substring(0, p))
                Return whole.Count(Function(c) c = "n"c OrElse c = "#"c OrElse c = "9"c)
            End Get
        End Property

        Private Sub ShowValue()
            mFormatting = True
            Text = mValue.ToString(If(mFormatString.Length > 0, mFormatString, "N" & Decimals), CultureInfo.CurrentCulture)
            mFormatting = False
        End Sub

        ''' <summary>Reads the typed text: digits and the decimal separator count, group separators and prompts do not.</summary>
        Private Function ParseText() As Decimal
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            Dim s As String = Text.Replace(nf.NumberGroupSeparator, "").Replace(PromptChar, "").Trim()
            Dim d As Decimal
            If s.Length = 0 OrElse Not Decimal.TryParse(s, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return 0D
            Return d
        End Function

        ''' <summary>Lets through digits, one decimal separator (the point on the keypad counts as one) and editing keys.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If Char.IsControl(e.KeyChar) Then
                MyBase.OnKeyPress(e)
                Return
            End If
            If (e.KeyChar = "."c OrElse e.KeyChar = ","c) AndAlso Decimals > 0 Then
                e.Handled = True
                If Not Me.ReadOnly AndAlso Not Text.Remove(SelectionStart, SelectionLength).Contains(sep) Then SelectedText = sep
                Return
            End If
            If Not Char.IsDigit(e.KeyChar) Then
                e.Handled = True
                Return
            End If
            Dim after As String = Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar)
            Dim p As Integer = after.IndexOf(sep, StringComparison.Ordinal)
            Dim whole As String = If(p < 0, after, after.Substring(0, p))
            Dim digitsWhole As Integer = whole.Count(Function(c) Char.IsDigit(c))
            Dim digitsFraction As Integer = If(p < 0, 0, after.Substring(p + sep.Length).Count(Function(c) Char.IsDigit(c)))
            If digitsWhole > IntegerDigits OrElse digitsFraction > Decimals Then
                e.Handled = True
                Return
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If mFormatting Then Return
            Dim d As Decimal = ParseText()
            If d <> mValue Then
                mValue = d
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            ShowValue()
            MyBase.OnLeave(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mLook.BeginInit()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mLook.EndInit()
        End Sub
    End Class

    ''' <summary>A number editor with spin buttons between MinValue and MaxValue.</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown

        Private ReadOnly mLook As AppearanceHolder

        Public Sub New()
            mLook = New AppearanceHolder(Me)
            Maximum = Integer.MaxValue
            Minimum = Integer.MinValue
        End Sub

        Public Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property

        Public Shadows Property Value As Object
            Get
                If DecimalPlaces = 0 Then Return CInt(MyBase.Value)
                Return MyBase.Value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, 0D))
                Else
                    MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, Convert.ToDecimal(value)))
                End If
            End Set
        End Property

        Public Property MinValue As Object
            Get
                Return Minimum
            End Get
            Set(value As Object)
                Minimum = Convert.ToDecimal(value)
            End Set
        End Property

        Public Property MaxValue As Object
            Get
                Return Maximum
            End Get
            Set(value As Object)
                Maximum = Convert.ToDecimal(value)
            End Set
        End Property

        ''' <summary>An "n" mask: the digits after a point give the decimal places.</summary>
        Public Property MaskInput As String
            Get
                Return mMaskInput
            End Get
            Set(value As String)
                mMaskInput = If(value, "")
                Dim p As Integer = mMaskInput.IndexOf("."c)
                DecimalPlaces = If(p < 0, 0, mMaskInput.Length - p - 1)
            End Set
        End Property
        Private mMaskInput As String = ""

        ''' <summary>
        ''' MaskDisplayMode and MaskClipMode are only stored in this stub, and the shown text comes
        ''' from NumericUpDown. In Infragistics they set what the displayed text and the clipboard
        ''' text include.
        ''' </summary>
        Public Property MaskDisplayMode As UltraWinMaskedEdit.MaskMode
        Public Property MaskClipMode As UltraWinMaskedEdit.MaskMode
        ''' <summary>
        ''' This stub only stores SpinButtonDisplayStyle, and the NumericUpDown arrows always show.
        ''' In Infragistics the property decides when the spin buttons are displayed.
        ''' </summary>
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle
    End Class

    ''' <summary>A check box whose look comes from an Appearance.</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox

        Private ReadOnly mLook As AppearanceHolder

        Public Sub New()
            mLook = New AppearanceHolder(Me)
        End Sub

        Public Shadows Property Appearance As Appearance
            Get
                Return mLook.Appearance
            End Get
            Set(value As Appearance)
                mLook.Appearance = value
            End Set
        End Property
    End Class

End Namespace
