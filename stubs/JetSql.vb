' Stand-in for the Jet 4.0 database engine behind the OleDb stand-in (OleDb.vb): it turns the
' program's Jet SQL into SQLite SQL, runs it through Mono.Data.Sqlite, and maps values both ways
' as Jet stores and gives them (YESNO Boolean stored as -1/0, CURRENCY Decimal, DATETIME Date
' stored as "yyyy-MM-dd HH:mm:ss" text, LONG/INTEGER/COUNTER Int32, TEXT String, NULL DBNull).
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Friend Module JetSql
        Private Const NowSql As String = "strftime('%Y-%m-%d %H:%M:%S','now','localtime')"
        Private ReadOnly JetTypes As String() = {"TEXT", "CHAR", "VARCHAR", "MEMO", "LONGTEXT", "BYTE", "SHORT", "SMALLINT", "INTEGER", "INT", "LONG", "SINGLE", "REAL", "DOUBLE", "FLOAT", "CURRENCY", "MONEY", "DATETIME", "DATE", "TIME", "YESNO", "BIT", "LOGICAL", "COUNTER", "AUTOINCREMENT", "DECIMAL", "NUMERIC", "GUID", "BINARY", "LONGBINARY", "OLEOBJECT"}
        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        ''' <summary>
        ''' Errors from this engine are raised as DataException, whereas the framework's Jet
        ''' provider raises OleDbException, so a Catch of OleDbException never sees them here.
        ''' </summary>
        Friend Function Fail(ByVal message As String) As Exception
            Return New DataException(message)
        End Function

        ''' Data Source of an OLE DB connection string, as a path of this system.
        Friend Function DataSourceOf(ByVal connectionString As String) As String
            Dim b As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim o As Object = Nothing
            If Not b.TryGetValue("Data Source", o) Then Return ""
            Return o.ToString.Trim.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Friend Function DateText(ByVal d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ' Jet reads #...# literals and text bound to dates US-style first, then by the locale.
        Friend Function ParseDate(ByVal s As String) As Date
            Dim d As Date
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse Date.TryParse(s, d) Then Return d
            Throw Fail("Data type mismatch in criteria expression.")
        End Function

        ''' Jet SQL to SQLite SQL. Each distinct @name and each ? becomes @p1, @p2... in order of
        ''' first appearance, as Jet binds them by position; nParams gets how many.
        Friend Function Translate(ByVal sql As String, ByRef nParams As Integer) As String
            Dim sb As New StringBuilder, names As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            sql = Regex.Replace(sql, "\bDEFAULT\s+NOW\s*\(\s*\)", "DEFAULT (NOW())", Opt)
            nParams = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = """"c Then
                    Dim s As New StringBuilder, j As Integer = i + 1
                    Do
                        If j >= sql.Length Then Throw Fail("Syntax error in string in query expression '" & sql & "'.")
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then s.Append(c) : j += 2 : Continue Do
                            Exit Do
                        End If
                        s.Append(sql(j)) : j += 1
                    Loop
                    sb.Append("'").Append(s.ToString.Replace("'", "''")).Append("'")
                    i = j + 1
                ElseIf c = "["c OrElse c = "#"c Then
                    Dim j As Integer = sql.IndexOf(If(c = "["c, "]"c, "#"c), i + 1)
                    If j < 0 Then Throw Fail("Syntax error in query expression '" & sql & "'.")
                    If c = "["c Then sb.Append(sql, i, j - i + 1) Else sb.Append("'").Append(DateText(ParseDate(sql.Substring(i + 1, j - i - 1)))).Append("'")
                    i = j + 1
                ElseIf c = "!"c AndAlso Not (i + 1 < sql.Length AndAlso sql(i + 1) = "="c) Then
                    sb.Append("."c) : i += 1
                ElseIf c = "?"c OrElse c = "@"c Then
                    Dim m As Match = Regex.Match(sql.Substring(i), "^(@@identity\b|@\w+)", RegexOptions.IgnoreCase)
                    If m.Success AndAlso m.Value.StartsWith("@@") Then
                        sb.Append("last_insert_rowid()")
                    ElseIf m.Success AndAlso names.ContainsKey(m.Value) Then
                        sb.Append("@p").Append(names(m.Value))
                    Else
                        nParams += 1
                        If m.Success Then names(m.Value) = nParams
                        sb.Append("@p").Append(nParams)
                    End If
                    i += If(m.Success, m.Length, 1)
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim w As String = Regex.Match(sql.Substring(i), "^\w+").Value
                    i += w.Length
                    Select Case w.ToUpperInvariant
                        Case "TRUE" : sb.Append("-1")
                        Case "FALSE" : sb.Append("0")
                        Case "NOW"
                            Dim m As Match = Regex.Match(sql.Substring(i), "^\s*\(\s*\)")
                            If m.Success Then sb.Append(NowSql) : i += m.Length Else sb.Append(w)
                        Case "DELETE"
                            Dim m As Match = Regex.Match(sql.Substring(i), "^\s*\*")
                            sb.Append(w)
                            If m.Success Then sb.Append(" ") : i += m.Length
                        Case Else : sb.Append(w)
                    End Select
                Else
                    sb.Append(c) : i += 1
                End If
            End While
            Return sb.ToString
        End Function

        ' The kind of a declared column type: YESNO, CURRENCY, DATETIME, LONG, DOUBLE, TEXT or "".
        Private Function Kind(ByVal decl As String) As String
            Dim w As String = Regex.Match(If(decl, ""), "^\w*").Value.ToUpperInvariant
            Select Case w
                Case "YESNO", "BIT", "LOGICAL" : Return "YESNO"
                Case "CURRENCY", "MONEY" : Return "CURRENCY"
                Case "DATETIME", "DATE", "TIME" : Return "DATETIME"
                ' BYTE and SHORT/SMALLINT come back as Integer here, and SINGLE/REAL come back as
                ' Double, whereas Jet through OLE DB gives Byte, Int16 and Single for them.
                Case "LONG", "INTEGER", "INT", "COUNTER", "BYTE", "SHORT", "SMALLINT" : Return "LONG"
                Case "SINGLE", "DOUBLE", "FLOAT", "REAL" : Return "DOUBLE"
                Case "TEXT", "MEMO", "CHAR", "VARCHAR", "LONGTEXT" : Return "TEXT"
            End Select
            ' DECIMAL, NUMERIC, GUID and the binary types get no kind here, so their values come
            ' back as SQLite stores them, not as the Decimal, Guid or Byte array that Jet gives.
            Return ""
        End Function

        Friend Function FieldType(ByVal decl As String) As Type
            Select Case Kind(decl)
                Case "YESNO" : Return GetType(Boolean)
                Case "CURRENCY" : Return GetType(Decimal)
                Case "DATETIME" : Return GetType(Date)
                Case "LONG" : Return GetType(Integer)
                Case "DOUBLE" : Return GetType(Double)
                Case "TEXT" : Return GetType(String)
            End Select
            Return Nothing
        End Function

        Private Function FromSqlite(ByVal v As Object, ByVal decl As String) As Object
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            Select Case Kind(decl)
                Case "YESNO" : Return Convert.ToBoolean(v)
                Case "CURRENCY" : Return Math.Round(Convert.ToDecimal(v), 4)
                Case "DATETIME" : Return If(TypeOf v Is Date, v, ParseDate(v.ToString))
                Case "LONG" : Return Convert.ToInt32(v)
                Case "DOUBLE" : Return Convert.ToDouble(v)
                Case "TEXT" : Return v.ToString
            End Select
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function

        ' A value bound into a column of type decl, stored as Jet would take it.
        Private Function ToSqlite(ByVal v As Object, ByVal decl As String) As Object
            If v Is DBNull.Value Then Return If(Kind(decl) = "YESNO", CObj(0), DBNull.Value)
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is Date Then Return DateText(CDate(v))
            ' A Decimal is stored as a double here, so a Currency value keeps only about fifteen
            ' significant digits until FromSqlite rounds it to four places; Jet stores Currency as
            ' an exact 64-bit scaled integer.
            If TypeOf v Is Decimal Then Return CDbl(v)
            If TypeOf v Is String Then
                Select Case Kind(decl)
                    Case "DATETIME" : Return DateText(ParseDate(CStr(v)))
                    Case "YESNO"
                        Dim b As Boolean
                        If Boolean.TryParse(CStr(v), b) Then Return If(b, -1, 0)
                        If IsNumeric(v) Then Return If(CDbl(v) <> 0, -1, 0)
                        Throw Fail("Data type mismatch in criteria expression.")
                    Case "CURRENCY", "LONG", "DOUBLE"
                        If Not IsNumeric(v) Then Throw Fail("Data type mismatch in criteria expression.")
                End Select
            End If
            Return v
        End Function

        Private Function Exec(ByVal c As SqliteConnection, ByVal sql As String, ParamArray values As Object()) As List(Of Object())
            Dim rows As New List(Of Object())
            Using cmd As New SqliteCommand(sql, c)
                For k As Integer = 0 To values.Length - 1
                    cmd.Parameters.Add(New SqliteParameter("@p" & (k + 1), values(k)))
                Next
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        r.GetValues(row)
                        rows.Add(row)
                    End While
                End Using
            End Using
            Return rows
        End Function

        ' Declared types of a table's columns, by name.
        Private Function Columns(ByVal c As SqliteConnection, ByVal table As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each row As Object() In Exec(c, "PRAGMA table_info([" & table & "])")
                d(row(1).ToString) = row(2).ToString
            Next
            Return d
        End Function

        ' Whether a SUM(...) match is over a CURRENCY column of its table, or of the FROM that follows it.
        Private Function SumsCurrency(ByVal c As SqliteConnection, ByVal sql As String, ByVal x As Match) As Boolean
            Dim table As String = x.Groups(1).Value
            If table = "" Then table = Regex.Match(sql.Substring(x.Index), "\bFROM\s+(\[[^\]]*\]|\w+)", Opt).Groups(1).Value
            Dim types As Dictionary(Of String, String) = Columns(c, Bare(table))
            Return types.ContainsKey(Bare(x.Groups(2).Value)) AndAlso Kind(types(Bare(x.Groups(2).Value))) = "CURRENCY"
        End Function

        Private Function Bare(ByVal name As String) As String
            Return name.Trim.TrimStart("["c).TrimEnd("]"c)
        End Function

        Private Sub CheckType(ByVal columnDef As String)
            Dim t As String = Regex.Match(columnDef, "^\s*\S+\s+(\w+)").Groups(1).Value.ToUpperInvariant
            If Array.IndexOf(JetTypes, t) < 0 Then Throw Fail("Syntax error in field definition.")
        End Sub

        ''' Runs one Jet statement on c; gives its rows as a reader (no columns for a non-query).
        Friend Function Run(ByVal c As SqliteConnection, ByVal sql As String, ByVal pars As IList(Of OleDbParameter)) As OleDbDataReader
            Dim m As Match, n As Integer
            m = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+CONSTRAINT\s+(\S+)\s+(FOREIGN\s+KEY.*?)[\s;]*$", Opt)
            If m.Success Then
                Dim name As String = Bare(m.Groups(2).Value)
                If Exec(c, "SELECT 1 FROM sqlite_master WHERE sql LIKE @p1", "%CONSTRAINT [" & name & "]%").Count > 0 Then Throw Fail("Relationship '" & name & "' already exists.")
                Rebuild(c, Bare(m.Groups(1).Value), "CONSTRAINT [" & name & "] " & Translate(m.Groups(3).Value, n))
                Return Nothing
            End If
            m = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+COLUMN\s+(.*?)[\s;]*$", Opt)
            If m.Success Then
                CheckType(m.Groups(2).Value)
                ' A COUNTER added by ALTER TABLE becomes a plain INTEGER here, so both existing
                ' and later rows get Null in it, whereas Jet numbers every row of an added
                ' counter.
                Dim def As String = Regex.Replace(Translate(m.Groups(2).Value, n), "\bCOUNTER\b", "INTEGER", Opt)
                ' A Jet Yes/No field holds no Null: it is No until set.
                If Regex.IsMatch(def, "^\s*\S+\s+(YESNO|BIT|LOGICAL)\b(?!.*\bDEFAULT\b)", Opt) Then def &= " NOT NULL DEFAULT 0"
                ' SQLite's ADD COLUMN takes no computed DEFAULT, nor NOT NULL without a DEFAULT:
                ' such a column is added by a rebuild.
                If Regex.IsMatch(def, "\bDEFAULT\s*\(|^(?!.*\bDEFAULT\b).*\bNOT\s+NULL\b", Opt) Then
                    Dim table As String = Bare(m.Groups(1).Value), col As String = Bare(Regex.Match(def, "^\s*\S+").Value)
                    If Columns(c, table).ContainsKey(col) Then Throw Fail("Field '" & col & "' already exists in table '" & table & "'.")
                    Rebuild(c, table, def)
                    Return Nothing
                End If
                sql = "ALTER TABLE " & m.Groups(1).Value & " ADD COLUMN " & def
            End If
            m = Regex.Match(sql, "^\s*CREATE\s+TABLE\s+(\S+)\s*\((.*)\)[\s;]*$", Opt)
            If m.Success Then
                For Each col As String In m.Groups(2).Value.Split(","c)
                    CheckType(col)
                Next
                sql = Regex.Replace(sql, "\bCOUNTER(\s+PRIMARY\s+KEY)?", "INTEGER PRIMARY KEY AUTOINCREMENT", Opt)
            End If
            ' Jet scopes index names to their table; SQLite's are global, so the table name is prefixed.
            sql = Regex.Replace(sql, "^(\s*CREATE\s+(?:UNIQUE\s+)?INDEX\s+)(\S+)(\s+ON\s+)(\S+)", Function(x) x.Groups(1).Value & "[" & Bare(x.Groups(4).Value) & "." & Bare(x.Groups(2).Value) & "]" & x.Groups(3).Value & x.Groups(4).Value, Opt)

            sql = Translate(sql, n)
            ' Jet sums CURRENCY as exact fixed-point; SQLite sums the stored doubles, so such a sum
            ' is rounded to Currency's four places.
            sql = Regex.Replace(sql, "\bSUM\s*\(\s*(?:(\[[^\]]*\]|\w+)\.)?(\[[^\]]*\]|\w+)\s*\)", Function(x) If(SumsCurrency(c, sql, x), "ROUND(" & x.Value & ", 4)", x.Value), Opt)
            ' SQLite's SET takes no table name before a column: [t].[c] = ... becomes [c] = ...
            If Regex.IsMatch(sql, "^\s*UPDATE\s", Opt) Then sql = Regex.Replace(sql, "(\bSET\s+|,\s*)(?:\[[^\]]*\]|\w+)\.(\[[^\]]*\]|\w+)(?=\s*=)", "$1$2", Opt)
            If n > pars.Count Then Throw Fail("No value given for one or more required parameters.")
            ' The declared type of the column each parameter goes into, for INSERT ... VALUES and SET x = @p.
            Dim target As New Dictionary(Of Integer, String)
            m = Regex.Match(sql, "^\s*INSERT\s+INTO\s+(\S+)\s*\(([^)]*)\)\s*VALUES\s*\((.*)\)[\s;]*$", Opt)
            If m.Success Then
                Dim cols As String() = m.Groups(2).Value.Split(","c), vals As String() = m.Groups(3).Value.Split(","c)
                Dim types As Dictionary(Of String, String) = Columns(c, Bare(m.Groups(1).Value))
                For k As Integer = 0 To Math.Min(cols.Length, vals.Length) - 1
                    Dim p As Match = Regex.Match(vals(k), "^\s*@p(\d+)\s*$")
                    If p.Success AndAlso types.ContainsKey(Bare(cols(k))) Then target(CInt(p.Groups(1).Value)) = types(Bare(cols(k)))
                Next
            End If
            m = Regex.Match(sql, "^\s*UPDATE\s+(\S+)\s+SET\s", Opt)
            If m.Success Then
                Dim types As Dictionary(Of String, String) = Columns(c, Bare(m.Groups(1).Value))
                For Each p As Match In Regex.Matches(sql, "\[?(\w+)\]?\s*=\s*@p(\d+)\b")
                    If types.ContainsKey(p.Groups(1).Value) Then target(CInt(p.Groups(2).Value)) = types(p.Groups(1).Value)
                Next
            End If

            Using cmd As New SqliteCommand(sql, c)
                For k As Integer = 1 To n
                    If pars(k - 1).Value Is Nothing Then Throw Fail("Parameter " & pars(k - 1).ParameterName & " has no default value.")
                    cmd.Parameters.Add(New SqliteParameter("@p" & k, ToSqlite(pars(k - 1).Value, If(target.ContainsKey(k), target(k), ""))))
                Next
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    Dim names(r.FieldCount - 1) As String, decls(r.FieldCount - 1) As String, rows As New List(Of Object())
                    For k As Integer = 0 To r.FieldCount - 1
                        names(k) = r.GetName(k) : decls(k) = r.GetDataTypeName(k)
                    Next
                    While r.Read()
                        Dim row(r.FieldCount - 1) As Object
                        For k As Integer = 0 To r.FieldCount - 1
                            row(k) = FromSqlite(r.GetValue(k), decls(k))
                        Next
                        rows.Add(row)
                    End While
                    Dim ftypes(names.Length - 1) As Type
                    For k As Integer = 0 To names.Length - 1
                        ftypes(k) = FieldType(decls(k))
                        If ftypes(k) Is Nothing Then
                            Dim col As Integer = k
                            Dim first As Object() = rows.Find(Function(x) x(col) IsNot DBNull.Value)
                            ftypes(k) = If(first Is Nothing, GetType(Object), first(col).GetType)
                        End If
                    Next
                    Return New OleDbDataReader(names, ftypes, rows, r.RecordsAffected)
                End Using
            End Using
        End Function

        ' SQLite can't add a constraint or a NOT NULL/computed-default column to a table, so the
        ' table is built anew with the addition, its rows copied and its indexes made again.
        Private Sub Rebuild(ByVal c As SqliteConnection, ByVal table As String, ByVal addition As String)
            Dim found As List(Of Object()) = Exec(c, "SELECT name, sql FROM sqlite_master WHERE type='table' AND name=@p1 COLLATE NOCASE", table)
            If found.Count = 0 Then Throw Fail("Cannot find table or constraint.")
            table = found(0)(0).ToString
            Dim sql As String = found(0)(1).ToString
            sql = Regex.Replace(sql.Substring(0, sql.LastIndexOf(")"c)), "^CREATE\s+TABLE\s+(""[^""]*""|\[[^\]]*\]|[^\s(]+)", "CREATE TABLE [jet_rebuild]", Opt) & ")"
            ' A column goes before the table's constraints, a constraint after them.
            Dim at As Match = Regex.Match(sql, ",\s*CONSTRAINT\s", Opt)
            sql = sql.Insert(If(at.Success AndAlso Not addition.StartsWith("CONSTRAINT"), at.Index, sql.Length - 1), ", " & addition)
            Dim others As List(Of Object()) = Exec(c, "SELECT sql FROM sqlite_master WHERE type IN ('index','trigger') AND tbl_name=@p1 AND sql IS NOT NULL", table)
            Dim cols As String = String.Join(", ", Columns(c, table).Keys.Select(Function(x) "[" & x & "]"))
            Exec(c, "PRAGMA foreign_keys=OFF")
            Exec(c, "PRAGMA legacy_alter_table=ON")
            Try
                Using tx As SqliteTransaction = c.BeginTransaction()
                    Exec(c, sql)
                    Exec(c, "INSERT INTO [jet_rebuild] (" & cols & ") SELECT " & cols & " FROM [" & table & "]")
                    Exec(c, "DROP TABLE [" & table & "]")
                    Exec(c, "ALTER TABLE [jet_rebuild] RENAME TO [" & table & "]")
                    For Each o As Object() In others
                        Exec(c, o(0).ToString)
                    Next
                    If Exec(c, "PRAGMA foreign_key_check([" & table & "])").Count > 0 Then Throw Fail("Data in the table '" & table & "' violates referential integrity rules.")
                    tx.Commit()
                End Using
            Finally
                Exec(c, "PRAGMA legacy_alter_table=OFF")
                Exec(c, "PRAGMA foreign_keys=ON")
            End Try
        End Sub
    End Module
End Namespace
