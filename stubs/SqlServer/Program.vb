' Stand-in for SQL Server: a small TDS listener for the SqlClient that Mono runs. It is not SQL
' Server; every statement is handed on to MariaDB, in a MariaDB session of each client's own.
Module Program

    Public MariaDbHost As String = "127.0.0.1"
    Public MariaDbPort As Integer = 3306

    ''' <summary>
    ''' Settings: --port (1433), --mariadb-host (127.0.0.1) and --mariadb-port (3306).
    ''' </summary>
    Sub Main(ByVal args As String())
        Dim port As Integer = 1433
        For i As Integer = 0 To args.Length - 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--mariadb-host" : MariaDbHost = args(i + 1)
                Case "--mariadb-port" : MariaDbPort = CInt(args(i + 1))
            End Select
        Next

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port.ToString & ", MariaDB at " & MariaDbHost & ":" & MariaDbPort.ToString)
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient())
            Dim worker As New Threading.Thread(AddressOf session.Run)
            worker.IsBackground = True
            worker.Start()
        Loop
    End Sub

End Module
