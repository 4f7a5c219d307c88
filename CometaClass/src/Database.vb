''' <summary>
''' Database holds the OleDb connection to one Access file of the program. Every command it runs,
''' and every Tabella it opens, goes inside the transaction begun with BeginTrans, if any.
''' </summary>
Public Class Database

    Private SalNome As String
    Private SalPercorso As String

    Public Connection As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' The transaction begun with BeginTrans, or Nothing when none is open.
    ''' </summary>
    Public Trans As System.Data.OleDb.OleDbTransaction
    ''' <summary>
    ''' "Access", or "MsSqlServer". Tabella reads it to write its keys and date literals.
    ''' </summary>
    Public Tipo As String = "Access"
    ''' <summary>
    ''' The Format pattern of date literals when Tipo is "MsSqlServer".
    ''' </summary>
    Public FormatoDataSql As String = "yyyyMMdd"

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Percorso is the folder, kept as given (Login passes it with its final "\"). Esclusivo opens
    ''' the file for this program only. A missing or broken file raises an error.
    ''' </summary>
    Public Sub Open(ByVal Nome As String, ByVal Percorso As String, ByVal Esclusivo As Boolean)

        Dim modo As String = IIf(Esclusivo, "12", "16")

        Connection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & System.IO.Path.Combine(Percorso, Nome) & "; Mode=" & modo & ";")
        Connection.Open()

        SalNome = Nome
        SalPercorso = Percorso
        Trans = Nothing

    End Sub

    ''' <summary>
    ''' A transaction still open is rolled back.
    ''' </summary>
    Public Sub Close()
        If Not Connection Is Nothing Then
            Connection.Close()
        End If
        Trans = Nothing
    End Sub

    Public ReadOnly Property Nome() As String
        Get
            Return SalNome
        End Get
    End Property

    Public ReadOnly Property Percorso() As String
        Get
            Return SalPercorso
        End Get
    End Property

    ''' <summary>
    ''' The rows are read at once into a Recordset that keeps no link to the database, so it can be
    ''' read while other commands and transactions run. TipoApertura is not used: every
    ''' Recordset is read-only.
    ''' </summary>
    Public Function OpenRecordset(ByVal Sql As String, Optional ByVal TipoApertura As String = "") As Recordset

        Dim ad As New System.Data.OleDb.OleDbDataAdapter
        Dim dt As New System.Data.DataTable

        ad.SelectCommand = New System.Data.OleDb.OleDbCommand(Sql, Connection, Trans)
        ad.Fill(dt)

        Return New Recordset(dt)

    End Function

    ''' <summary>
    ''' The Tabella is given the connection, this Database and its transaction, and the index rows
    ''' of its table (one table only, sorted so each index's fields are adjacent and in order), as
    ''' Tabella.OpenTable expects.
    ''' </summary>
    Public Function OpenTable(ByVal Nome As String, Optional ByVal TipoApertura As String = "") As Tabella

        Dim t As New Tabella
        Dim restrizioni() As Object = {Nothing, Nothing, Nothing, Nothing, Nome}

        t.Connection = Connection
        t.Database = Me
        t.Trans = Trans
        t.TipoDb = "Access"

        t.Schema = New System.Data.DataView(Connection.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Indexes, restrizioni))
        t.Schema.Sort = "INDEX_NAME, ORDINAL_POSITION"

        t.OpenTable(Nome, TipoApertura)

        Return t

    End Function

    Public Sub Execute(ByVal Sql As String)

        Dim cmd As New System.Data.OleDb.OleDbCommand(Sql, Connection, Trans)
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Some callers leave a transaction open after an error. That one is rolled back here, so
    ''' that a new one can begin.
    ''' </summary>
    Public Sub BeginTrans()
        If Not Trans Is Nothing Then
            RollBackTrans()
        End If
        Trans = Connection.BeginTransaction()
    End Sub

    Public Sub CommitTrans()
        Trans.Commit()
        Trans = Nothing
    End Sub

    Public Sub RollBackTrans()
        Trans.Rollback()
        Trans = Nothing
    End Sub

End Class
