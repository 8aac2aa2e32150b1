' Stands in for the FX web service's methods (FXRemote.FXData): each public method here answers
' the web method of the same name from the data of the company named in AuthHeader.DBName.
' Parameter names are the element names the proxy sends.
Imports System.Globalization

''' <summary>
''' Each instance works on the Company that Store.Find returns for its dbName; when none matches, it
''' uses a new Company of that name, which is never added to Store.Data, so Store.Save does not
''' write the changes made to it. Every write edits the company's in-memory lists and then calls
''' Store.Save. New rows get an Id one above the largest in their list, and Upsert replaces a row
''' whose Id matches or fails when none does. Reads fill in names and codes by looking up members,
''' groups and parities by Id.
''' </summary>
Public Class Service
    Private ReadOnly C As Company
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub New(ByVal dbName As String)
        C = If(Store.Find(dbName), New Company With {.DBName = dbName})
    End Sub

#Region "Helpers"
    Private Function Mem(ByVal id As Integer) As FXMember
        Return C.Members.Find(Function(m) m.Id = id)
    End Function

    Private Shared Function NextId(Of T)(ByVal list As List(Of T), ByVal id As Func(Of T, Integer)) As Integer
        Return If(list.Count = 0, 0, list.Max(id)) + 1
    End Function

    ''' <summary>Replaces the row with the same Id, or adds it with a new Id when Id is 0.</summary>
    Private Shared Function Upsert(Of T)(ByVal list As List(Of T), ByVal row As T, ByVal getId As Func(Of T, Integer), ByVal setId As Action(Of T, Integer)) As Boolean
        If getId(row) = 0 Then
            setId(row, NextId(list, getId))
            list.Add(row)
            Return True
        End If
        Dim i = list.FindIndex(Function(f) getId(f) = getId(row))
        If i < 0 Then Return False
        list(i) = row
        Return True
    End Function

    Private Function FillClient(ByVal r As FXClient) As FXClient
        Dim m = Mem(r.ClientId)
        If m IsNot Nothing Then
            r.NickName = m.NickName
            r.Terminal = m.Terminal
            If String.IsNullOrEmpty(r.Client) Then r.Client = m.CompanyName
        End If
        Dim g = C.Groups.Find(Function(f) f.Id = r.GroupId)
        r.Group = If(g Is Nothing, Nothing, g.Code)
        Return r
    End Function

    Private Function FillProduct(ByVal p As FXProduct) As FXProduct
        Dim g = C.Groups.Find(Function(f) f.Id = p.GroupId)
        Dim pr = C.Parities.Find(Function(f) f.Id = p.ParityId)
        If g IsNot Nothing Then p.Group = g.Code : p.GroupActive = g.IsActive
        If pr IsNot Nothing Then p.Parity = pr.Code
        Return p
    End Function

    ''' <summary>AccountName/ClientName are the members' NickNames; a customer's CompanyName for
    ''' customer orders; "Diger" for ClientId -1 (hedges and offline orders).</summary>
    Private Function ToTransaction(ByVal o As FXOrder) As FXTransaction
        Dim a = Mem(o.AccountId)
        Dim name As String = Nothing
        If o.ClientId = -1 Then
            name = "Diger"
        ElseIf o.IsCustomer Then
            Dim cu = C.Customers.Find(Function(f) f.Id = o.ClientId)
            If cu IsNot Nothing Then name = cu.CompanyName
        Else
            Dim m = Mem(o.ClientId)
            If m IsNot Nothing Then name = m.NickName
        End If
        Return New FXTransaction With {.OrderId = o.Id, .TicketNo = o.TicketNo, .TradeDate = o.TradeDate, .Valor = o.Valor,
            .AccountId = o.AccountId, .AccountName = If(a Is Nothing, Nothing, a.NickName), .ClientId = o.ClientId, .ClientName = name,
            .TransType = o.TransType, .OrderType = o.OrderType, .ProductId = o.ProductId, .ParityId = o.ParityId, .Parity = o.Parity,
            .Amount = o.Amount, .Factor = o.Factor, .Price = o.Price, .Total = o.Amount * o.Price,
            .Currency = If(String.IsNullOrEmpty(o.CurrencyB), o.CurrencyA, o.CurrencyB), .Description = o.Description, .StatusId = o.StatusId}
    End Function

    ''' <summary>The account's own orders and the orders sent to it (not its customers' ids).</summary>
    Private Function MyOrders(ByVal accountId As Integer) As IEnumerable(Of FXOrder)
        Return C.Orders.Where(Function(o) o.AccountId = accountId OrElse (o.ClientId = accountId AndAlso Not o.IsCustomer))
    End Function
