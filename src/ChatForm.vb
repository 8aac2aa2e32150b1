' Shows one conversation with a friend by binding a grid to a ChatData for the friend's terminal.
' Typed text goes out through ChatMessage.Send and is appended to the same list that incoming
' messages reach. The caption and the input controls follow the friend's online status, and typing
' notices travel out as MessageWrite commands and come in through Socket.MessageWriting. Handlers
' that may run off the UI thread re-enter themselves through Invoke. Closing the form detaches the
' socket handlers that it and its ChatData attached.
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Public Class ChatForm
    ''' <summary>
    ''' Holds the last typing flag sent to the friend, so only changes between empty and non-empty
    ''' text are sent.
    ''' </summary>
    Dim OldStatus As Boolean
    Private ReadOnly Property BaseCaption As String
        Get
            Return ChatFriend.NickName & _
                " [" & ChatFriend.Terminal & _
                "]  " + IIf(ChatFriend.Status, "(Online)", "(Offline)")
        End Get
    End Property
    Private WithEvents Data As ChatData
    Private WithEvents ChatFriend As UI.UIFriend
    Public Sub New(ByVal [Friend] As UI.UIFriend)
        InitializeComponent()
        AddHandler Socket.MessageWriting, AddressOf Me.ReciveMessageStatus
        Me.ChatFriend = [Friend]
        Me.Text = Me.BaseCaption
        Me.Tag = [Friend].Terminal
        Me.InitForm()
    End Sub
    Sub InitForm()
        ' Called directly to set the initial enabled state and caption before any StatusChanged
        ' arrives.
        ClientStatusChanged(ChatFriend.Status)
        ' ChatData loads its history inside its constructor, before this WithEvents field is
        ' assigned, so Data_ListChanged does not fire for those rows; the FocusedEndRow call at
        ' the end scrolls to them instead.
        Data = New ChatData(ChatFriend.Terminal, Me)
        Me.Grid.DataSource = Data
        SOLVETOR.Friends.GetStatusForClient(Me.ChatFriend.ClientId)
        ChatFriend.[New] = False
        View.Format("SendDate", FormatType.DateTime, "G")
        View.Columns("SendDate").AppearanceCell.TextOptions.HAlignment = HorzAlignment.Far
        View.Columns("SendDate").AppearanceCell.ForeColor = SkinColor(CommonColors.DisabledText)
        View.Columns("SenderName").AppearanceCell.ForeColor = SkinColor(CommonColors.DisabledText)
        View.Columns("SenderName").AppearanceCell.FontStyleDelta = FontStyle.Bold
        View.Columns("Message").Visible = False
        View.FocusedEndRow()
    End Sub
    Private Sub ClientStatusChanged(ByVal Value As Boolean) Handles ChatFriend.StatusChanged
        If Me.InvokeRequired = False Then
            Me.BtnSend.Enabled = Value
            Me.TxtMessage.Enabled = Value
            If Value Then
                Me.Text = Me.BaseCaption
            Else
                Me.Text = ChatFriend.NickName & _
                    " [" & ChatFriend.Terminal & _
                    "] (Offline)"
            End If
        Else
            Me.Invoke(New MethodInvoker( _
                Sub()
                    Me.ClientStatusChanged(Value)
                End Sub))
        End If
    End Sub
    Private Sub ReciveMessageStatus(ByVal AccountId As Integer, ByVal ClientId As Integer, ByVal Value As Boolean)
        ' A notice counts only when this friend sent it to our account. SendMessageStatus uses the
        ' same layout: the sender's account first, then the recipient.
        If AccountId = Me.ChatFriend.ClientId And ClientId = Program.AccountId Then
            If Me.InvokeRequired = False Then
                If Value Then
                    Me.Text = Me.BaseCaption & " - Yazıyor...."
                Else
                    Me.Text = Me.BaseCaption
                End If
            Else
                Me.Invoke(New MethodInvoker(
                    Sub()
                        ReciveMessageStatus(AccountId, ClientId, Value)
                    End Sub))
            End If
        End If
    End Sub
    Private Sub SendMessageStatus() Handles TxtMessage.TextChanged
        ' Example: typing 'h' and then 'hi' sends a single '1', and clearing the box sends a
        ' single '0'.
        If Not String.IsNullOrEmpty(Me.TxtMessage.Text) And Not OldStatus Then
            OldStatus = True
            Using msg As New SocketMessage
                msg.Command = HIK.ASMES.CommandType.MessageWrite
                msg.arg = {Program.AccountId.ToString,
                              Me.ChatFriend.ClientId.ToString, "1"}
                msg.SendWithThread()
            End Using
        End If
        If String.IsNullOrEmpty(Me.TxtMessage.Text) And OldStatus Then
            OldStatus = False
            Using msg As New SocketMessage
                msg.Command = HIK.ASMES.CommandType.MessageWrite
                msg.arg = {Program.AccountId.ToString, Me.ChatFriend.ClientId.ToString, "0"}
                msg.SendWithThread()
            End Using
        End If
    End Sub
    Private Sub SendMessage(sender As Object, e As EventArgs) Handles BtnSend.Click
        Dim chat As New ChatMessage
        chat.TerminalNo = Me.ChatFriend.Terminal
        chat.ClientId = Me.ChatFriend.ClientId
        chat.SenderName = Member.NickName
        chat.SendDate = Now
        chat.Message = Me.TxtMessage.Text
        ' Send returns True when the socket send succeeds. Otherwise the message is not added to
        ' the list.
        If Not chat.Send Then
            MessageBox.Show("Mesajınız Gönderilemedi." & _
                            " Lütfen internet ayarlarınızı kontrol ediniz.", "", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Me.Data.Add(chat)
            ' Clearing the box raises TextChanged, so SendMessageStatus also sends the '0' typing
            ' flag.
            Me.TxtMessage.Text = Nothing
            Me.TxtMessage.Focus()
        End If
    End Sub

    Private Sub Data_ListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs) Handles Data.ListChanged
        ' Fires both for messages sent here and for those ChatData receives from the socket.
        ' Setting the state to Normal restores a minimized chat when anything arrives.
        If e.ListChangedType = ComponentModel.ListChangedType.ItemAdded Then
            Me.View.FocusedEndRow()
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Sub FormClose() Handles Me.FormClosed
        ChatFriend.Dispose()
        ' Clearing the WithEvents field stops the shared friend's StatusChanged reaching this form.
        ChatFriend = Nothing
        ' Disposing detaches ChatData from Socket.MessageRecived; without it the closed form's
        ' list would keep receiving.
        Data.Dispose()
        RemoveHandler Socket.MessageWriting, AddressOf Me.ReciveMessageStatus
        Me.Dispose(True)
        GC.Collect()
    End Sub
End Class
