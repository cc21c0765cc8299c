' Stand-in for Microsoft SQL Server (stubs/SqlServer). No SQL Server can be had on this machine, so
' this small TDS server listens where the program's connection strings point, accepts the configured
' SQL login, and hands every statement, translated from T-SQL, to PostgreSQL through Npgsql.
' PostgreSQL does the real work; each SQL Server database is one PostgreSQL schema.
'
' Usage: SqlServer --pg "<Npgsql connection string>" [--port 50152] [--user sa] [--password ...]
'                  [--load script.sql ...]
' --load runs T-SQL scripts (GO-separated batches) through the translator before listening.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Npgsql

Module Program
    Public PgConnectionString As String
    Public LoginUser As String = "sa"
    Public LoginPassword As String = ""

    Function Main(args As String()) As Integer
        AppContext.SetSwitch("Npgsql.EnableSqlRewriting", False)
        Dim port = 50152
        Dim loads As New List(Of String)
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--pg" : i += 1 : PgConnectionString = args(i)
                Case "--port" : i += 1 : port = CInt(args(i))
                Case "--user" : i += 1 : LoginUser = args(i)
                Case "--password" : i += 1 : LoginPassword = args(i)
                Case "--load" : i += 1 : loads.Add(args(i))
            End Select
            i += 1
        End While
        For Each script In loads
            Dim s As New Session()
            s.RunScript(File.ReadAllText(script))
            s.Dispose()
            Console.WriteLine("loaded " & Path.GetFileName(script))
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim th As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            th.Start()
        Loop
    End Function

    Sub Serve(client As TcpClient)
        Using client
            Dim tds As New TdsConnection(client.GetStream())
            Try
                tds.Run()
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is EndOfStreamException OrElse TypeOf ex Is SocketException
            Catch ex As Exception
                Console.Error.WriteLine("connection ended: " & ex.ToString())
            Finally
                tds.Dispose()
            End Try
        End Using
    End Sub
End Module
