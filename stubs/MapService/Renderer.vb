' Stand-in for the gone map web service: GetMap draws a plain map with System.Drawing, and
' ConvertToLatLong and GetBestMapView work by the same flat projection. A view's centre is its
' CenterPoint; its height and width are in the render header's distance unit.
Module Renderer

    Const KilometresPerDegree As Double = 111.32
    Const KilometresPerMile As Double = 1.609344

    Public Function KilometresPerUnit(ByVal unit As MPNet.DistanceUnit) As Double
        Return If(unit = MPNet.DistanceUnit.Mile, KilometresPerMile, 1)
    End Function

    Private Function ViewOf(ByVal view As MPNet.MapView) As MPNet.ViewByHeightWidth
        Dim byHeightWidth As MPNet.ViewByHeightWidth = TryCast(view, MPNet.ViewByHeightWidth)
        If byHeightWidth Is Nothing OrElse byHeightWidth.CenterPoint Is Nothing Then
            Throw New ApplicationException("The map request has no view.")
        End If
        Return byHeightWidth
    End Function

    ''' <summary>
    ''' Kilometres a pixel, so that the whole view fits in width by height pixels.
    ''' </summary>
    Private Function Scale(ByVal view As MPNet.ViewByHeightWidth, ByVal width As Integer, ByVal height As Integer, ByVal unit As MPNet.DistanceUnit) As Double
        Return Math.Max(view.Width / width, view.Height / height) * KilometresPerUnit(unit)
    End Function

    Private Function KilometresPerDegreeOfLongitude(ByVal view As MPNet.ViewByHeightWidth) As Double
        Return KilometresPerDegree * Math.Cos(view.CenterPoint.Latitude * Math.PI / 180)
    End Function

    Private Function ToPixel(ByVal point As MPNet.LatLong, ByVal view As MPNet.ViewByHeightWidth, ByVal width As Integer, ByVal height As Integer, ByVal unit As MPNet.DistanceUnit) As PointF
        Dim kilometresPerPixel As Double = Scale(view, width, height, unit)
        Return New PointF(CSng(width / 2 + (point.Longitude - view.CenterPoint.Longitude) * KilometresPerDegreeOfLongitude(view) / kilometresPerPixel),
                          CSng(height / 2 - (point.Latitude - view.CenterPoint.Latitude) * KilometresPerDegree / kilometresPerPixel))
    End Function

    Public Function ConvertToLatLong(ByVal pixels() As MPNet.PixelCoord, ByVal view As MPNet.MapView, ByVal width As Integer, ByVal height As Integer, ByVal unit As MPNet.DistanceUnit) As MPNet.LatLong()
        Dim byHeightWidth As MPNet.ViewByHeightWidth = ViewOf(view)
        Dim kilometresPerPixel As Double = Scale(byHeightWidth, width, height, unit)
        Return pixels.Select(Function(pixel) New MPNet.LatLong With {
            .Latitude = byHeightWidth.CenterPoint.Latitude - (pixel.Y - height / 2) * kilometresPerPixel / KilometresPerDegree,
            .Longitude = byHeightWidth.CenterPoint.Longitude + (pixel.X - width / 2) * kilometresPerPixel / KilometresPerDegreeOfLongitude(byHeightWidth)}).ToArray()
    End Function

    ''' <summary>
    ''' A view centred on the locations that holds them all, with a fifth more on each side and
    ''' at least half a unit across.
    ''' </summary>
    Public Function GetBestMapView(ByVal locations() As MPNet.Location, ByVal unit As MPNet.DistanceUnit) As MPNet.MapViewRepresentations
        If locations.Length = 0 Then Throw New ApplicationException("There are no locations to view.")
        Dim latitudes = locations.Select(Function(l) l.LatLong.Latitude).ToArray()
        Dim longitudes = locations.Select(Function(l) l.LatLong.Longitude).ToArray()
        Dim view As New MPNet.ViewByHeightWidth With {.CenterPoint = New MPNet.LatLong With {
            .Latitude = (latitudes.Min() + latitudes.Max()) / 2, .Longitude = (longitudes.Min() + longitudes.Max()) / 2}}
        view.Height = Math.Max(0.5, (latitudes.Max() - latitudes.Min()) * KilometresPerDegree / KilometresPerUnit(unit) * 1.4)
        view.Width = Math.Max(0.5, (longitudes.Max() - longitudes.Min()) * KilometresPerDegreeOfLongitude(view) / KilometresPerUnit(unit) * 1.4)
        ' Only ByHeightWidth is filled in. The imitated service's best view also carries other
        ' representations, such as ByScale and ByBoundingRectangle, and these are Nothing here.
        Return New MPNet.MapViewRepresentations With {.ByHeightWidth = view}
    End Function

    ''' <summary>
    ''' A PNG of the options' size for the first view: the data file's places inside it with their
    ''' names, the route as a line through its directions' points, and each pushpin labelled with
    ''' its icon name.
    ''' </summary>
    Public Function GetMap(ByVal specification As MPNet.MapSpecification, ByVal unit As MPNet.DistanceUnit) As MPNet.MapImage()
        If specification.Views Is Nothing OrElse specification.Views.Length = 0 Then Throw New ApplicationException("The map request has no view.")
        Dim view As MPNet.ViewByHeightWidth = ViewOf(specification.Views(0))
        Dim width As Integer = specification.Options.Format.Width
        Dim height As Integer = specification.Options.Format.Height

        Using map As New Bitmap(width, height), g As Graphics = Graphics.FromImage(map), font As New Font(FontFamily.GenericSansSerif, 8)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.Clear(Color.FromArgb(236, 232, 220))

            For Each entry As String() In Finder.Entries
                Dim place As PointF = ToPixel(Finder.PointOf(entry), view, width, height, unit)
                If entry(2) = "place" AndAlso place.X >= 0 AndAlso place.X < width AndAlso place.Y >= 0 AndAlso place.Y < height Then
                    g.FillRectangle(Brushes.DimGray, place.X - 2, place.Y - 2, 4, 4)
                    g.DrawString(entry(3), font, Brushes.DimGray, place.X + 8, place.Y - 6)
                End If
            Next

            If specification.Route IsNot Nothing AndAlso specification.Route.Itinerary IsNot Nothing Then
                Dim line = specification.Route.Itinerary.Segments.SelectMany(Function(s) s.Directions).Select(Function(d) ToPixel(d.LatLong, view, width, height, unit)).ToArray()
                If line.Length > 1 Then
                    Using pen As New Pen(Color.RoyalBlue, 3)
                        g.DrawLines(pen, line)
                    End Using
                End If
            End If

            If specification.Pushpins IsNot Nothing Then
                For Each pin As MPNet.Pushpin In specification.Pushpins
                    Dim spot As PointF = ToPixel(pin.LatLong, view, width, height, unit)
                    g.FillEllipse(Brushes.Firebrick, spot.X - 6, spot.Y - 6, 12, 12)
                    g.DrawEllipse(Pens.White, spot.X - 6, spot.Y - 6, 12, 12)
                    g.DrawString(pin.IconName, font, Brushes.Black, spot.X + 7, spot.Y - 16)
                Next
            End If

            Dim png As New MemoryStream
            map.Save(png, Imaging.ImageFormat.Png)
            Return {New MPNet.MapImage With {.MimeData = New MPNet.MimeData With {.Bits = png.ToArray(), .MimeType = "image/png"}}}
        End Using
    End Function

End Module
