Imports System.Reflection
Imports Trader

Public Class StartTests
    <Fact>
    Public Sub LoginFormIsBuiltAsTheApplicationBuildsIt()
        ' Reads the form through the application's own form collection, so the test sees the
        ' instance that collection builds.
        Dim f = Trader.My.MyProject.Forms.DFLogin
        Assert.IsType(Of FXForms.DFLogin)(f)
        Assert.Equal(2, f.ComboBoxEdit1.Properties.Items.Count)
        ' Searches the top-level controls and each one's direct children, so the button passes
        ' whether it sits on the form or one container deep.
        Assert.Contains(f.BtnLogin, f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)().Concat({c})))
    End Sub

    <Fact>
    Public Sub SocketMessageRoundTrip()
        ' The text after the brace prefix splits on the bars into the three arguments, and
        ' ToMessage must rebuild the exact input.
        Dim m As New SocketMessage("{12}a|b|c")
        Assert.Equal(HIK.ASMES.CommandType.Order, m.Command)
        Assert.Equal({"a", "b", "c"}, m.arg)
        Assert.Equal("{12}a|b|c", m.ToMessage)
    End Sub

    Public Shared Sub Receive(ByVal text As String)
        ' Calls the private shared receive handler by reflection, wrapping the text so it arrives
        ' as a socket message would.
        GetType(Socket).GetMethod("ReciveMessage", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, {New HIK.ASMES.MesajAlmaArgumanlari(text)})
    End Sub

    <Fact>
    Public Sub PriceMessagesReachMetaEachTime()
        Dim meta = SOLVETOR.Meta
        Receive("{4}TESTCODE;1.5;1.6;2026-01-01 10:00:00")
        Assert.True(Pump.WaitFor(Function() SOLVETOR.Meta.ToList.Exists(Function(p) p.Code = "TESTCODE")))
        ' Waits before the next message so each Buy check reflects one update.
        Pump.WaitForPrices()
        Receive("{3}TESTCODE;1.7;1.8;2026-01-01 10:00:01")
        Assert.True(Pump.WaitFor(Function() SOLVETOR.Meta.ToList.Find(Function(p) p.Code = "TESTCODE").Buy = 1.7D))
        Pump.WaitForPrices()
        Receive("{3}TESTCODE;1.9;2.0;2026-01-01 10:00:02")
        Assert.True(Pump.WaitFor(Function() SOLVETOR.Meta.ToList.Find(Function(p) p.Code = "TESTCODE").Buy = 1.9D))
    End Sub

    <Fact>
    Public Sub ChangedPriceIsMarkedForASecond()
        Receive("{4}MARKCODE;1.5;1.6;2026-01-01 10:00:00")
        Assert.True(Pump.WaitFor(Function() SOLVETOR.Meta.ToList.Exists(Function(p) p.Code = "MARKCODE")))
        Dim m = SOLVETOR.Meta.GetPrice("MARKCODE")
        ' The mark must clear within 3000 ms, so the later check proves the update set it afresh.
        Assert.True(Pump.WaitFor(Function() Not m.HasChanged, 3000))
        Pump.WaitForPrices()
        Receive("{3}MARKCODE;1.7;1.8;2026-01-01 10:00:01")
        Assert.True(Pump.WaitFor(Function() m.Buy = 1.7D))
        Assert.True(m.HasChanged)
    End Sub
End Class
