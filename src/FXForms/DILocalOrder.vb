' A form for entering a local customer order on a currency parity. On load it fills the customer
' and parity lookups. Picking a parity or an operation type copies that parity's buy or sell rate
' into the price, and quantity and price keep the total in step. Saving builds an order from the
' fields and sends it to the remote service.
Imports DevExpress.XtraEditors.Controls

Namespace FXForms
Public Class DILocalOrder
    Private Sub DILocalOrder_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Sub FormLoad() Handles MyBase.Load
        ' The lookups bind to anonymous projections, so the ValueMember and DisplayMember strings
        ' must match the property names Id, CompanyName and Code.
        CmbMusteri.Properties.DataSource = (From i In SOLVETOR.Customers Select New With {.Id = i.Id, .CompanyName = i.CompanyName})
        CmbMusteri.Properties.BestFitMode = BestFitMode.BestFitResizePopup
        CmbMusteri.Properties.ValueMember = "Id"
        CmbMusteri.Properties.DisplayMember = "CompanyName"


        CmbParite.Properties.DataSource = (From i In SOLVETOR.Parities Select New With {.Id = i.Id, .Code = i.Code})
        CmbParite.Properties.DisplayMember = "Code"
        CmbParite.Properties.ValueMember = "Id"
        DateEdit1.DateTime = Now
    End Sub

    ''' <summary>
    ''' Operation index 0 takes the Buy rate and any other index takes Sell; when no parity is found
    ''' for the selection, the price is left as it is.
    ''' </summary>
    Sub ParityChanged() Handles CmbParite.EditValueChanged, CmbIslem.SelectedIndexChanged
        If SOLVETOR.Parities.ItemAt(CmbParite.EditValue) IsNot Nothing Then
            If CmbIslem.SelectedIndex = 0 Then
                TxtFiyat.EditValue = SOLVETOR.Parities.ItemAt(CmbParite.EditValue).Buy
            Else
                TxtFiyat.EditValue = SOLVETOR.Parities.ItemAt(CmbParite.EditValue).Sell
            End If
        End If
    End Sub

    ''' <summary>
    ''' A change to either quantity or price recomputes the total, e.g. quantity 1000 at price 1.5
    ''' gives 1500.
    ''' </summary>
    Sub TutarHesapla() Handles TxtMiktar.TextChanged, TxtFiyat.TextChanged
        TxtTutar.Text = TxtMiktar.EditValue * TxtFiyat.EditValue
    End Sub

    ''' <summary>
    ''' Leaving the total derives the price back: 1500 over quantity 1000 gives 1.5. A zero total
    ''' with nonzero quantity sets the price to 0, and a zero quantity leaves the price unchanged.
    ''' </summary>
    Sub MiktarHesapla() Handles TxtTutar.LostFocus
        If TxtTutar.EditValue <> 0 And TxtMiktar.EditValue <> 0 Then
            TxtFiyat.EditValue = TxtTutar.EditValue / TxtMiktar.EditValue
        ElseIf TxtMiktar.EditValue <> 0 Then
            TxtFiyat.EditValue = 0
        End If
    End Sub


    Private Sub SaveData() Handles BtnSave.Click
        Using fx As New Trader.FXRemote.FXData
            fx.AuthHeaderValue = Program.Authentication


            Dim r As New Trader.FXRemote.FXOrder

            r.AccountId = Program.AccountId
            r.ClientId = CmbMusteri.EditValue
            r.Valor = DateEdit1.DateTime
            r.IsCustomer = True
            r.TransType = TransactionType.YEREL
            ' The same selected index that chose Buy or Sell is sent as the order type.
            r.OrderType = CmbIslem.SelectedIndex
            r.ParityId = CmbParite.EditValue
            r.Parity = CmbParite.Text
            Dim p As Trader.UI.UIParity = SOLVETOR.Parities.ItemAt(CmbParite.EditValue)
            ' Currencies and factor stay unset when the parity lookup finds nothing.
            If p IsNot Nothing Then
                r.CurrencyA = p.CurrencyA
                r.CurrencyB = p.CurrencyB
                r.Factor = p.Factor
            End If
            r.Amount = TxtMiktar.EditValue
            r.Price = TxtFiyat.EditValue
            r.Description = TxtAciklama.Text
            r.IpAddress = ""
            Dim sonuc As Integer = fx.SendOrder(r)
            ' Only a positive result counts as saved, and only quantity and description are
            ' cleared, so customer, parity and price carry over to the next order.
            If sonuc > 0 Then
                TxtAciklama.Text = Nothing
                TxtMiktar.Text = Nothing
                CmbIslem.Focus()
            Else
                MessageBox.Show("İşleminiz Kayıt Edilemedi.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End Using
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
End Namespace
