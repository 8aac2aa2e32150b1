' Aggregates EMIR transactions into open-order rows, one per client and parity. Each transaction
' is signed by its direction and order type, then either added to an existing row with the same
' ParityId and ClientId or appended as a new row. Transactions whose parity is not in
' SOLVETOR.Parities, and transactions of other types, are ignored.
Namespace UI
Public Class OpenOrders : Inherits BindingList(Of OrderItem)
    Public Sub New(ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        MyBase.New()
        Me.ISynchronize = ISynchronize
    End Sub

    Public Overloads Sub Add(ByVal Trans As UITransaction)
        Dim MatchParity = Function(f As UIParity) f.Id = Trans.ParityId
        Dim Parity = SOLVETOR.Parities.ToList().Find(MatchParity)
        If Parity Is Nothing Then
            Exit Sub
        End If
        Dim newItm = New OrderItem
        Dim Amount As Double
        Dim Total As Double
        ' Any other transaction type adds no row.
        If Trans.TransType = TransactionType.EMIR Then
            Amount = Trans.Amount
            Total = Trans.Total
            newItm.ClientId = Trans.AccountId
            newItm.ClientName = Trans.AccountName
            newItm.Symbol = Trans.Parity
            newItm.ParityId = Trans.ParityId
            ' Gelen ALIS and Giden SATIS keep Amount positive and make Total negative; the other
            ' two combinations do the opposite. Gelen rows use the account, while Giden rows use
            ' the counterparty client. For example, Gelen ALIS with 1000/1200 gives +1000/−1200,
            ' and a later Gelen SATIS with 400/480 for the same client and parity brings the row
            ' to 600/−720.
            If Trans.Direction = Direction.Gelen And Trans.OrderType = OrderType.ALIS Then
                newItm.ClientId = Trans.AccountId
                newItm.ClientName = Trans.AccountName
                Amount = +Amount
                Total = -1 * Total
            ElseIf Trans.Direction = Direction.Gelen And Trans.OrderType = OrderType.SATIS Then
                newItm.ClientId = Trans.AccountId
                newItm.ClientName = Trans.AccountName
                Amount = -1 * Amount
                Total = +Total
            End If

            If Trans.Direction = Direction.Giden And Trans.OrderType = OrderType.ALIS Then
                newItm.ClientId = Trans.ClientId
                newItm.ClientName = Trans.ClientName
                Amount = -1 * Amount
                Total = +Total
            ElseIf Trans.Direction = Direction.Giden And Trans.OrderType = OrderType.SATIS Then
                newItm.ClientId = Trans.ClientId
                newItm.ClientName = Trans.ClientName
                Amount = +Amount
                Total = -1 * Total
            End If
            newItm.Amount = Amount
            newItm.Total = Total
        Else
            Exit Sub
        End If
        Dim MatchItem = Function(f As OrderItem) f.ParityId = newItm.ParityId And f.ClientId = newItm.ClientId
        Dim index = Me.ToList().FindIndex(MatchItem)
        If index >= 0 Then
            Item(index).Amount += newItm.Amount
            Item(index).Total += newItm.Total
            ' OrderItem raises no change notification, so ResetItem is what makes bound views
            ' redraw the summed row.
            ResetItem(index)
        Else
            MyBase.Add(newItm)
        End If
    End Sub


End Class
End Namespace
