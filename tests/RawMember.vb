''' <summary>A second member on the relay, speaking the wire format "{n}a|b|c" itself.</summary>
Public Class RawMember
    Implements IDisposable
    Public ReadOnly Got As New List(Of String)
    Private WithEvents C As HIK.ASMES.IstemciTarafi.ASMESIstemcisi

    Public Sub New(ByVal s As StandIn, ByVal id As Integer)
        C = New HIK.ASMES.IstemciTarafi.ASMESIstemcisi("127.0.0.1", s.RelayPort, Trader.Program.SocketKey)
        C.Baglan()
        Send(HIK.ASMES.CommandType.Ping, id.ToString)
        ' The relay reads each connection on a thread of its own: what the program sends to this
        ' member is delivered only once the relay has bound this connection to it.
        If Not IsOnline(id, True) Then Throw New TimeoutException("The relay did not bind member " & id)
    End Sub

    Public Sub Send(ByVal cmd As HIK.ASMES.CommandType, ByVal args As String)
        Send("{" & CInt(cmd) & "}" & args)
    End Sub

    Public Sub Send(ByVal text As String)
        C.MesajGonder(text)
    End Sub

    Private Sub Recived(ByVal e As HIK.ASMES.MesajAlmaArgumanlari) Handles C.YeniMesajAlindi
        SyncLock Got
            Got.Add(e.Mesaj)
        End SyncLock
    End Sub

    Public Function WaitFor(ByVal cmd As HIK.ASMES.CommandType, ByVal args As String) As Boolean
        Dim m = "{" & CInt(cmd) & "}" & args
        Return Pump.WaitFor(Function()
                                SyncLock Got
                                    Return Got.Exists(Function(g) g.StartsWith(m))
                                End SyncLock
                            End Function, 10000)
    End Function

    ''' <summary>Waits for the first message of a command that was not taken yet, and takes it.</summary>
    Public Function Take(ByVal cmd As HIK.ASMES.CommandType, Optional ByVal timeout As Integer = 10000) As String()
        Dim head = "{" & CInt(cmd) & "}"
        Dim found As String = Nothing
        Pump.WaitFor(Function()
                         SyncLock Got
                             found = Got.Find(Function(m) m.StartsWith(head))
                             If found IsNot Nothing Then Got.Remove(found)
                         End SyncLock
                         Return found IsNot Nothing
                     End Function, timeout)
        Return If(found Is Nothing, Nothing, found.Substring(head.Length).Split("|"c))
    End Function

    ''' <summary>
    ''' Asks the relay whether a member is online until the answer is the one wanted. A member that
    ''' has just connected is known to the relay only then: ask before sending to it.
    ''' </summary>
    Public Function IsOnline(ByVal id As Integer, ByVal wanted As Boolean) As Boolean
        Return Pump.WaitFor(Function()
                                Send("{5}" & id)
                                Return Take(HIK.ASMES.CommandType.ClientResponse, 1000)?(0) = id & ":" & If(wanted, "1", "0")
                            End Function)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        C.BaglantiyiKes()
    End Sub
End Class
