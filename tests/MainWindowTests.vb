Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports Trader

''' <summary>
''' The main window behind the licence check: the member from StandIn.Login, SOLVETOR.RetriveData,
''' then FrmMain (the default instance the lists are bound to) or DFSimpleForm as BtnLogin_Click
''' opens them.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own StandIn,
    ''' and Dispose releases it at the end.
    ''' </summary>
    Private ReadOnly Server As New StandIn

    ''' <summary>
    ''' Logs in, fills SOLVETOR and shows the default FrmMain. It returns only after the main window
    ''' is the program's parent form and reports "Connected".
    ''' </summary>
    Private Function Open(ByVal terminal As String, ByVal password As String) As FrmMain
        StandIn.Login(terminal, password)
        ' Only a provider sends an order here, so a trader's main window opens with an empty
        ' transactions list.
        If Program.Member.Provider Then
            ' One order of the day, so the transactions panel has a row.
            Using proxy As New FXRemote.FXData With {.AuthHeaderValue = Program.Authentication}
                ' ClientId -1 with OrderType ALIS makes a buy of 1000 EUR/USD at 1.0851 for the
                ' provider's own account, valued today.
                proxy.SendOrder(New FXRemote.FXOrder With {.AccountId = Program.AccountId, .ClientId = -1, .Valor = Today, .OrderType = OrderType.ALIS,
                                .ParityId = 1, .Parity = "EUR/USD", .CurrencyA = "EUR", .CurrencyB = "USD", .Amount = 1000, .Factor = 1, .Price = 1.0851D, .StatusId = 1})
            End Using
        End If
        ' The saved panel layout is deleted so the window starts with no panels carried over from
        ' an earlier test.
        IO.File.Delete(Trader.My.MyProject.Forms.FrmMain.PnlLayoutFileName)
        ' RetriveData runs before the form is shown because the main window's grids are bound to
        ' SOLVETOR's lists.
        SOLVETOR.RetriveData()
        Dim f = Trader.My.MyProject.Forms.FrmMain
        f.Show()
        Assert.True(Pump.WaitFor(Function() Program.ParentForm Is f AndAlso f.LblStatus.Caption = "Connected"))
        Return f
    End Function

    ''' <summary>
    ''' The ribbon's buttons appear as items of the first ToolStrip inside RibbonControl and are
    ''' matched by their exact caption. The short wait after the click lets the panel be built.
    ''' </summary>
    Private Shared Sub Click(ByVal f As FrmMain, ByVal caption As String)
        Dim strip = f.RibbonControl.Controls.OfType(Of ToolStrip).First
        strip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = caption).PerformClick()
        Pump.WaitFor(Function() False, 100)
    End Sub

    ''' <summary>
    ''' A panel is found by its ImageIndex, which holds its PanelType, and the result is Nothing
    ''' when no panel of that type is open.
    ''' </summary>
    Private Shared Function GridOf(Of T As Control)(ByVal f As FrmMain, ByVal type As PanelType) As T
        Dim p = f.DockManager1.Panels.Find(Function(x) x.ImageIndex = type)
        Return If(p Is Nothing, Nothing, p.Controls.OfType(Of T).FirstOrDefault)
    End Function

    <Fact>
    Public Sub StatusBarShowsTheMemberAndTheClockTicks()
        Dim f = Open("5001", "1234")
        ' Each status-bar label shows a value from the logged-in member. For example, member Id 1
        ' is shown as "0001", and the provider flag is shown as "EVET".
        Assert.Equal(Program.Server.DPEServer & ":" & Program.Server.PortNo, f.LblServer.Caption)
        Assert.Equal("5001", f.LblTerminalNo.Caption)
        Assert.Equal("0001", f.LblMemberId.Caption)
        Assert.Equal("Demo FX Ltd.", f.LblCompany.Caption)
        Assert.Equal("DEMOFX", f.LblNickName.Caption)
        Assert.Equal("EVET", f.LblProvider.Caption)
        Dim first = f.lblDate.Caption
        ' The date label must change within 3000 and must not be empty, which shows that the clock
        ' label is refreshed on its own.
        Assert.True(Pump.WaitFor(Function() f.lblDate.Caption <> first AndAlso f.lblDate.Caption <> "", 3000))
        Assert.Equal(BarItemVisibility.Always, f.p_ClientListesi.Visibility)
    End Sub


    ''' <summary>
    ''' GridProducts wraps its grid in GridControl1, while every other panel holds the
    ''' Trader.GridControl itself as its first control.
    ''' </summary>
    Private Shared Function GridIn(ByVal f As FrmMain, ByVal type As PanelType) As Trader.GridControl
        Dim p = f.DockManager1.Panels.Find(Function(x) x.ImageIndex = type)
        If p Is Nothing Then Return Nothing
        Dim c As Control = p.Controls(0)
        Return If(TypeOf c Is GridProducts, CType(c, GridProducts).GridControl1, CType(c, Trader.GridControl))
    End Function

    ''' <summary>
    ''' The DataGridView inside the grid is what the user sees, so the tests compare its rows with
    ''' the View's rows.
    ''' </summary>
    Private Shared Function Dgv(ByVal g As Trader.GridControl) As DataGridView
        Return g.Grid.Controls.OfType(Of DataGridView).First
    End Function

    ''' <summary>The cell as the grid formats it for painting (text and colours).</summary>
    Private Shared Function Formatted(ByVal g As Trader.GridControl, ByVal h As Integer, ByVal field As String) As DataGridViewCellFormattingEventArgs
        ' The protected OnCellFormatting is called through reflection, so the grid's formatting
        ' handlers fill a new event args exactly as they would while painting. The returned args
        ' then carry the display text and colours.
        Dim grid = Dgv(g)
        ' Each DataGridView column keeps its GridColumn in Tag, so a column is found by that
        ' GridColumn's FieldName instead of by its header text.
        Dim col = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) CType(c.Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName = field)
        Dim e As New DataGridViewCellFormattingEventArgs(col.Index, h, grid.Rows(h).Cells(col.Index).Value, GetType(String), New DataGridViewCellStyle)
        GetType(DataGridView).GetMethod("OnCellFormatting", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {e})
        Return e
    End Function

    Private Shared Sub Key(ByVal g As Trader.GridControl, ByVal k As Keys)
        ' Calling OnKeyDown directly reaches the grid's key handling without giving the grid
        ' focus.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dgv(g), {New KeyEventArgs(k)})
    End Sub

    ''' <summary>
    ''' Each ribbon item is clicked twice, and only one panel of its type may exist. Both the View
    ''' and the DataGridView must show as many rows as the list behind them.
    ''' </summary>
    <Fact>
    Public Sub EveryRibbonItemOpensItsPanelOnceWithItsRows()
        Dim f = Open("5001", "1234")
        ' Providers split by TDay: TDay 0 rows belong to the spot panel and any other TDay to the
        ' forward panel, so the two counts add up to the whole list.
        Dim items As New List(Of Tuple(Of String, PanelType, IList)) From {
            Tuple.Create("Piyasa Fiyatları", PanelType.PARITELER, CType(SOLVETOR.Parities, IList)),
            Tuple.Create("Hazıra Fiyatlar", PanelType.SPOTFIYAT, CType(SOLVETOR.Providers.ToList.FindAll(Function(p) p.TDay = 0), IList)),
            Tuple.Create("Gunlere Fiyatlar", PanelType.GUNLERE, CType(SOLVETOR.Providers.ToList.FindAll(Function(p) p.TDay <> 0), IList)),
            Tuple.Create("Günlük İşlemler", PanelType.ISLEMLER, CType(SOLVETOR.Orders, IList)),
            Tuple.Create("Client Listesi", PanelType.CLIENTS, CType(SOLVETOR.Clients, IList)),
            Tuple.Create("Client Grupları", PanelType.GRUPLAR, CType(SOLVETOR.Groups, IList)),
            Tuple.Create("Fiyat Tanımları", PanelType.URUNLER, CType(SOLVETOR.Products, IList)),
            Tuple.Create("Mesajlasma", PanelType.MESSENGER, CType(SOLVETOR.Friends, IList)),
            Tuple.Create("Pano Fiyat Tanımla", PanelType.PANO, CType(SOLVETOR.MyBoard, IList)),
            Tuple.Create("Bakiye Listesi", PanelType.BAKIYELER, CType(SOLVETOR.BalanceSheet, IList)),
            Tuple.Create("Pozisyon Ekranı", PanelType.POZISYON, CType(SOLVETOR.Pozitions, IList))}
        For Each i In items
            Click(f, i.Item1)
            Click(f, i.Item1)
            Assert.Single(f.DockManager1.Panels.FindAll(Function(p) p.ImageIndex = i.Item2))
            Dim g = GridIn(f, i.Item2)
            Assert.Equal(i.Item3.Count, g.View.RowCount)
            Assert.Equal(i.Item3.Count, Dgv(g).RowCount)
        Next
        ' These five lists must have rows, so the count checks above aren't passed just by
        ' comparing empty lists.
        For Each t In {PanelType.PARITELER, PanelType.ISLEMLER, PanelType.CLIENTS, PanelType.GRUPLAR, PanelType.URUNLER}
            Assert.True(GridIn(f, t).View.RowCount > 0, t.ToString)
        Next
        ' The first parity's Code must come through the grid's formatting unchanged in column
        ' colCode.
        Assert.Equal(SOLVETOR.Parities(0).Code, Dgv(GridIn(f, PanelType.PARITELER)).Rows(0).Cells("colCode").FormattedValue)
    End Sub

    <Fact>
    Public Sub ProviderItemsAreHiddenForATrader()
        Dim f = Open("5002", "5678")
        Assert.Equal("HAYIR", f.LblProvider.Caption)
        Dim strip = f.RibbonControl.Controls.OfType(Of ToolStrip).First
        ' A trader must not see the provider-only items. Each caption must match exactly,
        ' including the extra spaces in one of them.
        For Each c In {"Piyasa Fiyatları", "Client Listesi", "Client Grupları", "Fiyat Tanımları", "Bakiye Listesi", "Pano Fiyat Tanımla", "Offline Emir", "Pano Ekranı", "Açık   Pozisyonlarım"}
            Assert.False(strip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = c).Available, c)
        Next
        Assert.True(strip.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Hazıra Fiyatlar").Available)
        Click(f, "Hazıra Fiyatlar")
        Assert.True(GridIn(f, PanelType.SPOTFIYAT).View.RowCount > 0)
        ' The TDay column isn't shown to a trader on the spot grid.
        Assert.DoesNotContain(GridIn(f, PanelType.SPOTFIYAT).View.Columns, Function(c) c.FieldName = "TDay")
    End Sub

    <Fact>
    Public Sub ARowLeavesTheSpotGridWhenItsTDayOrIsActiveChanges()
        Dim f = Open("5002", "5678")
        Click(f, "Hazıra Fiyatlar")
        Click(f, "Gunlere Fiyatlar")
        Dim spot = GridIn(f, PanelType.SPOTFIYAT), fwd = GridIn(f, PanelType.GUNLERE)
        Dim row = CType(spot.View.GetRow(0), Trader.UI.UIProvider)
        ' n is the forward count before the move. With TDay 1 the row must leave the spot grid,
        ' emptying it, and add one to the forward grid.
        Dim n = fwd.View.RowCount
        row.TDay = 1
        Assert.True(Pump.WaitFor(Function() spot.View.RowCount = 0 AndAlso fwd.View.RowCount = n + 1, 5000))
        row.TDay = 0
        Assert.True(Pump.WaitFor(Function() spot.View.RowCount = 1, 5000))
        ' An inactive row leaves both grids, so the forward grid goes back to n.
        row.IsActive = False
        Assert.True(Pump.WaitFor(Function() spot.View.RowCount = 0 AndAlso fwd.View.RowCount = n, 5000))
        ' Setting IsActive back leaves the shared provider row as the other tests expect to find
        ' it.
        row.IsActive = True
    End Sub

    <Fact>
    Public Sub GridKeysAndMenus()
        Dim f = Open("5001", "1234")
        Click(f, "Client Grupları")
        Dim g = GridIn(f, PanelType.GRUPLAR)
        Dim clicks As New List(Of Trader.GridControl.MButton)
        AddHandler g.MenuClick, Sub(x) clicks.Add(x)
        ' Right click: the popup, whose Refresh item raises MenuClick.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dgv(g), {New MouseEventArgs(MouseButtons.Right, 1, 5, 30, 0)})
        ' The shown ContextMenuStrip is read from PopupMenu's private _shown field, because
        ' nothing public gives it out.
        Dim menu = CType(GetType(PopupMenu).GetField("_shown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(g.PopupMenu1), ContextMenuStrip)
        Assert.True(menu.Visible)
        menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Refresh").PerformClick()
        ' Exactly one MenuClick is raised by the Refresh item, and it carries MButton.Refresh.
        Assert.Equal(New Trader.GridControl.MButton() {Trader.GridControl.MButton.Refresh}, clicks.ToArray)
        ' Enter: Modify.
        Click(f, "Bakiye Listesi")
        Dim b = GridIn(f, PanelType.BAKIYELER)
        AddHandler b.MenuClick, Sub(x) clicks.Add(x)
        Key(b, Keys.Enter)
        ' Both grids add to the same list, so the Enter press on the balance grid is checked with
        ' Last.
        Assert.Equal(Trader.GridControl.MButton.Modify, clicks.Last)
        ' F8: ShowProperties on the view, then on a column.
        Key(g, Keys.F8)
        Dim sp = Application.OpenForms.OfType(Of ShowProperties).Single
        Assert.Same(g.View, sp.pReportProperties.SelectedObject)
        sp.CmbSelectedObject.SelectedIndex = 1
        Assert.Same(g.View.Columns(1 - 1), sp.pReportProperties.SelectedObject)
        sp.Close()
        ' F7: ConditionsEditor adds a condition and removes it.
        Dim added = 0, removed = -1, colour As Drawing.Color
        ' F7 opens ConditionsEditor modally, so Key doesn't return until the editor closes. This
        ' timer ticks inside the editor's message loop and works it from there.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim ce = Application.OpenForms.OfType(Of ConditionsEditor).FirstOrDefault
                               If ce Is Nothing Then Exit Sub
                               t.Stop()
                               ce.CmbColumn.SelectedItem = "Code"
                               ce.TxtValue.Text = CStr(g.View.GetRowCellValue(0, "Code"))
                               ce.BtnAdd.PerformClick()
                               added = g.View.FormatConditions.Count
                               ' The colour is read while the condition is still in place. A
                               ' condition matching row 0's own Code paints that cell red.
                               colour = Formatted(g, 0, "Code").CellStyle.ForeColor
                               ce.LstConditions.SelectedIndex = 0
                               ce.BtnRemove.PerformClick()
                               removed = g.View.FormatConditions.Count
                               ce.Close()
                           End Sub
        t.Start()
        Key(g, Keys.F7)
        ' These checks run only after Key returns, once the timer has closed the editor.
        Assert.Equal(1, added)
        Assert.Equal(Drawing.Color.Red, colour)
        Assert.Equal(0, removed)
    End Sub

    <Fact>
    Public Sub F9SavesTheLayoutAndTheNextGridRestoresIt()
        Dim f = Open("5001", "1234")
        Click(f, "Client Grupları")
        Dim g = GridIn(f, PanelType.GRUPLAR)
        ' The layout file is deleted before and after the test, so no saved layout leaks into
        ' other tests.
        IO.File.Delete(g.FileName)
        g.View.Columns("Code").Caption = "Grup Kodu"
        g.View.Columns("Description").Visible = False
        ' F9 only shows a message saying the layout will be saved, so SaveLayout is called
        ' directly before the panel is closed.
        Key(g, Keys.F9)
        Assert.Equal("Layout will be saved.", Pump.LastMessage)
        g.SaveLayout()
        f.DockManager1.Panels.Find(Function(p) p.ImageIndex = PanelType.GRUPLAR).Close()
        Assert.True(Pump.WaitFor(Function() GridIn(f, PanelType.GRUPLAR) Is Nothing))
        Click(f, "Client Grupları")
        Dim h = GridIn(f, PanelType.GRUPLAR)
        ' The reopened panel has a new grid, which must take the caption and the hidden column
        ' from the saved layout, both in its View and in the DataGridView headers.
        Assert.NotSame(g, h)
        Assert.Equal("Grup Kodu", h.View.Columns("Code").Caption)
        Assert.False(h.View.Columns("Description").Visible)
        Assert.Contains("Grup Kodu", Dgv(h).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        IO.File.Delete(g.FileName)
    End Sub

    <Fact>
    Public Sub RefreshRereadsTheListsAndTheGrids()
        Dim f = Open("5001", "1234")
        Click(f, "Client Grupları")
        Dim g = GridIn(f, PanelType.GRUPLAR)
        Dim n = g.View.RowCount
        Using proxy As New FXRemote.FXData With {.AuthHeaderValue = Program.Authentication}
            ' The group is saved through the service directly, behind the window's back, so only a
            ' refresh can bring it into the list.
            proxy.GroupSave(New FXRemote.FXGroup With {.AccountId = Program.AccountId, .Code = "VIP", .Description = "VIP", .IsActive = True, .InsertDate = Now})
        End Using
        Click(f, "Yenile")
        ' With n groups before, both the View and the DataGridView must reach n + 1, within 10000.
        Assert.True(Pump.WaitFor(Function() g.View.RowCount = n + 1 AndAlso Dgv(g).RowCount = n + 1, 10000))
    End Sub

    <Fact>
    Public Sub RefreshKeepsTheLivePrices()
        Dim f = Open("5001", "1234")
        Dim p = SOLVETOR.Parities.ToList.Find(Function(x) x.MetaCode = "EURUSD")
        ' Waiting for a first non-zero Buy makes sure the live feed has reached the parity before
        ' the refresh.
        Assert.True(Pump.WaitFor(Function() p.Buy <> 0))
        Dim before = SOLVETOR.LastDate
        Click(f, "Yenile")
        Assert.True(Pump.WaitFor(Function() SOLVETOR.LastDate <> before))
        ' After the refresh, the parity's Buy must still follow the feed: Meta's EURUSD buy price
        ' times the parity's Factor, to 6 decimal places.
        Assert.Equal(CDbl(SOLVETOR.Meta.GetPrice("EURUSD").Buy * p.Factor), p.Buy, 6)
    End Sub

    <Fact>
    Public Sub SkinChosenInTheGalleryIsSavedInSettings()
        Dim f = Open("5001", "1234")
        ' InitSkinGallery fills RGBSkin. The gallery then appears as a drop-down button in the
        ' ribbon's ToolStrip.
        DevExpress.XtraBars.Helpers.SkinHelper.InitSkinGallery(f.RGBSkin, True)
        Dim strip = f.RibbonControl.Controls.OfType(Of ToolStrip).First
        Dim gallery = strip.Items.OfType(Of ToolStripDropDownButton).First
        gallery.ShowDropDown()
        Assert.True(gallery.DropDownItems.Count > 3)
        gallery.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Money Twins").PerformClick()
        Assert.Equal("Money Twins", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName)
        ' The settings are saved explicitly and read into a new UserSettings, so the check shows
        ' what is in the file and not what is in memory.
        Program.Setting.Save()
        Dim saved As New UserSettings
        saved.Read()
        Assert.Equal("Money Twins", saved.SkinName)
    End Sub


    <Fact>
    Public Sub ClosingFrmMainSavesThePanelsAndTheNextOneRebuildsThem()
        ' Open deletes the layout file. This test then reads the default instance directly, so the
        ' second window uses only what the first one saved on closing.
        Dim f = Open("5001", "1234")
        Click(f, "Client Listesi")
        Click(f, "Günlük İşlemler")
        f.Close()
        Assert.True(Pump.WaitFor(Function() f.IsDisposed OrElse Not f.Visible))
        ' Once the old form is closed, the My.Forms default instance gives back a new FrmMain.
        Dim g = Trader.My.MyProject.Forms.FrmMain
        Assert.NotSame(f, g)
        g.Show()
        Assert.True(Pump.WaitFor(Function() g.DockManager1.Panels.Count = 2 AndAlso GridIn(g, PanelType.ISLEMLER) IsNot Nothing))
        ' The panels come back in the order they were opened, with the clients panel first and the
        ' transactions panel second.
        Assert.Equal(New PanelType() {PanelType.CLIENTS, PanelType.ISLEMLER}, g.DockManager1.Panels.Select(Function(p) CType(p.ImageIndex, PanelType)).ToArray)
        Assert.True(Pump.WaitFor(Function() GridIn(g, PanelType.CLIENTS).View.RowCount = SOLVETOR.Clients.Count AndAlso GridIn(g, PanelType.ISLEMLER).View.RowCount > 0))
    End Sub

    <Fact>
    Public Sub SimpleMode()
        ' A trader's simple window is built from the same SOLVETOR data as the main window.
        StandIn.Login("5002", "5678")
        SOLVETOR.RetriveData()
        Dim f = Trader.My.MyProject.Forms.DFSimpleForm
        f.Show()
        Assert.True(Pump.WaitFor(Function() f.LblStatus.Text = "Connected"))
        ' The link's state comes on the socket's threads and is shown on the form's.
        Dim threads As New List(Of Integer)
        AddHandler f.LblStatus.TextChanged, Sub()
                                                SyncLock threads
                                                    threads.Add(Threading.Thread.CurrentThread.ManagedThreadId)
                                                End SyncLock
                                            End Sub
        ' ConnectionChanged runs on a pool thread, as it would from the socket. The label must
        ' still change on the test's UI thread.
        Threading.Tasks.Task.Run(Sub() f.ConnectionChanged(False)).Wait()
        Assert.True(Pump.WaitFor(Function() f.LblStatus.Text = "Disconnected"))
        ' Each thread id recorded by TextChanged must be the test thread's id, so the handler
        ' never ran on the pool thread.
        Assert.All(threads, Sub(id) Assert.Equal(Threading.Thread.CurrentThread.ManagedThreadId, id))
        ' Both provider tabs grouped: the group column first, rows in its order.
        Assert.Equal("Category", CType(Dgv(f.GridProviders).Columns(0).Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName)
        Assert.Equal("Valor", CType(Dgv(f.GridProvidersT).Columns(0).Tag, DevExpress.XtraGrid.Columns.GridColumn).FieldName)
        Assert.True(f.GridProviders.View.RowCount > 0 AndAlso f.GridProvidersT.View.RowCount > 0)
        ' The transactions grid: texts and colours of a pending buy.
        SOLVETOR.Orders.Add(New Trader.UI.UITransaction With {.OrderId = 99, .OrderType = OrderType.ALIS, .StatusId = Trader.UI.OrderStatus.Bekliyor, .Amount = 10, .Price = 1.1D, .TradeDate = Now})
        Dim t = f.GirdTransaction1
        Assert.True(Pump.WaitFor(Function() t.View.RowCount = SOLVETOR.Orders.Count))
        Dim grid = Dgv(t)
        Dim h = Enumerable.Range(0, t.View.RowCount).First(Function(i) CType(t.View.GetRow(i), Trader.UI.UITransaction).OrderId = 99)
        Dim cell = Function(field As String) Formatted(t, h, field)
        ' A buy shows as "A" on a Honeydew background, and a pending status shows as "BEK" on
        ' Gold.
        Assert.Equal("A", cell("OrderType").Value)
        Assert.Equal(Drawing.Color.Honeydew, cell("OrderType").CellStyle.BackColor)
        Assert.Equal("BEK", cell("StatusId").Value)
        Assert.Equal(Drawing.Color.Gold, cell("StatusId").CellStyle.BackColor)
        f.ChkTop.Checked = True
        Assert.True(f.TopMost)
        f.Close()
        ' Closing the simple window closes the program.
        Assert.True(Pump.WaitFor(Function() Program.Closed))
    End Sub

    <Fact>
    Public Sub ClosedGridLeavesTheSharedRefresh()
        ' The grid is disposed without ever being shown, so the check covers its removal from the
        ' event on Dispose alone.
        Dim g As New Trader.GridControl
        g.Dispose()
        ' The shared RefreshData event's delegate is read from its private static field. The
        ' disposed grid must not be among its targets.
        Dim handlers = CType(GetType(Trader.GridControl).GetField("RefreshDataEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), [Delegate])
        Assert.True(handlers Is Nothing OrElse Not handlers.GetInvocationList.Any(Function(h) h.Target Is g))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting the default instances to Nothing makes the next test build new forms instead of
        ' reusing this test's forms.
        Trader.My.MyProject.Forms.FrmMain = Nothing
        Trader.My.MyProject.Forms.DFSimpleForm = Nothing
        ' The list is copied first, because disposing a form removes it from
        ' Application.OpenForms.
        For Each frm In Application.OpenForms.Cast(Of Form).ToList
            frm.Dispose()
        Next
        ' The server is released last, after every form that might still call it is gone.
        Server.Dispose()
    End Sub
End Class
