' Stands in for System.Data.OleDb's OleDbConnection, OleDbTransaction and OleDbSchemaGuid with the
' Jet 4.0 provider behind them (Mono's OleDb is not implemented). The .mdb file named by Data Source
' is a SQLite file, opened through Mono.Data.Sqlite; Provider, Mode and the password are ignored.

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private mConnectionString As String = ""
        Private mState As ConnectionState = ConnectionState.Closed
        Private mColonneData As HashSet(Of String)

        Friend Sqlite As SqliteConnection
        ''' <summary>The transaction begun and not yet committed or rolled back, or Nothing.</summary>
        Friend Attiva As OleDbTransaction

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return mConnectionString
            End Get
            Set(ByVal value As String)
                ' The string is kept without being parsed, even while the connection is open;
                ' OleDbConnection parses it when set and refuses a change while open.
                mConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return mState
            End Get
        End Property

        ''' <summary>
        ''' Fails, as Jet does, when the file is missing or is no database.
        ''' </summary>
        Public Sub Open()
            If mState = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = mConnectionString
            Dim percorso As String = CStr(b("Data Source"))
            If Path.DirectorySeparatorChar = "/"c Then percorso = percorso.Replace("\"c, "/"c)
            ' A missing file raises FileNotFoundException here, whereas OleDb reports it as an
            ' OleDbException with this message.
            If Not File.Exists(percorso) Then Throw New FileNotFoundException("Could not find file '" & percorso & "'.", percorso)

            Dim s As New SqliteConnectionStringBuilder()
            s.DataSource = percorso
            Sqlite = New SqliteConnection(s.ConnectionString)
            Sqlite.Open()
            Try
                Using c As New SqliteCommand("SELECT count(*) FROM sqlite_master", Sqlite)
                    c.ExecuteScalar()
                End Using
            Catch
                Sqlite.Dispose()
                Sqlite = Nothing
                ' A file that is not a database rethrows the SQLite exception, not the
                ' OleDbException that OleDb raises.
                Throw
            End Try
            mColonneData = Nothing
            mState = ConnectionState.Open
        End Sub

        ''' <summary>A transaction still pending is rolled back.</summary>
        Public Sub Close()
            If mState <> ConnectionState.Open Then Exit Sub
            If Attiva IsNot Nothing Then Attiva.Rollback()
            Sqlite.Dispose()
            Sqlite = Nothing
            mState = ConnectionState.Closed
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>Jet has one level of transactions: a second BeginTransaction fails.</summary>
        Public Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            If mState <> ConnectionState.Open Then Throw New InvalidOperationException("BeginTransaction requires an open and available Connection.")
            If Attiva IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            ' The isolationLevel argument is ignored, so SQLite's transaction starts with its own
            ' default; OleDb passes the requested level to the provider.
            Attiva = New OleDbTransaction(Me, Sqlite.BeginTransaction())
            Return Attiva
        End Function

        ''' <summary>
        ''' Only OleDbSchemaGuid.Indexes: the OLE DB INDEXES rowset. Restrictions are TABLE_CATALOG,
        ''' TABLE_SCHEMA, INDEX_NAME, TYPE and TABLE_NAME; INDEX_NAME and TABLE_NAME are applied.
        ''' The primary key is the index named PrimaryKey.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Indexes Then Throw New ArgumentException("Only the Indexes schema rowset is available.", "schema")
            Dim t As New DataTable("Indexes")
            Dim colonne As String() = {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "INDEX_CATALOG", "INDEX_SCHEMA", "INDEX_NAME",
                "PRIMARY_KEY", "UNIQUE", "CLUSTERED", "TYPE", "FILL_FACTOR", "INITIAL_SIZE", "NULLS", "SORT_BOOKMARKS", "AUTO_UPDATE",
                "NULL_COLLATION", "ORDINAL_POSITION", "COLUMN_NAME", "COLUMN_GUID", "COLUMN_PROPID", "COLLATION", "CARDINALITY", "PAGES",
                "FILTER_CONDITION", "INTEGRATED"}
            Dim tipi As Type() = {GetType(String), GetType(String), GetType(String), GetType(String), GetType(String), GetType(String),
                GetType(Boolean), GetType(Boolean), GetType(Boolean), GetType(Integer), GetType(Integer), GetType(Integer), GetType(Integer), GetType(Boolean), GetType(Boolean),
                GetType(Integer), GetType(Long), GetType(String), GetType(Guid), GetType(Long), GetType(Short), GetType(Decimal), GetType(Integer),
                GetType(String), GetType(Boolean)}
            For i As Integer = 0 To colonne.Length - 1
                t.Columns.Add(colonne(i), tipi(i))
            Next

            Dim soloIndice As String = Restrizione(restrictions, 2)
            Dim soloTabella As String = Restrizione(restrictions, 4)
            For Each tabella As String In Tabelle()
                If soloTabella IsNot Nothing AndAlso Not String.Equals(tabella, soloTabella, StringComparison.OrdinalIgnoreCase) Then Continue For
                For Each indice As KeyValuePair(Of String, List(Of String)) In Indici(tabella)
                    If soloIndice IsNot Nothing AndAlso Not String.Equals(indice.Key, soloIndice, StringComparison.OrdinalIgnoreCase) Then Continue For
                    Dim primaria As Boolean = indice.Key = "PrimaryKey"
                    For n As Integer = 0 To indice.Value.Count - 1
                        Dim r As DataRow = t.NewRow()
                        r("TABLE_NAME") = tabella
                        r("INDEX_NAME") = indice.Key
                        r("PRIMARY_KEY") = primaria
                        r("UNIQUE") = primaria OrElse Univoco(indice.Key)
                        r("CLUSTERED") = False
                        r("TYPE") = 1
                        r("ORDINAL_POSITION") = CLng(n + 1)
                        r("COLUMN_NAME") = indice.Value(n)
                        r("COLLATION") = CShort(1)
                        t.Rows.Add(r)
                    Next
                Next
            Next
            Return t
        End Function

        Private Shared Function Restrizione(ByVal restrictions As Object(), ByVal n As Integer) As String
            If restrictions Is Nothing OrElse restrictions.Length <= n OrElse restrictions(n) Is Nothing OrElse TypeOf restrictions(n) Is DBNull Then Return Nothing
            Return restrictions(n).ToString()
        End Function

        Private Function Tabelle() As List(Of String)
            Dim l As New List(Of String)
            Using c As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name", Sqlite)
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        l.Add(r.GetString(0))
                    End While
                End Using
            End Using
            Return l
        End Function

        ''' <summary>
        ''' The columns of a table: name, declared type, and position in the primary key (0 when
        ''' not in it).
        ''' </summary>
        Friend Function Colonne(ByVal tabella As String) As List(Of String())
            Dim l As New List(Of String())
            Using c As New SqliteCommand("PRAGMA table_info(" & Quota(tabella) & ")", Sqlite)
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        l.Add(New String() {Convert.ToString(r("name")), Convert.ToString(r("type")), Convert.ToString(r("pk")), Convert.ToString(r("notnull"))})
                    End While
                End Using
            End Using
            Return l
        End Function

        ''' <summary>The primary key columns in key order; empty when the table has none.</summary>
        Friend Function ChiavePrimaria(ByVal tabella As String) As List(Of String)
            Dim chiave As New SortedList(Of Integer, String)
            For Each c As String() In Colonne(tabella)
                If c(2) <> "0" Then chiave.Add(CInt(c(2)), c(0))
            Next
            Return New List(Of String)(chiave.Values)
        End Function

        ''' <summary>
        ''' True for a COUNTER column: SQLite numbers an INTEGER column by itself when it is the
        ''' only primary key column.
        ''' </summary>
        Friend Function Contatore(ByVal tabella As String, ByVal colonna As String) As Boolean
            Dim chiave As List(Of String) = ChiavePrimaria(tabella)
            If chiave.Count <> 1 OrElse Not String.Equals(chiave(0), colonna, StringComparison.OrdinalIgnoreCase) Then Return False
            For Each c As String() In Colonne(tabella)
                If String.Equals(c(0), colonna, StringComparison.OrdinalIgnoreCase) Then Return String.Equals(c(1), "INTEGER", StringComparison.OrdinalIgnoreCase)
            Next
            Return False
        End Function

        ''' <summary>PrimaryKey first, then the other indexes of the table by name, each with its columns in order.</summary>
        Private Function Indici(ByVal tabella As String) As List(Of KeyValuePair(Of String, List(Of String)))
            Dim l As New List(Of KeyValuePair(Of String, List(Of String)))
            Dim chiave As List(Of String) = ChiavePrimaria(tabella)
            If chiave.Count > 0 Then l.Add(New KeyValuePair(Of String, List(Of String))("PrimaryKey", chiave))
            Dim nomi As New List(Of String)
            Using c As New SqliteCommand("PRAGMA index_list(" & Quota(tabella) & ")", Sqlite)
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        If Convert.ToString(r("origin")) <> "pk" Then nomi.Add(Convert.ToString(r("name")))
                    End While
                End Using
            End Using
            nomi.Sort(StringComparer.OrdinalIgnoreCase)
            For Each nome As String In nomi
                Dim campi As New List(Of String)
                Using c As New SqliteCommand("PRAGMA index_info(" & Quota(nome) & ")", Sqlite)
                    Using r As SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            campi.Add(Convert.ToString(r("name")))
                        End While
                    End Using
                End Using
                l.Add(New KeyValuePair(Of String, List(Of String))(nome, campi))
            Next
            Return l
        End Function

        Private Function Univoco(ByVal indice As String) As Boolean
            Using c As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type = 'index' AND name = @n", Sqlite)
                c.Parameters.Add(New SqliteParameter("@n", indice))
                Dim sql As Object = c.ExecuteScalar()
                Return sql Is Nothing OrElse TypeOf sql Is DBNull OrElse CStr(sql).ToUpperInvariant().Contains("UNIQUE")
            End Using
        End Function

        Private Shared Function Quota(ByVal nome As String) As String
            Return "'" & nome.Replace("'", "''") & "'"
        End Function

        ''' <summary>The names of every DATETIME column of the database, read again after DDL.</summary>
        Friend Function ColonneData() As HashSet(Of String)
            If mColonneData Is Nothing Then
                mColonneData = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                For Each tabella As String In Tabelle()
                    For Each c As String() In Colonne(tabella)
                        If JetSql.TipoNet(c(1)) Is GetType(DateTime) Then mColonneData.Add(c(0))
                    Next
                Next
            End If
            Return mColonneData
        End Function

        Friend Sub SchemaCambiato()
            mColonneData = Nothing
        End Sub

    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Private mConnection As OleDbConnection
        Friend Sqlite As SqliteTransaction

        Friend Sub New(ByVal connection As OleDbConnection, ByVal sqlite As SqliteTransaction)
            mConnection = connection
            Me.Sqlite = sqlite
        End Sub

        ''' <summary>Nothing once the transaction is committed or rolled back.</summary>
        Public ReadOnly Property Connection As OleDbConnection
            Get
                Return mConnection
            End Get
        End Property

        Public Sub Commit()
            If mConnection Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            Sqlite.Commit()
            Fine()
        End Sub

        Public Sub Rollback()
            If mConnection Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            Sqlite.Rollback()
            Fine()
        End Sub

        Private Sub Fine()
            mConnection.Attiva = Nothing
            mConnection = Nothing
            Sqlite.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If mConnection IsNot Nothing Then Rollback()
        End Sub

    End Class

    Public NotInheritable Class OleDbSchemaGuid
        ''' <summary>
        ''' Only this rowset GUID is defined here, while OleDbSchemaGuid has many more.
        ''' </summary>
        Public Shared ReadOnly Indexes As New Guid("72d8c6ee-5ad0-4a0c-ac30-983055ee86f8")
    End Class

End Namespace
