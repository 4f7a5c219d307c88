''' <summary>
''' Emulates a keyed, recordset-style cursor over one database table on top of an OleDbDataAdapter
''' and a single-table DataSet. OpenTable reads the column layout and the index list. The Index
''' property picks an index and resets the query to the whole table ordered by that index's columns,
''' and Seek replaces that query with a WHERE clause built from key values and a relation. Rows are
''' loaded lazily by apri whenever aperto is 0; the Move methods walk them through salvarow and r
''' and set Eof and Bof at the ends, while the key bounds kept in Valore_indice_inizio and
''' Valore_indice_fine let MoveNext and MovePrevious requery beyond the loaded rows. Writes go
''' through Edit or AddNew, the default Campi property and Update, and Connection, Database, Schema
''' and TipoDb must be set before OpenTable and Index are used.
''' </summary>
Public Class Tabella

    ''' <summary>
    ''' Table name given to OpenTable; it is used in every generated SELECT, as the DataSet table
    ''' name in Fill and FillSchema, and to build SQL Server index names in the Index setter.
    ''' </summary>
    Private SalNome As String
    Private saltipo As String
    ''' <summary>
    ''' Load state: 0 means DA holds no rows for salva_sql yet, so the next Bof, Eof, RecordCount or
    ''' Move call runs apri first; apri sets it to 1, and the Index setter and AddNew put it back to
    ''' 0 to force a fresh load.
    ''' </summary>
    Private aperto As Integer
    ' il nome della tabella o qualsiasi select 
    Private query As String

    ''' <summary>
    ''' One adapter shared by every load and write: apri replaces its SelectCommand on each load,
    ''' and Update and Delete derive their insert, update and delete commands from whatever select
    ''' it holds at that moment.
    ''' </summary>
    Private ad As New System.Data.OleDb.OleDbDataAdapter
    Private salva_nome_indice As String
    Private salva_chiavi_indice As String
    Private n_campi_indice As Integer

    Public Connection As System.Data.OleDb.OleDbConnection

    ''' <summary>
    ''' Builder bound to ad when the object is created, with default quoting; Update and Delete
    ''' create their own bracket-quoting builders and take their commands from those instead.
    ''' </summary>
    Private CB As New System.Data.OleDb.OleDbCommandBuilder(ad)
    ''' <summary>
    ''' Column names of the current index, 1-based up to n_campi_indice, with slot 0 never filled;
    ''' campi_indice_tipo holds the matching .NET type names that sistema_campo uses to format key
    ''' values.
    ''' </summary>
    Private campi_indice(20) As String
    Private campi_indice_tipo(20) As String
    ''' <summary>
    ''' Holds one table named after SalNome, reached everywhere as Tables(0): FillSchema gives it
    ''' its columns and apri refills its rows.
    ''' </summary>
    Private DA As New System.Data.DataSet
    ''' <summary>
    ''' Current row; the Campi getters, Row and Delete work on it, and it keeps its previous value
    ''' when a load returns no rows.
    ''' </summary>
    Private r As System.Data.DataRow
    ''' <summary>
    ''' Position of r inside DA.Tables(0).Rows; apri sets it to -1 after a load with no rows.
    ''' </summary>
    Private salvarow As Long
    ''' <summary>
    ''' True when the last load found no rows; Seek clears it first and apri sets it from the row
    ''' count.
    ''' </summary>
    Private salnomatch As Boolean
    Private saleof As Boolean
    Private salbof As Boolean
    ''' <summary>
    ''' Row count of the last load, that is of the rows selected by salva_sql, which is the whole
    ''' table only while no Seek has narrowed the query.
    ''' </summary>
    Private salrecordcount As Object
    ' utilizzo in Posizionare in massa
    Public Schema As System.Data.DataView
    ' utilizzo in Posizionare in massa
    Public TipoDb As String

    ''' <summary>
    ''' Values of the row being added, indexed by column ordinal; AddNew sizes it to ncampi and
    ''' Update passes it whole to Rows.Add, so its order must match the columns of DA.
    ''' </summary>
    Public valoriadd() As Object
    ''' <summary>
    ''' Column count taken on every apri; AddNew relies on it to size valoriadd.
    ''' </summary>
    Public ncampi As Integer
    ''' <summary>
    ''' Upper-case index names and their comma-separated column lists, filled by indici from slot 1
    ''' up to nindici, so slot 0 stays unused and at most 20 indexes fit.
    ''' </summary>
    Private indici_nome(20) As String
    Private indici_campi(20) As String
    Private nindici As Int16
    Private salvaindex As String
    ''' <summary>
    ''' Query that apri(False) runs. OpenTable, Index, Seek, MoveFirst, MoveLast and the requery
    ''' logic of MoveNext and MovePrevious each rewrite it, and the next load picks up the most
    ''' recent rewrite.
    ''' </summary>
    Private salva_sql As String
    ''' <summary>
    ''' Key values bounding the loaded rows: inizio is the lower edge that MovePrevious uses to
    ''' query rows below it, fine the upper edge that MoveNext uses to query rows above it; an empty
    ''' first slot turns that requery off.
    ''' </summary>
    Private Valore_indice_inizio(20) As String
    Private Valore_indice_fine(20) As String
    ''' <summary>
    ''' Edit mode: the Campi setters write into r only while this is true.
    ''' </summary>
    Private stato_edit As Boolean
    ''' <summary>
    ''' Add mode: Campi reads and writes go to valoriadd instead of r, and Update appends valoriadd
    ''' as a new row.
    ''' </summary>
    Private stato_addnew As Boolean
    ''' <summary>
    ''' DBNull.Value under a local name; key values equal to it become SQL NULL in sistema_campo.
    ''' </summary>
    Private Null As Object = DBNull.Value
    ''' <summary>
    ''' Optional raw condition for Seek with "&gt;=": when not empty it replaces the generated key
    ''' condition after "Where " and is cleared after that single use.
    ''' </summary>
    Public Sql As String = ""

    ' Costanti di Relazione 
    Public Const Xrel_Uguale = "="
    ''' <summary>
    ''' Each constant matches a relation string that Seek accepts; Seek also takes "=&gt;" and
    ''' "=&lt;" as spellings of "&gt;=" and "&lt;=".
    ''' </summary>
    Public Const Xrel_Maggiore = ">"
    Public Const Xrel_MaggioreUguale = ">="
    Public Const Xrel_Minore = "<"
    Public Const Xrel_MinoreUguale = "<="

    ''' <summary>
    ''' Supplies the transaction used by apri and, in sistema_campo, the Tipo and FormatoDataSql
    ''' values that decide how date keys are written.
    ''' </summary>
    Public Database As Database
    ''' <summary>
    ''' Transaction attached only to the schema command in OpenTable; apri attaches Database.Trans
    ''' instead.
    ''' </summary>
    Public Trans As System.Data.OleDb.OleDbTransaction

    ''' <summary>
    ''' Prepares the object without loading rows: it records name and mode, defaults the query to
    ''' the whole table, and calls FillSchema so DA gets the table's columns, which trova_tipo needs
    ''' when Index is set later. Rows arrive only on the first navigation or property read that
    ''' calls apri. TipoApertura is only stored and handed back by the TipoApertura property.
    ''' </summary>
    Public Sub OpenTable(ByVal Nome As String, ByVal TipoApertura As String)

        SalNome = Nome
        saltipo = TipoApertura
        ' Default query until Index or Seek replaces it; without an Index it loads the table with
        ' no ORDER BY.
        salva_sql = "select * from " & Nome
        ad.SelectCommand = New System.Data.OleDb.OleDbCommand(salva_sql, Connection, Trans)
        ' SchemaType.Source keeps the source column names and types, and naming the table SalNome
        ' makes it the DataSet table that every later Fill refills.
        ad.FillSchema(DA, SchemaType.Source, SalNome)
        ' Relies on Schema having been assigned; without it the index list cannot be built.
        indici()

    End Sub

    ''' <summary>
    ''' Builds the index list from Schema: consecutive rows sharing item 5 form one index, whose
    ''' item 17 values are joined with ", ". For rows (PK_T, ID), (K_T_X, A), (K_T_X, B) the result
    ''' is nindici = 2, indici_nome(1) = "PK_T" with "ID" and indici_nome(2) = "K_T_X" with "A, B".
    ''' The counter rises before each store, so entries start at slot 1, and rows of one index that
    ''' are not adjacent start a second entry.
    ''' </summary>
    Private Sub indici()

        nindici = 0
        Dim salvonome As String = ""
        For xx As Integer = 0 To Schema.Count - 1
            If salvonome = Schema.Item(xx).Item(5).ToString Then
                indici_campi(nindici) = indici_campi(nindici) & ", " & Schema.Item(xx).Item(17).ToString
            Else
                nindici += 1
                indici_nome(nindici) = UCase(Schema.Item(xx).Item(5).ToString)
                indici_campi(nindici) = Schema.Item(xx).Item(17).ToString
                salvonome = Schema.Item(xx).Item(5).ToString
            End If
        Next

    End Sub

    ''' <summary>
    ''' Starts an insert. If nothing is loaded, apri(True) loads a single row so ncampi and the
    ''' column list are known; valoriadd is then recreated empty with one slot per column, and the
    ''' row reaches the database only when Update runs.
    ''' </summary>
    Public Sub AddNew()

        If aperto = 0 Then
            apri(True)
            ' Putting aperto back to 0 keeps that one-row sample from serving as the cursor's
            ' data, so the next navigation loads salva_sql.
            aperto = 0
        End If
        ReDim valoriadd(ncampi - 1)

        stato_addnew = True

    End Sub

    ''' <summary>
    ''' Only switches on write-through to r for the Campi setters; the change is stored on Update,
    ''' and any Move or Seek leaves this mode.
    ''' </summary>
    Public Sub Edit()
        stato_edit = True
    End Sub

    ''' <summary>
    ''' Marks the current row deleted, sends just the pending changes through a DELETE built by a
    ''' bracket-quoting command builder, and accepts them so the row disappears from DA.
    ''' </summary>
    Public Sub Delete()

        r.Delete()
        ' OleDbCommandBuilder generates the statement from ad's current SelectCommand, which
        ' therefore has to read a single table that has a primary key or unique column.
        Dim sa As New System.Data.OleDb.OleDbCommandBuilder(ad)
        sa.QuotePrefix = "["
        sa.QuoteSuffix = "]"

        ad.DeleteCommand = sa.GetDeleteCommand

        ' GetChanges copies only the changed rows, so the update sends the DELETE for this row
        ' together with any other pending change; Nome is the table name DA uses.
        Dim salvatec As System.Data.DataSet = DA.GetChanges()
        ad.Update(salvatec, Nome)
        ' AcceptChanges removes the deleted row from DA.Tables(0).Rows, shifting every later row
        ' down by one.
        DA.AcceptChanges()
        ' The deleted row leaves the window, so the position steps back and MoveNext lands on
        ' the row after it.
        salvarow -= 1

        stato_edit = False
        stato_addnew = False

    End Sub

    ''' <summary>
    ''' Writes the pending edit or new row. It returns at once unless Edit or AddNew was called; for
    ''' AddNew it first appends valoriadd to DA. Both insert and update commands are prepared
    ''' because one call may carry either kind of change.
    ''' </summary>
    Public Sub Update()
        If stato_edit = False And stato_addnew = False Then Exit Sub

        Dim sa As New System.Data.OleDb.OleDbCommandBuilder(ad)

        ' Square-bracket quoting lets table or column names with spaces or reserved words appear
        ' in the generated statements.
        sa.QuotePrefix = "["
        sa.QuoteSuffix = "]"

        ad.InsertCommand = sa.GetInsertCommand
        ad.UpdateCommand = sa.GetUpdateCommand

        If stato_addnew = True Then
            ' Rows.Add with an object array assigns values by column ordinal, so valoriadd(0) goes
            ' to the first column of DA.
            DA.Tables(0).Rows.Add(valoriadd)
        End If

        Dim salvatec As System.Data.DataSet = DA.GetChanges()
        ' GetChanges returns Nothing when no row changed, for instance after Edit with no Campi
        ' writes, and the database update is skipped then.
        If salvatec IsNot Nothing Then ad.Update(salvatec, Nome)

        ' Marks every row unchanged so the next GetChanges does not send the same rows again.
        DA.AcceptChanges()

        ' se non ci fosse questa istruzione verrebbe aggiunto due volte il record
        stato_edit = False
        stato_addnew = False

    End Sub

    ''' <summary>
    ''' Positions on the first loaded row, loading first if needed. When the cursor stands at Eof
    ''' with a known lower bound from a Seek, it drops the Seek condition and reloads the whole
    ''' table in index order, so the result is the start of the table rather than of the seeked
    ''' rows.
    ''' </summary>
    Public Sub MoveFirst()

        If aperto = 0 Then
            apri(False)
        End If
        If saleof = True And Valore_indice_inizio(1) IsNot Null And Valore_indice_inizio(1) <> "" Then

            salva_sql = "select * from " & Nome
            salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice
            ' The reload puts r and salvarow on the first row, and clearing both bound arrays
            ' keeps MoveNext and MovePrevious from requerying until a new Seek sets them.
            apri(False)
            For xx As Integer = 1 To n_campi_indice
                Valore_indice_inizio(xx) = ""
                Valore_indice_fine(xx) = ""
            Next
        End If

        ' On an empty result both Bof and Eof are set and r keeps its previous row.
        If DA.Tables(0).Rows.Count > 0 Then
            salvarow = 0
            r = DA.Tables(0).Rows(0)
            salbof = False
            saleof = False
        Else
            salbof = True
            saleof = True
        End If

        stato_edit = False
        stato_addnew = False

    End Sub

    ''' <summary>
    ''' Same as MoveFirst but lands on the last loaded row, and the whole-table reload is triggered
    ''' by a known upper bound instead of the lower one.
    ''' </summary>
    Public Sub MoveLast()

        If aperto = 0 Then
            apri(False)
        End If
        If saleof = True And Valore_indice_fine(1) IsNot Null And Valore_indice_fine(1) <> "" Then

            salva_sql = "select * from " & Nome
            salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice
            apri(False)
            For xx As Integer = 1 To n_campi_indice
                Valore_indice_inizio(xx) = ""
                Valore_indice_fine(xx) = ""
            Next
        End If

        If DA.Tables(0).Rows.Count > 0 Then
            ' With 5 rows loaded salvarow becomes 4, the index of the last row.
            salvarow = DA.Tables(0).Rows.Count - 1
            r = DA.Tables(0).Rows(salvarow)
            salbof = False
            saleof = False
        Else
            salbof = True
            saleof = True
        End If

        stato_edit = False
        stato_addnew = False

    End Sub

    ''' <summary>
    ''' Advances one row within the loaded rows; if nothing is loaded it loads and stays on the
    ''' first row instead of moving. Passing the last row sets Eof. If that happens while an upper
    ''' bound is known, as after an "=" Seek, the query is rewritten to select rows strictly after
    ''' that key in index order and reloaded, so the scan continues past the seeked key.
    ''' </summary>
    Public Sub MoveNext()

        Dim posizione As Integer
        Dim xx As Integer

        If aperto <> 1 Then
            apri()
        Else
            salvarow += 1
            ' With 3 rows and salvarow at 2 the step gives 3, which exceeds Rows.Count - 1 = 2, so
            ' Eof is set.
            If salvarow > DA.Tables(0).Rows.Count - 1 Then
                saleof = True
                salbof = False
                ' salvarow and r stay on the last row, so a later MovePrevious lands on the
                ' second-to-last row.
                salvarow -= 1
            Else
                r = DA.Tables(0).Rows(salvarow)
            End If
        End If

        If saleof = True And Valore_indice_fine(1) IsNot Null And Valore_indice_fine(1) <> "" Then

            ' cambia_uguale replaces everything after WHERE with a ">" chain on
            ' Valore_indice_fine; for index A, B after an "=" Seek with 5 and 'x' the condition
            ' becomes ( A > 5 ) or ( A = 5 And B > 'x' ).
            cambia_uguale(salva_sql, ">")
            ' Any ORDER BY still present is cut off before the index order is appended, so the
            ' clause appears once.
            posizione = InStr(UCase(salva_sql), "ORDER BY")
            If posizione Then
                salva_sql = Mid(salva_sql, 1, posizione - 1)
            End If
            salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice

            apri(False)

            ' The new rows start right after the old key, so the current row becomes the lower
            ' bound and the upper bound is cleared; running past the end of these rows then stops
            ' at Eof without another requery.
            For xx = 1 To n_campi_indice
                Valore_indice_inizio(xx) = r(campi_indice(xx))
                Valore_indice_fine(xx) = ""
            Next

        End If

        stato_edit = False
        stato_addnew = False

    End Sub

    ''' <summary>
    ''' Mirror of MoveNext: it steps back one loaded row and sets Bof when already on the first row.
    ''' At Bof with a known lower bound it requeries the rows strictly before that key in index
    ''' order and positions on the last of them, the row nearest to the old position.
    ''' </summary>
    Public Sub MovePrevious()

        Dim posizione As Integer
        Dim xx As Integer

        If aperto <> 1 Then
            apri()
        Else
            ' At row 0, or at -1 after an empty load, the position clamps to 0 and Bof is set.
            If salvarow < 1 Then
                saleof = False
                salbof = True
                salvarow = 0
            Else
                salvarow -= 1
                r = DA.Tables(0).Rows(salvarow)
            End If
        End If

        If salbof = True And Valore_indice_inizio(1) IsNot Null And Valore_indice_inizio(1) <> "" Then

            ' Rewrites the WHERE with "<" against Valore_indice_inizio, giving for A, B with bound
            ' 5 and 'x' the condition ( A < 5 ) or ( A = 5 And B < 'x' ).
            cambia_uguale(salva_sql, "<")
            posizione = InStr(UCase(salva_sql), "ORDER BY")
            If posizione Then
                salva_sql = Mid(salva_sql, 1, posizione - 1)
            End If
            salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice

            apri(False)

            ' Rows come in ascending index order, so the last one is the nearest row before the
            ' previous position.
            If DA.Tables(0).Rows.Count > 0 Then

                salvarow = DA.Tables(0).Rows.Count - 1
                r = DA.Tables(0).Rows(salvarow)

            End If

            ' The current row becomes the upper bound and the lower bound is cleared, so running
            ' past the start of these rows does not requery again.
            For xx = 1 To n_campi_indice
                Valore_indice_inizio(xx) = ""
                Valore_indice_fine(xx) = r(campi_indice(xx))
            Next

        End If

        stato_edit = False
        stato_addnew = False

    End Sub

    ''' <summary>
    ''' Runs a query into DA and resets the cursor to its first row. With Add it runs SELECT TOP 1
    ''' through a local variable, so the field salva_sql is left as it was; otherwise it runs
    ''' salva_sql. The command joins Database.Trans, so Database must be set. With no rows Bof, Eof
    ''' and NoMatch are all true, salvarow is -1 and r is not touched.
    ''' </summary>
    Private Sub apri(Optional ByVal Add As Boolean = False)

        If Add Then
            Dim salva_sql As String = "SELECT TOP 1 * FROM " + SalNome
            ad.SelectCommand = New System.Data.OleDb.OleDbCommand(salva_sql, Connection, Database.Trans)
        Else
            ad.SelectCommand = New System.Data.OleDb.OleDbCommand(salva_sql, Connection, Database.Trans)
        End If

        ' Clear empties the rows but keeps the columns from FillSchema, so the Fill below replaces
        ' the loaded rows instead of adding to them.
        DA.Clear()
        ad.Fill(DA, SalNome)

        ' ncampi is refreshed on every load, and AddNew reads it.
        ncampi = DA.Tables(0).Columns.Count

        If DA.Tables(0).Rows.Count > 0 Then
            r = DA.Tables(0).Rows(0)
            salvarow = 0
            saleof = False
            salbof = False
            salnomatch = False
            salrecordcount = DA.Tables(0).Rows.Count
        Else
            salvarow = -1
            saleof = True
            salbof = True
            salnomatch = True
            salrecordcount = 0
        End If

        ' Set even for an empty result, so later Move calls navigate the empty set instead of
        ' loading again.
        aperto = 1

    End Sub

    ''' <summary>
    ''' Releases DA only when rows have been loaded, that is when aperto is 1.
    ''' </summary>
    Public Sub Close()
        If aperto = 1 Then
            DA = Nothing
        End If
    End Sub

    Public ReadOnly Property TipoApertura()
        Get
            Return saltipo
        End Get
    End Property

    ''' <summary>
    ''' Returns SalNome; Delete and Update pass it as the DataSet table name to the adapter.
    ''' </summary>
    Public ReadOnly Property Nome()
        Get
            Return SalNome
        End Get
    End Property

    ''' <summary>
    ''' Reading Bof or Eof loads the current query first when nothing is loaded, so a freshly opened
    ''' table reports its real state.
    ''' </summary>
    Public ReadOnly Property Bof()
        Get
            If aperto = 0 Then
                apri()
            End If
            Return salbof
        End Get
    End Property

    ''' <summary>
    ''' A typical loop calls MoveFirst, reads fields through Campi and calls MoveNext until this
    ''' becomes true.
    ''' </summary>
    Public ReadOnly Property Eof()
        Get
            If aperto = 0 Then
                apri()
            End If
            Return saleof
        End Get
    End Property

    ''' <summary>
    ''' Does not load anything; it reflects the last apri, so read it right after Seek: true when
    ''' the Seek query returned no rows.
    ''' </summary>
    Public ReadOnly Property NoMatch()
        Get
            Return salnomatch
        End Get
    End Property

    ''' <summary>
    ''' Counts only the rows of the current query, loading it if needed; after an "=" Seek it is the
    ''' number of rows carrying that key.
    ''' </summary>
    Public ReadOnly Property RecordCount()
        Get
            If aperto <> 1 Then
                apri()
            End If
            Return salrecordcount
        End Get
    End Property

    ''' <summary>
    ''' Default property, so t("NAME") reads or writes a field. In add mode the name is matched
    ''' case-insensitively against the column captions to find its slot in valoriadd; otherwise r is
    ''' indexed by column name. The setter writes only in Edit or AddNew mode and does nothing
    ''' otherwise.
    ''' </summary>
    Default Public Property Campi(ByVal Nome As String)
        Get
            If stato_addnew = True Then
                Dim xx As Integer
                For xx = 0 To DA.Tables(0).Columns.Count - 1
                    If UCase(DA.Tables(0).Columns.Item(xx).Caption) = UCase(Nome) Then GoTo trovato
                Next
                ' The GoTo leaves xx on the matching ordinal; reaching this line means no caption
                ' matched, so vbObjectError + 9103 is raised.
                Err.Raise(vbObjectError + 9103, "Gestione tabelle", "il Campo " & Nome & " per la tabella non é stato trovato.")
