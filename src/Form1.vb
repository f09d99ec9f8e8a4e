' Turns typed addresses or place names into numbered stop pushpins, and draws them, with an
' optional driving route, as a map image through three SOAP service clients that Form1_Load sets
' up. Adding a stop tries an address lookup first and falls back to a free-text place search, then
' appends any hit to StopPins. Getting a route sends the stops in the order they were added, keeps
' the result in myRoute and lists its directions. The shared fields StopPins, myViews, myRoute and
' myDataSourceName all feed refreshMap, which most actions call to request and show a fresh image.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public myFindService As New MPNet.FindServiceSoap
    Public myRenderService As New MPNet.RenderServiceSoap
    Public myRouteService As New MPNet.RouteServiceSoap

    ''' <summary>
    ''' Reset on each stop lookup from the country box, so the last country chosen decides the data
    ''' source for every later map and route request.
    ''' </summary>
    Public myDataSourceName As String

    ''' <summary>
    ''' Captured in refreshMap and reused by pbMap_MouseDown, so a click is converted against the
    ''' size of the last rendered image, not the control's current size.
    ''' </summary>
    Dim PixelWidth As Integer
    Dim PixelHeight As Integer
    ''' <summary>
    ''' Single-slot view array passed as the map's views; its element is Nothing until the first
    ''' successful lookup, is replaced by lookups and routes, and is changed in place by the slider
    ''' and clicks.
    ''' </summary>
    Public myViews(0) As MPNet.ViewByHeightWidth

    ''' <summary>
    ''' Grows by one pin per found stop and becomes Nothing after Clear; NumberOfStops is kept equal
    ''' to its length.
    ''' </summary>
    Public StopPins() As MPNet.Pushpin
    Dim NumberOfStops As Integer = 0

    ''' <summary>
    ''' Nothing until a route is calculated and after Clear; the directions list indexes into it.
    ''' </summary>
    Dim myRoute As MPNet.Route

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set credentials for each service so you can call it:

        myFindService.Credentials = New System.Net.NetworkCredential("YOUR_MAPPOINT_USER_ID", "YOUR_MAPPOINT_PASSWORD")

        myRenderService.Credentials = New System.Net.NetworkCredential("YOUR_MAPPOINT_USER_ID", "YOUR_MAPPOINT_PASSWORD")

        myRouteService.Credentials = New System.Net.NetworkCredential("YOUR_MAPPOINT_USER_ID", "YOUR_MAPPOINT_PASSWORD")

        'Point each service at the address in the program's settings (App.config):

        myFindService.Url = ConfigurationManager.AppSettings("FindServiceUrl")
        myRenderService.Url = ConfigurationManager.AppSettings("RenderServiceUrl")
        myRouteService.Url = ConfigurationManager.AppSettings("RouteServiceUrl")

        'Initialize the Render Service UserInfoRenderHeader:

        myRenderService.UserInfoRenderHeaderValue = New MPNet.UserInfoRenderHeader
        ' Every later render request carries this header with miles as the default distance unit.
        myRenderService.UserInfoRenderHeaderValue.DefaultDistanceUnit = MPNet.DistanceUnit.Mile

    End Sub

    Public CenterPoint As MPNet.LatLong = Nothing
    Public foundAddressResults As MPNet.FindResults

    Private Sub btnAddStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddStop.Click

        'Call the find service to geocode the address,
        'specify the Country/Region and DataSourceName
        CenterPoint = Nothing

        sbStatus.Text = "Searching for address or place..."

        ' Only these two exact texts select the NA source; any other text, including an empty one,
        ' selects EU.
        If cmbCountry.Text = "Canada" Or cmbCountry.Text = "United States" Then
            myDataSourceName = "MapPoint.NA"
        Else
            myDataSourceName = "MapPoint.EU"
        End If

        Try
            Dim FAS As New MPNet.FindAddressSpecification

            FAS.InputAddress = New MPNet.Address
            FAS.InputAddress.FormattedAddress = txtStreet.Text
            FAS.InputAddress.CountryRegion = cmbCountry.Text
            FAS.DataSourceName = myDataSourceName

            ' A SOAP fault counts as no result, so the place search below still runs; other errors
            ' go to the outer handler.
            Try
                foundAddressResults = myFindService.FindAddress(FAS)
            Catch exSOAP As System.Web.Services.Protocols.SoapException
                foundAddressResults = Nothing

            End Try

            If Not foundAddressResults Is Nothing Then

                ' With exactly one match, the stop is taken directly and the service's formatted
                ' address replaces the typed text.
                If foundAddressResults.NumberFound = 1 Then
                    sbStatus.Text = "Found one Candidate"

                    Dim FR As MPNet.FindResult = foundAddressResults.Results(0)

                    CenterPoint = FR.FoundLocation.LatLong
                    myViews(0) = FR.FoundLocation.BestMapView.ByHeightWidth
                    txtStreet.Text = FR.FoundLocation.Address.FormattedAddress.ToString
                End If

                ' This branch sets no CenterPoint itself; if it is still Nothing after the modal
                ' picker closes, the place search below runs.
                If foundAddressResults.NumberFound > 1 Then
                    sbStatus.Text = "Found multiple candidates"

                    Dim picker As New CandidatePicker
                    picker.ShowDialog(Me)
                    picker.Dispose()

                End If

            End If

            ' Free-text fallback that keeps only the first result when several are found.
            If CenterPoint Is Nothing Then

                Dim FindSpec As New MPNet.FindSpecification
                FindSpec.InputPlace = txtStreet.Text
                FindSpec.DataSourceName = myDataSourceName

                Dim FinderPlaceResults As MPNet.FindResults = _
                myFindService.Find(FindSpec)

                If Not FinderPlaceResults Is Nothing And FinderPlaceResults.NumberFound > 0 Then

                    Dim FinderPlaceResult As MPNet.FindResult = FinderPlaceResults.Results(0)

                    CenterPoint = FinderPlaceResult.FoundLocation.LatLong
                    myViews(0) = FinderPlaceResult.FoundLocation.BestMapView.ByHeightWidth

                End If

            End If

            'now we have a choice to make at this point:
            'if we have a specific match then we can add a stop to this spot.

            If CenterPoint IsNot Nothing Then

                Dim NewStop As New MPNet.Pushpin
                ' The count goes up before the icon name is built, so the first stop gets icon
                ' "305" and the second "306".
                NumberOfStops = NumberOfStops + 1

                NewStop.Label = ""
                NewStop.LatLong = CenterPoint
                NewStop.IconDataSource = "MapPoint.Icons"
                NewStop.IconName = "" & 304 + NumberOfStops
                NewStop.PinID = "pinid"
                ' Preserve keeps earlier pins, and index NumberOfStops - 1 is the newly added last
                ' slot.
                ReDim Preserve StopPins(NumberOfStops - 1)
                StopPins(NumberOfStops - 1) = NewStop

                sbStatus.Text = ""

                refreshMap()

            Else

                sbStatus.Text = "No good matches were found."

            End If

        Catch ex As Exception

            sbStatus.Text = "An Error has occured."
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "An error has occured during address lookup.")

        End Try

    End Sub

    Public Sub refreshMap()

        sbStatus.Text = "Generating map..."

        Try

            Dim MS As New MPNet.MapSpecification

            MS.DataSourceName = myDataSourceName
            ' The request is sized to the picture box at the moment of the call.
            PixelWidth = pbMap.Width
            PixelHeight = pbMap.Height

            MS.Options = New MPNet.MapOptions
            MS.Options.Format = New MPNet.ImageFormat
            MS.Options.Format.Height = PixelHeight
            MS.Options.Format.Width = PixelWidth
            MS.Options.Style = MPNet.MapStyle.Road
            MS.Options.FontSize = MPNet.MapFontSize.Smaller
            MS.Pushpins = StopPins
            MS.Views = myViews
            MS.Route = myRoute

            Dim myMapImage As MPNet.MapImage() = myRenderService.GetMap(MS)
            ' The old bitmap is disposed only after the new one is assigned, so the box never
            ' holds a disposed image; only the first returned image is shown.
            Dim oldImage As Image = pbMap.Image
            pbMap.Image = New Bitmap(New System.IO.MemoryStream(myMapImage(0).MimeData.Bits))
            If oldImage IsNot Nothing Then oldImage.Dispose()
            sbStatus.Text = ""

        Catch ex As Exception

            sbStatus.Text = "An Error has occured."
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "An error has occured during the map request.")

        End Try

    End Sub

    Private Sub tbMapWidth_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMapWidth.Scroll

        ' Until an address or place is found there is no view to size.
        If myViews(0) Is Nothing Then Exit Sub

        ' The same value goes to height and width, so the view stays square; a slider value of 10
        ' gives 2.5. The map is only redrawn on MouseUp.
        Dim d As Double = tbMapWidth.Value / 4

        myViews(0).Height = d
        myViews(0).Width = d
        tt.SetToolTip(tbMapWidth, CStr(d))

    End Sub

    Private Sub tbMapWidth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbMapWidth.MouseUp

        refreshMap()

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Credentials are only set in Form1_Load, so resize events raised before it skip the map
        ' request.
        If Not myRenderService.Credentials Is Nothing Then
            refreshMap()
        End If

    End Sub

    Private Sub pbMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMap.MouseDown

        Dim tempPixelCoord As New MPNet.PixelCoord
        tempPixelCoord.X = e.X
        tempPixelCoord.Y = e.Y

        Dim tempPixelCoords(0) As MPNet.PixelCoord
        tempPixelCoords(0) = tempPixelCoord

        Try
            ' The click's pixel becomes the view's new center, and the map is then redrawn around
            ' it; if the conversion fails, the center stays as it was.
            myViews(0).CenterPoint = myRenderService.ConvertToLatLong(tempPixelCoords, myViews(0), PixelWidth, PixelHeight)(0)
        Catch exMap As Exception
            ' do nothing, conversion failed because clicking on part of image without latlong
        End Try

        refreshMap()

    End Sub

    Private Sub btnGetRoute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetRoute.Click

        sbStatus.Text = "Generating Driving Directions..."

        Try

            ' One segment per stop in the order added, with waypoints named "Stop 0", "Stop 1" and
            ' so on.
            Dim SS(NumberOfStops - 1) As MPNet.SegmentSpecification

            For i As Integer = 0 To (NumberOfStops - 1)
                SS(i) = New MPNet.SegmentSpecification
                SS(i).Waypoint = New MPNet.Waypoint
                SS(i).Waypoint.Name = "Stop " & i
                SS(i).Waypoint.Location = New MPNet.Location
                SS(i).Waypoint.Location.LatLong = Me.StopPins(i).LatLong
            Next

            Dim RS As New MPNet.RouteSpecification
            RS.DataSourceName = myDataSourceName
            RS.Segments = SS
            myRoute = myRouteService.CalculateRoute(RS)

            lstDirections.Items.Clear()

            Dim loc As Integer = -1
            ' One location per returned segment, collected so the best view below fits every
            ' waypoint.
            Dim l(myRoute.Itinerary.Segments.Length - 1) As MPNet.Location

            For Each seg As MPNet.Segment In myRoute.Itinerary.Segments

                loc = loc + 1
                l(loc) = New MPNet.Location
                l(loc).LatLong = seg.Waypoint.Location.LatLong

                ' Directions are flattened into the list in segment order, and
                ' lstDirections_SelectedIndexChanged depends on that order to find them again.
                For Each dir As MPNet.Direction In seg.Directions
                    lstDirections.Items.Add(dir.Instruction.ToString)
                Next
            Next

            ' lastly refresh the map and display the new route
            myViews(0) = myRenderService.GetBestMapView(l, myDataSourceName).ByHeightWidth
            refreshMap()

        Catch ex As Exception

            sbStatus.Text = "An Error has occured."
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "An error has occured during Route generation.")

        End Try

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' clear out the route
        NumberOfStops = 0
        ' myViews(0) is kept, so the redraw shows the last view with no pins or route.
        lstDirections.Items.Clear()
        myRoute = Nothing
        StopPins = Nothing
        refreshMap()

    End Sub

    Private Sub lstDirections_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDirections.SelectedIndexChanged
        Dim index As Integer = lstDirections.SelectedIndex
        If index < 0 Then Exit Sub
        ' now need to figure out which leg and direction using goofy logic
        For i As Integer = 0 To myRoute.Itinerary.Segments.Length - 1
            Dim segment As MPNet.Segment = myRoute.Itinerary.Segments(i)
            If index < segment.Directions.Length Then
                myViews(0).CenterPoint = segment.Directions(index).LatLong
                Exit For
            Else
                index -= segment.Directions.Length
            End If
        Next

        refreshMap()
    End Sub
End Class