#End Region

#Region "Start, login, members"
    Public Function GetVersion() As String
        Return If(Store.Data.Version, "1.0.0.0")
    End Function

    Public Function GETALLDB() As FXDB()
        Return Store.Data.Servers.ToArray()
    End Function

    Public Function ChangeDB(ByVal dbName As String) As Boolean
        Return Store.Find(dbName) IsNot Nothing
    End Function

    ''' <summary>Nothing on a wrong password, Id 0 for an unknown terminal. The password box
    ''' upper-cases what is typed, so passwords compare ignoring case.</summary>
    Public Function Login(ByVal userName As String, ByVal password As String) As FXMember
        Dim m = C.Members.Find(Function(f) f.Terminal = Trim(userName))
        If m Is Nothing Then Return New FXMember
        If Not String.Equals(m.Password, password, StringComparison.OrdinalIgnoreCase) Then Return Nothing
        Return m
    End Function

    Public Function GetDate() As Date
        Return Now
    End Function

    Public Function GetTerminal(ByVal terminal As String) As FXMember
        Return If(C.Members.Find(Function(f) f.Terminal = Trim(terminal)), New FXMember)
    End Function

    Public Function GetMember(ByVal memberId As Integer) As FXMember
        Return Mem(memberId)
    End Function

    ''' <summary>A sign-up: new Id and Terminal number; never an ExpDate.</summary>
    Public Function CreateAccount(ByVal member As FXMember) As FXMember
        If member Is Nothing Then Return Nothing
        member.Id = NextId(C.Members, Function(f) f.Id)
        member.Terminal = (Math.Max(1000, If(C.Members.Count = 0, 0, C.Members.Max(Function(f) CInt(Val(f.Terminal))))) + 1).ToString()
        If String.IsNullOrEmpty(member.Password) Then member.Password = New Random().Next(100000, 999999).ToString()
        member.ExpDate = Date.MinValue
        member.InsertDate = Now
        C.Members.Add(member)
        Store.Save()
        Return member
    End Function

    Public Function SendSms(ByVal number As String, ByVal text As String) As Boolean
        Console.WriteLine("SMS {0}: {1}", number, text)
        Return True
    End Function
#End Region

#Region "Clients and friends"
    Public Function FindMyClientTerminal(ByVal accountId As Integer, ByVal terminal As String) As Boolean
        Return C.Clients.Exists(Function(r) r.AccountId = accountId AndAlso Mem(r.ClientId) IsNot Nothing AndAlso Mem(r.ClientId).Terminal = Trim(terminal))
    End Function

    Public Function GetClientList(ByVal accountId As Integer) As FXClient()
        Return C.Clients.Where(Function(r) r.AccountId = accountId).Select(AddressOf FillClient).ToArray()
    End Function

    Public Function FindMyClients(ByVal accountId As Integer, ByVal clientId As Integer) As Boolean
        Return C.Clients.Exists(Function(r) r.AccountId = accountId AndAlso r.ClientId = clientId)
    End Function

    Public Function ClientSave(ByVal client As FXClient) As FXClient
        If client Is Nothing OrElse Mem(client.ClientId) Is Nothing Then Return Nothing
        If Not Upsert(C.Clients, client, Function(f) f.Id, Sub(f, v) f.Id = v) Then Return Nothing
        FillClient(client)
        Store.Save()
        Return client
    End Function

    Public Function ClientDelete(ByVal id As Integer) As Boolean
        If C.Clients.RemoveAll(Function(r) r.Id = id) = 0 Then Return False
        Store.Save()
        Return True
    End Function

    ''' <summary>The members linked to the account by client rows, either way round.</summary>
    Public Function GetFriendList(ByVal accountId As Integer) As FXFriend()
        Dim ids = C.Clients.Where(Function(r) r.AccountId = accountId).Select(Function(r) r.ClientId) _
            .Concat(C.Clients.Where(Function(r) r.ClientId = accountId).Select(Function(r) r.AccountId)).Distinct()
        Return ids.Select(Function(i) Mem(i)).Where(Function(m) m IsNot Nothing AndAlso m.Id <> accountId) _
            .Select(Function(m) New FXFriend With {.ClientId = m.Id, .Terminal = m.Terminal, .NickName = m.NickName, .CompanyName = m.CompanyName, .Mobile = m.Mobile}).ToArray()
    End Function
