' Stands in for Infragistics.Shared (the Infragistics shared assembly): ResourceCustomizer,
' which keeps the texts a program puts in place of a control library's own strings.

Namespace Infragistics.Shared

    ''' <summary>Texts by resource name that replace the built-in ones of a control library.</summary>
    Public Class ResourceCustomizer
        Private ReadOnly mStrings As New Dictionary(Of String, String)(StringComparer.Ordinal)

        Public Sub SetCustomizedString(resourceName As String, customizedText As String)
            mStrings(resourceName) = customizedText
        End Sub

        ''' <summary>The text set for the name, or Nothing when none was set.</summary>
        Public Function GetCustomizedString(resourceName As String) As String
            Dim text As String = Nothing
            If mStrings.TryGetValue(resourceName, text) Then Return text
            Return Nothing
        End Function

        ''' <summary>The text set for the name, or the given built-in text.</summary>
        Public Function GetString(resourceName As String, builtIn As String) As String
            Return If(GetCustomizedString(resourceName), builtIn)
        End Function
    End Class

End Namespace
