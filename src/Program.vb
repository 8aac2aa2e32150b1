Imports DevExpress.XtraBars.Alerter
Imports DevExpress.LookAndFeel
Imports Trader.FXRemote
Public Class Program
    Private Shared _Authentication As AuthHeader
    Private Shared WithEvents MessageAlert As New AlertControl
    Private Shared WithEvents OrderAlert As New AlertControl
    Public Shared Property ParentForm As Form
    Public Shared Property Setting As New UserSettings
    Public Shared Property Servers As New List(Of Trader.FXRemote.FXDB)
    ''' <summary>
    ''' Finds the FXDB whose Id matches Setting.ServerID, and gives Nothing when none matches.
    ''' </summary>
    Public Shared ReadOnly Property Server As Trader.FXRemote.FXDB
        Get
            Return Servers.Find(Function(f) f.Id = Setting.ServerID)
        End Get
    End Property
    Public Shared Property Member As FXMember

    ''' <summary>
    ''' Gives DATA\&lt;terminal&gt;\ beside the executable, ending in a backslash. It is Nothing
    ''' until Member is set, so callers must check it.
    ''' </summary>
    Public Shared ReadOnly Property UserFolder As String
        Get
            If Member IsNot Nothing Then
                Return My.Application.Info.DirectoryPath & "\DATA\" & Member.Terminal & "\"
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public Shared ReadOnly Property CommonFolder As String
        Get
            Return My.Application.Info.DirectoryPath & "\DATA\"
        End Get
    End Property
    ''' <summary>
    ''' Connects the socket chat and order events once, before the first use of any Program member.
    ''' </summary>
    Shared Sub New()
        AddHandler Socket.MessageRecived, AddressOf MessageRecived
        AddHandler SocketOrder.NewOrder, AddressOf Trader.UI.UITransaction.NewOrderRecived
    End Sub
    ''' <summary>
    ''' Gives 0 while no member is logged in.
    ''' </summary>
    Public Shared ReadOnly Property AccountId As Integer
        Get
            If Member IsNot Nothing Then
                Return Member.Id
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Builds the header on first read, and every later call returns that same instance.
    ''' </summary>
    Public Shared ReadOnly Property Authentication As AuthHeader
        Get
            If _Authentication Is Nothing Then
                _Authentication = New AuthHeader With {.Username = "demo_user", .Password = "PASSWORD_PLACEHOLDER", .DBName = "FXCOMPANY"}
            End If
            Return _Authentication
        End Get
    End Property

    Public Shared ReadOnly Property SocketKey As String

        Get

            Return "SOCKET_KEY_PLACEHOLDER"
        End Get
    End Property

    Public Shared Property Trade As Boolean
    ''' <summary>
    ''' Messages can arrive off the UI thread. In that case the call is run again through
    ''' ParentForm.Invoke, so the alert code below runs only on the UI thread. ParentForm must
    ''' therefore be set before any message arrives.
    ''' </summary>
    Public Shared Sub MessageRecived(ByVal msg As ChatMessage)
        If ParentForm.InvokeRequired = False Then
            ' Only senders whose ClientId is in SOLVETOR.Friends raise an alert. Other messages
            ' are dropped.
            Dim Index As Integer = SOLVETOR.Friends.ToList.FindIndex(Function(f) f.ClientId = msg.ClientId)
            If Index <> -1 Then
                ' No alert is shown when an open form's Tag equals the sender's terminal number.
                For Each frm As Form In My.Application.OpenForms
                    If frm.Tag = msg.TerminalNo Then Exit Sub
                Next

                ' Allows at most one alert per terminal at a time.
                If MessageAlert.AlertFormList.Find(Function(f) CType(f.Info.Tag, Trader.UI.UIFriend).Terminal = msg.TerminalNo) IsNot Nothing Then Exit Sub
                ' The friend is stored as the alert's Tag. MessageAlertClick reads it back to open
                ' the chat.
                Dim Info As New DevExpress.XtraBars.Alerter.AlertInfo(msg.SenderName, msg.Message & vbNewLine & Now.ToString, "", My.Resources.Email, SOLVETOR.Friends(Index))
                SOLVETOR.Friends(Index).[New] = True
                ' Each alert closes by itself after 5000 ms.
                MessageAlert.AutoFormDelay = 5000
                MessageAlert.Show(ParentForm, Info)
                Utils.PlaySound(SoundType.NewMessage)
            End If
        Else
            ParentForm.Invoke(New MethodInvoker(Sub() MessageRecived(msg)))
        End If

    End Sub
    Private Shared Sub MessageAlertClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertClickEventArgs) Handles MessageAlert.AlertClick
        e.AlertForm.Close()
        ' Casts the Tag stored by MessageRecived and opens a chat owned by ParentForm.
        Dim frmChat As New ChatForm(CType(e.Info.Tag, Trader.UI.UIFriend))
        frmChat.Show(ParentForm)
    End Sub
    Private Shared Sub OrderAlertClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Alerter.AlertClickEventArgs) Handles OrderAlert.AlertClick
        e.AlertForm.Close()
    End Sub
    ''' <summary>
    ''' Saving needs a logged-in member, because UserSettings.Save reads Member.Terminal and
    ''' Member.Password.
    ''' </summary>
    Private Shared Sub SaveSettings()
        If Member IsNot Nothing Then Setting.Save()

    End Sub
    Public Shared ReadOnly Property Closed As Boolean
    ''' <summary>
    ''' The socket is closed first, so no more messages come in. Then the alerts are dropped, the
    ''' shared data is disposed, the settings are saved, and finally all forms close and the message
    ''' loops end.
    ''' </summary>
    Public Shared Sub Close()
        _Closed = True
        Socket.Close()
        MessageAlert = Nothing
        OrderAlert = Nothing
        SOLVETOR.DisposeAll()
        SaveSettings()
        My.Application.CloseAllForm()
        Application.ExitThread()
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Does the same shutdown as Close, but shows the reason first. The ServiceNotification option
    ''' lets the box appear even without an owning form.
    ''' </summary>
    Public Shared Sub Terminate(ByVal Message As String)
        _Closed = True
        MessageAlert = Nothing
        OrderAlert = Nothing
        Socket.Close()
        SOLVETOR.DisposeAll()
        SaveSettings()
        MessageBox.Show(Message, "FXTrader Sonlandırıldı.", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
        ' Closed as the user closes it, so that its message loop, and then the program's, end.
        ParentForm.Close()
        My.Application.CloseAllForm()
        Application.ExitThread()
        Application.Exit()
    End Sub

End Class
