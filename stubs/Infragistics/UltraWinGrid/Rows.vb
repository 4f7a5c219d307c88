' Stands in for Infragistics.Win.UltraWinGrid (assembly Infragistics.Win.UltraWinGrid):
' the rows a grid shows - data rows of band 0 and band 1, group-by rows, the filter row and
' the template add row - with their cells, and the row collections the forms read.

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>Decides the groups rows fall in when a grid is grouped by a column.</summary>
    Public Interface IGroupByEvaluator
        ''' <summary>The value rows are grouped on; groupbyRow.Value holds the row's cell value when called.</summary>
        Function GetGroupByValue(groupbyRow As UltraGridGroupByRow, row As UltraGridRow) As Object
        ''' <summary>Whether the row belongs in the group even though its group value differs.</summary>
        Function DoesGroupContainRow(groupbyRow As UltraGridGroupByRow, row As UltraGridRow) As Boolean
    End Interface

    Friend Enum RowKind
        Data
        GroupBy
        Filter
        TemplateAdd
    End Enum

    ''' <summary>A row of the grid. Data rows stand for one DataRowView of the bound list.</summary>
    Public Class UltraGridRow
        Friend ReadOnly Grid As UltraGrid
        Friend ReadOnly Kind As RowKind
        Private ReadOnly mBand As UltraGridBand
        Private mCells As CellsCollection
        Friend ReadOnly Unbound As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend ListIndex As Integer = -1
        Friend Children As List(Of UltraGridRow)
        Friend FilteredOut As Boolean

        Friend Sub New(grid As UltraGrid, band As UltraGridBand, kind As RowKind, listObject As DataRowView)
            Me.Grid = grid
            mBand = band
            Me.Kind = kind
            Me.ListObject = listObject
        End Sub

        ''' <summary>The DataRowView the row shows (Nothing for group-by, filter and template rows).</summary>
        Friend Property ListObject As DataRowView

        Public ReadOnly Property Band As UltraGridBand
            Get
                Return mBand
            End Get
        End Property

        ''' <summary>Place among its sibling rows; -1 for the filter row and the template add row.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Grid.EnsureModel()
                Return ListIndex
            End Get
        End Property

        Friend Property ParentRow As UltraGridRow

        ''' <summary>The row's cells; Nothing on a group-by row.</summary>
        Public ReadOnly Property Cells As CellsCollection
            Get
                If Kind = RowKind.GroupBy Then Return Nothing
                If mCells Is Nothing Then mCells = New CellsCollection(Me)
                Return mCells
            End Get
        End Property

        Public ReadOnly Property IsDataRow As Boolean
            Get
                Return Kind = RowKind.Data
            End Get
        End Property

        Public ReadOnly Property IsAddRow As Boolean
            Get
                Return Kind = RowKind.TemplateAdd
            End Get
        End Property

        Friend ReadOnly Property IsFilterRow As Boolean
            Get
                Return Kind = RowKind.Filter
            End Get
        End Property

        Friend ReadOnly Property IsGroupByRow As Boolean
            Get
                Return Kind = RowKind.GroupBy
            End Get
        End Property

        Friend ReadOnly Property HasChild As Boolean
            Get
                Return Children IsNot Nothing AndAlso Children.Count > 0
            End Get
        End Property

        ''' <summary>Whether the child rows (or the rows of a group) are shown.</summary>
        Friend Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(value As Boolean)
                If mExpanded = value Then Return
                mExpanded = value
                Dim g As UltraGridGroupByRow = TryCast(Me, UltraGridGroupByRow)
                If g IsNot Nothing Then Grid.GroupExpandedChanged(g)
                Grid.DisplayChanged()
            End Set
        End Property
        Private mExpanded As Boolean

        Friend Sub SetExpandedSilently(value As Boolean)
            mExpanded = value
        End Sub

        ''' <summary>Makes the row the active row, showing it if it is inside a collapsed group or parent.</summary>
        Public Sub Activate()
            Grid.ActivateRow(Me)
        End Sub

        ''' <summary>Deletes the row's data; with displayPrompt the user is asked first.</summary>
        Public Function Delete(displayPrompt As Boolean) As Boolean
            If ListObject Is Nothing Then Return False
            If displayPrompt Then
                Dim answer As DialogResult = MessageBox.Show(Grid.FindForm(), UltraWinGrid.Resources.GetString("DeleteSingleRowPrompt"),
                    UltraWinGrid.Resources.GetString("DeleteSingleRowMessageTitle"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If answer <> DialogResult.Yes Then Return False
            End If
            ' Editing ends first, or the grid would keep showing the rows until it does.
            If Grid.IsCurrentCellInEditMode AndAlso Not Grid.EndEdit() Then Grid.CancelEdit()
            ListObject.Delete()
            Grid.DataChanged()
            Return True
        End Function

        ''' <summary>The value of a column of this row: the data field, an unbound value, or the filter text.</summary>
        Friend Function GetValue(col As UltraGridColumn) As Object
            Select Case Kind
                Case RowKind.Filter
                    Return If(col.FilterText, CObj(DBNull.Value))
                Case RowKind.GroupBy, RowKind.TemplateAdd
                    Return DBNull.Value
            End Select
            Dim key As String = If(col.Key, "")
            If ListObject IsNot Nothing AndAlso ListObject.Row.Table.Columns.Contains(key) Then
                If ListObject.Row.RowState = DataRowState.Deleted Then Return DBNull.Value
                Return ListObject(key)
            End If
            Dim v As Object = Nothing
            If Unbound.TryGetValue(key, v) Then Return v
            Return DBNull.Value
        End Function

        Friend Sub SetValue(col As UltraGridColumn, value As Object)
            If value Is Nothing Then value = DBNull.Value
            Select Case Kind
                Case RowKind.Filter
                    col.FilterText = If(TypeOf value Is DBNull, Nothing, value.ToString())
                    col.FilterExact = False
                    Grid.DataChanged()
                    Return
                Case RowKind.GroupBy
                    Throw New InvalidOperationException("A group-by row has no cells.")
                Case RowKind.TemplateAdd
                    Grid.AddFromTemplate(Me, col, value)
                    Return
            End Select
            Dim key As String = If(col.Key, "")
            If ListObject IsNot Nothing AndAlso ListObject.Row.Table.Columns.Contains(key) Then
                Dim dc As DataColumn = ListObject.Row.Table.Columns(key)
                If Not TypeOf value Is DBNull AndAlso Not dc.DataType.IsInstanceOfType(value) AndAlso dc.DataType IsNot GetType(Object) Then
                    If TypeOf value Is String AndAlso CStr(value).Length = 0 Then
                        value = DBNull.Value
                    ElseIf dc.DataType Is GetType(Date) AndAlso TypeOf value Is String AndAlso CStr(value).All(AddressOf Char.IsDigit) Then
                        ' Digits typed in a date cell fill the short date's mask in order, as the date editor takes them (10122026 is 10/12/2026).
                        Dim letters As New String(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.Where(AddressOf Char.IsLetter).ToArray())
                        value = Date.ParseExact(CStr(value), letters, Globalization.CultureInfo.CurrentCulture)
                    Else
                        value = Convert.ChangeType(value, dc.DataType)
                    End If
                End If
                ListObject.Row(dc) = value
            Else
                Unbound(key) = value
                Grid.DisplayChanged()
            End If
        End Sub
    End Class

    ''' <summary>The header row of a group when the rows are grouped by a column.</summary>
    Public Class UltraGridGroupByRow
        Inherits UltraGridRow

        Private ReadOnly mColumn As UltraGridColumn
        Private ReadOnly mRows As RowsCollection

        Friend Sub New(grid As UltraGrid, band As UltraGridBand, column As UltraGridColumn, value As Object)
            MyBase.New(grid, band, RowKind.GroupBy, Nothing)
            mColumn = column
            Me.Value = value
            mRows = New RowsCollection(grid, New List(Of UltraGridRow))
        End Sub

        Friend Level As Integer
        Friend Path As String

        ''' <summary>The value the rows of the group share.</summary>
        Public Property Value As Object

        Friend ReadOnly Property Column As UltraGridColumn
            Get
                Return mColumn
            End Get
        End Property

        ''' <summary>The rows (or the next level of groups) in this group.</summary>
        Friend ReadOnly Property Rows As RowsCollection
            Get
                Return mRows
            End Get
        End Property

        Friend ReadOnly Property Description As String
            Get
                Return mColumn.CaptionText & ": " & UltraGrid.FormatValue(mColumn, Value) & " (" & CountDataRows().ToString() & ")"
            End Get
        End Property

        Friend Function CountDataRows() As Integer
            Dim n As Integer = 0
            For Each r As UltraGridRow In mRows.Items
                Dim g As UltraGridGroupByRow = TryCast(r, UltraGridGroupByRow)
                If g IsNot Nothing Then
                    n += g.CountDataRows()
                ElseIf Not r.FilteredOut Then
                    n += 1
                End If
            Next
            Return n
        End Function
    End Class

    ''' <summary>A cell: one column of one row.</summary>
    Public Class UltraGridCell
        Private ReadOnly mRow As UltraGridRow
        Private ReadOnly mColumn As UltraGridColumn

        Friend Sub New(row As UltraGridRow, column As UltraGridColumn)
            mRow = row
            mColumn = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return mColumn
            End Get
        End Property

        Public Property Value As Object
            Get
                Return mRow.GetValue(mColumn)
            End Get
            Set(value As Object)
                mRow.SetValue(mColumn, value)
            End Set
        End Property

        ''' <summary>The value as the grid shows it (the value list's text, the column's format).</summary>
        Public ReadOnly Property Text As String
            Get
                Return UltraGrid.FormatValue(mColumn, Value)
            End Get
        End Property
    End Class

    ''' <summary>The cells of a row, by column key or by column index in the band.</summary>
    Public Class CellsCollection

        Private ReadOnly mRow As UltraGridRow

        Friend Sub New(row As UltraGridRow)
            mRow = row
        End Sub

        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(mRow, mRow.Band.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridCell
            Get
                Return New UltraGridCell(mRow, mRow.Band.Columns(index))
            End Get
        End Property
    End Class

    ''' <summary>Rows of one level: the grid's top rows (groups when grouped), a group's rows, a row's children.</summary>
    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly mGrid As UltraGrid
        Private mList As List(Of UltraGridRow)

        Friend Sub New(grid As UltraGrid, list As List(Of UltraGridRow))
            mGrid = grid
            mList = list
        End Sub

        Friend Property Items As List(Of UltraGridRow)
            Get
                Return mList
            End Get
            Set(value As List(Of UltraGridRow))
                mList = value
            End Set
        End Property

        Private ReadOnly Property Current As List(Of UltraGridRow)
            Get
                mGrid.EnsureModel()
                Return mList
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return Current(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Current.Count
            End Get
        End Property

        ''' <summary>The data rows under this collection that pass the filters, in the order shown, groups left out.</summary>
        Public Function GetFilteredInNonGroupByRows() As UltraGridRow()
            Dim result As New List(Of UltraGridRow)
            Collect(Current, result)
            Return result.ToArray()
        End Function

        Private Shared Sub Collect(list As List(Of UltraGridRow), result As List(Of UltraGridRow))
            For Each r As UltraGridRow In list
                Dim g As UltraGridGroupByRow = TryCast(r, UltraGridGroupByRow)
                If g IsNot Nothing Then
                    Collect(g.Rows.Items, result)
                ElseIf r.IsDataRow AndAlso Not r.FilteredOut Then
                    result.Add(r)
                End If
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return Current.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The rows the user has selected.</summary>
    Public Class SelectedRowsCollection
        Private ReadOnly mGrid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            mGrid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mGrid.GetSelectedRows().Count
            End Get
        End Property
    End Class

    ''' <summary>What is selected in a grid.</summary>
    Public Class Selected
        Private ReadOnly mRows As SelectedRowsCollection

        Friend Sub New(grid As UltraGrid)
            mRows = New SelectedRowsCollection(grid)
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
            Get
                Return mRows
            End Get
        End Property
    End Class

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs

        Public Sub New(row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell As UltraGridCell
    End Class

    Public Delegate Sub InitializeLayoutEventHandler(sender As Object, e As InitializeLayoutEventArgs)
    Public Delegate Sub DoubleClickRowEventHandler(sender As Object, e As DoubleClickRowEventArgs)
    Public Delegate Sub CellEventHandler(sender As Object, e As CellEventArgs)

End Namespace
