' Stand-in for the catalog's web services (the Feature, Vehicle, Category, Part and Order services
' at http://ws.lordarel.com/2006/services/...HttpPort), which can't be had here. It answers the
' SOAP 1.1 document/literal requests of the operations the control calls, in the element names and
' namespaces its proxies declare, from catalog.xml beside it. Each reply is worked out from the
' request. Any user name and password is accepted: sign-in is not rebuilt and SOAP headers are
' ignored. It listens on 127.0.0.1 only and contacts no other host; the proxies keep their URLs and
' reach it as an HTTP proxy (http_proxy=http://127.0.0.1:PORT), so it takes absolute request URLs.
' The part image and system diagram links it hands out point back at it (blank image, diagram page).
' Run: mono CatalogService.exe [port]   (port 8931 by default)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports <xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
Imports <xmlns:fs="http://ws.lordarel.com/2006/services/common">
Imports <xmlns:vs="http://ws.lordarel.com/2006/services/vehicle">
Imports <xmlns:cs="http://ws.lordarel.com/2006/services/category">
Imports <xmlns:ps="http://ws.lordarel.com/2006/services/part">
Imports <xmlns:os="http://ws.lordarel.com/2006/services/order">
Imports <xmlns:ft="http://ws.lordarel.com/2006/types/feature">
Imports <xmlns:vt="http://ws.lordarel.com/2006/types/vehicle">
Imports <xmlns:ct="http://ws.lordarel.com/2006/types/category">
Imports <xmlns:cp="http://ws.lordarel.com/2006/types/commonPart">
Imports <xmlns:pt="http://ws.lordarel.com/2006/types/part">
Imports <xmlns:ot="http://ws.lordarel.com/2006/types/order">
Imports <xmlns:cm="http://ws.lordarel.com/2006/types/common">

''' <summary>
''' Main loads the catalog and base address before accepting connections, so the per-connection
''' background threads only read them; OrderCount, the one value they change, goes through
''' Interlocked. Serve reads headers byte by byte and exactly Content-Length body bytes, then sends
''' POSTs to Soap and other requests to Fetch. Soap passes the body's first element to Answer, which
''' picks the reply by local name; any exception becomes a status 500 fault. Replies are filtered by
''' vehicle: ConfigsOf finds the matching configs, and Applies keeps items without fits or whose
''' fits match every one of them, throwing AmbiguousVehicleException when only some match.
''' </summary>
Module CatalogService

    Private Cat As XElement
    Private Base As String
    Private OrderCount As Integer

    ' The members of WLVEH.Description in the order the proxy declares them.
    Private ReadOnly DescOrder As String() = Words("year make model submodel region bedLength bedType bodyNumDoors bodyType driveType mfrBodyCode wheelBase frontBrakeType rearBrakeType brakeSystem brakeABS frontSpringType rearSpringType steeringType steeringSystem engineDesignation engineVIN valves engineBase fuelDeliveryType fuelDeliverySubType fuelSystemControlType fuelSystemDesign aspiration cylinderHeadType fuelType ignitionSystemType engineMfr engineVersion transmissionType transmissionNumSpeeds transmissionControlType transmissionMfrCode transmissionMfr transmissionElecControlled")

    ' A 1x1 white GIF, the blank placeholder served for every part image.
    Private Const BlankGif As String = "R0lGODlhAQABAIAAAP///wAAACwAAAAAAQABAAACAkQBADs="

    ''' <summary>Raised when the request's vehicle leaves open an attribute an item depends on.</summary>
    Private Class AmbiguousVehicleException
        Inherits Exception
        Public ReadOnly Attribute As String
        Public Sub New(ByVal attr As String)
            MyBase.New("com.lordarel.ws._2006.services.part.AmbiguousVehicleException: ")
            Attribute = attr
        End Sub
    End Class

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8931)
        Cat = XElement.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalog.xml"))
        Base = "http://127.0.0.1:" & port & "/"
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on " & Base)
        Console.Out.Flush()
        Do
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start(listener.AcceptTcpClient())
        Loop
    End Sub

