' Stands in for System.Data.OleDb's OleDbDataAdapter and OleDbCommandBuilder: rows read from SQLite
' with the .NET types Jet gives its columns, and changed rows written back by key.

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property UpdateCommand As OleDbCommand
        Public Property DeleteCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Fill(Tabella(dataSet, srcTable))
        End Function

        ''' <summary>
        ''' Columns missing from the table are added; a table with a primary key has rows of equal
        ''' key overwritten, as DataAdapter.Fill does.
        ''' </summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim nomi As String() = Nothing
            Dim tipi As Type() = Nothing
            Dim righe As New List(Of Object())
            Leggi(nomi, tipi, righe)

            Dim mappa(nomi.Length - 1) As DataColumn
            For i As Integer = 0 To nomi.Length - 1
                If dataTable.Columns.Contains(nomi(i)) Then
                    mappa(i) = dataTable.Columns(nomi(i))
                Else
                    mappa(i) = dataTable.Columns.Add(nomi(i), tipi(i))
                End If
            Next
            dataTable.BeginLoadData()
            For Each riga As Object() In righe
                Dim valori(dataTable.Columns.Count - 1) As Object
                For i As Integer = 0 To nomi.Length - 1
                    valori(mappa(i).Ordinal) = JetSql.Converti(riga(i), mappa(i).DataType)
                Next
                dataTable.LoadDataRow(valori, True)
            Next
            dataTable.EndLoadData()
            Return righe.Count
        End Function

        ''' <summary>
        ''' The columns of the select with their types, and, for a select on one table, its
        ''' primary key, NOT NULL, text sizes and the COUNTER column as AutoIncrement.
        ''' </summary>
        Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType, ByVal srcTable As String) As DataTable()
            Dim t As DataTable = Tabella(dataSet, srcTable)
            Dim nomi As String() = Nothing
            Dim tipi As Type() = Nothing
            Leggi(nomi, tipi, Nothing)
            For i As Integer = 0 To nomi.Length - 1
                If Not t.Columns.Contains(nomi(i)) Then t.Columns.Add(nomi(i), tipi(i))
            Next

            Dim base As String = TabellaBase(SelectCommand.CommandText)
            If base IsNot Nothing Then
                Dim cn As OleDbConnection = SelectCommand.Connection
                For Each c As String() In cn.Colonne(base)
                    If Not t.Columns.Contains(c(0)) Then Continue For
                    Dim col As DataColumn = t.Columns(c(0))
                    col.AllowDBNull = c(3) = "0"
                    Dim dimensione As Match = Regex.Match(c(1), "\(\s*(\d+)\s*\)")
                    If col.DataType Is GetType(String) AndAlso dimensione.Success Then col.MaxLength = CInt(dimensione.Groups(1).Value)
                    If cn.Contatore(base, c(0)) Then
                        col.AutoIncrement = True
                        col.AllowDBNull = False
                    End If
                Next
                Dim chiave As New List(Of DataColumn)
                For Each k As String In cn.ChiavePrimaria(base)
                    If t.Columns.Contains(k) Then chiave.Add(t.Columns(k))
                Next
                If chiave.Count > 0 AndAlso chiave.Count = cn.ChiavePrimaria(base).Count Then t.PrimaryKey = chiave.ToArray()
            End If
            Return New DataTable() {t}
        End Function

        ''' <summary>
        ''' Sends each added, changed or deleted row of the table with InsertCommand, UpdateCommand or
        ''' DeleteCommand, whose parameters take the row's values by SourceColumn, then accepts it.
        ''' </summary>
        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
            If Not dataSet.Tables.Contains(srcTable) Then Throw New InvalidOperationException("Update unable to find TableMapping['" & srcTable & "'] or DataTable '" & srcTable & "'.")
            Dim n As Integer = 0
            For Each r As DataRow In New List(Of DataRow)(dataSet.Tables(srcTable).Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted))
                Dim cmd As OleDbCommand
                Dim nome As String
                Select Case r.RowState
                    Case DataRowState.Added
                        cmd = InsertCommand : nome = "InsertCommand"
                    Case DataRowState.Modified
                        cmd = UpdateCommand : nome = "UpdateCommand"
                    Case Else
                        cmd = DeleteCommand : nome = "DeleteCommand"
                End Select
                ' If the command for a row's state is Nothing, this throws even when an
                ' OleDbCommandBuilder was made for the adapter. The real adapter lets an attached
                ' builder supply the missing command during Update.
                If cmd Is Nothing Then Throw New InvalidOperationException("Update requires a valid " & nome & " when passed DataRow collection with " & r.RowState.ToString().ToLowerInvariant() & " rows.")
                For Each p As OleDbParameter In cmd.Parameters
                    Dim versione As DataRowVersion = p.SourceVersion
                    If r.RowState = DataRowState.Deleted Then versione = DataRowVersion.Original
                    If r.RowState = DataRowState.Added Then versione = DataRowVersion.Current
                    p.Value = r(p.SourceColumn, versione)
                Next
                If cmd.ExecuteNonQuery() = 0 Then Throw New DBConcurrencyException("Concurrency violation: the " & nome & " affected 0 of the expected 1 records.")
                r.AcceptChanges()
                n += 1
            Next
            Return n
        End Function

        Private Shared Function Tabella(ByVal dataSet As DataSet, ByVal nome As String) As DataTable
            If dataSet.Tables.Contains(nome) Then Return dataSet.Tables(nome)
            Return dataSet.Tables.Add(nome)
        End Function

        ''' <summary>
        ''' Runs SelectCommand: the names of the result columns (a repeated name gets 1, 2… added),
        ''' their .NET types and, when righe is given, the raw rows.
        ''' </summary>
        Friend Sub Leggi(ByRef nomi As String(), ByRef tipi As Type(), ByVal righe As List(Of Object()))
            Using c As SqliteCommand = SelectCommand.Prepara("Fill")
                Using r As SqliteDataReader = c.ExecuteReader()
                    ReDim nomi(r.FieldCount - 1)
                    ReDim tipi(r.FieldCount - 1)
                    Dim usati As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                    For i As Integer = 0 To r.FieldCount - 1
                        Dim nome As String = r.GetName(i)
                        Dim k As Integer = 0
                        While usati.Contains(If(k = 0, nome, nome & k))
                            k += 1
                        End While
                        nomi(i) = If(k = 0, nome, nome & k)
                        usati.Add(nomi(i))
                        tipi(i) = JetSql.TipoNet(r.GetDataTypeName(i))
                    Next
                    While righe IsNot Nothing AndAlso r.Read()
                        Dim valori(r.FieldCount - 1) As Object
                        r.GetValues(valori)
                        righe.Add(valori)
                    End While
                End Using
            End Using
            For i As Integer = 0 To tipi.Length - 1
                If tipi(i) IsNot Nothing Then Continue For
                tipi(i) = GetType(Object)
                If righe Is Nothing Then Continue For
                For Each riga As Object() In righe
                    If riga(i) IsNot Nothing AndAlso Not TypeOf riga(i) Is DBNull Then
                        tipi(i) = JetSql.TipoDaValore(riga(i))
                        Exit For
                    End If
                Next
            Next
        End Sub

        ''' <summary>The table of a select on a single table, or Nothing for a join or a union.</summary>
        Friend Shared Function TabellaBase(ByVal sql As String) As String
            If Regex.IsMatch(sql, "\b(JOIN|UNION)\b", RegexOptions.IgnoreCase) Then Return Nothing
            Dim m As Match = Regex.Match(sql, "\bFROM\s+(\[([^\]]+)\]|(\w+))\s*(WHERE\b|ORDER\b|GROUP\b|$)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return Nothing
            Return If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value)
        End Function

    End Class

    ''' <summary>
    ''' Builds the insert, update and delete commands for the adapter's select on one table. Rows
    ''' are found by their primary key.
    ''' </summary>
    Public Class OleDbCommandBuilder

        Private mAdapter As OleDbDataAdapter

        Public Property QuotePrefix As String = ""
        Public Property QuoteSuffix As String = ""

        ''' <summary>
        ''' The adapter is only stored here. The real builder also subscribes to the adapter's
        ''' RowUpdating event and fills in missing commands during Update. With this stub, the Get
        ''' methods' results must be assigned to the adapter before Update.
        ''' </summary>
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            mAdapter = adapter
        End Sub

        Public Function GetInsertCommand() As OleDbCommand
            Dim tabella As String = Nothing
            Dim colonne As List(Of String) = Nothing
            Dim chiave As List(Of String) = Nothing
            Schema(tabella, colonne, chiave, "InsertCommand")
            Dim cmd As OleDbCommand = Comando()
            Dim nomi As New List(Of String)
            Dim segni As New List(Of String)
            For Each c As String In colonne
                If mAdapter.SelectCommand.Connection.Contatore(tabella, c) Then Continue For
                nomi.Add(Q(c))
                segni.Add("?")
                cmd.Parameters.Add(New OleDbParameter With {.SourceColumn = c})
            Next
            cmd.CommandText = "INSERT INTO " & Q(tabella) & " (" & String.Join(", ", nomi) & ") VALUES (" & String.Join(", ", segni) & ")"
            Return cmd
        End Function

        Public Function GetUpdateCommand() As OleDbCommand
            Dim tabella As String = Nothing
            Dim colonne As List(Of String) = Nothing
            Dim chiave As List(Of String) = Nothing
            Schema(tabella, colonne, chiave, "UpdateCommand")
            Dim cmd As OleDbCommand = Comando()
            Dim insiemi As New List(Of String)
            For Each c As String In colonne
                If mAdapter.SelectCommand.Connection.Contatore(tabella, c) Then Continue For
                insiemi.Add(Q(c) & " = ?")
                cmd.Parameters.Add(New OleDbParameter With {.SourceColumn = c})
            Next
            cmd.CommandText = "UPDATE " & Q(tabella) & " SET " & String.Join(", ", insiemi) & Dove(cmd, chiave)
            Return cmd
        End Function

        Public Function GetDeleteCommand() As OleDbCommand
            Dim tabella As String = Nothing
            Dim colonne As List(Of String) = Nothing
            Dim chiave As List(Of String) = Nothing
            Schema(tabella, colonne, chiave, "DeleteCommand")
            Dim cmd As OleDbCommand = Comando()
            cmd.CommandText = "DELETE FROM " & Q(tabella) & Dove(cmd, chiave)
            Return cmd
        End Function

        Private Function Dove(ByVal cmd As OleDbCommand, ByVal chiave As List(Of String)) As String
            Dim condizioni As New List(Of String)
            ' The WHERE clause compares only the original primary key values. The real builder's
            ' default ConflictOption.CompareAllSearchableValues also compares the original value
            ' of every searchable column. So a row changed elsewhere since it was read is still
            ' updated or deleted here, where the real builder would raise DBConcurrencyException.
            For Each k As String In chiave
                condizioni.Add("(" & Q(k) & " = ?)")
                cmd.Parameters.Add(New OleDbParameter With {.SourceColumn = k, .SourceVersion = DataRowVersion.Original})
            Next
            Return " WHERE " & String.Join(" AND ", condizioni)
        End Function

        Private Function Comando() As OleDbCommand
            Return New OleDbCommand("", mAdapter.SelectCommand.Connection, mAdapter.SelectCommand.Transaction)
        End Function

        Private Function Q(ByVal nome As String) As String
            Return QuotePrefix & nome & QuoteSuffix
        End Function

        ''' <summary>The select's table, its result columns and the table's primary key, which the select must return.</summary>
        Private Sub Schema(ByRef tabella As String, ByRef colonne As List(Of String), ByRef chiave As List(Of String), ByVal comando As String)
            If mAdapter.SelectCommand Is Nothing Then Throw New InvalidOperationException("The DataAdapter.SelectCommand property needs to be initialized.")
            tabella = OleDbDataAdapter.TabellaBase(mAdapter.SelectCommand.CommandText)
            If tabella Is Nothing Then Throw New InvalidOperationException("Dynamic SQL generation is not supported against multiple base tables.")
            Dim nomi As String() = Nothing
            Dim tipi As Type() = Nothing
            mAdapter.Leggi(nomi, tipi, Nothing)
            colonne = New List(Of String)(nomi)
            chiave = mAdapter.SelectCommand.Connection.ChiavePrimaria(tabella)
            Dim trovate As Integer = 0
            For Each k As String In chiave
                If colonne.Exists(Function(c) String.Equals(c, k, StringComparison.OrdinalIgnoreCase)) Then trovate += 1
            Next
            ' This key check also runs for InsertCommand. The real builder builds an insert from a
            ' select that returns no key column and needs key information only for update and
            ' delete commands.
            If chiave.Count = 0 OrElse trovate < chiave.Count Then
                Throw New InvalidOperationException("Dynamic SQL generation for the " & comando & " is not supported against a SelectCommand that does not return any key column information.")
            End If
        End Sub

    End Class

End Namespace
