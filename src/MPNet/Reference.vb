' Client-side SOAP proxies for four remote services (common lookups, place finding, routing and
' map rendering), plus the XML-serializable types they send and receive. Each proxy class derives
' from SoapHttpClientProtocol and sets its endpoint in its constructor. Each remote operation is
' exposed three ways: a blocking call built on Invoke, and a Begin/End pair built on BeginInvoke
' and EndInvoke that must be used together. Each proxy holds public customer and user header
' fields, which the framework serializes into every outgoing request whenever they are non-null.
' The data classes are plain public fields whose names, namespaces and attributes decide the XML
' element names on the wire, so renaming any of them changes the messages exchanged.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MPNet

    ''' <summary>
    ''' The binding name and namespace tie this proxy to a binding whose SOAP actions all share the
    ''' namespace repeated on each method. The XmlInclude entries register the constants type and
    ''' FindResult arrays with the serializer built for this proxy, so those types can appear in
    ''' messages even though no method signature here names them. DebuggerStepThrough makes the
    ''' debugger step over these generated bodies instead of into them.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="CommonServiceSoap", [Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MapPointConstants)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FindResult())),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CommonServiceSoap
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Customer header for every common operation. It is sent only when non-null, because each
        ''' method marks it Required:=False. The SoapHeader attributes below refer to this field by
        ''' a name string, so renaming it without updating those strings fails at run time, when the
        ''' framework reflects over the proxy, not at compile time.
        ''' </summary>
        Public CustomerInfoHeaderValue As CustomerInfoHeader

        ''' <summary>
        ''' User header for the same operations, carrying Culture, DefaultDistanceUnit and Context.
        ''' DefaultDistanceUnit is a value-type enum, so once a header object is assigned its unit
        ''' is always serialized. A header created without setting the unit therefore sends
        ''' Kilometer, the enum's first and zero-valued member.
        ''' </summary>
        Public UserInfoHeaderValue As UserInfoHeader

        '''<remarks/>
        Public Sub New()
            ' Runs the SoapHttpClientProtocol setup before the endpoint is assigned, so the Url
            ' set next is not overwritten by base initialization.
            MyBase.New()
            ' Default endpoint for the common operations. Invoke reads the Url property at call
            ' time, so a caller can point an instance at another host by assigning Url after
            ' construction and before the first call.
            Me.Url = "http://findv3.staging.mappoint.net/Find-30/Common.asmx"
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetVersionInfo", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetVersionInfo() As VersionInfo()
            ' New Object(-1) {} is a zero-length array, since an upper bound of -1 means no
            ' elements, because the operation takes no arguments. Wrapped style puts the request
            ' inside an element named after the method. Invoke blocks until the response arrives
            ' and raises a SoapException if the server returns a fault.
            Dim results() As Object = Me.Invoke("GetVersionInfo", New Object(-1) {})
            ' Slot 0 of the results array holds the deserialized return value, typed from this
            ' method's declared return type, so the cast matches. If the response carries no
            ' result element, the slot is Nothing and CType passes Nothing through.
            Return CType(results(0), VersionInfo())
        End Function

        '''<remarks/>
        Public Function BeginGetVersionInfo(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Sends the same request without blocking the caller. The callback runs when the
            ' response or a failure arrives, and asyncState is handed back as the IAsyncResult's
            ' AsyncState. The returned IAsyncResult must later be given to EndGetVersionInfo to
            ' obtain the result.
            Return Me.BeginInvoke("GetVersionInfo", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetVersionInfo(ByVal asyncResult As System.IAsyncResult) As VersionInfo()
            ' EndInvoke waits if the call has not yet finished, then rethrows any transport or
            ' SOAP fault captured during the asynchronous call. Call it once for each Begin call,
            ' with the IAsyncResult that this same proxy instance returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Unpacks the asynchronous result exactly as the blocking version does, so both paths
            ' return the same array for the same response.
            Return CType(results(0), VersionInfo())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetCountryRegionInfo", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetCountryRegionInfo(ByVal entityIDs() As Integer) As CountryRegionInfo()
            ' The parameter array is positional: its order must match the method's declared
            ' parameters, because Invoke pairs each value with the parameter at the same index. In
            ' wrapped style the parameter name becomes the child element name, so renaming
            ' entityIDs changes what the server receives.
            Dim results() As Object = Me.Invoke("GetCountryRegionInfo", New Object() {entityIDs})
            ' The server's array of country-region records comes back in slot 0 and is cast to the
            ' declared array type.
            Return CType(results(0), CountryRegionInfo())
        End Function

        '''<remarks/>
        Public Function BeginGetCountryRegionInfo(ByVal entityIDs() As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of the country-region lookup. The parameter array must be built
            ' exactly as in the blocking call so that both paths send identical requests.
            Return Me.BeginInvoke("GetCountryRegionInfo", New Object() {entityIDs}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetCountryRegionInfo(ByVal asyncResult As System.IAsyncResult) As CountryRegionInfo()
            ' Completes a call started by BeginGetCountryRegionInfo, surfacing any fault from the
            ' request at this point rather than in the callback.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same slot-0 unpacking as the blocking country-region call.
            Return CType(results(0), CountryRegionInfo())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetEntityTypes", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetEntityTypes(ByVal dataSourceName As String) As EntityType()
            ' Sends the single data source name as the wrapped request's only child element.
            Dim results() As Object = Me.Invoke("GetEntityTypes", New Object() {dataSourceName})
            ' The entity types for the named data source arrive as an array in slot 0.
            Return CType(results(0), EntityType())
        End Function

        '''<remarks/>
        Public Function BeginGetEntityTypes(ByVal dataSourceName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking form of the entity-type query. The callback and state are passed
            ' through to BeginInvoke unchanged.
            Return Me.BeginInvoke("GetEntityTypes", New Object() {dataSourceName}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetEntityTypes(ByVal asyncResult As System.IAsyncResult) As EntityType()
            ' Blocks until the entity-type request finishes, then rethrows any failure recorded
            ' while it ran.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Gives the same result shape as the blocking GetEntityTypes.
            Return CType(results(0), EntityType())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetDataSourceInfo", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDataSourceInfo(ByVal dataSourceNames() As String) As DataSource()
            ' Wrapping dataSourceNames explicitly in a new Object array keeps the whole string
            ' array as a single argument. String() converts to Object() by array covariance, so
            ' passing it bare would make each name a separate argument and misalign the request.
            Dim results() As Object = Me.Invoke("GetDataSourceInfo", New Object() {dataSourceNames})
            ' One DataSource per returned element, cast from slot 0 as an array.
            Return CType(results(0), DataSource())
        End Function

        '''<remarks/>
        Public Function BeginGetDataSourceInfo(ByVal dataSourceNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same explicit one-element wrapping is needed here, for the same covariance
            ' reason as in the blocking call.
            Return Me.BeginInvoke("GetDataSourceInfo", New Object() {dataSourceNames}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetDataSourceInfo(ByVal asyncResult As System.IAsyncResult) As DataSource()
            ' Finishes the asynchronous data-source request and surfaces its faults here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Casts slot 0 to the DataSource array declared for the operation.
            Return CType(results(0), DataSource())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetGreatCircleDistances", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetGreatCircleDistances(ByVal latLongs() As LatLong) As Double()
            ' The LatLong array is a class array, so it too converts to Object() by covariance.
            ' Placing it inside a new one-element array is what keeps it as the single latLongs
            ' argument rather than spreading its points across the parameter list.
            Dim results() As Object = Me.Invoke("GetGreatCircleDistances", New Object() {latLongs})
            ' The distances come back as a Double array in slot 0. How they correspond to the
            ' input points is decided by the server, not by this proxy.
            Return CType(results(0), Double())
        End Function

        '''<remarks/>
        Public Function BeginGetGreatCircleDistances(ByVal latLongs() As LatLong, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous distance request, wrapped the same way as the blocking call to avoid
            ' the covariance spread.
            Return Me.BeginInvoke("GetGreatCircleDistances", New Object() {latLongs}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetGreatCircleDistances(ByVal asyncResult As System.IAsyncResult) As Double()
            ' Collects the distance response, rethrowing any fault the asynchronous call captured.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Double array unpacking as the blocking distance call.
            Return CType(results(0), Double())
        End Function
    End Class

    '''<remarks/>
    <System.Web.Services.WebServiceBindingAttribute(Name:="FindServiceSoap", [Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MapPointConstants)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FindResult())),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FindServiceSoap
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Find-specific customer header type. It is a separate subclass so that its XML root
        ''' element takes this subclass's name, while the fields stay shared through
        ''' CustomerInfoHeader. The name string in each SoapHeader attribute below must match this
        ''' field's name.
        ''' </summary>
        Public CustomerInfoFindHeaderValue As CustomerInfoFindHeader

        ''' <summary>
        ''' Find-specific user header. It inherits Culture, DefaultDistanceUnit and Context from
        ''' UserInfoHeader, so the distance-unit default described for the common proxy applies here
        ''' too.
        ''' </summary>
        Public UserInfoFindHeaderValue As UserInfoFindHeader

        '''<remarks/>
        Public Sub New()
            ' Base protocol setup first, so the following Url assignment is the one that stays.
            MyBase.New()
            ' Endpoint for the find operations, separate from the common proxy's endpoint. A
            ' caller may reassign Url before calling.
            Me.Url = "http://findv3.staging.mappoint.net/Find-30/FindService.asmx"
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/Find", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function Find(ByVal specification As FindSpecification) As FindResults
            ' The FindSpecification carries the free-text InputPlace and the DataSourceName, and
            ' is serialized as the wrapped request's single child element.
            Dim results() As Object = Me.Invoke("Find", New Object() {specification})
            ' FindResults holds NumberFound and a Results array, where each FindResult wraps a
            ' Location with its coordinates, best view and address.
            Return CType(results(0), FindResults)
        End Function

        '''<remarks/>
        Public Function BeginFind(ByVal specification As FindSpecification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts a place search without blocking. The IAsyncResult it returns must be passed
            ' to EndFind.
            Return Me.BeginInvoke("Find", New Object() {specification}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndFind(ByVal asyncResult As System.IAsyncResult) As FindResults
            ' Waits for the search to finish and rethrows any fault, so exceptions appear here
            ' rather than in BeginFind.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns the same FindResults shape as the blocking Find.
            Return CType(results(0), FindResults)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/FindAddress", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function FindAddress(ByVal specification As FindAddressSpecification) As FindResults
            ' The FindAddressSpecification nests an Address, with FormattedAddress and
            ' CountryRegion, under its DataSourceName. The serializer emits the nested object as
            ' child elements.
            Dim results() As Object = Me.Invoke("FindAddress", New Object() {specification})
            ' Results use the same FindResults container as Find, so callers can share one
            ' result-handling path.
            Return CType(results(0), FindResults)
        End Function

        '''<remarks/>
        Public Function BeginFindAddress(ByVal specification As FindAddressSpecification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous address search. The specification object is serialized when the request
            ' is sent, not later.
            Return Me.BeginInvoke("FindAddress", New Object() {specification}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndFindAddress(ByVal asyncResult As System.IAsyncResult) As FindResults
            ' Completes the address search and surfaces any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same FindResults unpacking as the blocking FindAddress.
            Return CType(results(0), FindResults)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/ParseAddress", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ParseAddress(ByVal inputAddress As String, ByVal countryRegion As String) As Address
            ' Two values in declared order, inputAddress then countryRegion. Swapping them in the
            ' array would send each string under the other's element name, and the server would
            ' read the address as a region.
            Dim results() As Object = Me.Invoke("ParseAddress", New Object() {inputAddress, countryRegion})
            ' The server's parsed Address, with FormattedAddress and CountryRegion, comes back in
            ' slot 0.
            Return CType(results(0), Address)
        End Function

        '''<remarks/>
        Public Function BeginParseAddress(ByVal inputAddress As String, ByVal countryRegion As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous parse builds the same two-element array in the same order as the
            ' blocking call.
            Return Me.BeginInvoke("ParseAddress", New Object() {inputAddress, countryRegion}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndParseAddress(ByVal asyncResult As System.IAsyncResult) As Address
            ' Finishes the parse and rethrows any fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Address cast as the blocking ParseAddress.
            Return CType(results(0), Address)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetLocationInfo", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetLocationInfo(ByVal location As LatLong, ByVal dataSourceName As String, ByVal options As GetInfoOptions) As Location()
            ' Three positional values: a coordinate, a data source name and options.
            ' GetInfoOptions declares no fields, so a non-null instance serializes as an empty
            ' element.
            Dim results() As Object = Me.Invoke("GetLocationInfo", New Object() {location, dataSourceName, options})
            ' Each returned Location may carry a LatLong, a BestMapView and an Address describing
            ' what lies at the queried coordinate.
            Return CType(results(0), Location())
        End Function

        '''<remarks/>
        Public Function BeginGetLocationInfo(ByVal location As LatLong, ByVal dataSourceName As String, ByVal options As GetInfoOptions, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous reverse lookup with the same three-value array, in the same order.
            Return Me.BeginInvoke("GetLocationInfo", New Object() {location, dataSourceName, options}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetLocationInfo(ByVal asyncResult As System.IAsyncResult) As Location()
            ' Completes the location lookup, rethrowing any fault captured during the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Location array cast as the blocking GetLocationInfo.
            Return CType(results(0), Location())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoFindHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/FindNearby", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function FindNearby(ByVal specification As FindNearbySpecification) As FindResults
            ' FindNearbySpecification declares no fields, so only an empty specification element
            ' is sent for a non-null instance.
            Dim results() As Object = Me.Invoke("FindNearby", New Object() {specification})
            ' Nearby results reuse the FindResults container, as Find and FindAddress do.
            Return CType(results(0), FindResults)
        End Function

        '''<remarks/>
        Public Function BeginFindNearby(ByVal specification As FindNearbySpecification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous nearby search. Pair it with EndFindNearby.
            Return Me.BeginInvoke("FindNearby", New Object() {specification}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndFindNearby(ByVal asyncResult As System.IAsyncResult) As FindResults
            ' Waits for the nearby search and surfaces its faults.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same FindResults unpacking as the blocking FindNearby.
            Return CType(results(0), FindResults)
        End Function
    End Class

    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MapPointConstants)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FindResult())), _
     System.Web.Services.WebServiceBindingAttribute(Name:="RouteServiceSoap", [Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class RouteServiceSoap
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Route-specific customer header. Its class name becomes its header element name, while
        ''' its base fields are shared with the other customer header subclasses.
        ''' </summary>
        Public CustomerInfoRouteHeaderValue As CustomerInfoRouteHeader

        ''' <summary>
        ''' Route-specific user header, inheriting the culture, distance unit and context fields.
        ''' </summary>
        Public UserInfoRouteHeaderValue As UserInfoRouteHeader

        '''<remarks/>
        Public Sub New()
            ' Base setup precedes the endpoint assignment, as in the other proxies.
            MyBase.New()
            ' Route endpoint, on a separate host from the find and common proxies, and
            ' reassignable through Url.
            Me.Url = "http://routev3.staging.mappoint.net/Route-30/RouteService.asmx"
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoRouteHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoRouteHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/CalculateSimpleRoute", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CalculateSimpleRoute(ByVal latLongs() As LatLong, ByVal dataSourceName As String, ByVal preference As SegmentPreference) As Route
            ' Waypoint coordinates, data source and preference travel positionally in that order.
            ' SegmentPreference declares no fields here, so a non-null value is sent as an empty
            ' element.
            Dim results() As Object = Me.Invoke("CalculateSimpleRoute", New Object() {latLongs, dataSourceName, preference})
            ' The Route nests an Itinerary of Segments, each holding a Waypoint and its Direction
            ' steps with instruction text and coordinates.
            Return CType(results(0), Route)
        End Function

        '''<remarks/>
        Public Function BeginCalculateSimpleRoute(ByVal latLongs() As LatLong, ByVal dataSourceName As String, ByVal preference As SegmentPreference, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous simple route, with the parameter array built in the same order as the
            ' blocking call.
            Return Me.BeginInvoke("CalculateSimpleRoute", New Object() {latLongs, dataSourceName, preference}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndCalculateSimpleRoute(ByVal asyncResult As System.IAsyncResult) As Route
            ' Waits for the route calculation and rethrows any fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Route cast as the blocking CalculateSimpleRoute.
            Return CType(results(0), Route)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoRouteHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoRouteHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/CalculateRoute", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CalculateRoute(ByVal specification As RouteSpecification) As Route
            ' The RouteSpecification lists SegmentSpecifications, each naming a Waypoint with a
            ' Location. The serializer keeps array order, so segment order here is the order sent.
            Dim results() As Object = Me.Invoke("CalculateRoute", New Object() {specification})
            ' Returns the same Route structure as CalculateSimpleRoute, so callers can read either
            ' one with the same code.
            Return CType(results(0), Route)
        End Function

        '''<remarks/>
        Public Function BeginCalculateRoute(ByVal specification As RouteSpecification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous full route request. Match it with EndCalculateRoute.
            Return Me.BeginInvoke("CalculateRoute", New Object() {specification}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndCalculateRoute(ByVal asyncResult As System.IAsyncResult) As Route
            ' Completes the full route request and surfaces any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Route unpacking as the blocking CalculateRoute.
            Return CType(results(0), Route)
        End Function
    End Class

    '''<remarks/>
    <System.Web.Services.WebServiceBindingAttribute(Name:="RenderServiceSoap", [Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MapPointConstants)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FindResult())),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RenderServiceSoap
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Render-specific customer header, named by its own subclass so that its element differs
        ''' from the find and route customer headers.
        ''' </summary>
        Public CustomerInfoRenderHeaderValue As CustomerInfoRenderHeader

        ''' <summary>
        ''' Render-specific user header, carrying the shared culture, distance unit and context
        ''' fields.
        ''' </summary>
        Public UserInfoRenderHeaderValue As UserInfoRenderHeader

        '''<remarks/>
        Public Sub New()
            ' Base protocol setup before the endpoint assignment.
            MyBase.New()
            ' Rendering endpoint, separate from the find and route hosts, and reassignable through
            ' Url.
            Me.Url = "http://renderv3.staging.mappoint.net/Render-30/RenderService.asmx"
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetMap", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetMap(ByVal specification As MapSpecification) As MapImage()
            ' The MapSpecification's Views array is typed MapView, but MapView registers
            ' ViewByHeightWidth through XmlInclude. A subclass instance placed in the array is
            ' therefore serialized with an xsi:type marker instead of failing, and the same holds
            ' for the optional Route and Pushpin arrays' nested types.
            Dim results() As Object = Me.Invoke("GetMap", New Object() {specification})
            ' Each MapImage wraps MimeData, whose Bits field is decoded from base64 into a byte
            ' array alongside its MimeType and ContentID.
            Return CType(results(0), MapImage())
        End Function

        '''<remarks/>
        Public Function BeginGetMap(ByVal specification As MapSpecification, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous map render. The specification is serialized when the request is sent.
            Return Me.BeginInvoke("GetMap", New Object() {specification}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetMap(ByVal asyncResult As System.IAsyncResult) As MapImage()
            ' Waits for the rendered images and rethrows any fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same MapImage array cast as the blocking GetMap.
            Return CType(results(0), MapImage())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/ConvertToPoint", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ConvertToPoint(ByVal latLong() As LatLong, ByVal view As MapView, ByVal width As Integer, ByVal height As Integer) As PixelCoord()
            ' Four positional values: the coordinates, the view they sit in, and the image width
            ' and height in pixels. Width and height are integers and are always serialized, so
            ' passing 0 sends a zero-size image rather than omitting the size.
            Dim results() As Object = Me.Invoke("ConvertToPoint", New Object() {latLong, view, width, height})
            ' One PixelCoord, with integer X and Y, is returned in slot 0 as an array for the
            ' supplied coordinates.
            Return CType(results(0), PixelCoord())
        End Function

        '''<remarks/>
        Public Function BeginConvertToPoint(ByVal latLong() As LatLong, ByVal view As MapView, ByVal width As Integer, ByVal height As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous conversion builds the same four-value array, in the same order.
            Return Me.BeginInvoke("ConvertToPoint", New Object() {latLong, view, width, height}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndConvertToPoint(ByVal asyncResult As System.IAsyncResult) As PixelCoord()
            ' Finishes the coordinate-to-pixel conversion and surfaces any fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same PixelCoord array cast as the blocking ConvertToPoint.
            Return CType(results(0), PixelCoord())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/ConvertToLatLong", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ConvertToLatLong(ByVal pixels() As PixelCoord, ByVal view As MapView, ByVal width As Integer, ByVal height As Integer) As LatLong()
            ' Performs the reverse of ConvertToPoint with the same view and image-size arguments.
            ' Pass identical view, width and height values to both methods so that a pixel
            ' converted back lands near its original coordinate.
            Dim results() As Object = Me.Invoke("ConvertToLatLong", New Object() {pixels, view, width, height})
            ' Coordinates are returned as a LatLong array in slot 0.
            Return CType(results(0), LatLong())
        End Function

        '''<remarks/>
        Public Function BeginConvertToLatLong(ByVal pixels() As PixelCoord, ByVal view As MapView, ByVal width As Integer, ByVal height As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous pixel-to-coordinate conversion, with its argument order matching the
            ' blocking call.
            Return Me.BeginInvoke("ConvertToLatLong", New Object() {pixels, view, width, height}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndConvertToLatLong(ByVal asyncResult As System.IAsyncResult) As LatLong()
            ' Completes the conversion and rethrows any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same LatLong array cast as the blocking ConvertToLatLong.
            Return CType(results(0), LatLong())
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("CustomerInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapHeaderAttribute("UserInfoRenderHeaderValue", Required:=False), _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://s.mappoint.net/mappoint-30/GetBestMapView", RequestNamespace:="http://s.mappoint.net/mappoint-30/", ResponseNamespace:="http://s.mappoint.net/mappoint-30/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetBestMapView(ByVal locations() As Location, ByVal dataSourceName As String) As MapViewRepresentations
            ' The locations and a data source name go positionally. Each Location is serialized
            ' with whatever LatLong, BestMapView and Address fields are set.
            Dim results() As Object = Me.Invoke("GetBestMapView", New Object() {locations, dataSourceName})
            ' The answer is a MapViewRepresentations whose ByHeightWidth holds a centre point with
            ' height and width. It can be placed directly into a MapSpecification's Views array.
            Return CType(results(0), MapViewRepresentations)
        End Function

        '''<remarks/>
        Public Function BeginGetBestMapView(ByVal locations() As Location, ByVal dataSourceName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous best-view request, built with the same two-value array.
            Return Me.BeginInvoke("GetBestMapView", New Object() {locations, dataSourceName}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndGetBestMapView(ByVal asyncResult As System.IAsyncResult) As MapViewRepresentations
            ' Waits for the best-view computation and surfaces any fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same MapViewRepresentations cast as the blocking GetBestMapView.
            Return CType(results(0), MapViewRepresentations)
        End Function
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class CustomerInfoRenderHeader
        Inherits CustomerInfoHeader

        '''<remarks/>
        Public Sub New()
            ' CustomerInfoRenderHeader only calls the base constructor. The subclass exists so
            ' that XmlRoot, which has no element name, serializes the header under this class's
            ' name. CustomerInfoHeader declares no fields, so the element carries no content.
            MyBase.New()
        End Sub
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class UserInfoRouteHeader
        Inherits UserInfoHeader

        '''<remarks/>
        Public Sub New()
            ' Calls the base constructor only. Culture, DefaultDistanceUnit and Context come from
            ' UserInfoHeader, and the class name supplies the route header's element name.
            MyBase.New()
        End Sub
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class CustomerInfoRouteHeader
        Inherits CustomerInfoHeader

        '''<remarks/>
        Public Sub New()
            ' Adds no state to CustomerInfoHeader. It exists so the route proxy's customer header
            ' serializes under its own element name.
            MyBase.New()
        End Sub
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class UserInfoRenderHeader
        Inherits UserInfoHeader

        '''<remarks/>
        Public Sub New()
            ' Base construction only. The subclass gives the render proxy's user header its own
            ' element name while keeping the shared culture, unit and context fields.
            MyBase.New()
        End Sub
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserInfoFindHeader)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserInfoRouteHeader)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserInfoRenderHeader))>  _
    Public Class UserInfoHeader
        Inherits System.Web.Services.Protocols.SoapHeader

        '''<remarks/>
        Public Culture As CultureInfo

        '''<remarks/>
        Public DefaultDistanceUnit As DistanceUnit

        '''<remarks/>
        Public Context As CountryRegionContext
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class CultureInfo

        '''<remarks/>
        Public Name As String

        '''<remarks/>
        Public Lcid As Integer
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class MimeData

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Bits() As Byte

        '''<remarks/>
        Public ContentID As String

        '''<remarks/>
        Public MimeType As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class PixelRectangle

        '''<remarks/>
        Public Bottom As Integer

        '''<remarks/>
        Public Left As Integer

        '''<remarks/>
        Public Right As Integer

        '''<remarks/>
        Public Top As Integer
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class HotArea

        '''<remarks/>
        Public IconRectangle As PixelRectangle

        '''<remarks/>
        Public LabelRectangle As PixelRectangle

        '''<remarks/>
        Public PinID As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class LatLong

        '''<remarks/>
        Public Latitude As Double

        '''<remarks/>
        Public Longitude As Double
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ViewByHeightWidth))>  _
    Public Class MapView
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class ViewByHeightWidth
        Inherits MapView

        '''<remarks/>
        Public Height As Double

        '''<remarks/>
        Public Width As Double

        '''<remarks/>
        Public CenterPoint As LatLong
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class MapViewRepresentations

        '''<remarks/>
        Public ByHeightWidth As ViewByHeightWidth
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Pushpin

        '''<remarks/>
        Public Label As String

        '''<remarks/>
        Public LatLong As LatLong

        '''<remarks/>
        Public IconDataSource As String

        '''<remarks/>
        Public IconName As String

        '''<remarks/>
        Public PinID As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class FindSpecification

        '''<remarks/>
        Public InputPlace As String

        '''<remarks/>
        Public DataSourceName As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class FindAddressSpecification

        '''<remarks/>
        Public InputAddress As Address

        '''<remarks/>
        Public DataSourceName As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Address

        '''<remarks/>
        Public FormattedAddress As String

        '''<remarks/>
        Public CountryRegion As String
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class FindResults

        '''<remarks/>
        Public NumberFound As Integer

        '''<remarks/>
        Public Results() As FindResult
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class FindResult

        '''<remarks/>
        Public FoundLocation As Location
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Location

        '''<remarks/>
        Public LatLong As LatLong

        '''<remarks/>
        Public BestMapView As MapViewRepresentations

        '''<remarks/>
        Public Address As Address
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class MapSpecification

        '''<remarks/>
        Public DataSourceName As String

        '''<remarks/>
        Public Options As MapOptions

        '''<remarks/>
        Public Pushpins() As Pushpin

        '''<remarks/>
        Public Views() As MapView

        '''<remarks/>
        Public Route As Route
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class MapOptions

        '''<remarks/>
        Public Format As ImageFormat

        '''<remarks/>
        Public Style As MapStyle

        '''<remarks/>
        Public FontSize As MapFontSize
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class ImageFormat

        '''<remarks/>
        Public Height As Integer

        '''<remarks/>
        Public Width As Integer
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Enum MapFontSize

        '''<remarks/>
        Smaller
    End Enum

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class MapImage

        '''<remarks/>
        Public MimeData As MimeData
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class PixelCoord

        '''<remarks/>
        Public X As Integer

        '''<remarks/>
        Public Y As Integer
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class RouteSpecification

        '''<remarks/>
        Public DataSourceName As String

        '''<remarks/>
        Public Segments() As SegmentSpecification
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class SegmentSpecification

        '''<remarks/>
        Public Waypoint As Waypoint
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Waypoint

        '''<remarks/>
        Public Name As String

        '''<remarks/>
        Public Location As Location
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Route

        '''<remarks/>
        Public Itinerary As Itinerary
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Itinerary

        '''<remarks/>
        Public Segments() As Segment
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Segment

        '''<remarks/>
        Public Waypoint As Waypoint

        '''<remarks/>
        Public Directions() As Direction
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class Direction

        '''<remarks/>
        Public Instruction As String

        '''<remarks/>
        Public LatLong As LatLong
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Enum DistanceUnit

        '''<remarks/>
        Kilometer

        '''<remarks/>
        Mile
    End Enum

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class CustomerInfoHeader
        Inherits System.Web.Services.Protocols.SoapHeader
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class CustomerInfoFindHeader
        Inherits CustomerInfoHeader
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/", IsNullable:=False)>  _
    Public Class UserInfoFindHeader
        Inherits UserInfoHeader
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class MapPointConstants
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class CountryRegionContext
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class VersionInfo
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class CountryRegionInfo
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class EntityType
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class DataSource
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class GetInfoOptions
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class FindNearbySpecification
    End Class

    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://s.mappoint.net/mappoint-30/")>  _
    Public Class SegmentPreference
    End Class

End Namespace
