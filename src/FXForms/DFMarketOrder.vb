' A market-order dialog for one provider and parity: the user picks a value day, enters an amount,
' watches live bid and ask prices, sends a buy or sell order, and sees the result. The constructor
' fills the value-day combo. Shown fills the fixed fields and sets IsFormLoaded. After that,
' amount edits, value-day changes and product PropertyChanged events all go through _FormRefresh,
' which finds the product again and recomputes prices, title and button states from Amount, the
' totals and the limits. A button click builds a SocketOrder. Its OrderSended event sets
' AwaitingResponse, which blocks closing and disables the buttons; OrderResponse clears it, then
' closes the form or shows the info panel.
Imports Trader.UI
Imports DevExpress.XtraEditors

Namespace FXForms
Public Class DFMarketOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The current provider quote. Refreshes and value-day changes replace it, and because it is
    ''' WithEvents, the PropertyChanged of whichever object it holds keeps driving _FormRefresh.
    ''' </summary>
    Private WithEvents Product As UIProvider

    Public Sub New(ByVal MProduct As UIProvider)
        InitializeComponent()

        Product = MProduct
        ' The ids are copied out because Product is replaced later and may become Nothing, while
        ' these ids remain the search key for every lookup.
        If Product IsNot Nothing Then
            _ProviderId = Product.ProviderId
            _ParityId = Product.ParityId
        End If

        CmbVade.Properties.Items.Clear()
        ' Each TDay offered by providers with the same ids becomes a combo entry, in sorted order:
        ' 0 shows as "SPOT" and 2 as "T2". The TDay property turns the entry back into a number.
        For Each i As String In (From f As UIProvider In SOLVETOR.Providers
                                Where f.ProviderId = ProviderID And f.ParityId = ParityId
                                Select f.TDay).OrderBy(Function(TDay) TDay)

            If i.Trim = "0" Then
                CmbVade.Properties.Items.Add("SPOT")
            Else
                CmbVade.Properties.Items.Add("T" & i.Trim)
            End If

        Next

        ' Picks the combo entry that shows the product's TDay.
        CmbVade.SelectedIndex = CmbVade.Properties.Items.IndexOf(IIf(MProduct.TDay = 0, "SPOT", "T" & MProduct.TDay))

        TxtAmount.EditValue = Nothing
    End Sub

