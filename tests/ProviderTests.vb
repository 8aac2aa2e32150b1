Imports System.Reflection
Imports Trader
Imports Trader.FXForms

''' <summary>
''' Drives the program's own grids and dialogs as a user does: starts behind the licence check,
''' raises a grid's popup item as its Handles clause does, and works a modal dialog from a timer
''' that ticks inside its message loop.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' StandIn is created before the login. Message boxes are answered from then on, so the
    ''' program's dialogs can't block a test.
    ''' </summary>
    Public Function Begin(Optional ByVal terminal As String = "5001", Optional ByVal password As String = "1234") As StandIn
        Dim s As New StandIn
        StandIn.Login(terminal, password)
        SOLVETOR.RetriveData()
        Socket.Connect()
        Pump.AnswerMessageBoxes()
        Return s
    End Function

    ''' <summary>
    ''' The grid is hosted in a plain 900 by 400 form and filled into it. DoEvents lets the form
    ''' finish showing before rows are read.
    ''' </summary>
    Public Function Host(ByVal ctl As Control) As Form
        Dim f As New Form With {.Width = 900, .Height = 400}
        ctl.Dock = DockStyle.Fill
        f.Controls.Add(ctl)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Clicks a popup item of the grid ("BtnAdd", "BtnModify", ...).</summary>
    Public Sub Menu(ByVal grid As Trader.GridControl, ByVal item As String, Optional ByVal row As Integer = -1)
        ' The popup handlers act on the focused row. The default row of -1 leaves the focus as it
        ' is.
        If row >= 0 Then grid.View.FocusedRowHandle = row
        ' The handler is found by name, so "BtnAdd" calls BtnAdd_ItemClick. Sender and event args
        ' are both Nothing.
        GetType(Trader.GridControl).GetMethod(item & "_ItemClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {Nothing, Nothing})
    End Sub

    ''' <summary>
    ''' Row handles 0 to RowCount - 1 are searched in order, and the first match is returned. The
    ''' result is -1 when nothing matches or the view is empty.
    ''' </summary>
    Public Function RowOf(ByVal grid As Trader.GridControl, ByVal match As Func(Of Object, Boolean)) As Integer
        For i = 0 To grid.View.RowCount - 1
            If match(grid.View.GetRow(i)) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Runs act once on the next visible form of type T, on this thread.</summary>
    Public Sub OnShown(Of T As Form)(ByVal act As Action(Of T))
        ' The call that opens a modal dialog doesn't return until the dialog closes, so OnShown
        ' must be set up before it. The 50 timer keeps ticking inside the dialog's message loop.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                ' The timer stops before act runs, so act runs only once even if
                                ' it pumps messages itself.
                                tm.Stop()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    Public Sub WizardNext(ByVal w As DevExpress.XtraWizard.WizardControl)
        ' Calls the wizard's non-public GoNext, as pressing Next does, page checks included.
        GetType(DevExpress.XtraWizard.WizardControl).GetMethod("GoNext", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(w, Nothing)
    End Sub

    Public Function Remote() As FXRemote.FXData
        ' A new proxy is built on each call with the current Authentication, so after another
        ' login it sends the new header.
        Return New FXRemote.FXData With {.AuthHeaderValue = Program.Authentication}
    End Function
End Module

Public Class ProviderTests

    <Fact>
    Public Sub ClientsJob()
        Using s = Begin(), trader As New RawMember(s, 2)
            Dim g As New GridClients With {.AllowMenu = True, .Datasource = SOLVETOR.Clients}
            Using Host(g)
                ' Remove the sample trader, then add it again through the wizard and its SMS PIN.
                Menu(g, "BtnRemove", RowOf(g, Function(r) r.ClientId = 2))
                Assert.True(trader.WaitFor(HIK.ASMES.CommandType.ClientChanged, "R|1"))
                Assert.Empty(Remote.GetClientList(1))
                Assert.DoesNotContain(SOLVETOR.Friends, Function(f) f.ClientId = 2)

                OnShown(Of DFClientSearch)(Sub(w)
                                               WizardNext(w.WizardControl1)
                                               w.TxtTerminalNo.Text = "5002"
                                               WizardNext(w.WizardControl1)
                                               Assert.True(Pump.WaitFor(Function() s.Text.Contains("SMS 05550000002")))
                                               Dim sms = s.Text.Split(vbLf).Last(Function(l) l.StartsWith("SMS 05550000002"))
                                               ' The PIN is the text after the last colon of the
                                               ' newest SMS line sent to the trader's number.
                                               w.TxtPinCode.Text = sms.Substring(sms.LastIndexOf(":") + 1).Trim
                                               Assert.True(w.WpPinCode.AllowNext)
                                               WizardNext(w.WizardControl1)
                                               ' A Teminat of 5000 with a kaldirac of 4 is checked
                                               ' below as Teminat times Factor: 5000 × 4 = 20000.
                                               w.TxtTeminat.Text = "5000" : w.txtkaldirac.Text = "4" : w.ChkBuy.Checked = True
                                               WizardNext(w.WizardControl1)
                                               Assert.Same(w.WpComplated, w.WizardControl1.SelectedPage)
                                               WizardNext(w.WizardControl1)
                                           End Sub)
                ' Menu returns only after the wizard closes, so the client is already saved when
                ' it is read below.
                Menu(g, "BtnAdd")
                Dim saved = Remote.GetClientList(1).Single
                Assert.Equal(2, saved.ClientId) : Assert.Equal(20000D, saved.Teminat * saved.Factor) : Assert.True(saved.IsBuy)
                Assert.Contains(SOLVETOR.Friends, Function(f) f.ClientId = 2)
                Dim row = RowOf(g, Function(r) r.ClientId = 2)
                Assert.True(row >= 0)

                ' Modify through DFClientInfo reaches the connected client.
                OnShown(Of DFClientInfo)(Sub(f)
                                             f.TxtTeminat.Text = "7000"
                                             f.ChkSell.Checked = False
                                             f.SimpleButton1.PerformClick()
                                         End Sub)
                Menu(g, "BtnModify", row)
                Assert.Equal(7000D, Remote.GetClientList(1).Single.Teminat)
                ' The changed terms reach the connected trader as ClientChanged "C|1|1|0|0", after
                ' ChkSell was turned off.
                Assert.True(trader.WaitFor(HIK.ASMES.CommandType.ClientChanged, "C|1|1|0|0"))

                ' A toggle in the grid saves at once.
                g.View.FocusedRowHandle = row
                ' Editing a cell saves the client at once, with no dialog.
                g.View.SetRowCellValue(row, "IsBlocked", True)
                Assert.True(Remote.GetClientList(1).Single.IsBlocked)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RemovingAClientLeavesTheOthers()
        Using s = Begin()
            ' Three clients: the sample trader and two new members.
            Dim ids = {2, Remote.CreateAccount(New FXRemote.FXMember With {.CompanyName = "Üç"}).Id, Remote.CreateAccount(New FXRemote.FXMember With {.CompanyName = "Dört"}).Id}
            For Each id In ids.Skip(1)
                Remote.ClientSave(New FXRemote.FXClient With {.AccountId = 1, .ClientId = id, .GroupId = 1})
            Next
            ' The clients saved through the service are read again, so the grid starts with all
            ' three.
            SOLVETOR.Clients.Read()
            Dim g As New GridClients With {.AllowMenu = True, .Datasource = SOLVETOR.Clients}
            Using Host(g)
                Menu(g, "BtnRemove", RowOf(g, Function(r) r.ClientId = ids(1)))
                Assert.Equal({ids(0), ids(2)}, SOLVETOR.Clients.Select(Function(c) c.ClientId).OrderBy(Function(x) x).ToArray)
                Assert.Equal(2, g.View.RowCount)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GroupsJob()
        Using s = Begin(), trader As New RawMember(s, 2)
            Dim g As New GridGroups With {.AllowMenu = True, .Datasource = SOLVETOR.Groups}
            Using Host(g)
                OnShown(Of DFGroup)(Sub(f)
                                        ' The group is checked below by its sell limit of 600.
                                        f.TxtGrupAdi.Text = "VIP" : f.TxtBuyLimit.Text = "500" : f.TxtSellLimit.Text = "600"
                                        f.SimpleButton1.PerformClick()
                                    End Sub)
                Menu(g, "BtnAdd")
                Assert.Contains(Remote.GetGroupList(1), Function(x) x.Code = "VIP" AndAlso x.SellLimit = 600)
                Dim vip = RowOf(g, Function(r) r.Code = "VIP")
                Assert.True(vip >= 0)

                OnShown(Of DFGroup)(Sub(f)
                                        f.TxtBuyLimit.Text = "70000"
                                        f.SimpleButton1.PerformClick()
                                    End Sub)
                Menu(g, "BtnModify", RowOf(g, Function(r) r.Code = "STANDART"))
                ' The change to the STANDART group reaches the trader as GroupChanged and carries
                ' the new buy limit of 70000.
                Assert.True(trader.WaitFor(HIK.ASMES.CommandType.GroupChanged, "G|1|70000|100000|1"))

                ' vip was found before the STANDART edit and is used here as it stands.
                Menu(g, "BtnRemove", vip)
                Assert.DoesNotContain(Remote.GetGroupList(1), Function(x) x.Code = "VIP")
                Assert.Equal(-1, RowOf(g, Function(r) r.Code = "VIP"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProductsJob()
        Using s = Begin(), trader As New RawMember(s, 2)
            Dim g As New GridProducts
            ' GridProducts holds its grid in GridControl1, so the menu and the data are set on
            ' that inner grid.
            g.GridControl1.AllowMenu = True : g.GridControl1.Datasource = SOLVETOR.Products
            Using Host(g)
                OnShown(Of DFProduct)(Sub(f)
                                          ' Parity 2 with term index 1 is saved as TDay 1 in group
                                          ' 1, with a sell margin of 0.0012.
                                          f.CmbParite.EditValue = 2 : f.CmbVade.SelectedIndex = 1
                                          f.TxtAFormul.Text = "0.0011" : f.TxtSFormul.Text = "0.0012" : f.CheckEdit1.Checked = True
                                          f.SimpleButton1.PerformClick()
                                      End Sub)
                Menu(g.GridControl1, "BtnAdd")
                Dim p = Remote.GetProductList(1).Single(Function(x) x.ParityId = 2)
                Assert.Equal(1, p.TDay) : Assert.Equal(1, p.GroupId) : Assert.Equal(0.0012, CDbl(p.SellMarj), 6)
                Dim row = RowOf(g.GridControl1, Function(r) r.Id = p.Id)
                Assert.True(row >= 0)

                ' A margin edited in the grid is saved and reaches the group's clients.
                g.GridControl1.View.FocusedRowHandle = row
                ' A buy margin edited in the grid goes out as ProductChanged
                ' "U|id|0.002|0.0012|1": the new buy margin, the unchanged sell margin, and the
                ' group.
                g.GridControl1.View.SetRowCellValue(row, "BuyMarj", 0.002D)
                Assert.True(trader.WaitFor(HIK.ASMES.CommandType.ProductChanged, "U|" & p.Id & "|0.002|0.0012|1"))

                Menu(g.GridControl1, "BtnRemove", row)
                ' Removal reaches the trader as ProductChanged "R|id".
                Assert.True(trader.WaitFor(HIK.ASMES.CommandType.ProductChanged, "R|" & p.Id))
                Assert.DoesNotContain(Remote.GetProductList(1), Function(x) x.Id = p.Id)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ProductSavedAfterARefusalIsListed()
        Using s = Begin()
            Using f As New DFProduct(Nothing)
                f.Show()
                ' Parity 1 with term 0 is refused, as RefusalsKeepDataAsItWas also shows. The same
                ' form then saves parity 2, which must appear in SOLVETOR.Products.
                f.CmbParite.EditValue = 1 : f.CmbVade.SelectedIndex = 0
                f.SimpleButton1.PerformClick()
                f.CmbParite.EditValue = 2
                f.SimpleButton1.PerformClick()
            End Using
            Dim p = Remote.GetProductList(1).Single(Function(x) x.ParityId = 2)
            Assert.Contains(SOLVETOR.Products, Function(x) x.Id = p.Id)
        End Using
    End Sub

    <Fact>
    Public Sub PriceBoardJob()
        ' The board file sits in the current directory. Deleting it makes the board start empty.
        IO.File.Delete("Display.dat")
        Using s = Begin()
            SOLVETOR.MyBoard.Read()
            Assert.True(Pump.WaitFor(Function() SOLVETOR.Meta.Count > 0))
            Dim g As New GridPano With {.AllowMenu = True, .Datasource = SOLVETOR.MyBoard}
            Using Host(g)
                Dim cancelled As Boolean
                OnShown(Of DFPano)(Sub(f)
                                       f.CmbParite.Text = "USDTRY" : f.TxtCode.Text = "USD" : f.TxtDescription.Text = "Dolar"
                                       ' A buy formula of "x" is refused with a message. After it
                                       ' is corrected, the save must leave the dialog open until
                                       ' SimpleButton2 closes it.
                                       f.TxtFactor.Text = "1" : f.TxtAFormul.Text = "x" : f.TxtSFormul.Text = "0.07"
                                       f.SimpleButton1.PerformClick()
                                       Assert.Contains("Kayıt Edilemedi", Pump.LastMessage)
                                       f.TxtAFormul.Text = "0.05"
                                       f.SimpleButton1.PerformClick()
                                       Assert.True(f.Visible)
                                       f.SimpleButton2.PerformClick()
                                       Application.DoEvents()
                                       cancelled = Not f.Visible
                                       ' Setting the result to Cancel still closes the dialog if
                                       ' SimpleButton2 didn't, so Menu returns and the assert
                                       ' reports the failure.
                                       If Not cancelled Then f.DialogResult = DialogResult.Cancel
                                   End Sub)
                Menu(g, "BtnAdd")
                Assert.True(cancelled)
                ' The saved line starts with parity;code;description;factor.
                Assert.StartsWith("USDTRY;USD;Dolar;1;", IO.File.ReadAllText("Display.dat"))

                Using d As New FrmDisplay
                    d.Show()
                    ' The display must show the one board row with a live Buy price.
                    Assert.True(Pump.WaitFor(Function() d.View.RowCount = 1 AndAlso CDbl(d.View.GetRowCellValue(0, "Buy")) > 0))
                    ' F11 is sent to the display's key handler. Each press switches the
                    ' ControlBox, so two presses restore it.
                    Dim f11 = Sub() GetType(FrmDisplay).GetMethod("FrmDisplay_KeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, {d, New KeyEventArgs(Keys.F11)})
                    f11()
                    Assert.False(d.ControlBox)
                    f11()
                    Assert.True(d.ControlBox)
                End Using

                Menu(g, "BtnRemove", 0)
                ' Reading the file again after the removal shows the line is gone from disk, not
                ' only from the grid.
                SOLVETOR.MyBoard.Read()
                Assert.Empty(SOLVETOR.MyBoard)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SavedBoardItemFollowsItsCodeWhenTheFeedBringsIt()
        ' The saved line holds parity XAUUSD, factor 1 and margins 0.5 and 0.7. A feed buy price
        ' of 2000 therefore shows as 2000 × 1 + 0.5 = 2000.5.
        IO.File.WriteAllText("Display.dat", "XAUUSD;ALTIN;Altın;1;0.5;0.7" & vbNewLine)
        Using s = Begin()
            SOLVETOR.MyBoard.Read()
            s.Type("XAUUSD 2000 2001")
            Assert.True(Pump.WaitFor(Function() SOLVETOR.MyBoard(0).Buy = 2000.5))
        End Using
        IO.File.Delete("Display.dat")
    End Sub

    <Fact>
    Public Sub CustomersJob()
        Using s = Begin()
            Dim m As New FrmMain ' not shown nor closed: closing it closes the program
            ' MenuSelect is called with the customers item, which opens the customers panel
            ' without the form ever being shown.
            GetType(FrmMain).GetMethod("MenuSelect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, {m, New DevExpress.XtraBars.ItemClickEventArgs(m.p_Musteriler, Nothing)})
            Dim g As GridCustomer = m.DockManager1.Panels.Cast(Of DevExpress.XtraBars.Docking.DockPanel).Single.Controls.OfType(Of GridCustomer).Single
            ' Disposing the grid's form releases the unshown FrmMain without closing it.
            Using g.FindForm
                Assert.Equal(1, g.View.RowCount)
                ' Payment and order need a customer row.
                g.View.FocusedRowHandle = -1
                Menu(g, "BtnPayment")
                Menu(g, "BtnNewOrder")
                Assert.Empty(Application.OpenForms.OfType(Of DILocalPayment))
                Assert.Empty(Application.OpenForms.OfType(Of DILocalOrder))

                OnShown(Of DFCustomer)(Sub(f)
                                           f.TxtCompanyName.Text = "Çarşı Döviz" : f.TxtCity.Text = "İZMİR"
                                           f.BtnSave.PerformClick()
                                       End Sub)
                Menu(g, "BtnAdd")
                Dim c = Remote.GetCustomerList(1).Single(Function(x) x.CompanyName = "Çarşı Döviz")
                Dim row = RowOf(g, Function(r) r.Id = c.Id)
                Assert.True(row >= 0)

                Menu(g, "BtnNewOrder", row)
                Dim o = Application.OpenForms.OfType(Of DILocalOrder).Single
                ' The price follows the side, and leaving the total before a quantity keeps it.
                o.CmbParite.EditValue = 3 : o.CmbIslem.SelectedIndex = 1
                Assert.Equal(SOLVETOR.Parities.ItemAt(3).Sell, CDec(o.TxtFiyat.EditValue))
                GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o.TxtTutar, {EventArgs.Empty})
                Assert.Equal(SOLVETOR.Parities.ItemAt(3).Sell, CDec(o.TxtFiyat.EditValue))
                ' A quantity of 100 at 32.5 makes the order total 3250, checked below. The payment
                ' of 250 is saved after it.
                o.CmbIslem.SelectedIndex = 0 : o.TxtMiktar.Text = "100" : o.TxtFiyat.Text = "32.5"
                o.BtnSave.PerformClick()
                o.SimpleButton2.PerformClick()
                Menu(g, "BtnPayment", row)
                Dim p = Application.OpenForms.OfType(Of DILocalPayment).Single
                p.CmbIslem.SelectedIndex = 0 : p.TxtMiktar.Text = "250"
                p.BtnSave.PerformClick()
                p.SimpleButton2.PerformClick()
                Dim t = Remote.GetTransactionList(1, 0).Where(Function(x) x.ClientId = c.Id AndAlso x.ClientName = "Çarşı Döviz").ToList
                ' The order is TransType 1 and the payment TransType 2, in the order they were
                ' saved.
                Assert.Equal({1, 2}, t.Select(Function(x) CInt(x.TransType)).ToArray)
                Assert.Equal(3250D, CDec(t(0).Total))
                Assert.Equal(250D, CDec(t(1).Amount))
                Assert.False(o.Visible OrElse p.Visible)

                Menu(g, "BtnRemove", row)
                Assert.DoesNotContain(Remote.GetCustomerList(1), Function(x) x.Id = c.Id)
                Assert.DoesNotContain(SOLVETOR.Customers, Function(x) x.Id = c.Id)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RefusalsKeepDataAsItWas()
        Using s = Begin()
            ' The message list is cleared so that indexes 0 and 1 below are this test's refusals.
            Pump.Messages.Clear()
            ' Client wizard: own terminal, a client already added, a wrong PIN.
            Using w As New DFClientSearch
                w.Show()
                WizardNext(w.WizardControl1)
                ' The provider's own terminal is refused first, then 5002 as an existing client.
                ' Each time the wizard stays on the terminal page.
                w.TxtTerminalNo.Text = "5001"
                WizardNext(w.WizardControl1)
                Assert.Same(w.WpClientId, w.WizardControl1.SelectedPage)
                w.TxtTerminalNo.Text = "5002"
                WizardNext(w.WizardControl1)
                Assert.Same(w.WpClientId, w.WizardControl1.SelectedPage)
                Assert.True(Pump.WaitFor(Function() Pump.Messages.Count >= 2))
                Assert.Contains("Kendinizi", Pump.Messages(0))
                Assert.Contains("Daha Önceden Eklenmiş", Pump.Messages(1))
                ' Deleting the client on the service lets the next try reach the PIN page.
                Assert.True(Remote.ClientDelete(1))
                WizardNext(w.WizardControl1)
                Assert.Same(w.WpPinCode, w.WizardControl1.SelectedPage)
                ' A wrong PIN keeps the PIN page from moving on.
                w.TxtPinCode.Text = "000000"
                Assert.False(w.WpPinCode.AllowNext)
                ' Added meanwhile from elsewhere: the save is refused and the wizard stays.
                Dim sms = s.Text.Split(vbLf).Last(Function(l) l.StartsWith("SMS 05550000002"))
                w.TxtPinCode.Text = sms.Substring(sms.LastIndexOf(":") + 1).Trim
                WizardNext(w.WizardControl1)
                ' The client is added on the service between the PIN page and the save. The save
                ' is then refused and the wizard stays on its details page.
                Remote.ClientSave(New FXRemote.FXClient With {.AccountId = 1, .ClientId = 2, .GroupId = 1})
                WizardNext(w.WizardControl1)
                Assert.True(Pump.WaitFor(Function() Pump.Messages.Exists(Function(m) m.Contains("Zaten Ekli"))))
                Assert.Same(w.WpDetails, w.WizardControl1.SelectedPage)
            End Using

            ' Group in use, duplicate product, empty customer name.
            Dim grp As New GridGroups With {.AllowMenu = True, .Datasource = SOLVETOR.Groups}
            Using Host(grp)
                ' Group 0 still has products defined, so its removal is refused and the only group
                ' remains.
                Menu(grp, "BtnRemove", 0)
            End Using
            Assert.True(Pump.WaitFor(Function() Pump.Messages.Exists(Function(m) m.Contains("Adet Fiyat Tanımlı"))))
            Assert.Single(Remote.GetGroupList(1))

            Using f As New DFProduct(Nothing)
                f.Show()
                ' Parity 1 with term 0 already exists, so the service still holds exactly two
                ' products.
                f.CmbParite.EditValue = 1 : f.CmbVade.SelectedIndex = 0
                f.SimpleButton1.PerformClick()
                Assert.True(Pump.WaitFor(Function() Pump.Messages.Exists(Function(m) m.Contains("Daha Önce Tanımlanmış"))))
            End Using
            Assert.Equal(2, Remote.GetProductList(1).Length)

            Using f As New DFCustomer(Nothing)
                f.Show()
                ' An empty company name is refused, and the only customer remains.
                f.BtnSave.PerformClick()
                Assert.True(Pump.WaitFor(Function() Pump.Messages.Exists(Function(m) m.Contains("Firma Adı"))))
            End Using
            Assert.Single(Remote.GetCustomerList(1))
        End Using
    End Sub
    <Fact>
    Public Sub ClientInfoWithoutItsMemberRecordKeepsTheSettings()
        Using s = Begin()
            Pump.Messages.Clear()
            ' ClientId 999 has no member record, yet the form still opens with its Teminat of
            ' 1234. An unreadable value is refused with the same message as other failed saves.
            Using f As New DFClientInfo(New Trader.UI.UIClient With {.ClientId = 999, .Teminat = 1234D})
                f.Show()
                Assert.True(Pump.WaitFor(Function() f.Visible))
                Assert.Equal(1234D, CDec(f.TxtTeminat.EditValue))
                f.TxtTeminat.Text = "x"
                f.SimpleButton1.PerformClick()
                Assert.True(Pump.WaitFor(Function() Pump.Messages.Exists(Function(m) m.Contains("Kayıt Edilemedi"))))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub GroupRemovalReachesOnlyThatProvidersQuotes()
        ' StandIn is created here and the logins are done by hand, because the test logs in as the
        ' provider first and as the trader after.
        Using s As New StandIn
            ' A second provider with a group and a product for the sample trader.
            StandIn.Login("5001", "1234")
            ' The second provider gets its own group, a parity 2 product and the sample trader as
            ' a buying and selling client.
            Dim p2 = Remote.CreateAccount(New FXRemote.FXMember With {.CompanyName = "İkinci FX", .Provider = True})
            Dim g2 = Remote.GroupSave(New FXRemote.FXGroup With {.AccountId = p2.Id, .Code = "G2", .IsActive = True})
            Remote.ProductSave(New FXRemote.FXProduct With {.AccountId = p2.Id, .GroupId = g2.Id, .ParityId = 2, .IsActive = True})
            Remote.ClientSave(New FXRemote.FXClient With {.AccountId = p2.Id, .ClientId = 2, .GroupId = g2.Id, .IsBuy = True, .IsSell = True})

            StandIn.Login("5002", "5678")
            SOLVETOR.RetriveData()
            Socket.Connect()
            ' After logging in as the trader, providers 1 and the new one both quote to it.
            Assert.Equal({1, p2.Id}, SOLVETOR.Providers.Select(Function(p) p.ProviderId).Distinct.OrderBy(Function(x) x).ToArray)
            Using provider As New RawMember(s, 1)
                Assert.True(provider.IsOnline(2, True))
                ' AllowRemove is turned on before the message, and the check below shows the group
                ' removal leaves it on.
                SOLVETOR.Providers.AllowRemove = True
                ' Provider 1 sends a group removal for the trader. Only provider 1's quotes may
                ' leave, and the second provider's must stay.
                provider.Send(HIK.ASMES.CommandType.GroupChanged, "R|1|0|0|0|2")
                Assert.True(Pump.WaitFor(Function() Not SOLVETOR.Providers.ToList.Exists(Function(p) p.ProviderId = 1)))
                Assert.True(SOLVETOR.Providers.AllowRemove)
            End Using
            Assert.True(SOLVETOR.Providers.ToList.Exists(Function(p) p.ProviderId = p2.Id))
        End Using
    End Sub
End Class
