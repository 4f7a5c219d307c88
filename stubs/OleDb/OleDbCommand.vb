' Stands in for System.Data.OleDb's OleDbCommand and its parameters, run by SQLite through
' Mono.Data.Sqlite after the Jet SQL is translated (see JetSql.vb).

Imports System
Imports System.Collections.ObjectModel
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand

        Private mParameters As New OleDbParameterCollection

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public Property CommandTimeout As Integer = 30

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            CommandText = cmdText
            Me.Connection = connection
            Me.Transaction = transaction
        End Sub

        ''' <summary>Positional values for the ? marks of CommandText.</summary>
        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = Prepara("ExecuteNonQuery")
                Dim n As Integer = c.ExecuteNonQuery()
                ' A changed table can change which columns hold dates.
                If Regex.IsMatch(CommandText, "^\s*(CREATE|ALTER|DROP)\b", RegexOptions.IgnoreCase) Then Connection.SchemaCambiato()
                Return n
            End Using
        End Function

        ''' <summary>
        ''' The SQLite command for this one. As with OleDb, a connection with a pending transaction
        ''' runs only commands that carry it; a completed transaction counts as none.
        ''' </summary>
        Friend Function Prepara(ByVal metodo As String) As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(metodo & " requires an open and available Connection.")
            End If
            Dim t As OleDbTransaction = Transaction
            If t IsNot Nothing AndAlso t.Connection Is Nothing Then t = Nothing
            If Connection.Attiva IsNot Nothing AndAlso t Is Nothing Then
                Throw New InvalidOperationException(metodo & " requires the command to have a transaction when the connection assigned to the command is in a pending local transaction. The Transaction property of the command has not been initialized.")
            End If
            If t IsNot Nothing AndAlso t IsNot Connection.Attiva Then
                Throw New InvalidOperationException("The transaction is either not associated with the current connection or has been completed.")
            End If

            Dim c As New SqliteCommand(JetSql.Traduci(CommandText, Connection.ColonneData()), Connection.Sqlite)
            If t IsNot Nothing Then c.Transaction = t.Sqlite
            c.CommandTimeout = CommandTimeout
            For Each p As OleDbParameter In mParameters
                c.Parameters.Add(New SqliteParameter() With {.Value = JetSql.DaScrivere(p.Value)})
            Next
            Return c
        End Function

    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String = ""
        Public Property Value As Object
        ''' <summary>The DataRow column whose value OleDbDataAdapter.Update puts here.</summary>
        Public Property SourceColumn As String = ""
        Public Property SourceVersion As DataRowVersion = DataRowVersion.Current
    End Class

    Public Class OleDbParameterCollection
        Inherits Collection(Of OleDbParameter)
    End Class

End Namespace
