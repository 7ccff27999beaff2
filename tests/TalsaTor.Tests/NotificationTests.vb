''' <summary>
''' Reminders: the notification table, its sync to home time, the day strings and the trial limit
''' (jobs 17 to 20).
''' </summary>
Public Class NotificationTests

    ''' <summary>
    ''' The row is only built, not added; SetNotification adds it. Time is parsed back from the
    ''' short time text, so any part that text leaves out, such as seconds in most patterns, is
    ''' dropped.
    ''' </summary>
    Private Shared Function NewRow(ByVal iView As DataView, ByVal iID As String, ByVal iType As TimeCalculator.NotificationType, ByVal iCity As String, ByVal iMoment As Date) As DataRow
        Dim lRow As DataRow = iView.Table.NewRow
        lRow("ID") = iID
        lRow("Type") = iType.ToString
        lRow("Category") = TimeCalculator.Category.NotifyMe
        lRow("City") = iCity
        lRow("UTC") = ""
        lRow("Date") = iMoment.Date
        lRow("Time") = CDate(iMoment.ToShortTimeString)
        lRow("Active") = True
        lRow("Days") = SELECT_DAY_STRING
        lRow("Description") = "Call " & iCity
        Return lRow
    End Function

    ''' <summary>
    ''' frmMain's own notification table, with the home set.
    ''' </summary>
    Private Shared Function MainNotifications(ByVal iHome As GEOCalculator.Location) As DataView
        ' The rows added to this view are the ones frmMain schedules from, with the home set in
        ' its gHomeLocation field.
        SetField(Main, "gHomeLocation", iHome)
        Return New DataView(CType(Field(Main, "gNotificationSet"), DataSet).Tables(trNotification.TableName), "", "ID", DataViewRowState.CurrentRows)
    End Function

    ''' <summary>
    ''' Lets the window's timers run, as the program's message loop does, until iDone or the time is up.
    ''' </summary>
    Private Shared Sub RunFor(ByVal iSeconds As Integer, ByVal iDone As Func(Of Boolean))
        ' Application.DoEvents pumps the window timers on this thread: Notification's one-second
        ' timer and Dialogs' 50 ms timer. The loop stops as soon as iDone holds or the time is up;
        ' the 20 ms sleep keeps it from spinning.
        Dim lUntil As Date = Now.AddSeconds(iSeconds)
        Do Until iDone() OrElse Now > lUntil
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Schedules the next reminder anew, as frmMain does after its table changed.
    ''' </summary>
    Private Shared Sub Reschedule(ByVal iMain As frmMain)
        ' The second argument, True, is passed as frmMain's own code passes it after its table
        ' changes.
        Invoke(iMain, "SetNotification", Field(iMain, "_gNotification"), True)
    End Sub

    Private Shared Function NotifyMeView() As DataView
        ' Each call builds a new empty table. The view is sorted on ID, so Find looks rows up by
        ' ID.
        Return New DataView(New trNotification().Tables(trNotification.TableName), "Category=2", "ID", DataViewRowState.CurrentRows)
    End Function

    <Fact>
    Public Sub RowsAreSetFoundDeletedSavedAndLoaded()
        Dim lView As DataView = NotifyMeView()
        Try
            Dim lRow As DataRow = NewRow(lView, "Meeting", TimeCalculator.NotificationType.OneTime, "Tokyo", New Date(2030, 3, 10, 9, 0, 0))
            Assert.True(NotificationList.IsNewEntry(lRow, lView))
            ' The first call adds the row, and after it IsNewEntry reports the ID as taken.
            Assert.True(NotificationList.SetNotification(lRow, lView) >= 0)
            Assert.False(NotificationList.IsNewEntry(lRow, lView))
            lRow("Description") = "Call again"
            ' A second call with the same ID updates the row rather than adding one, so the count
            ' stays 1.
            NotificationList.SetNotification(lRow, lView)
            Assert.Equal(1, lView.Count)
            Assert.True(NotificationList.Save(lView))

            ' This reloads from the store and sorts on ID again, so Find works on the reloaded
            ' rows.
            lView = New DataView(NotificationList.Load.Tables(trNotification.TableName), "Category=2", "ID", DataViewRowState.CurrentRows)
            Dim lIndex As Integer = lView.Find("Meeting")
            Assert.Equal("Call again", lView(lIndex)("Description"))
            Assert.Equal(New Date(2030, 3, 10), CDate(lView(lIndex)("Date")))

            ' An empty ID, or an ID already deleted, returns -1 and changes nothing.
            Assert.Equal(-1, NotificationList.DeleteNotification("", lView))
            NotificationList.DeleteNotification("Meeting", lView)
            Assert.Equal(-1, NotificationList.DeleteNotification("Meeting", lView))
            NotificationList.Save(lView)
            ' The store is reloaded after the save, so zero rows proves the deletion was written.
            Assert.Equal(0, NotificationList.Load.Tables(trNotification.TableName).Rows.Count)
        Finally
            Forget("NotificationList")
        End Try
    End Sub

    <Fact>
    Public Sub SyncronizeGivesEachTypeItsHomeTime()
        Dim lView As DataView = NotifyMeView()
        Dim lHome As GEOCalculator.Location = Place("Mumbai", Now)
        NotificationList.SetNotification(NewRow(lView, "Daily", TimeCalculator.NotificationType.Daily, "Tokyo", Now.Date.AddHours(9)), lView)
        ' Yesterday's date has already passed this year, so its next firing moves to next year.
        NotificationList.SetNotification(NewRow(lView, "Yearly", TimeCalculator.NotificationType.Yearly, "Tokyo", Now.AddDays(-1)), lView)
        ' 09:00 in Tokyo on 1 July is 20:00 on 30 June in New York, on summer time.
        NotificationList.SetNotification(NewRow(lView, "OneTime", TimeCalculator.NotificationType.OneTime, "Tokyo", New Date(Now.Year, 7, 1, 9, 0, 0)), lView)
        ' The 09:00 Tokyo time is 13 hours ahead of New York on summer time, so it gives 20:00 on
        ' 30 June.
        NotificationList.Syncronize(lView, CountryView, CityView, Place("New York", Now))
        Assert.Equal(New Date(Now.Year, 6, 30), CDate(lView(lView.Find("OneTime"))("LocalDate")))
        Assert.Equal(New Date(Now.Year, 6, 30, 20, 0, 0), CDate(lView(lView.Find("OneTime"))("NotifyDateTime")))
        ' A yearly date already past this year moves on to next year.
        Assert.True(CDate(lView(lView.Find("Yearly"))("NotifyDateTime")) > Now)

        ' Tokyo +09:00 to Mumbai +05:30 is 3.5 hours back, so the daily 09:00 becomes 05:30. The
        ' earlier sync is overwritten.
        NotificationList.Syncronize(lView, CountryView, CityView, lHome)
        ' Tokyo +09:00 to Mumbai +05:30, neither on summer time.
        Assert.Equal(CDate("05:30").TimeOfDay, CDate(lView(lView.Find("Daily"))("LocalTime")).TimeOfDay)
    End Sub

    <Fact>
    Public Sub LeapDayYearlyReminderFallsOnThe28thInOtherYears()
        Dim lView As DataView = NotifyMeView()
        Dim lHome As GEOCalculator.Location = Place("New York", Now)
        ' The row is set on 29 February 2024, a leap day. In a year without 29 February its next
        ' date must be the 28th.
        NotificationList.SetNotification(NewRow(lView, "Leap", TimeCalculator.NotificationType.Yearly, "New York", New Date(2024, 2, 29, 9, 0, 0)), lView)
        NotificationList.Syncronize(lView, CountryView, CityView, lHome)
        Dim lNext As Date = CDate(lView(0)("NotifyDateTime"))
        Assert.Equal(New Date(lNext.Year, 2, If(Date.IsLeapYear(lNext.Year), 29, 28)), lNext.Date)
        ' frmMain asks whether it is due today.
        SetField(Main, "gHomeLocation", lHome)
        ' frmMain reports the row due only if today is this year's 28 or 29 February.
        Assert.Equal(Now.Date = New Date(Now.Year, 2, If(Date.IsLeapYear(Now.Year), 29, 28)), CBool(Invoke(Main, "CheckValidNotification", lView(0).Row)))
    End Sub

    <Fact>
    Public Sub DayStringsRoundTripAndDecideTheDay()
        Main()
        ' lDays(0) to lDays(6) stand for Monday to Sunday.
        Dim lDays() As LinkLabel = Enumerable.Range(0, 7).Select(Function(i) New LinkLabel).ToArray
        ' The labels run Monday to Sunday; the string runs Sunday first.
        SetDayString("-1|0|0|0|0|0|-1", lDays(0), lDays(1), lDays(2), lDays(3), lDays(4), lDays(5), lDays(6))
        Assert.Equal(DAY_SELECT_COLOR, lDays(6).BackColor)
        Assert.Equal(DAY_UNSELECT_COLOR, lDays(0).BackColor)
        lDays(0).BackColor = DAY_SELECT_COLOR
        ' Choosing Monday, lDays(0), fills the second slot, which gives "-1|-1|0|0|0|0|-1".
        Dim lString As String = GetDayString(lDays(0), lDays(1), lDays(2), lDays(3), lDays(4), lDays(5), lDays(6))
        Assert.Equal("-1|-1|0|0|0|0|-1", lString)
        Assert.True(CBool(Invoke(Main, "IsNotifyMe", lString, DayOfWeek.Monday)))
        Assert.False(CBool(Invoke(Main, "IsNotifyMe", lString, DayOfWeek.Tuesday)))
    End Sub

    <Fact>
    Public Sub TrialAllowsTheFirstThreeAndHome()
        Try
            ' A limit of three with two rows in place passes. With three in place it throws a
            ' PocketPCException that carries the given message.
            gIsTrialVersion = True
            ' Notify Me counts the rows already there: a fourth is refused.
            ApplyTrialLimitation(2, "three at most")
            Assert.Equal("three at most", Assert.Throws(Of PocketPCException)(Sub() ApplyTrialLimitation(3, "three at most")).Message)
            ' World Diary: the home city passes wherever it stands.
            ApplyTrialLimitation("New York", "New York", 3, "first three")
            Assert.Throws(Of PocketPCException)(Sub() ApplyTrialLimitation("New York", "Phoenix", 4, "first three"))
            Assert.Throws(Of PocketPCException)(Sub() ApplyTrialLimitation("refused"))
            gIsTrialVersion = False
            ' Outside the trial version, no count is refused.
            ApplyTrialLimitation(9, "full version")
        Finally
            gIsTrialVersion = False
        End Try
    End Sub

    <Fact>
    Public Sub OneTimeReminderFiresAtItsHomeMinuteAndIsRemoved()
        Dim lMain As frmMain = Main()
        Dim lHome As GEOCalculator.Location = Place("New York", Now)
        Dim lView As DataView = MainNotifications(lHome)
        Try
            ' If the minute is close to its end, the test waits into the next minute. The
            ' reminder's minute and the expected "Local Time" text must then fall in the same
            ' minute.
            If Now.Second > 50 Then Threading.Thread.Sleep(11000)
            ' The Tokyo time that is this very minute at home.
            NotificationList.SetNotification(NewRow(lView, "Flight", TimeCalculator.NotificationType.OneTime, "Tokyo", TimeCalculator.GetLocalTime(lHome, Place("Tokyo", Now), Now)), lView)
            ' The row's Tokyo time is this home minute, so the one-second timer finds it due at
            ' its first tick.
            Reschedule(lMain)
            Using lDialogs As New Dialogs
                Invoke(lMain, "NextTodayNotification")
                ' The loop stops once the fired one-time row has been removed.
                RunFor(5, Function() lView.Find("Flight") < 0)
                ' Shown(0) is the box from NextTodayNotification. Shown(1) is the fired reminder,
                ' headed by its ID and carrying its description.
                Assert.Contains("Local Time: " & Now.ToShortTimeString, lDialogs.Shown(0))
                Assert.StartsWith("Flight", lDialogs.Shown(1))
                Assert.Contains("Call Tokyo", lDialogs.Shown(1))
            End Using
            Assert.Equal(-1, lView.Find("Flight"))
            ' The removal was also written to the store.
            Assert.Equal(0, NotificationList.Load.Tables(trNotification.TableName).Rows.Count)
            Using lDialogs As New Dialogs
                Invoke(lMain, "NextTodayNotification")
                Assert.Equal("No on hand notifications", lDialogs.Shown.Single)
            End Using
        Finally
            Forget("NotificationList")
        End Try
    End Sub

    <Fact>
    Public Sub DailyReminderForAnotherDayIsNotDueToday()
        Dim lMain As frmMain = Main()
        Dim lHome As GEOCalculator.Location = Place("New York", Now)
        Dim lView As DataView = MainNotifications(lHome)
        Try
            ' The reminder time is one minute ahead, but only tomorrow is chosen in Days.
            Dim lRow As DataRow = NewRow(lView, "Tomorrow", TimeCalculator.NotificationType.Daily, "New York", Now.AddMinutes(1))
            Dim lDays() As String = CLR_DAY_STRING.Split("|"c)
            ' The slots run Sunday first, so slot DayOfWeek + 1, taken mod 7, is tomorrow. For
            ' example, Saturday (6) gives slot 0, Sunday.
            lDays((Now.DayOfWeek + 1) Mod 7) = "-1"
            lRow("Days") = String.Join("|", lDays)
            NotificationList.SetNotification(lRow, lView)
            Reschedule(lMain)
            Using lDialogs As New Dialogs
                Invoke(lMain, "NextTodayNotification")
                RunFor(2, Function() False)
                ' A single box, the "none today" message, also shows that no reminder fired during
                ' the two seconds.
                Assert.Equal("No upcoming notifications for current day", lDialogs.Shown.Single)
            End Using
        Finally
            NotificationList.DeleteNotification("Tomorrow", lView)
            ' AcceptChanges takes the deleted row out of the table. Rescheduling afterwards keeps
            ' frmMain from firing it in later tests.
            lView.Table.AcceptChanges()
            Reschedule(lMain)
        End Try
    End Sub

    Private Shared Function NotifyMe(ByVal iView As DataView, ByVal iType As TimeCalculator.NotificationType, ByVal iActivity As DMLActivity, ByVal iOccasion As String) As frmNotifyMe
        ' As frmNotifyList opens it.
        Dim lForm As New frmNotifyMe With {.Text = "Notify Me", .CityView = CityView(), .CountryView = CountryView(), .HomeLocation = Place("New York", Now), _
                                           .NotifyType = iType.ToString, .NotificationView = iView, .Occasion = iOccasion, .DMLActivity = iActivity}
        lForm.Show()
        Return lForm
    End Function

    <Fact>
    Public Sub NotifyMeAddsUpdatesDeletesAndRefusesWhatItShould()
        Dim lView As DataView = NotifyMeView()
        Try
            Using lForm As frmNotifyMe = NotifyMe(lView, TimeCalculator.NotificationType.OneTime, DMLActivity.Insert, ""), lDialogs As New Dialogs
                ' The first save has an empty occasion and the second has a past date. Each is
                ' refused with a box, and only the third save is kept.
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                lForm.txtOccasion.Text = "Past"
                lForm.dtpDate.Value = Now.AddDays(-1)
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                lForm.txtOccasion.Text = "Flight"
                lForm.cmbCity.Text = "Tokyo"
                lForm.dtpDate.Value = Now.AddDays(2)
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                Assert.Equal("Occasion should not be empty, try again...", lDialogs.Shown(0))
                Assert.Contains("is less than current local date/time", lDialogs.Shown(1))
                Assert.Equal(2, lDialogs.Shown.Count)
                lForm.Close()
            End Using
            ' The saved row is found on reload, so Save writes to the store.
            Assert.Equal("Tokyo", NotificationList.Load.Tables(trNotification.TableName).Rows(0)("City"))

            Using lForm As frmNotifyMe = NotifyMe(lView, TimeCalculator.NotificationType.Daily, DMLActivity.Insert, "")
                lForm.txtOccasion.Text = "Standup"
                ' A new Daily form starts with every day chosen. Clicking Monday clears its slot,
                ' the second one, which gives "-1|0|-1|-1|-1|-1|-1".
                Invoke(lForm, "lblDay_Click", lForm.lblMonday, EventArgs.Empty)
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                lForm.Close()
            End Using
            Assert.Equal("-1|0|-1|-1|-1|-1|-1", lView(lView.Find("Standup"))("Days"))

            Using lForm As frmNotifyMe = NotifyMe(lView, TimeCalculator.NotificationType.Daily, DMLActivity.Update, "Standup")
                ' Opened for update, the form shows the Days kept in the row, so Monday stays
                ' unselected.
                Assert.Equal(DAY_UNSELECT_COLOR, lForm.lblMonday.BackColor)
                lForm.txtDescription.Text = "Team call"
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                lForm.Close()
            End Using
            Assert.Equal("Team call", lView(lView.Find("Standup"))("Description"))

            ' With Birthday the view holds three rows, Flight, Standup and Birthday, so in the
            ' trial version a fourth is refused.
            NotificationList.SetNotification(NewRow(lView, "Birthday", TimeCalculator.NotificationType.Yearly, "London", Now), lView)
            gIsTrialVersion = True
            Using lForm As frmNotifyMe = NotifyMe(lView, TimeCalculator.NotificationType.Yearly, DMLActivity.Insert, ""), lDialogs As New Dialogs
                lForm.txtOccasion.Text = "Fourth"
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                Assert.Equal("Trial version only allow you to add three notification.", lDialogs.Shown.Single)
            End Using
            Assert.Equal(3, lView.Count)

            ' The delete asks for confirmation, and DialogResult.Yes answers it.
            Using lForm As frmNotifyMe = NotifyMe(lView, TimeCalculator.NotificationType.OneTime, DMLActivity.Update, "Flight"), lDialogs As New Dialogs(DialogResult.Yes)
                Invoke(lForm, "btnDelete_Click", lForm, EventArgs.Empty)
            End Using
            Assert.Equal(-1, lView.Find("Flight"))
            ' The reload sees the two rows left in the view after Flight was deleted.
            Assert.Equal(2, NotificationList.Load.Tables(trNotification.TableName).Rows.Count)
        Finally
            gIsTrialVersion = False
            Forget("NotificationList")
        End Try
    End Sub

    <Fact>
    Public Sub NotifyMeListsByTypeAndSortAndKeepsThem()
        Dim lView As DataView = NotifyMeView()
        NotificationList.SetNotification(NewRow(lView, "Standup", TimeCalculator.NotificationType.Daily, "Tokyo", Now), lView)
        NotificationList.SetNotification(NewRow(lView, "Flight", TimeCalculator.NotificationType.OneTime, "Tokyo", Now.AddDays(1)), lView)
        NotificationList.SetNotification(NewRow(lView, "Train", TimeCalculator.NotificationType.OneTime, "London", Now.AddDays(2)), lView)
        Try
            Using lForm As New frmNotifyList With {.Text = "Notify Me", .CityView = CityView(), .CountryView = CountryView(), .HomeLocation = Place("New York", Now), .NotificationTable = lView.Table}
                lForm.Show()
                ' The list opens on a single type, and only one of the three rows shows.
                Assert.Equal(1, CType(lForm.dtgNotificationList.DataSource, DataView).Count)
                lForm.cmbType.Text = "OneTime"
                lForm.cmbSortBy.Text = "City/Area"
                Dim lList As DataView = CType(lForm.dtgNotificationList.DataSource, DataView)
                ' Sorting by City/Area puts London's Train before Tokyo's Flight.
                Assert.Equal({"Train", "Flight"}, lList.Cast(Of DataRowView).Select(Function(r) CStr(r("ID"))))
                lForm.Close()
            End Using
            Using lForm As New frmNotifyList With {.Text = "Notify Me", .CityView = CityView(), .CountryView = CountryView(), .HomeLocation = Place("New York", Now), .NotificationTable = lView.Table}
                lForm.Show()
                ' A new list window takes back the type and sort chosen in the last one.
                Assert.Equal("OneTime", lForm.cmbType.Text)
                Assert.Equal("City/Area", lForm.cmbSortBy.Text)
            End Using
        Finally
            Forget("Notify Me")
        End Try
    End Sub

    <Fact>
    Public Sub DeletedReminderDoesNotFire()
        Dim lMain As frmMain = Main()
        Dim lHome As GEOCalculator.Location = Place("New York", Now)
        Dim lView As DataView = MainNotifications(lHome)
        ' If the minute is close to its end, the test waits into the next minute, so the row built
        ' from Now stays due in that minute.
        If Now.Second > 55 Then Threading.Thread.Sleep(6000)
        NotificationList.SetNotification(NewRow(lView, "Cancelled", TimeCalculator.NotificationType.Daily, "New York", Now), lView)
        Reschedule(lMain)
        ' As frmMain reschedules after Notify Me deleted the row.
        NotificationList.DeleteNotification("Cancelled", lView)
        lView.Table.AcceptChanges()
        ' The row is deleted and accepted before this reschedule, so a correct one finds nothing
        ' to fire. Any box shown in the next two seconds would mean the deleted reminder fired.
        Reschedule(lMain)
        Using lDialogs As New Dialogs
            RunFor(2, Function() False)
            Assert.Empty(lDialogs.Shown)
        End Using
    End Sub
End Class
