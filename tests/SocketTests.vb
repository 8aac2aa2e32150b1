Imports HIK.ASMES
Imports Trader

''' <summary>The socket link's jobs against the stand-in relay.</summary>
<Collection("Program")>
Public Class SocketTests
    ''' <summary>Logs the trader in behind the licence check, as BtnLogin_Click goes on, and connects Socket.</summary>
    Private Shared Function Connect() As FXRemote.FXMember
        ' Logs in and loads the data as the main window would, then opens the link and pumps
        ' messages until it reports connected, or for at most ten seconds; the member is returned
        ' for tests that need its Id.
        Dim m = StandIn.Login("5002", "5678")
        SOLVETOR.RetriveData()
        Socket.Connect()
        Pump.WaitFor(Function() Socket.IsConnected)
        Return m
    End Function

    <Fact>
    Public Sub MainWindowShowsTheLinkComeAndGo()
        Using s As New StandIn
            StandIn.Login("5002", "5678")
            SOLVETOR.RetriveData()
            Dim f As New FrmMain
            f.Show()
            Assert.True(Pump.WaitFor(Function() f.LblStatus.Caption = "Connected"))
            ' Killing the server drops the link, and the label must turn to Disconnected within 15
            ' seconds; Restart brings the server back on the same ports and data file, so the
            ' window must reconnect by itself.
            s.Process.Kill()
            Assert.True(Pump.WaitFor(Function() f.LblStatus.Caption = "Disconnected", 15000))
            s.Restart()
            Assert.True(Pump.WaitFor(Function() f.LblStatus.Caption = "Connected", 15000))
            Socket.Close()
            f.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub TypedPricesReachParitiesAndQuotesEachTime()
        Using s As New StandIn
            Connect()
            Dim parity = SOLVETOR.Parities.ToList.Find(Function(p) p.MetaCode = "EURUSD")
            Dim quote = SOLVETOR.Providers.ToList.Find(Function(p) p.ProductId = 1)
            ' Two bids in turn show that each new price arrives, not only the first; WaitForPrices
            ' lets Meta finish the previous message first, since one arriving meanwhile is
            ' dropped.
            For Each bid In {1.086D, 1.087D}
                Pump.WaitForPrices()
                ' The invariant culture writes the bid as 1.086 with a dot, whatever the test
                ' thread's culture.
                s.Type("EURUSD " & bid.ToString(Globalization.CultureInfo.InvariantCulture) & " 1.09")
                Assert.True(Pump.WaitFor(Function() SOLVETOR.Meta.ToList.Exists(Function(m) m.Code = "EURUSD" And m.Buy = bid)))
                Assert.True(Pump.WaitFor(Function() parity.Buy = bid))
                ' Quotes carry the provider's margin on top of the bid; for example, with BuyMarj
                ' 0.0002 a bid of 1.086 must show as 1.0862.
                Assert.True(Pump.WaitFor(Function() quote.Buy = bid + quote.BuyMarj))
            Next
            Socket.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SecondSessionEndsTheFirst()
        Using s As New StandIn
            Dim m = StandIn.Login("5002", "5678")
            SOLVETOR.RetriveData()
            Dim f As New FrmMain
            ' -1 means the window has not closed yet; the handler records the thread that closed
            ' it.
            Dim closedOn = -1
            AddHandler f.FormClosed, Sub() closedOn = Threading.Thread.CurrentThread.ManagedThreadId
            ' A raw member with the trader's own id stands for an older session, which the
            ' window's login must end with Terminate carrying the new IP.
            Using older As New RawMember(s, m.Id)
                ' The main window's login takes over the account: the older session is told.
                f.Show()
                Assert.True(older.WaitFor(CommandType.Terminate, "127.0.0.1"))
            End Using
            Using other As New RawMember(s, m.Id)
                other.Send(CommandType.Terminate, m.Id.ToString)
                ' The main window closes on its own thread, as its user closes it: its loop, and
                ' then the program's, end.
                Assert.True(Pump.WaitFor(Function() closedOn <> -1))
            End Using
            ' The close ran on the test thread, the message box text was kept by Pump, and the
            ' program marked itself closed.
            Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, closedOn)
            Assert.StartsWith("Başka Bir Bilgisayardan(IP Adresi:127.0.0.1)", Pump.Messages.Last)
            Assert.True(Program.Closed)
        End Using
    End Sub

    <Fact>
    Public Sub ProviderProductChangeReachesTheTrader()
        Using s As New StandIn
            Dim m = Connect()
            Dim quote = SOLVETOR.Providers.ToList.Find(Function(p) p.ProductId = 1)
            Using provider As New RawMember(s, 1)
                ' The provider waits until the relay lists the trader online, since a message to
                ' an unbound member is not delivered.
                Assert.True(provider.IsOnline(m.Id, True))
                provider.Send(CommandType.ProductChanged, "U|1|0.0009|0.0008|1|" & m.Id)
                Assert.True(Pump.WaitFor(Function() quote.BuyMarj = 0.0009D And quote.SellMarj = 0.0008D))
            End Using
            Socket.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReconnectDropsTheOldLink()
        Using s As New StandIn
            Dim m = Connect()
            Dim old = Socket.Istemci
            ' A ping without a member fails, as the timer's does while the link is down.
            Program.Member = Nothing
            Socket.PingServer()
            Program.Member = m
            Assert.NotSame(old, Socket.Istemci)
            Assert.False(old.IsConnected)
            Socket.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EmptyOrBarLedArgumentsParse()
        ' "{7}" gives one empty argument, and "{12}|b" keeps the leading bar inside a single
        ' argument.
        Assert.Equal({""}, New SocketMessage("{7}").arg)
        Assert.Equal({"|b"}, New SocketMessage("{12}|b").arg)
    End Sub
End Class
