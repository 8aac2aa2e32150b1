Imports System.ComponentModel
Imports System.Threading
Imports Trader.UI

''' <summary>
''' Wire format of a socket command: the command in braces followed by the arguments joined with
''' "|". For example, "{12}A|B" carries command 12 with the arguments A and B. Read parses this text
''' and ToMessage builds it.
''' </summary>
Public Class SocketMessage
    Implements IDisposable

    Public Property Command As HIK.ASMES.CommandType
    ''' <summary>
    ''' Holds the fields that follow the closing brace, in the order they were sent. Receivers read
    ''' them by position, so their order is the protocol.
    ''' </summary>
    Private _arg() As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Parses at once, so a message without a leading "{" yields an object whose Command and arg
    ''' keep their defaults.
    ''' </summary>
    Sub New(SocketMessage As String)
        Read(SocketMessage)
    End Sub

    ''' <summary>
    ''' Only text starting with "{" is parsed. Anything else leaves Command and arg untouched. Only
    ''' the first two pieces of the split on "}" are used, so text after a second "}" is dropped.
    ''' </summary>
    Public Sub Read(SocketMessage As String)
        If SocketMessage.StartsWith("{") = True Then
            ' With "{12}x", the first piece is "{12". The brace is put back to give "{12}", which
            ' ConvertStringToCommand turns into 12.
            Command = ConvertStringToCommand(SocketMessage.Split("}"c)(0) + "}")
            ' The body is split only when it holds a pipe past its first character. Otherwise the
            ' whole body, even an empty one, becomes the single argument.
            If SocketMessage.Split("}"c)(1).IndexOf("|") > 0 Then
                _arg = SocketMessage.Split("}"c)(1).Split("|"c)
            Else
                _arg = New String() {SocketMessage.Split("}"c)(1)}
            End If
        End If
    End Sub

    Public Property arg() As String()
        Get
            Return _arg
        End Get
        Set(ByVal value As String())
            _arg = value
        End Set
    End Property

    ''' <summary>
    ''' A separator is added only once the text built so far is non-empty, so leading empty
    ''' arguments leave no pipe. For example, {"", "b"} gives "b".
    ''' </summary>
    Public Function ToMessage() As String
        Dim a As String = ""
        If arg IsNot Nothing Then
            For Each n As String In arg
                If Not String.IsNullOrEmpty(a) Then
                    a = a + "|"
                End If
                a += n
            Next
        End If
        ' Trim removes only whitespace at the ends of the joined argument text, not spaces inside
        ' the fields.
        Return ConvertCommandToString(Command) + a.Trim()
    End Function

    ''' <summary>
    ''' Needs a live Socket.Istemci. Without one, nothing is sent or queued and the result is False.
    ''' </summary>
    Public Function Send() As Boolean
        If Socket.Istemci IsNot Nothing Then
            Return Socket.Istemci.MesajGonder(ToMessage())
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends on a new thread so the caller is not blocked. The True or False result of Send is
    ''' discarded.
    ''' </summary>
    Sub SendWithThread()
        Dim d As New Thread(Sub()
                                Send()
                            End Sub)
        d.Start()
    End Sub


    ''' <summary>
    ''' Counterpart of ConvertStringToCommand. It wraps the command's text form in braces.
    ''' </summary>
    Shared Function ConvertCommandToString(Cmd As HIK.ASMES.CommandType) As String
        Return "{" + Convert.ToString(Cmd).Trim + "}"
    End Function

    ''' <summary>
    ''' Nothing or empty text maps to None. Otherwise both braces are removed and the rest is
    ''' converted, so "{7}" becomes 7.
    ''' </summary>
    Shared Function ConvertStringToCommand(Cmd As String) As HIK.ASMES.CommandType
        If Not String.IsNullOrEmpty(Cmd) Then
            Return CType(Utils.ToNumeric(Replace(Replace(Cmd, "}", ""), "{", "")), HIK.ASMES.CommandType)
        Else
            Return HIK.ASMES.CommandType.None
        End If
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Dispose gereksiz çağrıları saptamak için

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' No resources are held, so Dispose only sets the flag. This exists so the type can be
        ' used in Using blocks.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic bu kodu doğru Dispose(ByVal disposing As Boolean) oluşturmak için
    ' ekledi.
    Sub Dispose() Implements IDisposable.Dispose
        ' Bu kodu değiştirmeyin. Lütfen yukarıdaki Dispose(ByVal disposing As Boolean) kodunu değiştirin.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class

''' <summary>
''' Order sent over the socket by this program. Send starts a 30-second wait. The reply is matched
''' by RefNo through the shared Socket.OrderResponse event, or the timer ends the wait with TimeOut.
''' Either way, OrderResponse is raised once. The shared members do the other side: they check an
''' incoming order, save it and answer with SendResponse.
''' </summary>
Public Class SocketOrder
    Implements IDisposable

    Private _RefNo As String
    Private _Response As OrderCode
    Private _Price As Double
    Private _OrderId As Integer
    ''' <summary>
    ''' 30000 ms, so an unanswered order times out after 30 seconds. A Windows Forms timer ticks
    ''' only through the message loop of the thread that created it.
    ''' </summary>
    Private WithEvents ResponseTimer As New System.Windows.Forms.Timer With {.Interval = 30000}

    ''' <summary>
    ''' True from a successful Send until a matching reply or the timeout. While True, Send refuses
    ''' to send again.
    ''' </summary>
    Private _WaitForResponse As Boolean

    ''' <summary>
    ''' Each instance gets its own RefNo and joins the shared response event. It stays subscribed
    ''' until Dispose.
    ''' </summary>
    Sub New()
        _RefNo = Utils.RefNo()
        AddHandler Socket.OrderResponse, AddressOf ReciveResponse
    End Sub

    ReadOnly Property RefNo() As String
        Get
            Return _RefNo
        End Get
    End Property

    Public Property ClientId As Integer
    Public Property TransType As Integer
    Public Property OrderType As Integer
    Public Property ProductId As Integer
    Public Property Amount As Double
    Public Property Description As String

    ''' <summary>
    ''' Zero until a reply fills it in.
    ''' </summary>
    ReadOnly Property Price As Double
        Get
            Return _Price
        End Get
    End Property

    ReadOnly Property OrderId As Integer
        Get
            Return _OrderId
        End Get
    End Property

    ''' <summary>
    ''' Raised once per send, either with the reply's code or with TimeOut.
    ''' </summary>
    Public Event OrderResponse(order As SocketOrder)

    Public Event OrderSended(Order As SocketOrder)

    ReadOnly Property WaitForResponse As Boolean
        Get
            Return _WaitForResponse
        End Get
    End Property


    ReadOnly Property Response As OrderCode
        Get
            Return _Response
        End Get
    End Property

    ''' <summary>
    ''' Every read plays a sound. Accept and Pending return Nothing when no provider row matches
    ''' ClientId and ProductId, and any code not listed also returns Nothing.
    ''' </summary>
    ReadOnly Property ResponseText As String

        Get
            Select Case _Response
                Case OrderCode.Accept
                    Utils.PlaySound(SoundType.Ok)
                    ' The provider is looked up with ProviderId equal to this order's ClientId.
                    Dim p = SOLVETOR.Providers.ToList.Find(Function(f) f.ProviderId = ClientId And f.ProductId = ProductId)
                    If p IsNot Nothing Then
                        Return "Order No :#" + Me.OrderId.ToString + vbCrLf + _
                        p.Parity + " " + Me.Amount.ToString("n2") + " " & _
                        IIf(Me.OrderType = Trader.OrderType.Buy, " ALIS ", " SATIS ") & " İşleminiz Başarıyla Kayıt Edilmiştir."
                    Else

                    End If
                Case OrderCode.Pending
                    Utils.PlaySound(SoundType.Ok)
                    Dim p = SOLVETOR.Providers.ToList.Find(Function(f) f.ProviderId = ClientId And f.ProductId = ProductId)
                    If p IsNot Nothing Then
                        Return "Order No :#" + Me.OrderId.ToString + vbCrLf + _
                         p.Parity + " " + Me.Amount.ToString("n2") + " " & _
                         IIf(Me.OrderType = Trader.OrderType.Buy, " ALIS ", " SATIS ") & " İşleminiz Onay Bekliyor."
                    Else

                    End If
                Case OrderCode.Offline
                    Utils.PlaySound(SoundType.Error)
                    Return "Emir Gönderidiğiniz Provider Çevrim Dışı."
                Case OrderCode.Reject
                    Utils.PlaySound(SoundType.Error)
                    Return "İşleminiz Kabul Edilmedi."
                Case OrderCode.TimeOut
                    Utils.PlaySound(SoundType.Error)
                    Return "İşleminiz Zaman Aşımına Uğradı."
                Case OrderCode.DbError
                    Utils.PlaySound(SoundType.Error)
                    Return "İşleminiz Provider'a Ulaştı Fakat Veritabanına Kayıt Edilemedi."
                Case OrderCode.BuyClose
                    Utils.PlaySound(SoundType.Error)
                    Return "Provider Alış İzninizi Kapattı."
                Case OrderCode.SellClose
                    Utils.PlaySound(SoundType.Error)
                    Return "Provider Satış İzninizi Kapattı."
                Case OrderCode.TradeClose
                    Utils.PlaySound(SoundType.Error)
                    Return "Şu An Seçmiş Olduğunuz Provider Hizmet Vermiyor."
                Case OrderCode.LimitExceeded
                    Utils.PlaySound(SoundType.Error)
                    Return "Bu İşlem İçin Yeterli Limitiniz Yok."
            End Select
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Acts only while a reply is still awaited. It stops the timer so a timeout is reported once.
    ''' </summary>
    Private Sub ResponseTimerTick() Handles ResponseTimer.Tick
        If WaitForResponse Then
            ResponseTimer.Stop()
            _Response = OrderCode.TimeOut
            _WaitForResponse = False
            RaiseEvent OrderResponse(Me)
        End If
    End Sub

    ''' <summary>
    ''' Every live SocketOrder receives every reply and keeps only the one carrying its RefNo. A
    ''' reply arriving after a timeout is ignored because the wait flag is already False. The
    ''' arguments read are RefNo, order id, result code and price.
    ''' </summary>
    Private Sub ReciveResponse(Msg As SocketMessage)
        If Msg.arg(0) = RefNo Then
            If _WaitForResponse Then
                ResponseTimer.Stop()
                _WaitForResponse = False
                _OrderId = CInt(Utils.ToNumeric(Msg.arg(1)))
                _Response = CType(Utils.ToNumeric(Msg.arg(2)), OrderCode)
                _Price = Utils.ToNumeric(Msg.arg(3))
                If Response = Trader.OrderCode.Pending Or Response = Trader.OrderCode.Accept Then
                    Dim p = SOLVETOR.Providers.ToList.Find(Function(f) f.ProviderId = ClientId And f.ProductId = ProductId)
                    Dim c = SOLVETOR.Clients.ToList.Find(Function(f) f.ClientId = ClientId)
                    ' The transaction is added locally only with a positive OrderId, a non-zero
                    ' price and a known provider and client. Otherwise the whole order list is
                    ' reloaded.
                    If OrderId > 0 And Price <> 0 And p IsNot Nothing And c IsNot Nothing Then
                        Dim tr As New UITransaction
                        tr.OrderId = Me.OrderId
                        tr.TradeDate = Now
                        tr.ProductId = Me.ProductId
                        tr.Valor = p.Valor
                        tr.AccountId = Program.AccountId
                        tr.AccountName = Program.Member.CompanyName
                        tr.ClientId = c.ClientId
                        tr.ClientName = c.Client
                        tr.TransType = CType(Me.TransType, TransactionType)
                        tr.OrderType = CType(Me.OrderType, OrderType)
                        tr.ParityId = p.ParityId
                        tr.Parity = p.Parity
                        tr.Amount = Me.Amount
                        tr.Factor = p.ActiveParity.Factor
                        tr.Price = Me.Price
                        tr.Currency = p.ActiveParity.CurrencyB
                        tr.Description = Description
                        ' Pending is stored as Bekliyor and Accept as Tamamlandı.
                        tr.StatusId = CType(IIf(Response = Trader.OrderCode.Pending, OrderStatus.Bekliyor, OrderStatus.Tamamlandı), OrderStatus)
                        SOLVETOR.Orders.Add(tr)
                    Else
                        SOLVETOR.Orders.Read()
                    End If
                End If
                ' Raised for every matched reply, whatever its code.
                RaiseEvent OrderResponse(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised only on the receiving side, after an incoming order is saved and added locally.
    ''' </summary>
    Public Shared Event NewOrder(Order As UITransaction)


    ''' <summary>
    ''' The arguments are sent as RefNo, this account, ClientId, TransType, OrderType, ProductId,
    ''' Amount and Description. The timer starts only after a successful send.
    ''' </summary>
    Public Function Send() As Boolean
        If WaitForResponse = False Then
            Using t As New SocketMessage
                t.Command = HIK.ASMES.CommandType.Order
                t.arg = {RefNo,
                         Program.AccountId.ToString,
                         ClientId.ToString,
                         TransType.ToString,
                         OrderType.ToString,
                         ProductId.ToString,
                         Amount.ToString,
                         Description}
                If t.Send Then
                    _WaitForResponse = True
                    ResponseTimer.Start()
                    RaiseEvent OrderSended(Me)
                    Return True
                Else
                    Return False
                End If
            End Using
        Else

        End If
        ' Reached when a reply is still awaited, so nothing is sent.
        Return False
    End Function

    Public Shared Function OrderSave(AccountId As Integer, TransType As Integer, OrderType As Integer, _
                                     Product As UIProduct, Amount As Double, Price As Double, _
                                     Description As String, IpAddress As String, status As OrderStatus) As Integer
        Using t As New FXRemote.FXData
            t.AuthHeaderValue = Program.Authentication
            Dim ord As New FXRemote.FXOrder
            ord.AccountId = AccountId 'Account Id
            ord.ClientId = Program.AccountId 'CLient Id
            ord.Valor = Product.Valor
            ord.TransType = TransType
            ord.OrderType = OrderType
            ord.ProductId = Product.Id
            ord.ParityId = Product.ParityId
            ord.Parity = Product.Parity
            ord.CurrencyA = Product.ActiveParity.CurrencyA
            ord.Amount = Amount
            ord.Factor = Product.ActiveParity.Factor
            ord.Price = Price
            ord.CurrencyB = Product.ActiveParity.CurrencyB
            ord.Description = Description
            ord.IpAddress = IpAddress
            ord.StatusId = status
            ' Returns the id the service assigns. SendResponse treats 0 or less as a failed save.
            Return t.SendOrder(ord)
        End Using
    End Function


    ''' <summary>
    ''' Checks an incoming order in a fixed order: trading closed, then unknown product or account,
    ''' then limit, then buy permission, then sell permission. The first failing check decides the
    ''' code sent back, so trading closed wins even for an unknown product.
    ''' </summary>
    Public Shared Function SendResponse(result As SocketMessage) As Boolean
        Dim rf = result.arg(0)
        Dim AccId As Integer = CInt(Utils.ToNumeric(result.arg(1)))
        Dim TransType As Integer = CInt(Utils.ToNumeric(result.arg(2)))
        Dim OrderType As Integer = CInt(Utils.ToNumeric(result.arg(3)))
        Dim ProductId As Integer = CInt(Utils.ToNumeric(result.arg(4)))
        Dim Amount As Double = Utils.ToNumeric(result.arg(5))
        Dim Description = result.arg(6)
        Dim ipAddress = result.arg(7)
        Dim p = SOLVETOR.Products.ToList.Find(Function(f) f.Id = ProductId)
        Dim acc = SOLVETOR.Clients.ToList.Find(Function(f) f.ClientId = AccId)
        If Not Program.Trade Then
            SendResponse(AccId, rf, 0, OrderCode.TradeClose, 0, 0)
            Return False
        ElseIf p Is Nothing OrElse acc Is Nothing Then
            SendResponse(AccId, rf, 0, OrderCode.Reject, 0, 0)
            Return False
        ElseIf acc.OrderCheck(p.ActiveParity, CType(OrderType, OrderType), Amount) = False Then
            SendResponse(AccId, rf, 0, OrderCode.LimitExceeded, 0, 0)
            Return False
        ElseIf OrderType = Trader.OrderType.Buy And (acc.IsBuy = False) Then
            SendResponse(AccId, rf, 0, OrderCode.BuyClose, 0, 0)
            Return False
        ElseIf OrderType = Trader.OrderType.Sell And (acc.IsSell = False) Then
            SendResponse(AccId, rf, 0, OrderCode.SellClose, 0, 0)
            Return False
        Else
            If Not p Is Nothing AndAlso Not p.ActiveParity Is Nothing AndAlso Not acc Is Nothing Then
                ' The counterparty's sell fills at the product's Buy quote and its buy at the Sell
                ' quote. With Buy 1.10 and Sell 1.12, a buy order is priced at 1.12.
                Dim rate As Double = CDbl(IIf(OrderType = Trader.OrderType.Sell, p.Buy, p.Sell))
                ' Accounts with CheckOrder are saved as Bekliyor and answered with Pending. Other
                ' accounts are saved as Tamamlandı and answered with Accept.
                Dim ordId As Integer = OrderSave(AccId, TransType, OrderType, p, Amount, rate, Description, _
                                                 ipAddress, CType(IIf(acc.CheckOrder, OrderStatus.Bekliyor, OrderStatus.Tamamlandı), OrderStatus))
                ' A failed save or a zero rate is answered with DbError, carrying whatever id and
                ' rate were obtained.
                If ordId > 0 And rate <> 0 Then
                    Dim tr As New UITransaction
                    tr.OrderId = ordId
                    tr.TradeDate = Now
                    tr.Valor = p.Valor
                    tr.AccountId = AccId
                    tr.AccountName = acc.NickName
                    ' The roles are the reverse of ReciveResponse: the ordering account is
                    ' AccountId and this program's account is ClientId.
                    tr.ClientId = Program.AccountId
                    tr.ClientName = Program.Member.NickName
                    tr.TransType = CType(TransType, TransactionType)
                    tr.OrderType = CType(OrderType, OrderType)
                    tr.ParityId = p.ParityId
                    tr.Parity = p.Parity
                    tr.ProductId = p.Id
                    tr.Amount = Amount
                    tr.Factor = p.ActiveParity.Factor
                    tr.Price = rate
                    tr.Currency = p.ActiveParity.CurrencyB
                    tr.Description = Description
                    tr.StatusId = CType(IIf(acc.CheckOrder, OrderStatus.Bekliyor, OrderStatus.Tamamlandı), OrderStatus)
                    SOLVETOR.Orders.Add(tr)
                    RaiseEvent NewOrder(tr)
                    ' Sent only after the transaction is added and NewOrder is raised.
                    SendResponse(AccId, rf, ordId, CType(IIf(acc.CheckOrder, OrderCode.Pending, OrderCode.Accept), OrderCode), rate, tr.TicketNo)
                    Return True
                Else
                    SendResponse(AccId, rf, ordId, OrderCode.DbError, rate, 0)
                    Return False
                End If
            Else

            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' The reply arguments are AccountId, RefNo, OrderId, the result code as an integer, Price and
    ''' TicketNo. Rejections send 0 for the id, the price and the ticket.
    ''' </summary>
    Public Shared Function SendResponse(AccountId As Integer, RefNo As String, OrderId As Integer, ExitCode As OrderCode, Price As Double, TicketNo As Integer) As Boolean
        Using t As New SocketMessage
            t.Command = HIK.ASMES.CommandType.OrderResponse
            t.arg = New String() {AccountId.ToString,
                                  RefNo,
                                  OrderId.ToString,
                                  CType(ExitCode, Integer).ToString,
                                  Price.ToString,
                                  TicketNo.ToString}
            Return t.Send
        End Using
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Dispose gereksiz çağrıları saptamak için

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Stops the timer and leaves the shared event, so a disposed order gets no late
                ' timeout or reply, and the event no longer keeps it alive.
                ResponseTimer.Stop()
                RemoveHandler Socket.OrderResponse, AddressOf ReciveResponse
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic bu kodu doğru Dispose(ByVal disposing As Boolean) oluşturmak için
    ' ekledi.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Bu kodu değiştirmeyin. Lütfen yukarıdaki Dispose(ByVal disposing As Boolean) kodunu değiştirin.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

''' <summary>
''' BindingList that can raise ListChanged on the thread owning ISynchronize, so bound grids are
''' updated from the right thread even when the list is changed elsewhere.
''' </summary>
Public Class BindingList(Of T)
    Inherits System.ComponentModel.BindingList(Of T)
    Implements IDisposable

    ''' <summary>
    ''' When Nothing, or when already on the owning thread, events are raised synchronously on the
    ''' calling thread.
    ''' </summary>
    Public Property ISynchronize As ISynchronizeInvoke


    Public Sub New()

    End Sub

    Public Sub New(ByVal invoke As ISynchronizeInvoke)
        ISynchronize = invoke
    End Sub

    ''' <summary>
    ''' Loads through the DataSource setter, so the grid sees Reset notifications rather than one
    ''' event per item.
    ''' </summary>
    Public Sub New(ByVal items As IList(Of T))
        DataSource = items
    End Sub

    Private Delegate Sub ListChangedDelegate(ByVal e As ListChangedEventArgs)

    ''' <summary>
    ''' With marshalling, handlers run later and asynchronously. Any exception from BeginInvoke is
    ''' swallowed and that notification is lost.
    ''' </summary>
    Protected Overrides Sub OnListChanged(ByVal e As System.ComponentModel.ListChangedEventArgs)
        If Me.ISynchronize IsNot Nothing AndAlso Me.ISynchronize.InvokeRequired Then
            Try
                ' Binding to MyBase.OnListChanged calls the base method directly, so the
                ' marshalled call does not enter this override again.
                Me.ISynchronize.BeginInvoke(New ListChangedDelegate(AddressOf MyBase.OnListChanged), New Object() {e})
            Catch ex As Exception
            End Try
        Else
            MyBase.OnListChanged(e)
        End If
    End Sub

    Public Property DataSource() As IList(Of T)
        Get
            Return Me
        End Get
        Set(ByVal value As IList(Of T))
            ' Nothing is ignored and the contents stay as they were.
            If value IsNot Nothing Then
                Me.ClearItems()
                ' ClearItems runs before events are switched off, so it raises its own Reset.
                ' Loading 500 items therefore gives two Reset notifications instead of 500
                ' ItemAdded ones.
                Me.RaiseListChangedEvents = False
                For Each item As T In value
                    MyBase.Add(item)
                Next
                Me.RaiseListChangedEvents = True
                ' Goes through the override, so this Reset is marshalled like any other change.
                Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
            End If
        End Set
    End Property

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Dispose gereksiz çağrıları saptamak için

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        ' Nothing is released here. The flag only records that Dispose ran.
        Me.disposedValue = True
    End Sub

    ' Visual Basic bu kodu doğru Dispose(ByVal disposing As Boolean) oluşturmak için
    ' ekledi.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Bu kodu değiştirmeyin. Lütfen yukarıdaki Dispose(ByVal disposing As Boolean) kodunu değiştirin.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