#Region "HTTP"

    ' Serves the requests of one connection (keep-alive) until the client closes it.
    Private Sub Serve(ByVal client As Object)
        Using tcp As TcpClient = client, net As NetworkStream = tcp.GetStream(), input As New BufferedStream(net)
            Try
                Do
                    Dim request As String = ReadLine(input)
                    If String.IsNullOrEmpty(request) Then Exit Do
                    Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    Dim line As String = ReadLine(input)
                    While Not String.IsNullOrEmpty(line)
                        headers(line.Substring(0, line.IndexOf(":"c))) = line.Substring(line.IndexOf(":"c) + 1).Trim()
                        line = ReadLine(input)
                    End While
                    If headers.ContainsKey("Expect") Then Send(net, "HTTP/1.1 100 Continue" & vbCrLf & vbCrLf, {})
                    Dim body(If(headers.ContainsKey("Content-Length"), CInt(headers("Content-Length")), 0) - 1) As Byte
                    Dim n As Integer = 0
                    While n < body.Length
                        Dim r As Integer = input.Read(body, n, body.Length - n)
                        If r = 0 Then Exit Do
                        n += r
                    End While
                    Dim status As String = "200 OK", type As String = "text/xml; charset=utf-8", reply As Byte()
                    Dim parts As String() = request.Split(" "c)
                    If parts(0) = "POST" Then
                        reply = Encoding.UTF8.GetBytes(Soap(Encoding.UTF8.GetString(body), status))
                    Else
                        reply = Fetch(parts(1), type, status)
                    End If
                    Send(net, "HTTP/1.1 " & status & vbCrLf & "Content-Type: " & type & vbCrLf & "Content-Length: " & reply.Length & vbCrLf & vbCrLf, reply)
                    If headers.ContainsKey("Connection") AndAlso headers("Connection").Equals("close", StringComparison.OrdinalIgnoreCase) Then Exit Do
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ' One header line without its CR LF; Nothing at the end of the stream.
    Private Function ReadLine(ByVal s As Stream) As String
        Dim bytes As New List(Of Byte)
        Dim b As Integer = s.ReadByte()
        If b < 0 Then Return Nothing
        While b >= 0 AndAlso b <> 10
            If b <> 13 Then bytes.Add(CByte(b))
            b = s.ReadByte()
        End While
        Return Encoding.ASCII.GetString(bytes.ToArray())
    End Function

    Private Sub Send(ByVal s As Stream, ByVal head As String, ByVal body As Byte())
        Dim h As Byte() = Encoding.ASCII.GetBytes(head)
        s.Write(h, 0, h.Length)
        s.Write(body, 0, body.Length)
        s.Flush()
    End Sub

    ' GET: the blank image behind every part image link, and the page behind a system diagram link.
    Private Function Fetch(ByVal target As String, ByRef type As String, ByRef status As String) As Byte()
        Dim u As New Uri(New Uri(Base), target)
        If u.AbsolutePath.StartsWith("/images/") Then
            type = "image/gif"
            Return Convert.FromBase64String(BlankGif)
        End If
        Dim id As String = (From kv In u.Query.TrimStart("?"c).Split("&"c) Let pair = kv.Split("="c) Where pair(0) = "id" AndAlso pair.Length > 1 Select pair(1)).FirstOrDefault()
        Dim d As XElement = Cat.<diagrams>.<diagram>.FirstOrDefault(Function(x) x.@id = id)
        If u.AbsolutePath = "/diagrams" AndAlso d IsNot Nothing Then
            type = "text/html; charset=utf-8"
            Return Encoding.UTF8.GetBytes(<html><body><h3><%= d.@title %></h3><%= From note In d.<note> Select <p><%= note.Value %></p> %></body></html>.ToString())
        End If
        status = "404 Not Found"
        Return {}
    End Function

#End Region

