' Stand-in for the client side of the socket library HIK.ASMES (ASMESLIB): a TCP client that
' sends and receives whole text messages. Each message is framed as a 4-byte big-endian length
' followed by its UTF-8 bytes, so any Unicode text passes. The relay stand-in in stubs/FXServer
' speaks the same framing.
Imports System.Net.Sockets
Imports System.Threading

Namespace HIK.ASMES.IstemciTarafi
    Public Class ASMESIstemcisi
        Implements IDisposable

        Public Event YeniMesajAlindi(ByVal e As MesajAlmaArgumanlari)

        Private ReadOnly _Host As String
        Private ReadOnly _Port As Integer
        Private ReadOnly _Key As String
        Private ReadOnly _SendLock As New Object
        Private _Client As TcpClient
        Private _Stream As NetworkStream

        Public Sub New(ByVal Host As String, ByVal Port As Integer, ByVal Key As String)
            _Host = Host
            _Port = Port
            _Key = Key
        End Sub

        Public ReadOnly Property IsConnected As Boolean
            Get
                Dim c = _Client
                Return c IsNot Nothing AndAlso c.Connected
            End Get
        End Property

        Public Function Baglan() As Boolean
            Try
                Dim c As New TcpClient()
                c.Connect(_Host, _Port)
                _Client = c
                _Stream = c.GetStream()
                Dim t As New Thread(AddressOf ReceiveLoop) With {.IsBackground = True}
                t.Start(c)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function MesajGonder(ByVal Mesaj As String) As Boolean
            Try
                Dim s = _Stream
                If s Is Nothing Then Return False
                Dim body = Text.Encoding.UTF8.GetBytes(Mesaj)
                Dim head = BitConverter.GetBytes(Net.IPAddress.HostToNetworkOrder(body.Length))
                SyncLock _SendLock
                    s.Write(head, 0, 4)
                    s.Write(body, 0, body.Length)
                End SyncLock
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Sub ReceiveLoop(ByVal state As Object)
            Dim c = CType(state, TcpClient)
            Try
                Dim s = c.GetStream()
                Do
                    Dim head = ReadExactly(s, 4)
                    If head Is Nothing Then Exit Do
                    Dim len = Net.IPAddress.NetworkToHostOrder(BitConverter.ToInt32(head, 0))
                    Dim body = ReadExactly(s, len)
                    If body Is Nothing Then Exit Do
                    RaiseEvent YeniMesajAlindi(New MesajAlmaArgumanlari(Text.Encoding.UTF8.GetString(body)))
                Loop
            Catch ex As Exception
            End Try
            c.Close()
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

        Public Sub BaglantiyiKes()
            Dim c = _Client
            _Client = Nothing
            _Stream = Nothing
            If c IsNot Nothing Then c.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            BaglantiyiKes()
        End Sub
    End Class
End Namespace
