' Stand-in for the relay/price server (the "Fiyat Sunucusu") that the program's socket link talks
' to. A TCP server on 127.0.0.1 speaking the framing of stubs/ASMES (a 4-byte big-endian length,
' then the UTF-8 text "{n}arg|arg|...", n being the number of HIK.ASMES.CommandType). It routes
' messages by the member ids inside them, rewrites the argument layouts where sender and receiver
' differ, answers ClientStatus, an Order to an offline provider and NEWORDER itself, closes an
' account's other sessions on Terminate, and feeds prices: AllData to each new connection, Price
' on each SetPrice. Numbers go out with '.' decimals, dates as yyyy-MM-dd HH:mm:ss.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports HIK.ASMES

Public Class Relay

    Private Class Conn
        Public Client As TcpClient
        Public Stream As NetworkStream
        Public Ip As String
        Public Id As Integer = -1   ' the member id, set by Ping or Terminate
        Public Seq As Long          ' a higher value is a newer session of that member
        Public Closed As Boolean
        Public ReadOnly SendLock As New Object
    End Class

    ' OrderCode.Offline in src/Enums.vb.
    Private Const OrderCodeOffline As String = "2"
    Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Private Shared ReadOnly Conns As New List(Of Conn)
    ' MetaCode -> (Bid, Ask, LastUpdate)
    Private Shared ReadOnly Quotes As New Dictionary(Of String, Tuple(Of Double, Double, Date))
    Private Shared _Seq As Long
    ' Tickets count up from the seconds since 2020, so a restarted server does not hand out a
    ' ticket that an earlier run already gave to a booked hedge.
    Private Shared _Ticket As Integer = CInt((Date.UtcNow - New Date(2020, 1, 1)).TotalSeconds)

    Public Shared Sub Start(ByVal port As Integer, ByVal prices As Dictionary(Of String, Double()))
        SyncLock Quotes
            For Each kv In prices
                Quotes(kv.Key) = Tuple.Create(kv.Value(0), kv.Value(1), Now)
            Next
        End SyncLock
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim t As New Thread(Sub() AcceptLoop(listener)) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Shared Sub SetPrice(ByVal code As String, ByVal bid As Double, ByVal ask As Double)
        Dim text As String
        SyncLock Quotes
            Quotes(code) = Tuple.Create(bid, ask, Now)
            text = Msg(CommandType.Price, Item(code, Quotes(code)))
        End SyncLock
        For Each c In Snapshot()
            Send(c, text)
        Next
    End Sub

    Private Shared Sub AcceptLoop(ByVal listener As TcpListener)
        Try
            Do
                Dim tc = listener.AcceptTcpClient()
                Try
                    Dim c As New Conn With {.Client = tc, .Stream = tc.GetStream(),
                                            .Ip = CType(tc.Client.RemoteEndPoint, IPEndPoint).Address.ToString}
                    SyncLock Conns
                        Conns.Add(c)
                    End SyncLock
                    Dim t As New Thread(Sub() ReadLoop(c)) With {.IsBackground = True}
                    t.Start()
                Catch ex As Exception
                    tc.Close()
                End Try
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub ReadLoop(ByVal c As Conn)
        Try
            Dim items As String()
            SyncLock Quotes
                items = Quotes.Select(Function(kv) Item(kv.Key, kv.Value)).ToArray()
            End SyncLock
            If items.Length > 0 Then Send(c, Msg(CommandType.AllData, items))
            Do
                Dim head = ReadExactly(c.Stream, 4)
                If head Is Nothing Then Exit Do
                Dim len = IPAddress.NetworkToHostOrder(BitConverter.ToInt32(head, 0))
                If len < 0 OrElse len > 16777216 Then Exit Do
                Dim body = ReadExactly(c.Stream, len)
                If body Is Nothing Then Exit Do
                Try
                    If Not c.Closed Then Handle(c, System.Text.Encoding.UTF8.GetString(body))
                Catch ex As Exception
                    ' A message too short for its command is dropped.
                End Try
            Loop
        Catch ex As Exception
        End Try
        Drop(c, False)
    End Sub

    Private Shared Function ReadExactly(ByVal s As IO.Stream, ByVal count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got = 0
        While got < count
            Dim n = s.Read(buf, got, count - got)
            If n <= 0 Then Return Nothing
            got += n
        End While
        Return buf
    End Function

    Private Shared Sub Handle(ByVal c As Conn, ByVal text As String)
        Dim close = text.IndexOf("}"c)
        If Not text.StartsWith("{") OrElse close < 0 Then Return
        Dim cmd = CType(CInt(Val(text.Substring(1, close - 1))), CommandType)
        Dim a As New List(Of String)(text.Substring(close + 1).Split("|"c))
        Dim id As Integer
        Select Case cmd
            Case CommandType.Ping
                Bind(c, Num(a(0)), False)
            Case CommandType.Terminate
                ' This connection becomes the account's session; the others are told who took
                ' over and closed.
                Bind(c, Num(a(0)), True)
                For Each o In ConnsOf(c.Id)
                    If o IsNot c Then
                        Send(o, Msg(CommandType.Terminate, c.Ip))
                        Drop(o, True)
                    End If
                Next
            Case CommandType.ClientStatus
                Dim items = a.Select(Function(s) s.Trim()).Where(Function(s) s <> "") _
                    .Select(Function(s) s & ":" & If(ConnsOf(Num(s)).Count > 0, "1", "0")).ToArray()
                If items.Length > 0 Then Send(c, Msg(CommandType.ClientResponse, items))
            Case CommandType.Message
                ' [from, to, text] + the send date the receiver reads at [3]
                id = Num(a(1))
                a.Add(Now.ToString(DateFormat, Inv))
                ToMember(id, Msg(cmd, a.ToArray()))
            Case CommandType.MessageWrite
                ToMember(Num(a(1)), text)
            Case CommandType.ProductChanged, CommandType.GroupChanged
                For Each i In a.Skip(5).Select(Function(s) Num(s)).Distinct().ToList()
                    ToMember(i, text)
                Next
            Case CommandType.ClientChanged
                ' [mode, prov, client, buy, sell, blocked] -> client gets [mode, prov, buy, sell, blocked]
                id = Num(a(2))
                a.RemoveAt(2)
                ToMember(id, Msg(cmd, a.ToArray()))
            Case CommandType.Order
                ' [ref, cust, prov, trans, type, product, amount, desc] -> the provider's newest
                ' session gets [ref, cust, trans, type, product, amount, desc, customer IP]
                Dim prov = ConnsOf(Num(a(2))).FirstOrDefault()
                Dim refNo = a(0)
                a.RemoveAt(2)
                a.Add(c.Ip)
                If prov Is Nothing OrElse Not Send(prov, Msg(cmd, a.ToArray())) Then
                    Send(c, Msg(CommandType.OrderResponse, refNo, "0", OrderCodeOffline, "0"))
                End If
            Case CommandType.OrderResponse, CommandType.OrderStatusChanged
                ' [cust, ...] -> cust gets [...]
                id = Num(a(0))
                a.RemoveAt(0)
                ToMember(id, Msg(cmd, a.ToArray()))
            Case CommandType.NEWORDER
                ' [prov, orderId, metaCode, type, lots] -> the sender gets AllClose [orderId,
                ' ticket, price]: the raw Ask for a buy (type 0), the raw Bid for a sell. An
                ' unknown MetaCode has no price, so it gets no answer.
                Dim q As Tuple(Of Double, Double, Date) = Nothing
                SyncLock Quotes
                    If Not Quotes.TryGetValue(a(2).Trim(), q) Then Return
                End SyncLock
                Dim price = If(Num(a(3)) = 0, q.Item2, q.Item1)
                Send(c, Msg(CommandType.AllClose, a(1), Interlocked.Increment(_Ticket).ToString(Inv), N(price)))
        End Select
    End Sub

    Private Shared Sub Bind(ByVal c As Conn, ByVal id As Integer, ByVal renew As Boolean)
        SyncLock Conns
            If c.Id <> id OrElse renew Then
                c.Id = id
                c.Seq = Interlocked.Increment(_Seq)
            End If
        End SyncLock
    End Sub

    ''' <summary>The live connections bound to a member, newest session first.</summary>
    Private Shared Function ConnsOf(ByVal id As Integer) As List(Of Conn)
        SyncLock Conns
            Return Conns.Where(Function(x) x.Id = id).OrderByDescending(Function(x) x.Seq).ToList()
        End SyncLock
    End Function

    Private Shared Function Snapshot() As List(Of Conn)
        SyncLock Conns
            Return Conns.ToList()
        End SyncLock
    End Function

    Private Shared Sub ToMember(ByVal id As Integer, ByVal text As String)
        For Each o In ConnsOf(id)
            Send(o, text)
        Next
    End Sub

    Private Shared Function Send(ByVal c As Conn, ByVal text As String) As Boolean
        Try
            Dim body = System.Text.Encoding.UTF8.GetBytes(text)
            Dim head = BitConverter.GetBytes(IPAddress.HostToNetworkOrder(body.Length))
            SyncLock c.SendLock
                c.Stream.Write(head, 0, 4)
                c.Stream.Write(body, 0, body.Length)
            End SyncLock
            Return True
        Catch ex As Exception
            Drop(c, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Forgets a connection. Graceful only ends the sending side, so what was sent still
    ''' arrives; the read loop closes the socket when the client hangs up.
    ''' </summary>
    Private Shared Sub Drop(ByVal c As Conn, ByVal graceful As Boolean)
        SyncLock Conns
            Conns.Remove(c)
            c.Closed = True
        End SyncLock
        Try
            If graceful Then c.Client.Client.Shutdown(SocketShutdown.Send) Else c.Client.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function Msg(ByVal cmd As CommandType, ByVal ParamArray args() As String) As String
        Return "{" & CInt(cmd).ToString(Inv) & "}" & String.Join("|", args)
    End Function

    Private Shared Function Item(ByVal code As String, ByVal q As Tuple(Of Double, Double, Date)) As String
        Return code & ";" & N(q.Item1) & ";" & N(q.Item2) & ";" & q.Item3.ToString(DateFormat, Inv)
    End Function

    Private Shared Function N(ByVal d As Double) As String
        Return d.ToString(Inv)
    End Function

    Private Shared Function Num(ByVal s As String) As Integer
        Return CInt(Val(Replace(s, ",", ".")))
    End Function
End Class
