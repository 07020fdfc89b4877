Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.Http
Imports Microsoft.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program the way the README does (start.sh) on a fresh database file and free loopback
''' ports, once for each test class, and stops it afterwards. The classes run one after another, since
''' the SQL Server port is the one in site/web.config.
''' </summary>
Public Class PageFixture
    Implements IDisposable

    Public ReadOnly BaseUrl As String
    Public ReadOnly DatabaseFile As String
    Private ReadOnly ServerProcess As Process
    Private ReadOnly RunDir As String

    Public Sub New()
        Dim root As String = AppContext.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root)
        Loop
        RunDir = Directory.CreateTempSubdirectory("folderpage").FullName
        DatabaseFile = Path.Combine(RunDir, "test.db")
        Dim httpPort As Integer = FreePort()
        BaseUrl = "http://127.0.0.1:" & httpPort
        Dim info As New ProcessStartInfo("bash", Path.Combine(root, "start.sh")) With {.RedirectStandardOutput = True}
        info.Environment("HTTP_PORT") = httpPort.ToString
        info.Environment("FCGI_PORT") = FreePort().ToString
        info.Environment("DB_FILE") = DatabaseFile
        info.Environment("RUN_DIR") = RunDir
        ServerProcess = Process.Start(info)
        Using client As New HttpClient()
            Dim deadline As Date = Date.Now.AddMinutes(3)
            Do
                Threading.Thread.Sleep(500)
                If ServerProcess.HasExited Then Throw New Exception("start.sh stopped: " & Logs())
                Try
                    If client.GetAsync(BaseUrl & "/passwords/shared/folder.aspx").Result.StatusCode = HttpStatusCode.OK Then Exit Do
                Catch ex As AggregateException
                End Try
            Loop Until Date.Now > deadline
        End Using
    End Sub

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    Public Function Logs() As String
        Return String.Join(vbLf, Directory.GetFiles(RunDir, "*.log").Select(Function(f) f & ":" & vbLf & File.ReadAllText(f)))
    End Function

    ''' <summary>Runs a query on the stand-in's SQLite file and returns the first column of the first row.</summary>
    Public Function Scalar(sql As String) As Object
        Using conn As New SqliteConnection("Data Source=" & DatabaseFile)
            conn.Open()
            Using cmd As New SqliteCommand(sql, conn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Changes rows in the stand-in's SQLite file (before a new Browser's first request, where sign-in reads them).</summary>
    Public Sub Execute(sql As String)
        Using conn As New SqliteConnection("Data Source=" & DatabaseFile)
            conn.Open()
            Using cmd As New SqliteCommand(sql, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ServerProcess.Kill(True)
        ServerProcess.WaitForExit()
    End Sub
End Class

