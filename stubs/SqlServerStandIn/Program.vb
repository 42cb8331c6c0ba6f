' Stand-in for SQL Server: a small TDS listener on 127.0.0.1 whose SQL batches SQLite runs
' (one SQLite file per database); not the real server. It exists so the updater's SqlClient code
' can be run and tested on a machine where SQL Server cannot run.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Command line:
'''   mono SqlServerStandIn.exe --dir DATADIR [--port 14330] [--instance SMART] [--user sa --password secret]
'''
'''   --dir DATADIR      folder with one SQLite file per database: DATADIR/&lt;name&gt;.db. Initial Catalog
'''                      picks the file (a missing file is error 4060); "master" is an empty in-memory
'''                      database when DATADIR/master.db does not exist. "sys.databases" lists master
'''                      and every *.db file.
'''   --port N           TCP port on 127.0.0.1 (default 14330), e.g. "Data Source=127.0.0.1,14330".
'''   --instance NAME    instance name the SQL Browser answer on UDP 127.0.0.1:1434 gives out (default
'''                      SMART, so ".\Smart" finds this port); "--instance -" turns the browser off. If
'''                      1434 cannot be bound the stand-in carries on with TCP only.
'''   --user/--password  the one SQL login accepted; without --user any SQL login is accepted.
'''                      Integrated Security (SPNEGO/NTLM) is always accepted: the stand-in sends an
'''                      NTLM challenge and does not check the answer (no Windows sign-in here).
'''
''' One thread per client connection. Stop it with SIGTERM/kill (no clean-up is needed).
''' </summary>
Public Module Program
    Public DataDir As String
    Public Port As Integer = 14330
    Public InstanceName As String = "SMART"
    Public LoginUser As String
    Public LoginPassword As String = ""

    Public Function Main(args As String()) As Integer
        For i As Integer = 0 To args.Length - 1 Step 2
            Dim value As String = If(i + 1 < args.Length, args(i + 1), Nothing)
            If value Is Nothing Then Return Usage("missing value after " & args(i))
            Select Case args(i).ToLowerInvariant()
                Case "--dir" : DataDir = Path.GetFullPath(value)
                Case "--port" : Port = Integer.Parse(value)
                Case "--instance" : InstanceName = If(value = "-", "", value)
                Case "--user" : LoginUser = value
                Case "--password" : LoginPassword = value
                Case Else : Return Usage("unknown argument " & args(i))
            End Select
        Next
        If DataDir Is Nothing OrElse Not Directory.Exists(DataDir) Then Return Usage("--dir must name an existing folder")

        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        If InstanceName <> "" Then StartBrowser()
        Console.WriteLine("SqlServerStandIn: listening on 127.0.0.1:{0}, databases in {1}", Port, DataDir)
        Console.Out.Flush()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New TdsSession(client)
            Dim worker As New Thread(AddressOf session.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Function

    Private Function Usage(problem As String) As Integer
        Console.Error.WriteLine("SqlServerStandIn: " & problem)
        Console.Error.WriteLine("usage: SqlServerStandIn.exe --dir DATADIR [--port 14330] [--instance SMART|-] [--user NAME --password SECRET]")
        Return 2
    End Function

    ''' <summary>SQL Browser (SSRP): answers "which port has instance X" on UDP 127.0.0.1:1434.</summary>
    Private Sub StartBrowser()
        Dim udp As UdpClient
        Try
            udp = New UdpClient(AddressFamily.InterNetwork) With {.ExclusiveAddressUse = True}
            udp.Client.Bind(New IPEndPoint(IPAddress.Loopback, 1434))
        Catch ex As SocketException
            Console.Error.WriteLine("SqlServerStandIn: UDP 1434 not available ({0}); TCP only", ex.Message)
            Return
        End Try
        Dim text As String = String.Format("ServerName;{0};InstanceName;{1};IsClustered;No;Version;15.0.2000.5;tcp;{2};;",
                                           Environment.MachineName, InstanceName.ToUpperInvariant(), Port)
        Dim body As Byte() = Encoding.ASCII.GetBytes(text)
        Dim reply(body.Length + 2) As Byte
        reply(0) = 5 ' SVR_RESP
        reply(1) = CByte(body.Length And &HFF)
        reply(2) = CByte(body.Length >> 8)
        body.CopyTo(reply, 3)
        Dim browser As New Thread(
            Sub()
                Do
                    Try
                        Dim remote As New IPEndPoint(IPAddress.Any, 0)
                        Dim request As Byte() = udp.Receive(remote)
                        If request.Length = 0 Then Continue Do
                        ' 02/03: list all instances; 04 name 00: one instance.
                        Dim wanted As Boolean = request(0) = 2 OrElse request(0) = 3
                        If request(0) = 4 Then
                            Dim name As String = Encoding.ASCII.GetString(request, 1, request.Length - 1).TrimEnd(ChrW(0)).Trim()
                            wanted = String.Equals(name, InstanceName, StringComparison.OrdinalIgnoreCase)
                        End If
                        If wanted Then udp.Send(reply, reply.Length, remote)
                    Catch ex As SocketException
                        ' A client that went away (ICMP port unreachable) must not stop the browser.
                    End Try
                Loop
            End Sub) With {.IsBackground = True}
        browser.Start()
    End Sub
End Module
