' Keeps three in-memory collections in step with their UI source lists and tracks the online
' status of friends. MyProvider, MyClients and MyFriends each copy their source and merge entries
' by key, so existing objects are updated in place. They then drop entries the source no longer
' has, and a Boolean flag turns away a Read that starts while another is still running. MyProvider
' and MyFriends also refresh from timers. MyFriends sends status requests through SocketMessage
' and applies the replies that arrive through Socket.ClientStatusRecived until it is disposed.
Imports System.Threading

Public Class MyProvider
    Inherits BindingList(Of UI.UIProvider)
    ''' <summary>
    ''' The callback runs on a thread-pool thread, first after one second and then every minute,
    ''' whether or not anyone calls Read.
    ''' </summary>
    Dim WithEvents timer As New Timer(Sub(state) Read(), Nothing, 1000, 60000)

    Public Sub New(ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
    End Sub

    Private IsRead As Boolean
    Public Sub Read()
        ' Skips a call that arrives while a previous Read, for example one started by a timer
        ' tick, is still in progress.
        If IsRead Then Return
        IsRead = True
        Try
            Dim index As Integer = 0
            Dim tmp As New List(Of UI.UIProvider)
            tmp.AddRange(UI.UIProvider.ToList)
            For Each p In tmp
                ' Providers are matched on the pair ProviderId and ProductId, so one provider
                ' appears once for each product.
                index = Me.ToList.FindIndex(Function(f As UI.UIProvider) f.ProviderId = p.ProviderId And f.ProductId = p.ProductId)
                If index = -1 Then
                    Add(p)
                Else
                    Me(index).Update(p)
                End If
            Next
            Me.FastRemoveAll(Function(N) Not tmp.ToList.Exists(Function(f) f.ProviderId = N.ProviderId And f.ProductId = N.ProductId))

            tmp = Nothing
        Catch ex As Exception
        End Try
        ' Cleared outside the Try so that a failing read does not block every later one.
        IsRead = False
    End Sub


End Class

Public Class MyClients
    Inherits List(Of UI.UIClient)
    Implements IDisposable

    ''' <summary>
    ''' Replaces List.Add with a merge: an existing Id is updated in place instead of being added
    ''' twice.
    ''' </summary>
    Public Overloads Sub Add(Item As UI.UIClient)
        Dim index As Integer = 0
        index = Me.ToList.FindIndex(Function(f As UI.UIClient) f.Id = Item.Id)
        If index = -1 Then
            MyBase.Add(Item)
        Else
            Me.Item(index).Update(Item)
        End If
    End Sub

    Private IsRead As Boolean
    Public Sub Read()
        If IsRead Then Return
        IsRead = True
        Try
            Dim tmp As New List(Of UI.UIClient)
            tmp.AddRange(UI.UIClient.ToList)
            For Each p In tmp
                Add(p)
            Next
            Me.RemoveAll(Function(N) Not tmp.ToList.Exists(Function(f) f.Id = N.Id))

            tmp = Nothing
        Catch ex As Exception
        End Try
        IsRead = False
    End Sub

    ''' <summary>
    ''' Each client is saved one by one right after its flag is set.
    ''' </summary>
    Public Sub SetCheckOrder(Value As Boolean)
        For Each c In Me
            c.CheckOrder = Value
            c.Save()
        Next
    End Sub

    Private disposedValue As Boolean        ' To detect redundant calls

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class



Public Class MyFriends
    Inherits BindingList(Of UI.UIFriend)
    Implements IDisposable
    ''' <summary>
    ''' Requests status every ten seconds, starting ten seconds after construction.
    ''' </summary>
    Dim WithEvents timer As New Timer(Sub(state) GetStatus(), Nothing, 10000, 10000)

    Public Sub New(ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        Me.ISynchronize = ISynchronize
        ' Replies to the status requests sent by GetStatus arrive through this event and are
        ' applied in StatusRecived.
        AddHandler Socket.ClientStatusRecived, AddressOf StatusRecived
    End Sub

    Public Overloads Sub Add(Item As UI.UIFriend)
        Dim index As Integer = 0
        index = Me.ToList.FindIndex(Function(f As UI.UIFriend) f.ClientId = Item.ClientId)
        If index = -1 Then
            MyBase.Add(Item)
        Else
            Me(index).Update(Item)
        End If

    End Sub

    Private IsRead As Boolean
    Public Sub Read()
        If IsRead Then Return
        IsRead = True
        Try
            Dim tmp As New List(Of UI.UIFriend)
            tmp.AddRange(UI.UIFriend.ToList)
            For Each p In tmp
                Add(p)
            Next
            Me.FastRemoveAll(Function(N) Not tmp.ToList.Exists(Function(f) f.ClientId = N.ClientId))

            tmp = Nothing
        Catch ex As Exception
        End Try
        ' Runs even when reconciling failed, so status is still requested for whatever friends the
        ' list holds.
        GetStatus()
        IsRead = False
    End Sub

    Public Sub GetStatus()


        Using msg As New SocketMessage
            msg.Command = HIK.ASMES.CommandType.ClientStatus
            ' Sends every current ClientId in one request; with an empty list the arg array is
            ' empty.
            msg.arg = Me.Select(Function(f As UI.UIFriend) f.ClientId.ToString).ToArray
            msg.SendWithThread()
        End Using
    End Sub

    Public Sub GetStatusForClient(ClientId As Integer)

        Using msg As New SocketMessage
            msg.Command = HIK.ASMES.CommandType.ClientStatus
            msg.arg = New String() {ClientId.ToString}
            msg.SendWithThread()
        End Using

    End Sub

    Private Sub StatusRecived(msg As SocketMessage)
        For Each arg In msg.arg
            Try
                ' Each entry is read as id:status, so "42:away" sets Status to "away" on the
                ' friend with ClientId 42. An unknown id is ignored, and a malformed entry throws
                ' into the per-entry Catch so the remaining entries still apply.
                Dim tmp() = arg.Split(":")
                Dim index = Me.ToList.FindIndex(Function(f As UI.UIFriend) f.ClientId = tmp(0))
                If index <> -1 Then
                    Me(index).Status = tmp(1)
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub


    Private disposedValue As Boolean        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Shadows Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Stopping the timer and unhooking the event ends both sources of callbacks into
                ' this list.
                timer.Dispose()
                RemoveHandler Socket.ClientStatusRecived, AddressOf StatusRecived
                timer = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


End Class
