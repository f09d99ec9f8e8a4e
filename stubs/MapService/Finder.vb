' Stand-in for the gone map web service: FindAddress and Find search the small data file
' Places.txt, shipped in this program. Each line but the # comment: data source|country|kind
' (address or place)|name or formatted address|latitude|longitude.
Module Finder

    Public ReadOnly Entries As String()() = Load()

    Private Function Load() As String()()
        Dim lines As New List(Of String())
        Using reader As New StreamReader(GetType(Finder).Assembly.GetManifestResourceStream("Places.txt"))
            Do While reader.Peek() >= 0
                Dim line As String = reader.ReadLine()
                If line.Trim() <> "" AndAlso Not line.StartsWith("#") Then lines.Add(line.Split("|"c))
            Loop
        End Using
        Return lines.ToArray()
    End Function

    Public Function FindAddress(ByVal specification As MPNet.FindAddressSpecification) As MPNet.FindResults
        If specification.InputAddress Is Nothing OrElse Key(specification.InputAddress.FormattedAddress) = "" Then
            Throw New ApplicationException("The address could not be read.")
        End If
        Return Search(specification.DataSourceName, specification.InputAddress.CountryRegion, "address", specification.InputAddress.FormattedAddress)
    End Function

    Public Function Find(ByVal specification As MPNet.FindSpecification) As MPNet.FindResults
        Return Search(specification.DataSourceName, Nothing, "place", specification.InputPlace)
    End Function

    ''' <summary>
    ''' An entry matches when its name, in letters and digits alone and any case, begins with the
    ''' text's; a country of Nothing matches every country.
    ''' </summary>
    Private Function Search(ByVal dataSourceName As String, ByVal country As String, ByVal kind As String, ByVal text As String) As MPNet.FindResults
        Dim wanted As String = Key(text)
        Dim found As New List(Of MPNet.FindResult)
        For Each entry As String() In Entries
            If wanted <> "" AndAlso entry(0) = dataSourceName AndAlso (country Is Nothing OrElse entry(1) = country) _
                AndAlso entry(2) = kind AndAlso Key(entry(3)).StartsWith(wanted) Then
                found.Add(New MPNet.FindResult With {.FoundLocation = Locate(entry)})
            End If
        Next
        Return New MPNet.FindResults With {.NumberFound = found.Count, .Results = found.ToArray()}
    End Function

    ''' <summary>
    ''' The entry's location; its best view is centred on it, half a unit across for an address
    ''' and five for a place.
    ''' </summary>
    Private Function Locate(ByVal entry As String()) As MPNet.Location
        Dim point As MPNet.LatLong = PointOf(entry)
        Dim size As Double = If(entry(2) = "address", 0.5, 5)
        Return New MPNet.Location With {
            .LatLong = point,
            .Address = New MPNet.Address With {.FormattedAddress = entry(3), .CountryRegion = entry(1)},
            .BestMapView = New MPNet.MapViewRepresentations With {
                .ByHeightWidth = New MPNet.ViewByHeightWidth With {.CenterPoint = point, .Height = size, .Width = size}}}
    End Function

    Public Function PointOf(ByVal entry As String()) As MPNet.LatLong
        Return New MPNet.LatLong With {
            .Latitude = Double.Parse(entry(4), Globalization.CultureInfo.InvariantCulture),
            .Longitude = Double.Parse(entry(5), Globalization.CultureInfo.InvariantCulture)}
    End Function

    Private Function Key(ByVal text As String) As String
        If text Is Nothing Then Return ""
        Return New String(text.ToLowerInvariant().Where(AddressOf Char.IsLetterOrDigit).ToArray())
    End Function

End Module