#Region "SOAP"

    ' Answers one SOAP request; a failure becomes a SOAP fault with status 500.
    Private Function Soap(ByVal text As String, ByRef status As String) As String
        Dim content As XElement
        Try
            content = Answer(XElement.Parse(text).<soap:Body>.Elements().First())
        Catch ex As Exception
            status = "500 Internal Server Error"
            Dim detail As XElement = Nothing
            If TypeOf ex Is AmbiguousVehicleException Then
                ' The control finds the attribute by the literal text "<ns7:acesAttribute>".
                Dim ns7 As XNamespace = "http://ws.lordarel.com/2006/services/part"
                detail = New XElement(ns7 + "AmbiguousVehicleException", New XAttribute(XNamespace.Xmlns + "ns7", ns7.NamespaceName),
                                      New XElement(ns7 + "acesAttribute", CType(ex, AmbiguousVehicleException).Attribute))
            End If
            content = <soap:Fault><faultcode>soap:Server</faultcode><faultstring><%= ex.Message %></faultstring><detail><%= detail %></detail></soap:Fault>
        End Try
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & <soap:Envelope><soap:Body><%= content %></soap:Body></soap:Envelope>.ToString(SaveOptions.DisableFormatting)
    End Function

    ' The response element of the operation named by the body's first element.
    Private Function Answer(ByVal op As XElement) As XElement
        Select Case op.Name.LocalName
            Case "getFeatures"
                Return <fs:getFeaturesResponse><%= From f In Words(Cat.<features>.Value) Select <fs:return><%= f %></fs:return> %></fs:getFeaturesResponse>
            Case "getServingStores"
                Return <fs:getServingStoresResponse><%= From s In Cat.<stores>.<store> Select <fs:return><ft:id><%= s.@id %></ft:id><ft:description><%= s.@description %></ft:description></fs:return> %></fs:getServingStoresResponse>
            Case "findVehicle"
                Dim veh = VehicleOf(op.<vs:vehicle>.FirstOrDefault()), attr As String = op.<vs:attribute>.Value
                Return <vs:findVehicleResponse><vs:return><vt:attribute><%= attr %></vt:attribute><%= Options(attr, veh) %></vs:return><vs:vehicle><%= VehicleContent(veh) %></vs:vehicle></vs:findVehicleResponse>
            Case "getVehicleDetails"
                Return <vs:getVehicleDetailsResponse><vs:vehicle><%= VehicleContent(Resolve(VehicleOf(op.<vs:vehicle>.FirstOrDefault()))) %></vs:vehicle></vs:getVehicleDetailsResponse>
            Case "getVehicleDescription"
                Return <vs:getVehicleDescriptionResponse><vs:return><%= Description(Resolve(VehicleOf(op.<vs:vehicle>.FirstOrDefault()))) %></vs:return></vs:getVehicleDescriptionResponse>
            Case "findVehicleSpecifications"
                Dim veh = Resolve(VehicleOf(op.<vs:vehicle>.FirstOrDefault()))
                Return <vs:findVehicleSpecificationsResponse><vs:return><%= Description(veh) %></vs:return><vs:vehicle><%= VehicleContent(veh) %></vs:vehicle></vs:findVehicleSpecificationsResponse>
            Case "getCategory"
                ' A category's subcategories that hold item types of the asked types, then its own
                ' item types of those types.
                Dim types = op.<cs:type>.Select(Function(t) t.Value).ToList()
                Dim c As XElement = Cat.<categories>...<category>.FirstOrDefault(Function(x) x.@id = op.<cs:id>.Value)
                If c Is Nothing Then Throw New Exception("No category " & op.<cs:id>.Value)
                Return <cs:getCategoryResponse><cs:return><ct:id><%= c.@id %></ct:id><ct:description><%= c.@description %></ct:description>
                           <%= From s In c.<category> Where s.DescendantsAndSelf("category").Any(Function(x) TypesOf(x).Any(Function(it) types.Contains(it.@type)))
                               Select <ct:category><ct:id><%= s.@id %></ct:id><ct:description><%= s.@description %></ct:description></ct:category> %>
                           <%= From it In TypesOf(c) Where types.Contains(it.@type) Select <ct:itemType><%= TypeContent(it, Nothing) %></ct:itemType> %>
                       </cs:return></cs:getCategoryResponse>
            Case "searchItemTypes"
                ' Item types of the asked types whose description holds every word of a search.
                Dim types = op.<cs:type>.Select(Function(t) t.Value).ToList()
                Dim searches = op.<cs:search>.Select(Function(s) Words(s.Value)).Where(Function(w) w.Length > 0).ToList()
                Return <cs:searchItemTypesResponse><%= From it In Cat.<itemTypes>.<itemType>
                                                       Where types.Contains(it.@type) AndAlso searches.Any(Function(w) w.All(Function(word) it.@description.IndexOf(word, StringComparison.OrdinalIgnoreCase) >= 0))
                                                       Select <cs:return><%= TypeContent(it, Nothing) %></cs:return> %></cs:searchItemTypesResponse>
            Case "findItemsByCategory"
                Dim types = op.<ps:type>.Select(Function(t) t.Value).ToList()
                Dim c As XElement = Cat.<categories>...<category>.FirstOrDefault(Function(x) x.@id = op.<ps:category>.Value)
                If c Is Nothing Then Throw New Exception("No category " & op.<ps:category>.Value)
                Dim configs = ConfigsOf(VehicleOf(op.<ps:vehicle>.FirstOrDefault()))
                Dim items = (From it In TypesOf(c) Where types.Contains(it.@type) From x In ItemsFor(it, Nothing, configs, op.<ps:store>.Value) Select x).ToList()
                Return <ps:findItemsByCategoryResponse><ps:return><%= items %></ps:return></ps:findItemsByCategoryResponse>
            Case "findItemsByItemType"
                Dim configs = ConfigsOf(VehicleOf(op.<ps:vehicle>.FirstOrDefault()))
                Dim items = (From r In op.<ps:item> From x In ItemsFor(ItemType(r.<pt:id>.Value), r.<pt:position>.Value, configs, op.<ps:store>.Value) Select x).ToList()
                Return <ps:findItemsByItemTypeResponse><ps:return><%= items %></ps:return></ps:findItemsByItemTypeResponse>
            Case "searchPartNumbers"
                ' By part number (the numbers holding the text), or with interchange the parts that
                ' list the number as an interchange.
                Dim key As String = op.<ps:partNumber>.Value.Trim(), store As String = op.<ps:store>.Value
                Dim found = If(op.<ps:interchange>.Value = "true",
                               Cat.<parts>.<part>.Where(Function(p) Words(p.@interchange).Contains(key, StringComparer.OrdinalIgnoreCase)),
                               Cat.<parts>.<part>.Where(Function(p) p.@number.IndexOf(key, StringComparison.OrdinalIgnoreCase) >= 0))
                Return <ps:searchPartNumbersResponse><%= From p In found Select <ps:return><%= PartContent(p, store, True) %></ps:return> %></ps:searchPartNumbersResponse>
            Case "getPriceAvailability"
                Dim store As String = op.<os:store>.Value
                Return <os:getPriceAvailabilityResponse><%= From id In op.<os:part> Let p = FindPart(id.<pt:line>.Value, id.<pt:number>.Value) Where p IsNot Nothing
                                                            Select <os:return><%= PartContent(p, store, False) %></os:return> %></os:getPriceAvailabilityResponse>
            Case "order"
                Dim store As String = op.<os:store>.Value
                Dim number As String = Date.Now.ToString("yyMMdd") & "-" & Interlocked.Increment(OrderCount).ToString("0000")
                Return <os:orderResponse>
                           <os:return><ot:type>confirmation</ot:type><ot:number><%= number %></ot:number></os:return>
                           <os:memo><%= op.<os:memo>.Value %></os:memo>
                           <%= From o In op.<os:order> Let id = o.<ot:id>.First(), p = FindPart(id.<pt:line>.Value, id.<pt:number>.Value)
                               Select <os:orderedQuantity><ot:id><pt:line><%= id.<pt:line>.Value %></pt:line><pt:number><%= id.<pt:number>.Value %></pt:number></ot:id>
                                          <ot:quantityOrdered><%= o.<ot:quantity>.Value %></ot:quantityOrdered>
                                          <ot:quantityAvailable><%= Stock(p, store, "ss") %></ot:quantityAvailable>
                                          <%= If(p Is Nothing, Nothing, <ot:buyPrice><cm:currency>USD</cm:currency><cm:amount><%= p.@buy %></cm:amount></ot:buyPrice>) %>
                                      </os:orderedQuantity> %>
                       </os:orderResponse>
            Case Else
                Throw New Exception("Unknown operation " & op.Name.LocalName)
        End Select
    End Function

