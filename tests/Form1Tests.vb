<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of Form1, each run through its controls as a user runs it, against the stand-in
''' map service.
''' </summary>
Public Class Form1Tests
    Implements IClassFixture(Of MapServiceFixture)

    Private ReadOnly Service As MapServiceFixture

    Public Sub New(ByVal service As MapServiceFixture)
        Me.Service = service
    End Sub

    <Fact>
    Public Sub StartGivesTheServicesTheirCredentialsAddressesAndMiles()
        ' The form is built and shown directly rather than through the fixture, so its proxies
        ' keep the URLs taken from the configuration and have not had their port rewritten.
        Using form As New Form1
            form.Show()
            Assert.Equal(ConfigurationManager.AppSettings("FindServiceUrl"), form.myFindService.Url)
            Assert.Equal(ConfigurationManager.AppSettings("RenderServiceUrl"), form.myRenderService.Url)
            Assert.Equal(ConfigurationManager.AppSettings("RouteServiceUrl"), form.myRouteService.Url)
            ' The configured render address is on the loopback address, so the fixture only has to
            ' change the port for the proxies to reach its service, which listens on 127.0.0.1.
            Assert.StartsWith("http://127.0.0.1:", form.myRenderService.Url)
            For Each proxy As Web.Services.Protocols.SoapHttpClientProtocol In {form.myFindService, form.myRenderService, form.myRouteService}
                ' Each proxy must carry a NetworkCredential: the cast or the UserName read fails
                ' the test if a proxy has none or another kind.
                Assert.Equal("YOUR_MAPPOINT_USER_ID", CType(proxy.Credentials, Net.NetworkCredential).UserName)
            Next
            Assert.Equal(MPNet.DistanceUnit.Mile, form.myRenderService.UserInfoRenderHeaderValue.DefaultDistanceUnit)
        End Using
    End Sub

    <Fact>
    Public Sub AddStopByAddressTakesTheFoundAddressAndDrawsTheMap()
        Using form As Form1 = Service.NewForm()
            MapServiceFixture.AddStop(form, "United States", "One Microsoft Way, Redmond,WA")

            Assert.Equal("One Microsoft Way, Redmond, WA 98052", form.txtStreet.Text)
            ' The first stop's pushpin is named 305, and the next test expects 306 for the second
            ' stop.
            Assert.Equal("305", Assert.Single(form.StopPins).IconName)
            Assert.Equal(47.6397, form.StopPins(0).LatLong.Latitude, 4)
            ' The view is centred on the found address, so the pin and the view's centre share a
            ' latitude.
            Assert.Equal(form.StopPins(0).LatLong.Latitude, form.myViews(0).CenterPoint.Latitude, 4)
            Assert.NotNull(form.pbMap.Image)
            ' An empty status bar means no error path ran during the search and the redraw.
            Assert.Equal("", form.sbStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SecondStopGetsTheNextIconAndTheMapHasThePictureBoxSize()
        Using form As Form1 = Service.NewForm()
            MapServiceFixture.AddStop(form, "United States", "Redmond")
            MapServiceFixture.AddStop(form, "United States", "Bellevue")

            Assert.Equal({"305", "306"}, form.StopPins.Select(Function(p) p.IconName))
            Assert.Equal(form.pbMap.Size, form.pbMap.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub AddStopByPlaceWhenNoAddressMatches()
        Using form As Form1 = Service.NewForm()
            ' No address entry begins with this name, so the stop comes from the place search, and
            ' the text box keeps what was typed.
            MapServiceFixture.AddStop(form, "United States", "Space Needle")

            Assert.Equal(-122.3493, Assert.Single(form.StopPins).LatLong.Longitude, 4)
            Assert.Equal("Space Needle", form.txtStreet.Text)
            Assert.NotNull(form.pbMap.Image)
        End Using
    End Sub

    <Fact>
    Public Sub CountryChoosesTheDataSource()
        Using form As Form1 = Service.NewForm()
            MapServiceFixture.AddStop(form, "Canada", "CN Tower")
            Assert.Equal("MapPoint.NA", form.myDataSourceName)
            MapServiceFixture.AddStop(form, "Germany", "Berlin")
            Assert.Equal("MapPoint.EU", form.myDataSourceName)
            ' A North American place is not in the European data.
            MapServiceFixture.AddStop(form, "United Kingdom", "Space Needle")

            ' The third search runs in the European source and finds nothing, so the two earlier
            ' stops remain the only ones.
            Assert.Equal(2, form.StopPins.Length)
            Assert.Equal("No good matches were found.", form.sbStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NoMatchAddsNoStop()
        Using form As Form1 = Service.NewForm()
            ' An empty field faults the address search, and the place search finds nothing.
            MapServiceFixture.AddStop(form, "United States", "")

            Assert.Equal("No good matches were found.", form.sbStatus.Text)
            ' No stop was ever added, so the pin array stays Nothing rather than becoming empty.
            Assert.Null(form.StopPins)
        End Using
    End Sub

    <Fact>
    Public Sub CandidatePickerTakesTheChosenAddressOrOnCancelFallsBackToPlaces()
        Using form As Form1 = Service.NewForm()
            ' The handler is armed before the click because the picker is shown modally inside
            ' that click. The fixture's timer fires on the same message loop while this thread
            ' waits for the dialog to close.
            MapServiceFixture.OnNextDialog(
                Sub(dialog)
                    Dim picker As CandidatePicker = CType(dialog, CandidatePicker)
                    ' Two address entries begin with "100mainst", so the form offers the picker
                    ' instead of taking a single match.
                    Assert.Equal(2, picker.lstCandidates.Items.Count)
                    picker.lstCandidates.SelectedIndex = 1
                    picker.btnOK.PerformClick()
                End Sub)
            MapServiceFixture.AddStop(form, "United States", "100 Main St")

            Assert.Equal("100 Main St, Springfield, MA 01103", form.txtStreet.Text)
            Assert.Equal(42.1015, Assert.Single(form.StopPins).LatLong.Latitude, 4)
            Assert.Equal(42.1015, form.myViews(0).CenterPoint.Latitude, 4)

            ' Cancelling the picker leaves the address results unused. The place search then finds
            ' nothing with this name, so no second stop is added.
            MapServiceFixture.OnNextDialog(Sub(dialog) CType(dialog, CandidatePicker).btnCancel.PerformClick())
            MapServiceFixture.AddStop(form, "United States", "100 Main St")

            Assert.Single(form.StopPins)
            Assert.Equal("No good matches were found.", form.sbStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ZoomSetsASquareViewAndRedrawsOnMouseUp()
        Using form As Form1 = Service.NewForm()
            ' Before any stop there is no view yet, and the slider must not fail on it.
            MapServiceFixture.Raise(form.tbMapWidth, "OnScroll", EventArgs.Empty)
            MapServiceFixture.AddStop(form, "United States", "Redmond")
            Dim before As Image = form.pbMap.Image

            ' A slider value of 8 is expected to give a square view of 2 units each way, and the
            ' tooltip shows the same number.
            form.tbMapWidth.Value = 8
            MapServiceFixture.Raise(form.tbMapWidth, "OnScroll", EventArgs.Empty)
            Assert.Equal(2.0, form.myViews(0).Height)
            Assert.Equal(2.0, form.myViews(0).Width)
            Assert.Equal("2", form.tt.GetToolTip(form.tbMapWidth))

            ' Scrolling only changes the view. The new map is expected to be fetched when the
            ' mouse is released, which is why the image is compared only after this.
            MapServiceFixture.Raise(form.tbMapWidth, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            Assert.NotSame(before, form.pbMap.Image)
        End Using
    End Sub

    <Fact>
    Public Sub ClickRecentresTheMapOnThePointUnderIt()
        Using form As Form1 = Service.NewForm()
            MapServiceFixture.AddStop(form, "United States", "One Microsoft Way, Redmond,WA")
            Dim pin As MPNet.LatLong = form.StopPins(0).LatLong
            ' The click point is 100 pixels right of the middle and level with it, so the new
            ' centre must lie east of the pin at the pin's latitude.
            Dim x As Integer = form.pbMap.Width \ 2 + 100, y As Integer = form.pbMap.Height \ 2
            Dim before As Image = form.pbMap.Image

            MapServiceFixture.Raise(form.pbMap, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
            Assert.True(form.myViews(0).CenterPoint.Longitude > pin.Longitude)
            Assert.Equal(pin.Latitude, form.myViews(0).CenterPoint.Latitude, 4)
            Assert.NotSame(before, form.pbMap.Image)

            ' The pushpin was in the middle of the map, so it is now drawn as far from the middle the
            ' other way; a click on it centres on it.
            MapServiceFixture.Raise(form.pbMap, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, form.pbMap.Width - x, form.pbMap.Height - y, 0))
            ' For example, with a 400-pixel-wide box x is 300. After the first click the pin is
            ' drawn at 100, which is 400 − 300, so clicking there brings the centre back to the
            ' pin.
            Assert.Equal(pin.Longitude, form.myViews(0).CenterPoint.Longitude, 4)
            Assert.Equal(pin.Latitude, form.myViews(0).CenterPoint.Latitude, 4)
        End Using
    End Sub

    Private Shared Function ThreeStopRoute(ByVal form As Form1) As Form1
        MapServiceFixture.AddStop(form, "United States", "Space Needle")
        MapServiceFixture.AddStop(form, "United States", "Bellevue")
        MapServiceFixture.AddStop(form, "United States", "98052")
        form.btnGetRoute.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub GetRouteListsEverySegmentsDirectionsAndViewsAllStops()
        Using form As Form1 = ThreeStopRoute(Service.NewForm())
            Dim directions = form.lstDirections.Items.Cast(Of String)().ToArray()
            Assert.Equal(3, directions.Length)
            Assert.StartsWith("Stop 0: head east", directions(0))
            Assert.EndsWith("to Stop 1", directions(0))
            Assert.StartsWith("Stop 1: head northeast", directions(1))
            Assert.Equal("Arrive at Stop 2", directions(2))

            ' Every stop lies between the drawn map's corners.
            Dim corners() As MPNet.LatLong = form.myRenderService.ConvertToLatLong(
                {New MPNet.PixelCoord, New MPNet.PixelCoord With {.X = form.pbMap.Width, .Y = form.pbMap.Height}},
                form.myViews(0), form.pbMap.Width, form.pbMap.Height)
            For Each pin As MPNet.Pushpin In form.StopPins
                Assert.InRange(pin.LatLong.Latitude, corners(1).Latitude, corners(0).Latitude)
                Assert.InRange(pin.LatLong.Longitude, corners(0).Longitude, corners(1).Longitude)
            Next
            Assert.Equal("", form.sbStatus.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingADirectionCentresTheMapOnIt()
        Using form As Form1 = ThreeStopRoute(Service.NewForm())
            ' The second segment's first direction, at the second stop.
            form.lstDirections.SelectedIndex = 1

            Assert.Equal(-122.2015, form.myViews(0).CenterPoint.Longitude, 4)
            Assert.Equal(47.6101, form.myViews(0).CenterPoint.Latitude, 4)
        End Using
    End Sub

    <Fact>
    Public Sub ClearRemovesStopsRouteAndDirectionsAndKeepsTheView()
        Using form As Form1 = ThreeStopRoute(Service.NewForm())
            ' The view object itself is kept so that Assert.Same can show Clear leaves the same
            ' instance in place, not just one with equal values.
            Dim view As MPNet.ViewByHeightWidth = form.myViews(0)

            form.btnClear.PerformClick()

            Assert.Null(form.StopPins)
            Assert.Empty(form.lstDirections.Items)
            ' myRoute is not public, so it is read through reflection.
            Assert.Null(GetType(Form1).GetField("myRoute", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form))
            Assert.Same(view, form.myViews(0))
            Assert.Equal("", form.sbStatus.Text)

            ' The next stop is the first again.
            MapServiceFixture.AddStop(form, "United States", "Redmond")
            ' Icon naming restarts at 305, so Clear is expected to reset whatever numbers the pins
            ' as well as removing them.
            Assert.Equal("305", Assert.Single(form.StopPins).IconName)
        End Using
    End Sub

    <Fact>
    Public Sub GetRouteWithOneStopShowsTheError()
        Using form As Form1 = Service.NewForm()
            MapServiceFixture.AddStop(form, "United States", "Redmond")
            Dim shown As String = Nothing
            ' The handler records the message box's caption before closing it. Otherwise the modal
            ' box would block the click below from returning.
            MapServiceFixture.OnNextDialog(Sub(dialog)
                                               shown = dialog.Text
                                               dialog.Close()
                                           End Sub)

            form.btnGetRoute.PerformClick()

            Assert.Equal("An Error has occured.", form.sbStatus.Text)
            Assert.Equal("An error has occured during Route generation.", shown)
            ' The failed route call must leave the directions list untouched.
            Assert.Empty(form.lstDirections.Items)
        End Using
    End Sub

End Class
