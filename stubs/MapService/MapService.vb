' Stand-in for the gone map web service. It answers, on 127.0.0.1 and the port given as its
' argument, the SOAP 1.1 document/literal calls that the proxies in src/MPNet send, and reads
' and writes them with XmlSerializer over the same wire types. Any path serves every call.
Module MapService

    Const ServiceNamespace As String = "http://s.mappoint.net/mappoint-30/"
    Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Sub Main(ByVal args() As String)

        Dim listener As New System.Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Map service stand-in listening on http://127.0.0.1:" & args(0) & "/")

        Do
            Answer(listener.GetContext())
        Loop

    End Sub

    Private Sub Answer(ByVal context As System.Net.HttpListenerContext)

        Dim body As String

        Try
            Dim envelope As New XmlDocument
            envelope.Load(context.Request.InputStream)
            Dim ns As New XmlNamespaceManager(envelope.NameTable)
            ns.AddNamespace("soap", SoapNamespace)

            Dim request As XmlElement = envelope.SelectSingleNode("/soap:Envelope/soap:Body/*", ns)
            If request Is Nothing Then Throw New ApplicationException("The request has no SOAP body.")

            ' The render and route calls measure views and distances in the user header's unit.
            Dim unit As MPNet.DistanceUnit = MPNet.DistanceUnit.Kilometer
            Dim header As XmlNode = envelope.SelectSingleNode("/soap:Envelope/soap:Header/*[starts-with(local-name(), 'UserInfo')]", ns)
            If header IsNot Nothing Then unit = CType(Read(header, GetType(MPNet.UserInfoHeader)), MPNet.UserInfoHeader).DefaultDistanceUnit

            Dim result As Object
            Select Case request.LocalName
                Case "FindAddress"
                    result = Finder.FindAddress(Read(Parameter(request, "specification"), GetType(MPNet.FindAddressSpecification)))
                Case "Find"
                    result = Finder.Find(Read(Parameter(request, "specification"), GetType(MPNet.FindSpecification)))
                Case "GetMap"
                    result = Renderer.GetMap(Read(Parameter(request, "specification"), GetType(MPNet.MapSpecification)), unit)
                Case "ConvertToLatLong"
                    result = Renderer.ConvertToLatLong(Read(Parameter(request, "pixels"), GetType(MPNet.PixelCoord())), _
                        Read(Parameter(request, "view"), GetType(MPNet.MapView)), _
                        CInt(Parameter(request, "width").InnerText), CInt(Parameter(request, "height").InnerText), unit)
                Case "GetBestMapView"
                    result = Renderer.GetBestMapView(Read(Parameter(request, "locations"), GetType(MPNet.Location())), unit)
                Case "CalculateRoute"
                    result = Router.CalculateRoute(Read(Parameter(request, "specification"), GetType(MPNet.RouteSpecification)), unit)
                Case Else
                    ' Any other operation the imitated service offers, such as ConvertToPoint or
                    ' CalculateSimpleRoute, comes back here as a SOAP fault instead of a result.
                    Throw New ApplicationException("The map service stand-in does not serve " & request.LocalName & ".")
            End Select

            context.Response.StatusCode = 200
            body = "<" & request.LocalName & "Response xmlns=""" & ServiceNamespace & """>" & _
                Write(result, request.LocalName & "Result") & "</" & request.LocalName & "Response>"

        Catch ex As Exception
            context.Response.StatusCode = 500
            body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & _
                System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
        End Try

        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & _
            "<soap:Envelope xmlns:soap=""" & SoapNamespace & """><soap:Body>" & body & "</soap:Body></soap:Envelope>")
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()

    End Sub

    ''' <summary>
    ''' A wrapped call's parameter, by its element name; a missing one is a fault, not a null.
    ''' </summary>
    Private Function Parameter(ByVal request As XmlElement, ByVal name As String) As XmlElement
        Dim element As XmlElement = request(name, ServiceNamespace)
        If element Is Nothing Then Throw New ApplicationException("The request has no " & name & ".")
        Return element
    End Function

    Private Function Read(ByVal node As XmlNode, ByVal type As Type) As Object
        Dim serializer As New XmlSerializer(type, New XmlRootAttribute(node.LocalName) With {.Namespace = node.NamespaceURI})
        Return serializer.Deserialize(XmlReader.Create(New StringReader(node.OuterXml)))
    End Function

    Private Function Write(ByVal value As Object, ByVal name As String) As String
        Dim serializer As New XmlSerializer(value.GetType(), New XmlRootAttribute(name) With {.Namespace = ServiceNamespace})
        Dim text As New StringWriter
        Using writer As XmlWriter = XmlWriter.Create(text, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            serializer.Serialize(writer, value)
        End Using
        Return text.ToString()
    End Function

End Module
