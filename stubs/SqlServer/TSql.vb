' Stand-in for SQL Server: the T-SQL the project sends, translated to SQLite by a few rules and run there.
' SQL Server types are kept by the declared column types: BIT is stored as 0/1, DATETIME as
' 'yyyy-MM-dd HH:mm:ss.fff' text (sorts and compares like the dates), text columns compare case-insensitively.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>What one statement gave back: a result set (Names not Nothing) and/or a count of changed rows.</summary>
Public Class StatementResult
    Public Names As String()
    ''' <summary>int, bit, datetime or nvarchar</summary>
    Public Types As String()
    Public Rows As New List(Of Object())
    ''' <summary>Rows changed by INSERT/UPDATE/DELETE, rows read by SELECT; -1 when the statement counts nothing.</summary>
    Public Count As Long = -1
    ''' <summary>The TDS DONE token's CurCmd: SELECT &amp;HC1, INSERT &amp;HC3, DELETE &amp;HC4, UPDATE &amp;HC5.</summary>
    Public Command As Integer
End Class

Public Module TSql

    Const IgnoreCase As RegexOptions = RegexOptions.IgnoreCase
    Const Commands = "INSERT:195,DELETE:196,UPDATE:197"

    Public Function Open(connectionString As String) As SqliteConnection
        Dim db As New SqliteConnection(connectionString)
        db.Open()
        Using cmd = db.CreateCommand()
            cmd.CommandText = "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000"
            cmd.ExecuteNonQuery()
        End Using
        Return db
    End Function

    ''' <summary>Runs a batch statement by statement; parameters are matched by name, case-insensitively as SQL Server does.</summary>
    Public Iterator Function Execute(db As SqliteConnection, batch As String, parameters As Dictionary(Of String, Object)) As IEnumerable(Of StatementResult)
        For Each sql In Translate(batch)
            Dim verb = Regex.Match(sql, "^\W*(\w+)").Groups(1).Value.ToUpperInvariant
            Dim result As New StatementResult
            Using cmd = db.CreateCommand()
                cmd.CommandText = sql
                For Each name In Regex.Matches(sql, "@\w+").Select(Function(m) m.Value).Distinct()
                    If parameters IsNot Nothing AndAlso parameters.ContainsKey(name) Then cmd.Parameters.AddWithValue(name, If(parameters(name), DBNull.Value))
                Next
                Dim command = Regex.Match(Commands, "(?<=^|,)" & verb & ":(\d+)")
                Using reader = cmd.ExecuteReader()
                    If reader.FieldCount > 0 Then
                        result.Names = Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetName(i)).ToArray
                        Dim declared = Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader.GetDataTypeName(i).ToUpperInvariant).ToArray
                        While reader.Read()
                            Dim row(reader.FieldCount - 1) As Object
                            reader.GetValues(row)
                            result.Rows.Add(row)
                        End While
                        result.Types = declared.Select(Function(d, i) SqlType(d, result.Rows.Select(Function(r) r(i)))).ToArray
                        For Each row In result.Rows
                            For i = 0 To row.Length - 1
                                row(i) = ToClr(row(i), result.Types(i))
                            Next
                        Next
                        result.Count = result.Rows.Count
                    ElseIf command.Success Then
                        result.Count = reader.RecordsAffected
                    End If
                    result.Command = If(result.Names IsNot Nothing, 193, If(command.Success, CInt(command.Groups(1).Value), 0))
                End Using
            End Using
            Yield result
        Next
    End Function

    ''' <summary>The SQL Server type a column goes back as: by its declared type, else (expressions) by its values.</summary>
    Function SqlType(declared As String, values As IEnumerable(Of Object)) As String
        If declared.Contains("BIT") Then Return "bit"
        If declared.Contains("DATE") Then Return "datetime"
        If declared.Contains("INT") Then Return "int"
        If declared.Contains("CHAR") Then Return "nvarchar"
        Return If(TypeOf values.FirstOrDefault(Function(v) v IsNot DBNull.Value) Is Long, "int", "nvarchar")
    End Function

    ''' <summary>A SQLite value as the .NET value of its SQL Server type (Nothing for NULL).</summary>
    Function ToClr(value As Object, type As String) As Object
        If value Is DBNull.Value Then Return Nothing
        Select Case type
            Case "int" : Return Convert.ToInt32(value, CultureInfo.InvariantCulture)
            Case "bit" : Return Convert.ToDouble(value) <> 0
            Case "datetime" : Return Date.Parse(CStr(value), CultureInfo.InvariantCulture)
            Case Else : Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Select
    End Function

    ''' <summary>Splits a batch into statements and rewrites the T-SQL that SQLite lacks.</summary>
    Function Translate(batch As String) As IEnumerable(Of String)
        ' String literals (their N prefix dropped) and comments go out of the way first, so the rules see only code.
        Dim literals As New List(Of String), code As New StringBuilder, i = 0
        While i < batch.Length
            Dim rest = batch.Substring(i, Math.Min(2, batch.Length - i))
            If rest.StartsWith("'") Then
                Dim e = i
                Do
                    e = batch.IndexOf("'"c, e + 1)
                    If e < 0 Then e = batch.Length - 1 : Exit Do
                    If e + 1 < batch.Length AndAlso batch(e + 1) = "'"c Then e += 1 Else Exit Do
                Loop
                If Regex.IsMatch(code.ToString, "(^|[^\w@#])N$", IgnoreCase) Then code.Length -= 1
                code.Append(ChrW(1)).Append(literals.Count).Append(ChrW(2))
                literals.Add(batch.Substring(i, e - i + 1))
                i = e + 1
            ElseIf rest = "--" Then
                i = batch.IndexOf(vbLf, i)
                If i < 0 Then i = batch.Length
            Else
                code.Append(batch(i))
                i += 1
            End If
        End While

        Dim s = code.ToString
        s = Regex.Replace(s, "\bOPTION\s*\(\s*MAXRECURSION\s+\d+\s*\)", "", IgnoreCase)
        s = Regex.Replace(s, "\(\s*MAX\s*\)", "", IgnoreCase)
        s = Regex.Replace(s, "\b(BIG)?INT\s+IDENTITY\s*(\(\s*\d+\s*,\s*\d+\s*\))?", "INTEGER", IgnoreCase)
        s = Regex.Replace(s, "\bISNULL\s*\(", "ifnull(", IgnoreCase)
        s = Regex.Replace(s, "\bGETDATE\s*\(\s*\)", "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))", IgnoreCase)
        s = RewriteCalls(s, "LEN", Function(a) $"length(rtrim({a(0)}, ' '))")
        s = RewriteCalls(s, "DATEADD", Function(a) $"strftime('%Y-%m-%d %H:%M:%f', {a(2)}, ({a(1)}) || ' {a(0).ToLowerInvariant}s')")

        Return s.Split(";"c).Where(Function(statement) statement.Trim.Length > 0).Select(
            Function(statement)
                If Regex.IsMatch(statement, "^\s*CREATE\s+TABLE\b", IgnoreCase) Then
                    statement = Regex.Replace(statement, "\bN?(VAR)?CHAR\b(\s*\(\s*\d+\s*\))?", "$0 COLLATE NOCASE", IgnoreCase)
                End If
                Return Regex.Replace(statement.Trim, "\x01(\d+)\x02", Function(m) literals(CInt(m.Groups(1).Value)))
            End Function).ToList
    End Function

    ''' <summary>NAME(a, b, ...) → rewrite(args), innermost call first.</summary>
    Function RewriteCalls(s As String, name As String, rewrite As Func(Of String(), String)) As String
        Do
            Dim m = Regex.Match(s, "\b" & name & "\s*\(", IgnoreCase Or RegexOptions.RightToLeft)
            If Not m.Success Then Return s
            Dim args As New List(Of String), depth = 0, start = m.Index + m.Length, e = start
            Do Until depth = 0 AndAlso s(e) = ")"c
                If s(e) = "("c Then depth += 1
                If s(e) = ")"c Then depth -= 1
                If s(e) = ","c AndAlso depth = 0 Then args.Add(s.Substring(start, e - start).Trim) : start = e + 1
                e += 1
            Loop
            args.Add(s.Substring(start, e - start).Trim)
            s = s.Substring(0, m.Index) & rewrite(args.ToArray) & s.Substring(e + 1)
        Loop
    End Function

End Module
