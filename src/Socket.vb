' Keeps one shared connection to the messaging server and turns what it receives into shared
' events and updates to the SOLVETOR lists. Connect builds the client and starts a timer that
' calls PingServer, which pings the server and falls back to ReConnect when a ping fails. Close
' sets a flag that stops this cycle and also stops dispatch of incoming messages. Every incoming
' message passes through ReciveMessage, which marks the link alive, wraps the payload in a
' SocketMessage and routes it by command, mostly onto a new Task, to a handler that reads
' positional values from arg. _IsConnected changes only through the IsConnected setter, so
' ConnectionChanged fires whenever the state actually flips.
Imports System.Threading
Imports HIK.ASMES
Imports HIK.ASMES.IstemciTarafi

Public Class Socket
    Public Shared Event ConnectionChanged(ByVal State As Boolean)
    ''' <summary>
    ''' Raised both for Price messages, on a new Task, and for AllData messages, directly on the
    ''' thread that delivered the message.
    ''' </summary>
    Public Shared Event PriceRecived(ByVal Result As SocketMessage)
    Public Shared Event ClientStatusRecived(ByVal Result As SocketMessage)
    Public Shared Event MessageRecived(ByVal message As ChatMessage)
    Public Shared Event MessageWriting(ByVal AccountId As Integer, ByVal ClientId As Integer, ByVal Value As Boolean)
    Public Shared Event OrderRecived(ByVal Result As SocketMessage)
    Public Shared Event OrderResponse(ByVal Result As SocketMessage)
    ''' <summary>
    ''' WithEvents lets the Handles clause on ReciveMessage follow whichever client is currently
    ''' assigned to this field.
    ''' </summary>
    Private Shared WithEvents _Istemci As ASMESIstemcisi
    ''' <summary>
    ''' Created in Connect with a 10000 ms first delay and a 5000 ms period, so PingServer first
    ''' runs 10 s after connecting and then every 5 s.
    ''' </summary>
    Private Shared WithEvents PingTimer As Timer
    ''' <summary>
    ''' Set by Close and cleared by Connect; while it is True, PingServer, ReConnect and
    ''' ReciveMessage return without doing anything.
    ''' </summary>
    Private Shared _Close As Boolean
    ''' <summary>
    ''' Updated whenever any message is received, not when a ping is sent, so it records the last
    ''' sign of life from the server.
    ''' </summary>
    Private Shared _LastPingDate As Date
    Private Shared _IsConnected As Boolean

    Public Shared ReadOnly Property Istemci As ASMESIstemcisi
        Get
            Return _Istemci
        End Get
    End Property

    ''' <summary>
    ''' Returns False without sending anything unless both the client and Program.Member exist;
    ''' otherwise the result is whatever Send reports for a Ping carrying the account id.
    ''' </summary>
    Shared Function Ping() As Boolean
        If Not Istemci Is Nothing AndAlso Not Program.Member Is Nothing Then

            Using sm As New SocketMessage
                sm.Command = CommandType.Ping
                sm.arg = {Program.AccountId.ToString}

                Return sm.Send
            End Using
        End If

        Return False
    End Function

    ''' <summary>
    ''' Starts the timer only when the new client is not already connected.
    ''' </summary>
    Shared Sub Connect()
        _Close = False
        _Istemci = New ASMESIstemcisi(Program.Server.DPEServer, Program.Server.PortNo, Program.SocketKey)

        If Not Istemci.IsConnected Then
            ' The timer is started before Baglan is tried, so even when the first connection or
            ' ping fails, PingServer keeps retrying through ReConnect every 5 s.
            PingTimer = New Timer(Sub(state) PingServer(), Nothing, 10000, 5000)


            If Not Istemci.Baglan() Then
                IsConnected = False
                Exit Sub
            End If

            If Ping() Then
                IsConnected = True
            Else
                IsConnected = False
                Exit Sub
            End If
        End If
    End Sub

    Shared Sub ReConnect()
        ' Does nothing after Close or while connected. The old client is disconnected first, and
        ' assigning the WithEvents field moves the YeniMesajAlindi handler to the new client.
        If Not IsConnected And Not _Close Then
            If Not Istemci Is Nothing Then
                Istemci.BaglantiyiKes()
                Istemci.Dispose()
            End If
            _Istemci = New ASMESIstemcisi(Program.Server.DPEServer, Program.Server.PortNo, Program.SocketKey)
            If Not Istemci.Baglan() Then
                IsConnected = False
                Exit Sub
            End If

            If Ping() Then
                IsConnected = True
            Else
                IsConnected = False
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each tick raises ConnectionChanged with the ping result, in addition to the event the
    ''' IsConnected setter raises on a change, so listeners hear the state on every tick.
    ''' </summary>
    Public Shared Sub PingServer()
        If _Close Then Exit Sub

        If Ping() Then
            IsConnected = True
            RaiseEvent ConnectionChanged(True)
        Else
            IsConnected = False
            RaiseEvent ConnectionChanged(False)
            ReConnect()
        End If
    End Sub

    Public Shared ReadOnly Property LastPingDate As DateTime
        Get
            Return _LastPingDate
        End Get
    End Property

    Public Shared Property IsConnected As Boolean
        Get
            Return _IsConnected
        End Get
        Set(value As Boolean)
            ' Writing the current value again is ignored, so ConnectionChanged is raised by the
            ' setter only on a True/False transition.
            If _IsConnected = value Then Exit Property

            _IsConnected = value
            RaiseEvent ConnectionChanged(value)
        End Set
    End Property

    ''' <summary>
    ''' _Close is set first so that later PingServer, ReConnect and ReciveMessage calls return at
    ''' once; the timer is then disposed so no new ticks are scheduled.
    ''' </summary>
    Shared Sub Close()
        _Close = True

        If Not PingTimer Is Nothing Then
            PingTimer.Dispose()
            PingTimer = Nothing
        End If

        If Not Istemci Is Nothing Then
            Istemci.BaglantiyiKes()
            Istemci.Dispose()
        End If
    End Sub

    Private Shared Sub ReciveMessage(ByVal e As MesajAlmaArgumanlari) Handles _Istemci.YeniMesajAlindi
        If _Close Then Exit Sub

        ' Any received message, not only a ping reply, refreshes the timestamp and marks the link
        ' connected.
        _LastPingDate = Now
        IsConnected = True

        Dim Result As New SocketMessage(e.Mesaj)
        Try
            Dim Handler As Task

            ' Each case reads Result.arg by position, so the argument order the server sends must
            ' match the handler for that command.
            Select Case Result.Command
                Case CommandType.Price
                    Handler = New Task(Sub() onPriceRecived(Result))
                    Handler.Start()

                Case CommandType.AllData
                    onPriceRecived(Result)

                Case CommandType.ClientResponse

                    Handler = New Task(Sub() OnClientStatusRecived(Result))
                    Handler.Start()

                Case CommandType.Message

                    Handler = New Task(Sub() OnMessageRecived(Result))
                    Handler.Start()

                Case CommandType.MessageWrite

                    Handler = New Task(Sub() OnMessageWriting(Result))
                    Handler.Start()

                Case CommandType.ProductChanged

                    Handler = New Task(Sub() OnProductChanged(Result))
                    Handler.Start()

                Case CommandType.GroupChanged

                    Handler = New Task(Sub() OnGroupChanged(Result))
                    Handler.Start()

                Case CommandType.ClientChanged
                    Handler = New Task(Sub() onClientChanged(Result))
                    Handler.Start()

                Case CommandType.Order

                    Handler = New Task(Sub() onOrderRecive(Result))
                    Handler.Start()

                Case CommandType.OrderResponse
                    Handler = New Task(Sub() OnOrderResponse(Result))
                    Handler.Start()

                Case CommandType.OrderStatusChanged
                    Handler = New Task(Sub() OnOrderStatusChanged(Result))
                    Handler.Start()

                Case CommandType.Terminate
                    ' Program.Terminate is marshalled onto the UI thread through BeginInvoke on
                    ' the parent form, with arg(0), the other computer's IP address, placed inside
                    ' the shown message.
                    Program.ParentForm.BeginInvoke(New MethodInvoker(Sub() Program.Terminate("Başka Bir Bilgisayardan(IP Adresi:" & Result.arg(0) & ") Oturum Açıldığı için Program Kapatıldı.")))

                Case CommandType.AllClose
                    Handler = New Task(Sub() UI.UITransaction.ReciveMetaTicket(Result))
                    Handler.Start()

                ' Ping, PingResponse and ClientStatus need no handler; receiving them has already
                ' refreshed the timestamp and the connection state.
                Case CommandType.Ping
                Case CommandType.PingResponse
                Case CommandType.ClientStatus

            End Select
        Finally
            If Not Result Is Nothing Then
                Result.Dispose()
            End If
        End Try
    End Sub

    Private Shared Sub onPriceRecived(ByVal Result As SocketMessage)
        RaiseEvent PriceRecived(Result)
    End Sub

    Private Shared Sub OnClientStatusRecived(ByVal result As SocketMessage)
        RaiseEvent ClientStatusRecived(result)
    End Sub

    ''' <summary>
    ''' Expects arg(0) client id, arg(2) text and arg(3) send date; a message from a client not in
    ''' SOLVETOR.Friends is dropped.
    ''' </summary>
    Private Shared Sub OnMessageRecived(ByVal Result As SocketMessage)
        Dim ClientId As Integer = ToNumeric(Result.arg(0))
        Dim friend_id As Integer = ToNumeric(Result.arg(1))
        Dim Text As String = Result.arg(2)
        Dim SendDate As String = Result.arg(3)

        Dim f As UI.UIFriend
        f = SOLVETOR.Friends.ToList().Find(Function([friend]) [friend].ClientId = ClientId)

        If f Is Nothing Then Exit Sub

        ' The message is saved before MessageRecived is raised, and it is disposed when the Using
        ' block ends, after all handlers have returned.
        Using Message As New ChatMessage
            Message.TerminalNo = f.Terminal
            Message.ClientId = f.ClientId
            Message.SenderName = f.NickName
            Message.SendDate = SendDate
            Message.Message = Text

            Message.Save()

            RaiseEvent MessageRecived(Message)
        End Using

    End Sub

    Private Shared Sub OnMessageWriting(ByVal Result As SocketMessage)
        If Result.Command <> CommandType.MessageWrite Then Exit Sub

        ' arg(2) is converted implicitly to Boolean, so a text such as "True" or "1" gives True
        ' and "False" or "0" gives False.
        RaiseEvent MessageWriting(ToNumeric(Result.arg(0)), ToNumeric(Result.arg(1)), Result.arg(2))
    End Sub

    ''' <summary>
    ''' Expects mode, product id, buy margin, sell margin and an active flag; only the first
    ''' provider with that ProductId is changed, and an unknown id is ignored.
    ''' </summary>
    Private Shared Sub OnProductChanged(ByVal Result As SocketMessage)
        Try
            Dim mode As String = Result.arg(0)
            Dim productid As Integer = ToNumeric(Result.arg(1))
            Dim BuyMarj = ToNumeric(Result.arg(2))
            Dim SellMarj = ToNumeric(Result.arg(3))
            Dim value = Result.arg(4)

            Dim index = SOLVETOR.Providers.ToList.FindIndex(Function(p) p.ProductId = productid)
            If index = -1 Then Exit Sub

            If mode = "U" Then
                ' The string is compared numerically with 1, so "1" activates the provider and "0"
                ' deactivates it.
                SOLVETOR.Providers(index).IsActive = (value = 1)
                SOLVETOR.Providers(index).BuyMarj = BuyMarj
                SOLVETOR.Providers(index).SellMarj = SellMarj
            ElseIf mode = "R" Then
                ' AllowRemove is switched on only around this single Remove call and switched off
                ' again right after it.
                SOLVETOR.Providers.AllowRemove = True
                SOLVETOR.Providers.Remove(SOLVETOR.Providers(index))
                SOLVETOR.Providers.AllowRemove = False
            End If

        Catch ex As Exception
            ' This handler runs on a background Task, so the message box is shown from that
            ' thread.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Shared Sub OnGroupChanged(ByVal Result As SocketMessage)
        Try

            Dim Mode As String = Result.arg(0)
            Dim ProviderId As Integer = ToNumeric(Result.arg(1))
            Dim BuyLimit = ToNumeric(Result.arg(2))
            Dim SellLimit = ToNumeric(Result.arg(3))
            Dim value = Result.arg(4)

            ' "G" updates every provider with this ProviderId, and "R" removes all of them; any
            ' other mode does nothing.
            If Mode = "G" Then
                For Each p In SOLVETOR.Providers.ToList().FindAll(Function(f As UI.UIProvider) f.ProviderId = ProviderId)
                    p.IsActive = (value = 1)
                    p.BuyLimit = BuyLimit
                    p.SellLimit = SellLimit
                Next
            ElseIf Mode = "R" Then
                SOLVETOR.Providers.FastRemoveAll(Function(f As UI.UIProvider) f.ProviderId = ProviderId)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Shared Sub onClientChanged(ByVal Result As SocketMessage)
        Try
            Dim Mode As String = Result.arg(0)
            Dim ProviderId As Integer = ToNumeric(Result.arg(1))
            ' Any value other than exactly "0" counts as True, so "1", "2" or an empty string all
            ' set the flag.
            Dim IsBuy As Boolean = IIf(Result.arg(2) = "0", False, True)
            Dim IsSell As Boolean = IIf(Result.arg(3) = "0", False, True)
            Dim isblocked As Boolean = IIf(Result.arg(4) = "0", False, True)

            If Mode = "C" Then
                For Each p In SOLVETOR.Providers.ToList()

                    If p.ProviderId = ProviderId Then
                        p.IsSell = IsSell
                        p.IsBuy = IsBuy
                        p.IsBlocked = isblocked
                    End If

                Next
            ElseIf Mode = "R" Then
                SOLVETOR.Providers.FastRemoveAll(Function(F As UI.UIProvider) F.ProviderId = ProviderId)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Shared Sub onOrderRecive(ByVal result As SocketMessage)
        ' OrderRecived is raised only when SocketOrder.SendResponse returns True.
        If SocketOrder.SendResponse(result) Then
            RaiseEvent OrderRecived(result)
        End If
    End Sub

    Private Shared Sub OnOrderResponse(ByVal Result As SocketMessage)
        RaiseEvent OrderResponse(Result)
    End Sub

    ''' <summary>
    ''' Expects order id, status id and price; an unknown order id, or any exception while parsing,
    ''' leaves the orders unchanged without any notice.
    ''' </summary>
    Private Shared Sub OnOrderStatusChanged(ByVal Result As SocketMessage)

        Try
            Dim orderid As Integer = ToNumeric(Result.arg(0))
            Dim OrderStatusId As Integer = ToNumeric(Result.arg(1))
            Dim Price As Double = ToNumeric(Result.arg(2))

            Dim t = SOLVETOR.Orders.ToList().Find(Function(f As UI.UITransaction) f.OrderId = orderid)
            If Not t Is Nothing Then
                t.Price = Price
                t.StatusId = OrderStatusId
            End If

        Catch ex As Exception

        End Try
    End Sub

End Class
