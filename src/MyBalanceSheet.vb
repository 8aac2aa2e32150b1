''' <summary>
''' Balance sheet rows, one per client and currency; every row added is also passed on to
''' SOLVETOR.Pozitions.
''' </summary>
Public Class MyBalanceSheet : Inherits BindingList(Of UI.UIPosition)
    Public Sub New(ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        MyBase.new()
        Me.ISynchronize = ISynchronize
    End Sub

    ''' <summary>
    ''' Rows with the same ClientId and Currency are summed into one row. The item goes to
    ''' SOLVETOR.Pozitions in both branches, including when it was merged here.
    ''' </summary>
    Public Overloads Sub Add(ByVal Item As UI.UIPosition)
        Dim MatchItem = Function(f As UI.UIPosition) f.ClientId = Item.ClientId _
                                          And f.Currency = Item.Currency

        Dim index = Me.ToList().FindIndex(MatchItem)
        If index <> -1 Then
            Me.Item(index).Credit += Item.Credit
            Me.Item(index).Debit += Item.Debit
            SOLVETOR.Pozitions.Add(Item)
        Else
            MyBase.Add(Item)
            SOLVETOR.Pozitions.Add(Item)
        End If
    End Sub


    ''' <summary>
    ''' Turns one transaction into two rows for the same client, one currency credited and the other
    ''' debited. A transaction whose ParityId is not in SOLVETOR.Parities is dropped entirely and is not
    ''' even recorded in SOLVETOR.OpenOrders.
    ''' </summary>
    Public Overloads Sub Add(ByVal Trans As UI.UITransaction)
        Dim MatchParity = Function(f As UI.UIParity) f.Id = Trans.ParityId
        Dim Parity = SOLVETOR.Parities.ToList().Find(MatchParity)
        If Parity Is Nothing Then
            Exit Sub
        Else
            SOLVETOR.OpenOrders.Add(Trans)
        End If
        Dim CustumerPoz As UI.UIPosition
        Dim ParirPoz As UI.UIPosition
        CustumerPoz = New UI.UIPosition
        ParirPoz = New UI.UIPosition

        ' Only EMIR transactions produce rows; any other type is recorded in SOLVETOR.OpenOrders only.
        If Trans.TransType = TransactionType.EMIR Then
            Select Case Trans.Direction
                ' Booked under the account. SATIS credits Amount in CurrencyA and debits Total in
                ' CurrencyB; ALIS swaps the two. Example: SATIS with Amount 100 and Total 3000
                ' gives credit 100 in CurrencyA and debit 3000 in CurrencyB.
                Case Direction.Gelen
                    If Trans.OrderType = OrderType.SATIS Then
                        CustumerPoz.ClientId = Trans.AccountId
                        CustumerPoz.ClientName = Trans.AccountName
                        ' Currency codes are trimmed because rows only merge on exact Currency
                        ' equality.
                        CustumerPoz.Currency = Parity.CurrencyA.Trim()
                        CustumerPoz.Credit = Trans.Amount
                        ParirPoz.ClientId = Trans.AccountId
                        ParirPoz.ClientName = Trans.AccountName
                        ParirPoz.Currency = Parity.CurrencyB.Trim()
                        ParirPoz.Debit = Trans.Total
                        ' These calls go through the row overload above, so they merge with
                        ' existing rows and reach SOLVETOR.Pozitions.
                        Add(CustumerPoz)
                        Add(ParirPoz)
                    ElseIf Trans.OrderType = OrderType.ALIS Then
                        CustumerPoz.ClientId = Trans.AccountId
                        CustumerPoz.ClientName = Trans.AccountName
                        CustumerPoz.Currency = Parity.CurrencyB.Trim()
                        CustumerPoz.Credit = Trans.Total
                        ParirPoz.ClientId = Trans.AccountId
                        ParirPoz.ClientName = Trans.AccountName
                        ParirPoz.Currency = Parity.CurrencyA.Trim()
                        ParirPoz.Debit = Trans.Amount
                        Add(CustumerPoz)
                        Add(ParirPoz)
                    End If
                ' Booked under the counterparty with the sides mirrored: SATIS credits Total in
                ' CurrencyB, ALIS credits Amount in CurrencyA.
                Case Direction.Giden
                    If Trans.OrderType = OrderType.SATIS Then
                        CustumerPoz.ClientId = Trans.ClientId
                        CustumerPoz.ClientName = Trans.ClientName
                        CustumerPoz.Currency = Parity.CurrencyB.Trim()
                        CustumerPoz.Credit = Trans.Total
                        ParirPoz.ClientId = Trans.ClientId
                        ParirPoz.ClientName = Trans.ClientName
                        ParirPoz.Currency = Parity.CurrencyA.Trim()
                        ParirPoz.Debit = Trans.Amount
                        Add(CustumerPoz)
                        Add(ParirPoz)
                    ElseIf Trans.OrderType = OrderType.ALIS Then
                        CustumerPoz.ClientId = Trans.ClientId
                        CustumerPoz.ClientName = Trans.ClientName
                        CustumerPoz.Currency = Parity.CurrencyA.Trim()
                        CustumerPoz.Credit = Trans.Amount
                        ParirPoz.ClientId = Trans.ClientId
                        ParirPoz.ClientName = Trans.ClientName
                        ParirPoz.Currency = Parity.CurrencyB.Trim()
                        ParirPoz.Debit = Trans.Total
                        Add(CustumerPoz)
                        Add(ParirPoz)
                    End If
                Case Else
            End Select
        End If
    End Sub

End Class
