' Stands in for Infragistics.Win.UltraWinGrid.UltraGrid (assembly Infragistics.Win.UltraWinGrid):
' a Windows Forms DataGridView that shows and edits the rows of the DataView, DataTable or
' DataSet it is given. The rows of band 0 come with their child rows (band 1, the first child
' relation of the table) under an expandable row, group-by rows when the user groups by a
' column, a filter row or header filter lists, sorting by header click and a template add row.

Imports System.Drawing
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>
    ''' This grid is built on the Windows Forms DataGridView and shows its rows through it.
    ''' Infragistics' UltraGrid is not a DataGridView, so nothing about how that base class lays
    ''' out, selects or paints rows carries over to the library.
    ''' </summary>
    Public Class UltraGrid
        Inherits DataGridView

        Private Enum CellKind
            Text
            Check
            Image
            Button
            Combo
        End Enum

        ''' <summary>A column of the DataGridView: the band 0 and band 1 grid columns it shows.</summary>
        Private Class DisplayColumn
            Public Key As String
            Public Col0 As UltraGridColumn
            Public Col1 As UltraGridColumn
            Public Kind As CellKind
        End Class

        Private ReadOnly mLayout As UltraGridLayout
        Private ReadOnly mSelected As Selected
        Private ReadOnly mTopRows As RowsCollection
        Private mDataSource As Object
        Private mView As DataView
        Private mTable As DataTable
        Private ReadOnly mRowCache As New Dictionary(Of DataRow, UltraGridRow)
        Private ReadOnly mGroupBy As New List(Of UltraGridColumn)
        Private ReadOnly mSortOrder As New List(Of UltraGridColumn)
        Private ReadOnly mExpandedGroups As New HashSet(Of String)
        Private mDisplayColumns As New List(Of DisplayColumn)
        Private mFilterRow, mTemplateRow As UltraGridRow
        Private mPendingActivate As UltraGridRow
        Private mModelDirty As Boolean = True
        Private mDisplayDirty As Boolean = True
        Private mPosted As Boolean
        Private mBusy As Integer
        Private mEditClick As Date
        Private mEditor As Control

        ''' <summary>
        ''' Only these four events are raised here, while the library's UltraGrid raises many more,
        ''' for example before and after row, cell and layout changes.
        ''' </summary>
        Public Event InitializeLayout As InitializeLayoutEventHandler
        Public Event DoubleClickRow As DoubleClickRowEventHandler
        Public Event BeforeEnterEditMode As CancelEventHandler
        Public Event ClickCellButton As CellEventHandler

        Public Sub New()
            mLayout = New UltraGridLayout(Me)
            mSelected = New Selected(Me)
            mTopRows = New RowsCollection(Me, New List(Of UltraGridRow))
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToOrderColumns = True
            AllowUserToResizeRows = False
            RowHeadersVisible = False
            MultiSelect = True
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            BackgroundColor = SystemColors.Window
        End Sub

#Region "Public members"

        Public ReadOnly Property DisplayLayout As UltraGridLayout
            Get
                Return mLayout
            End Get
        End Property

        ''' <summary>A DataView, DataTable or DataSet (its first table); the grid follows its changes.</summary>
        Public Shadows Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                Unhook()
                mDataSource = value
                mView = Nothing
                If TypeOf value Is DataView Then
                    mView = DirectCast(value, DataView)
                ElseIf TypeOf value Is DataTable Then
                    mView = DirectCast(value, DataTable).DefaultView
                ElseIf TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then
                    mView = DirectCast(value, DataSet).Tables(0).DefaultView
                ElseIf value IsNot Nothing Then
                    ' Any other source is refused with NotSupportedException. Infragistics'
                    ' UltraGrid also binds to other lists, such as a BindingSource or an IList of
                    ' objects.
                    Throw New NotSupportedException("Only a DataView, DataTable or DataSet can be bound.")
                End If
                mRowCache.Clear()
                mPendingActivate = Nothing
                Hook()
                SyncBands()
                DataChanged()
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(mLayout))
            End Set
        End Property

        ''' <summary>The top rows: band 0's rows in the order shown, or the group-by rows when grouped.</summary>
        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return mTopRows
            End Get
        End Property

        Public ReadOnly Property Selected As Selected
            Get
                Return mSelected
            End Get
        End Property

        ''' <summary>The row of the current cell, or Nothing.</summary>
        Public ReadOnly Property ActiveRow As UltraGridRow
            Get
                EnsureDisplay()
                If CurrentCell Is Nothing Then Return Nothing
                Return TryCast(MyBase.Rows(CurrentCell.RowIndex).Tag, UltraGridRow)
            End Get
        End Property

        ''' <summary>The current cell, or Nothing (also on a group-by row).</summary>
        Public ReadOnly Property ActiveCell As UltraGridCell
            Get
                EnsureDisplay()
                If CurrentCell Is Nothing Then Return Nothing
                Dim row As UltraGridRow = TryCast(MyBase.Rows(CurrentCell.RowIndex).Tag, UltraGridRow)
                Dim col As UltraGridColumn = ColumnFor(row, CurrentCell.ColumnIndex)
                If row Is Nothing OrElse col Is Nothing OrElse row.IsGroupByRow Then Return Nothing
                Return New UltraGridCell(row, col)
            End Get
        End Property

        ''' <summary>Commits the cell being edited; throws when the value can't be taken.</summary>
        Public Sub UpdateData()
            If IsCurrentCellInEditMode AndAlso Not EndEdit() Then
                Throw New InvalidOperationException(Resources.GetString("DataErrorMessageTitle"))
            End If
        End Sub

        Public Overrides Sub Refresh()
            mModelDirty = True
            EnsureDisplay()
            MyBase.Refresh()
        End Sub

#End Region

