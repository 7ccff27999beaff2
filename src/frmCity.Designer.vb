Partial Class frmCity
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDSTEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtDSTStart As System.Windows.Forms.TextBox
    Friend WithEvents txtDST As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSunSet As System.Windows.Forms.TextBox
    Friend WithEvents txtMidDay As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrentTime As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSunRise As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents txtLatitude As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude As System.Windows.Forms.TextBox
    Friend WithEvents txtUTC As System.Windows.Forms.TextBox
    Friend WithEvents txtAirportCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDialingCode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.txtDialingCode = New System.Windows.Forms.TextBox
        Me.txtAirportCode = New System.Windows.Forms.TextBox
        Me.txtUTC = New System.Windows.Forms.TextBox
        Me.txtLongitude = New System.Windows.Forms.TextBox
        Me.txtLatitude = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSunSet = New System.Windows.Forms.TextBox
        Me.txtMidDay = New System.Windows.Forms.TextBox
        Me.txtCurrentTime = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDSTEnd = New System.Windows.Forms.TextBox
        Me.txtDSTStart = New System.Windows.Forms.TextBox
        Me.txtDST = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSunRise = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.BackColor = System.Drawing.Color.White
        Me.pnlBack.Controls.Add(Me.txtSunRise)
        Me.pnlBack.Controls.Add(Me.Label14)
        Me.pnlBack.Controls.Add(Me.txtDSTEnd)
        Me.pnlBack.Controls.Add(Me.txtDSTStart)
        Me.pnlBack.Controls.Add(Me.txtDST)
        Me.pnlBack.Controls.Add(Me.Label11)
        Me.pnlBack.Controls.Add(Me.Label12)
        Me.pnlBack.Controls.Add(Me.Label13)
        Me.pnlBack.Controls.Add(Me.txtSunSet)
        Me.pnlBack.Controls.Add(Me.txtMidDay)
        Me.pnlBack.Controls.Add(Me.txtCurrentTime)
        Me.pnlBack.Controls.Add(Me.Label8)
        Me.pnlBack.Controls.Add(Me.Label9)
        Me.pnlBack.Controls.Add(Me.Label10)
        Me.pnlBack.Controls.Add(Me.Label6)
        Me.pnlBack.Controls.Add(Me.Label7)
        Me.pnlBack.Controls.Add(Me.txtCity)
        Me.pnlBack.Controls.Add(Me.txtCountry)
        Me.pnlBack.Controls.Add(Me.txtDialingCode)
        Me.pnlBack.Controls.Add(Me.txtAirportCode)
        Me.pnlBack.Controls.Add(Me.txtUTC)
        Me.pnlBack.Controls.Add(Me.txtLongitude)
        Me.pnlBack.Controls.Add(Me.txtLatitude)
        Me.pnlBack.Controls.Add(Me.Label5)
        Me.pnlBack.Controls.Add(Me.Label4)
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(234, 293)
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(5, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 14)
        Me.Label6.Text = "City"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(5, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 14)
        Me.Label7.Text = "Country"
        '
        'txtCity
        '
        Me.txtCity.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtCity.Location = New System.Drawing.Point(77, 24)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.ReadOnly = True
        Me.txtCity.Size = New System.Drawing.Size(154, 19)
        Me.txtCity.TabIndex = 1
        '
        'txtCountry
        '
        Me.txtCountry.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtCountry.Location = New System.Drawing.Point(77, 4)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.ReadOnly = True
        Me.txtCountry.Size = New System.Drawing.Size(154, 19)
        Me.txtCountry.TabIndex = 0
        '
        'txtDialingCode
        '
        Me.txtDialingCode.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtDialingCode.Location = New System.Drawing.Point(77, 124)
        Me.txtDialingCode.Name = "txtDialingCode"
        Me.txtDialingCode.ReadOnly = True
        Me.txtDialingCode.Size = New System.Drawing.Size(154, 19)
        Me.txtDialingCode.TabIndex = 6
        '
        'txtAirportCode
        '
        Me.txtAirportCode.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtAirportCode.Location = New System.Drawing.Point(77, 104)
        Me.txtAirportCode.Name = "txtAirportCode"
        Me.txtAirportCode.ReadOnly = True
        Me.txtAirportCode.Size = New System.Drawing.Size(154, 19)
        Me.txtAirportCode.TabIndex = 5
        '
        'txtUTC
        '
        Me.txtUTC.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtUTC.Location = New System.Drawing.Point(77, 84)
        Me.txtUTC.Name = "txtUTC"
        Me.txtUTC.ReadOnly = True
        Me.txtUTC.Size = New System.Drawing.Size(154, 19)
        Me.txtUTC.TabIndex = 4
        '
        'txtLongitude
        '
        Me.txtLongitude.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtLongitude.Location = New System.Drawing.Point(77, 64)
        Me.txtLongitude.Name = "txtLongitude"
        Me.txtLongitude.ReadOnly = True
        Me.txtLongitude.Size = New System.Drawing.Size(154, 19)
        Me.txtLongitude.TabIndex = 3
        '
        'txtLatitude
        '
        Me.txtLatitude.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtLatitude.Location = New System.Drawing.Point(77, 44)
        Me.txtLatitude.Name = "txtLatitude"
        Me.txtLatitude.ReadOnly = True
        Me.txtLatitude.Size = New System.Drawing.Size(154, 19)
        Me.txtLatitude.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 14)
        Me.Label5.Text = "Dialing Code"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 12)
        Me.Label4.Text = "AirPort Code"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 12)
        Me.Label3.Text = "UTC/GMT"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.Text = "Logitude"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(5, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.Text = "Latitude"
        '
        'txtSunSet
        '
        Me.txtSunSet.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtSunSet.Location = New System.Drawing.Point(77, 264)
        Me.txtSunSet.Name = "txtSunSet"
        Me.txtSunSet.ReadOnly = True
        Me.txtSunSet.Size = New System.Drawing.Size(154, 19)
        Me.txtSunSet.TabIndex = 13
        '
        'txtMidDay
        '
        Me.txtMidDay.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtMidDay.Location = New System.Drawing.Point(77, 244)
        Me.txtMidDay.Name = "txtMidDay"
        Me.txtMidDay.ReadOnly = True
        Me.txtMidDay.Size = New System.Drawing.Size(154, 19)
        Me.txtMidDay.TabIndex = 12
        '
        'txtCurrentTime
        '
        Me.txtCurrentTime.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtCurrentTime.Location = New System.Drawing.Point(77, 204)
        Me.txtCurrentTime.Name = "txtCurrentTime"
        Me.txtCurrentTime.ReadOnly = True
        Me.txtCurrentTime.Size = New System.Drawing.Size(154, 19)
        Me.txtCurrentTime.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(5, 266)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 14)
        Me.Label8.Text = "Sun Set"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(5, 247)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 12)
        Me.Label9.Text = "Mid Day"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(5, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 12)
        Me.Label10.Text = "Current Time"
        '
        'txtDSTEnd
        '
        Me.txtDSTEnd.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtDSTEnd.Location = New System.Drawing.Point(77, 184)
        Me.txtDSTEnd.Name = "txtDSTEnd"
        Me.txtDSTEnd.ReadOnly = True
        Me.txtDSTEnd.Size = New System.Drawing.Size(154, 19)
        Me.txtDSTEnd.TabIndex = 9
        '
        'txtDSTStart
        '
        Me.txtDSTStart.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtDSTStart.Location = New System.Drawing.Point(77, 164)
        Me.txtDSTStart.Name = "txtDSTStart"
        Me.txtDSTStart.ReadOnly = True
        Me.txtDSTStart.Size = New System.Drawing.Size(154, 19)
        Me.txtDSTStart.TabIndex = 8
        '
        'txtDST
        '
        Me.txtDST.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtDST.Location = New System.Drawing.Point(77, 144)
        Me.txtDST.Name = "txtDST"
        Me.txtDST.ReadOnly = True
        Me.txtDST.Size = New System.Drawing.Size(154, 19)
        Me.txtDST.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(5, 186)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 14)
        Me.Label11.Text = "End"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(5, 167)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 12)
        Me.Label12.Text = "Start"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(5, 147)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 12)
        Me.Label13.Text = "DST"
        '
        'txtSunRise
        '
        Me.txtSunRise.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtSunRise.Location = New System.Drawing.Point(77, 224)
        Me.txtSunRise.Name = "txtSunRise"
        Me.txtSunRise.ReadOnly = True
        Me.txtSunRise.Size = New System.Drawing.Size(154, 19)
        Me.txtSunRise.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label14.Location = New System.Drawing.Point(5, 227)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 12)
        Me.Label14.Text = "Sun Rise"
        '
        'frmCity
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.pnlBack)
        Me.Name = "frmCity"
        Me.Text = "frmCity"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
