' Stand-in for SQL Server: listens on 127.0.0.1 for TDS from System.Data.SqlClient and FreeTDS,
' and runs the statements on a SQLite database file.
' Usage: SqlServer --port 14330 --database FILE [--script FILE]...
' The scripts (T-SQL, GO between batches) run once, in order, when the database file is new.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Data.Sqlite

Module Program

    Function Main(args As String()) As Integer
        Dim port = 14330, database = "demo.db", scripts As New List(Of String)
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--database" : database = args(i + 1)
                Case "--script" : scripts.Add(args(i + 1))
            End Select
        Next
        Dim connectionString = New SqliteConnectionStringBuilder With {.DataSource = database, .Pooling = False}.ToString

        If Not File.Exists(database) Then
            Try
                Using db = TSql.Open(connectionString)
                    For Each script In scripts
                        For Each batch In Regex.Split(File.ReadAllText(script), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                            TSql.Execute(db, batch, Nothing).Count()
                        Next
                    Next
                End Using
            Catch ex As Exception
                ' A half-built database would not be built again on the next start.
                Console.Error.WriteLine(ex.Message)
                File.Delete(database)
                Return 1
            End Try
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SqlServer stand-in listening on 127.0.0.1:{port}")
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient(), TSql.Open(connectionString))
            Dim thread As New Thread(AddressOf session.Run) With {.IsBackground = True}
            thread.Start()
        Loop
    End Function

End Module
