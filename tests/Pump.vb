Imports System.Reflection

''' <summary>
''' Runs the Windows Forms side of a test: pumps messages while waiting, and answers the message
''' boxes the program shows, keeping their texts.
''' </summary>
Public Class Pump
    Public Shared ReadOnly Messages As New List(Of String)
    Private Shared WithEvents Closer As Timer

    ''' <summary>Pumps messages until the condition holds; False after the timeout.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal timeout As Integer = 10000) As Boolean
        Dim until = Now.AddMilliseconds(timeout)
        AnswerMessageBoxes()
        While Not condition()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>From now on each message box on this thread is read and closed at once.</summary>
    Public Shared Sub AnswerMessageBoxes()
        If Closer IsNot Nothing Then Return
        Closer = New Timer With {.Interval = 50}
        Closer.Start()
    End Sub

    Private Shared Sub Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim t = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                SyncLock Messages
                    Messages.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
                End SyncLock
                f.Close()
            End If
        Next
    End Sub

    Public Shared Function LastMessage() As String
        SyncLock Messages
            Return Messages.LastOrDefault
        End SyncLock
    End Function

    ''' <summary>Clicks a bar or ribbon item as its link on screen does.</summary>
    Public Shared Sub Click(ByVal item As Object)
        item.GetType.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {Nothing})
    End Sub

    ''' <summary>Raises Validated on a control, as leaving it does.</summary>
    Public Shared Sub Leave(ByVal c As Control)
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Waits until SOLVETOR.Meta has finished applying the price message it is on: MetaData drops
    ''' a message that arrives meanwhile, as a feed's overlapping tick.
    ''' </summary>
    Public Shared Sub WaitForPrices()
        Dim f = GetType(Trader.MetaData).GetField("IsPriceRunning", BindingFlags.NonPublic Or BindingFlags.Instance)
        WaitFor(Function() Not CBool(f.GetValue(Trader.SOLVETOR.Meta)))
    End Sub
End Class
