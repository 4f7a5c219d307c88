' Stands in for the Jet engine behind System.Data.OleDb: turns the Jet SQL that the program's
' statements use into SQLite's, and maps Jet column types to the .NET types Jet would return.
' An .mdb file is a SQLite file under that name.

Imports System
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Module JetSql

        ''' <summary>Dates are stored as this text, so that text order is date order.</summary>
        Friend Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"

        Private ReadOnly TipoDdl As New Regex("\b(INTEGER4|INTEGER|INT|LONG|COUNTER|AUTOINCREMENT|MEMO|LONGTEXT|TEXT|VARCHAR|CHAR)\b(\s*\(\s*\d+\s*\))?", RegexOptions.IgnoreCase)
        Private ReadOnly Top As New Regex("\bSELECT\s+(DISTINCT\s+)?TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private ReadOnly DeleteStar As New Regex("^(\s*DELETE)\s+\*\s+(FROM\b)", RegexOptions.IgnoreCase)
        Private ReadOnly Booleani As New Regex("\b(True|False)\b", RegexOptions.IgnoreCase)
        Private ReadOnly ColonnaConfronto As New Regex("(?:^|[\s.(,])([A-Za-z_]\w*)?\s*(=|<>|<=|>=|<|>)\s*$")
        Private ReadOnly DataIso As New Regex("^\d{4}-\d{2}-\d{2} \d{2}:\d{2}:\d{2}$")

        ''' <summary>
        ''' One piece of a statement: code, a 'string', a [name] or a #date#. Only code is rewritten.
        ''' </summary>
        Private Class Pezzo
            Public Tipo As Char
            Public Testo As String
        End Class

        Private Function Spezza(ByVal sql As String) As List(Of Pezzo)
            Dim pezzi As New List(Of Pezzo)
            Dim i As Integer = 0
            Dim inizio As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = "["c OrElse c = "#"c Then
                    If i > inizio Then pezzi.Add(New Pezzo With {.Tipo = "c"c, .Testo = sql.Substring(inizio, i - inizio)})
                    Dim fine As Char = If(c = "["c, "]"c, c)
                    Dim j As Integer = i + 1
                    Do
                        j = sql.IndexOf(fine, j)
                        If j < 0 Then Throw New ArgumentException("Syntax error in query: " & fine & " is not closed.")
                        ' A doubled quote stays inside the string.
                        If c = "'"c AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                            j += 2
                        Else
                            Exit Do
                        End If
                    Loop
                    pezzi.Add(New Pezzo With {.Tipo = c, .Testo = sql.Substring(i, j - i + 1)})
                    i = j + 1
                    inizio = i
                Else
                    i += 1
                End If
            End While
            If sql.Length > inizio Then pezzi.Add(New Pezzo With {.Tipo = "c"c, .Testo = sql.Substring(inizio)})
            Return pezzi
        End Function

        ''' <summary>
        ''' The Jet statement in SQLite's dialect. colonneData are the names of the DATETIME columns
        ''' of the database: a 'text' compared with or set into one of them is read as a date.
        ''' </summary>
        Friend Function Traduci(ByVal sql As String, ByVal colonneData As ICollection(Of String)) As String
            Dim pezzi As List(Of Pezzo) = Spezza(sql)
            Dim ddl As Boolean = Regex.IsMatch(sql, "^\s*(CREATE|ALTER)\s+TABLE\b", RegexOptions.IgnoreCase)
            Dim limite As String = Nothing

            For k As Integer = 0 To pezzi.Count - 1
                Dim p As Pezzo = pezzi(k)
                Select Case p.Tipo
                    Case "c"c
                        If ddl Then
                            p.Testo = TipoDdl.Replace(p.Testo, AddressOf TipoSqlite)
                        Else
                            If k = 0 Then p.Testo = DeleteStar.Replace(p.Testo, "$1 $2")
                            If limite Is Nothing Then
                                Dim m As Match = Top.Match(p.Testo)
                                If m.Success Then
                                    limite = m.Groups(2).Value
                                    p.Testo = p.Testo.Substring(0, m.Index) & "SELECT " & m.Groups(1).Value & p.Testo.Substring(m.Index + m.Length)
                                End If
                            End If
                        End If
                        p.Testo = Booleani.Replace(p.Testo, Function(b) If(String.Equals(b.Value, "True", StringComparison.OrdinalIgnoreCase), "-1", "0"))
                    Case "#"c
                        p.Testo = "'" & LeggiData(p.Testo.Substring(1, p.Testo.Length - 2)).ToString(FormatoData, CultureInfo.InvariantCulture) & "'"
                    Case "'"c
                        If Not ddl Then
                            ' Jet joins text with +; SQLite with ||.
                            If k > 0 AndAlso pezzi(k - 1).Tipo = "c"c Then
                                pezzi(k - 1).Testo = Regex.Replace(pezzi(k - 1).Testo, "\+(\s*)$", "||$1")
                                ' Jet's & joins a Null as empty text: [Note] & 'x' is IFNULL([Note], '') || 'x'.
                                If k > 1 AndAlso pezzi(k - 2).Tipo = "["c AndAlso Regex.IsMatch(pezzi(k - 1).Testo, "^\s*&\s*$") Then
                                    pezzi(k - 2).Testo = "IFNULL(" & pezzi(k - 2).Testo & ", '')"
                                    pezzi(k - 1).Testo = pezzi(k - 1).Testo.Replace("&", "||")
                                Else
                                    pezzi(k - 1).Testo = Regex.Replace(pezzi(k - 1).Testo, "(\w+)(\s*)&(\s*)$", "IFNULL($1, '')$2||$3")
                                End If
                            End If
                            If k + 1 < pezzi.Count AndAlso pezzi(k + 1).Tipo = "c"c Then
                                pezzi(k + 1).Testo = Regex.Replace(pezzi(k + 1).Testo, "^(\s*)\+", "$1||")
                            End If
                            If k > 0 AndAlso colonneData.Count > 0 Then p.Testo = TestoData(pezzi, k, colonneData)
                        End If
                End Select
            Next

            Dim sb As New StringBuilder
            For Each p As Pezzo In pezzi
                sb.Append(p.Testo)
            Next
            If limite IsNot Nothing Then sb.Append(" LIMIT ").Append(limite)
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Jet's types as SQLite declares them. COUNTER becomes INTEGER, which SQLite numbers by
        ''' itself when it is the only primary key column; Jet's INTEGER is its 32-bit LONG; text
        ''' compares without case, as in Jet.
        ''' </summary>
        Private Function TipoSqlite(ByVal m As Match) As String
            Select Case m.Groups(1).Value.ToUpperInvariant()
                Case "INTEGER4", "INTEGER", "INT", "LONG"
                    Return "LONG"
                Case "COUNTER", "AUTOINCREMENT"
                    Return "INTEGER"
                Case "MEMO", "LONGTEXT"
                    Return "LONGTEXT COLLATE NOCASE"
                Case Else
                    Return m.Value & " COLLATE NOCASE"
            End Select
        End Function

        ''' <summary>
        ''' A 'text' right after "DateColumn =" (or another comparison) is read as Jet reads a text
        ''' put in a date: with the Italian regional settings of the program's users, day first.
        ''' </summary>
        Private Function TestoData(ByVal pezzi As List(Of Pezzo), ByVal k As Integer, ByVal colonneData As ICollection(Of String)) As String
            Dim p As Pezzo = pezzi(k)
            Dim m As Match = ColonnaConfronto.Match(pezzi(k - 1).Testo)
            If Not m.Success Then Return p.Testo
            Dim colonna As String = m.Groups(1).Value
            If colonna = "" AndAlso k > 1 AndAlso pezzi(k - 2).Tipo = "["c AndAlso m.Index = 0 Then
                colonna = pezzi(k - 2).Testo.Trim("["c, "]"c)
            End If
            If colonna = "" OrElse Not colonneData.Contains(colonna) Then Return p.Testo
            Dim d As DateTime
            Dim testo As String = p.Testo.Substring(1, p.Testo.Length - 2)
            If Not DateTime.TryParse(testo, CultureInfo.GetCultureInfo("it-IT"), DateTimeStyles.None, d) Then Return p.Testo
            Return "'" & d.ToString(FormatoData, CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>A #date# literal: month first, as Jet reads it; day first when month first cannot be.</summary>
        Private Function LeggiData(ByVal testo As String) As DateTime
            Dim d As DateTime
            If DateTime.TryParse(testo, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return DateTime.Parse(testo, CultureInfo.GetCultureInfo("it-IT"))
        End Function

        ''' <summary>
        ''' The .NET type Jet gives a column of this declared type, or Nothing for an expression or an
        ''' unknown type.
        ''' </summary>
        Friend Function TipoNet(ByVal dichiarato As String) As Type
            If String.IsNullOrEmpty(dichiarato) Then Return Nothing
            Dim nome As String = Regex.Match(dichiarato, "^\s*(\w+)").Groups(1).Value.ToUpperInvariant()
            Select Case nome
                Case "INTEGER", "LONG", "INT", "COUNTER", "AUTOINCREMENT", "INTEGER4"
                    Return GetType(Int32)
                Case "SHORT", "SMALLINT", "INTEGER2"
                    Return GetType(Int16)
                Case "BYTE", "TINYINT", "INTEGER1"
                    Return GetType(Byte)
                Case "TEXT", "MEMO", "LONGTEXT", "VARCHAR", "CHAR"
                    Return GetType(String)
                Case "DATETIME", "DATE", "TIME"
                    Return GetType(DateTime)
                Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER"
                    Return GetType(Double)
                Case "SINGLE", "REAL", "FLOAT4"
                    Return GetType(Single)
                Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC"
                    Return GetType(Decimal)
                Case "BIT", "YESNO", "LOGICAL", "BOOLEAN"
                    Return GetType(Boolean)
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>The type of an expression column, from its first value that is not NULL.</summary>
        Friend Function TipoDaValore(ByVal valore As Object) As Type
            If valore Is Nothing OrElse TypeOf valore Is DBNull Then Return GetType(Object)
            If TypeOf valore Is Long Then
                Dim n As Long = CLng(valore)
                If n >= Int32.MinValue AndAlso n <= Int32.MaxValue Then Return GetType(Int32)
            End If
            If TypeOf valore Is String AndAlso DataIso.IsMatch(CStr(valore)) Then Return GetType(DateTime)
            Return valore.GetType()
        End Function

        ''' <summary>A value read from SQLite, as the given .NET type.</summary>
        Friend Function Converti(ByVal valore As Object, ByVal tipo As Type) As Object
            If valore Is Nothing OrElse TypeOf valore Is DBNull Then Return DBNull.Value
            If tipo Is GetType(Object) OrElse tipo Is valore.GetType() Then Return valore
            If tipo Is GetType(DateTime) AndAlso TypeOf valore Is String Then
                Return DateTime.ParseExact(CStr(valore), FormatoData, CultureInfo.InvariantCulture)
            End If
            If tipo Is GetType(Boolean) AndAlso Not TypeOf valore Is String Then
                Return Convert.ToDouble(valore, CultureInfo.InvariantCulture) <> 0
            End If
            Return Convert.ChangeType(valore, tipo, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A parameter value as SQLite stores it: dates as text, True as -1 like Jet.</summary>
        Friend Function DaScrivere(ByVal valore As Object) As Object
            If valore Is Nothing Then Return DBNull.Value
            If TypeOf valore Is DateTime Then Return CType(valore, DateTime).ToString(FormatoData, CultureInfo.InvariantCulture)
            If TypeOf valore Is Boolean Then Return If(CBool(valore), -1L, 0L)
            If TypeOf valore Is Decimal OrElse TypeOf valore Is Single Then Return Convert.ToDouble(valore, CultureInfo.InvariantCulture)
            Return valore
        End Function

    End Module

End Namespace
