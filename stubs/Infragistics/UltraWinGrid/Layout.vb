' Stands in for Infragistics.Win.UltraWinGrid (assembly Infragistics.Win.UltraWinGrid):
' the layout of a grid - DisplayLayout with its Override, GroupByBox, Bands and their
' Columns - and the XML file a layout is saved to and loaded from.

Imports System.Xml
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>The settings of a grid: look, bands, columns, value lists; every change is shown by the grid.</summary>
    Public Class UltraGridLayout
        Private ReadOnly mGrid As UltraGrid
        Private ReadOnly mOverride As UltraGridOverride
        Private ReadOnly mGroupByBox As GroupByBox
        Private ReadOnly mBands As BandsCollection
        Private ReadOnly mValueLists As New ValueListsCollection
        Private mViewStyleBand As ViewStyleBand
        Private mScrollbars As Scrollbars

        Friend Sub New(grid As UltraGrid)
            mGrid = grid
            mOverride = New UltraGridOverride(Me)
            mGroupByBox = New GroupByBox(Me)
            mBands = New BandsCollection(Me)
        End Sub

        Friend ReadOnly Property Grid As UltraGrid
            Get
                Return mGrid
            End Get
        End Property

        Friend Sub NotifyChanged()
            If mGrid IsNot Nothing Then mGrid.LayoutChanged()
        End Sub

        ''' <summary>
        ''' In this stub these layout settings are only stored, and setting them does not notify the
        ''' grid. The UltraGrid layout applies its appearance, border, caption, scroll-region and
        ''' scroll settings to the display.
        ''' </summary>
        Public Property Appearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle

        Public Property ViewStyleBand As ViewStyleBand
            Get
                Return mViewStyleBand
            End Get
            Set(value As ViewStyleBand)
                mViewStyleBand = value : NotifyChanged()
            End Set
        End Property

        Public Property Scrollbars As Scrollbars
            Get
                Return mScrollbars
            End Get
            Set(value As Scrollbars)
                mScrollbars = value : NotifyChanged()
            End Set
        End Property

        Public ReadOnly Property Override As UltraGridOverride
            Get
                Return mOverride
            End Get
        End Property

        Public ReadOnly Property GroupByBox As GroupByBox
            Get
                Return mGroupByBox
            End Get
        End Property

        ''' <summary>Band 0 is the bound list; band 1 appears once its table has a child relation.</summary>
        Public ReadOnly Property Bands As BandsCollection
            Get
                If mGrid IsNot Nothing Then mGrid.SyncBands()
                Return mBands
            End Get
        End Property

        Friend ReadOnly Property BandList As BandsCollection
            Get
                Return mBands
            End Get
        End Property

        Public ReadOnly Property ValueLists As ValueListsCollection
            Get
                Return mValueLists
            End Get
        End Property

        ''' <summary>Writes the layout (view style, group-by box, per band and column: caption, width, hidden, position) to an XML file.</summary>
        Public Sub SaveAsXml(fileName As String)
            If mGrid IsNot Nothing Then mGrid.ReadBackColumnLayout()
            Dim doc As New XmlDocument
            Dim root As XmlElement = doc.CreateElement("UltraGridLayout")
            doc.AppendChild(root)
            root.SetAttribute("ViewStyleBand", mViewStyleBand.ToString())
            root.SetAttribute("GroupByBoxHidden", mGroupByBox.Hidden.ToString())
            For Each band As UltraGridBand In mBands
                Dim be As XmlElement = doc.CreateElement("Band")
                be.SetAttribute("Index", band.Index.ToString())
                For Each col As UltraGridColumn In band.Columns
                    Dim ce As XmlElement = doc.CreateElement("Column")
                    ce.SetAttribute("Key", If(col.Key, ""))
                    If col.Header.Caption IsNot Nothing Then ce.SetAttribute("Caption", col.Header.Caption)
                    ce.SetAttribute("Width", col.Width.ToString())
                    ce.SetAttribute("Hidden", col.Hidden.ToString())
                    ce.SetAttribute("VisiblePosition", col.Header.VisiblePosition.ToString())
                    be.AppendChild(ce)
                Next
                root.AppendChild(be)
            Next
            doc.Save(fileName)
        End Sub

        ''' <summary>Reads a file written by SaveAsXml and applies it; columns are matched by key, keys not present are skipped.</summary>
        Public Sub LoadFromXml(fileName As String)
            Dim doc As New XmlDocument
            doc.Load(fileName)
            Dim root As XmlElement = doc.DocumentElement
            ' The root must be this stub's own UltraGridLayout element. A file written by
            ' Infragistics' SaveAsXml, which serializes the whole layout in its own format, is
            ' refused here with a FormatException.
            If root Is Nothing OrElse root.Name <> "UltraGridLayout" Then Throw New FormatException("Not a grid layout file: " & fileName)
            If root.HasAttribute("ViewStyleBand") Then ViewStyleBand = CType([Enum].Parse(GetType(ViewStyleBand), root.GetAttribute("ViewStyleBand")), ViewStyleBand)
            If root.HasAttribute("GroupByBoxHidden") Then mGroupByBox.Hidden = Boolean.Parse(root.GetAttribute("GroupByBoxHidden"))
            For Each be As XmlElement In root.SelectNodes("Band")
                Dim index As Integer = Integer.Parse(be.GetAttribute("Index"))
                If index >= mBands.Count Then Continue For
                Dim band As UltraGridBand = mBands(index)
                For Each ce As XmlElement In be.SelectNodes("Column")
                    Dim col As UltraGridColumn = band.Columns.Find(ce.GetAttribute("Key"))
                    If col Is Nothing Then Continue For
                    If ce.HasAttribute("Caption") Then col.Header.Caption = ce.GetAttribute("Caption")
                    If ce.HasAttribute("Width") Then col.Width = Integer.Parse(ce.GetAttribute("Width"))
                    If ce.HasAttribute("Hidden") Then col.Hidden = Boolean.Parse(ce.GetAttribute("Hidden"))
                    If ce.HasAttribute("VisiblePosition") Then col.Header.VisiblePosition = Integer.Parse(ce.GetAttribute("VisiblePosition"))
                Next
            Next
            NotifyChanged()
        End Sub
    End Class

    ''' <summary>Default settings for the rows, cells and headers of a layout or of one band.</summary>
    Public Class UltraGridOverride
        Private ReadOnly mLayout As UltraGridLayout
        Private mCellClickAction As CellClickAction
        Private mHeaderClickAction As HeaderClickAction
        Private mRowSelectors, mAllowUpdate, mAllowRowFiltering As DefaultableBoolean
        Private mAllowAddNew As AllowAddNew
        Private mFilterUIType As FilterUIType
        Private mRowSelectorWidth As Integer

        Friend Sub New(layout As UltraGridLayout)
            mLayout = layout
        End Sub

        Private Sub Changed()
            If mLayout IsNot Nothing Then mLayout.NotifyChanged()
        End Sub

        ''' <summary>
        ''' In this stub the appearances, borders, padding, header style and data-error setting are
        ''' only stored, and setting them does not notify the grid. UltraGrid applies these override
        ''' settings to the rows, cells and headers it draws.
        ''' </summary>
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property RowAppearance As Appearance
        Public Property TemplateAddRowAppearance As Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellPadding As Integer
        Public Property HeaderStyle As HeaderStyle
        Public Property SupportDataErrorInfo As SupportDataErrorInfo

        Public Property CellClickAction As CellClickAction
            Get
                Return mCellClickAction
            End Get
            Set(value As CellClickAction)
                mCellClickAction = value : Changed()
            End Set
        End Property

        Public Property HeaderClickAction As HeaderClickAction
            Get
                Return mHeaderClickAction
            End Get
            Set(value As HeaderClickAction)
                mHeaderClickAction = value : Changed()
            End Set
        End Property

        Public Property RowSelectors As DefaultableBoolean
            Get
                Return mRowSelectors
            End Get
            Set(value As DefaultableBoolean)
                mRowSelectors = value : Changed()
            End Set
        End Property

        Public Property RowSelectorWidth As Integer
            Get
                Return mRowSelectorWidth
            End Get
            Set(value As Integer)
                mRowSelectorWidth = value : Changed()
            End Set
        End Property

        Public Property AllowUpdate As DefaultableBoolean
            Get
                Return mAllowUpdate
            End Get
            Set(value As DefaultableBoolean)
                mAllowUpdate = value : Changed()
            End Set
        End Property

        Public Property AllowRowFiltering As DefaultableBoolean
            Get
                Return mAllowRowFiltering
            End Get
            Set(value As DefaultableBoolean)
                mAllowRowFiltering = value : Changed()
            End Set
        End Property

        Public Property AllowAddNew As AllowAddNew
            Get
                Return mAllowAddNew
            End Get
            Set(value As AllowAddNew)
                mAllowAddNew = value : Changed()
            End Set
        End Property

        Public Property FilterUIType As FilterUIType
            Get
                Return mFilterUIType
            End Get
            Set(value As FilterUIType)
                mFilterUIType = value : Changed()
            End Set
        End Property
    End Class

    ''' <summary>The box above the rows that grouping is done from; Hidden turns grouping off.</summary>
    Public Class GroupByBox
        Private ReadOnly mLayout As UltraGridLayout
        Private mHidden As Boolean

        Friend Sub New(layout As UltraGridLayout)
            mLayout = layout
        End Sub

        ''' <summary>
        ''' In this stub the group-by box appearances and border style are only stored, and setting
        ''' them does not notify the grid. UltraGrid draws the box with them.
        ''' </summary>
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property PromptAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle

        Public Property Hidden As Boolean
            Get
                Return mHidden
            End Get
            Set(value As Boolean)
                mHidden = value : mLayout.NotifyChanged()
            End Set
        End Property
    End Class

    Public Class BandsCollection
        Implements IEnumerable(Of UltraGridBand)

        Private ReadOnly mLayout As UltraGridLayout
        Private ReadOnly mList As New List(Of UltraGridBand)

        Friend Sub New(layout As UltraGridLayout)
            mLayout = layout
            mList.Add(New UltraGridBand(layout, 0))
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                Return mList(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>Keeps band 1 for the given child relation (or drops it when there is none).</summary>
        Friend Sub SetChild(relation As DataRelation)
            ' This stub keeps at most one child band, for the single relation passed in, so
            ' grandchild rows get no band. UltraGrid creates a band for every child relation at
            ' every depth of the data source.
            If relation Is Nothing Then
                If mList.Count > 1 Then mList.RemoveRange(1, mList.Count - 1)
            ElseIf mList.Count < 2 OrElse mList(1).Relation IsNot relation Then
                If mList.Count > 1 Then mList.RemoveRange(1, mList.Count - 1)
                Dim band As New UltraGridBand(mLayout, 1)
                band.Relation = relation
                mList.Add(band)
            End If
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridBand) Implements IEnumerable(Of UltraGridBand).GetEnumerator
            Return mList.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    ''' <summary>One level of rows: band 0 holds the bound rows, band 1 the child rows of a relation.</summary>
    Public Class UltraGridBand
        Private ReadOnly mLayout As UltraGridLayout
        Private ReadOnly mIndex As Integer
        Private ReadOnly mColumns As ColumnsCollection
        Private ReadOnly mOverride As UltraGridOverride
        Private ReadOnly mGroups As GroupsCollection

        Friend Sub New(layout As UltraGridLayout, index As Integer)
            mLayout = layout
            mIndex = index
            mColumns = New ColumnsCollection(Me)
            mOverride = New UltraGridOverride(layout)
            mGroups = New GroupsCollection(Me)
        End Sub

        Friend Property Relation As DataRelation

        ''' <summary>The table whose fields the band shows, once bound.</summary>
        Friend Property Table As DataTable

        Friend ReadOnly Property Layout As UltraGridLayout
            Get
                Return mLayout
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return mIndex
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnsCollection
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property Override As UltraGridOverride
            Get
                Return mOverride
            End Get
        End Property

        Public ReadOnly Property Groups As GroupsCollection
            Get
                Return mGroups
            End Get
        End Property

        ''' <summary>Number of lines a row of the band takes; rows are always drawn on one line here.</summary>
        Public Property LevelCount As Integer = 1

        ''' <summary>The band's own setting, or the layout's where the band's is Default (0 in every override enum).</summary>
        Friend Function Resolve(Of T As Structure)(getter As Func(Of UltraGridOverride, T)) As T
            Dim v As T = getter(mOverride)
            If v.Equals(CType(Nothing, T)) Then v = getter(mLayout.Override)
            Return v
        End Function

        Friend ReadOnly Property AllowUpdate As Boolean
            Get
                Return Resolve(Function(o) o.AllowUpdate) <> DefaultableBoolean.False
            End Get
        End Property

        Friend ReadOnly Property AllowAddNew As AllowAddNew
            Get
                Return Resolve(Function(o) o.AllowAddNew)
            End Get
        End Property

        Friend ReadOnly Property FilterUIType As FilterUIType
            Get
                Return Resolve(Function(o) o.FilterUIType)
            End Get
        End Property

        Friend ReadOnly Property HeaderClickAction As HeaderClickAction
            Get
                Return Resolve(Function(o) o.HeaderClickAction)
            End Get
        End Property

        Friend ReadOnly Property RowSelectorWidth As Integer
            Get
                Return If(mOverride.RowSelectorWidth > 0, mOverride.RowSelectorWidth, mLayout.Override.RowSelectorWidth)
            End Get
        End Property
    End Class

    ''' <summary>The columns of a band, in the order they were added, then the data source's other fields.</summary>
    Public Class ColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Private ReadOnly mBand As UltraGridBand
        Private ReadOnly mList As New List(Of UltraGridColumn)

        Friend Sub New(band As UltraGridBand)
            mBand = band
        End Sub

        ''' <summary>Adds a column; give it its Key to tie it to the data field of that name.</summary>
        Public Function Add() As UltraGridColumn
            Return Add(Nothing)
        End Function

        ''' <summary>
        ''' This stub adds the column without checking the key against the existing columns, so two
        ''' columns can share a key and Find returns the first. UltraGrid throws when a column key
        ''' already exists in the band.
        ''' </summary>
        Friend Function Add(key As String) As UltraGridColumn
            Dim col As New UltraGridColumn(mBand, key)
            mList.Add(col)
            mBand.Layout.NotifyChanged()
            Return col
        End Function

        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Dim col As UltraGridColumn = Find(key)
                If col Is Nothing Then Throw New ArgumentException("Key not found: " & key, NameOf(key))
                Return col
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return Indexed()(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function Exists(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function

        Friend Function IndexOf(col As UltraGridColumn) As Integer
            Return Indexed().IndexOf(col)
        End Function

        ''' <summary>The order of Index: a bound band's fields in the order of its table, then the unbound columns.</summary>
        Private Function Indexed() As List(Of UltraGridColumn)
            Dim table As DataTable = mBand.Table
            If table Is Nothing Then Return mList
            Dim bound As Func(Of UltraGridColumn, Boolean) = Function(c) c.Key IsNot Nothing AndAlso table.Columns.Contains(c.Key)
            Return mList.Where(bound).OrderBy(Function(c) table.Columns(c.Key).Ordinal).Concat(mList.Where(Function(c) Not bound(c))).ToList()
        End Function

        Friend Function Find(key As String) As UltraGridColumn
            If key Is Nothing Then Return Nothing
            For Each col As UltraGridColumn In mList
                If String.Equals(col.Key, key, StringComparison.OrdinalIgnoreCase) Then Return col
            Next
            Return Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return mList.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    Public Class ColumnHeader
        Private ReadOnly mColumn As UltraGridColumn
        Private mCaption As String
        Private mVisiblePosition As Integer = -1

        Friend Sub New(column As UltraGridColumn)
            mColumn = column
        End Sub

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return mColumn
            End Get
        End Property

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value : mColumn.Changed()
            End Set
        End Property

        Friend Sub SetPositionSilently(value As Integer)
            mVisiblePosition = value
        End Sub

        ''' <summary>Place among the shown columns; -1 keeps the column order.</summary>
        Friend Property VisiblePosition As Integer
            Get
                ' VisiblePosition is Friend in this stub, so code outside this assembly changes it
                ' only through LoadFromXml. In UltraGrid the header's VisiblePosition is public.
                Return mVisiblePosition
            End Get
            Set(value As Integer)
                mVisiblePosition = value : mColumn.Changed()
            End Set
        End Property
    End Class

    ''' <summary>A column of a band: tied by Key to the field of the bound rows, or unbound.</summary>
    Public Class UltraGridColumn
        Private ReadOnly mBand As UltraGridBand
        Private ReadOnly mHeader As ColumnHeader
        Private mKey As String
        Private mWidth As Integer = 100
        Private mHidden As Boolean
        Private mStyle As ColumnStyle
        Private mCellClickAction As CellClickAction
        Private mAllowRowFiltering, mAllowGroupBy As DefaultableBoolean
        Private mCellAppearance As Appearance
        Private mFormat As String
        Private mMaxLength As Integer
        Private mValueList As ValueList
        Private mButtonDisplayStyle As ButtonDisplayStyle

        Friend Sub New(band As UltraGridBand, key As String)
            mBand = band
            mKey = key
            mHeader = New ColumnHeader(Me)
        End Sub

        Friend Sub Changed()
            mBand.Layout.NotifyChanged()
        End Sub

        ' What the user set through the grid: a filter, the sort direction (1 up, -1 down).
        Friend FilterText As String
        Friend FilterExact As Boolean
        Friend SortDirection As Integer

        Friend ReadOnly Property Band As UltraGridBand
            Get
                Return mBand
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return mBand.Columns.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property Header As ColumnHeader
            Get
                Return mHeader
            End Get
        End Property

        Public Property Key As String
            Get
                Return mKey
            End Get
            Set(value As String)
                mKey = value : Changed()
            End Set
        End Property

        Friend Sub SetWidthSilently(value As Integer)
            mWidth = value
        End Sub

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value : Changed()
            End Set
        End Property

        Public Property Hidden As Boolean
            Get
                Return mHidden
            End Get
            Set(value As Boolean)
                mHidden = value : Changed()
            End Set
        End Property

        Public Property Style As ColumnStyle
            Get
                Return mStyle
            End Get
            Set(value As ColumnStyle)
                mStyle = value : Changed()
            End Set
        End Property

        Public Property CellClickAction As CellClickAction
            Get
                Return mCellClickAction
            End Get
            Set(value As CellClickAction)
                mCellClickAction = value : Changed()
            End Set
        End Property

        Public Property AllowRowFiltering As DefaultableBoolean
            Get
                Return mAllowRowFiltering
            End Get
            Set(value As DefaultableBoolean)
                mAllowRowFiltering = value : Changed()
            End Set
        End Property

        Public Property AllowGroupBy As DefaultableBoolean
            Get
                Return mAllowGroupBy
            End Get
            Set(value As DefaultableBoolean)
                mAllowGroupBy = value : Changed()
            End Set
        End Property

        ''' <summary>Decides the group a row falls in when the rows are grouped by this column.</summary>
        Public Property GroupByEvaluator As IGroupByEvaluator

        Public ReadOnly Property CellAppearance As Appearance
            Get
                If mCellAppearance Is Nothing Then
                    mCellAppearance = New Appearance
                    AddHandler mCellAppearance.Changed, Sub(s, e) Changed()
                End If
                Return mCellAppearance
            End Get
        End Property

        Friend ReadOnly Property HasCellAppearance As Boolean
            Get
                Return mCellAppearance IsNot Nothing
            End Get
        End Property

        ''' <summary>The type values of an unbound column take, and that sorting and filtering follow.</summary>
        Public Property DataType As Type

        ''' <summary>A .NET format string for the shown value, e.g. "#.00".</summary>
        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = value : Changed()
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return mMaxLength
            End Get
            Set(value As Integer)
                mMaxLength = value : Changed()
            End Set
        End Property

        ''' <summary>Edited values above this are refused.</summary>
        Public Property MaxValue As Object
        ''' <summary>Edited values below this are refused.</summary>
        Public Property MinValue As Object

        Public Property ValueList As ValueList
            Get
                Return mValueList
            End Get
            Set(value As ValueList)
                mValueList = value : Changed()
            End Set
        End Property

        Public Property ButtonDisplayStyle As ButtonDisplayStyle
            Get
                Return mButtonDisplayStyle
            End Get
            Set(value As ButtonDisplayStyle)
                mButtonDisplayStyle = value : Changed()
            End Set
        End Property

        Public Property FilterOperandStyle As FilterOperandStyle

        ''' <summary>The header group the column is shown under.</summary>
        Public Property Group As UltraGridGroup

        Friend ReadOnly Property CaptionText As String
            Get
                Return If(mHeader.Caption, If(mKey, ""))
            End Get
        End Property

        Friend ReadOnly Property EffectiveCellClickAction As CellClickAction
            Get
                Dim v As CellClickAction = mCellClickAction
                If v = CellClickAction.Default Then v = mBand.Override.CellClickAction
                If v = CellClickAction.Default Then v = mBand.Layout.Override.CellClickAction
                Return v
            End Get
        End Property

        ''' <summary>Whether the user may change the column's cells.</summary>
        Friend ReadOnly Property Editable As Boolean
            Get
                If Not mBand.AllowUpdate Then Return False
                Select Case EffectiveCellClickAction
                    Case CellClickAction.RowSelect, CellClickAction.CellSelect : Return False
                End Select
                Return mStyle <> ColumnStyle.Image
            End Get
        End Property

        Friend ReadOnly Property Filterable As Boolean
            Get
                Dim v As DefaultableBoolean = mAllowRowFiltering
                If v = DefaultableBoolean.Default Then v = mBand.Resolve(Function(o) o.AllowRowFiltering)
                Return v = DefaultableBoolean.True
            End Get
        End Property

        Friend ReadOnly Property Groupable As Boolean
            Get
                Return mAllowGroupBy <> DefaultableBoolean.False AndAlso mStyle <> ColumnStyle.Button
            End Get
        End Property
    End Class

    ''' <summary>A header group of a band that columns can be put under.</summary>
    Public Class UltraGridGroup
        Friend Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
    End Class

    Public Class GroupsCollection

        Private ReadOnly mBand As UltraGridBand
        Private ReadOnly mList As New List(Of UltraGridGroup)

        Friend Sub New(band As UltraGridBand)
            mBand = band
        End Sub

        Public Function Add(key As String) As UltraGridGroup
            If Exists(key) Then Throw New ArgumentException("Key already exists: " & key, NameOf(key))
            Dim g As New UltraGridGroup(key)
            mList.Add(g)
            Return g
        End Function

        Public Function Exists(key As String) As Boolean
            Return mList.Exists(Function(g) String.Equals(g.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Default Public ReadOnly Property Item(key As String) As UltraGridGroup
            Get
                Dim g As UltraGridGroup = mList.Find(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
                If g Is Nothing Then Throw New ArgumentException("Key not found: " & key, NameOf(key))
                Return g
            End Get
        End Property
    End Class

End Namespace
