' Holds transactions keyed by OrderId and polls the FXData service for status changes of pending
' orders. A timer fires one second after construction and then every five seconds, and each tick
' starts a thread that requests the status of pending OrderIds and writes the price and status
' into matching orders in SOLVETOR.Orders. StatusReading keeps ticks from overlapping while a
' request runs. Read pulls transactions through UI.UITransaction.ToList and merges them with Add,
' which tracks the highest OrderId seen in MaxId.
Imports System.ComponentModel
Imports System.Threading
Imports Trader.FXRemote

Public Class MyTransaction : Inherits BindingList(Of UI.UITransaction)
    Private WithEvents timer As System.Threading.Timer
    Public Sub New(ByVal ISynchronize As System.ComponentModel.ISynchronizeInvoke)
        MyBase.new()
        timer = New System.Threading.Timer(Sub() OnReadStatus(), Nothing, 1000, 5000)
        Me.ISynchronize = ISynchronize
    End Sub

#Region "MaxId"
    Private _MaxId As Integer
    Public ReadOnly Property MaxId As Integer
        Get
            Return _MaxId
        End Get
    End Property
#End Region

#Region "Read Status"

    Public Function GetPendingIDS() As String
        Dim ids As String = ""
        ' Only rows still in Bekliyor status are sent. For OrderIds 12 and 15 the result is
        ' "12,15", and with none pending it is empty, which makes ReadStatus skip the request.
        Dim itms = Me.ToList().FindAll(Function(f) f.StatusId = OrderStatus.Bekliyor).Select(Of Integer)(Function(f) f.OrderId).ToArray
        For Each itm In itms
            If Not ids = "" Then ids += ","
            ids += itm.ToString.Trim
        Next
        Return ids
    End Function

    Private StatusReading As Boolean
    Public Sub OnReadStatus()
        If StatusReading Then Exit Sub
        StatusReading = True
        Dim th As New Thread(Sub() ReadStatus())
        th.Start()
    End Sub

    Public Function ReadStatus()
        If Not GetPendingIDS() = "" Then
            Try
                Dim SatusStr As String = ""
                Dim Orders As String = GetPendingIDS()
                Using fx As New FXData()
                    fx.AuthHeaderValue = Program.Authentication
                    SatusStr = fx.GetStatus(Orders)
                    If Not SatusStr.Trim = "" Then
                        ' Records are separated by "|" and fields by ";". Field 1 selects the
                        ' order, field 2 is its new status and field 4 is its price, so a record
                        ' with 17 in field 1 and 2 in field 2 sets order 17 to status 2.
                        For Each itm In SatusStr.Trim.Split("|")
                            If Not String.IsNullOrEmpty(itm.Trim) Then
                                Dim Id As Integer = Utils.ToNumeric(itm.Split(";")(0))
                                ' The match is made in SOLVETOR.Orders, not in this list. Ids with no
                                ' match there are ignored.
                                Dim Order = SOLVETOR.Orders.ToList().Find(Function(f) f.OrderId = Utils.ToNumeric(itm.Split(";")(1)))
                                Dim Status As Integer = Utils.ToNumeric(itm.Split(";")(2))
                                Dim Price As Integer = Utils.ToNumeric(itm.Split(";")(3))
                                If Not Order Is Nothing Then
                                    Order.Price = Utils.ToNumeric(itm.Split(";")(4))
                                    Order.StatusId = Status
                                End If
                            End If
                        Next
                    End If
                End Using
            Catch ex As Exception

            End Try
        End If
        ' This is reset outside the Try, so a failed or malformed response, whose exception is
        ' swallowed, never leaves polling blocked.
        StatusReading = False
    End Function

#End Region

#Region "Create Trans"
    Public Overloads Sub Add(ByVal Itm As UI.UITransaction)
        Dim MatchItem = Function(f As UI.UITransaction) f.OrderId = Itm.OrderId
        Dim index As Integer = 0
        index = Me.ToList().FindIndex(MatchItem)
        If index = -1 Then
            MyBase.Add(Itm)
            ' MaxId only rises when a row is new; updating an existing order leaves it unchanged.
            If Itm.OrderId > MaxId Then
                _MaxId = Itm.OrderId
            End If
        Else
            Me.Item(index).Update(Itm)
        End If
    End Sub


    Public Sub Read()
        Dim list As New List(Of UI.UITransaction)
        list.AddRange(Trader.UI.UITransaction.ToList(MaxId))

        For Each itm In list
            Add(itm)
        Next
        Me.ToList().RemoveAll(Function(e) Not list.Exists(Function(N) N.OrderId = e.OrderId))
        list = Nothing
    End Sub
#End Region

End Class
