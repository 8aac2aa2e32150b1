Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Description
Imports System.Web.Services.Protocols

' The SOAP client proxy of the FX web service, written in the style of a wsdl-generated ASMX
' proxy (document/literal, wrapped, namespace http://tempuri.org/). Only the synchronous members
' the program calls; the data classes live in Reference.vb.
Namespace FXRemote

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="FXDataSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class FXData
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Holds the header sent with each call. Every operation below carries SoapHeaderAttribute
        ''' naming this field, so its current value is serialized into the SOAP header when Invoke
        ''' runs. It is a per-instance public field, so each new FXData needs it assigned before the
        ''' first call, as the forms do right after construction.
        ''' </summary>
        Public AuthHeaderValue As AuthHeader

        ''' <summary>
        ''' The class's DebuggerStepThrough attribute makes the debugger step over this and each
        ''' method body, so breakpoints belong in the callers.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The endpoint comes from the Trader_FXRemote_FXData setting, so another server is a
            ' settings change. Url can still be changed on an instance before any call.
            Me.Url = Global.Trader.My.Settings.Trader_FXRemote_FXData
        End Sub

        ''' <summary>
        ''' Takes no arguments and casts the reply's single value to String. Like every operation
        ''' here the call is synchronous: it blocks the calling thread until the reply arrives or
        ''' the protocol's Timeout ends it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetVersion() As String
            ' New Object(-1) {} is a zero-length array. Invoke needs an array even for an
            ' operation without parameters.
            Dim results() As Object = Me.Invoke("GetVersion", New Object(-1) {})
            ' results(0) holds the return value. CType passes Nothing through when the reply
            ' carries no value.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The name given to Invoke and the action string must match the service's operation
        ''' exactly, case included, because XML names are case-sensitive. GETALLDB cannot be recased
        ''' on this side alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GETALLDB", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GETALLDB() As FXDB()
            Dim results() As Object = Me.Invoke("GETALLDB", New Object(-1) {})
            ' The serializer has already built the FXDB array and CType only converts the
            ' reference. If the reply element is missing, callers get Nothing rather than an empty
            ' array.
            Return CType(results(0), FXDB())
        End Function

        ''' <summary>
        ''' In wrapped style each parameter becomes an XML element named after it, so renaming
        ''' dbName here would change the request the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ChangeDB", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ChangeDB(ByVal dbName As String) As Boolean
            ' Arguments are matched to the method's parameters by position, not by name. The
            ' compiler does not check this array against the signature.
            Dim results() As Object = Me.Invoke("ChangeDB", New Object() {dbName})
            ' CType unboxes the reply to Boolean. A result with no value converts to False rather
            ' than throwing.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Sends userName, then password, and returns the FXMember deserialized from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Login", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function Login(ByVal userName As String, ByVal password As String) As FXMember
            Dim results() As Object = Me.Invoke("Login", New Object() {userName, password})
            ' Nothing here means the reply held no member, so callers must check before reading
            ' properties.
            Return CType(results(0), FXMember)
        End Function

        ''' <summary>
        ''' The serializer turns the XML dateTime into a Date before CType sees it. No text parsing
        ''' or culture is involved on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetDate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDate() As Date
            Dim results() As Object = Me.Invoke("GetDate", New Object(-1) {})
            Return CType(results(0), Date)
        End Function

        ''' <summary>
        ''' The terminal is sent as a string, so its text passes through unchanged rather than as a
        ''' number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTerminal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTerminal(ByVal terminal As String) As FXMember
            Dim results() As Object = Me.Invoke("GetTerminal", New Object() {terminal})
            Return CType(results(0), FXMember)
        End Function

        ''' <summary>
        ''' The Integer id is boxed into the Object array, and the reply is cast to FXMember.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetMember", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetMember(ByVal memberId As Integer) As FXMember
            Dim results() As Object = Me.Invoke("GetMember", New Object() {memberId})
            Return CType(results(0), FXMember)
        End Function

        ''' <summary>
        ''' False and failure differ here. False means the service answered, while a transport error
        ''' or SOAP fault is thrown as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendSms", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SendSms(ByVal number As String, ByVal text As String) As Boolean
            Dim results() As Object = Me.Invoke("SendSms", New Object() {number, text})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Parameter order is accountId, then terminal. The array below must keep that order
        ''' because Invoke maps arguments by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindMyClientTerminal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function FindMyClientTerminal(ByVal accountId As Integer, ByVal terminal As String) As Boolean
            Dim results() As Object = Me.Invoke("FindMyClientTerminal", New Object() {accountId, terminal})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Returns the FXClient array from the reply. Callers should check for Nothing as well as
        ''' for zero length.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetClientList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetClientList(ByVal accountId As Integer) As FXClient()
            Dim results() As Object = Me.Invoke("GetClientList", New Object() {accountId})
            Return CType(results(0), FXClient())
        End Function

        ''' <summary>
        ''' Both ids are Integers, so swapping them in the array would still compile and send a
        ''' valid-looking request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindMyClients", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function FindMyClients(ByVal accountId As Integer, ByVal clientId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("FindMyClients", New Object() {accountId, clientId})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The client is serialized into the request and the reply is deserialized into a new
        ''' FXClient. Callers should keep the returned object, as DFCustomer does with CustomerSave.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientSave", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ClientSave(ByVal client As FXClient) As FXClient
            Dim results() As Object = Me.Invoke("ClientSave", New Object() {client})
            Return CType(results(0), FXClient)
        End Function

        ''' <summary>
        ''' Sends only the id and returns the service's Boolean answer. Nothing on the client side
        ''' is updated by this call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ClientDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ClientDelete(ByVal id As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ClientDelete", New Object() {id})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Same shape as the other list calls: one accountId goes in and an array of the named type
        ''' comes out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFriendList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetFriendList(ByVal accountId As Integer) As FXFriend()
            Dim results() As Object = Me.Invoke("GetFriendList", New Object() {accountId})
            Return CType(results(0), FXFriend())
        End Function

        ''' <summary>
        ''' Returns FXGroup(). The proxy keeps no copy, so each call is a fresh round trip.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetGroupList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetGroupList(ByVal accountId As Integer) As FXGroup()
            Dim results() As Object = Me.Invoke("GetGroupList", New Object() {accountId})
            Return CType(results(0), FXGroup())
        End Function

        ''' <summary>
        ''' The brackets in [group] escape the Visual Basic keyword. The parameter, and so the XML
        ''' element, is still named group.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GroupSave", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GroupSave(ByVal [group] As FXGroup) As FXGroup
            Dim results() As Object = Me.Invoke("GroupSave", New Object() {[group]})
            Return CType(results(0), FXGroup)
        End Function

        ''' <summary>
        ''' Unlike the checks that return Boolean, this one returns an Integer cast from the reply.
        ''' Its meaning is defined by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GroupInUse", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GroupInUse(ByVal groupId As Integer) As Integer
            Dim results() As Object = Me.Invoke("GroupInUse", New Object() {groupId})
            ' Same unboxing as the Boolean calls, which gives zero for a missing value.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Takes the same groupId as GroupInUse. The two are separate round trips, so the server's
        ''' data may change between them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GroupDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GroupDelete(ByVal groupId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("GroupDelete", New Object() {groupId})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Sends only accountId and returns FXProduct(). The four-key check is FindProduct below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProductList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetProductList(ByVal accountId As Integer) As FXProduct()
            Dim results() As Object = Me.Invoke("GetProductList", New Object() {accountId})
            Return CType(results(0), FXProduct())
        End Function

        ''' <summary>
        ''' Four Integers go out in the order accountId, groupId, parityId, tDay. They share a type,
        ''' so only position tells them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindProduct", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function FindProduct(ByVal accountId As Integer, ByVal groupId As Integer, ByVal parityId As Integer, ByVal tDay As Integer) As Boolean
            Dim results() As Object = Me.Invoke("FindProduct", New Object() {accountId, groupId, parityId, tDay})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The whole FXProduct is serialized, so only what the XML serializer writes for that type
        ''' reaches the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ProductSave", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ProductSave(ByVal product As FXProduct) As FXProduct
            Dim results() As Object = Me.Invoke("ProductSave", New Object() {product})
            Return CType(results(0), FXProduct)
        End Function

        ''' <summary>
        ''' Sends one id and returns the service's Boolean unchanged, like ClientDelete and
        ''' CustomerDelete.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ProductDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ProductDelete(ByVal id As Integer) As Boolean
            Dim results() As Object = Me.Invoke("ProductDelete", New Object() {id})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Follows the same accountId-in, array-out shape, cast to FXProvider().
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetProviders", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetProviders(ByVal accountId As Integer) As FXProvider()
            Dim results() As Object = Me.Invoke("GetProviders", New Object() {accountId})
            Return CType(results(0), FXProvider())
        End Function

        ''' <summary>
        ''' Takes no arguments, so it sends an empty parameter array like GetVersion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetParities", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetParities() As FXParity()
            Dim results() As Object = Me.Invoke("GetParities", New Object(-1) {})
            Return CType(results(0), FXParity())
        End Function

        ''' <summary>
        ''' The FXCustomer array comes straight from the reply, with no caching in the proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCustomerList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetCustomerList(ByVal accountId As Integer) As FXCustomer()
            Dim results() As Object = Me.Invoke("GetCustomerList", New Object() {accountId})
            Return CType(results(0), FXCustomer())
        End Function

        ''' <summary>
        ''' Sends the FXCustomer that DFCustomer builds, Id and AccountId included, and returns the
        ''' server's copy, which that form adds to SOLVETOR.Customers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerSave", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CustomerSave(ByVal customer As FXCustomer) As FXCustomer
            Dim results() As Object = Me.Invoke("CustomerSave", New Object() {customer})
            Return CType(results(0), FXCustomer)
        End Function

        ''' <summary>
        ''' Sends the customer id only. Removing the customer from SOLVETOR.Customers is up to the
        ''' caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CustomerDelete", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CustomerDelete(ByVal id As Integer) As Boolean
            Dim results() As Object = Me.Invoke("CustomerDelete", New Object() {id})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' DFCreateAccount sends a member with no Terminal set and reads Terminal from the returned
        ''' object. A Nothing reply is its failure case.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CreateAccount", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CreateAccount(ByVal member As FXMember) As FXMember
            ' The member passes through the serializer both ways, so the returned FXMember is a
            ' different object from member.
            Dim results() As Object = Me.Invoke("CreateAccount", New Object() {member})
            Return CType(results(0), FXMember)
        End Function

        ''' <summary>
        ''' The FXOrder is serialized whole. The Integer reply is cast from the boxed result, and
        ''' its meaning is set by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SendOrder", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SendOrder(ByVal order As FXOrder) As Integer
            Dim results() As Object = Me.Invoke("SendOrder", New Object() {order})
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Sends accountId and maxId as two Integers in that order and returns an FXTransaction
        ''' array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTransactionList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTransactionList(ByVal accountId As Integer, ByVal maxId As Integer) As FXTransaction()
            Dim results() As Object = Me.Invoke("GetTransactionList", New Object() {accountId, maxId})
            ' maxId is passed as given. The proxy does no paging of its own.
            Return CType(results(0), FXTransaction())
        End Function

        ''' <summary>
        ''' Order ids go out as one string and the status comes back as one string. Both formats are
        ''' defined by the service and are not checked here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetStatus(ByVal orderIds As String) As String
            Dim results() As Object = Me.Invoke("GetStatus", New Object() {orderIds})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Mixed types travel in the order orderId, ticketNo, price, statusId. Price is a Double
        ''' and is written in XML's culture-independent number form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetStatus", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SetStatus(ByVal orderId As Integer, ByVal ticketNo As Integer, ByVal price As Double, ByVal statusId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("SetStatus", New Object() {orderId, ticketNo, price, statusId})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' firstDate is sent as text, so the date format is whatever the caller builds. The proxy
        ''' neither parses nor validates it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTransactionReports", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTransactionReports(ByVal accountId As Integer, ByVal firstDate As String) As FXTransaction()
            Dim results() As Object = Me.Invoke("GetTransactionReports", New Object() {accountId, firstDate})
            Return CType(results(0), FXTransaction())
        End Function

        ''' <summary>
        ''' Takes no arguments and returns an FXTV array, or Nothing if the reply holds no array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthHeaderValue"), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTVList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTVList() As FXTV()
            Dim results() As Object = Me.Invoke("GetTVList", New Object(-1) {})
            Return CType(results(0), FXTV())
        End Function
    End Class
End Namespace