trovato:
                Return valoriadd(xx)
            Else
                Return r(Nome)
            End If
        End Get
        Set(ByVal value)
            ' In Edit mode the value goes straight into the DataRow and reaches the database on
            ' Update.
            If stato_edit = True Then
                r(Nome) = value
            End If
            ' When both modes are on, both branches run and the value goes to r and to valoriadd.
            If stato_addnew = True Then
                Dim xx As Integer
                For xx = 0 To DA.Tables(0).Columns.Count - 1
                    If UCase(DA.Tables(0).Columns.Item(xx).Caption) = UCase(Nome) Then GoTo trovato
                Next
                Err.Raise(vbObjectError + 9103, "Gestione tabelle", "il Campo " & Nome & " per la tabella non é stato trovato.")
trovato:
                valoriadd(xx) = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Ordinal form of Campi: add mode uses valoriadd(Index), otherwise r(Index), and the setter
    ''' follows the same Edit and AddNew rules as the name form.
    ''' </summary>
    Default Public Property Campi(ByVal Index As Integer)
        Get
            If stato_addnew = True Then
                Return valoriadd(Index)
            Else
                Return r(Index)
            End If
        End Get
        Set(ByVal value)
            If stato_edit = True Then
                r(Index) = value
            End If
            If stato_addnew = True Then
                valoriadd(Index) = value
            End If
        End Set
    End Property

    ' INDICI ****************************************************************************
    Public Property Index() As String
        Get
            Return salvaindex
        End Get
        Set(ByVal value As String)
            Dim nome_indice
            Dim xx
            ' Any error in the setter, including the not-found error raised below, is re-raised
            ' with source "Gestione tabelle" and its original number and description.
            On Error GoTo errini

            ' For Access the caller's name is used unchanged as the index name.
            If TipoDb = "Access" Then
                nome_indice = value
            End If

            ' For SQL Server the name follows a fixed pattern: "PRIMARYKEY" maps to PK_ plus the
            ' table name, anything else to K_, the table, an underscore and the upper-cased value,
            ' cut to 30 characters; table ORDINI with value data gives K_ORDINI_DATA.
            If TipoDb = "MsSqlServer" Then
                If UCase(value) = "PRIMARYKEY" Then
                    nome_indice = "PK_" & SalNome
                Else
                    nome_indice = Mid("K_" & SalNome & "_" & UCase(value), 1, 30)
                End If
                ' Choosing the index already in use returns here, keeping the loaded rows and any
                ' Seek state.
                If UCase(nome_indice) = UCase(salva_nome_indice) Then Exit Property
            End If

            ' Case-insensitive lookup over the names read by indici; on a match xx stays on that
            ' entry for the lines after salta.
            For xx = 1 To nindici
                If UCase(indici_nome(xx)) = UCase(nome_indice) Then
                    GoTo salta
                End If
            Next

            Err.Raise(vbObjectError + 9101, "Gestione tabelle", "L'indice " & value & " per la tabella " & SalNome & " non é stato trovato.")
            Exit Property

