' Stand-in for the PelvirioWebData SOAP service (http://www.webdata.example/webservices/webdata.asmx),
' which cannot be had here: a small SOAP 1.1 server on 127.0.0.1 that answers the 17 operations of
' the ObveVan proxy from webdata.xml. It answers a request sent to it directly and one sent to it
' as an HTTP proxy (a request line with the absolute URL) alike, since only SOAPAction and the body
' are read.
Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Linq

Public Class SoapServer
    Private Const Ns As String = "http://tempuri.org/PelvirioWebData/PelvirioWebData"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly data As XElement
    Private ReadOnly listener As TcpListener

    ''' <summary>The port listened on; port 0 at creation picks a free one.</summary>
    Public ReadOnly Property Port As Integer

    Public Sub New(ByVal dataFile As String, ByVal port As Integer)
        data = XElement.Load(dataFile)
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Me.Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        Dim acceptThread As New Thread(AddressOf AcceptLoop)
        acceptThread.IsBackground = True
        acceptThread.Start()
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim client As TcpClient = listener.AcceptTcpClient()
                ThreadPool.QueueUserWorkItem(Sub(state) Serve(client))
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>Answers one request, then closes the connection.</summary>
    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim line As String = ReadLine(stream)
            Do
                line = ReadLine(stream)
                If line = "" Then Exit Do
                Dim colon = line.IndexOf(":"c)
                If colon > 0 Then headers(line.Substring(0, colon).Trim) = line.Substring(colon + 1).Trim
            Loop
            If headers.ContainsKey("Expect") Then Send(stream, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            ' Only a Content-Length body is read. A chunked request body is left unread and the
            ' request gets a fault, whereas HTTP/1.1 requires servers to accept chunked bodies.
            Dim length As Integer = If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0)
            Dim body(length - 1) As Byte
            Dim read As Integer = 0
            While read < length
                Dim n = stream.Read(body, read, length - read)
                If n = 0 Then Exit While
                read += n
            End While

            Dim status As String = "200 OK"
            Dim reply As XElement
            Try
                Dim action As String = If(headers.ContainsKey("SOAPAction"), headers("SOAPAction"), "").Trim(""""c)
                Dim operation As String = action.Substring(action.LastIndexOf("/"c) + 1)
                Dim request As XElement = XDocument.Parse(Encoding.UTF8.GetString(body, 0, read)).Descendants(XName.Get(operation, Ns)).First()
                reply = New XElement(XName.Get(operation & "Response", Ns), Answer(operation, request))
            Catch ex As Exception
                status = "500 Internal Server Error"
                reply = New XElement(XName.Get("Fault", SoapNs), New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            End Try
            Dim envelope As New XElement(XName.Get("Envelope", SoapNs), New XAttribute(XNamespace.Xmlns + "soap", SoapNs), New XElement(XName.Get("Body", SoapNs), reply))
            Dim content As Byte() = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & envelope.ToString(SaveOptions.DisableFormatting))
            Send(stream, "HTTP/1.1 " & status & vbCrLf & "Content-Type: text/xml; charset=utf-8" & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(content, 0, content.Length)
        End Using
    End Sub

    Private Shared Function ReadLine(ByVal stream As NetworkStream) As String
        Dim bytes As New List(Of Byte)
        Do
            Dim b As Integer = stream.ReadByte()
            If b < 0 OrElse b = 10 Then Exit Do
            If b <> 13 Then bytes.Add(CByte(b))
        Loop
        Return Encoding.ASCII.GetString(bytes.ToArray)
    End Function

    Private Shared Sub Send(ByVal stream As NetworkStream, ByVal text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>The children of the wrapped response element of one operation.</summary>
    Private Function Answer(ByVal operation As String, ByVal request As XElement) As XElement()
        Dim arg = Function(name As String) CStr(request.Element(XName.Get(name, Ns)))
        Dim result As String
        SyncLock data
            Select Case operation
                Case "GetFlightClassAndCabinName"
                    Dim flightClass = FlightClassOf(arg("Carrier"), arg("ClassIndicator"))
                    Return {New XElement(XName.Get("flightClassName", Ns), Attr(flightClass, "Name")),
                            New XElement(XName.Get("cabinName", Ns), Attr(flightClass, "Cabin"))}
                Case "GetFlightClassName"
                    result = Attr(FlightClassOf(arg("Carrier"), arg("ClassIndicator")), "Name")
                Case "GetCarrierHost"
                    result = Attr(Find("Carrier", arg("Carrier")), "Host")
                Case "GetCarrierDecode"
                    result = Attr(Find("Carrier", arg("Carrier")), "Name")
                Case "GetEquipmentDecode"
                    result = Attr(Find("Equipment", arg("Code")), "Name")
                Case "GetHotelChainDecode"
                    result = Attr(Find("HotelChain", arg("Code")), If(XmlConvert.ToBoolean(arg("LongName")), "LongName", "ShortName"))
                Case "GetCarVendorDecode"
                    result = Attr(Find("CarVendor", arg("Code")), If(XmlConvert.ToBoolean(arg("LongName")), "LongName", "ShortName"))
                Case "GetCarTypeDecode"
                    result = Attr(data.Elements("CarType").FirstOrDefault(Function(c) c.@Code = arg("Code") AndAlso c.@Type = arg("Type")), "Name")
                Case "GetTravelPortDecoded"
                    result = Attr(Find("TravelPort", arg("Code")), "Name")
                Case "GetCityPortDecoded"
                    result = Attr(Find("CityPort", arg("Code")), "Name")
                Case "GetCityFromTravelPortDecode"
                    result = Attr(Find("CityPort", Attr(Find("TravelPort", arg("Code")), "City")), "Name")
                Case "GetCountryCodeFromTravelOrCityPort"
                    result = Attr(If(Find("TravelPort", arg("code")), Find("CityPort", arg("code"))), "Country")
                Case "isPCCAuthorised", "isPCCAuthorisedWithResponse"
                    ' A licence check: the stand-in always refuses.
                    result = "False"
                Case "TrackTelMeFareFinder"
                    Dim fare = Function(name As String) Decimal.Parse(arg(name), CultureInfo.InvariantCulture)
                    data.Add(New XElement("FareReport", From name In {"pcc", "recloc", "currency", "storedFare", "bestFareSameFlight", "bestFareSameDay"} Select New XAttribute(name, arg(name))))
                    result = XmlConvert.ToString(fare("bestFareSameFlight") < fare("storedFare") OrElse fare("bestFareSameDay") < fare("storedFare"))
                Case "UpdateFlightClassNames"
                    Dim changed As New List(Of String)
                    For Each update In XElement.Parse(arg("xml")).Descendants("Class")
                        Dim carrier = If(Find("Carrier", update.@Carrier), AddTo(data, New XElement("Carrier", New XAttribute("Code", update.@Carrier))))
                        Dim flightClass = If(FlightClassOf(update.@Carrier, update.@Indicator), AddTo(carrier, New XElement("Class", New XAttribute("Indicator", update.@Indicator))))
                        flightClass.SetAttributeValue("Name", update.@Name)
                        flightClass.SetAttributeValue("Cabin", If(update.@Cabin, flightClass.@Cabin))
                        changed.Add(update.@Carrier & "/" & update.@Indicator & "=" & update.@Name)
                    Next
                    result = String.Join(";", changed)
                Case "UpdateHostedCarriers"
                    Dim changed As New List(Of String)
                    For Each update In XElement.Parse(arg("xml")).Descendants("Carrier")
                        Dim carrier = If(Find("Carrier", update.@Code), AddTo(data, New XElement("Carrier", New XAttribute("Code", update.@Code))))
                        carrier.SetAttributeValue("Host", update.@Host)
                        changed.Add(update.@Code & "=" & update.@Host)
                    Next
                    result = String.Join(";", changed)
                Case Else
                    Throw New InvalidOperationException("Unknown operation " & operation)
            End Select
        End SyncLock
        Return {New XElement(XName.Get(operation & "Result", Ns), result)}
    End Function

    Private Function Find(ByVal kind As String, ByVal code As String) As XElement
        Return data.Elements(kind).FirstOrDefault(Function(e) e.@Code = code)
    End Function

    Private Function FlightClassOf(ByVal carrier As String, ByVal indicator As String) As XElement
        Dim carrierElement = Find("Carrier", carrier)
        If carrierElement Is Nothing Then Return Nothing
        Return carrierElement.Elements("Class").FirstOrDefault(Function(c) c.@Indicator = indicator)
    End Function

    ''' <summary>An attribute's value; "" for an unknown code or a missing attribute.</summary>
    Private Shared Function Attr(ByVal element As XElement, ByVal name As String) As String
        If element Is Nothing OrElse element.Attribute(name) Is Nothing Then Return ""
        Return element.Attribute(name).Value
    End Function

    Private Shared Function AddTo(ByVal parent As XElement, ByVal child As XElement) As XElement
        parent.Add(child)
        Return child
    End Function
End Class
