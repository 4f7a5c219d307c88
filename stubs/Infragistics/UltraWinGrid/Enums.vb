' Stands in for Infragistics.Win.UltraWinGrid (assembly Infragistics.Win.UltraWinGrid):
' the enumerations that Antiriciclaggio's designers and forms set on the grid. They are kept as plain
' values; UltraGrid reads the ones it acts on (click actions, styles, filtering, adding).

Namespace Infragistics.Win.UltraWinGrid

    Public Enum ViewStyleBand
        [Default] = 0
        OutlookGroupBy = 1
    End Enum

    Public Enum ScrollStyle
        [Default] = 0
        Immediate = 1
    End Enum

    Public Enum ScrollBounds
        [Default] = 0
        ScrollToFill = 1
    End Enum

    Public Enum Scrollbars
        [Default] = 0
        None = 1
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        Edit = 1
        RowSelect = 2
        CellSelect = 3
        EditAndSelectText = 4
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        SortSingle = 1
        SortMulti = 2
    End Enum

    Public Enum FilterUIType
        [Default] = 0
        HeaderIcons = 1
        FilterRow = 2
    End Enum

    Public Enum FilterOperandStyle
        [Default] = 0
        Combo = 1
    End Enum

    Public Enum ColumnStyle
        [Default] = 0
        CheckBox = 1
        Image = 2
        Button = 3
        DropDownList = 4
        [Date] = 5
        Currency = 6
        [Double] = 7
        DoubleNonNegative = 8
        DoubleWithThousandsSeparator = 9
    End Enum

    Public Enum AllowAddNew
        [Default] = 0
        No = 1
        TemplateOnTop = 2
    End Enum

    Public Enum SupportDataErrorInfo
        [Default] = 0
        RowsAndCells = 1
    End Enum

    Public Enum ButtonDisplayStyle
        [Default] = 0
        Always = 1
    End Enum

End Namespace
