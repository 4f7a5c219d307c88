' Lets a java.util.Enumeration be walked with For Each. GetEnumerator hands the stored enumeration
' to a new EnumerationWrapper, whose MoveNext pulls elements through hasMoreElements and
' nextElement.
Namespace SOLNEREXZip
	Friend Class EnumerationAdapter
		Implements IEnumerable

		Private _Method As java.util.Enumeration

		Public Sub New(ByVal Method As java.util.Enumeration)
			_Method = Method
		End Sub

		Private Class EnumerationWrapper
			Implements IEnumerator

			Private _Method As java.util.Enumeration
			Private _Wrapped As java.util.Enumeration
			Private _Current As Object

			Public Sub New(ByVal Method As java.util.Enumeration)
				_Method = Method
			End Sub

			Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
				Get
					Return _Current
				End Get
			End Property
			''' <summary>
			''' On the first call _Wrapped is still Nothing, so Reset attaches it. Current keeps the
			''' last element read and stays Nothing until a call returns True.
			''' </summary>
			Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
				If _Wrapped Is Nothing Then
					Me.Reset()
				End If

				Dim HasMore As Boolean = _Wrapped.hasMoreElements

				If HasMore = True Then
					_Current = _Wrapped.nextElement
				End If

				Return HasMore
			End Function
			Public Sub Reset() Implements System.Collections.IEnumerator.Reset
				_Wrapped = _Method
			End Sub
		End Class

		Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return New EnumerationWrapper(_Method)
		End Function
	End Class
End Namespace
