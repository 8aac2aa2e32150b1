' Holds one client account as shown in a property grid, with the Browsable attributes choosing the
' visible fields. It computes a spending limit from Teminat and Factor and compares it with the
' USD total of the client's entries in SOLVETOR.OpenOrders. OrderCheck uses that remaining limit,
' after netting against the existing position, to accept or refuse an order. ToList, Save and
' Delete go through the FXRemote.FXData service with Program.Authentication. Save and Delete then
' announce the change to other clients through SendClient.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel

Namespace UI
Public Class UIClient
    Implements IDisposable

    ''' <summary>
    ''' Kullanıcının gözükecek adı
    ''' </summary>
    <Browsable(True)>
    Public Property Terminal As String
    <Browsable(False)>
    Public Property Id As Integer
    <Browsable(False)>
    Public Property AccountId As Integer
    <Browsable(False)>
    Public Property ClientId As Integer
    ''' <summary>
    ''' Kullanıcının bağlı olduğu Client bilgisi
    ''' </summary>
    Public Property Client As String
    Public Property NickName As String
    <Browsable(False)>
    Public Property GroupId As Integer
    <Browsable(True)>
    Public Property [Group] As String
    ''' <summary>
    ''' Kullanıcının teminat değeri
    ''' </summary>
    <Browsable(True)>
    Public Property Teminat As Decimal
    ''' <summary>
    ''' Teminat çarpanı
    ''' </summary>
    <Browsable(True)>
    Public Property Factor As Integer

    ''' <summary>
    ''' Kullanıcının alabileceği maximum limit
    ''' </summary>
    <Browsable(True)>
    Public ReadOnly Property Limit As Decimal
        Get
            ' For example, a Teminat of 10000 with a Factor of 5 gives a Limit of 50000.
            Return Teminat * Factor
        End Get
    End Property

    ''' <summary>
    ''' Kullanıcının kullandığı USD olarak miktar
    ''' </summary>
    Public ReadOnly Property LimitUsed As Double
        Get
            ' This is recomputed on each read. Orders are matched by NickName rather than by Id,
            ' so a renamed client no longer sees its earlier orders.
            Return Math.Round((SOLVETOR.OpenOrders.Where(Function(f) f.ClientName = NickName).Sum(Function(f) f.TotalUSD)), 2)
        End Get
    End Property

    ''' <summary>
    ''' Kullanıcının kalan serbest limiti
    ''' </summary>
    Public ReadOnly Property AvaibleLimit As Double
        Get
            ' The result goes negative when used exceeds Limit.
            Return Limit - LimitUsed
        End Get
    End Property

    ''' <summary>
    ''' Kullanıcının kalan toplam limitinin yüzdesel değeri
    ''' </summary>
    Public ReadOnly Property Margin As Double
        Get
            ' Margin is the remaining share of the limit, computed by dividing AvaibleLimit by
            ' Limit with the Divide extension.
            Return AvaibleLimit.Divide(Limit)
        End Get
    End Property

    <Browsable(True)>
    Public Property Currency As String
    <Browsable(True)>
    Public Property ML As Decimal
    <Browsable(True)>
    Public Property MC As Decimal
    <Browsable(True)>
    Public Property MS As Decimal
    <Browsable(True)>
    Public Property IsBuy As Boolean
    <Browsable(True)>
    Public Property IsSell As Boolean
    <Browsable(True)>
    Public Property IsBlocked As Boolean
    <Browsable(True)>
    Public Property CheckOrder As Boolean
    <Browsable(False)>
    Public Property InsertDate As Date
    <Browsable(False)>
    Public Property IsDeleted As Boolean

#Region "Counstructors"

    Public Sub New()

    End Sub