#End Region

#Region "Groups and products"
    Public Function GetGroupList(ByVal accountId As Integer) As FXGroup()
        Return C.Groups.Where(Function(g) g.AccountId = accountId).ToArray()
    End Function

    Public Function GroupSave(ByVal group As FXGroup) As FXGroup
        If group Is Nothing Then Return Nothing
        If group.Id = 0 Then group.InsertDate = Now
        If Not Upsert(C.Groups, group, Function(f) f.Id, Sub(f, v) f.Id = v) Then Return Nothing
        Store.Save()
        Return group
    End Function

    Public Function GroupInUse(ByVal groupId As Integer) As Integer
        Return C.Products.Where(Function(p) p.GroupId = groupId).Count() + C.Clients.Where(Function(r) r.GroupId = groupId).Count()
    End Function

    Public Function GroupDelete(ByVal groupId As Integer) As Boolean
        If C.Groups.RemoveAll(Function(g) g.Id = groupId) = 0 Then Return False
        Store.Save()
        Return True
    End Function

    Public Function GetProductList(ByVal accountId As Integer) As FXProduct()
        Return C.Products.Where(Function(p) p.AccountId = accountId).Select(AddressOf FillProduct).ToArray()
    End Function

    Public Function FindProduct(ByVal accountId As Integer, ByVal groupId As Integer, ByVal parityId As Integer, ByVal tDay As Integer) As Boolean
        Return C.Products.Exists(Function(p) p.AccountId = accountId AndAlso p.GroupId = groupId AndAlso p.ParityId = parityId AndAlso p.TDay = tDay)
    End Function

    Public Function ProductSave(ByVal product As FXProduct) As FXProduct
        If product Is Nothing Then Return Nothing
        If Not Upsert(C.Products, product, Function(f) f.Id, Sub(f, v) f.Id = v) Then Return Nothing
        FillProduct(product)
        Store.Save()
        Return product
    End Function

    Public Function ProductDelete(ByVal id As Integer) As Boolean
        If C.Products.RemoveAll(Function(p) p.Id = id) = 0 Then Return False
        Store.Save()
        Return True
    End Function

    ''' <summary>One row per product of each provider that has the account as a client, in the
    ''' client row's group.</summary>
    Public Function GetProviders(ByVal accountId As Integer) As FXProvider()
        Dim res As New List(Of FXProvider)
        For Each r In C.Clients.Where(Function(f) f.ClientId = accountId)
            Dim prov = Mem(r.AccountId)
            Dim g = C.Groups.Find(Function(f) f.Id = r.GroupId)
            If prov Is Nothing OrElse g Is Nothing Then Continue For
            For Each p In C.Products.Where(Function(f) f.AccountId = prov.Id AndAlso f.GroupId = r.GroupId)
                Dim pr = C.Parities.Find(Function(f) f.Id = p.ParityId)
                If pr Is Nothing Then Continue For
                res.Add(New FXProvider With {.ProductId = p.Id, .ClientId = accountId, .ProviderId = prov.Id, .Provider = prov.CompanyName,
                    .ParityId = pr.Id, .Category = pr.Category, .Parity = pr.Code, .TDay = p.TDay, .BuyMarj = p.BuyMarj, .SellMarj = p.SellMarj,
                    .BuyLimit = CDec(g.BuyLimit), .SellLimit = CDec(g.SellLimit), .IsBuy = r.IsBuy, .IsSell = r.IsSell, .Currency = r.Currency,
                    .IsActive = p.IsActive AndAlso g.IsActive, .IsBlocked = r.IsBlocked})
            Next
        Next
        Return res.ToArray()
    End Function

    Public Function GetParities() As FXParity()
        Return C.Parities.OrderBy(Function(p) p.RowNo).ToArray()
    End Function
