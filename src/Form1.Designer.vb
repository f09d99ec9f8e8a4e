Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStreet As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstDirections As System.Windows.Forms.ListBox
    Friend WithEvents btnGetRoute As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddStop As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents tbMapWidth As System.Windows.Forms.TrackBar
    Friend WithEvents pbMap As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnGetRoute = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStreet = New System.Windows.Forms.TextBox()
        Me.btnAddStop = New System.Windows.Forms.Button()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.tbMapWidth = New System.Windows.Forms.TrackBar()
        Me.pbMap = New System.Windows.Forms.PictureBox()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstDirections = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.sbStatus = New System.Windows.Forms.StatusBar()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tbMapWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.btnGetRoute, Me.btnClear, Me.Label2, Me.Label1, Me.txtStreet, Me.btnAddStop, Me.cmbCountry})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 232)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Find an Address or Place"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(280, 64)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "You can enter a street address such as One Microsoft Way, Redmond,WA or a place s" &
            "uch as a zipcode or landmark"
        '
        'btnGetRoute
        '
        Me.btnGetRoute.Location = New System.Drawing.Point(200, 200)
        Me.btnGetRoute.Name = "btnGetRoute"
        Me.btnGetRoute.Size = New System.Drawing.Size(104, 24)
        Me.btnGetRoute.TabIndex = 36
        Me.btnGetRoute.Text = "Get Route"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(88, 200)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(104, 24)
        Me.btnClear.TabIndex = 35
        Me.btnClear.Text = "Clear all Stops"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Country"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Address or place"
        '
        'txtStreet
        '
        Me.txtStreet.Location = New System.Drawing.Point(16, 160)
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(288, 20)
        Me.txtStreet.TabIndex = 22
        Me.txtStreet.Text = ""
        '
        'btnAddStop
        '
        Me.btnAddStop.Location = New System.Drawing.Point(8, 200)
        Me.btnAddStop.Name = "btnAddStop"
        Me.btnAddStop.Size = New System.Drawing.Size(64, 24)
        Me.btnAddStop.TabIndex = 26
        Me.btnAddStop.Text = "Add Stop"
        '
        'cmbCountry
        '
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.Items.AddRange(New Object() {"Austria", "Belgium", "Canada", "Denmark", "France", "Germany", "Italy", "Luxembourg", "Netherlands", "Norway", "Spain", "Sweden", "Switzerland", "United Kingdom", "United States"})
        Me.cmbCountry.Location = New System.Drawing.Point(80, 104)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(136, 21)
        Me.cmbCountry.TabIndex = 28
        '
        'tbMapWidth
        '
        Me.tbMapWidth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMapWidth.LargeChange = 16
        Me.tbMapWidth.Location = New System.Drawing.Point(656, 248)
        Me.tbMapWidth.Maximum = 400
        Me.tbMapWidth.Minimum = 1
        Me.tbMapWidth.Name = "tbMapWidth"
        Me.tbMapWidth.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.tbMapWidth.Size = New System.Drawing.Size(42, 320)
        Me.tbMapWidth.SmallChange = 4
        Me.tbMapWidth.TabIndex = 31
        Me.tbMapWidth.TickFrequency = 10
        Me.tbMapWidth.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.tbMapWidth.Value = 2
        '
        'pbMap
        '
        Me.pbMap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pbMap.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pbMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbMap.Location = New System.Drawing.Point(8, 248)
        Me.pbMap.Name = "pbMap"
        Me.pbMap.Size = New System.Drawing.Size(640, 320)
        Me.pbMap.TabIndex = 30
        Me.pbMap.TabStop = False
        '
        'lstDirections
        '
        Me.lstDirections.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDirections.Location = New System.Drawing.Point(344, 32)
        Me.lstDirections.Name = "lstDirections"
        Me.lstDirections.Size = New System.Drawing.Size(352, 199)
        Me.lstDirections.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(344, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Directions"
        '
        'sbStatus
        '
        Me.sbStatus.Location = New System.Drawing.Point(0, 572)
        Me.sbStatus.Name = "sbStatus"
        Me.sbStatus.Size = New System.Drawing.Size(704, 16)
        Me.sbStatus.TabIndex = 39
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(704, 588)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.sbStatus, Me.lstDirections, Me.tbMapWidth, Me.pbMap, Me.GroupBox1, Me.Label4})
        Me.Name = "Form1"
        Me.Text = "DormeTra.com MapPoint Application"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.tbMapWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
