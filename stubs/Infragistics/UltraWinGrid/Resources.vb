' Stands in for Infragistics.Win.UltraWinGrid (assembly Infragistics.Win.UltraWinGrid):
' Resources.Customizer, where a program puts its own texts for the grid's prompts.

Imports Infragistics.Shared

Namespace Infragistics.Win.UltraWinGrid

    Public NotInheritable Class Resources
        Private Shared ReadOnly mCustomizer As New ResourceCustomizer

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Customizer As ResourceCustomizer
            Get
                Return mCustomizer
            End Get
        End Property

        ''' <summary>The customized text for a grid prompt, or the built-in one.</summary>
        Friend Shared Function GetString(name As String) As String
            Dim builtIn As String
            Select Case name
                Case "DeleteSingleRowPrompt" : builtIn = "You have selected 1 row for deletion. Choose Yes to delete the row or No to exit."
                Case "DeleteSingleRowMessageTitle" : builtIn = "Delete Row"
                Case "RowFilterDropDownAllItem" : builtIn = "(All)"
                Case "DataErrorMessageTitle" : builtIn = "Data Error"
                Case "DataErrorCellUpdateUnableToUpdateValue" : builtIn = "Unable to update the data value: {0}"
                Case Else : builtIn = name
            End Select
            Return mCustomizer.GetString(name, builtIn)
        End Function
    End Class

End Namespace