#End Region

#Region "Customers"
    Public Function GetCustomerList(ByVal accountId As Integer) As FXCustomer()
        Return C.Customers.Where(Function(f) f.AccountId = accountId).ToArray()
    End Function

    Public Function CustomerSave(ByVal customer As FXCustomer) As FXCustomer
        If customer Is Nothing Then Return Nothing
        If Not Upsert(C.Customers, customer, Function(f) f.Id, Sub(f, v) f.Id = v) Then Return Nothing
        Store.Save()
        Return customer
    End Function

    Public Function CustomerDelete(ByVal id As Integer) As Boolean
        If C.Customers.RemoveAll(Function(f) f.Id = id) = 0 Then Return False
        Store.Save()
        Return True
    End Function
#End Region

#Region "Orders"
    ''' <summary>Stores the order with a new Id and TradeDate; 0 when it cannot be stored.</summary>
    Public Function SendOrder(ByVal order As FXOrder) As Integer
        If order Is Nothing OrElse Mem(order.AccountId) Is Nothing Then Return 0
        order.Id = NextId(C.Orders, Function(f) f.Id)
        order.TradeDate = Now
        C.Orders.Add(order)
        Store.Save()
        Return order.Id
    End Function

    Public Function GetTransactionList(ByVal accountId As Integer, ByVal maxId As Integer) As FXTransaction()
        Return MyOrders(accountId).Where(Function(o) o.Id > maxId).Select(AddressOf ToTransaction).ToArray()
    End Function

    ''' <summary>Records "AccountId;OrderId;StatusId;TicketNo;Price" joined by "|", for the ids
    ''' found; "" when none is.</summary>
    Public Function GetStatus(ByVal orderIds As String) As String
        Dim recs As New List(Of String)
        For Each s In If(orderIds, "").Split(","c)
            Dim id As Integer
            If Not Integer.TryParse(s.Trim, id) Then Continue For
            Dim o = C.Orders.Find(Function(f) f.Id = id)
            If o IsNot Nothing Then recs.Add(String.Join(";", o.AccountId, o.Id, o.StatusId, o.TicketNo, o.Price.ToString(Inv)))
        Next
        Return String.Join("|", recs)
    End Function

    Public Function SetStatus(ByVal orderId As Integer, ByVal ticketNo As Integer, ByVal price As Double, ByVal statusId As Integer) As Boolean
        Dim o = C.Orders.Find(Function(f) f.Id = orderId)
        If o Is Nothing Then Return False
        o.TicketNo = ticketNo
        o.Price = CDec(price)
        o.StatusId = statusId
        Store.Save()
        Return True
    End Function

    ''' <summary>The account's orders traded on or after firstDate (yyyy-MM-dd, or any date the
    ''' invariant or tr-TR culture reads; all orders when it reads none).</summary>
    Public Function GetTransactionReports(ByVal accountId As Integer, ByVal firstDate As String) As FXTransaction()
        Dim d As Date
        If Not Date.TryParseExact(If(firstDate, "").Trim, "yyyy-MM-dd", Inv, DateTimeStyles.None, d) AndAlso
           Not Date.TryParse(firstDate, Inv, DateTimeStyles.None, d) AndAlso
           Not Date.TryParse(firstDate, New CultureInfo("tr-TR"), DateTimeStyles.None, d) Then d = Date.MinValue
        Return MyOrders(accountId).Where(Function(o) o.TradeDate >= d.Date).Select(AddressOf ToTransaction).ToArray()
    End Function

    Public Function GetTVList() As FXTV()
        Return C.TV.ToArray()
    End Function
#End Region
End Class
