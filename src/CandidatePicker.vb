Partial Public Class CandidatePicker
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub CandidatePicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' List every candidate of the owner's address search by its formatted address.
        Dim myOwner As Form1 = CType(Me.Owner, Form1)

        For Each FR As MPNet.FindResult In myOwner.foundAddressResults.Results
            lstCandidates.Items.Add(FR.FoundLocation.Address.FormattedAddress)
        Next
        lstCandidates.SelectedIndex = 0

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, lstCandidates.DoubleClick

        ' The chosen candidate becomes the stop exactly as a single match does in btnAddStop_Click.
        Dim myOwner As Form1 = CType(Me.Owner, Form1)
        Dim FR As MPNet.FindResult = myOwner.foundAddressResults.Results(lstCandidates.SelectedIndex)

        myOwner.CenterPoint = FR.FoundLocation.LatLong
        myOwner.myViews(0) = FR.FoundLocation.BestMapView.ByHeightWidth
        myOwner.txtStreet.Text = FR.FoundLocation.Address.FormattedAddress.ToString

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

End Class
