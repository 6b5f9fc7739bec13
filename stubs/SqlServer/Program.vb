' Stand-in for Microsoft SQL Server for ReturnManagement: a small working replacement behind SQLite.
' Program.vb: the settings, the database file (made from the database script when it has no
' tables) and the listener, one thread per client connection.
'   SqlServerStandIn.exe [--port 1433] [--db cms.db] [--script src/Database/CMS.sql] [--log]
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Mono.Data.Sqlite

Module Program
    Function Main(args As String()) As Integer
        Dim port = 1433, db = "cms.db", script = IO.Path.Combine("src", "Database", "CMS.sql")
        Session.LogRequests = args.Contains("--log")
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--db" : db = args(i + 1)
                Case "--script" : script = args(i + 1)
            End Select
        Next
        db = IO.Path.GetFullPath(db)
        SqlFunctions.Register()

        Dim tables As Long
        Using c As New SqliteConnection(Session.ConnString(db))
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "SELECT count(*) FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' AND substr(name, 1, 2) <> '__'"
                tables = CLng(cmd.ExecuteScalar())
            End Using
        End Using
        If tables = 0 Then
            If Not IO.File.Exists(script) Then
                Console.Error.WriteLine("The database " & db & " has no tables and the script " & script & " is not there.")
                Return 1
            End If
            Console.WriteLine("Creating " & db & " from " & script)
            Session.RunScript(db, script)
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", database " & db)
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim conn As New TdsConn(client, db)
            Dim th As New Thread(AddressOf conn.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Function
End Module
