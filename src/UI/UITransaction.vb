' Keeps one FX order as a bindable row and moves orders between the web service, the socket
' channel and the shared SOLVETOR collections. Setting ParityId resolves FxParity, which feeds
' Lot, HasChanged and the socket messages. Setting ClientId decides Direction, and moving StatusId
' to Tamamlandı adds the row to SOLVETOR.BalanceSheet. When a ticket arrives for an order,
' ReciveMetaTicket prices it, saves the status through UpdateStatus and then calls HedgeOrder,
' which books a matching ClientId -1 order through SendOfflineOrder.
Imports HIK.ASMES
Imports System.ComponentModel
Imports Trader.FXRemote

Namespace UI
Public Class UITransaction
    Implements INotifyPropertyChanged

    Public Event ParityChanged()
    Private _Direction As Direction
    ''' <summary>
    ''' Declared WithEvents so that onChanged handles this parity's PropertyChanged. Assigning a
    ''' different parity moves the handler to the new object.
    ''' </summary>
    Public WithEvents FxParity As UIParity
    Public Property OrderId As Integer
    Public Property TicketNo As Integer
    Public Property TradeDate As Date
    Public Property Valor As Date
    ''' <summary>
    ''' Has no setter and is only written by the ClientId setter.
    ''' </summary>
    Public ReadOnly Property Direction As Direction
        Get
            Return _Direction
        End Get
    End Property

    Public Property AccountId As Integer
    Public Property AccountName As String
    Public Property ClientName As String
    Public Property TransType As TransactionType
    Public Property OrderType As OrderType
    Public Property ProductId As Integer
    Private _ParityId As Integer
    <Browsable(False)>
    Public Property ParityId As Integer
        Get
            Return _ParityId
        End Get
        Set(ByVal value As Integer)
            If _ParityId = value Then Exit Property
            _ParityId = value
            ' Looks the parity up in SOLVETOR.Parities by Id. An unknown Id leaves FxParity as
            ' Nothing, and Lot then falls back to the raw Amount.
            FxParity = SOLVETOR.Parities.ToList.Find(Function(f) f.Id = value)
        End Set
    End Property
    Public Property Parity As String
    Public Property Amount As Decimal
    <Browsable(False)>
    Public ReadOnly Property Lot As Double
        Get
            If FxParity IsNot Nothing Then
                ' Runs Amount through Divide with the parity's LotSize and rounds the result to
                ' LotTick decimal places.
                Return Math.Round(Convert.ToDouble(Amount).Divide(Convert.ToDouble(FxParity.LotSize)), FxParity.LotTick)
            Else
                Return Convert.ToDouble(Amount)
            End If
        End Get
    End Property
    <Browsable(False)>
    Private _ClientId As Integer
    <Browsable(False)>
    Public Property ClientId As Integer
        Get
            Return _ClientId
        End Get
        Set(ByVal value As Integer)
            If _ClientId = value Then Exit Property
            _ClientId = value
            ' With Program.AccountId 7, setting ClientId to 7 gives Gelen and any other value
            ' gives Giden. The ClientId -1 orders built in SendOfflineOrder therefore get Giden
            ' unless AccountId is itself -1.
            If _ClientId = Program.AccountId Then
                _Direction = Direction.Gelen
            Else
                _Direction = Direction.Giden
            End If
            OnPropertyChanged("ClientId")
        End Set
    End Property
    <Browsable(False)>
    Public Property Factor As Decimal
    Public Property Price As Decimal
    Public ReadOnly Property Total As Decimal
        Get
            ' Computed on every read and never stored, for example Amount 10000 at Price 1.25
            ' gives 12500.
            Return Amount * Price
        End Get
    End Property
    Public Property Currency As String
    Public Property Description As String

    Private _StatusId As OrderStatus
    Public Property StatusId As OrderStatus
        Get
            Return _StatusId
        End Get
        Set(ByVal value As OrderStatus)
            ' This guard means assigning Tamamlandı again does not add the row to BalanceSheet a
            ' second time.
            If _StatusId = value Then Exit Property
            _StatusId = value
            If value = UI.OrderStatus.Tamamlandı Then
                SOLVETOR.BalanceSheet.Add(Me)
            End If
            ' Raises the change under the name "ParityId" rather than "StatusId", the same name
            ' onChanged uses.
            onChanged()
        End Set
    End Property
    Public ReadOnly Property HasChanged
        Get
            ' Reports FxParity.HasChanged only for completed orders that have a parity, and 0
            ' otherwise.
            If FxParity IsNot Nothing And StatusId = OrderStatus.Tamamlandı Then
                Return FxParity.HasChanged
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Forwards any change on the linked parity as a "ParityId" change so that bound views refresh
    ''' this row.
    ''' </summary>
    Public Sub onChanged() Handles FxParity.PropertyChanged
        OnPropertyChanged("ParityId")
    End Sub
#Region "INotifyPropertyChanged"
    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

    ''' <summary>
    ''' MaxId is passed through to GetTransactionList for the current account. The function returns
    ''' Nothing both when the service returns no array and when any exception is swallowed.
    ''' </summary>
    Public Shared Function ToList(ByVal MaxId As Integer) As List(Of UITransaction)
        Try
            Dim RemoteList As FXTransaction()
            Using webserv As New FXData
                webserv.AuthHeaderValue = Program.Authentication
                RemoteList = webserv.GetTransactionList(Program.AccountId, MaxId)
                If RemoteList Is Nothing Then Return Nothing
                Return RemoteList.ConvertList(Of UITransaction)
            End Using
        Catch ex As Exception
        Finally
        End Try
        Return Nothing
    End Function

    Public Shared Sub NewOrderRecived(ByVal Result As UITransaction)
        Using client As New SocketMessage
            client.Command = CommandType.NEWORDER
            ' The argument order is account, order id, parity MetaCode, numeric order type and
            ' Lot. Result.FxParity must already be set through ParityId.
            client.arg = {Program.AccountId.ToString, Result.OrderId.ToString, Result.FxParity.MetaCode, CStr(CInt(Result.OrderType)), Result.Lot.ToString}
            client.Send()
        End Using
    End Sub

    Public Shared Function ReciveMetaTicket(ByVal Result As SocketMessage) As Boolean
        Try
            ' Expects arg(0) to hold the order id, arg(1) the ticket number and arg(2) the
            ' instrument price.
            Dim OrderId As Integer = ToNumeric(Result.arg(0))
            Dim Transaction = SOLVETOR.Orders.ToList.Find(Function(f) f.OrderId = OrderId)
            If Transaction Is Nothing Then Return False
            Dim OrderTn As Integer = ToNumeric(Result.arg(1))
            Dim InstPrice = ToNumeric(Result.arg(2))
            ' The bid is the instrument price scaled by the parity Factor, and the ask adds the
            ' product margin from FindMarj. For example, 1.1 × 1 gives a bid of 1.1, and a margin
            ' of 0.002 gives an ask of 1.102.
            Dim BidPrice = InstPrice * Convert.ToDouble(Transaction.FxParity.Factor)
            Dim AskPrice = BidPrice + SOLVETOR.Products.FindMarj(Transaction.OrderType, Transaction.ProductId)
            ' SendOfflineOrder adds an order with this ticket and ClientId -1 to SOLVETOR.Orders.
            ' When such an order exists, no status update or hedge is made for the ticket.
            Dim Eslenmis = SOLVETOR.Orders.ToList.Find(Function(f) f.TicketNo = OrderTn And f.ClientId = -1)
            If Eslenmis IsNot Nothing Then
            ElseIf UpdateStatus(Transaction.AccountId, Transaction.OrderId, CStr(OrderTn), AskPrice, OrderStatus.Tamamlandı) Then
                ' These fields are updated locally only after UpdateStatus succeeds. The client's
                ' order takes the ask price, and the hedge below uses the bid price.
                Transaction.TicketNo = OrderTn
                Transaction.Price = CDec(AskPrice)
                Transaction.StatusId = OrderStatus.Tamamlandı
                HedgeOrder(OrderId, CStr(OrderTn), BidPrice)
                Return True
            End If
        Catch ex As Exception
            ' Any parse, lookup or service error is shown to the user instead of being thrown to
            ' the socket handler.
            MsgBox(ex.Message)
        Finally
        End Try
    End Function

    Public Shared Function UpdateStatus(ByVal AccountId As Integer, ByVal OrderId As Integer, ByVal TicketNo As String, ByVal Price As Double, ByVal StatusId As Integer) As Boolean
        Using websrv As New FXData
            websrv.AuthHeaderValue = Program.Authentication
            ' The socket notification is sent only when the web service accepts the status. A Send
            ' failure plays the timeout sound, shows a message and returns False.
            If websrv.SetStatus(OrderId, CInt(TicketNo), Price, OrderStatus.Tamamlandı) Then
                Using client As New SocketMessage
                    client.Command = CommandType.OrderStatusChanged
                    client.arg = {AccountId.ToString, OrderId.ToString, StatusId.ToString, Price.ToString}
                    If client.Send Then
                        My.Computer.Audio.Play(My.Resources.ok, AudioPlayMode.Background)
                        Return True
                    End If
                    My.Computer.Audio.Play(My.Resources.timeout, AudioPlayMode.Background)
                    MessageBox.Show("Order Bilgisi Gönderilemedi. Lütfen Müşteri İle İletişime Geçiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End Using
            End If
            My.Computer.Audio.Play(My.Resources.timeout, AudioPlayMode.Background)
        End Using
    End Function

    Public Shared Function HedgeOrder(ByVal OrderId As Integer, ByVal TicketNo As String, ByVal Price As Double) As Boolean
        ' Looks the order up again by id and copies its type, parity and amount into the hedge.
        ' Only the price and ticket come from the caller.
        Dim PrevOrder = SOLVETOR.Orders.ToList.Find(Function(f) f.OrderId = OrderId)
        If PrevOrder Is Nothing Then Return False
        Return SendOfflineOrder(PrevOrder.OrderType, PrevOrder.ParityId, Convert.ToDouble(PrevOrder.Amount), Price, TicketNo)
    End Function

    Public Shared Function SendOfflineOrder(ByVal OrderType As OrderType, ByVal ParityId As Integer, ByVal Amount As Double, ByVal Price As Double, Optional ByVal TicketNo As String = "") As Boolean
        ' Returns False before calling the service when the parity id is unknown.
        Dim FxParity = SOLVETOR.Parities.ToList.Find(Function(f) f.Id = ParityId)
        If FxParity Is Nothing Then Return False
        Using websrv As New FXData
            websrv.AuthHeaderValue = Program.Authentication
            ' TicketNo is stored both as a number and, trimmed, as the description. The order is
            ' sent already marked Tamamlandı and with ClientId -1.
            Dim InstOrder As New FXOrder With {.AccountId = Program.AccountId, .ClientId = -1, .Valor = Now, .TransType = UI.TransactionType.EMIR, .OrderType = CInt(OrderType), _
                                               .ParityId = FxParity.Id, .Parity = FxParity.Code, .CurrencyA = FxParity.CurrencyA, _
                                               .Amount = CDec(Amount), .Factor = FxParity.Factor, .Price = CDec(Price), .CurrencyB = FxParity.CurrencyB, _
                                               .Description = TicketNo.Trim, .IpAddress = "Localhost", .StatusId = OrderStatus.Tamamlandı, .TicketNo = CInt(TicketNo)}
            Dim ResultOrderId = websrv.SendOrder(InstOrder)
            ' A positive id means the service saved the order, and only then is a local copy
            ' built.
            If ResultOrderId > 0 Then
                ' In this initializer ParityId is assigned before StatusId, so FxParity is
                ' resolved before the Tamamlandı status adds the row to BalanceSheet.
                Dim NewOrder As New UITransaction With {.TicketNo = CInt(TicketNo), .OrderId = ResultOrderId, _
                                 .TradeDate = Now, .Valor = Now, _
                                 .AccountId = Program.AccountId, .AccountName = Program.Member.NickName, _
                                 .ClientId = -1, .ClientName = "Diger", _
                                 .TransType = UI.TransactionType.EMIR, .OrderType = OrderType, _
                                 .ParityId = FxParity.Id, .Parity = FxParity.Code, _
                                 .Amount = CDec(Amount), .Factor = FxParity.Factor, .Price = CDec(Price), .Currency = FxParity.CurrencyB, _
                                 .Description = TicketNo.Trim, .StatusId = OrderStatus.Tamamlandı}
                SOLVETOR.Orders.Add(NewOrder)
                My.Computer.Audio.Play(My.Resources.ok, AudioPlayMode.Background)
                Return True
            Else
                MessageBox.Show("İşleminiz Kayıt Edilemedi. Lütfen Tekrar Deneyiniz.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Function
End Class
End Namespace