#End Region

#Region "Vehicles"

    ' The attributes of a request's vehicle, as (name, id) pairs.
    Private Function VehicleOf(ByVal v As XElement) As List(Of KeyValuePair(Of String, String))
        If v Is Nothing Then Return New List(Of KeyValuePair(Of String, String))
        Return v.Elements().Select(Function(e) New KeyValuePair(Of String, String)(e.Name.LocalName, e.Value)).ToList()
    End Function

    ' The configurations that agree with every attribute of the vehicle they hold.
    Private Function ConfigsOf(ByVal veh As List(Of KeyValuePair(Of String, String))) As List(Of XElement)
        Return Cat.<vehicles>.<config>.Where(Function(c) veh.All(Function(a) c.Attribute(a.Key) Is Nothing OrElse c.Attribute(a.Key).Value = a.Value)).ToList()
    End Function

    ' The vehicle plus every attribute its configurations share (the vehicle ids left out).
    Private Function Resolve(ByVal veh As List(Of KeyValuePair(Of String, String))) As List(Of KeyValuePair(Of String, String))
        Dim configs = ConfigsOf(veh), r As New List(Of KeyValuePair(Of String, String))(veh)
        If configs.Count = 0 Then Return r
        For Each a In configs(0).Attributes()
            Dim name As String = a.Name.LocalName
            If name <> "vehicle" AndAlso name <> "vehicleConfig" AndAlso Not r.Any(Function(x) x.Key = name) AndAlso configs.All(Function(c) c.Attribute(name)?.Value = a.Value) Then
                r.Add(New KeyValuePair(Of String, String)(name, a.Value))
            End If
        Next
        Return r
    End Function

    Private Function VehicleContent(ByVal veh As List(Of KeyValuePair(Of String, String))) As IEnumerable(Of XElement)
        Return From a In veh Select New XElement(GetXmlNamespace(vt) + a.Key, a.Value)
    End Function

    ' The element in <names> for an attribute value; Nothing for values named by their id (years).
    Private Function Label(ByVal attr As String, ByVal id As String) As XElement
        Return Cat.<names>.Elements(attr).FirstOrDefault(Function(x) x.@id = id)
    End Function

    Private Function Text(ByVal attr As String, ByVal id As String) As String
        Dim n As XElement = Label(attr, id)
        If n Is Nothing Then Return id
        If Not n.<part>.Any() Then Return n.Value
        Return String.Join(" ", From p In n.<part> Select p.Value & p.@uom)
    End Function

    ' A compound value (engine base): one CompoundDescription per part.
    Private Function Compound(ByVal n As XElement, ByVal name As XName) As IEnumerable(Of XElement)
        Return From p In n.<part> Select New XElement(name, <vt:ebField><%= p.@eb %></vt:ebField>, <vt:value><%= p.Value %></vt:value>, If(p.@uom Is Nothing, Nothing, <vt:uom><%= p.@uom %></vt:uom>))
    End Function

    Private Function Description(ByVal veh As List(Of KeyValuePair(Of String, String))) As IEnumerable(Of XElement)
        Return From name In DescOrder Let a = veh.FirstOrDefault(Function(x) x.Key = name) Where a.Key IsNot Nothing Let n = Label(name, a.Value)
               From e In If(n IsNot Nothing AndAlso n.<part>.Any(), Compound(n, GetXmlNamespace(vt) + name), {New XElement(GetXmlNamespace(vt) + name, If(n Is Nothing, a.Value, n.Value))}) Select e
    End Function

    ' The distinct values of an attribute among the configurations matching the vehicle.
    Private Function Options(ByVal attr As String, ByVal veh As List(Of KeyValuePair(Of String, String))) As IEnumerable(Of XElement)
        Return From id In ConfigsOf(veh).Select(Function(c) c.Attribute(attr)?.Value).Where(Function(x) x IsNot Nothing).Distinct().OrderBy(Function(x) Text(attr, x))
               Let n = Label(attr, id)
               Select If(n IsNot Nothing AndAlso n.<part>.Any(),
                         <vt:compound><vt:id><%= id %></vt:id><%= Compound(n, GetXmlNamespace(vt) + "description") %></vt:compound>,
                         <vt:simple><vt:id><%= id %></vt:id><vt:description><%= Text(attr, id) %></vt:description></vt:simple>)
    End Function

