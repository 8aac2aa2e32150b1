Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts stubs/FXServer on a copy of its sample data, on free ports of 127.0.0.1, and points the
''' program's web service URL at it. Console output is kept, so a test can read an SMS.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Public Process As Process
    Public ReadOnly Output As New Text.StringBuilder
    Public ReadOnly DataFile As String
    Public ReadOnly RelayPort As Integer
    Private ReadOnly HttpPort As Integer

    Public Shared ReadOnly Property Root As String
        Get
            Dim d = AppDomain.CurrentDomain.BaseDirectory
            While Not File.Exists(Path.Combine(d, "README.md"))
                d = Path.GetDirectoryName(d.TrimEnd("/"c))
            End While
            Return d
        End Get
    End Property

    Public Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    Shared Sub New()
        ' Each open grid's timer waits on Invoke until the test thread pumps messages, while a web
        ' service call on the test thread needs a pool thread: enough pool threads keep the two
        ' from waiting on each other, as the program's own message loop does.
        Threading.ThreadPool.SetMinThreads(200, 200)
    End Sub

    Public Sub New()
        DataFile = Path.Combine(Path.GetTempPath(), "fxserver-" & Guid.NewGuid.ToString("N") & ".xml")
        RelayPort = FreePort()
        File.WriteAllText(DataFile, File.ReadAllText(Path.Combine(Root, "stubs", "FXServer", "FXServer.xml")).Replace("<PortNo>8792</PortNo>", "<PortNo>" & RelayPort & "</PortNo>"))
        HttpPort = FreePort()
        Start()
    End Sub

    ''' <summary>Starts the server again, after its process was killed, on the same data file and ports.</summary>
    Public Sub Restart()
        Process.WaitForExit()
        Start()
    End Sub

    Private Sub Start()
        Dim exe = Path.Combine(Root, "stubs", "FXServer", "bin", "Debug", "net48", "FXServer.exe")
        Dim http = HttpPort
        Dim mark = Text.Length
        Process = New Process With {.StartInfo = New ProcessStartInfo("mono", """" & exe & """ """ & DataFile & """ --http " & http) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}}
        AddHandler Process.OutputDataReceived, Sub(s, e)
                                                   SyncLock Output
                                                       Output.AppendLine(e.Data)
                                                   End SyncLock
                                               End Sub
        Process.Start()
        Process.BeginOutputReadLine()
        Trader.Settings.Default("Trader_FXRemote_FXData") = "http://127.0.0.1:" & http & "/FXData.asmx"
        Pump.WaitFor(Function() Text.IndexOf("relay on", mark) >= 0, 20000)
    End Sub

    Public ReadOnly Property Text As String
        Get
            SyncLock Output
                Return Output.ToString
            End SyncLock
        End Get
    End Property

    ''' <summary>Types a line on the server's console, such as "EURUSD 1.08 1.09".</summary>
    Public Sub Type(ByVal line As String)
        Process.StandardInput.WriteLine(line)
        Process.StandardInput.Flush()
    End Sub

    ''' <summary>Logs in as BtnLogin_Click does up to the licence check, and sets Program.Member.</summary>
    Public Shared Function Login(ByVal terminal As String, ByVal password As String) As Trader.FXRemote.FXMember
        Using remote As New Trader.FXRemote.FXData
            remote.AuthHeaderValue = Trader.Program.Authentication
            Dim servers = remote.GETALLDB()
            Trader.Program.Servers.Clear()
            Trader.Program.Servers.AddRange(servers)
            Trader.Program.Setting.ServerID = servers(0).Id
            Trader.Program.Authentication.DBName = servers(0).DBName
            remote.AuthHeaderValue = Trader.Program.Authentication
            Trader.Program.Member = remote.Login(terminal, password)
            Return Trader.Program.Member
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The test thread pumps no messages after a test, so the grids' timers would block the
        ' thread pool on Invoke: the forms a test left open go with it, as when the program ends.
        Application.DoEvents()
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        Try
            Process.Kill()
        Catch ex As Exception
        End Try
        File.Delete(DataFile)
        ' Program.Close and Terminate end the program's process; the next test starts as a new
        ' process would: without the link and ping timer of this one, and with Socket not closed.
        Trader.Socket.Close()
        GetType(Trader.Socket).GetField("_Close", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, False)
    End Sub
End Class