#Region "Properties"

    Private WithEvents SocketOrder As SocketOrder

    ''' <summary>
    ''' Stays False until Shown finishes, so _FormRefresh ignores the SelectedIndexChanged and
    ''' TextChanged events raised while the constructor sets up the controls.
    ''' </summary>
    Private IsFormLoaded As Boolean

    ''' <summary>
    ''' True between OrderSended and OrderResponse. While set, it cancels closing, disables both
    ''' order buttons and switches Title to the wait message.
    ''' </summary>
    Private AwaitingResponse As Boolean

    Private _ProviderId As Integer

    ReadOnly Property ProviderID() As Integer
        Get
            Return _ProviderId
        End Get
    End Property

    Private _ParityId As Integer

    ReadOnly Property ParityId() As Integer
        Get
            Return _ParityId
        End Get
    End Property

    ''' <summary>
    ''' The TDay that the chosen combo entry shows (SPOT is 0, Tn is n).
    ''' </summary>
    ReadOnly Property TDay() As Integer
        Get
            Return CInt(Val(Replace(Replace(CStr(CmbVade.SelectedItem), "SPOT", "0"), "T", "")))
        End Get
    End Property

#End Region

#Region "From Controls"

    Private Sub TDayChanged() Handles CmbVade.SelectedIndexChanged
        ' Find with an always-true predicate takes the first match, or Nothing when no active,
        ' unblocked provider offers this TDay.
        Product = (From f As UIProvider In SOLVETOR.Providers
                   Where f.ProviderId = ProviderID And f.ParityId = ParityId And f.TDay = TDay And f.IsActive And Not f.IsBlocked).ToList.Find(Function(f As UIProvider) True)

        If Product IsNot Nothing Then
            ' Comparing short date strings compares only the calendar day; a same-day valor shows
            ' "Bugün" (today), any other shows the long date.
            If Product.Valor.ToShortDateString = Now.ToShortDateString Then
                TxtVade.Text = "Bugün"
            Else
                TxtVade.Text = Product.Valor.ToLongDateString
            End If
        End If

        _FormRefresh()
    End Sub

    Private Sub _FormShown() Handles Me.Shown

        If Product IsNot Nothing Then
            TxtProvider.Text = Product.Provider
            If Product.Valor.ToShortDateString = Now.ToShortDateString Then
                TxtVade.Text = "Bugün"
            Else
                TxtVade.Text = Product.Valor.ToLongDateString
            End If
            TxtProvider.EditValue = Product.Provider
            TxtParite.EditValue = Product.Parity
            ReDrawButton()
            TxtAmount.Focus()
        Else
            ' With no product there is nothing to quote, so the form disposes itself at once.
            [Dispose]()
        End If


        ' Set only after the fields are filled, so the first real refresh runs against complete
        ' controls.
        IsFormLoaded = True
        _FormRefresh()
    End Sub

    Private Sub TxtAmount_DoubleClick(sender As Object, e As EventArgs) Handles TxtAmount.Click

    End Sub

    Private Sub _FormRefresh() Handles TxtAmount.TextChanged, Product.PropertyChanged

        If Not IsFormLoaded Then Return

        Try
            If Not InvokeRequired Then

                ' Looked up again on every refresh so the prices follow the currently active
                ' provider. If it has become inactive or blocked, the form closes.
                Product = (From f As UIProvider In SOLVETOR.Providers
                           Where f.ProviderId = ProviderID And f.ParityId = ParityId And f.TDay = TDay And f.IsActive And Not f.IsBlocked).ToList.Find(Function(f As UIProvider) True)

                If Product Is Nothing Then
                    _FormClose()
                    Return
                End If

                TxtBuyPrice.Text = Product.Buy.ToString("n5")
                TxtSellPrice.Text = Product.Sell.ToString("n5")


                ' The sell button shows the provider's Buy and the buy button its Sell, each times
                ' Marj. For example, Buy 1.10000 with Marj 1 gives "SAT:1.10000". Marj does not
                ' enter the totals or the limit checks.
                BtnSell.Text = "SAT:" & (Convert.ToDouble(Product.Buy) * Marj).ToString("n5")
                BtnBuy.Text = "AL:" & (Convert.ToDouble(Product.Sell) * Marj).ToString("n5")

                LblInformations.Text = Title
                BtnBuy.Enabled = BuyEnabled
                BtnSell.Enabled = SellEnabled
            Else
                ' A call from another thread is marshalled back onto the UI thread through Invoke,
                ' but only while FXExtensions.IsValid(Me) holds.
                If FXExtensions.IsValid(Me) Then
                    Invoke(New MethodInvoker(AddressOf _FormRefresh))
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub _FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Keeps the form open while an order is in flight, so the response handler still has a
        ' live form to update.
        e.Cancel = AwaitingResponse
    End Sub

    ''' <summary>
    ''' Runs as the FormClosed handler and is also called directly from _FormRefresh and CloseInfo.
    ''' It disposes the product and the socket order before the form itself.
    ''' </summary>
    Private Sub _FormClose() Handles Me.FormClosed
        If Product IsNot Nothing Then
            Product.Dispose()
        End If

        If SocketOrder IsNot Nothing Then
            SocketOrder.Dispose()
        End If

        Dispose()
    End Sub

#End Region

#Region "Order Functions"

    ReadOnly Property Marj() As Double
        Get
            ' A zero margin would zero the button prices, so it is treated as 1. For example,
            ' 1.002 shows each price raised by 0.2%.
            If txtmarj.Value = 0 Then
                Return 1
            Else
                Return CDbl(txtmarj.Value)
            End If
        End Get
    End Property

    Property ShowInfo() As Boolean
        Get
            Return PnlBilgi.Visible
        End Get

        Set(ByVal value As Boolean)
            ' Info mode hides the order panel and locks the amount and description. OrderResponse
            ' switches to it after a response that does not close the form.
            If value Then
                PnlBilgi.Visible = True
                TxtAmount.Properties.ReadOnly = True
                TxtDescription.Properties.ReadOnly = True
                PnlIslem.Visible = False

            Else
                TxtAmount.Properties.ReadOnly = False
                TxtDescription.Properties.ReadOnly = False
                PnlBilgi.Visible = False
                PnlIslem.Visible = True

            End If
        End Set

    End Property

    ''' <summary>
    ''' TL counts as 1; any other currency gives the Buy of the parity with that code, or 0 when
    ''' there is none.
    ''' </summary>
    Private Shared Function BuyRate(ByVal Currency As String) As Double
        If Currency = "TL" Then Return 1
        Dim i As UIParity = (From f As UIParity In SOLVETOR.Parities
                             Where f.Code = Currency).ToList.Find(Function(f As UIParity) True)
        If i IsNot Nothing Then Return i.Buy
        Return 0
    End Function

    ''' <summary>
    ''' Factor from the quote currency (CurrencyB) into the member's currency. TL counts as 1 on
    ''' either side; otherwise it is that currency's Buy rate over the member currency's Buy rate.
    ''' Example: 30 / 35 = 0.857. A zero or missing rate gives 1.
    ''' </summary>
    ReadOnly Property ProductPrice() As Double
        Get
            ' Without a product or active parity, or if a rate lookup throws, the result stays 0,
            ' so both limit checks then compare 0 with the limit.
            Dim RET As Double
            If RET = 0 Then

                If Product IsNot Nothing Then
                    If Product.ActiveParity IsNot Nothing Then
                        Try
                            Dim QuoteRate As Double = BuyRate(Product.ActiveParity.CurrencyB)
                            Dim MemberRate As Double = BuyRate(Program.Member.Currency)

                            If MemberRate <> 0 And QuoteRate <> 0 Then
                                RET = QuoteRate / MemberRate
                            Else
                                RET = 1
                            End If

                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If


            Return RET
        End Get
    End Property

    ReadOnly Property Title() As String
        Get
            ' Example: Amount 10,000, Buy 1.1 and Sell 1.2 give "11,000.00 X / 12,000.00 X", where
            ' X is the quote currency.
            If Product IsNot Nothing AndAlso Amount <> 0 AndAlso Not AwaitingResponse AndAlso LotControl Then
                Return BuyTotal.ToString("n2") & " " & Product.ActiveParity.CurrencyB.Trim & " / " & SellTotal.ToString("n2") & " " & Product.ActiveParity.CurrencyB.Trim
            Else
                If Not AwaitingResponse Then
                    If LotControl And Amount <> 0 Then
                        Return "Lütfen Parametereleri Kontrol Ediniz..."
                    Else
                        Return "Lot Miktarı Min: " & Product.ActiveParity.LotMin.ToString("n2") & " Max: " & Product.ActiveParity.LotMax.ToString("n2") & " " & Product.ActiveParity.CurrencyA
                    End If
                Else
                    Return "İşleminiz Yapılıyor. Lütfen Bekleyiniz..."
                End If
            End If
        End Get
    End Property

    ReadOnly Property LotControl() As Boolean
        Get
            ' Both ends are inclusive. With LotMin 1,000 and LotMax 1,000,000, an amount of 500
            ' fails and Title shows the min/max hint.
            Return Amount >= Product.ActiveParity.LotMin And Amount <= Product.ActiveParity.LotMax
        End Get
    End Property

    ReadOnly Property BuyEnabled() As Boolean
        Get
            If Product IsNot Nothing AndAlso Product.ActiveParity IsNot Nothing AndAlso Product.IsBuy AndAlso Amount <> 0 AndAlso Not AwaitingResponse Then
                If LotControl Then
                    ' Buying uses the ask, so SellTotal converted by ProductPrice must be strictly
                    ' below BuyLimit. For example, 12,000 × 0.857 = 10,284 passes a limit of
                    ' 10,285 but fails at 10,284.
                    Return (ProductPrice * SellTotal) < Convert.ToDouble(Product.BuyLimit)
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Get
    End Property

    ReadOnly Property SellEnabled() As Boolean
        Get

            If Product IsNot Nothing AndAlso Product.ActiveParity IsNot Nothing AndAlso Product.IsSell AndAlso Amount <> 0 AndAlso Not AwaitingResponse Then
                If LotControl Then
                    ' The mirror of BuyEnabled: selling values the amount at the bid (BuyTotal)
                    ' and checks it against SellLimit.
                    Return (ProductPrice * BuyTotal) < Convert.ToDouble(Product.SellLimit)
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End Get
    End Property

    ReadOnly Property Amount() As Double
        Get
            ' Every total, lot check and enable rule reads the amount through this property, so
            ' the amount field is their single source.
            Return ToNumeric(CStr(TxtAmount.EditValue))
        End Get
    End Property

    ReadOnly Property BuyTotal() As Double
        Get
            If Product IsNot Nothing Then
                Return Amount * Convert.ToDouble(Product.Buy)
            Else
                Return 0
            End If
        End Get
    End Property

    ReadOnly Property SellTotal() As Double
        Get
            If Product IsNot Nothing Then
                Return Amount * Convert.ToDouble(Product.Sell)
            Else
                Return 0
            End If
        End Get
    End Property

    Public Sub BuyOrderClick() Handles BtnBuy.Click
        Try
            ' The previous order is disposed. Assigning the new one to the WithEvents field moves
            ' the OrderSended and OrderResponse handlers onto it.
            If SocketOrder IsNot Nothing Then SocketOrder.Dispose()
            SocketOrder = New SocketOrder
            With SocketOrder
                ' ClientId takes the provider id, and the amount is taken straight from the editor
                ' value.
                .ClientId = Product.ProviderId
                .OrderType = Trader.OrderType.Buy
                .TransType = TransactionType.EMIR
                .ProductId = Product.ProductId
                .Amount = CDbl(TxtAmount.EditValue)
                .Description = TxtDescription.Text
                ' When Send returns False, a message says the order could not be sent and to check
                ' the internet settings; no wait state is entered.
                If Not .Send() Then
                    MessageBox.Show("Emir Gönderilemedi. Lütfen İnternet Ayarlarınızı Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub SellOrderClick() Handles BtnSell.Click
        Try
            ' Same sequence as BuyOrderClick, with the Sell order type.
            If SocketOrder IsNot Nothing Then SocketOrder.Dispose()
            SocketOrder = New SocketOrder
            With SocketOrder
                .ClientId = Product.ProviderId
                .OrderType = Trader.OrderType.Sell
                .TransType = TransactionType.EMIR
                .ProductId = Product.ProductId
                .Amount = CDbl(TxtAmount.EditValue)
                .Description = TxtDescription.Text
                If Not .Send() Then
                    MessageBox.Show("Emir Gönderilemedi. Lütfen İnternet Ayarlarınızı Kontrol Ediniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub OrderSended(ByVal ord As SocketOrder) Handles SocketOrder.OrderSended
        CloseBox = False
        BtnBuy.Enabled = False
        BtnSell.Enabled = False
        MarqueeProgressBarControl1.Visible = True
        MarqueeProgressBarControl1.Properties.Paused = False
        ' Setting this blocks closing and makes the following refresh show the wait message and
        ' keep both buttons disabled.
        AwaitingResponse = True
        _FormRefresh()
    End Sub

    Private Sub OrderResponse(ByVal Ord As SocketOrder) Handles SocketOrder.OrderResponse
        ' The response may arrive on another thread; the Else branch re-enters this handler on the
        ' UI thread through Invoke.
        If Not InvokeRequired Then
            CloseBox = True
            ' Cleared before any Close call, so _FormClosing does not cancel the close.
            AwaitingResponse = False

            MarqueeProgressBarControl1.Visible = False
            MarqueeProgressBarControl1.Properties.Paused = True
            BtnBuy.Enabled = BuyEnabled
            BtnSell.Enabled = SellEnabled
            _FormRefresh()

            LblMessage.Text = Ord.ResponseText
            ' Accept and Pending both close the form; any other response shows the error image and
            ' leaves the form open.
            If Ord.Response = OrderCode.Accept Then
                PicInfo.Image = My.Resources.OkBig
                LblMessage.ForeColor = DevExpress.Skins.CommonColors.GetInformationColor(DevExpress.LookAndFeel.UserLookAndFeel.Default)
                Close()
            ElseIf Ord.Response = OrderCode.Pending Then
                ' A pending order replaces "Onay Bekliyor" in the server text with a note that the
                ' order was sent and its status should be checked in the list.
                LblMessage.Text = Replace(Ord.ResponseText, "Onay Bekliyor", "Gonderilmistir. Lütfen İşlem Durumunu Listeden Kontrol Ediniz.")
                PicInfo.Image = My.Resources.OkBig
                LblMessage.ForeColor = DevExpress.Skins.CommonColors.GetInformationColor(DevExpress.LookAndFeel.UserLookAndFeel.Default)
                Close()
            Else
                PicInfo.Image = My.Resources.ErrorBig
                LblMessage.ForeColor = DevExpress.Skins.CommonColors.GetCriticalColor(DevExpress.LookAndFeel.UserLookAndFeel.Default)
            End If

            ' Close runs _FormClose, which disposes the form, so this check lets only the
            ' responses that did not close reach the info panel, where BtnKapat ends the dialog.
            If Not IsDisposed Then ShowInfo = True
        Else
            Invoke(New MethodInvoker(Sub() OrderResponse(Ord)))
        End If

    End Sub

    Private Sub CloseInfo() Handles BtnKapat.Click
        _FormClose()
    End Sub

#End Region

#Region "Buttons"

    Public Sub ButtonClick(sender As Object, e As EventArgs) Handles txt1.Click, txt2.Click, txt3.Click, txt4.Click, txt5.Click, txt6.Click, txt7.Click
        ' Preset captions carry thousands commas, so they are stripped before parsing: "1,000"
        ' becomes 1000.
        TxtAmount.Value = ToNumeric(Replace(CStr(sender.text), ",", ""))
    End Sub

    Public Sub TickValueChanged() Handles TrackBarControl1.ValueChanged
        If Product IsNot Nothing Then
            ' HAS and GUM move in steps of 50, other currencies in steps of 5000. A track value of
            ' 4 gives 200 or 20,000.
            If Product.ActiveParity.CurrencyA = "HAS" Or Product.ActiveParity.CurrencyA = "GUM" Then
                TxtAmount.Value = (TrackBarControl1.Value * 50)

            Else
                TxtAmount.Value = (TrackBarControl1.Value * 5000)
            End If
        End If

    End Sub

    Sub ReDrawButton()
        If Product IsNot Nothing Then
            ' The presets match the track-bar scale: small gram-style amounts for HAS and GUM,
            ' larger ones for everything else.
            If Product.ActiveParity.CurrencyA = "HAS" Or Product.ActiveParity.CurrencyA = "GUM" Then
                txt1.Text = "100"
                txt2.Text = "200"
                txt3.Text = "500"
                txt4.Text = "1,000"
                txt5.Text = "2,000"
                txt6.Text = "5,000"
                txt7.Text = "10,000"
            Else
                txt1.Text = "5,000"
                txt2.Text = "10,000"
                txt3.Text = "20,000"
                txt4.Text = "50,000"
                txt5.Text = "100,000"
                txt6.Text = "200,000"
                txt7.Text = "500,000"
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
