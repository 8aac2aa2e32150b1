Imports Trader.UI
Imports DevExpress.XtraCharts
''' <summary>
''' Shared data lists live here for the whole program. Each one is created on the class's first use,
''' and most are given FrmMain.
''' </summary>
Public Class SOLVETOR

    Public Shared Property ChartData As New ChartPriceData
    Public Shared Property Meta As New MetaData(FrmMain)
    Public Shared Property Products As New MyProducts(FrmMain)
    Public Shared Property Groups As New MyGroups(FrmMain)
    Public Shared Property Providers As New MyProvider(DFLogin)
    Public Shared Property Clients As New MyClients
    Public Shared Property Friends As New MyFriends(FrmMain)
    Public Shared Property Parities As New ParityData(FrmMain)
    Public Shared Property Customers As New MyCustomers
    Public Shared Property Pozitions As New MyPositions(FrmMain)
    Public Shared Property BalanceSheet As New MyBalanceSheet(FrmMain)
    Public Shared Property OpenOrders As New Trader.UI.OpenOrders(FrmMain)
    Public Shared Property Orders As New MyTransaction(DFLogin)
    Public Shared Property MyBoard As New MyBoard(FrmMain)
    Public Shared Property FXTvList As New MyTvList
    ''' <summary>
    ''' Keeps its default value until a full RetriveData run finishes.
    ''' </summary>
    Public Shared ReadOnly Property LastDate As Date

    ''' <summary>
    ''' Starts RetriveData on a new thread and returns at once. LastDate changing is the only sign
    ''' that the read has ended.
    ''' </summary>
    Public Shared Sub Read()
        Dim Thread As New Threading.Thread(AddressOf RetriveData)
        Thread.Start()

    End Sub
    ''' <summary>
    ''' Reads the lists one after another in this order. An exception in any Read stops the later
    ''' ones, and LastDate is then not set.
    ''' </summary>
    Public Shared Sub RetriveData()
        Parities.Read()
        Products.Read()
        Groups.Read()
        Providers.Read()
        Clients.Read()
        Friends.Read()
        Customers.Read()
        Orders.Read()
        FXTvList.Read()
        _LastDate = Now


    End Sub
    ''' <summary>
    ''' Disposes each list that RetriveData reads, plus ChartData and Meta.
    ''' </summary>
    Public Shared Sub DisposeAll()
        ChartData.Dispose()
        Meta.Dispose()
        Parities.Dispose()
        Products.Dispose()
        Groups.Dispose()
        Providers.Dispose()
        Clients.Dispose()
        Friends.Dispose()
        Customers.Dispose()
        Orders.Dispose()
        FXTvList.Dispose()

    End Sub

    ''' <summary>
    ''' TL always gives 1. Any other currency uses its Currency/TL parity, taking Buy for ALIS and
    ''' Sell for every other type. For example, USD with Buy 30 and Sell 31 gives 30 for ALIS.
    ''' </summary>
    Public Shared Function GetExchangeRate(ByVal Currency As String, ByVal PriceType As OrderType) As Double
        Select Case Currency
            Case "TL"
                Return 1
            Case Else
                Dim Parity As UIParity = Parities.ToList.Find(Function(f) f.CurrencyA = Currency And f.CurrencyB = "TL")
                If Parity IsNot Nothing Then
                    If PriceType = OrderType.ALIS Then
                        Return Parity.Buy
                    Else
                        Return Parity.Sell
                    End If
                End If
                ' A currency with no TL parity gives 0.
                Return 0
        End Select
    End Function

End Class