#Region "Binding and change tracking"

        Private Sub Hook()
            If mView Is Nothing Then Return
            mTable = mView.Table
            AddHandler mView.ListChanged, AddressOf View_ListChanged
            If mTable IsNot Nothing Then
                AddHandler mTable.ChildRelations.CollectionChanged, AddressOf Relations_Changed
            End If
        End Sub

        Private Sub Unhook()
            If mView IsNot Nothing Then RemoveHandler mView.ListChanged, AddressOf View_ListChanged
            If mTable IsNot Nothing Then
                RemoveHandler mTable.ChildRelations.CollectionChanged, AddressOf Relations_Changed
            End If
            mTable = Nothing
        End Sub

        Private Sub View_ListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso mGroupBy.Count = 0 AndAlso mSortOrder.Count = 0 AndAlso Not FilterActive() Then
                mDisplayDirty = True
                PostRebuild()
            Else
                DataChanged()
            End If
        End Sub

        Private Sub Relations_Changed(sender As Object, e As CollectionChangeEventArgs)
            DataChanged()
        End Sub

        ''' <summary>Data or rows changed: rebuild the rows.</summary>
        Friend Sub DataChanged()
            mModelDirty = True
            mDisplayDirty = True
            PostRebuild()
        End Sub

        ''' <summary>A layout setting changed.</summary>
        Friend Sub LayoutChanged()
            DataChanged()
        End Sub

        ''' <summary>Only what is shown changed (expansion, unbound values).</summary>
        Friend Sub DisplayChanged()
            mDisplayDirty = True
            PostRebuild()
        End Sub

        Private Sub PostRebuild()
            If mPosted OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            mPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              mPosted = False
                                              EnsureDisplay()
                                          End Sub))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            EnsureDisplay()
        End Sub

        ''' <summary>Keeps band 0 on the bound table and band 1 on its first child relation, with a column per field.</summary>
        Friend Sub SyncBands()
            Dim bands As BandsCollection = mLayout.BandList
            If mView Is Nothing OrElse mView.Table Is Nothing Then
                bands(0).Table = Nothing
                bands.SetChild(Nothing)
                Return
            End If
            Dim table As DataTable = mView.Table
            SyncColumns(bands(0), table)
            ' Only the first child relation becomes band 1, and rows below the child level get no
            ' band. Infragistics' UltraGrid builds a band for every relation at every level of the
            ' hierarchy.
            If table.ChildRelations.Count > 0 Then
                bands.SetChild(table.ChildRelations(0))
                SyncColumns(bands(1), table.ChildRelations(0).ChildTable)
            Else
                bands.SetChild(Nothing)
            End If
        End Sub

        Private Shared Sub SyncColumns(band As UltraGridBand, table As DataTable)
            band.Table = table
            For Each dc As DataColumn In table.Columns
                If Not band.Columns.Exists(dc.ColumnName) Then band.Columns.Add(dc.ColumnName)
            Next
        End Sub

        Private Function FilterActive() As Boolean
            For Each col As UltraGridColumn In mLayout.BandList(0).Columns
                If Not String.IsNullOrEmpty(col.FilterText) Then Return True
            Next
            Return False
        End Function

#End Region

