''' <summary>
''' Recordset holds the rows of one select, read at once by Database.OpenRecordset. It is read-only
''' and keeps no link to the database. After opening it stands on the first row.
''' </summary>
Public Class Recordset

    Private Dati As System.Data.DataTable
    ''' <summary>
    ''' Zero-based position in Dati. Equal to the row count when past the last row.
    ''' </summary>
    Private Riga As Integer

    ''' <summary>
    ''' An empty Recordset, at Eof. Callers make one and then assign the result of OpenRecordset.
    ''' </summary>
    Public Sub New()
        Me.New(New System.Data.DataTable)
    End Sub

    Friend Sub New(ByVal Tabella As System.Data.DataTable)
        Dati = Tabella
        Riga = 0
    End Sub

    ''' <summary>
    ''' The raw value of the field in the current row, DBNull.Value for NULL.
    ''' </summary>
    Default Public ReadOnly Property Campi(ByVal Nome As String) As Object
        Get
            Return Dati.Rows(Riga)(Nome)
        End Get
    End Property

    ''' <summary>
    ''' Indice is zero-based, in the order of the select's columns.
    ''' </summary>
    Default Public ReadOnly Property Campi(ByVal Indice As Integer) As Object
        Get
            Return Dati.Rows(Riga)(Indice)
        End Get
    End Property

    ''' <summary>
    ''' True when there are no rows, or after moving past the last one.
    ''' </summary>
    Public ReadOnly Property Eof() As Boolean
        Get
            Return Riga >= Dati.Rows.Count
        End Get
    End Property

    Public Sub Close()
        Dati = Nothing
    End Sub

    Public Sub MoveFirst()
        Riga = 0
    End Sub

    Public Sub MoveNext()
        If Riga < Dati.Rows.Count Then
            Riga += 1
        End If
    End Sub

    ''' <summary>
    ''' Goes to row Posizione, counted from the first row and starting at 0, not from the current one.
    ''' </summary>
    Public Sub Move(ByVal Posizione As Integer)
        Riga = Posizione
    End Sub

    ''' <summary>
    ''' The first row of the whole Recordset that matches the filter, in DataTable.Select syntax
    ''' (for example "Codice = 5 AND Progressivo = 2"), or Nothing. The current row does not move.
    ''' </summary>
    Public Function FindRow(ByVal Filtro As String) As System.Data.DataRow
        Dim trovate() As System.Data.DataRow = Dati.Select(Filtro)
        If trovate.Length = 0 Then
            Return Nothing
        End If
        Return trovate(0)
    End Function

End Class