salta:

            salva_nome_indice = nome_indice
            ' The stored column list, for instance "A, B", becomes the ORDER BY text and is split
            ' into campi_indice by sistema_indice.
            salva_chiavi_indice = indici_campi(xx)
            sistema_indice(salva_chiavi_indice)

            salva_sql = "Select * from " & SalNome & " "
            salva_sql = salva_sql & "  order by " & salva_chiavi_indice

            ' Forces the next read or move to load the whole table in the new order.
            aperto = 0

            ' Clears the window bounds so an earlier Seek no longer drives MoveNext or
            ' MovePrevious, and resets Eof, Bof and NoMatch.
            sistema_tutto_sql()

            Exit Property
errini:
            Err.Raise(Err.Number, "Gestione tabelle", Err.Description)
            Exit Property

        End Set
    End Property

    ' .......................................................................................

    Private Sub sistema_indice(ByRef s As String)

        ' Splits the index column list into campi_indice and resolves each column's type; s is
        ' only read, the work is done on the copy stringa.
        Dim i, posizione, c As Object
        Dim rit As String

        ' Clears slots 1 to 20 so no column from an earlier, longer index survives.
        For c = 1 To 20
            campi_indice(c) = ""
            campi_indice_tipo(c) = ""
        Next

        i = 0
        Dim stringa = s
        ' Each pass takes the text before the next comma, trims it and resolves its type; the last
        ' piece sets n_campi_indice. "A, B" gives campi_indice(1) = "A", campi_indice(2) = "B" and
        ' n_campi_indice = 2, and a list must have at most 20 names to fit the arrays.
        Do
            i += 1
            posizione = InStr(stringa, ",")
            If posizione = 0 Then
                n_campi_indice = i
                campi_indice(i) = Trim(stringa)

                campi_indice_tipo(i) = trova_tipo(campi_indice(i))
                Exit Do
            Else
                campi_indice(i) = Trim(Mid(stringa, 1, posizione - 1))
                campi_indice_tipo(i) = trova_tipo(campi_indice(i))
                stringa = Mid(stringa, posizione + 1)
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Returns the .NET type name, such as "System.Int32", of the DA column whose name equals
    ''' indice exactly and case-sensitively, using the columns FillSchema loaded. With no match no
    ''' type is returned, and sistema_campo then raises 9222 for that index column.
    ''' </summary>
    Private Function trova_tipo(ByVal indice As String) As String

        Dim k, c As Object
        Dim rit As String

        For c = 0 To DA.Tables(0).Columns.Count - 1
            If indice = DA.Tables(0).Columns.Item(c).ColumnName.ToString Then
                rit = DA.Tables(0).Columns.Item(c).DataType.ToString
                Exit For
            End If
        Next
        Return rit

    End Function

    ''' <summary>
    ''' Resets the bounds in all 20 slots and the cursor flags without loading anything; the Index
    ''' setter calls it after changing the query.
    ''' </summary>
    Private Sub sistema_tutto_sql()

        Dim xx As Object

        For xx = 1 To 20
            Valore_indice_inizio(xx) = ""
            Valore_indice_fine(xx) = ""
        Next

        saleof = False ' sicuramente posizionato
        salbof = False
        salnomatch = False

    End Sub

    ''' <summary>
    ''' Replaces the query with a WHERE built from the current index and up to ten keys, loads it
    ''' and sets the bounds that MoveNext and MovePrevious extend. Keys map to index columns in
    ''' order, and a key left at its default -1 counts as not given. "=" selects rows equal on every
    ''' index column; "&gt;" and "&gt;=" build an ordered chain going upward from the key, "&lt;"
    ''' and "&lt;=" going downward and landing on the last row. Index must be set first, since the
    ''' columns come from campi_indice.
    ''' </summary>
    Public Sub Seek(ByVal rel, ByVal key1, Optional ByVal key2 = -1, Optional ByVal key3 = -1, Optional ByVal key4 = -1, Optional ByVal key5 = -1, Optional ByVal key6 = -1, Optional ByVal key7 = -1, Optional ByVal key8 = -1, Optional ByVal key9 = -1, Optional ByVal key10 = -1)

        Dim where, salvocampo, nomecampo, stringa
        Dim chiave, xx, yy, zz
        Dim risultato As String
        Dim indice As String

        On Error GoTo errseek

        ' Seek leaves any Edit or AddNew mode and starts from clean cursor flags.
        stato_edit = False
        stato_addnew = False
        salnomatch = False
        saleof = False
        salbof = False

        ' Every branch appends its condition to this prefix.
        where = "Select * from " & SalNome & " Where "

        Select Case rel
            Case "="

                ' Equality on the first index column; index A, B with keys 5 and 'x' ends up as
                ' Where A = 5 And B = 'x'.
                where = where & campi_indice(1) & " = " & sistema_campo(1, key1)

                ' Both bounds equal the key, so running off either end of the matching rows
                ' triggers a requery in MoveNext or MovePrevious.
                Valore_indice_inizio(1) = key1
                Valore_indice_fine(1) = key1

                If n_campi_indice > 1 Then

                    ' sistema_campo returns NULL for an empty or DBNull key, which is written as
                    ' an Is NULL test because = NULL matches no row in SQL.
                    salvocampo = sistema_campo(2, key2)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(2) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(2) & " = " & salvocampo
                    End If
                    ' A "not given" key is recorded as -1, which sistema_campo turns into 0 as in
                    ' the WHERE above.
                    If IsNumeric(key2) Then
                        If key2 <> -1 Then
                            Valore_indice_inizio(2) = key2
                            Valore_indice_fine(2) = key2
                        Else
                            Valore_indice_inizio(2) = key2
                            Valore_indice_fine(2) = key2
                        End If
                    Else
                        Valore_indice_inizio(2) = key2
                        Valore_indice_fine(2) = key2
                    End If
                End If

                If n_campi_indice > 2 Then
                    salvocampo = sistema_campo(3, key3)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(3) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(3) & " = " & salvocampo
                    End If
                    ' From the third column on, a numeric -1 key stores Null in both bounds
                    ' instead of the key itself.
                    If IsNumeric(key3) Then
                        If key3 <> -1 Then
                            Valore_indice_inizio(3) = key3
                            Valore_indice_fine(3) = key3
                        Else
                            Valore_indice_inizio(3) = Null
                            Valore_indice_fine(3) = Null
                        End If
                    Else
                        Valore_indice_inizio(3) = key3
                        Valore_indice_fine(3) = key3
                    End If
                End If

                If n_campi_indice > 3 Then
                    salvocampo = sistema_campo(4, key4)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(4) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(4) & " = " & salvocampo
                    End If
                    If IsNumeric(key4) Then
                        If key4 <> -1 Then
                            Valore_indice_inizio(4) = key4
                            Valore_indice_fine(4) = key4
                        Else
                            Valore_indice_inizio(4) = Null
                            Valore_indice_fine(4) = Null
                        End If
                    Else
                        Valore_indice_inizio(4) = key4
                        Valore_indice_fine(4) = key4
                    End If
                End If

                If n_campi_indice > 4 Then
                    salvocampo = sistema_campo(5, key5)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(5) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(5) & " = " & salvocampo
                    End If
                    If IsNumeric(key5) Then
                        If key5 <> -1 Then
                            Valore_indice_inizio(5) = key5
                            Valore_indice_fine(5) = key5
                        Else
                            Valore_indice_inizio(5) = Null
                            Valore_indice_fine(5) = Null
                        End If
                    Else
                        Valore_indice_inizio(5) = key5
                        Valore_indice_fine(5) = key5
                    End If
                End If

                If n_campi_indice > 5 Then
                    salvocampo = sistema_campo(6, key6)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(6) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(6) & " = " & salvocampo
                    End If
                    If IsNumeric(key6) Then
                        If key6 <> -1 Then
                            Valore_indice_inizio(6) = key6
                            Valore_indice_fine(6) = key6
                        Else
                            Valore_indice_inizio(6) = Null
                            Valore_indice_fine(6) = Null
                        End If
                    Else
                        Valore_indice_inizio(6) = key6
                        Valore_indice_fine(6) = key6
                    End If
                End If

                If n_campi_indice > 6 Then
                    salvocampo = sistema_campo(7, key7)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(7) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(7) & " = " & salvocampo
                    End If
                    If IsNumeric(key7) Then
                        If key7 <> -1 Then
                            Valore_indice_inizio(7) = key7
                            Valore_indice_fine(7) = key7
                        Else
                            Valore_indice_inizio(7) = Null
                            Valore_indice_fine(7) = Null
                        End If
                    Else
                        Valore_indice_inizio(7) = key7
                        Valore_indice_fine(7) = key7
                    End If
                End If

                If n_campi_indice > 7 Then
                    salvocampo = sistema_campo(8, key8)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(8) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(8) & " = " & salvocampo
                    End If
                    If IsNumeric(key8) Then
                        If key8 <> -1 Then
                            Valore_indice_inizio(8) = key8
                            Valore_indice_fine(8) = key8
                        Else
                            Valore_indice_inizio(8) = Null
                            Valore_indice_fine(8) = Null
                        End If
                    Else
                        Valore_indice_inizio(8) = key8
                        Valore_indice_fine(8) = key8
                    End If
                End If

                If n_campi_indice > 8 Then
                    salvocampo = sistema_campo(9, key9)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(9) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(9) & " = " & salvocampo
                    End If
                    If IsNumeric(key9) Then
                        If key9 <> -1 Then
                            Valore_indice_inizio(9) = key9
                            Valore_indice_fine(9) = key9
                        Else
                            Valore_indice_inizio(9) = Null
                            Valore_indice_fine(9) = Null
                        End If
                    Else
                        Valore_indice_inizio(9) = key9
                        Valore_indice_fine(9) = key9
                    End If
                End If

                If n_campi_indice > 9 Then
                    salvocampo = sistema_campo(10, key10)
                    If salvocampo = "NULL" Then
                        where = where & " And " & campi_indice(10) & " Is " & salvocampo
                    Else
                        where = where & " And " & campi_indice(10) & " = " & salvocampo
                    End If
                    If IsNumeric(key10) Then
                        If key10 <> -1 Then
                            Valore_indice_inizio(10) = key10
                            Valore_indice_fine(10) = key10
                        Else
                            Valore_indice_inizio(10) = Null
                            Valore_indice_fine(10) = Null
                        End If
                    Else
                        Valore_indice_inizio(10) = key10
                        Valore_indice_fine(10) = key10
                    End If
                End If
                ' This query carries no ORDER BY, so the matching rows come in the database's own
                ' order.
                salva_sql = where
                apri()

            ' Builds, for n index columns, n alternatives in which columns before position k equal
            ' their keys and column k is greater. Index A, B with keys 5 and 'x' gives ( A > 5 )
            ' or ( A = 5  And B > 'x' ). A missing key at position k makes that alternative test
            ' the column for not NULL, so with only key1 = 5 the second part is ( A = 5 And not B
            ' Is NULL ).
            Case ">"

                zz = 10
                If IsNumeric(key10) Then
                    If key10 = -1 Then
                        zz = 9
                    End If
                End If
                If IsNumeric(key9) Then
                    If key9 = -1 Then
                        zz = 8
                    End If
                End If
                If IsNumeric(key8) Then
                    If key8 = -1 Then
                        zz = 7
                    End If
                End If
                If IsNumeric(key7) Then
                    If key7 = -1 Then
                        zz = 6
                    End If
                End If
                If IsNumeric(key6) Then
                    If key6 = -1 Then
                        zz = 5
                    End If
                End If
                If IsNumeric(key5) Then
                    If key5 = -1 Then
                        zz = 4
                    End If
                End If
                If IsNumeric(key4) Then
                    If key4 = -1 Then
                        zz = 3
                    End If
                End If
                If IsNumeric(key3) Then
                    If key3 = -1 Then
                        zz = 2
                    End If
                End If
                If IsNumeric(key2) Then
                    If key2 = -1 Then
                        zz = 1
                    End If
                End If

                If n_campi_indice < zz Then
                    zz = n_campi_indice
                End If

                risultato = "( "

                ' The outer loop picks the column carrying the strict comparison; the inner loop
                ' writes equalities for the columns before it.
                For yy = 1 To n_campi_indice
                    For xx = 1 To yy
                        nomecampo = campi_indice(xx)
                        Select Case xx
                            Case 1
                                stringa = sistema_campo(xx, key1)
                            Case 2
                                If IsNumeric(key2) Then
                                    If key2 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key2)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key2)
                                End If
                            Case 3
                                If IsNumeric(key3) Then
                                    If key3 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key3)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key3)
                                End If
                            Case 4
                                If IsNumeric(key4) Then
                                    If key4 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key4)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key4)
                                End If
                            Case 5
                                If IsNumeric(key5) Then
                                    If key5 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key5)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key5)
                                End If
                            Case 6
                                If IsNumeric(key6) Then
                                    If key6 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key6)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key6)
                                End If
                            Case 7
                                If IsNumeric(key7) Then
                                    If key7 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key7)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key7)
                                End If
                            Case 8
                                If IsNumeric(key8) Then
                                    If key8 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key8)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key8)
                                End If
                            Case 9
                                If IsNumeric(key9) Then
                                    If key9 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key9)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key9)
                                End If
                            Case 10
                                If IsNumeric(key10) Then
                                    If key10 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key10)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key10)
                                End If
                        End Select
                        '---
                        If stringa = "NULL" Then
                            ' A NULL at the compared column becomes not ... Is NULL, since > NULL
                            ' matches no row; a NULL in an earlier column becomes Is NULL.
                            If xx = yy Then
                                risultato = risultato & " not " & nomecampo & " Is " & stringa & " "
                            Else
                                risultato = risultato & nomecampo & " Is " & stringa & " "
                            End If
                        Else
                            If xx = yy Then
                                risultato = risultato & nomecampo & " > " & stringa & " "
                            Else
                                risultato = risultato & nomecampo & " = " & stringa & " "
                            End If
                        End If
                        If xx < yy Then
                            risultato = risultato & " And "
                        End If
                    Next

                    risultato = risultato & ") "
                    If yy < n_campi_indice Then
                        risultato = risultato & " or ( "
                    End If

                Next
                where = where & risultato

                salva_sql = where
                salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice
                ' Rows come back in index order, so the first loaded row is the nearest key above
                ' the one sought.
                apri()

                ' On success the first row becomes the lower bound and the upper bound is cleared;
                ' with no rows both are cleared, so moves do not requery.
                If saleof Then
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = ""
                        Valore_indice_fine(xx) = ""
                    Next
                Else
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = r(campi_indice(xx))
                        Valore_indice_fine(xx) = ""
                    Next
                End If

            ' Either takes the raw condition in Sql, or builds the ">" chain plus one more
            ' alternative requiring equality on every index column so rows carrying exactly the
            ' key are included; for A, B with 5 and 'x' that tail is or ( A = 5 and B = 'x' ).
            Case ">=", "=>"

                ' Sql is used here once and cleared, so the next Seek builds its own condition.
                If Sql <> "" Then
                    salva_sql = where & Sql & " "
                    Sql = ""
                Else

                    zz = 10
                    If IsNumeric(key10) Then
                        If key10 = -1 Then
                            zz = 9
                        End If
                    End If
                    If IsNumeric(key9) Then
                        If key9 = -1 Then
                            zz = 8
                        End If
                    End If
                    If IsNumeric(key8) Then
                        If key8 = -1 Then
                            zz = 7
                        End If
                    End If
                    If IsNumeric(key7) Then
                        If key7 = -1 Then
                            zz = 6
                        End If
                    End If
                    If IsNumeric(key6) Then
                        If key6 = -1 Then
                            zz = 5
                        End If
                    End If
                    If IsNumeric(key5) Then
                        If key5 = -1 Then
                            zz = 4
                        End If
                    End If
                    If IsNumeric(key4) Then
                        If key4 = -1 Then
                            zz = 3
                        End If
                    End If
                    If IsNumeric(key3) Then
                        If key3 = -1 Then
                            zz = 2
                        End If
                    End If
                    If IsNumeric(key2) Then
                        If key2 = -1 Then
                            zz = 1
                        End If
                    End If

                    If n_campi_indice < zz Then
                        zz = n_campi_indice
                    End If

                    risultato = "( "

                    ' Same chain as the ">" case, one alternative per index column.
                    For yy = 1 To n_campi_indice
                        For xx = 1 To yy
                            nomecampo = campi_indice(xx)
                            Select Case xx
                                Case 1
                                    stringa = sistema_campo(xx, key1)
                                Case 2
                                    If IsNumeric(key2) Then
                                        If key2 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key2)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key2)
                                    End If
                                Case 3
                                    If IsNumeric(key3) Then
                                        If key3 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key3)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key3)
                                    End If
                                Case 4
                                    If IsNumeric(key4) Then
                                        If key4 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key4)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key4)
                                    End If
                                Case 5
                                    If IsNumeric(key5) Then
                                        If key5 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key5)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key5)
                                    End If
                                Case 6
                                    If IsNumeric(key6) Then
                                        If key6 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key6)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key6)
                                    End If
                                Case 7
                                    If IsNumeric(key7) Then
                                        If key7 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key7)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key7)
                                    End If
                                Case 8
                                    If IsNumeric(key8) Then
                                        If key8 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key8)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key8)
                                    End If
                                Case 9
                                    If IsNumeric(key9) Then
                                        If key9 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key9)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key9)
                                    End If
                                Case 10
                                    If IsNumeric(key10) Then
                                        If key10 = -1 Then
                                            stringa = "NULL"
                                        Else
                                            stringa = sistema_campo(xx, key10)
                                        End If
                                    Else
                                        stringa = sistema_campo(xx, key10)
                                    End If
                            End Select
                            '---
                            If stringa = "NULL" Then
                                If xx = yy Then
                                    risultato = risultato & " not " & nomecampo & " Is " & stringa & " "
                                Else
                                    risultato = risultato & nomecampo & " Is " & stringa & " "
                                End If
                            Else
                                If xx = yy Then
                                    risultato = risultato & nomecampo & " > " & stringa & " "
                                Else
                                    risultato = risultato & nomecampo & " = " & stringa & " "
                                End If
                            End If
                            If xx < yy Then
                                risultato = risultato & " And "
                            End If
                        Next

                        risultato = risultato & ") "
                        If yy < n_campi_indice Then
                            risultato = risultato & " or ( "
                        End If

                    Next
                    ' After the chain an extra alternative is opened, holding the equality terms
                    ' and closed when salva_sql is assembled below.
                    where = where & risultato & " or ( "

                    risultato = ""

                    ' In the equality alternative a missing key is tested with Is NULL on its
                    ' column, without not.
                    For xx = 1 To n_campi_indice
                        nomecampo = campi_indice(xx)
                        Select Case xx
                            Case 1
                                stringa = sistema_campo(xx, key1)
                            Case 2
                                If IsNumeric(key2) Then
                                    If key2 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key2)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key2)
                                End If
                            Case 3
                                If IsNumeric(key3) Then
                                    If key3 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key3)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key3)
                                End If
                            Case 4
                                If IsNumeric(key4) Then
                                    If key4 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key4)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key4)
                                End If
                            Case 5
                                If IsNumeric(key5) Then
                                    If key5 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key5)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key5)
                                End If
                            Case 6
                                If IsNumeric(key6) Then
                                    If key6 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key6)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key6)
                                End If
                            Case 7
                                If IsNumeric(key7) Then
                                    If key7 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key7)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key7)
                                End If
                            Case 8
                                If IsNumeric(key8) Then
                                    If key8 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key8)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key8)
                                End If
                            Case 9
                                If IsNumeric(key9) Then
                                    If key9 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key9)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key9)
                                End If
                            Case 10
                                If IsNumeric(key10) Then
                                    If key10 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key10)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key10)
                                End If
                        End Select
                        If stringa = "NULL" Then
                            risultato = risultato & nomecampo & " Is " & stringa & " "
                        Else
                            risultato = risultato & nomecampo & " = " & stringa & " "
                        End If
                        If xx < n_campi_indice Then
                            risultato = risultato & " and "
                        End If
                    Next
                    salva_sql = where & risultato & " ) "
                End If

                ' Both ">=" paths, including the raw Sql one, get the index order appended.
                salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice
                apri()

                If saleof Then
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = ""
                        Valore_indice_fine(xx) = ""
                    Next
                Else
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = r(campi_indice(xx))
                        Valore_indice_fine(xx) = ""
                    Next
                End If


            ' Builds the downward chain: alternative k keeps the columns before k equal to their
            ' keys and tests column k with <. Only columns up to zz take part; with 3 index
            ' columns and keys 5 and 'x', zz is 2 and the condition is ( A < 5 ) or ( A = 5  And B
            ' < 'x' ).
            Case "<"

                ' The checks run from key10 down to key2, so the lowest-numbered missing key
                ' decides zz, the position just before it; zz is then capped at the index length,
                ' and key2 missing gives zz = 1.
                zz = 10
                If IsNumeric(key10) Then
                    If key10 = -1 Then
                        zz = 9
                    End If
                End If
                If IsNumeric(key9) Then
                    If key9 = -1 Then
                        zz = 8
                    End If
                End If
                If IsNumeric(key8) Then
                    If key8 = -1 Then
                        zz = 7
                    End If
                End If
                If IsNumeric(key7) Then
                    If key7 = -1 Then
                        zz = 6
                    End If
                End If
                If IsNumeric(key6) Then
                    If key6 = -1 Then
                        zz = 5
                    End If
                End If
                If IsNumeric(key5) Then
                    If key5 = -1 Then
                        zz = 4
                    End If
                End If
                If IsNumeric(key4) Then
                    If key4 = -1 Then
                        zz = 3
                    End If
                End If
                If IsNumeric(key3) Then
                    If key3 = -1 Then
                        zz = 2
                    End If
                End If
                If IsNumeric(key2) Then
                    If key2 = -1 Then
                        zz = 1
                    End If
                End If

                If n_campi_indice < zz Then
                    zz = n_campi_indice
                End If

                risultato = ""
                indice = ""

                For yy = 1 To zz
                    ' indice keeps text across passes: after each alternative it is set back to "
                    ' or " at salto, so every alternative after the first starts with or.
                    indice = indice & " ( "

                    For xx = 1 To yy
                        nomecampo = campi_indice(xx)
                        Select Case xx
                            Case 1
                                stringa = sistema_campo(xx, key1)
                            Case 2
                                If IsNumeric(key2) Then
                                    If key2 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key2)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key2)
                                End If
                            Case 3
                                If IsNumeric(key3) Then
                                    If key3 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key3)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key3)
                                End If
                            Case 4
                                If IsNumeric(key4) Then
                                    If key4 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key4)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key4)
                                End If
                            Case 5
                                If IsNumeric(key5) Then
                                    If key5 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key5)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key5)
                                End If
                            Case 6
                                If IsNumeric(key6) Then
                                    If key6 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key6)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key6)
                                End If
                            Case 7
                                If IsNumeric(key7) Then
                                    If key7 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key7)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key7)
                                End If
                            Case 8
                                If IsNumeric(key8) Then
                                    If key8 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key8)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key8)
                                End If
                            Case 9
                                If IsNumeric(key9) Then
                                    If key9 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key9)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key9)
                                End If
                            Case 10
                                If IsNumeric(key10) Then
                                    If key10 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key10)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key10)
                                End If
                        End Select
                        '---
                        If stringa = "NULL" Then
                            ' A NULL at the compared column skips this alternative through salto,
                            ' since < NULL matches no row.
                            If xx = yy Then
                                GoTo salto
                            Else
                                indice = indice & nomecampo & " Is " & stringa & " "
                            End If
                        Else
                            If xx = yy Then
                                indice = indice & nomecampo & " < " & stringa & " "
                            Else
                                indice = indice & nomecampo & " = " & stringa & " "
                            End If
                        End If
                        If xx < yy Then
                            indice = indice & " And "
                        End If
                    Next

                    risultato = risultato & indice & ") "

salto:

                    If yy < zz Then
                        indice = " or "
                    End If
                Next
                where = where & risultato

                salva_sql = where
                salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice
                apri()

                If saleof Then
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = ""
                        Valore_indice_fine(xx) = ""
                    Next
                Else
                    ' Rows are ascending, so the last row is the nearest key below the one sought;
                    ' it becomes the current row and the upper bound for MovePrevious, and the
                    ' lower bound is cleared.
                    salvarow = DA.Tables(0).Rows.Count - 1
                    r = DA.Tables(0).Rows(salvarow)
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = ""
                        Valore_indice_fine(xx) = r(campi_indice(xx))
                    Next
                End If

            ' The "<" chain plus an alternative requiring equality on every index column, so rows
            ' carrying exactly the key are included and, sorting after the lower keys, become the
            ' current row when present.
            Case "<=", "=<"

                zz = 10
                If IsNumeric(key10) Then
                    If key10 = -1 Then
                        zz = 9
                    End If
                End If
                If IsNumeric(key9) Then
                    If key9 = -1 Then
                        zz = 8
                    End If
                End If
                If IsNumeric(key8) Then
                    If key8 = -1 Then
                        zz = 7
                    End If
                End If
                If IsNumeric(key7) Then
                    If key7 = -1 Then
                        zz = 6
                    End If
                End If
                If IsNumeric(key6) Then
                    If key6 = -1 Then
                        zz = 5
                    End If
                End If
                If IsNumeric(key5) Then
                    If key5 = -1 Then
                        zz = 4
                    End If
                End If
                If IsNumeric(key4) Then
                    If key4 = -1 Then
                        zz = 3
                    End If
                End If
                If IsNumeric(key3) Then
                    If key3 = -1 Then
                        zz = 2
                    End If
                End If
                If IsNumeric(key2) Then
                    If key2 = -1 Then
                        zz = 1
                    End If
                End If

                If n_campi_indice < zz Then
                    zz = n_campi_indice
                End If

                risultato = ""

                indice = ""

                ' Same zz-limited chain as in the "<" case.
                For yy = 1 To zz
                    indice = indice & " ( "

                    For xx = 1 To yy
                        nomecampo = campi_indice(xx)
                        Select Case xx
                            Case 1
                                stringa = sistema_campo(xx, key1)
                            Case 2
                                If IsNumeric(key2) Then
                                    If key2 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key2)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key2)
                                End If
                            Case 3
                                If IsNumeric(key3) Then
                                    If key3 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key3)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key3)
                                End If
                            Case 4
                                If IsNumeric(key4) Then
                                    If key4 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key4)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key4)
                                End If
                            Case 5
                                If IsNumeric(key5) Then
                                    If key5 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key5)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key5)
                                End If
                            Case 6
                                If IsNumeric(key6) Then
                                    If key6 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key6)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key6)
                                End If
                            Case 7
                                If IsNumeric(key7) Then
                                    If key7 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key7)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key7)
                                End If
                            Case 8
                                If IsNumeric(key8) Then
                                    If key8 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key8)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key8)
                                End If
                            Case 9
                                If IsNumeric(key9) Then
                                    If key9 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key9)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key9)
                                End If
                            Case 10
                                If IsNumeric(key10) Then
                                    If key10 = -1 Then
                                        stringa = "NULL"
                                    Else
                                        stringa = sistema_campo(xx, key10)
                                    End If
                                Else
                                    stringa = sistema_campo(xx, key10)
                                End If
                        End Select
                        '---
                        If stringa = "NULL" Then
                            If xx = yy Then
                                GoTo salto_
                            Else
                                indice = indice & nomecampo & " Is " & stringa & " "
                            End If
                        Else
                            If xx = yy Then
                                indice = indice & nomecampo & " < " & stringa & " "
                            Else
                                indice = indice & nomecampo & " = " & stringa & " "
                            End If
                        End If
                        If xx < yy Then
                            indice = indice & " And "
                        End If
                    Next

                    risultato = risultato & indice & ") "
salto_:

                    If yy < zz Then
                        indice = " or "
                    End If
                Next
                ' The chain is followed by an opening or ( for the equality alternative, closed
                ' after the loop below.
                where = where & risultato & " or ( "

                risultato = ""
                ' The equality alternative covers every index column, with missing keys tested
                ' through Is NULL.
                For xx = 1 To n_campi_indice
                    nomecampo = campi_indice(xx)
                    Select Case xx
                        Case 1
                            stringa = sistema_campo(xx, key1)
                        Case 2
                            If IsNumeric(key2) Then
                                If key2 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key2)
                                End If
                            Else
                                stringa = sistema_campo(xx, key2)
                            End If
                        Case 3
                            If IsNumeric(key3) Then
                                If key3 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key3)
                                End If
                            Else
                                stringa = sistema_campo(xx, key3)
                            End If
                        Case 4
                            If IsNumeric(key4) Then
                                If key4 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key4)
                                End If
                            Else
                                stringa = sistema_campo(xx, key4)
                            End If
                        Case 5
                            If IsNumeric(key5) Then
                                If key5 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key5)
                                End If
                            Else
                                stringa = sistema_campo(xx, key5)
                            End If
                        Case 6
                            If IsNumeric(key6) Then
                                If key6 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key6)
                                End If
                            Else
                                stringa = sistema_campo(xx, key6)
                            End If
                        Case 7
                            If IsNumeric(key7) Then
                                If key7 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key7)
                                End If
                            Else
                                stringa = sistema_campo(xx, key7)
                            End If
                        Case 8
                            If IsNumeric(key8) Then
                                If key8 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key8)
                                End If
                            Else
                                stringa = sistema_campo(xx, key8)
                            End If
                        Case 9
                            If IsNumeric(key9) Then
                                If key9 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key9)
                                End If
                            Else
                                stringa = sistema_campo(xx, key9)
                            End If
                        Case 10
                            If IsNumeric(key10) Then
                                If key10 = -1 Then
                                    stringa = "NULL"
                                Else
                                    stringa = sistema_campo(xx, key10)
                                End If
                            Else
                                stringa = sistema_campo(xx, key10)
                            End If
                    End Select
                    If stringa = "NULL" Then
                        risultato = risultato & nomecampo & " Is " & stringa & " "
                    Else
                        risultato = risultato & nomecampo & " = " & stringa & " "
                    End If
                    If xx < n_campi_indice Then
                        risultato = risultato & " and "
                    End If
                Next

                where = where & risultato & " ) "

                salva_sql = where
                salva_sql = salva_sql & " ORDER BY " & salva_chiavi_indice
                apri()

                If saleof Then
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = ""
                        Valore_indice_fine(xx) = ""
                    Next
                Else
                    salvarow = DA.Tables(0).Rows.Count - 1
                    r = DA.Tables(0).Rows(salvarow)
                    For xx = 1 To n_campi_indice
                        Valore_indice_inizio(xx) = ""
                        Valore_indice_fine(xx) = r(campi_indice(xx))
                    Next
                End If

            ' Any other relation string raises 9202, which errseek then re-raises.
            Case Else
                Err.Raise(9202, "Gestione tabelle", "Relazione non gestita  ---> " & rel)

        End Select

        Exit Sub

' Re-raises the error with source "Gestione tabelle", keeping its number and description.
errseek:

        Err.Raise(Err.Number, "Gestione tabelle", Err.Description)
        Exit Sub

        Resume

    End Sub

    ''' <summary>
    ''' Turns a key value for index column nchiave into SQL literal text chosen by that column's
    ''' type name: text is quoted with inner quotes doubled, numbers are checked and written with a
    ''' dot as decimal separator, dates use the database's date syntax. Empty or DBNull values
    ''' become NULL, which Seek and cambia_uguale check to write Is NULL tests.
    ''' </summary>
    Private Function sistema_campo(ByVal nchiave As Object, Optional ByVal valore As Object = Nothing)

        Dim n
        Dim rit As String
        Dim xtype

        n = campi_indice(nchiave)
        xtype = UCase(campi_indice_tipo(nchiave))

        ' Only the type names listed here are formatted; .NET names such as System.Int16,
        ' System.Decimal or System.Boolean fall to Case Else and raise 9222.
        Select Case xtype
            Case "SYSTEM.STRING"

                GoTo solo_stringa

            Case "NCHAR"
                GoTo solo_stringa

            Case "REAL"

                GoTo tutto_numero

            Case "SMALLINT"

                GoTo tutto_numero

            Case "SYSTEM.INT32"

                GoTo tutto_numero

            Case "TINYINT"

                GoTo tutto_numero

            Case "DATETIME"

                GoTo solo_data

            Case "SYSTEM.DATETIME"

                GoTo solo_data

            Case "SYSTEM.DOUBLE"

                GoTo tutto_numero

            Case "FLOAT"

                GoTo tutto_numero

            Case Else
                Err.Raise(9222, "Gestione tabelle", "Tipo dati non gestito " & UCase(campi_indice_tipo(nchiave)))
                Exit Function

        End Select

solo_stringa:

        ' Non-empty text is wrapped in single quotes after apici doubles the inner ones, so l'anno
        ' becomes 'l''anno'.
        If valore <> Nothing Then
            If valore IsNot Null And Not valore = "" Then
                rit = "'"
                rit = rit & apici(valore)
                rit = rit & "'"
            Else
                rit = rit & "NULL"
            End If
        Else
            rit = rit & "NULL"
        End If

        Return rit

tutto_numero:

        ' -1 is the not-given marker and is written as 0, while DBNull becomes NULL.
        If valore <> -1 Then
            If valore IsNot Null Then
                n = valore
                ' Only the first comma becomes a dot: 12,5 turns into 12.5, while 1,234,5 keeps
                ' its second comma and then fails the character check.
                Dim pos = InStr(n, ",")
                If pos > 0 Then
                    Mid(n, pos, 1) = "."
                End If
                ' A value with any character other than digits, sign, dot or exponent letter
                ' raises 9222 instead of being placed in the SQL text.
                If Not letterale_numerico(CStr(n)) Then
                    Err.Raise(9222, "Gestione tabelle", "Valore non numerico per il campo " & campi_indice(nchiave))
                    Exit Function
                End If
                rit = rit & n
            Else
                rit = rit & "NULL"
            End If
        Else
            rit = rit & "0"
        End If

        Return rit

solo_data:

        If valore <> Nothing Then
            ' SQL Server gets a quoted string in the pattern Database.FormatoDataSql; any other
            ' database gets a month-first literal enclosed in # signs.
            If Me.Database.Tipo = "MsSqlServer" Then
                rit = "'" & Format(valore, Me.Database.FormatoDataSql) & "'"
            Else
                rit = "#" & Format(valore, "MM/dd/yyyy") & "#"
            End If
        Else
            rit = rit & "Null"
        End If

        Return rit

    End Function

    ''' <summary>
    ''' Accepts a non-empty string made only of digits, +, -, ., E and e; it checks characters, not
    ''' their order, so 12.5 and 1E3 pass while 12a fails.
    ''' </summary>
    Private Function letterale_numerico(ByVal testo As String) As Boolean

        If testo Is Nothing OrElse testo = "" Then Return False
        For Each ch As Char In testo
            If "0123456789+-.Ee".IndexOf(ch) < 0 Then Return False
        Next
        Return True

    End Function

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal, walking the
    ''' value one character at a time with Len and Mid.
    ''' </summary>
    Public Function apici(ByVal valore)

        Dim salva = ""

        For xx = 1 To Len(valore)
            If Mid(valore, xx, 1) = "'" Then
                salva = salva & "''"
            Else
                salva = salva & Mid(valore, xx, 1)
            End If
        Next
        Return salva
    End Function

    ' c'é uno stesso in Gestione Db
    Private Sub cambia_uguale(ByRef stringa, ByVal nuova)

        Dim salva_stringa As String
        Dim posizione As Integer
        Dim chiave

        ' Rebuilds the WHERE of stringa as an ordered chain over all index columns: each
        ' alternative keeps earlier columns equal to the stored bound and compares the last one
        ' with nuova. The bound is Valore_indice_fine for ">" and Valore_indice_inizio otherwise;
        ' with A, B, bound 5 and 'x' and ">" the text ends in Where ( A > 5 ) or ( A = 5  And B >
        ' 'x' ).
        salva_stringa = "( "

        ' A query with no WHERE raises 9201.
        posizione = InStr(UCase(stringa), "WHERE")
        If posizione = 0 Then
            Err.Raise(9201, "Gestione Tabelle", "Errore logico in Cambia_uguale")
        End If
        ' Keeps the text up to WHERE plus the character after it (posizione + 5), dropping the old
        ' condition together with any ORDER BY.
        stringa = Mid(stringa, 1, posizione + 5)

        For xx As Object = 1 To n_campi_indice
            For yy As Object = 1 To xx
                salva_stringa = salva_stringa & campi_indice(yy)
                Dim quale

                If nuova = ">" Then
                    quale = sistema_campo(yy, Valore_indice_fine(yy))
                Else
                    quale = sistema_campo(yy, Valore_indice_inizio(yy))
                End If

                If yy = xx Then
                    salva_stringa = salva_stringa & " " & nuova & " " & quale & " "
                Else
                    salva_stringa = salva_stringa & " = " & quale & " "
                End If

                If yy < xx Then
                    salva_stringa = salva_stringa & " And "
                End If
            Next

            salva_stringa = salva_stringa & ") "
            If xx < n_campi_indice Then
                salva_stringa = salva_stringa & " or ( "
            End If
        Next
        stringa = stringa & salva_stringa
    End Sub

    ''' <summary>
    ''' Returns the current DataRow, which is Nothing until a row has been loaded.
    ''' </summary>
    Public Function Row() As System.Data.DataRow
        Return r
    End Function

    ''' <summary>
    ''' Per-column description returned by SchemaTabella; Chiave marks membership in the index
    ''' chosen through Index.
    ''' </summary>
    Public Structure StrutturaCampi
        Public Nome As String
        Public Tipo As String
        Public Chiave As Boolean
        Public SoloLettura As Boolean
    End Structure

    ''' <summary>
    ''' Loads the query if needed, then describes each DA column in order with its name, .NET type
    ''' name and read-only flag. Chiave compares names case-insensitively with the current index
    ''' columns, so every column reports False until Index has been set.
    ''' </summary>
    Public Function SchemaTabella() As StrutturaCampi()

        If aperto = 0 Then
            apri()
        End If

        ' One slot per column of DA, filled in column order by the loop below.
        Dim rit(DA.Tables(0).Columns.Count - 1) As StrutturaCampi
        Dim i As Integer = 0
        Dim cl As System.Data.DataColumn

        For Each cl In DA.Tables(0).Columns
            Dim struttura As StrutturaCampi

            struttura.Nome = cl.ColumnName
            struttura.Tipo = cl.DataType.ToString
            struttura.SoloLettura = cl.ReadOnly
            struttura.Chiave = False
            For x As Integer = 1 To n_campi_indice
                If UCase(campi_indice(x)) = UCase(struttura.Nome) Then
                    struttura.Chiave = True
                    Exit For
                End If
            Next

            rit(i) = struttura
            i += 1
        Next

        Return rit

    End Function

End Class
