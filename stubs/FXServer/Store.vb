' Stands in for the FX web service's databases and the price feed of the relay/price server:
' one XML file, read at start and written again after every change.
Imports System.IO
Imports System.Xml.Serialization

<XmlRoot("FXServer", [Namespace]:=Store.Ns), XmlType([Namespace]:=Store.Ns)>
Public Class ServerData
    ''' <summary>What GetVersion answers (the program updates itself when this is newer).</summary>
    Public Version As String = "1.0.0.0"
    ''' <summary>The company server codes (GETALLDB), one per company.</summary>
    <XmlElement("Server")> Public Servers As New List(Of FXDB)
    ''' <summary>The market feed: MetaCode with its current Bid/Ask.</summary>
    <XmlElement("Price")> Public Prices As New List(Of FeedPrice)
    <XmlElement("Company")> Public Companies As New List(Of Company)
End Class

<XmlType([Namespace]:=Store.Ns)>
Public Class FeedPrice
    <XmlAttribute> Public Code As String
    <XmlAttribute> Public Bid As Double
    <XmlAttribute> Public Ask As Double
End Class

''' <summary>One company's data, chosen by AuthHeader.DBName.</summary>
<XmlType([Namespace]:=Store.Ns)>
Public Class Company
    <XmlAttribute> Public DBName As String
    <XmlElement("Member")> Public Members As New List(Of FXMember)
    <XmlElement("Parity")> Public Parities As New List(Of FXParity)
    <XmlElement("Group")> Public Groups As New List(Of FXGroup)
    <XmlElement("Product")> Public Products As New List(Of FXProduct)
    <XmlElement("Client")> Public Clients As New List(Of FXClient)
    <XmlElement("Customer")> Public Customers As New List(Of FXCustomer)
    <XmlElement("Order")> Public Orders As New List(Of FXOrder)
    <XmlElement("TV")> Public TV As New List(Of FXTV)
End Class

Public Class Store
    Public Const Ns As String = "http://tempuri.org/"
    Public Shared ReadOnly Lock As New Object
    Public Shared Data As New ServerData
    Public Shared FilePath As String
    Private Shared ReadOnly Ser As New XmlSerializer(GetType(ServerData))

    Public Shared Sub Load(ByVal path As String)
        FilePath = path
        If File.Exists(path) Then
            Using s = File.OpenRead(path)
                Data = CType(Ser.Deserialize(s), ServerData)
            End Using
        End If
        ' No licence is ever granted: whatever the file says, no member has an ExpDate.
        For Each c In Data.Companies
            For Each m In c.Members
                m.ExpDate = Date.MinValue
            Next
        Next
    End Sub

    Public Shared Sub Save()
        Dim tmp = FilePath & ".tmp"
        Using s = File.Create(tmp)
            Ser.Serialize(s, Data)
        End Using
        If File.Exists(FilePath) Then File.Delete(FilePath)
        File.Move(tmp, FilePath)
    End Sub

    ''' <summary>The company with this DBName, or an empty one that is never saved.</summary>
    Public Shared Function Find(ByVal dbName As String) As Company
        Return Data.Companies.Find(Function(c) String.Equals(c.DBName, dbName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Shared Sub SetPrice(ByVal code As String, ByVal bid As Double, ByVal ask As Double)
        Dim p = Data.Prices.Find(Function(f) f.Code = code)
        If p Is Nothing Then
            p = New FeedPrice With {.Code = code}
            Data.Prices.Add(p)
        End If
        p.Bid = bid
        p.Ask = ask
        Save()
    End Sub
End Class
