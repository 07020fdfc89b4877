' Stand-in for SQL Server: one client connection speaking TDS 7.4, as Mono's System.Data.SqlClient and
' FreeTDS use it: PRELOGIN (no encryption), LOGIN7 (any login), SQL batches, RPC sp_executesql and attention.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Class TdsSession

    ''' <summary>SQL_Latin1_General_CP1_CI_AS</summary>
    Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, 0, &H34}
    ReadOnly client As TcpClient, stream As NetworkStream, db As SqliteConnection
    ReadOnly response As New MemoryStream, w As New BinaryWriter(response)
    Dim packetSize As Integer = 4096

    Public Sub New(client As TcpClient, db As SqliteConnection)
        Me.client = client
        Me.db = db
        stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte, data = Receive(type)
                If data Is Nothing Then Exit Do
                Try
                    Select Case type
                        Case &H12 : PreLogin()
                        Case &H10 : Login(data)
                        Case 1 : Results(Encoding.Unicode.GetString(data, AllHeadersLength(data), data.Length - AllHeadersLength(data)), Nothing, False)
                        Case 3 : Rpc(data)
                        Case 6 : Done(&HFD, &H20, 0, 0) ' attention: the request is already answered
                    End Select
                Catch ex As Exception ' a failed statement: the client gets the error instead of the results
                    ' Results already written for statements that ran before the failure are
                    ' thrown away and only the error goes back, whereas SQL Server sends the
                    ' earlier statements' results ahead of the error.
                    response.SetLength(0)
                    ErrorToken(ex.Message)
                    Done(&HFD, 2, 0, 0)
                End Try
                Send()
            Loop
        Catch ex As IOException
        Finally
            client.Dispose()
            db.Dispose()
        End Try
    End Sub

    ''' <summary>One message from the client (its packets joined); Nothing when the client has gone.</summary>
    Function Receive(ByRef type As Byte) As Byte()
        Dim message As New MemoryStream, header(7) As Byte
        Try
            Do
                stream.ReadExactly(header)
                type = header(0)
                Dim body(header(2) * 256 + header(3) - 9) As Byte
                stream.ReadExactly(body)
                message.Write(body)
            Loop Until (header(1) And 1) = 1
        Catch ex As EndOfStreamException
            Return Nothing
        End Try
        Return message.ToArray
    End Function

    ''' <summary>Sends the tokens written so far as one message of tabular-result packets.</summary>
    Sub Send()
        Dim data = response.ToArray, offset = 0, id = 1
        response.SetLength(0)
        Do
            Dim size = Math.Min(packetSize - 8, data.Length - offset)
            Dim packet(size + 7) As Byte
            packet(0) = 4
            packet(1) = If(offset + size = data.Length, 1, 0)
            packet(2) = (size + 8) >> 8
            packet(3) = (size + 8) And 255
            packet(6) = id And 255
            Buffer.BlockCopy(data, offset, packet, 8, size)
            stream.Write(packet)
            offset += size
            id += 1
        Loop Until offset = data.Length
    End Sub

    ''' <summary>Requests start with ALL_HEADERS (both clients speak TDS 7.4); this is its length.</summary>
    Function AllHeadersLength(data As Byte()) As Integer
        Return BitConverter.ToInt32(data, 0)
    End Function

    Sub PreLogin()
        ' VERSION, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT, MARS off
        w.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 16, 0, 3, &HE8, 0, 0, 2, 0, 0})
    End Sub

    Sub Login(data As Byte())
        packetSize = BitConverter.ToInt32(data, 8)
        Dim database = Encoding.Unicode.GetString(data, BitConverter.ToUInt16(data, 68), 2 * BitConverter.ToUInt16(data, 70))
        EnvChange(1, BVarChar(database), BVarChar("master"))
        EnvChange(7, New Byte() {5}.Concat(Collation).ToArray, {0})
        EnvChange(4, BVarChar(packetSize.ToString), BVarChar("4096"))
        Dim name = BVarChar("Microsoft SQL Server"), tdsVersion = data.Skip(4).Take(4).Reverse().ToArray
        w.Write(CByte(&HAD))
        w.Write(CUShort(1 + 4 + name.Length + 4))
        w.Write(CByte(1))
        w.Write(tdsVersion)
        w.Write(name)
        ' The LOGINACK reports a fixed server program version, whatever engine runs underneath,
        ' where SQL Server reports its own build.
        w.Write(New Byte() {16, 0, 3, &HE8})
        Done(&HFD, 0, 0, 0)
    End Sub

    Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte())
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + newValue.Length + oldValue.Length))
        w.Write(type)
        w.Write(newValue)
        w.Write(oldValue)
    End Sub

    Shared Function BVarChar(text As String) As Byte()
        Return {CByte(text.Length)}.Concat(Encoding.Unicode.GetBytes(text)).ToArray
    End Function

    Sub Done(token As Byte, status As Integer, command As Integer, count As Long)
        w.Write(token)
        w.Write(CUShort(status))
        w.Write(CUShort(command))
        w.Write(count)
    End Sub

    Sub ErrorToken(message As String)
        Dim server = BVarChar("SqlServer"), proc = BVarChar("")
        w.Write(CByte(&HAA))
        w.Write(CUShort(4 + 1 + 1 + 2 + 2 * message.Length + server.Length + proc.Length + 4))
        w.Write(50000)
        w.Write(CByte(1))
        w.Write(CByte(16))
        w.Write(CUShort(message.Length))
        w.Write(Encoding.Unicode.GetBytes(message))
        w.Write(server)
        w.Write(proc)
        w.Write(1)
    End Sub

    ''' <summary>Runs a batch and writes its results: per statement a result set and DONE (DONEINPROC in an RPC).</summary>
    Sub Results(sql As String, parameters As Dictionary(Of String, Object), rpc As Boolean)
        Dim pending As StatementResult = Nothing
        Dim statementDone = Sub(more As Boolean) Done(If(rpc, &HFF, &HFD), If(more, 1, 0) Or If(pending.Count >= 0, &H10, 0), pending.Command, Math.Max(pending.Count, 0))
        For Each result In TSql.Execute(db, sql, parameters)
            If pending IsNot Nothing Then statementDone(True)
            If result.Names IsNot Nothing Then ResultSet(result)
            pending = result
        Next
        If rpc Then
            statementDone(True)
            w.Write(CByte(&H79))
            w.Write(0)
            Done(&HFE, 0, &HE0, 0)
        Else
            statementDone(False)
        End If
    End Sub

    Sub ResultSet(result As StatementResult)
        Dim plp(result.Names.Length - 1) As Boolean
        w.Write(CByte(&H81))
        w.Write(CUShort(result.Names.Length))
        For i = 0 To result.Names.Length - 1
            w.Write(0) ' user type
            w.Write(CUShort(1)) ' nullable
            Select Case result.Types(i)
                Case "int" : w.Write(New Byte() {&H26, 4})
                Case "bit" : w.Write(New Byte() {&H68, 1})
                Case "datetime" : w.Write(New Byte() {&H6F, 8})
                Case Else
                    Dim column = i
                    ' A text column's metadata comes from the values returned rather than the
                    ' declared type. It is sent as nvarchar(max) only when some row holds more
                    ' than 4000 characters, and otherwise always as length 8000. SQL Server
                    ' reports the column's declared length.
                    plp(i) = result.Rows.Any(Function(r) r(column) IsNot Nothing AndAlso 2 * r(column).Length > 8000)
                    w.Write(CByte(&HE7))
                    w.Write(CUShort(If(plp(i), &HFFFF, 8000)))
                    w.Write(Collation)
            End Select
            w.Write(BVarChar(Left(result.Names(i), 128))) ' SQLite names an expression by its text
        Next
        For Each row In result.Rows
            w.Write(CByte(&HD1))
            For i = 0 To row.Length - 1
                Dim value = row(i)
                Select Case result.Types(i)
                    Case "int", "bit", "datetime"
                        If value Is Nothing Then
                            w.Write(CByte(0))
                        ElseIf TypeOf value Is Integer Then
                            w.Write(CByte(4)) : w.Write(CInt(value))
                        ElseIf TypeOf value Is Boolean Then
                            w.Write(CByte(1)) : w.Write(CByte(If(value, 1, 0)))
                        Else
                            Dim d = CDate(value)
                            w.Write(CByte(8))
                            w.Write(CInt((d.Date - New Date(1900, 1, 1)).TotalDays))
                            w.Write(CUInt(Math.Min(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3), 25919999)))
                        End If
                    Case Else
                        Dim bytes = If(value Is Nothing, Nothing, Encoding.Unicode.GetBytes(CStr(value)))
                        If Not plp(i) Then
                            w.Write(CUShort(If(bytes Is Nothing, &HFFFF, bytes.Length)))
                            If bytes IsNot Nothing Then w.Write(bytes)
                        ElseIf bytes Is Nothing Then
                            w.Write(ULong.MaxValue)
                        Else
                            w.Write(CLng(bytes.Length))
                            If bytes.Length > 0 Then w.Write(bytes.Length) : w.Write(bytes)
                            w.Write(0)
                        End If
                End Select
            Next
        Next
    End Sub

    ''' <summary>An RPC: sp_executesql (both clients call it by its id, 10) with its statement, declarations and parameters.</summary>
    Sub Rpc(data As Byte())
        ' The procedure id is skipped unchecked, so every RPC is run as sp_executesql, unlike SQL
        ' Server, which runs the procedure the request names.
        Dim pos = AllHeadersLength(data) + 6 ' &HFFFF, the procedure id, option flags
        Dim names As New List(Of String), values As New List(Of Object)
        While pos < data.Length
            names.Add(Encoding.Unicode.GetString(data, pos + 1, 2 * data(pos)))
            pos += 2 + 2 * data(pos) ' name, status flags
            values.Add(Value(data, pos))
        End While
        ' FreeTDS sends the values unnamed, in the order of the declarations (@P1 NVARCHAR(4000), ...).
        Dim declared = If(values.Count > 1, Regex.Matches(CStr(values(1)), "@\w+").Select(Function(m) m.Value).ToList, New List(Of String))
        Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i = 2 To values.Count - 1
            ' Unnamed values take the declared names in order, so the third value received gets
            ' the first name in the declaration string.
            parameters(If(names(i) = "", declared(i - 2), names(i))) = values(i)
        Next
        Results(values(0), parameters, True)
    End Sub

    ''' <summary>Reads one RPC parameter value (TYPE_INFO, then the value) as a .NET value; Nothing for NULL.</summary>
    Function Value(data As Byte(), ByRef pos As Integer) As Object
        Dim type = data(pos)
        pos += 1
        Select Case type
            Case &H26 ' INTN
                Dim length = data(pos + 1), at = pos + 2
                pos += 2 + length
                If length = 0 Then Return Nothing
                Return If(length = 4, BitConverter.ToInt32(data, at), BitConverter.ToInt64(data, at))
            Case &HE7 ' NVARCHAR
                Dim max = BitConverter.ToUInt16(data, pos), bytes As Byte() = Nothing
                pos += 7 ' max length, collation
                If max = &HFFFF Then
                    Dim total = BitConverter.ToUInt64(data, pos)
                    pos += 8
                    If total <> ULong.MaxValue Then
                        Dim chunks As New MemoryStream
                        Do
                            Dim chunk = BitConverter.ToInt32(data, pos)
                            chunks.Write(data, pos + 4, chunk)
                            pos += 4 + chunk
                            If chunk = 0 Then Exit Do
                        Loop
                        bytes = chunks.ToArray
                    End If
                Else
                    Dim length = BitConverter.ToUInt16(data, pos)
                    pos += 2
                    If length <> &HFFFF Then bytes = data.AsSpan(pos, length).ToArray : pos += length
                End If
                Return If(bytes Is Nothing, Nothing, Encoding.Unicode.GetString(bytes))
            Case &H63 ' NTEXT, as FreeTDS sends some ODBC string parameters
                pos += 9 ' max length, collation
                Dim length = BitConverter.ToInt32(data, pos), at = pos + 4
                pos += 4 + Math.Max(length, 0)
                Return If(length < 0, Nothing, Encoding.Unicode.GetString(data, at, length))
            Case Else
                Throw New NotSupportedException("Parameter type 0x" & type.ToString("X2") & " is not supported.")
        End Select
    End Function

End Class
