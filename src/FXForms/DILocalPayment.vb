' Records a TransactionType.TAHSILAT order for a client or customer account. On load, the currency
' list is built from both sides of SOLVETOR.Parities, the first currency is selected, the date is
' set to now, and the account lookup is bound. Changing the account type rebinds that lookup. Save
' builds an FXOrder from the controls and sends it through FXData.
Imports Trader.FXRemote
Imports Trader.UI
Namespace FXForms
Public Class DILocalPayment
    Private Sub DILocalPayment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub
    Public Sub FormInit() Handles Me.Load
        Dim birimListesi As New List(Of String)
        birimListesi.AddRange((From i As UIParity In SOLVETOR.Parities Select i.CurrencyA).ToArray.Distinct)
        birimListesi.AddRange((From i As UIParity In SOLVETOR.Parities Select i.CurrencyB).ToArray.Distinct)
        ' Each side was de-duplicated alone, so this second Distinct keeps a code that appears as
        ' both CurrencyA and CurrencyB from being listed twice.
        For Each birim As String In birimListesi.Distinct
            If Not String.IsNullOrEmpty(birim.Trim) Then
                CmbBirim.Properties.Items.Add(birim)
            End If
        Next
        CmbBirim.SelectedIndex = 0
        DateEdit1.DateTime = Now
        FiilAccount()
    End Sub
    Public Sub FiilAccount() Handles CmbHesapTipi.SelectedIndexChanged
        ' The source and columns are cleared first so that columns from the other account type's
        ' anonymous shape do not remain after PopulateColumns.
        CmbMusteri.Properties.DataSource = Nothing
        CmbMusteri.Properties.Columns.Clear()
        Select Case CmbHesapTipi.SelectedIndex
            Case 0 'CLIENT
                CmbMusteri.Properties.DataSource = (From i As UIClient In SOLVETOR.Clients Select New With {.ClientId = i.ClientId, .Client = i.Client})
                CmbMusteri.Properties.DisplayMember = "Client"
                CmbMusteri.Properties.ValueMember = "ClientId"
                CmbMusteri.Properties.PopulateColumns()
                ' PopulateColumns creates one column per anonymous property. Hiding the id leaves
                ' only the name visible, while EditValue still returns the id.
                If CmbMusteri.Properties.Columns("ClientId") IsNot Nothing Then
                    CmbMusteri.Properties.Columns("ClientId").Visible = False
                End If
            Case 1 'MUSTERI
                CmbMusteri.Properties.DataSource = (From i As FXCustomer In SOLVETOR.Customers Select New With {.Id = i.Id, .CompanyName = i.CompanyName})
                CmbMusteri.Properties.DisplayMember = "CompanyName"
                CmbMusteri.Properties.ValueMember = "Id"
                CmbMusteri.Properties.PopulateColumns()
                If CmbMusteri.Properties.Columns("Id") IsNot Nothing Then
                    CmbMusteri.Properties.Columns("Id").Visible = False
                End If
                ' Only the customer branch resets the value date.
                DateEdit1.DateTime = Now
        End Select
    End Sub
    Private Sub SaveData() Handles BtnSave.Click
        Using dtx As New FXData
            dtx.AuthHeaderValue = Program.Authentication
            Dim o As New FXOrder
            o.AccountId = Program.AccountId
            ' EditValue holds ClientId or Id, depending on the account type. IsCustomer below
            ' tells the receiver which one it is.
            o.ClientId = CInt(CmbMusteri.EditValue)
            o.Valor = DateEdit1.DateTime
            o.IsCustomer = CmbHesapTipi.SelectedIndex = 1
            o.TransType = TransactionType.TAHSILAT
            o.OrderType = CmbIslem.SelectedIndex
            ' No parity pair is used here, so the selected currency code fills both Parity and
            ' CurrencyA.
            o.ParityId = 0
            o.Parity = CmbBirim.Text
            o.CurrencyA = CmbBirim.Text
            o.Amount = CDec(TxtMiktar.EditValue)
            o.Description = TxtAciklama.Text
            o.IpAddress = ""
            Dim sonuc As Integer = dtx.SendOrder(o)
            ' A positive result counts as saved and clears the amount and description for the next
            ' entry. Zero or a negative result keeps the input and shows a message.
            If sonuc > 0 Then
                TxtAciklama.Text = Nothing
                TxtMiktar.Text = Nothing
                CmbHesapTipi.Focus()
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
