' Stands in for the FX web service (SOAP 1.1, document/literal wrapped, namespace
' http://tempuri.org/, over HttpListener at the URL in the program's My.Settings) and for the
' relay/price server (Relay.vb, at FXDB.DPEServer:PortNo).
' Usage: mono FXServer.exe [datafile] [--http PORT]
'   datafile defaults to FXServer.xml beside the exe, PORT to 8791.
'   A console line "CODE BID ASK" sets that MetaCode's feed price and broadcasts it.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Loads the data file into Store, answers SOAP posts on a background HttpListener thread, starts
''' Relay on the first server's port with the stored bid/ask prices if any server is listed, then
''' reads console lines of CODE BID ASK to change a price in Store under Store.Lock and in Relay.
''' Each request is dispatched by the SOAP body element's local name to a public instance method
''' declared on Service, with parameters matched to child elements by name and missing ones
''' defaulted, and the call runs under Store.Lock with a Service built from the AuthHeader DBName.
''' Any exception from a request comes back as a soap:Server fault with status 500.
''' </summary>
Module Program
    Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Serializers As New Dictionary(Of String, XmlSerializer)

    Sub Main(ByVal args As String())
        Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FXServer.xml")
        Dim port As Integer = 8791
        Dim i As Integer = 0
        While i < args.Length
            If args(i) = "--http" AndAlso i + 1 < args.Length Then
                port = CInt(args(i + 1)) : i += 1
            Else
                file = Path.GetFullPath(args(i))
            End If
            i += 1
        End While
        Store.Load(file)

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim th As New Thread(Sub() Serve(listener)) With {.IsBackground = True}
        th.Start()
        Console.WriteLine("FXServer: data {0}, web service http://127.0.0.1:{1}/", file, port)

        Dim prices As New Dictionary(Of String, Double())
        For Each p In Store.Data.Prices
            prices(p.Code) = New Double() {p.Bid, p.Ask}
        Next
        If Store.Data.Servers.Count > 0 Then
            Relay.Start(Store.Data.Servers(0).PortNo, prices)
            Console.WriteLine("FXServer: relay on 127.0.0.1:{0}", Store.Data.Servers(0).PortNo)
        End If

        Dim line As String = Console.ReadLine()
        While line IsNot Nothing
            Dim f = line.Split(New Char() {" "c, ChrW(9)}, StringSplitOptions.RemoveEmptyEntries)
            Dim bid, ask As Double
            If f.Length = 3 AndAlso Double.TryParse(f(1), NumberStyles.Float, CultureInfo.InvariantCulture, bid) AndAlso
               Double.TryParse(f(2), NumberStyles.Float, CultureInfo.InvariantCulture, ask) Then
                SyncLock Store.Lock
                    Store.SetPrice(f(0), bid, ask)
                End SyncLock
                Relay.SetPrice(f(0), bid, ask)
            ElseIf f.Length > 0 Then
                Console.WriteLine("usage: CODE BID ASK")
            End If
            line = Console.ReadLine()
        End While
        ' Standard input closed: keep serving until killed.
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Private Sub Serve(ByVal listener As HttpListener)
        While True
            Dim ctx = listener.GetContext()
            Dim body As Byte()
            Dim status As Integer = 200
            Try
                body = Handle(ctx.Request)
            Catch ex As Exception
                Dim e = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
                Console.WriteLine("fault: " & e.Message)
                status = 500
                body = Fault(e.Message)
            End Try
            Try
                ctx.Response.StatusCode = status
                ctx.Response.ContentType = "text/xml; charset=utf-8"
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            Catch ex As Exception
            End Try
        End While
    End Sub

    Private Function GetSerializer(ByVal t As Type, ByVal name As String, ByVal ns As String) As XmlSerializer
        Dim key = t.FullName & "|" & name & "|" & ns
        SyncLock Serializers
            If Not Serializers.ContainsKey(key) Then
                Serializers(key) = New XmlSerializer(t, New XmlRootAttribute(name) With {.Namespace = ns})
            End If
            Return Serializers(key)
        End SyncLock
    End Function

    ''' <summary>Reads the call (body element name, AuthHeader.DBName, parameters), runs the
    ''' Service method of that name and writes NameResponse/NameResult.</summary>
    Private Function Handle(ByVal req As HttpListenerRequest) As Byte()
        If req.HttpMethod <> "POST" Then Throw New InvalidOperationException("POST a SOAP 1.1 request")
        Dim doc As New XmlDocument()
        doc.Load(req.InputStream)
        Dim nsm As New XmlNamespaceManager(doc.NameTable)
        nsm.AddNamespace("s", SoapNs)
        Dim call_ = TryCast(doc.SelectSingleNode("/s:Envelope/s:Body/*", nsm), XmlElement)
        If call_ Is Nothing Then Throw New InvalidOperationException("no SOAP body")
        Dim name = call_.LocalName
        Dim db = doc.SelectSingleNode("/s:Envelope/s:Header/*[local-name()='AuthHeader']/*[local-name()='DBName']", nsm)
        Dim dbName = If(db Is Nothing, Nothing, db.InnerText)

        Dim mi = GetType(Service).GetMethod(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
        If mi Is Nothing Then Throw New MissingMethodException("no web method " & name)
        Dim pars = mi.GetParameters()
        Dim values(pars.Length - 1) As Object
        For k = 0 To pars.Length - 1
            Dim pt = pars(k).ParameterType, pn = pars(k).Name
            Dim el = call_.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(x) x.LocalName = pn)
            If el Is Nothing Then
                values(k) = If(pt.IsValueType, Activator.CreateInstance(pt), Nothing)
            Else
                values(k) = GetSerializer(pt, el.LocalName, el.NamespaceURI).Deserialize(New XmlNodeReader(el))
            End If
        Next
        Dim result As Object
        SyncLock Store.Lock
            result = mi.Invoke(New Service(dbName), values)
        End SyncLock

        Using ms As New MemoryStream()
            Using w = XmlWriter.Create(ms, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
                w.WriteStartElement("soap", "Envelope", SoapNs)
                w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
                w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
                w.WriteStartElement("Body", SoapNs)
                w.WriteStartElement(name & "Response", Store.Ns)
                ' A Nothing result is left out, which the proxy reads back as Nothing.
                If result IsNot Nothing Then
                    Dim xns As New XmlSerializerNamespaces()
                    xns.Add("", Store.Ns)
                    GetSerializer(mi.ReturnType, name & "Result", Store.Ns).Serialize(w, result, xns)
                End If
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
            End Using
            Return ms.ToArray()
        End Using
    End Function

    Private Function Fault(ByVal message As String) As Byte()
        Dim x = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body><soap:Fault>" &
                "<faultcode>soap:Server</faultcode><faultstring>" & System.Security.SecurityElement.Escape(If(message, "")) &
                "</faultstring></soap:Fault></soap:Body></soap:Envelope>"
        Return New UTF8Encoding(False).GetBytes(x)
    End Function
End Module
