' Stands in for Infragistics.Win.UltraWinTabs (part of the Infragistics Win assembly): the
' tab layout styles the tab controls take.

Namespace Infragistics.Win.UltraWinTabs

    Public Enum TabLayoutStyle
        SingleRowAutoSize = 0
        SingleRowFixed = 1
        SingleRowSizeToFit = 2
        SingleRowCompressed = 3
        MultiRowAutoSize = 4
        MultiRowSizeToFit = 5
    End Enum

End Namespace
