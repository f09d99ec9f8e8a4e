''' <summary>
''' Starts the stand-in map service (stubs/MapService) on a free port for the tests, and gives
''' them a shown Form1 whose proxies point at it.
''' </summary>
Public Class MapServiceFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly Service As Process

    Public Sub New()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Service = Process.Start(New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MapService.exe"), CStr(Port)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' The service writes its first line once it listens.
        Service.StandardOutput.ReadLine()
    End Sub

    ''' <summary>
    ''' Form1 shown, so loaded as the program loads it, then pointed at this service's port.
    ''' </summary>
    Public Function NewForm() As Form1
        Dim form As New Form1
        form.Show()
        For Each proxy As Web.Services.Protocols.SoapHttpClientProtocol In {form.myFindService, form.myRenderService, form.myRouteService}
            proxy.Url = New UriBuilder(proxy.Url) With {.Port = Port}.Uri.ToString()
        Next
        Return form
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Service.Kill()
    End Sub

    Public Shared Sub AddStop(ByVal form As Form1, ByVal country As String, ByVal text As String)
        form.cmbCountry.SelectedItem = country
        form.txtStreet.Text = text
        form.btnAddStop.PerformClick()
    End Sub

    ''' <summary>
    ''' Hands the next modal dialog on this thread (a message box or the candidate picker) to
    ''' handle, which must close it.
    ''' </summary>
    Public Shared Sub OnNextDialog(ByVal handle As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                If dialog IsNot Nothing Then
                    timer.Dispose()
                    handle(dialog)
                End If
            End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Raises a control's event as a user's action does, through its protected On... method.
    ''' </summary>
    Public Shared Sub Raise(ByVal control As Control, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub

End Class
