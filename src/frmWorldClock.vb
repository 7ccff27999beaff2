' Shows four city clocks laid over one shared earth image and lets the user attach a daily
' world-clock notification to each one. The caller must set CityTable, CountryView,
' NotificationView and HomeLocation before the form loads. On load, each combo box is bound to the
' cities, and the stored "Clock1" to "Clock4" rows are read into per-clock time and description
' fields and into the day labels. A one-minute timer and any combo change repaint a clock panel.
' Each panel's Paint handler looks up the chosen city, converts the current time from the home
' location and draws the hands. On closing, four rows are rebuilt from the controls and handed to
' NotificationList, and the data is saved only when the data set reports changes.
Imports System.ComponentModel
Imports PocketPCLibrary
Imports PocketPCLibrary.GEOCalculator

Public Class frmWorldClock

    ''' <summary>
    ''' Reference location that every panel converts Now from to get the city's local time; the
    ''' closing handler also writes its DayLightTime flag.
    ''' </summary>
    Private gHomeLocation As Location
    Private gSun As TimeCalculator
    Private gMidPoint As Point
    Private gCityTable As System.Data.DataTable
    ''' <summary>
    ''' Rebuilt by the CityTable setter and passed with gCountryView to TimeCalculator.GetLocation
    ''' on every paint, so it must be set before any clock panel is drawn.
    ''' </summary>
    Private gCityView As System.Data.DataView

    ''' <summary>
    ''' Notification time for each clock. LoadData and frmSetTime set the full value, but the
    ''' closing handler writes back only its time-of-day part.
    ''' </summary>
    Dim gNotifyTime1 As Date
    Dim gNotifyTime2 As Date
    Dim gNotifyTime3 As Date
    Dim gNotifyTime4 As Date

    ''' <summary>
    ''' Notification text for each clock. It starts as Nothing when no row is stored, and the
    ''' time-label click handler then shows "&lt;description&gt;" in the dialog instead.
    ''' </summary>
    Dim gNotifyDscription1 As String
    Dim gNotifyDscription2 As String
    Dim gNotifyDscription3 As String
    Dim gNotifyDscription4 As String

    ''' <summary>
    ''' Searched with Find("ClockN"). DataView.Find matches against the view's sort key, so the
    ''' supplied view must be sorted on the column that holds those IDs.
    ''' </summary>
    Private gNotificationView As Data.DataView
    Private gCountryView As Data.DataView

    Public Property CityTable() As Data.DataTable
        Get
            Return gCityTable
        End Get
        Set(ByVal Value As Data.DataTable)
            gCityTable = Value
            ' Setting the table also rebuilds the name-sorted view of current rows that the paint
            ' handlers use, so assigning a new table takes effect on the next repaint.
            gCityView = New System.Data.DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)
        End Set
    End Property

    Public Property CountryView() As Data.DataView
        Get
            Return gCountryView
        End Get
        Set(ByVal Value As Data.DataView)
            gCountryView = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Load, because LoadData calls Find on this view at once and Closing writes
    ''' new rows into its table.
    ''' </summary>
    Public Property NotificationView() As Data.DataView
        Get
            Return gNotificationView
        End Get
        Set(ByVal Value As Data.DataView)
            gNotificationView = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the first paint and before closing; both the Paint handlers and Closing
    ''' dereference it without a null check.
    ''' </summary>
    Public Property HomeLocation() As Location
        Get
            Return gHomeLocation
        End Get
        Set(ByVal Value As Location)
            gHomeLocation = Value
        End Set
    End Property

    ''' <summary>
    ''' Binds the four city pickers, then fills each clock's picker, notification time, description,
    ''' day labels and active box from its stored row, or from defaults when no row exists.
    ''' </summary>
    Private Sub LoadData()
        Dim locSequence As Integer

        Dim currentDate As Date
        Dim currentTime As Date

        Dim dayDescription As String

        Dim dataRow As DataRowView

        ' DisplayMember and ValueMember are set before DataSource so the list binds straight to
        ' the Name text and the UTC value. Each combo gets its own DataView because controls bound
        ' to the same source object share one current position, and the four pickers would then
        ' move together.
        cmbClock1.DisplayMember = "Name"
        cmbClock1.ValueMember = "UTC"
        cmbClock1.DataSource = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)

        cmbClock2.DisplayMember = "Name"
        cmbClock2.ValueMember = "UTC"
        cmbClock2.DataSource = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)

        cmbClock3.DisplayMember = "Name"
        cmbClock3.ValueMember = "UTC"
        cmbClock3.DataSource = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)

        cmbClock4.DisplayMember = "Name"
        cmbClock4.ValueMember = "UTC"
        cmbClock4.DataSource = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)

        '=========== CLOCK 1 ================
        locSequence = gNotificationView.Find("Clock1")
        ' Find returns -1 when no row has the ID "Clock1", and that case takes the defaults
        ' branch.
        If locSequence >= 0 Then
            dataRow = gNotificationView.Item(locSequence)
            ' Assigning Text selects the list item whose Name matches the stored city. Firing
            ' SelectedIndexChanged here repaints the panel.
            cmbClock1.Text = dataRow("City").ToString

            currentDate = Now
            currentTime = CDate(dataRow("Time"))
            ' Keeps today's date and takes only the time of day from the stored row. For example,
            ' a stored Time of 07:30 read on any day gives today at 07:30. The value goes through
            ' short date and time strings, so the current culture must parse back what it formats.
            gNotifyTime1 = CDate(currentDate.ToShortDateString & " " & currentTime.ToShortTimeString)
            lblNotifyTime1.Text = gNotifyTime1.ToShortTimeString

            gNotifyDscription1 = CType(dataRow("Description"), String)

            ' The stored day text is handed to SetDayString, which sets up the seven day labels of
            ' this clock. Their back colours are read back by GetDayString on close.
            dayDescription = dataRow("Days").ToString
            SetDayString(dayDescription, lblMonday1, lblTuesday1, lblWednesday1, lblThursday1, _
            lblFriday1, lblSaturday1, lblSunday1)

            chkNotify1.Checked = CType(dataRow("Active"), Boolean)

            dataRow = Nothing
        Else
            ' Defaults for a clock with no stored row: the first city in name order, the
            ' notification switched off, the default day string, and the current time.
            cmbClock1.SelectedIndex = 0
            chkNotify1.Checked = False

            dayDescription = SELECT_DAY_STRING
            SetDayString(dayDescription, lblMonday1, lblTuesday1, lblWednesday1, lblThursday1, _
            lblFriday1, lblSaturday1, lblSunday1)

            gNotifyTime1 = Now
            lblNotifyTime1.Text = gNotifyTime1.ToShortTimeString
        End If

        '=========== CLOCK 2 ============

        locSequence = gNotificationView.Find("Clock2")
        ' Same steps as clock 1, applied to the "Clock2" row and the second set of controls.
        If locSequence >= 0 Then
            dataRow = gNotificationView.Item(locSequence)
            cmbClock2.Text = dataRow("City").ToString

            currentDate = Now
            currentTime = CDate(dataRow("Time"))
            gNotifyTime2 = CDate(currentDate.ToShortDateString & " " & currentTime.ToShortTimeString)
            lblNotifyTime2.Text = gNotifyTime2.ToShortTimeString

            gNotifyDscription2 = CType(dataRow("Description"), String)

            dayDescription = dataRow("Days").ToString
            SetDayString(dayDescription, lblMonday2, lblTuesday2, lblWednesday2, lblThursday2, _
            lblFriday2, lblSaturday2, lblSunday2)

            chkNotify2.Checked = CType(dataRow("Active"), Boolean)

            dataRow = Nothing
        Else
            cmbClock2.SelectedIndex = 0
            chkNotify2.Checked = False

            dayDescription = SELECT_DAY_STRING
            SetDayString(dayDescription, lblMonday2, lblTuesday2, lblWednesday2, lblThursday2, _
            lblFriday2, lblSaturday2, lblSunday2)

            gNotifyTime2 = Now
            lblNotifyTime2.Text = gNotifyTime2.ToShortTimeString
        End If

        '============ CLOCK 3 ==============

        locSequence = gNotificationView.Find("Clock3")
        ' Same steps as clock 1, applied to the "Clock3" row and the third set of controls.
        If locSequence >= 0 Then
            dataRow = gNotificationView.Item(locSequence)
            cmbClock3.Text = dataRow("City").ToString

            currentDate = Now
            currentTime = CDate(dataRow("Time"))
            gNotifyTime3 = CDate(currentDate.ToShortDateString & " " & currentTime.ToShortTimeString)
            lblNotifyTime3.Text = gNotifyTime3.ToShortTimeString

            gNotifyDscription3 = CType(dataRow("Description"), String)

            dayDescription = dataRow("Days").ToString
            SetDayString(dayDescription, lblMonday3, lblTuesday3, lblWednesday3, lblThursday3, _
            lblFriday3, lblSaturday3, lblSunday3)

            chkNotify3.Checked = CType(dataRow("Active"), Boolean)

            dataRow = Nothing
        Else
            cmbClock3.SelectedIndex = 0
            chkNotify3.Checked = False

            dayDescription = SELECT_DAY_STRING
            SetDayString(dayDescription, lblMonday3, lblTuesday3, lblWednesday3, lblThursday3, _
            lblFriday3, lblSaturday3, lblSunday3)

            gNotifyTime3 = Now
            lblNotifyTime3.Text = gNotifyTime3.ToShortTimeString
        End If


        '============ CLOCK 4 ==============
        locSequence = gNotificationView.Find("Clock4")
        ' Same steps as clock 1, applied to the "Clock4" row and the fourth set of controls.
        If locSequence >= 0 Then
            dataRow = gNotificationView.Item(locSequence)
            cmbClock4.Text = dataRow("City").ToString

            currentDate = Now
            currentTime = CDate(dataRow("Time"))
            gNotifyTime4 = CDate(currentDate.ToShortDateString & " " & currentTime.ToShortTimeString)
            lblNotifyTime4.Text = gNotifyTime4.ToShortTimeString

            gNotifyDscription4 = CType(dataRow("Description"), String)

            dayDescription = dataRow("Days").ToString
            SetDayString(dayDescription, lblMonday4, lblTuesday4, lblWednesday4, lblThursday4, _
            lblFriday4, lblSaturday4, lblSunday4)

            chkNotify4.Checked = CType(dataRow("Active"), Boolean)

            dataRow = Nothing
        Else
            cmbClock4.SelectedIndex = 0
            chkNotify4.Checked = False

            dayDescription = SELECT_DAY_STRING
            SetDayString(dayDescription, lblMonday4, lblTuesday4, lblWednesday4, lblThursday4, _
            lblFriday4, lblSaturday4, lblSunday4)

            gNotifyTime4 = Now
            lblNotifyTime4.Text = gNotifyTime4.ToShortTimeString
        End If
    End Sub

    ''' <summary>
    ''' Must run before LoadData in the Load handler. The tags set here are what lblNotifyTime_Click
    ''' uses to tell the four clocks apart.
    ''' </summary>
    Private Sub InitControl()
        Menu = New MainMenu

        ' The tags 1 to 4 are compared in the Select Case statements of the shared time-label
        ' click handler. Changing a value there without changing it here silently skips that
        ' clock.
        lblNotifyTime1.Tag = 1
        lblNotifyTime2.Tag = 2
        lblNotifyTime3.Tag = 3
        lblNotifyTime4.Tag = 4

        ' 60000 ms means the clocks repaint once a minute, so the shown time can lag the real
        ' minute by up to that interval.
        tmrWorldClock.Interval = 60000
        tmrWorldClock.Enabled = True
    End Sub

    ''' <summary>
    ''' Lays the four panels out as a 2×2 grid starting at the left edge of the centred earth image.
    ''' For example, with Me.Width 240 and gEarth.Width 220, originX is 10, panel 1 sits at (11, 2)
    ''' and panel 2 at (12 + pnlClock1.Width, 2).
    ''' </summary>
    Private Sub frmWorldClock_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim originPoint As Point
        Dim clockPoint As Point

        Try
            Me.SuspendLayout()
            '====== LAYOUT CONTROLS =========
            originPoint = New Point((Me.Width - gEarth.Width) / 2, 0)

            ' The second row starts below panel 1's height, and panel 4's position uses panel 3's
            ' width and panel 2's height, so the grid only lines up when all four panels are the
            ' same size.
            clockPoint = New Point(originPoint.X + 1, 2)
            pnlClock1.Location = clockPoint

            clockPoint = New Point(originPoint.X + pnlClock1.Width + 2, 2)
            pnlClock2.Location = clockPoint

            clockPoint = New Point(originPoint.X + 1, pnlClock1.Height + 2)
            pnlClock3.Location = clockPoint

            clockPoint = New Point(originPoint.X + pnlClock3.Width + 2, pnlClock2.Height + 2)
            pnlClock4.Location = clockPoint

            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds one Daily, WorldClock-category row per clock from the current controls and hands
    ''' each one to NotificationList.SetNotification. A failure shows a message but does not cancel
    ''' the close, since e.Cancel is never set.
    ''' </summary>
    Private Sub frmWorldClock_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        Dim dataRow As DataRow

        Try
            ' The timer is stopped first so no Tick refresh runs while the rows are being built
            ' and saved.
            tmrWorldClock.Enabled = False

            gHomeLocation.DayLightTime = False

            dataRow = gNotificationView.Table.NewRow
            With dataRow
                .Item("ID") = "Clock1"
                .Item("Type") = TimeCalculator.NotificationType.Daily.ToString
                .Item("Category") = TimeCalculator.Category.WorldClock
                .Item("City") = cmbClock1.Text
                ' SelectedValue is the UTC column of the chosen city row, because of the
                ' ValueMember set in LoadData.
                .Item("UTC") = cmbClock1.SelectedValue
                ' Date and Time are stored as separate halves. Date is today's date, and Time is
                ' the clock's time of day parsed back from its short string.
                .Item("Date") = CType(Now.ToShortDateString, Date)
                .Item("Time") = CType(gNotifyTime1.ToShortTimeString, Date)
                .Item("Active") = chkNotify1.Checked
                .Item("Days") = GetDayString(lblMonday1, lblTuesday1, lblWednesday1, lblThursday1, _
                lblFriday1, lblSaturday1, lblSunday1)
                .Item("Description") = gNotifyDscription1
            End With

            NotificationList.SetNotification(dataRow, gNotificationView)

            dataRow = gNotificationView.Table.NewRow
            With dataRow
                .Item("ID") = "Clock2"
                .Item("Type") = TimeCalculator.NotificationType.Daily.ToString
                .Item("Category") = TimeCalculator.Category.WorldClock
                .Item("City") = cmbClock2.Text
                .Item("UTC") = cmbClock2.SelectedValue
                .Item("Date") = CType(Now.ToShortDateString, Date)
                .Item("Time") = CType(gNotifyTime2.ToShortTimeString, Date)
                .Item("Active") = chkNotify2.Checked
                .Item("Days") = GetDayString(lblMonday2, lblTuesday2, lblWednesday2, lblThursday2, _
                    lblFriday2, lblSaturday2, lblSunday2)
                .Item("Description") = gNotifyDscription2
            End With

            NotificationList.SetNotification(dataRow, gNotificationView)

            dataRow = gNotificationView.Table.NewRow
            With dataRow
                .Item("ID") = "Clock3"
                .Item("Type") = TimeCalculator.NotificationType.Daily.ToString
                .Item("Category") = TimeCalculator.Category.WorldClock
                .Item("City") = cmbClock3.Text
                .Item("UTC") = cmbClock3.SelectedValue
                .Item("Date") = CType(Now.ToShortDateString, Date)
                .Item("Time") = CType(gNotifyTime3.ToShortTimeString, Date)
                .Item("Active") = chkNotify3.Checked
                .Item("Days") = GetDayString(lblMonday3, lblTuesday3, lblWednesday3, lblThursday3, _
                lblFriday3, lblSaturday3, lblSunday3)
                .Item("Description") = gNotifyDscription3
            End With
            NotificationList.SetNotification(dataRow, gNotificationView)

            dataRow = gNotificationView.Table.NewRow
            With dataRow
                .Item("ID") = "Clock4"
                .Item("Type") = TimeCalculator.NotificationType.Daily.ToString
                .Item("Category") = TimeCalculator.Category.WorldClock
                .Item("City") = cmbClock4.Text
                .Item("UTC") = cmbClock4.SelectedValue
                .Item("Date") = CType(Now.ToShortDateString, Date)
                .Item("Time") = CType(gNotifyTime4.ToShortTimeString, Date)
                .Item("Active") = chkNotify4.Checked
                .Item("Days") = GetDayString(lblMonday4, lblTuesday4, lblWednesday4, lblThursday4, _
                lblFriday4, lblSaturday4, lblSunday4)
                .Item("Description") = gNotifyDscription4
            End With

            NotificationList.SetNotification(dataRow, gNotificationView)

            ' Save runs only when the data set containing the notification table reports pending
            ' changes. The table therefore has to belong to a DataSet, or this line fails and
            ' lands in the Catch.
            If gNotificationView.Table.DataSet.HasChanges Then
                NotificationList.Save(gNotificationView)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' InitControl must run before LoadData, and layout is suspended around both so the controls
    ''' are not laid out while the pickers are bound.
    ''' </summary>
    Private Sub frmWorldClock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.SuspendLayout()
            InitControl()
            LoadData()
            Me.ResumeLayout()

            ' In the trial build the four checkboxes are disabled after LoadData has already set
            ' them, so stored Active values are still shown and are written back unchanged on
            ' close.
            If gIsTrialVersion Then
                chkNotify1.Enabled = False
                chkNotify2.Enabled = False
                chkNotify3.Enabled = False
                chkNotify4.Enabled = False

                MessageBox.Show("Trail version does not allow to set notification.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Refresh invalidates each panel and paints it at once, which reruns the four Paint handlers
    ''' below. This keeps the hands, the labels and the DST flag current.
    ''' </summary>
    Private Sub tmrWorldClock_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrWorldClock.Tick
        Try
            pnlClock1.Refresh()
            pnlClock2.Refresh()
            pnlClock3.Refresh()
            pnlClock4.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Each clock panel redraws its own part of the earth image, then the clock face, then the
    ''' hands for the selected city's local time.
    ''' </summary>
    Private Sub pnlClock1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlClock1.Paint

        Dim cityLocation As Location
        Dim localTime As Date

        Try
            ' Subtracting the image origin used in frmWorldClock_Paint from the panel's location
            ' gives the panel's offset inside the image. For example, with originX 10, a panel at
            ' (11, 2) draws the image part starting at (1, 2), so the background looks continuous
            ' behind the panel.
            SetBackGround(gEarth, New Point(pnlClock1.Location.X - (Me.Width - gEarth.Width) / 2, pnlClock1.Location.Y), pnlClock1.Size, e.Graphics)
            SetClock(gSmallClock, pnlClock1.Size, e.Graphics)

            ' The city is looked up by the picker's displayed text and the current time. The home
            ' location then turns Now into that city's local time.
            cityLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbClock1.Text, Now)
            localTime = TimeCalculator.GetLocalTime(gHomeLocation, cityLocation, Now)

            ' The DST label is shown only when the city is in daylight time at its local time, not
            ' at the home time.
            lblDST1.Visible = GEOCalculator.IsDaylightTime(cityLocation, localTime)
            lblLocalTime1.Text = localTime.ToShortTimeString
            lblLocalDate1.Text = localTime.ToShortDateString
            SetClockTime(localTime, pnlClock1.Size, gSmallClock.Size, New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Same drawing steps as pnlClock1_Paint, for the second clock.
    ''' </summary>
    Private Sub pnlClock2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlClock2.Paint
        Dim cityLocation As Location
        Dim localTime As Date

        Try
            SetBackGround(gEarth, New Point(pnlClock2.Location.X - (Me.Width - gEarth.Width) / 2, pnlClock2.Location.Y), pnlClock2.Size, e.Graphics)
            SetClock(gSmallClock, pnlClock2.Size, e.Graphics)

            cityLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbClock2.Text, Now)
            localTime = TimeCalculator.GetLocalTime(gHomeLocation, cityLocation, Now)

            lblDST2.Visible = GEOCalculator.IsDaylightTime(cityLocation, localTime)
            lblLocalTime2.Text = localTime.ToShortTimeString
            lblLocalDate2.Text = localTime.ToShortDateString
            SetClockTime(localTime, pnlClock2.Size, gSmallClock.Size, New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Same drawing steps as pnlClock1_Paint, for the third clock.
    ''' </summary>
    Private Sub pnlClock3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlClock3.Paint
        Dim cityLocation As Location
        Dim localTime As Date

        Try
            SetBackGround(gEarth, New Point(pnlClock3.Location.X - (Me.Width - gEarth.Width) / 2, pnlClock3.Location.Y), pnlClock3.Size, e.Graphics)
            SetClock(gSmallClock, pnlClock3.Size, e.Graphics)

            cityLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbClock3.Text, Now)
            localTime = TimeCalculator.GetLocalTime(gHomeLocation, cityLocation, Now)

            lblDST3.Visible = GEOCalculator.IsDaylightTime(cityLocation, localTime)
            lblLocalTime3.Text = localTime.ToShortTimeString
            lblLocalDate3.Text = localTime.ToShortDateString
            SetClockTime(localTime, pnlClock3.Size, gSmallClock.Size, New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Same drawing steps as pnlClock1_Paint, for the fourth clock.
    ''' </summary>
    Private Sub pnlClock4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlClock4.Paint
        Dim cityLocation As Location
        Dim localTime As Date

        Try
            SetBackGround(gEarth, New Point(pnlClock4.Location.X - (Me.Width - gEarth.Width) / 2, pnlClock4.Location.Y), pnlClock4.Size, e.Graphics)
            SetClock(gSmallClock, pnlClock4.Size, e.Graphics)

            cityLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbClock4.Text, Now)
            localTime = TimeCalculator.GetLocalTime(gHomeLocation, cityLocation, Now)

            lblDST4.Visible = GEOCalculator.IsDaylightTime(cityLocation, localTime)
            lblLocalTime4.Text = localTime.ToShortTimeString
            lblLocalDate4.Text = localTime.ToShortDateString
            SetClockTime(localTime, pnlClock4.Size, gSmallClock.Size, New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the clock as soon as the user picks another city. If that fails, the picker is
    ''' reset to the first city, which raises this event again and repaints with that city.
    ''' </summary>
    Private Sub cmbClock1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClock1.SelectedIndexChanged
        Try
            pnlClock1.Refresh()
        Catch ex As Exception
            cmbClock1.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub cmbClock2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClock2.SelectedIndexChanged
        Try
            pnlClock2.Refresh()
        Catch ex As Exception
            cmbClock2.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub cmbClock3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClock3.SelectedIndexChanged
        Try
            pnlClock3.Refresh()
        Catch ex As Exception
            cmbClock3.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub cmbClock4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClock4.SelectedIndexChanged
        Try
            pnlClock4.Refresh()
        Catch ex As Exception
            cmbClock4.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the earth image centred at the top of the form. The same origin, (Me.Width -
    ''' gEarth.Width) / 2, is used by the Activated layout and by each panel's background offset, so
    ''' all three must change together.
    ''' </summary>
    Private Sub frmWorldClock_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            SetBackGround(gEarth, New Point((Me.Width - gEarth.Width) / 2, 0), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' The four notification-time labels share this handler, and the Tag set in InitControl picks
    ''' the clock. The current time and description go into frmSetTime, and whatever the dialog
    ''' holds after it closes is copied back. The dialog result is not checked.
    ''' </summary>
    Private Sub lblNotifyTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNotifyTime4.Click, lblNotifyTime3.Click, lblNotifyTime2.Click, lblNotifyTime1.Click
        Dim setTime As frmSetTime

        Try
            setTime = New frmSetTime
            Select Case CType(sender, LinkLabel).Tag
                Case 1
                    setTime.NotifyTime = gNotifyTime1
                    ' An empty or unset description is shown as the "<description>" placeholder.
                    ' If the user leaves it, that text becomes the stored description.
                    setTime.NotifyDescription = IIf(gNotifyDscription1 <> "", gNotifyDscription1, "<description>")

                Case 2
                    setTime.NotifyTime = gNotifyTime2
                    setTime.NotifyDescription = IIf(gNotifyDscription2 <> "", gNotifyDscription2, "<description>")

                Case 3
                    setTime.NotifyTime = gNotifyTime3
                    setTime.NotifyDescription = IIf(gNotifyDscription3 <> "", gNotifyDscription3, "<description>")

                Case 4
                    setTime.NotifyTime = gNotifyTime4
                    setTime.NotifyDescription = IIf(gNotifyDscription4 <> "", gNotifyDscription4, "<description>")
            End Select

            setTime.ShowDialog()

            ' The same Tag switch runs again after the modal dialog returns, so the values are
            ' written only to the clock whose label was clicked.
            Select Case CType(sender, LinkLabel).Tag
                Case 1
                    gNotifyTime1 = setTime.NotifyTime
                    gNotifyDscription1 = setTime.NotifyDescription
                    lblNotifyTime1.Text = gNotifyTime1.ToShortTimeString

                Case 2
                    gNotifyTime2 = setTime.NotifyTime
                    gNotifyDscription2 = setTime.NotifyDescription
                    lblNotifyTime2.Text = gNotifyTime2.ToShortTimeString

                Case 3
                    gNotifyTime3 = setTime.NotifyTime
                    gNotifyDscription3 = setTime.NotifyDescription
                    lblNotifyTime3.Text = gNotifyTime3.ToShortTimeString

                Case 4
                    gNotifyTime4 = setTime.NotifyTime
                    gNotifyDscription4 = setTime.NotifyDescription
                    lblNotifyTime4.Text = gNotifyTime4.ToShortTimeString
            End Select
            setTime.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' All 28 day labels share this handler. Clicking a label switches its back colour between the
    ''' selected and unselected colours, and that colour is the only on-screen record of whether the
    ''' day is chosen for that clock's notification.
    ''' </summary>
    Private Sub lblDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWednesday4.Click, lblWednesday3.Click, lblWednesday2.Click, lblWednesday1.Click, lblTuesday4.Click, lblTuesday3.Click, lblTuesday2.Click, lblTuesday1.Click, lblThursday4.Click, lblThursday3.Click, lblThursday2.Click, lblThursday1.Click, lblSunday4.Click, lblSunday3.Click, lblSunday2.Click, lblSunday1.Click, lblSaturday4.Click, lblSaturday3.Click, lblSaturday2.Click, lblSaturday1.Click, lblMonday4.Click, lblMonday3.Click, lblMonday2.Click, lblMonday1.Click, lblFriday4.Click, lblFriday3.Click, lblFriday2.Click, lblFriday1.Click
        Try
            If CType(sender, LinkLabel).BackColor = DAY_SELECT_COLOR Then
                CType(sender, LinkLabel).BackColor = DAY_UNSELECT_COLOR
            Else
                CType(sender, LinkLabel).BackColor = DAY_SELECT_COLOR
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class