#End Region

#Region "Parts"

    ' Whether a part, operation or diagram fits the configurations the request's vehicle matches.
    ' When it fits some of them only, the vehicle leaves open an attribute of its fits: that one is
    ' named in an AmbiguousVehicleException.
    Private Function Applies(ByVal item As XElement, ByVal configs As List(Of XElement)) As Boolean
        Dim fits = item.<fit>.ToList()
        If fits.Count = 0 Then Return True
        Dim n As Integer = configs.Where(Function(c) fits.Any(Function(f) f.Attributes().All(Function(a) c.Attribute(a.Name)?.Value = a.Value))).Count()
        If n = 0 OrElse n = configs.Count Then Return n > 0
        Throw New AmbiguousVehicleException(fits.SelectMany(Function(f) f.Attributes()).Select(Function(a) a.Name.LocalName).Distinct() _
                                            .First(Function(name) configs.Select(Function(c) c.Attribute(name)?.Value).Distinct().Count() > 1))
    End Function

    ' The part, labour or diagram items of an item type (at one position, or at each) that fit.
    Private Function ItemsFor(ByVal it As XElement, ByVal pos As String, ByVal configs As List(Of XElement), ByVal store As String) As IEnumerable(Of XElement)
        Dim id As String = it.@id
        Select Case it.@type
            Case "L"
                Dim ops = Cat.<labor>.<operation>.Where(Function(o) o.@itemType = id AndAlso Applies(o, configs)).ToList()
                If ops.Count = 0 Then Return {}
                Return {<pt:laborItem><pt:itemType><%= TypeContent(it, Nothing) %></pt:itemType>
                            <%= From k In Words("operation additional combination") From o In ops Where o.@kind = k
                                Select New XElement(GetXmlNamespace(pt) + k, <pt:description><%= o.@description %></pt:description>, <pt:type><%= o.@type %></pt:type>,
                                                    <pt:skill><%= o.@skill %></pt:skill>, <pt:labor><%= o.@labor %></pt:labor>, Notes(o)) %>
                        </pt:laborItem>}
            Case "VSD"
                Dim diagrams = Cat.<diagrams>.<diagram>.Where(Function(d) d.@itemType = id AndAlso Applies(d, configs)).ToList()
                If diagrams.Count = 0 Then Return {}
                Return {<pt:systemDiagramItem><pt:itemType><%= TypeContent(it, Nothing) %></pt:itemType>
                            <%= From d In diagrams Select <pt:diagram><pt:link><cm:contentType>diagram</cm:contentType><cm:mimeType>text/html</cm:mimeType>
                                                                   <cm:uri><%= Base & "diagrams?view=system&id=" & d.@id %></cm:uri></pt:link><%= Notes(d) %></pt:diagram> %>
                        </pt:systemDiagramItem>}
            Case Else
                Dim positions As String() = If(pos IsNot Nothing, {pos}, If(it.<position>.Any(), it.<position>.Select(Function(p) p.@id).ToArray(), {Nothing}))
                Return From ps In positions
                       Let parts = Cat.<parts>.<part>.Where(Function(p) p.@itemType = id AndAlso (ps Is Nothing OrElse p.@position = ps) AndAlso Applies(p, configs)).ToList()
                       Where parts.Count > 0
                       Select <pt:partItem><pt:itemType><%= TypeContent(it, ps) %></pt:itemType><%= From p In parts Select <pt:part><%= PartContent(p, store, True) %></pt:part> %></pt:partItem>
        End Select
    End Function

    ' The members of an ItemType, with all its positions or the one given.
    Private Function TypeContent(ByVal it As XElement, ByVal pos As String) As Object()
        Return {<cp:type><%= it.@type %></cp:type>, <cp:id><%= it.@id %></cp:id>, <cp:description><%= it.@description %></cp:description>,
                From p In it.<position> Where pos Is Nothing OrElse p.@id = pos Select <cp:position><cp:id><%= p.@id %></cp:id><cp:description><%= p.Value %></cp:description></cp:position>}
    End Function

    ' The members of a Part (with its alternates and supersessions) or of an AddlPartInformation.
    Private Function PartContent(ByVal p As XElement, ByVal store As String, ByVal withAddl As Boolean) As Object()
        Return {<pt:id><pt:line><%= p.@line %></pt:line><pt:number><%= p.@number %></pt:number></pt:id>,
                <pt:description><%= p.@description %></pt:description>,
                <pt:manufacturer><%= p.@manufacturer %></pt:manufacturer>,
                <pt:information>
                    <pt:listPrice><cm:currency>USD</cm:currency><cm:amount><%= p.@list %></cm:amount></pt:listPrice>
                    <%= If(p.@perCar Is Nothing, Nothing, <pt:perCarQuantity><%= p.@perCar %></pt:perCarQuantity>) %>
                    <pt:buyPrice><cm:currency>USD</cm:currency><cm:amount><%= p.@buy %></cm:amount></pt:buyPrice>
                    <pt:corePrice><cm:currency>USD</cm:currency><cm:amount><%= p.@core %></cm:amount></pt:corePrice>
                    <%= If(p.@image Is Nothing, Nothing, <pt:image><cm:view>front</cm:view><cm:uri><%= Base & "images/" & p.@image %></cm:uri></pt:image>) %>
                    <%= Notes(p) %>
                    <%= From t In Words("ss sn dc") Select <pt:location><pt:quantity><%= Stock(p, store, t) %></pt:quantity><pt:type><%= t %></pt:type></pt:location> %>
                </pt:information>,
                If(withAddl, (From a In Words(p.@alternate) Select <pt:alternate><%= PartContent(FindPart(Nothing, a), store, False) %></pt:alternate>), Nothing),
                If(withAddl, (From a In Words(p.@supersession) Select <pt:supersession><%= PartContent(FindPart(Nothing, a), store, False) %></pt:supersession>), Nothing)}
    End Function

    Private Function Notes(ByVal x As XElement) As IEnumerable(Of XElement)
        Return From n In x.<note> Select <pt:note><cm:type>general</cm:type><cm:body><%= n.Value %></cm:body></pt:note>
    End Function

    ' The quantity of a part at a location type (ss store, sn store network, dc distribution
    ' centre) for a store; 0 where the catalog has none.
    Private Function Stock(ByVal p As XElement, ByVal store As String, ByVal type As String) As String
        If p Is Nothing Then Return "0"
        Return If(p.<stock>.FirstOrDefault(Function(s) s.@store = store)?.Attribute(type)?.Value, "0")
    End Function

    Private Function FindPart(ByVal line As String, ByVal number As String) As XElement
        Return Cat.<parts>.<part>.FirstOrDefault(Function(p) String.Equals(p.@number, number, StringComparison.OrdinalIgnoreCase) AndAlso (line Is Nothing OrElse p.@line = line))
    End Function

    Private Function ItemType(ByVal id As String) As XElement
        Return Cat.<itemTypes>.<itemType>.First(Function(x) x.@id = id)
    End Function

    Private Function TypesOf(ByVal c As XElement) As IEnumerable(Of XElement)
        Return Words(c.@itemTypes).Select(AddressOf ItemType)
    End Function

    Private Function Words(ByVal s As String) As String()
        Return If(s, "").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
    End Function

#End Region

End Module
