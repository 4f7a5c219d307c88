' Part of the Infragistics stand-in (stubs/Infragistics/Controls): the common ground of its keyed
' collections (tools, toolbars, tabs, status panels).

Namespace Infragistics.Shared

    ''' <summary>Items found by position or, ignoring case, by their Key; a missing key throws.</summary>
    Public MustInherit Class KeyedItems(Of T As Class)
        Implements IEnumerable(Of T)

        Protected ReadOnly mList As New List(Of T)
        Private ReadOnly mWhat As String

        ''' <param name="what">The kind of item, for the message of a missing key.</param>
        Protected Sub New(what As String)
            mWhat = what
        End Sub

        Protected MustOverride Function KeyOf(item As T) As String

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return mList(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As T
            Get
                Dim found As T = Find(key)
                If found Is Nothing Then Throw New KeyNotFoundException(mWhat & " not found: " & key)
                Return found
            End Get
        End Property

        Friend Function Find(key As String) As T
            For Each i As T In mList
                If String.Equals(KeyOf(i), key, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return mList.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

End Namespace
