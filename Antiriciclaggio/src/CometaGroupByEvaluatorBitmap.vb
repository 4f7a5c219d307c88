''' <summary>
''' Sorts grid rows into two groups, labelled "Sì" and "No". It takes the group-by row's value,
''' turns it into text with ToString, and returns "Sì" only when that text is exactly
''' "System.Drawing.Bitmap", so cells holding a bitmap image are grouped apart from all other
''' values.
''' </summary>
Public Class CometaGroupByEvaluatorBitmap
    Implements Infragistics.Win.UltraWinGrid.IGroupByEvaluator

    Private Function GetGroupByValue(ByVal groupbyRow As Infragistics.Win.UltraWinGrid.UltraGridGroupByRow, ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Object Implements Infragistics.Win.UltraWinGrid.IGroupByEvaluator.GetGroupByValue
        Dim returnVal As String
        Dim ImmagineSI As String = "Sì"
        Dim ImmagineNO As String = "No"

        Dim ImmagineSTRINGA As String = groupbyRow.Value.ToString
        Select Case ImmagineSTRINGA
            Case "System.Drawing.Bitmap"

                returnVal = ImmagineSI
            Case Else
                returnVal = ImmagineNO
        End Select
        GetGroupByValue = returnVal
    End Function

    Private Function DoesGroupContainRow(ByVal groupbyRow As Infragistics.Win.UltraWinGrid.UltraGridGroupByRow, ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow) As Boolean Implements Infragistics.Win.UltraWinGrid.IGroupByEvaluator.DoesGroupContainRow

    End Function
End Class
