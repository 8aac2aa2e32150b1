' Stand-in for the command enum of the socket library HIK.ASMES (ASMESLIB). It holds every
' member the program uses, NEWORDER too. The numbers travel on the wire as "{n}", so the relay stand-in shares this enum.
Namespace HIK.ASMES
    Public Enum CommandType
        None = 0
        Ping
        PingResponse
        Price
        AllData
        ClientStatus
        ClientResponse
        Message
        MessageWrite
        ProductChanged
        GroupChanged
        ClientChanged
        Order
        OrderResponse
        OrderStatusChanged
        Terminate
        AllClose
        NEWORDER
    End Enum

    Public Class MesajAlmaArgumanlari
        Inherits EventArgs
        Public Sub New(ByVal Mesaj As String)
            _Mesaj = Mesaj
        End Sub
        Public ReadOnly Property Mesaj As String
    End Class
End Namespace