#Region "Row model: sorting, filtering, grouping"

        Friend Sub EnsureModel()
            If Not mModelDirty Then Return
            mModelDirty = False
            mDisplayDirty = True
            BuildModel()
        End Sub

        Private Function GetRow(band As UltraGridBand, drv As DataRowView) As UltraGridRow
            Dim r As UltraGridRow = Nothing
            If Not mRowCache.TryGetValue(drv.Row, r) OrElse r.Band IsNot band Then
                r = New UltraGridRow(Me, band, RowKind.Data, drv)
                mRowCache(drv.Row) = r
            End If
            r.ListObject = drv
            Return r
        End Function

        Private Sub BuildModel()
            SyncBands()
            Dim band0 As UltraGridBand = mLayout.BandList(0)
            Dim band1 As UltraGridBand = If(mLayout.BandList.Count > 1, mLayout.BandList(1), Nothing)
            mGroupBy.RemoveAll(Function(c) c.Band IsNot band0 OrElse Not band0.Columns.Exists(c.Key))
            mSortOrder.RemoveAll(Function(c) c.Band IsNot band0 OrElse Not band0.Columns.Exists(c.Key))
            Dim data As New List(Of UltraGridRow)
            Dim seen As New HashSet(Of DataRow)
            If mView IsNot Nothing Then
                For i As Integer = 0 To mView.Count - 1
                    Dim drv As DataRowView = mView(i)
                    Dim r As UltraGridRow = GetRow(band0, drv)
                    seen.Add(drv.Row)
                    r.ParentRow = Nothing
                    r.Children = Nothing
                    If band1 IsNot Nothing Then
                        r.Children = New List(Of UltraGridRow)
                        Dim childView As DataView = drv.CreateChildView(band1.Relation)
                        For j As Integer = 0 To childView.Count - 1
                            Dim c As UltraGridRow = GetRow(band1, childView(j))
                            seen.Add(childView(j).Row)
                            c.ParentRow = r
                            c.ListIndex = j
                            r.Children.Add(c)
                        Next
                    End If
                    r.FilteredOut = Not PassesFilter(r)
                    data.Add(r)
                Next
            End If
            ' Forget rows that left the source, so the cache does not keep them.
            For Each key As DataRow In New List(Of DataRow)(mRowCache.Keys)
                If Not seen.Contains(key) Then mRowCache.Remove(key)
            Next
            If mSortOrder.Count > 0 Then data = SortRows(data, mSortOrder)
            Dim top As List(Of UltraGridRow)
            If mGroupBy.Count > 0 AndAlso GroupingAllowed() Then
                top = GroupRows(data, 0, "")
            Else
                top = data
            End If
            For i As Integer = 0 To top.Count - 1
                top(i).ListIndex = i
            Next
            mTopRows.Items = top

            ' The filter row and the template row stay the same objects, so they stay active across rebuilds.
            If band0.FilterUIType = FilterUIType.FilterRow AndAlso band0.Columns.Any(Function(c) c.Filterable) Then
                If mFilterRow Is Nothing OrElse mFilterRow.Band IsNot band0 Then mFilterRow = New UltraGridRow(Me, band0, RowKind.Filter, Nothing)
            Else
                mFilterRow = Nothing
            End If
            Dim addNew As AllowAddNew = band0.AllowAddNew
            If addNew <> AllowAddNew.Default AndAlso addNew <> AllowAddNew.No AndAlso band0.AllowUpdate AndAlso mView IsNot Nothing AndAlso mView.AllowNew Then
                If mTemplateRow Is Nothing OrElse mTemplateRow.Band IsNot band0 Then mTemplateRow = New UltraGridRow(Me, band0, RowKind.TemplateAdd, Nothing)
            Else
                mTemplateRow = Nothing
            End If
        End Sub

        Private Function PassesFilter(r As UltraGridRow) As Boolean
            For Each col As UltraGridColumn In r.Band.Columns
                If String.IsNullOrEmpty(col.FilterText) Then Continue For
                Dim text As String = FormatValue(col, r.GetValue(col))
                ' A filter here is only a case-insensitive match on the column's shown text,
                ' either whole or by prefix. The library's filter conditions also offer other
                ' comparison operators.
                If col.FilterExact Then
                    If Not String.Equals(text, col.FilterText, StringComparison.CurrentCultureIgnoreCase) Then Return False
                ElseIf Not text.StartsWith(col.FilterText, StringComparison.CurrentCultureIgnoreCase) Then
                    Return False
                End If
            Next
            Return True
        End Function

        Private Shared Function SortRows(rows As List(Of UltraGridRow), order As List(Of UltraGridColumn)) As List(Of UltraGridRow)
            Dim sorted As IOrderedEnumerable(Of UltraGridRow) = Nothing
            For Each col As UltraGridColumn In order
                Dim c As UltraGridColumn = col
                Dim cmp As New ValueComparer(c.SortDirection)
                If sorted Is Nothing Then
                    sorted = rows.OrderBy(Function(r) r.GetValue(c), cmp)
                Else
                    sorted = sorted.ThenBy(Function(r) r.GetValue(c), cmp)
                End If
            Next
            Return sorted.ToList()
        End Function

        Private Function GroupingAllowed() As Boolean
            Return mLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy AndAlso Not mLayout.GroupByBox.Hidden
        End Function

        ''' <summary>Splits rows into group-by rows on the level's column, ordered by group value.</summary>
        Private Function GroupRows(rows As List(Of UltraGridRow), level As Integer, path As String) As List(Of UltraGridRow)
            Dim col As UltraGridColumn = mGroupBy(level)
            Dim groups As New List(Of UltraGridGroupByRow)
            For Each r As UltraGridRow In rows
                Dim raw As Object = r.GetValue(col)
                Dim value As Object = raw
                If col.GroupByEvaluator IsNot Nothing Then
                    value = col.GroupByEvaluator.GetGroupByValue(New UltraGridGroupByRow(Me, col.Band, col, raw), r)
                End If
                Dim target As UltraGridGroupByRow = Nothing
                For Each g As UltraGridGroupByRow In groups
                    If SameValue(g.Value, value) OrElse (col.GroupByEvaluator IsNot Nothing AndAlso col.GroupByEvaluator.DoesGroupContainRow(g, r)) Then
                        target = g
                        Exit For
                    End If
                Next
                If target Is Nothing Then
                    target = New UltraGridGroupByRow(Me, col.Band, col, value)
                    target.Level = level
                    target.Path = path & "|" & If(col.Key, "") & "=" & FormatValue(col, value)
                    target.SetExpandedSilently(mExpandedGroups.Contains(target.Path))
                    groups.Add(target)
                End If
                target.Rows.Items.Add(r)
                r.ParentRow = target
            Next
            Dim cmp As New ValueComparer(If(col.SortDirection = 0, 1, col.SortDirection))
            groups = groups.OrderBy(Function(g) g.Value, cmp).ToList()
            Dim result As New List(Of UltraGridRow)
            For Each g As UltraGridGroupByRow In groups
                If level + 1 < mGroupBy.Count Then
                    Dim inner As List(Of UltraGridRow) = GroupRows(g.Rows.Items, level + 1, g.Path)
                    For Each ig As UltraGridRow In inner
                        ig.ParentRow = g
                    Next
                    g.Rows.Items = inner
                End If
                For i As Integer = 0 To g.Rows.Items.Count - 1
                    g.Rows.Items(i).ListIndex = i
                Next
                result.Add(g)
            Next
            Return result
        End Function

        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            Return New ValueComparer(1).Compare(a, b) = 0
        End Function

        Friend Sub GroupExpandedChanged(g As UltraGridGroupByRow)
            If g.Expanded Then
                mExpandedGroups.Add(g.Path)
            Else
                mExpandedGroups.Remove(g.Path)
            End If
        End Sub

        ''' <summary>Orders values: empty first, then by their own order, numbers as numbers, else as text.</summary>
        Private Class ValueComparer
            Implements IComparer(Of Object)

            Private ReadOnly mDirection As Integer

            Public Sub New(direction As Integer)
                mDirection = If(direction < 0, -1, 1)
            End Sub

            Public Function Compare(x As Object, y As Object) As Integer Implements IComparer(Of Object).Compare
                Return mDirection * CompareValues(x, y)
            End Function

            Private Shared Function CompareValues(x As Object, y As Object) As Integer
                Dim xNull As Boolean = x Is Nothing OrElse TypeOf x Is DBNull
                Dim yNull As Boolean = y Is Nothing OrElse TypeOf y Is DBNull
                If xNull OrElse yNull Then Return If(xNull, 0, 1) - If(yNull, 0, 1)
                If TypeOf x Is Image OrElse TypeOf y Is Image Then Return If(TypeOf x Is Image, 1, 0) - If(TypeOf y Is Image, 1, 0)
                If x.GetType() Is y.GetType() AndAlso TypeOf x Is IComparable Then
                    If TypeOf x Is String Then Return String.Compare(CStr(x), CStr(y), StringComparison.CurrentCultureIgnoreCase)
                    Return DirectCast(x, IComparable).CompareTo(y)
                End If
                If IsNumber(x) AndAlso IsNumber(y) Then Return Convert.ToDouble(x).CompareTo(Convert.ToDouble(y))
                Return String.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCultureIgnoreCase)
            End Function
        End Class

        Private Shared Function IsNumber(v As Object) As Boolean
            Return IsNumericType(v.GetType())
        End Function

        Private Shared Function IsNumericType(t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>A value as a column shows it as text.</summary>
        Friend Shared Function FormatValue(col As UltraGridColumn, value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse TypeOf value Is Image Then Return ""
            If col.ValueList IsNot Nothing Then
                Dim item As ValueListItem = col.ValueList.FindByDataValue(value)
                If item IsNot Nothing Then Return item.DisplayText
            End If
            Dim fmt As String = FormatFor(col)
            If fmt IsNot Nothing AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(fmt, Globalization.CultureInfo.CurrentCulture)
            End If
            If TypeOf value Is DateTime AndAlso DirectCast(value, DateTime).TimeOfDay = TimeSpan.Zero Then
                Return DirectCast(value, DateTime).ToShortDateString()
            End If
            Return Convert.ToString(value, Globalization.CultureInfo.CurrentCulture)
        End Function

        Private Shared Function FormatFor(col As UltraGridColumn) As String
            If Not String.IsNullOrEmpty(col.Format) Then Return col.Format
            Select Case col.Style
                Case ColumnStyle.Currency, ColumnStyle.DoubleWithThousandsSeparator : Return "#,##0.00"
                Case ColumnStyle.Date : Return "d"
            End Select
            Return Nothing
        End Function

#End Region

#Region "Display"

        Private Function ColumnFor(row As UltraGridRow, displayIndex As Integer) As UltraGridColumn
            If row Is Nothing OrElse displayIndex < 0 OrElse displayIndex >= mDisplayColumns.Count Then Return Nothing
            Dim dc As DisplayColumn = mDisplayColumns(displayIndex)
            Return If(row.Band.Index = 0, dc.Col0, dc.Col1)
        End Function

        ''' <summary>Shows the rows again if anything changed, keeping the active row and column.</summary>
        Friend Sub EnsureDisplay()
            If mBusy > 0 OrElse IsDisposed Then Return
            EnsureModel()
            If Not mDisplayDirty OrElse IsCurrentCellInEditMode Then Return
            mBusy += 1
            Try
                BuildDisplay()
                mDisplayDirty = False
            Finally
                mBusy -= 1
            End Try
        End Sub

        Private Function VisibleColumns(band As UltraGridBand) As List(Of UltraGridColumn)
            Dim cols As List(Of UltraGridColumn) = band.Columns.Where(Function(c) Not c.Hidden AndAlso Not String.IsNullOrEmpty(c.Key)).ToList()
            Dim positioned As List(Of UltraGridColumn) = cols.Where(Function(c) c.Header.VisiblePosition >= 0).OrderBy(Function(c) c.Header.VisiblePosition).ToList()
            For Each c As UltraGridColumn In positioned
                cols.Remove(c)
                cols.Insert(Math.Min(c.Header.VisiblePosition, cols.Count), c)
            Next
            Return cols
        End Function

        Private Sub BuildDisplay()
            Dim band0 As UltraGridBand = mLayout.BandList(0)
            Dim band1 As UltraGridBand = If(mLayout.BandList.Count > 1, mLayout.BandList(1), Nothing)

            ' Remember where the user was.
            Dim activeRow As UltraGridRow = mPendingActivate
            Dim activeKey As String = Nothing
            If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex < MyBase.Rows.Count Then
                If activeRow Is Nothing Then activeRow = TryCast(MyBase.Rows(CurrentCell.RowIndex).Tag, UltraGridRow)
                If CurrentCell.ColumnIndex < mDisplayColumns.Count Then activeKey = mDisplayColumns(CurrentCell.ColumnIndex).Key
            End If
            mPendingActivate = Nothing
            Dim firstShown As Integer = If(MyBase.Rows.Count > 0, FirstDisplayedScrollingRowIndex, -1)

            ' Columns: band 0's shown columns; band 1's from the left in the same columns, under their own captions in a row above the child rows.
            Dim display As New List(Of DisplayColumn)
            For Each c As UltraGridColumn In VisibleColumns(band0)
                display.Add(New DisplayColumn With {.Key = c.Key, .Col0 = c})
            Next
            If band1 IsNot Nothing Then
                Dim cols1 As List(Of UltraGridColumn) = VisibleColumns(band1)
                For j As Integer = 0 To cols1.Count - 1
                    If j = display.Count Then display.Add(New DisplayColumn With {.Key = cols1(j).Key})
                    display(j).Col1 = cols1(j)
                Next
            End If

            ' Rows in the order shown.
            Dim shown As New List(Of UltraGridRow)
            If mFilterRow IsNot Nothing Then shown.Add(mFilterRow)
            If mTemplateRow IsNot Nothing AndAlso band0.AllowAddNew = AllowAddNew.TemplateOnTop Then shown.Add(mTemplateRow)
            AppendShown(mTopRows.Items, shown)
            If mTemplateRow IsNot Nothing AndAlso band0.AllowAddNew <> AllowAddNew.TemplateOnTop Then shown.Add(mTemplateRow)

            For Each dc As DisplayColumn In display
                dc.Kind = KindOf(dc, shown)
            Next

            ' Other columns start from the left: Mono's grid keeps its first shown column across Columns.Clear and
            ' fails to paint when it lies past the new ones; a scroll to 0 (as OnResize passes it on) resets it.
            If HorizontalScrollBar.Value > 0 AndAlso Not display.Select(Function(d) d.Key).SequenceEqual(mDisplayColumns.Select(Function(d) d.Key)) Then
                HorizontalScrollBar.Value = 0
                OnResize(EventArgs.Empty)
            End If
            MyBase.Rows.Clear()
            Columns.Clear()
            mDisplayColumns = display
            Dim anyEditable As Boolean = mFilterRow IsNot Nothing OrElse mTemplateRow IsNot Nothing
            For Each dc As DisplayColumn In display
                Dim gc As DataGridViewColumn = MakeColumn(dc)
                If Not gc.ReadOnly Then anyEditable = True
                Columns.Add(gc)
            Next

            Dim expandable As Boolean = band1 IsNot Nothing OrElse (mGroupBy.Count > 0 AndAlso GroupingAllowed())
            RowHeadersVisible = expandable OrElse mLayout.Override.RowSelectors = DefaultableBoolean.True OrElse band0.Override.RowSelectors = DefaultableBoolean.True
            If RowHeadersVisible Then RowHeadersWidth = Math.Max(If(band0.RowSelectorWidth > 0, band0.RowSelectorWidth, 28), 4)
            Dim mode As DataGridViewSelectionMode = If(anyEditable, If(RowHeadersVisible, DataGridViewSelectionMode.RowHeaderSelect, DataGridViewSelectionMode.CellSelect), DataGridViewSelectionMode.FullRowSelect)
            If SelectionMode <> mode Then SelectionMode = mode
            ScrollBars = If(mLayout.Scrollbars = UltraWinGrid.Scrollbars.None, Windows.Forms.ScrollBars.None, Windows.Forms.ScrollBars.Both)
            ApplyAppearances()

            ' The active row's place among the grid's rows, caption rows included.
            Dim index As Integer = -1
            If display.Count > 0 Then
                Dim gridRows As New List(Of DataGridViewRow)(shown.Count)
                For i As Integer = 0 To shown.Count - 1
                    If shown(i).Band.Index > 0 AndAlso (i = 0 OrElse shown(i - 1).Band.Index = 0) Then gridRows.Add(CaptionRow())
                    If shown(i) Is activeRow Then index = gridRows.Count
                    gridRows.Add(MakeRow(shown(i)))
                Next
                MyBase.Rows.AddRange(gridRows.ToArray())
            End If

            ' Back to where the user was, or no active row.
            If index >= 0 Then
                Dim col As Integer = display.FindIndex(Function(d) String.Equals(d.Key, activeKey, StringComparison.OrdinalIgnoreCase))
                If col < 0 Then col = 0
                CurrentCell = MyBase.Rows(index).Cells(col)
            Else
                CurrentCell = Nothing
                ClearSelection()
            End If
            If firstShown >= 0 AndAlso firstShown < MyBase.Rows.Count Then
                Try
                    FirstDisplayedScrollingRowIndex = firstShown
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub

        Private Sub AppendShown(list As List(Of UltraGridRow), shown As List(Of UltraGridRow))
            For Each r As UltraGridRow In list
                If r.FilteredOut Then Continue For
                Dim g As UltraGridGroupByRow = TryCast(r, UltraGridGroupByRow)
                If g IsNot Nothing AndAlso g.CountDataRows() = 0 Then Continue For
                shown.Add(r)
                If Not r.Expanded Then Continue For
                If g IsNot Nothing Then
                    AppendShown(g.Rows.Items, shown)
                ElseIf r.HasChild Then
                    AppendShown(r.Children, shown)
                End If
            Next
        End Sub

        ''' <summary>Check boxes, images, buttons and value lists get their own cells; a column whose values are pictures shows them.</summary>
        Private Function KindOf(dc As DisplayColumn, shown As List(Of UltraGridRow)) As CellKind
            Dim col As UltraGridColumn = If(dc.Col0, dc.Col1)
            Select Case col.Style
                Case ColumnStyle.Image : Return CellKind.Image
                Case ColumnStyle.Button : Return CellKind.Button
            End Select
            If col.ValueList IsNot Nothing Then Return CellKind.Combo
            For Each r As UltraGridRow In shown
                If Not r.IsDataRow Then Continue For
                Dim c As UltraGridColumn = If(r.Band.Index = 0, dc.Col0, dc.Col1)
                If c Is col AndAlso TypeOf r.GetValue(c) Is Image Then Return CellKind.Image
            Next
            If col.Style = ColumnStyle.CheckBox OrElse DataTypeOf(col) Is GetType(Boolean) Then Return CellKind.Check
            Return CellKind.Text
        End Function

        Private Function DataTypeOf(col As UltraGridColumn) As Type
            Dim table As DataTable = Nothing
            If col.Band.Index = 0 AndAlso mView IsNot Nothing Then table = mView.Table
            If col.Band.Index = 1 AndAlso col.Band.Relation IsNot Nothing Then table = col.Band.Relation.ChildTable
            If table IsNot Nothing AndAlso col.Key IsNot Nothing AndAlso table.Columns.Contains(col.Key) Then
                Dim t As Type = table.Columns(col.Key).DataType
                If t IsNot GetType(Object) OrElse col.DataType Is Nothing Then Return t
            End If
            Return If(col.DataType, GetType(Object))
        End Function

        Private Function MakeColumn(dc As DisplayColumn) As DataGridViewColumn
            Dim col As UltraGridColumn = If(dc.Col0, dc.Col1)
            Dim gc As DataGridViewColumn
            Select Case dc.Kind
                Case CellKind.Check
                    gc = New DataGridViewCheckBoxColumn
                Case CellKind.Image
                    Dim ic As New DataGridViewImageColumn
                    ic.DefaultCellStyle.NullValue = Nothing
                    ic.ImageLayout = DataGridViewImageCellLayout.Normal
                    gc = ic
                Case CellKind.Button
                    gc = New DataGridViewButtonColumn
                Case CellKind.Combo
                    ' The cells hold the entries' texts: Mono's combo cell neither shows a value member's text nor edits it.
                    Dim cc As New DataGridViewComboBoxColumn
                    cc.Items.AddRange(col.ValueList.ValueListItems.Select(Function(v) CObj(v.DisplayText)).ToArray())
                    cc.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
                    gc = cc
                Case Else
                    Dim tc As New DataGridViewTextBoxColumn
                    If col.MaxLength > 0 Then tc.MaxInputLength = col.MaxLength
                    Dim t As Type = DataTypeOf(col)
                    If t IsNot GetType(Object) Then tc.ValueType = t
                    tc.DefaultCellStyle.Format = FormatFor(col)
                    If IsNumericType(t) Then tc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    gc = tc
            End Select
            gc.Name = dc.Key
            gc.HeaderText = col.CaptionText
            gc.Width = Math.Max(Math.Max(col.Width, If(dc.Col1 Is Nothing, 0, dc.Col1.Width)), 5)
            gc.SortMode = DataGridViewColumnSortMode.Programmatic
            If col.SortDirection <> 0 AndAlso col.Band.Index = 0 Then
                gc.HeaderCell.SortGlyphDirection = If(col.SortDirection > 0, SortOrder.Ascending, SortOrder.Descending)
            End If
            gc.ReadOnly = Not ((dc.Col0 IsNot Nothing AndAlso dc.Col0.Editable) OrElse (dc.Col1 IsNot Nothing AndAlso dc.Col1.Editable))
            If col.HasCellAppearance Then
                Select Case col.CellAppearance.TextHAlign
                    Case HAlign.Left : gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Case HAlign.Center : gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case HAlign.Right : gc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End Select
                If Not col.CellAppearance.BackColor.IsEmpty Then gc.DefaultCellStyle.BackColor = col.CellAppearance.BackColor
                If Not col.CellAppearance.ForeColor.IsEmpty Then gc.DefaultCellStyle.ForeColor = col.CellAppearance.ForeColor
            End If
            Return gc
        End Function

        Private Function MakeRow(r As UltraGridRow) As DataGridViewRow
            Dim gr As New DataGridViewRow
            gr.Tag = r
            If r.IsGroupByRow OrElse r.HasChild Then gr.HeaderCell.Value = If(r.Expanded, "-", "+")
            For i As Integer = 0 To mDisplayColumns.Count - 1
                gr.Cells.Add(MakeCell(r, i))
            Next
            If r.Band.Index > 0 Then gr.DefaultCellStyle.BackColor = Color.FromArgb(235, 242, 250)
            If r.IsAddRow Then gr.DefaultCellStyle.BackColor = AppearanceBack(mLayout.Override.TemplateAddRowAppearance, SystemColors.ControlLight)
            Return gr
        End Function

        ''' <summary>Band 1's captions, above a parent's child rows.</summary>
        Private Function CaptionRow() As DataGridViewRow
            Dim gr As New DataGridViewRow
            For Each dc As DisplayColumn In mDisplayColumns
                gr.Cells.Add(New DataGridViewTextBoxCell With {.Value = If(dc.Col1 Is Nothing, "", dc.Col1.CaptionText), .ValueType = GetType(String), .ReadOnly = True})
            Next
            gr.DefaultCellStyle.BackColor = ColumnHeadersDefaultCellStyle.BackColor
            gr.DefaultCellStyle.ForeColor = ColumnHeadersDefaultCellStyle.ForeColor
            gr.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Return gr
        End Function

        ''' <summary>The cell of a row in a column: the column's kind of cell, a picture cell for a picture, a plain one where the row has no such column.</summary>
        Private Function MakeCell(r As UltraGridRow, i As Integer) As DataGridViewCell
            Dim col As UltraGridColumn = ColumnFor(r, i)
            Dim cell As DataGridViewCell
            Select Case r.Kind
                Case RowKind.GroupBy
                    cell = New DataGridViewTextBoxCell
                    cell.ReadOnly = True
                    Return cell
                Case RowKind.Filter
                    cell = New DataGridViewTextBoxCell With {.Value = If(col Is Nothing, Nothing, col.FilterText)}
                    cell.ReadOnly = col Is Nothing OrElse Not col.Filterable
                    cell.Style.BackColor = SystemColors.Info
                    Return cell
            End Select
            If col Is Nothing Then
                cell = New DataGridViewTextBoxCell
                cell.ReadOnly = True
                Return cell
            End If
            Dim raw As Object = r.GetValue(col)
            Dim parentCol As UltraGridColumn = mDisplayColumns(i).Col0
            If TypeOf raw Is Image Then
                cell = New DataGridViewImageCell With {.Value = raw}
            ElseIf r.Band.Index > 0 AndAlso parentCol IsNot Nothing AndAlso Not String.Equals(parentCol.Key, col.Key, StringComparison.OrdinalIgnoreCase) Then
                ' A child's field in a column of another of its parent's fields: its own text.
                cell = New DataGridViewTextBoxCell With {.Value = FormatValue(col, raw), .ValueType = GetType(String)}
            Else
                cell = DirectCast(Columns(i).CellTemplate.Clone(), DataGridViewCell)
                Select Case mDisplayColumns(i).Kind
                    Case CellKind.Check
                        cell.Value = ToBool(raw)
                    Case CellKind.Image
                        cell.Value = NoImage
                    Case CellKind.Combo
                        Dim item As ValueListItem = If(col.ValueList Is Nothing, Nothing, col.ValueList.FindByDataValue(raw))
                        If item IsNot Nothing Then cell.Value = item.DisplayText
                    Case CellKind.Button
                        cell.Value = FormatValue(col, raw)
                    Case Else
                        cell.Value = raw
                End Select
            End If
            If Not col.Editable OrElse TypeOf cell Is DataGridViewImageCell Then cell.ReadOnly = True
            Return cell
        End Function

        ' An empty picture for image cells without one (Mono draws a "missing" mark for Nothing).
        Private Shared ReadOnly NoImage As New Bitmap(1, 1)

        Private Shared Function ToBool(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            If IsNumber(v) Then Return Convert.ToDouble(v) <> 0
            Dim b As Boolean
            If Boolean.TryParse(v.ToString(), b) Then Return b
            Return v.ToString().Length > 0
        End Function

        Private Shared Function AppearanceBack(a As Appearance, fallback As Color) As Color
            If a Is Nothing OrElse a.BackColor.IsEmpty Then Return fallback
            Return a.BackColor
        End Function

        Private Sub ApplyAppearances()
            Dim o As UltraGridOverride = mLayout.Override
            If mLayout.Appearance IsNot Nothing AndAlso Not mLayout.Appearance.BackColor.IsEmpty Then BackgroundColor = mLayout.Appearance.BackColor
            For Each a As Appearance In {o.RowAppearance, o.CellAppearance}
                If a Is Nothing Then Continue For
                If Not a.BackColor.IsEmpty Then DefaultCellStyle.BackColor = a.BackColor
                If Not a.ForeColor.IsEmpty Then DefaultCellStyle.ForeColor = a.ForeColor
            Next
            If o.HeaderAppearance IsNot Nothing AndAlso Not o.HeaderAppearance.BackColor.IsEmpty Then
                EnableHeadersVisualStyles = False
                ColumnHeadersDefaultCellStyle.BackColor = o.HeaderAppearance.BackColor
                If Not o.HeaderAppearance.ForeColor.IsEmpty Then ColumnHeadersDefaultCellStyle.ForeColor = o.HeaderAppearance.ForeColor
            End If
            If o.ActiveRowAppearance IsNot Nothing Then
                If Not o.ActiveRowAppearance.BackColor.IsEmpty Then DefaultCellStyle.SelectionBackColor = o.ActiveRowAppearance.BackColor
                If Not o.ActiveRowAppearance.ForeColor.IsEmpty Then DefaultCellStyle.SelectionForeColor = o.ActiveRowAppearance.ForeColor
            End If
        End Sub

        ''' <summary>Group-by rows are drawn across the whole row: sign, column caption, value and row count.</summary>
        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            Dim g As UltraGridGroupByRow = Nothing
            If e.RowIndex >= 0 AndAlso e.RowIndex < MyBase.Rows.Count Then g = TryCast(MyBase.Rows(e.RowIndex).Tag, UltraGridGroupByRow)
            If g Is Nothing Then
                MyBase.OnRowPrePaint(e)
                Return
            End If
            Dim left As Integer = e.RowBounds.Left + If(RowHeadersVisible, RowHeadersWidth, 0)
            Dim rect As New Rectangle(left, e.RowBounds.Top, Math.Max(e.RowBounds.Right - left, 0), e.RowBounds.Height)
            Dim back As Color = AppearanceBack(mLayout.Override.GroupByRowAppearance, SystemColors.ControlLight)
            If (e.State And DataGridViewElementStates.Selected) <> 0 Then back = DefaultCellStyle.SelectionBackColor
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, rect)
            End Using
            Dim text As String = New String(" "c, g.Level * 4) & If(g.Expanded, "− ", "+ ") & g.Description
            Using f As New Font(Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, text, f, rect, If((e.State And DataGridViewElementStates.Selected) <> 0, DefaultCellStyle.SelectionForeColor, ForeColor),
                                      TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            End Using
            e.Graphics.DrawLine(SystemPens.ControlDark, rect.Left, rect.Bottom - 1, rect.Right, rect.Bottom - 1)
            If RowHeadersVisible Then e.PaintHeader(True)
            e.Handled = True
        End Sub

#End Region

#Region "Activation and selection"

        Friend Function GetSelectedRows() As List(Of UltraGridRow)
            EnsureDisplay()
            Dim result As New List(Of UltraGridRow)
            For Each gr As DataGridViewRow In MyBase.Rows
                If gr.Selected Then
                    Dim r As UltraGridRow = TryCast(gr.Tag, UltraGridRow)
                    If r IsNot Nothing Then result.Add(r)
                End If
            Next
            Return result
        End Function

        Friend Sub ActivateRow(row As UltraGridRow)
            ActivateCell(row, Nothing)
        End Sub

        Friend Sub ActivateCell(row As UltraGridRow, col As UltraGridColumn)
            EnsureModel()
            Dim p As UltraGridRow = row.ParentRow
            While p IsNot Nothing
                If Not p.Expanded Then p.Expanded = True
                p = p.ParentRow
            End While
            If row.FilteredOut Then Return
            EnsureDisplay()
            For i As Integer = 0 To MyBase.Rows.Count - 1
                If MyBase.Rows(i).Tag Is row Then
                    Dim c As Integer = 0
                    If col IsNot Nothing Then
                        c = mDisplayColumns.FindIndex(Function(d) d.Col0 Is col OrElse d.Col1 Is col)
                    ElseIf CurrentCell IsNot Nothing Then
                        c = CurrentCell.ColumnIndex
                    End If
                    If c < 0 OrElse c >= Columns.Count Then c = 0
                    If Columns.Count > 0 Then
                        CurrentCell = MyBase.Rows(i).Cells(c)
                        If SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
                            ClearSelection()
                            MyBase.Rows(i).Selected = True
                        End If
                    End If
                    Return
                End If
            Next
        End Sub

#End Region

#Region "User actions"

        Private Function RowAt(index As Integer) As UltraGridRow
            If index < 0 OrElse index >= MyBase.Rows.Count Then Return Nothing
            Return TryCast(MyBase.Rows(index).Tag, UltraGridRow)
        End Function

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            If mBusy = 0 Then
                Dim r As UltraGridRow = RowAt(e.RowIndex)
                If r Is Nothing OrElse r.IsGroupByRow Then
                    e.Cancel = True
                Else
                    ' The rows stay as they are while the handler reads ActiveCell (a rebuild now would take the cell away).
                    Dim ce As New CancelEventArgs
                    mBusy += 1
                    Try
                        RaiseEvent BeforeEnterEditMode(Me, ce)
                    Finally
                        mBusy -= 1
                    End Try
                    If ce.Cancel Then e.Cancel = True
                End If
            End If
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse mBusy > 0 Then Return
            Dim cell As DataGridViewCell = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim col As UltraGridColumn = ColumnFor(RowAt(e.RowIndex), e.ColumnIndex)
            If Not cell.ReadOnly AndAlso (TypeOf cell Is DataGridViewTextBoxCell OrElse TypeOf cell Is DataGridViewComboBoxCell) AndAlso col IsNot Nothing AndAlso
               (col.EffectiveCellClickAction = CellClickAction.Edit OrElse col.EffectiveCellClickAction = CellClickAction.EditAndSelectText) Then
                If BeginEdit(col.EffectiveCellClickAction = CellClickAction.EditAndSelectText) Then mEditClick = Date.Now
            End If
        End Sub

        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            If e.Control Is mEditor Then Return
            If mEditor IsNot Nothing Then RemoveHandler mEditor.MouseDown, AddressOf Editor_MouseDown
            If TypeOf mEditor Is ComboBox Then RemoveHandler DirectCast(mEditor, ComboBox).SelectedIndexChanged, AddressOf Editor_Changed
            mEditor = e.Control
            AddHandler mEditor.MouseDown, AddressOf Editor_MouseDown
            If TypeOf mEditor Is ComboBox Then AddHandler DirectCast(mEditor, ComboBox).SelectedIndexChanged, AddressOf Editor_Changed
        End Sub

        ''' <summary>An entry chosen in a value list's cell is the cell's new value (Mono's combo editor does not tell the grid).</summary>
        Private Sub Editor_Changed(sender As Object, e As EventArgs)
            If IsCurrentCellInEditMode AndAlso sender Is EditingControl Then NotifyCurrentCellDirty(True)
        End Sub

        ''' <summary>The second click of a double-click lands on the editor that the first click opened: it is still a double-click on the row.</summary>
        Private Sub Editor_MouseDown(sender As Object, e As MouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse CurrentCell Is Nothing Then Return
            If (Date.Now - mEditClick).TotalMilliseconds > SystemInformation.DoubleClickTime Then Return
            mEditClick = Date.MinValue
            Dim r As UltraGridRow = RowAt(CurrentCell.RowIndex)
            BeginInvoke(New MethodInvoker(Sub()
                                              EndEdit()
                                              DoubleClickOn(r)
                                          End Sub))
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso (TypeOf CurrentCell Is DataGridViewCheckBoxCell OrElse TypeOf CurrentCell Is DataGridViewComboBoxCell) Then
                CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            MyBase.OnCellValidating(e)
            If mBusy > 0 OrElse e.Cancel OrElse Not IsCurrentCellInEditMode Then Return
            Dim r As UltraGridRow = RowAt(e.RowIndex)
            Dim col As UltraGridColumn = ColumnFor(r, e.ColumnIndex)
            If col Is Nothing OrElse r.IsFilterRow Then Return
            Dim text As String = Convert.ToString(e.FormattedValue)
            Dim number As Double
            If text.Length = 0 OrElse Not Double.TryParse(text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, number) Then Return
            Dim bad As Boolean = (col.Style = ColumnStyle.DoubleNonNegative AndAlso number < 0) OrElse
                                 (col.MinValue IsNot Nothing AndAlso number < Convert.ToDouble(col.MinValue)) OrElse
                                 (col.MaxValue IsNot Nothing AndAlso number > Convert.ToDouble(col.MaxValue))
            If bad Then
                e.Cancel = True
                MyBase.Rows(e.RowIndex).ErrorText = String.Format(Resources.GetString("DataErrorCellUpdateUnableToUpdateValue"), text)
            End If
        End Sub

        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso e.RowIndex < MyBase.Rows.Count Then MyBase.Rows(e.RowIndex).ErrorText = ""
            MyBase.OnCellEndEdit(e)
            If mDisplayDirty Then PostRebuild()
        End Sub

        ''' <summary>A changed cell goes back to the row's data (or the filter, or a new row from the template).</summary>
        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If mBusy > 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim r As UltraGridRow = RowAt(e.RowIndex)
            Dim col As UltraGridColumn = ColumnFor(r, e.ColumnIndex)
            If r Is Nothing OrElse col Is Nothing OrElse r.IsGroupByRow Then Return
            Dim value As Object = MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim item As ValueListItem = If(col.ValueList Is Nothing, Nothing, col.ValueList.FindByDisplayText(Convert.ToString(value)))
            If item IsNot Nothing Then value = item.DataValue
            mBusy += 1
            Try
                r.SetValue(col, value)
            Catch ex As Exception
                MessageBox.Show(FindForm(), String.Format(Resources.GetString("DataErrorCellUpdateUnableToUpdateValue"), ex.Message),
                                Resources.GetString("DataErrorMessageTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                DisplayChanged()
            Finally
                mBusy -= 1
            End Try
        End Sub

        ''' <summary>Typing in the template row adds a new row to the bound list.</summary>
        Friend Sub AddFromTemplate(template As UltraGridRow, col As UltraGridColumn, value As Object)
            Dim drv As DataRowView = mView.AddNew()
            Try
                Dim fresh As New UltraGridRow(Me, template.Band, RowKind.Data, drv)
                fresh.SetValue(col, value)
                drv.EndEdit()
            Catch
                drv.CancelEdit()
                Throw
            End Try
            mRowCache.Remove(drv.Row)
            mPendingActivate = GetRow(template.Band, drv)
            DataChanged()
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            If (e.Context And DataGridViewDataErrorContexts.Display) <> 0 OrElse (e.Context And DataGridViewDataErrorContexts.Formatting) <> 0 AndAlso Not IsCurrentCellInEditMode Then
                Return
            End If
            e.Cancel = True
            If e.RowIndex >= 0 AndAlso e.RowIndex < MyBase.Rows.Count Then
                MyBase.Rows(e.RowIndex).ErrorText = String.Format(Resources.GetString("DataErrorCellUpdateUnableToUpdateValue"), If(e.Exception Is Nothing, "", e.Exception.Message))
            End If
        End Sub

        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            If mBusy > 0 OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            ' A tick goes to the row at once (Mono's check box cell keeps it in editing until the cell is left).
            If TypeOf CurrentCell Is DataGridViewCheckBoxCell AndAlso IsCurrentCellInEditMode Then EndEdit()
            If TypeOf MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex) Is DataGridViewButtonCell Then
                Dim r As UltraGridRow = RowAt(e.RowIndex)
                Dim col As UltraGridColumn = ColumnFor(r, e.ColumnIndex)
                If r IsNot Nothing AndAlso col IsNot Nothing AndAlso r.IsDataRow Then RaiseEvent ClickCellButton(Me, New CellEventArgs(New UltraGridCell(r, col)))
            End If
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If mBusy = 0 Then DoubleClickOn(RowAt(e.RowIndex))
        End Sub

        Private Sub DoubleClickOn(r As UltraGridRow)
            If r Is Nothing Then Return
            If r.IsGroupByRow Then r.Expanded = Not r.Expanded
            RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(r))
        End Sub

        ''' <summary>A click on a row's header is a row header click (Mono's grid raises none).</summary>
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit As HitTestInfo = HitTest(e.X, e.Y)
            If hit.Type = DataGridViewHitTestType.RowHeader Then OnRowHeaderMouseClick(New DataGridViewCellMouseEventArgs(-1, hit.RowIndex, e.X, e.Y, e))
        End Sub

        Protected Overrides Sub OnRowHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnRowHeaderMouseClick(e)
            Dim r As UltraGridRow = RowAt(e.RowIndex)
            If r IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso (r.IsGroupByRow OrElse r.HasChild) Then r.Expanded = Not r.Expanded
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim r As UltraGridRow = If(CurrentCell Is Nothing OrElse IsCurrentCellInEditMode, Nothing, RowAt(CurrentCell.RowIndex))
            If r IsNot Nothing AndAlso (r.IsGroupByRow OrElse r.HasChild) Then
                If e.KeyCode = Keys.Add OrElse e.KeyCode = Keys.Oemplus OrElse (r.IsGroupByRow AndAlso e.KeyCode = Keys.Right) Then
                    r.Expanded = True : e.Handled = True : Return
                ElseIf e.KeyCode = Keys.Subtract OrElse e.KeyCode = Keys.OemMinus OrElse (r.IsGroupByRow AndAlso e.KeyCode = Keys.Left) Then
                    r.Expanded = False : e.Handled = True : Return
                End If
            End If
            MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>Left click sorts (when the header click action sorts); right click offers grouping and filtering.</summary>
        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If e.ColumnIndex < 0 OrElse e.ColumnIndex >= mDisplayColumns.Count Then Return
            Dim col As UltraGridColumn = mDisplayColumns(e.ColumnIndex).Col0
            If col Is Nothing Then Return
            If e.Button = MouseButtons.Left Then
                Dim action As HeaderClickAction = col.Band.HeaderClickAction
                If action <> HeaderClickAction.SortSingle AndAlso action <> HeaderClickAction.SortMulti Then Return
                EndEdit()
                Dim keep As Boolean = action = HeaderClickAction.SortMulti AndAlso (ModifierKeys And Keys.Control) = Keys.Control
                If Not keep Then
                    For Each other As UltraGridColumn In mSortOrder
                        If other IsNot col Then other.SortDirection = 0
                    Next
                    mSortOrder.RemoveAll(Function(c) c IsNot col)
                End If
                col.SortDirection = If(col.SortDirection = 1, -1, 1)
                If Not mSortOrder.Contains(col) Then mSortOrder.Add(col)
                DataChanged()
            ElseIf e.Button = MouseButtons.Right Then
                ' Grouping and header filtering are offered only through this right-click menu. In
                ' Infragistics' UltraGrid, users group by dragging headers into the group-by box
                ' and filter through the header's filter icon or the filter row.
                ShowHeaderMenu(col, PointToClient(Cursor.Position))
            End If
        End Sub

        Private Sub ShowHeaderMenu(col As UltraGridColumn, location As Point)
            Dim menu As ContextMenuStrip = HeaderMenu(col)
            If menu Is Nothing Then Return
            AddHandler menu.Closed, Sub() BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(Me, location)
        End Sub

        ''' <summary>The header's menu: group or ungroup by the column, the column's values to filter on (Nothing when it offers nothing).</summary>
        Private Function HeaderMenu(col As UltraGridColumn) As ContextMenuStrip
            Dim menu As New ContextMenuStrip
            If GroupingAllowed() AndAlso col.Groupable Then
                If mGroupBy.Contains(col) Then
                    menu.Items.Add("Togli il raggruppamento per " & col.CaptionText, Nothing, Sub() SetGrouping(col, False))
                Else
                    menu.Items.Add("Raggruppa per " & col.CaptionText, Nothing, Sub() SetGrouping(col, True))
                End If
                If mGroupBy.Count > 0 Then menu.Items.Add("Togli tutti i raggruppamenti", Nothing, Sub() SetGrouping(Nothing, False))
            End If
            If col.Filterable AndAlso col.Band.FilterUIType <> FilterUIType.FilterRow Then
                If menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator)
                Dim all As New ToolStripMenuItem(Resources.GetString("RowFilterDropDownAllItem"), Nothing, Sub() SetFilter(col, Nothing))
                all.Checked = String.IsNullOrEmpty(col.FilterText)
                menu.Items.Add(all)
                Dim texts As New SortedSet(Of String)(StringComparer.CurrentCultureIgnoreCase)
                For Each r As UltraGridRow In mRowCache.Values
                    If r.Band Is col.Band Then texts.Add(FormatValue(col, r.GetValue(col)))
                Next
                For Each t As String In texts.Take(500)
                    Dim text As String = t
                    Dim item As New ToolStripMenuItem(If(text.Length = 0, "(vuoto)", text), Nothing, Sub() SetFilter(col, text))
                    item.Checked = col.FilterExact AndAlso String.Equals(col.FilterText, text, StringComparison.CurrentCultureIgnoreCase) AndAlso col.FilterText IsNot Nothing
                    menu.Items.Add(item)
                Next
            ElseIf FilterActive() Then
                If menu.Items.Count > 0 Then menu.Items.Add(New ToolStripSeparator)
                menu.Items.Add(Resources.GetString("RowFilterDropDownAllItem"), Nothing, Sub() SetFilter(Nothing, Nothing))
            End If
            If menu.Items.Count = 0 Then
                menu.Dispose()
                Return Nothing
            End If
            Return menu
        End Function

        Private Sub SetGrouping(col As UltraGridColumn, group As Boolean)
            If col Is Nothing Then
                mGroupBy.Clear()
            ElseIf group Then
                If Not mGroupBy.Contains(col) Then mGroupBy.Add(col)
            Else
                mGroupBy.Remove(col)
            End If
            DataChanged()
        End Sub

        ''' <summary>Shows only rows whose text in the column is the given one; Nothing for the column clears it, for no column clears all.</summary>
        Private Sub SetFilter(col As UltraGridColumn, text As String)
            If col Is Nothing Then
                For Each c As UltraGridColumn In mLayout.BandList(0).Columns
                    c.FilterText = Nothing
                Next
            Else
                col.FilterText = text
                col.FilterExact = text IsNot Nothing
            End If
            DataChanged()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            If mBusy > 0 OrElse e.Column.Index >= mDisplayColumns.Count Then Return
            Dim dc As DisplayColumn = mDisplayColumns(e.Column.Index)
            For Each c As UltraGridColumn In {dc.Col0, dc.Col1}
                If c IsNot Nothing Then c.SetWidthSilently(e.Column.Width)
            Next
        End Sub

        ''' <summary>Puts the DataGridView's column order back into the grid columns (before a save).</summary>
        Friend Sub ReadBackColumnLayout()
            If mDisplayColumns.Count <> Columns.Count Then Return
            For i As Integer = 0 To Columns.Count - 1
                Dim dc As DisplayColumn = mDisplayColumns(i)
                If dc.Col0 IsNot Nothing Then dc.Col0.Header.SetPositionSilently(Columns(i).DisplayIndex)
            Next
        End Sub

#End Region

    End Class

End Namespace
