''' <summary>
''' Lets the user enter a manual buy or sell order for a parity chosen from SOLVETOR.Parities. When
''' the form is shown, the combo is bound and its first item is selected, which fires ParityChanged.
''' That handler stores the matching parity and fills in its Buy value as the price. Calculate runs
''' on every price or amount edit, enabling both order buttons only when both values are non-zero
''' and showing amount times price. Either button calls SaveOrder, which sends the order through the
''' remote service; on a positive id it adds a matching entry to SOLVETOR.Orders and closes the
''' form.
''' </summary>
Public Class DFOflineOrder

    Sub MeShown() Handles Me.Shown
        CmbParite.Properties.DataSource = From i In SOLVETOR.Parities Select New With {.Id = i.Id, .Code = i.Code}
        CmbParite.Properties.DisplayMember = "Code"
        CmbParite.Properties.ValueMember = "Id"
        ' Setting the index raises EditValueChanged, so parity is filled before the buttons can be
        ' enabled; if no parity matches the selected Id, it stays Nothing.
        CmbParite.ItemIndex = 0
        DateEdit1.DateTime = Now
    End Sub

    Private WithEvents parity As UI.UIParity

    Sub ParityChanged() Handles CmbParite.EditValueChanged
        ' Find returns Nothing when no Id matches, and then the price is left unchanged.
        parity = SOLVETOR.Parities.ToList.Find(Function(f As UI.UIParity) f.Id = CmbParite.EditValue)
        If parity IsNot Nothing Then TxtPrice.Text = parity.Buy
    End Sub

    Sub Calculate() Handles TxtPrice.TextChanged, TxtAmount.TextChanged
        Dim total As Double = TxtAmount.EditValue * ToNumeric(TxtPrice.EditValue)
        Dim j As Double = TxtAmount.EditValue
        Dim f As Double = ToNumeric(TxtPrice.EditValue)
        ' For example, amount 1000 with price 0 clears the label and disables both buttons.
        If f = 0 Or j = 0 Then
            LblInformations.Text = ""
            BtnBuy.Enabled = False
            BtnSell.Enabled = False
        Else
            BtnBuy.Enabled = True
            BtnSell.Enabled = True
            Try
                ' Amount 1000 and price 1.12345 give a total of 1123.45. The numbers are formatted
                ' with two, five and two decimals.
                LblInformations.Text = CmbParite.Text + " " + j.ToString("n2") + " X " + f.ToString("n5") + " = " + total.ToString("n2")
            Catch ex As Exception
            End Try
        End If
    End Sub
#Region "Methods"
    Sub SaveOrder(OrderType As OrderType)
        Using proxy As New FXRemote.FXData With {.AuthHeaderValue = Program.Authentication}
            Dim order = New FXRemote.FXOrder() With {
            .AccountId = Program.AccountId,
            .ClientId = -1,
            .Valor = DateEdit1.DateTime,
            .TransType = TransactionType.EMIR,
            .OrderType = OrderType,
            .ParityId = parity.Id,
            .Parity = parity.Code,
            .CurrencyA = parity.CurrencyA,
            .Amount = TxtAmount.EditValue,
            .Factor = parity.Factor,
            .Price = TxtPrice.EditValue,
            .CurrencyB = parity.CurrencyB,
            .Description = TxtDescription.Text,
            .IpAddress = "Localhost",
            .StatusId = OrderStatus.Tamamlandı
            }
            ' Only a positive id counts as success; zero or a negative id shows the retry message
            ' and keeps the form open.
            Dim orderid = proxy.SendOrder(order)
            If 0 < orderid Then
                Dim orderitem = New UI.UITransaction() With {
                .OrderId = orderid,
                .TradeDate = Now(),
                .Valor = DateEdit1.DateTime,
                .AccountId = Program.AccountId,
                .AccountName = Program.Member.NickName,
                .ClientId = -1,
                .ClientName = "Diger",
                .TransType = TransactionType.EMIR,
                .OrderType = OrderType,
                .ParityId = parity.Id,
                .Parity = parity.Code,
                .Amount = TxtAmount.EditValue,
                .Factor = parity.Factor,
                .Price = TxtPrice.EditValue,
                .Currency = parity.CurrencyB,
                .Description = TxtDescription.Text,
                .StatusId = OrderStatus.Tamamlandı
                   }
                ' The local record reuses the same form values as the sent order, so the shared
                ' order list matches what was submitted.
                SOLVETOR.Orders.Add(orderitem)
                My.Computer.Audio.Play(My.Resources.ok, AudioPlayMode.Background)
                ' The form is disposed inside the Using block, so the proxy is still disposed when
                ' the block exits.
                Me.Dispose()
            Else
                MessageBox.Show("İşleminiz Kayıt Edilemedi. Lütfen Tekrar Deneyiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Sub
#End Region

    Private Sub BtnSell_Click(sender As Object, e As EventArgs) Handles BtnSell.Click
        SaveOrder(Trader.OrderType.SATIS)
    End Sub

    Private Sub BtnBuy_Click(sender As Object, e As EventArgs) Handles BtnBuy.Click
        SaveOrder(Trader.OrderType.ALIS)
    End Sub
End Class
