Imports System.Reflection
Imports Trader
Imports Trader.UI

''' <summary>
''' Trading jobs behind the licence check. The process has one Socket, so the other terminal is a
''' raw socket client speaking the wire format "{n}a|b|c" through the relay stand-in.
''' </summary>
Public Class TradingTests
    Implements IClassFixture(Of StandIn)

    Private ReadOnly Server As StandIn

    Public Sub New(ByVal server As StandIn)
        Me.Server = server
    End Sub

    ''' <summary>Starts as BtnLogin_Click goes on after its checks, with the socket link up and prices in.</summary>
    Private Sub BeginAs(ByVal terminal As String, ByVal password As String)
        StandIn.Login(terminal, password)
        ' Each list is rebuilt around the ISynchronize of the list it replaces, so rows left by an
        ' earlier test in the process are dropped.
        SOLVETOR.Orders = New MyTransaction(SOLVETOR.Orders.ISynchronize)
        SOLVETOR.BalanceSheet = New MyBalanceSheet(SOLVETOR.BalanceSheet.ISynchronize)
        SOLVETOR.Pozitions = New MyPositions(SOLVETOR.Pozitions.ISynchronize)
        SOLVETOR.OpenOrders = New OpenOrders(SOLVETOR.OpenOrders.ISynchronize)
        SOLVETOR.RetriveData()
        Socket.Connect()
        ' Waits until a EUR/USD quote with a nonzero Buy has arrived, which means prices are in
        ' before any order is made.
        Assert.True(Pump.WaitFor(Function() SOLVETOR.Parities.ToList.Exists(Function(p) p.Code = "EUR/USD" AndAlso p.Buy <> 0)))
    End Sub

    Private Shared Function Remote() As FXRemote.FXData
        ' Each call builds a new client that carries the logged-in authentication header, and
        ' callers dispose it with Using.
        Return New FXRemote.FXData With {.AuthHeaderValue = Program.Authentication}
    End Function

    ''' <summary>Saves an order of the trader (2) to the provider (1) as the provider's terminal does.</summary>
    Private Shared Function SaveOrder(ByVal status As OrderStatus, ByVal amount As Decimal, ByVal price As Decimal) As Integer
        Using r = Remote()
            ' Product and parity 1 with factor 1 and today's valor, as the other helpers expect;
            ' the returned value is used as the order id.
            Return r.SendOrder(New FXRemote.FXOrder With {.AccountId = 2, .ClientId = 1, .Valor = Today, .ProductId = 1, .ParityId = 1,
                               .Parity = "EUR/USD", .CurrencyA = "EUR", .CurrencyB = "USD", .Factor = 1, .Amount = amount, .Price = price, .StatusId = status})
        End Using
    End Function

    ''' <summary>The balance sheet's credit or debit of a client in a currency, 0 without a row.</summary>
    Private Shared Function Booked(ByVal clientId As Integer, ByVal currency As String, ByVal credit As Boolean) As Double
        Dim p = SOLVETOR.BalanceSheet.ToList.Find(Function(f) f.ClientId = clientId AndAlso f.Currency = currency)
        ' Find takes the first matching row; a client with no row in that currency counts as 0
        ' instead of failing.
        Return If(p Is Nothing, 0, If(credit, p.Credit, p.Debit))
    End Function

    ''' <summary>A mouse click on a button (some take no focus, so PerformClick would not do).</summary>
    Private Shared Sub Click(ByVal button As Control)
        ' Calls the protected Control.OnClick directly, so Click is raised without any focus or
        ' visibility check.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    Private Function OrderForm() As FXForms.DFMarketOrder
        Dim f As FXForms.DFMarketOrder = Nothing
        ' Polls until the form that the double-click opens appears; if it never does within
        ' WaitFor's wait, f stays Nothing.
        Pump.WaitFor(Function()
                         f = Application.OpenForms.OfType(Of FXForms.DFMarketOrder).FirstOrDefault
                         Return f IsNot Nothing
                     End Function)
        Return f
    End Function

    <Fact>
    Public Sub TraderBuysFromTheSpotGridAndTheProviderAccepts()
        BeginAs("5002", "5678")
        Using provider As New RawMember(Server, 1), host As New Form With {.Width = 600, .Height = 300}
            Assert.True(provider.IsOnline(2, True))
            Dim grid As New GridProviders With {.Dock = DockStyle.Fill, .Datasource = SOLVETOR.Providers}
            ' Keeps spot rows (TDay 0) that are active and not blocked; the test expects exactly
            ' one such provider row.
            grid.View.ActiveFilterString = "TDay=0 and IsActive='True' and IsBlocked='False'"
            host.Controls.Add(grid)
            host.Show()
            Assert.True(Pump.WaitFor(Function() grid.View.RowCount = 1))
            grid.View.FocusedRowHandle = 0
            Dim dgv = grid.Grid.Controls.OfType(Of DataGridView).Single
            ' Raises the grid's protected OnCellDoubleClick on cell (0, 0), as a double-click on
            ' the focused row would, which opens the market order form.
            GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New DataGridViewCellEventArgs(0, 0)})
            Dim f = OrderForm()
            ' txt2 gives the amount that later reaches the provider as 10000.
            Click(f.txt2)
            Assert.True(Pump.WaitFor(Function() f.BtnBuy.Enabled))
            f.TxtDescription.Text = "test buy"
            Click(f.BtnBuy)

            ' Takes the next Order message's args; element 0 is the trader's reference, and the
            ' assertion checks the six fields after it.
            Dim order = provider.Take(HIK.ASMES.CommandType.Order)
            Assert.Equal({"2", "0", "0", "1", "10000", "test buy"}, order.Skip(1).Take(6).ToArray)
            Dim id = SaveOrder(OrderStatus.Tamamlandı, 10000D, 1.0855D)
            ' Replies as the provider: the leading 2 addresses the trader, then the reference from
            ' order(0), the saved order id, the Accept code and the price.
            provider.Send("{13}2|" & order(0) & "|" & id & "|" & CInt(OrderCode.Accept) & "|1.0855|0")
            Assert.True(Pump.WaitFor(Function() f.IsDisposed))
            ' The label is still readable after the form is disposed, so the success text can be
            ' checked once the form has closed.
            Assert.Contains("Başarıyla Kayıt Edilmiştir", f.LblMessage.Text)
            Assert.True(Pump.WaitFor(Function() SOLVETOR.Orders.ToList.Exists(Function(o) o.OrderId = id)))
        End Using
        Socket.Close()
    End Sub

    <Fact>
    Public Sub TraderSeesTheOfflineTextWhenTheProviderIsNotConnected()
        BeginAs("5002", "5678")
        Using other As New RawMember(Server, 3)
            ' The third raw member only confirms that the provider (1) is offline and the trader
            ' (2) online; it is disposed before the order is sent.
            Assert.True(other.IsOnline(1, False) AndAlso other.IsOnline(2, True))
        End Using
        Dim f As New FXForms.DFMarketOrder(SOLVETOR.Providers.ToList.Find(Function(p) p.ProductId = 1))
        f.Show()
        Click(f.txt2)
        Assert.True(Pump.WaitFor(Function() f.BtnBuy.Enabled))
        Click(f.BtnBuy)
        Assert.True(Pump.WaitFor(Function() f.LblMessage.Text = "Emir Gönderidiğiniz Provider Çevrim Dışı."))
        ' The form stays open with the offline text instead of closing.
        Assert.False(f.IsDisposed)
        Click(f.BtnKapat)
        Socket.Close()
    End Sub

    <Fact>
    Public Sub MarketOrderPicksTheChosenTerm()
        BeginAs("5002", "5678")
        Dim f As New FXForms.DFMarketOrder(SOLVETOR.Providers.ToList.Find(Function(p) p.ProductId = 2))
        f.Show()
        Assert.True(Pump.WaitFor(Function() f.TxtBuyPrice.Text <> ""))
        ' Product 2 opens the form on the T2 term with TDay 2; choosing index 0 must set TDay to
        ' 0.
        Assert.Equal("T2", f.CmbVade.Text)
        Assert.Equal(2, f.TDay)
        f.CmbVade.SelectedIndex = 0
        Assert.Equal(0, f.TDay)
        Assert.False(f.IsDisposed)
        f.Close()
        Socket.Close()
    End Sub

    <Fact>
    Public Sub MarketOrderKeepsTheLimitWhenTheMemberCurrencyHasNoRate()
        BeginAs("5002", "5678")
        ' A member currency with no rate must not drop the limit check.
        Program.Member.Currency = "XXX"
        Dim f As New FXForms.DFMarketOrder(SOLVETOR.Providers.ToList.Find(Function(p) p.ProductId = 1))
        f.Show()
        Click(f.txt2)
        Assert.True(Pump.WaitFor(Function() f.BtnBuy.Enabled))
        ' 500,000 EUR costs more than the 100,000 limit.
        Click(f.txt7)
        Assert.False(f.BtnBuy.Enabled)
        f.Close()
        Socket.Close()
    End Sub

    <Fact>
    Public Sub SpreadIsTheGapBetweenTheQuotes()
        BeginAs("5002", "5678")
        Dim quote = SOLVETOR.Providers.ToList.Find(Function(p) p.ProductId = 1)
        Assert.NotEqual(0D, quote.SellMarj)
        Assert.Equal(quote.Sell - quote.Buy, quote.Spread)
        ' A product built here with margins -0.0003 and 0.0003 must keep Spread equal to Sell
        ' minus Buy as well.
        Dim product As New UIProduct With {.ParityId = 1, .BuyMarj = -0.0003D, .SellMarj = 0.0003D}
        Assert.Equal(product.Sell - product.Buy, product.Spread)
        Socket.Close()
    End Sub

    <Fact>
    Public Sub OpenPositionsTakeOrdersOnlyAndShowEachMerge()
        BeginAs("5001", "1234")
        ' A separate list rather than SOLVETOR.OpenOrders, so the checks see only the rows added
        ' here.
        Dim open As New OpenOrders(Nothing)
        Dim changed As New List(Of Integer)
        AddHandler open.ListChanged, Sub(s, e)
                                         If e.ListChangedType = ComponentModel.ListChangedType.ItemChanged Then changed.Add(e.NewIndex)
                                     End Sub
        open.Add(New UITransaction With {.TransType = TransactionType.YEREL, .AccountId = 1, .ClientId = 5, .ParityId = 1, .Amount = 100, .Price = 1.1D})
        ' A YEREL transaction is not taken into open positions; only EMIR ones are.
        Assert.Empty(open)
        For i = 1 To 2
            open.Add(New UITransaction With {.TransType = TransactionType.EMIR, .AccountId = 2, .ClientId = 1, .ParityId = 1, .OrderType = OrderType.ALIS, .Amount = 100, .Price = 1.1D})
        Next
        Assert.Equal(200.0, open.Single.Amount, 6)
        ' The second equal EMIR order merges into the first row: 100 + 100 gives 200, and the
        ' merge raises exactly one ItemChanged, for index 0.
        Assert.Equal({0}, changed.ToArray)
        Socket.Close()
    End Sub

    <Fact>
    Public Sub AmountsWithThousandsSeparatorsReadWhole()
        ' As the program's culture writes them; a lone comma stays the decimal point.
        Assert.Equal(1000.5, Utils.ToNumeric("1,000.50"))
        Assert.Equal(1.5, Utils.ToNumeric("1,5"))
    End Sub

    ''' <summary>Serves a raw trader's order; returns the OrderResponse args after the relay's rewrite.</summary>
    Private Function Serve(ByVal trader As RawMember, ByVal type As Integer, ByVal amount As String, Optional ByVal product As Integer = 1) As String()
        ' An 8-character reference that is new on each call, so the response can be matched to
        ' this order through r(0).
        Dim ref = Guid.NewGuid.ToString("N").Substring(0, 8)
        ' Type 0 is a buy and 1 a sell, as the refusal test shows; product defaults to 1, and an
        ' unknown one such as 99 is rejected.
        trader.Send("{12}" & ref & "|2|1|0|" & type & "|" & product & "|" & amount & "|raw")
        ' Waits for the OrderResponse; the tests read r(1) as the order id, r(2) as the result
        ' code and r(3) as the price.
        Dim r = trader.Take(HIK.ASMES.CommandType.OrderResponse)
        Assert.Equal(ref, r(0))
        Return r
    End Function

    <Fact>
    Public Sub ProviderServesAnOrder()
        BeginAs("5001", "1234")
        ' Trade must be on for the provider to serve; with it off the answer is TradeClose.
        Program.Trade = True
        Using trader As New RawMember(Server, 2)
            Assert.True(trader.IsOnline(1, True))
            Dim r = Serve(trader, 1, "10000")
            Assert.Equal(CInt(OrderCode.Accept).ToString, r(2))
            Dim tr = SOLVETOR.Orders.ToList.Find(Function(o) o.OrderId = CInt(r(1)))
            Assert.Equal(2, tr.AccountId)
            Assert.Equal(Direction.Gelen, tr.Direction)
            Assert.Equal(CDec(Val(r(3))), tr.Price)
            Using w = Remote()
                ' GetStatus answers with ';'-joined fields; status 1 must follow the order id.
                Assert.Contains(";" & r(1) & ";1;", w.GetStatus(r(1)))
            End Using
        End Using
        Socket.Close()
    End Sub

    <Fact>
    Public Sub ProviderRefusesOrdersItMustNotServe()
        BeginAs("5001", "1234")
        ' The client row is changed in place below, so its buy and sell flags are set back to True
        ' after the checks.
        Dim acc = SOLVETOR.Clients.ToList.Find(Function(c) c.ClientId = 2)
        Using trader As New RawMember(Server, 2)
            Assert.True(trader.IsOnline(1, True))
            Program.Trade = False
            ' The order of the checks matters: Trade off comes first, then an unknown product,
            ' then an amount over the limit, then the closed buy and sell flags.
            Assert.Equal(CInt(OrderCode.TradeClose).ToString, Serve(trader, 0, "10000")(2))
            Program.Trade = True
            Assert.Equal(CInt(OrderCode.Reject).ToString, Serve(trader, 0, "5000", 99)(2))
            Assert.Equal(CInt(OrderCode.LimitExceeded).ToString, Serve(trader, 0, "500000")(2))
            acc.IsBuy = False
            ' With IsBuy off a buy (type 0) answers BuyClose; with IsSell off a sell (type 1)
            ' answers SellClose.
            Assert.Equal(CInt(OrderCode.BuyClose).ToString, Serve(trader, 0, "5000")(2))
            acc.IsSell = False
            Assert.Equal(CInt(OrderCode.SellClose).ToString, Serve(trader, 1, "5000")(2))
        End Using
        acc.IsBuy = True
        acc.IsSell = True
        Socket.Close()
    End Sub

    <Fact>
    Public Sub ReversingSellCountsItsExcessAgainstTheLimit()
        BeginAs("5001", "1234")
        Program.Trade = True
        ' Net amount of client 2's open rows on parity 1; a positive sum is a long position.
        Dim position = Function() SOLVETOR.OpenOrders.ToList.Where(Function(o) o.ClientId = 2 AndAlso o.ParityId = 1).Sum(Function(o) o.Amount)
        Using trader As New RawMember(Server, 2)
            Assert.True(trader.IsOnline(1, True))
            ' If the client is not long, buys enough to reach 16000: a position of -6000 buys
            ' 22000, and a position of 0 buys 16000.
            If position() <= 0 Then Serve(trader, 0, CStr(16000 - position()))
            Assert.True(position() > 0)
            ' What the sell leaves short (200,000 EUR) is worth more than the whole limit (100,000 USD).
            Assert.Equal(CInt(OrderCode.LimitExceeded).ToString, Serve(trader, 1, CStr(position() + 200000))(2))
        End Using
        Socket.Close()
    End Sub

    <Fact>
    Public Sub ProviderHedgesAnOrderOnTheTicket()
        BeginAs("5001", "1234")
        Program.Trade = True
        Using trader As New RawMember(Server, 2)
            Assert.True(trader.IsOnline(1, True))
            Dim id = CInt(Serve(trader, 0, "10000")(1))
            ' The trader gets a status change for the served order: its id, status 1, and the
            ' price in element 2.
            Dim changed = trader.Take(HIK.ASMES.CommandType.OrderStatusChanged)
            Assert.Equal({id.ToString, "1"}, changed.Take(2).ToArray)
            Dim tr = SOLVETOR.Orders.ToList.Find(Function(o) o.OrderId = id)
            ' Waits for a hedge row of client -1 that carries the served order's nonzero ticket
            ' number.
            Assert.True(Pump.WaitFor(Function() SOLVETOR.Orders.ToList.Exists(Function(o) o.ClientId = -1 AndAlso o.TicketNo = tr.TicketNo AndAlso tr.TicketNo <> 0)))
            Assert.Equal(OrderStatus.Tamamlandı, tr.StatusId)
            Assert.Equal(CDec(Val(changed(2))), tr.Price)
            Using w = Remote()
                ' The status text has the shape account;order id;status;ticket;price.
                Assert.Equal(String.Join(";", 2, id, 1, tr.TicketNo, changed(2)), w.GetStatus(id.ToString))
            End Using
        End Using
        Socket.Close()
    End Sub

    <Fact>
    Public Sub PendingOrdersTakeTheStatusAndPriceTheServerGives()
        BeginAs("5002", "5678")
        Dim a = SaveOrder(OrderStatus.Bekliyor, 1000D, 1.08D)
        Dim b = SaveOrder(OrderStatus.Bekliyor, 2000D, 1.08D)
        ' Reading again puts both pending orders into the list before their status is changed on
        ' the server.
        SOLVETOR.Orders.Read()
        Dim before = Booked(1, "USD", False)
        Using w = Remote()
            ' Status 1 on order a must end as Tamamlandı at 1.1, and status 2 on order b as
            ' Reddedildi.
            w.SetStatus(a, 11, 1.1, 1)
            w.SetStatus(b, 12, 1.2, 2)
        End Using
        ' Waits up to 15000 ms on b, the later change, and then reads a.
        Assert.True(Pump.WaitFor(Function() SOLVETOR.Orders.ToList.Find(Function(o) o.OrderId = b).StatusId = OrderStatus.Reddedildi, 15000))
        Dim oa = SOLVETOR.Orders.ToList.Find(Function(o) o.OrderId = a)
        Assert.Equal(OrderStatus.Tamamlandı, oa.StatusId)
        Assert.Equal(1.1D, oa.Price)
        ' Giden ALIS books the Total in the quote currency under the provider: at the new price.
        Assert.Equal(before + 1100.0, Booked(1, "USD", False), 6)
        Socket.Close()
    End Sub

    <Fact>
    Public Sub StatusChangedBySocketBooksTheNewPrice()
        BeginAs("5002", "5678")
        Dim id = SaveOrder(OrderStatus.Bekliyor, 1000D, 1.08D)
        SOLVETOR.Orders.Read()
        Dim before = Booked(1, "USD", False)
        Using provider As New RawMember(Server, 1)
            Assert.True(provider.IsOnline(2, True))
            ' A status change for trader 2: order id, status 1 and the new price 1.25, so 1000 ×
            ' 1.25 = 1250 is expected in the booking.
            provider.Send("{14}2|" & id & "|1|1.25")
            Assert.True(Pump.WaitFor(Function() SOLVETOR.Orders.ToList.Find(Function(o) o.OrderId = id).StatusId = OrderStatus.Tamamlandı))
        End Using
        Assert.Equal(1.25D, SOLVETOR.Orders.ToList.Find(Function(o) o.OrderId = id).Price)
        ' The status is set on the socket's thread before the order is booked.
        Assert.True(Pump.WaitFor(Function() Math.Round(Booked(1, "USD", False) - before, 6) = 1250.0))
        Socket.Close()
    End Sub

    <Fact>
    Public Sub OfflineOrderIsSavedAndBooked()
        BeginAs("5001", "1234")
        Dim f As New DFOflineOrder
        f.Show()
        Assert.True(Pump.WaitFor(Function() f.TxtPrice.Text <> ""))
        f.TxtAmount.EditValue = 5000
        f.TxtPrice.Text = "abc"
        ' A price that is not a number keeps the sell button off.
        Assert.False(f.BtnSell.Enabled)
        ' Offline orders are booked on client -1, read here from the USD credit.
        Dim before = Booked(-1, "USD", True)
        f.TxtAmount.EditValue = 5000
        f.TxtPrice.EditValue = 1.1
        f.TxtDescription.Text = "offline"
        Click(f.BtnSell)
        Assert.True(Pump.WaitFor(Function() f.IsDisposed))
        Dim tr = SOLVETOR.Orders.ToList.Find(Function(o) o.Description = "offline")
        Assert.Equal(OrderStatus.Tamamlandı, tr.StatusId)
        ' Selling 5000 at 1.1 credits 5500 USD to client -1.
        Assert.Equal(before + 5500.0, Booked(-1, "USD", True), 6)
        Using w = Remote()
            ' The server's list must hold the order under client -1 with status 1.
            Assert.Contains(w.GetTransactionList(1, 0), Function(t) t.OrderId = tr.OrderId AndAlso t.ClientId = -1 AndAlso t.StatusId = 1)
        End Using
        Socket.Close()
    End Sub

    <Fact>
    Public Sub ServedOrderReachesBalancesPositionsAndOpenPositions()
        BeginAs("5001", "1234")
        Program.Trade = True
        Using trader As New RawMember(Server, 2)
            Assert.True(trader.IsOnline(1, True))
            Dim before = Booked(2, "EUR", False)
            ' The open amount is Nothing when there is no row yet; GetValueOrDefault then counts
            ' it as 0.
            Dim open = SOLVETOR.OpenOrders.ToList.Find(Function(o) o.ClientId = 2 AndAlso o.ParityId = 1)?.Amount
            Serve(trader, 0, "10000")
            ' Buying 10000 EUR raises client 2's EUR debit by exactly 10000.
            Assert.Equal(before + 10000.0, Booked(2, "EUR", False), 6)
            Assert.Equal(open.GetValueOrDefault + 10000.0, SOLVETOR.OpenOrders.ToList.Find(Function(o) o.ClientId = 2 AndAlso o.ParityId = 1).Amount, 6)
            Assert.True(SOLVETOR.Pozitions.ToList.Exists(Function(p) p.Currency = "EUR"))
        End Using
        Using main As New FrmMain
            ' Raises the protected BarItem.OnClick with no link, as a menu click would, which
            ' opens the open orders panel.
            GetType(DevExpress.XtraBars.BarItem).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.p_OpenOrders, {Nothing})
            ' The panel is found by its ImageIndex, which holds the PanelType value.
            Dim panel = main.DockManager1.Panels.Cast(Of DevExpress.XtraBars.Docking.DockPanel).Single(Function(p) p.ImageIndex = PanelType.OPENORDERS)
            ' The grid must be bound to the same live OpenOrders object, not to a copy.
            Assert.Same(SOLVETOR.OpenOrders, panel.Controls.OfType(Of GirdTransaction).Single.Datasource)
        End Using
        Socket.Close()
    End Sub

    <Fact>
    Public Sub ReportListsTheOrdersFromTheStartDate()
        BeginAs("5002", "5678")
        Dim id = SaveOrder(OrderStatus.Tamamlandı, 1000D, 1.08D)
        Using f As New DFReport
            f.Show()
            Assert.True(Pump.WaitFor(Function() f.Grid.View.RowCount > 0))
            Assert.Contains(CType(f.Grid.Datasource, IEnumerable).Cast(Of UIReportTransaction), Function(t) t.OrderId = id)
            ' A start date of tomorrow leaves out the order saved today, so the grid must empty
            ' after Show.
            f.TxtFirstDate.EditValue = Today.AddDays(1)
            Click(f.BtnShow)
            Assert.True(Pump.WaitFor(Function() f.Grid.View.RowCount = 0))
        End Using
        Socket.Close()
    End Sub
End Class
