Imports System.Reflection
Imports Trader
Imports HIK.ASMES

''' <summary>
''' The program is the sample provider (5001, Id 1); the sample trader (5002, Id 2), its friend, is
''' a raw socket client in the test.
''' </summary>
Public Class MessagingTests
    Private Shared ReadOnly Property History As String
        Get
            ' Each friend's history is kept under the member's Messages folder and is named after
            ' the friend's terminal number.
            Return Program.UserFolder & "Messages\5002.msg"
        End Get
    End Property

    Private Shared Function Begin() As StandIn
        ' The folder is created and the old history deleted, so every test starts with no saved
        ' messages.
        Dim s = Ui.Begin()
        IO.Directory.CreateDirectory(Program.UserFolder & "Messages\")
        If IO.File.Exists(History) Then IO.File.Delete(History)
        Return s
    End Function

    Private Shared Function Trader2() As Trader.UI.UIFriend
        ' The sample trader is the friend with ClientId 2.
        Return SOLVETOR.Friends.ToList.Find(Function(f) f.ClientId = 2)
    End Function

    <Fact>
    Public Sub FriendsShowTheirOnlineState()
        Using s = Begin()
            Dim g As New GridFriends With {.AllowMenu = True, .Datasource = SOLVETOR.Friends}
            Using Host(g)
                Dim row = RowOf(g, Function(r) r.ClientId = 2)
                Assert.Equal("5002", g.View.GetRowCellValue(row, "Terminal"))
                ' A chat window opened and closed before must not keep the state from changing.
                Dim c As New ChatForm(Trader2)
                c.Show()
                c.Close()
                Using trader As New RawMember(s, 2)
                    ' Connecting as member 2 must turn the row's Status on. Disposing the
                    ' connection must turn it off again, each within 12000.
                    Assert.True(Pump.WaitFor(Function() CBool(g.View.GetRowCellValue(row, "Status")), 12000))
                End Using
                Assert.True(Pump.WaitFor(Function() Not CBool(g.View.GetRowCellValue(row, "Status")), 12000))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ChatWindowSendsShowsAndSaves()
        Using s = Begin(), trader As New RawMember(s, 2)
            ' One saved line, written as terminal;id;nick;date;message, must become the chat's
            ' first row.
            IO.File.WriteAllText(History, "5002;2;TRADER1;" & New Date(2026, 1, 2, 10, 0, 0).ToString & ";Günaydın" & vbCrLf)
            Dim g As New GridFriends With {.AllowMenu = True, .Datasource = SOLVETOR.Friends}
            Using Host(g)
                g.View.FocusedRowHandle = RowOf(g, Function(r) r.ClientId = 2)
                ' The grid's private double-click handler opens the chat for the focused friend,
                ' just as a double-click does.
                GetType(Trader.GridControl).GetMethod("View_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {g.View, EventArgs.Empty})
                Dim c = Application.OpenForms.OfType(Of ChatForm).Single
                Assert.Equal("Günaydın", c.View.GetRowCellValue(0, "Message"))
                Assert.Equal("G", c.View.Columns("SendDate").DisplayFormat.FormatString)
                ' Send is turned on once the friend is seen online.
                Assert.True(Pump.WaitFor(Function() c.BtnSend.Enabled))

                c.TxtMessage.Text = "Merhaba, şöyle bir fiyat çıkar mı?"
                ' Typing raises MessageWrite "1|2|1", from member 1 to member 2 with typing on.
                Assert.True(trader.WaitFor(CommandType.MessageWrite, "1|2|1"))
                c.BtnSend.PerformClick()
                ' The message reaches the trader as from|to|text| and is added as the chat's
                ' second row and as the last line of the history file.
                Assert.True(trader.WaitFor(CommandType.Message, "1|2|Merhaba, şöyle bir fiyat çıkar mı?|"))
                Assert.Equal(2, c.View.RowCount)
                Assert.EndsWith(";Merhaba, şöyle bir fiyat çıkar mı?", IO.File.ReadAllLines(History).Last)

                ' The trader's typing notice changes the chat window's title.
                trader.Send(CommandType.MessageWrite, "2|1|1")
                Assert.True(Pump.WaitFor(Function() c.Text.EndsWith("Yazıyor....")))
                c.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub IncomingMessageAlertsInSimpleModeAndOpensTheChat()
        Using s = Begin(), trader As New RawMember(s, 2)
            ' The form is only hidden afterwards: closing it closes the program (Program.Close).
            Dim f As New DFSimpleForm
            f.Show()
            If True Then
                ' The alert control is read from Program's private shared _MessageAlert field, and
                ' its list is cleared so exactly one new alert can be counted.
                Dim alerts = CType(GetType(Program).GetField("_MessageAlert", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), DevExpress.XtraBars.Alerter.AlertControl).AlertFormList
                alerts.Clear()
                ' The message is sent only after member 1 shows as online.
                Assert.True(trader.IsOnline(1, True))
                trader.Send(CommandType.Message, "2|1|Selam, kur nedir?")
                Assert.True(Pump.WaitFor(Function() alerts.Count = 1))
                Assert.EndsWith(";Selam, kur nedir?", IO.File.ReadAllLines(History).Last)
                ' An incoming message marks the sending friend as New.
                Assert.True(Trader2.[New])

                ' Clicking the alert's label opens the chat, and its last row is the incoming
                ' message.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(alerts(0).Controls.OfType(Of Label).First, {EventArgs.Empty})
                Dim c = Application.OpenForms.OfType(Of ChatForm).Single
                Assert.Equal("Selam, kur nedir?", c.View.GetRowCellValue(c.View.RowCount - 1, "Message"))
                c.Close()
                f.Hide()
            End If
        End Using
    End Sub

    <Fact>
    Public Sub StrangersAreDroppedAndSendStaysOffWhileOffline()
        Using s = Begin()
            ' New is cleared first, so the check below sees only what the stranger's message
            ' caused.
            Trader2.[New] = False
            Using stranger As New RawMember(s, 99)
                ' Member 99 isn't a friend of member 1, so its message must neither create a
                ' history file nor mark any friend as New.
                Assert.True(stranger.IsOnline(1, True))
                stranger.Send(CommandType.Message, "99|1|Tanımadığın biri")
                ' There is nothing to wait for, so the condition is never true and the full 1500
                ' passes.
                Pump.WaitFor(Function() False, 1500)
            End Using
            Assert.False(IO.File.Exists(History))
            Assert.DoesNotContain(SOLVETOR.Friends, Function(f) f.[New])

            ' With the trader offline, the chat keeps both the message box and Send turned off.
            Using c As New ChatForm(Trader2)
                c.Show()
                Pump.WaitFor(Function() False, 1500)
                Assert.False(c.BtnSend.Enabled)
                Assert.False(c.TxtMessage.Enabled)
            End Using
        End Using
    End Sub
End Class
