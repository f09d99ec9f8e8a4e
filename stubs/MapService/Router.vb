' Stand-in for the gone map web service: CalculateRoute. Straight lines stand in for roads:
' each leg runs straight from one stop to the next, its length the great-circle distance.
Module Router

    Const EarthRadiusKilometres As Double = 6371.0

    ReadOnly Headings() As String = {"north", "northeast", "east", "southeast", "south", "southwest", "west", "northwest"}

    ''' <summary>
    ''' One segment for each stop, in order, with its waypoint echoed: from each stop but the last
    ''' a direction naming the stop, the distance and the heading to the next; at the last an arrival.
    ''' </summary>
    Public Function CalculateRoute(ByVal specification As MPNet.RouteSpecification, ByVal unit As MPNet.DistanceUnit) As MPNet.Route
        Dim stops() As MPNet.SegmentSpecification = specification.Segments
        If stops Is Nothing OrElse stops.Length < 2 Then Throw New ApplicationException("A route needs at least two waypoints.")

        Dim segments(stops.Length - 1) As MPNet.Segment
        For i As Integer = 0 To stops.Length - 1
            Dim here As MPNet.Waypoint = stops(i).Waypoint
            Dim direction As New MPNet.Direction With {.LatLong = here.Location.LatLong}
            If i < stops.Length - 1 Then
                Dim there As MPNet.Waypoint = stops(i + 1).Waypoint
                Dim distance As Double = Kilometres(here.Location.LatLong, there.Location.LatLong) / Renderer.KilometresPerUnit(unit)
                Dim unitName As String = If(unit = MPNet.DistanceUnit.Mile, "mi", "km")
                direction.Instruction = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}: head {1} for {2:0.0} {3} to {4}",
                    here.Name, Heading(here.Location.LatLong, there.Location.LatLong), distance, unitName, there.Name)
            Else
                direction.Instruction = "Arrive at " & here.Name
            End If
            segments(i) = New MPNet.Segment With {.Waypoint = here, .Directions = {direction}}
        Next

        Return New MPNet.Route With {.Itinerary = New MPNet.Itinerary With {.Segments = segments}}
    End Function

    Private Function Radians(ByVal degrees As Double) As Double
        Return degrees * Math.PI / 180
    End Function

    Private Function Kilometres(ByVal a As MPNet.LatLong, ByVal b As MPNet.LatLong) As Double
        Dim h As Double = Math.Sin(Radians(b.Latitude - a.Latitude) / 2) ^ 2 +
            Math.Cos(Radians(a.Latitude)) * Math.Cos(Radians(b.Latitude)) * Math.Sin(Radians(b.Longitude - a.Longitude) / 2) ^ 2
        Return 2 * EarthRadiusKilometres * Math.Asin(Math.Sqrt(h))
    End Function

    ''' <summary>
    ''' The compass point nearest the initial bearing from a to b.
    ''' </summary>
    Private Function Heading(ByVal a As MPNet.LatLong, ByVal b As MPNet.LatLong) As String
        Dim y As Double = Math.Sin(Radians(b.Longitude - a.Longitude)) * Math.Cos(Radians(b.Latitude))
        Dim x As Double = Math.Cos(Radians(a.Latitude)) * Math.Sin(Radians(b.Latitude)) -
            Math.Sin(Radians(a.Latitude)) * Math.Cos(Radians(b.Latitude)) * Math.Cos(Radians(b.Longitude - a.Longitude))
        Dim bearing As Double = (Math.Atan2(y, x) * 180 / Math.PI + 360) Mod 360
        Return Headings(CInt(Math.Round(bearing / 45)) Mod 8)
    End Function

End Module