#End Region
    ''' <summary>
    ''' An order against an open position first nets it off, and only the excess is counted. With a
    ''' position of -300, buying 500 counts 200 and buying 200 counts 0. With a position of 300,
    ''' selling 500 counts 200 and selling 200 counts 0. A flat position or a same-direction order
    ''' counts the full Amount.
    ''' </summary>
    Private Function GetFreeAmount(Code As String, OrderType As OrderType, Amount As Double) As Double
        ' This is the signed sum of Amount over this client's open orders on the given symbol.
        Dim PosAmount = SOLVETOR.OpenOrders.Where(Function(f) f.ClientName = NickName And f.Symbol = Code).Sum(Function(f) f.Amount)
        Dim FreeAmount As Double = Amount

        If OrderType = Trader.OrderType.ALIS And PosAmount < 0 Then
            FreeAmount = Amount + PosAmount
            If FreeAmount > 0 Then
                Return FreeAmount
            Else
                Return 0
            End If
        ElseIf OrderType = Trader.OrderType.SATIS And PosAmount > 0 Then
            ' The order amount is negated and added to the position. A negative result is the part
            ' that exceeds the position and is returned as a positive value.
            FreeAmount = (Amount * -1) + PosAmount
            If FreeAmount < 0 Then
                Return FreeAmount * -1
            Else
                Return 0
            End If
        Else
            Return FreeAmount
        End If
    End Function

    Public Function OrderCheck(Parity As UIParity, OrderType As OrderType, Amount As Double) As Boolean
        Try
            ' Both rates are requested with OrderType.ALIS, whatever the order's own type.
            Dim Rate = SOLVETOR.GetExchangeRate(Parity.CurrencyA, Trader.OrderType.ALIS)
            Dim UsdRate = SOLVETOR.GetExchangeRate("USD", Trader.OrderType.ALIS)
            ' The free amount is converted into CurrencyA's rate and then into USD. For example,
            ' 200 units at a rate of 30 with a USD rate of 30 gives 200.00.
            Dim TotalUSD = Math.Round((GetFreeAmount(Parity.Code, OrderType, Amount) * Rate).Divide(UsdRate), 2)
            ' The comparison is strict, so an order that would use exactly the remaining limit is
            ' refused. Any exception, such as a failed rate lookup, also returns False.
            If AvaibleLimit - TotalUSD > 0 Then
                Return True
            Else
                Return False
            End If
        Catch Ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Arguments are sent by position: the command letter, AccountId, ClientId, and then IsBuy,
    ''' IsSell and IsBlocked as "1" or "0".
    ''' </summary>
    Public Sub SendClient(Parameter As String)
        Dim Param = New List(Of String)
        Param.Add(Parameter)
        Param.Add(AccountId.ToString)
        Param.Add(ClientId.ToString)
        Param.Add(IIf(IsBuy, "1", "0").ToString)
        Param.Add(IIf(IsSell, "1", "0").ToString)
        Param.Add(IIf(IsBlocked, "1", "0").ToString)
        Using Message As SocketMessage = New SocketMessage
            Message.Command = HIK.ASMES.CommandType.ClientChanged
            Message.arg = Param.ToArray
            Message.Send()
        End Using
        Param = Nothing
    End Sub

#Region "Client Methods"

    ''' <summary>
    ''' Returns Nothing when the service returns no array. The empty Catch also yields Nothing when
    ''' the call throws.
    ''' </summary>
    Public Shared Function ToList() As List(Of UIClient)
        Try
            Using FXData As New FXRemote.FXData
                FXData.AuthHeaderValue = Program.Authentication
                Dim Clients() As FXRemote.FXClient = FXData.GetClientList(Program.AccountId)
                If Clients IsNot Nothing Then
                    Return Clients.ConvertList(Of UIClient)
                Else
                    Return Nothing
                End If
            End Using
        Catch ex As Exception

        Finally

        End Try
    End Function

    Public Function Save() As Boolean
        Try
            ' IsNew is captured before the save, because Update below may copy an assigned Id into
            ' this instance.
            Dim IsNew As Boolean = Me.Id = 0
            Using FXData As New FXRemote.FXData
                FXData.AuthHeaderValue = Program.Authentication
                If Id = 0 Then
                    ' The duplicate check runs only for new records, and shows a message box
                    ' before refusing.
                    If FXData.FindMyClients(Program.AccountId, ClientId) Then
                        MessageBox.Show("Bu Client Zaten Ekli.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If
                Dim tClientSave = FXData.ClientSave(Me.ConvertTo(Of FXRemote.FXClient))
                If tClientSave IsNot Nothing Then
                    If Not IsNew Then
                        ' Only an update of an existing client is broadcast, with "C". A newly
                        ' created client is not announced.
                        SendClient("C")
                    End If
                    ' The service's returned record is copied into this instance, which replaces
                    ' the local values.
                    Me.Update(tClientSave)
                    tClientSave = Nothing
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Delete() As Boolean
        Dim Results As Boolean = False
        Try
            Using FXData As New FXRemote.FXData
                FXData.AuthHeaderValue = Program.Authentication
                Results = FXData.ClientDelete(Me.Id)
                If Results Then
                    SendClient("R")
                End If
                If Results Then
                    ' After a successful delete, any local SOLVETOR.Friends entries for this
                    ' ClientId are removed, and "R" has already been broadcast.
                    SOLVETOR.Friends.FastRemoveAll(Function(f) f.ClientId = Me.ClientId)
                End If
            End Using
        Catch ex As Exception
            Results = False
        End Try
        Return Results
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Nothing is released here; the method only records that Dispose was called.
    ''' </summary>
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
#End Region
End Class
End Namespace
