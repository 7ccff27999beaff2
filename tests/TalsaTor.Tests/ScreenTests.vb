Imports System.ComponentModel

''' <summary>
''' The screens of the remaining menu jobs (3 to 9 and 13 to 16), opened as frmMain opens them.
''' </summary>
Public Class ScreenTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a fresh instance for each test and disposes it afterwards, so whatever trial
    ''' state a test switched on is reset here before the next test runs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        gIsTrialVersion = False
    End Sub

    ''' <summary>
    ''' Puts the program into trial mode with an installation date of today. That date keeps the
    ''' trial inside its window, so the handlers reach their trial refusals rather than an expiry
    ''' path.
    ''' </summary>
    Private Shared Sub Trial()
        gIsTrialVersion = True
        gInstallationDate = Now.Date
    End Sub

    <Fact>
    Public Sub RegisterRefusesAKeyAndAnEmptyOneKeepsTheTrial()
        Try
            ' With these answers, lblGetRegister_Click is expected to show exactly three messages
            ' in this order: an empty-key prompt, a refusal of the key, then the prompt again.
            Using lDialogs As New Dialogs("ABC-123", DialogResult.OK, "")
                Invoke(Main, "lblGetRegister_Click", Main, EventArgs.Empty)
                Assert.Equal({"Please enter license key.", "Invalid license key, try again...", "Please enter license key."}, lDialogs.Shown)
            End Using
            ' Neither the refused key nor the empty entry may end the trial or move its
            ' installation date away from today.
            Assert.True(gIsTrialVersion)
            Assert.Equal(Now.Date, gInstallationDate)
        Finally
            ' Runs in Finally so that a license.dat the handler may have written beside the test
            ' binaries is removed, even when an assertion fails.
            IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "license.dat"))
        End Try
    End Sub

    <Fact>
    Public Sub TrialRefusesToChangeAHomeOnceSet()
        ' A home must already exist before trial mode can refuse to change it. Without one, the
        ' menu handler would take its first-time path instead.
        SetField(Main, "gHomeLocation", Place("New York", Now))
        Trial()
        Using lDialogs As New Dialogs
            Invoke(Main, "mnuHomeSetting_Click", Main, EventArgs.Empty)
            Assert.Equal("Trail version does not allow to change home once enter", lDialogs.Shown.Single)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksAndNoKeepsTheWindow()
        Dim lClosing As New CancelEventArgs
        Using lDialogs As New Dialogs(DialogResult.No)
            ' Answering No to the exit question must set Cancel on the closing arguments, which
            ' keeps the window open.
            Invoke(Main, "frmMain_Closing", Main, lClosing)
            Assert.Equal("Do you really want to exit?", lDialogs.Shown.Single)
        End Using
        Assert.True(lClosing.Cancel)
    End Sub

    <Fact>
    Public Sub CityAreaShowsACityAndTheTrialRefusesChanges()
        ' The views come from the loaded frmMain. HomeCity selects Sydney's row, which Load shows
        ' once Show is called.
        Using lForm As New frmstCity With {.Text = "City/Area", .CityView = CityView(), .CountryView = CountryView(), .HomeCity = "Sydney"}
            lForm.Show()
            Assert.Equal("Australia", lForm.cmbCountry.Text)
            ' The poles show as the boxes' own items, which Save reads back.
            Assert.Equal("S", lForm.cmbLatPole.Text)
            Assert.Equal(33D, lForm.nudLatDegree.Value)
            Assert.Equal(52D, lForm.nudLatMinute.Value)
            Assert.Equal("E", lForm.cmbLongPole.Text)
            Assert.Equal(151D, lForm.nudLongDegree.Value)
            Assert.Equal(13D, lForm.nudLongMinute.Value)
            Assert.Equal("+10:00", lForm.cmbUTC.Text)
            Assert.True(lForm.chkDST.Checked)
            Assert.Equal("SYD", lForm.txtAirportCode.Text)
            Assert.Equal("61", lForm.txtDialPrefix.Text)
            ' Save turns what is shown back into decimal degrees.
            Dim lLatitude As GEOCalculator.EarthCoordinate
            ' Builds the coordinate that Save would build. South makes the decimal negative: 33 +
            ' 52/60 = 33.867, so -33.867, inside the asserted range.
            lLatitude.Pole = GEOCalculator.EarthPole.South
            lLatitude.Degree = CInt(lForm.nudLatDegree.Value)
            lLatitude.Minute = CInt(lForm.nudLatMinute.Value)
            Assert.InRange(GEOCalculator.CoordinateToDecimal(lLatitude), -33.88, -33.86)
            ' A polar station's latitude fits; a name not in the list deletes nothing.
            lForm.nudLatDegree.Value = 78
            Assert.Equal(-1, City.Delete("Atlantis", CityView()))

            ' Trial mode is switched on only after the display checks. This way the trial refusals
            ' are all that the following handler calls can show.
            Trial()
            Dim lName As New CancelEventArgs
            Using lDialogs As New Dialogs
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                Invoke(lForm, "btnDelete_Click", lForm, EventArgs.Empty)
                ' Thirty-three characters is one more than the 32 allowed, so validation both
                ' shows the length message and cancels.
                lForm.cmbCity.Text = New String("x"c, 33)
                Invoke(lForm, "cmbCity_Validating", lForm, lName)
                Assert.Equal({"Trial version does not allow you to add/modify City information.", _
                              "Trial version does not allow to delete City/Area information.", _
                              "City/Area name should not be greater then 32 characters, try again..."}, lDialogs.Shown)
            End Using
            Assert.True(lName.Cancel)
        End Using
    End Sub

    <Fact>
    Public Sub CountryShowsItsRuleAndThisYearsDSTDates()
        ' HomeCountry picks the Australia row that Show fills in, including the DST rule fields.
        Using lForm As New frmstCountry With {.Text = "Country", .CountryView = CountryView(), .HomeCountry = "Australia"}
            lForm.Show()
            Assert.Equal("Commonwealth of Australia", lForm.txtFullName.Text)
            Assert.Equal("000", lForm.txtAmbulance.Text)
            Assert.Equal("Australian Dollar", lForm.txtCurrency.Text)
            Assert.Equal(1.36, CDbl(lForm.txtRate.Text))
            Assert.True(lForm.chkDST.Checked)
            ' MonthName gives the name in the current culture, so the test matches the combo text
            ' whatever language the machine uses.
            Assert.Equal(MonthName(10), lForm.cmbStartMonth.Text)
            Assert.Equal("First", lForm.cmbStartDay.Text)
            Assert.Equal(MonthName(4), lForm.cmbEndMonth.Text)

            Trial()
            Dim lRate As New CancelEventArgs
            Using lDialogs As New Dialogs
                ' Button1_Click is expected to show this year's DST start and end dates as one
                ' message, which becomes the first entry of Shown.
                Invoke(lForm, "Button1_Click", lForm, EventArgs.Empty)
                Invoke(lForm, "btnSave_Click", lForm, EventArgs.Empty)
                lForm.txtRate.Text = "abc"
                Invoke(lForm, "txtRate_Validating", lForm, lRate)
                ' The southern rule spans the new year: a first Sunday of October to a first Sunday of April.
                Dim lDates() As String = lDialogs.Shown(0).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim lStart As Date = CDate(lDates(0).Replace("Start Date: ", ""))
                Dim lEnd As Date = CDate(lDates(1).Replace("End Date: ", ""))
                Assert.Equal(DayOfWeek.Sunday, lStart.DayOfWeek)
                ' Comparing first-of-month dates checks that the start falls in October of its
                ' year, without depending on the exact day.
                Assert.Equal(New Date(lStart.Year, 10, 1), New Date(lStart.Year, lStart.Month, 1))
                Assert.True(lStart.Day <= 7)
                ' The end falls in April of the year after the start. For example, a start in
                ' October of year Y ends in April of Y+1.
                Assert.Equal(New Date(lStart.Year + 1, 4, 1), New Date(lEnd.Year, lEnd.Month, 1))
                Assert.Equal("Trial version does not allow you to modify Country information.", lDialogs.Shown(1))
                Assert.Equal("Enter valide currency rate.", lDialogs.Shown(2))
            End Using
            Assert.True(lRate.Cancel)

            ' Selecting a country without DST clears the check box and hides the rule's month
            ' controls.
            lForm.cmbCountry.Text = "India"
            Assert.False(lForm.chkDST.Checked)
            Assert.False(lForm.cmbStartMonth.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub QuickReferenceShowsATopicOnTheSecondTab()
        Using lForm As New frmQuickReference
            lForm.Show()
            Assert.True(lForm.tvQuickRefernce.Nodes(0).IsExpanded)
            Assert.True(lForm.tvQuickRefernce.Nodes(1).IsExpanded)
            ' Selecting the first topic under the first node fills the text box and is expected to
            ' switch to the second tab, index 1.
            lForm.tvQuickRefernce.SelectedNode = lForm.tvQuickRefernce.Nodes(0).Nodes(0)
            Assert.StartsWith("HOME", lForm.txtQuickReference.Text)
            Assert.Contains("Home setting is required", lForm.txtQuickReference.Text)
            Assert.Equal(1, lForm.tabQuickReferance.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsWhatCommonKeeps()
        ' Ensures frmMain has run LoadData and InitControl before the About form reads Common.
        Main()
        Using lForm As New frmAbout, lDialogs As New Dialogs
            lForm.Show()
            ' Refresh forces the panel to paint at once, so any message raised while painting
            ' would appear in Shown, which must stay empty.
            lForm.pnlBack.Refresh()
            Assert.Equal(Common.Description, lForm.txtDescription.Text)
            Assert.Empty(lDialogs.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub UnitConverterConvertsAndKeepsTheLastChoice()
        Try
            ' Only countries with a positive rate and status '1' are offered, sorted by name.
            ' Iceland's absence below shows the filter at work.
            Using lForm As New frmConverter With {.CountryCurrencyView = New DataView(CountrySet.Tables("lkCountry"), "Rate > 0 and Status='1'", "Name", DataViewRowState.CurrentRows)}
                lForm.Show()
                lForm.rdbUSDtoSpecific.Checked = True
                Assert.Equal(-1, lForm.cmbConverter.FindStringExact("Iceland"))
                lForm.cmbConverter.Text = "Japan"
                lForm.txtValuetoConvert.Text = "10"
                ' Ten dollars giving 1180 implies a rate of 118 to the dollar, and the reverse
                ' direction turns 1180 back into 10.
                Assert.Equal("1180", lForm.txtCovertedValue.Text)
                lForm.rdbSpecifictoUSD.Checked = True
                lForm.cmbConverter.Text = "Japan"
                lForm.txtValuetoConvert.Text = "1180"
                Assert.Equal("10", lForm.txtCovertedValue.Text)
                lForm.rdbUStoMetric.Checked = True
                lForm.cmbConverter.SelectedIndex = 0
                lForm.txtValuetoConvert.Text = "10"
                ' The first US-to-metric entry multiplies by 25.4, so 10 gives 254, and the
                ' metric-to-US entry divides it back.
                Assert.Equal("254", lForm.txtCovertedValue.Text)
                lForm.rdbMetrictoUS.Checked = True
                lForm.cmbConverter.SelectedIndex = 0
                lForm.txtValuetoConvert.Text = "254"
                Assert.Equal("10", lForm.txtCovertedValue.Text)
                lForm.rdbTemerature.Checked = True
                lForm.cmbConverter.SelectedIndex = 0
                lForm.txtValuetoConvert.Text = "212"
                ' The first temperature entry is Fahrenheit to Celsius: (212 - 32) × 5/9 = 100.
                ' The second entry is the inverse and turns 100 back into 212.
                Assert.Equal("100", lForm.txtCovertedValue.Text)
                lForm.cmbConverter.SelectedIndex = 1
                lForm.txtValuetoConvert.Text = "100"
                Assert.Equal("212", lForm.txtCovertedValue.Text)
                Using lDialogs As New Dialogs
                    lForm.txtValuetoConvert.Text = "abc"
                    ' Non-numeric input shows exactly one message rather than a converted value.
                    Assert.Equal("Enter numerical value.", lDialogs.Shown.Single)
                End Using
                ' The form is closed before disposal so that the second form opens with the last
                ' radio button and item chosen here. The Finally block removes the "Converter"
                ' file afterwards, so later runs start from the defaults.
                lForm.Close()
            End Using
            Using lForm As New frmConverter
                lForm.Show()
                Assert.True(lForm.rdbTemerature.Checked)
                Assert.Equal("Celsius (centigrade) to Fahrenheit", lForm.cmbConverter.Text)
            End Using
        Finally
            Forget("Converter")
        End Try
    End Sub

    <Fact>
    Public Sub DateBookShowsTheMonthCalendar()
        ' Loads frmMain first, as the date book is opened from it.
        Main()
        Using lForm As New frmDateBook
            lForm.Show()
            Assert.True(lForm.mcMonthCalendar.Visible)
            Assert.Equal(Today, lForm.mcMonthCalendar.TodayDate)
            Assert.Equal(Today, lForm.mcMonthCalendar.SelectionStart)
        End Using
    End Sub

    <Fact>
    Public Sub StopWatchCountsTenthsHoldsAndClears()
        Using lForm As New frmStopWatch
            lForm.Show()
            ' The first Start/Stop click enables the timer, and the second disables it.
            Invoke(lForm, "mnuStartStop_Click", lForm, EventArgs.Empty)
            Assert.True(lForm.tmrStopWatch.Enabled)
            ' Each tick counts one tenth of a second: 12 ticks make 1.2 seconds, shown as "1" and
            ' "2".
            For lTenth As Integer = 1 To 12
                Invoke(lForm, "tmrStopWatch_Tick", lForm, EventArgs.Empty)
            Next
            Invoke(lForm, "mnuStartStop_Click", lForm, EventArgs.Empty)
            Assert.False(lForm.tmrStopWatch.Enabled)
            Assert.Equal("1", lForm.lblSecond.Text)
            Assert.Equal("2", lForm.lblTenthSecond.Text)
            ' Clear resets both labels to zero.
            Invoke(lForm, "mnuClear_Click", lForm, EventArgs.Empty)
            Assert.Equal("0", lForm.lblSecond.Text)
            Assert.Equal("0", lForm.lblTenthSecond.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WorldDiaryShowsACountryAndItsCities()
        Try
            ' Only countries with status '1' are listed. The New York home makes the form open on
            ' United States.
            Using lForm As New frmWorldDiary With {.Text = "World Diary", .CountryView = New DataView(CountrySet.Tables("lkCountry"), "Status='1'", "Name", DataViewRowState.CurrentRows), .CitySet = CitySet(), .HomeLocation = Place("New York", Now)}
                lForm.Show()
                Assert.Equal("United States", lForm.cmbCountry.Text)
                Assert.Equal("United States of America", lForm.lblFullName.Text)
                Assert.NotNull(lForm.pcbFlag.Image)
                Assert.Equal("English", lForm.txtLanguage.Text)
                Assert.Equal("911", lForm.txtPolice.Text)
                Assert.Equal("Right", lForm.txtDriving.Text)
                Assert.True(lForm.pcbPlug2.Visible)
                Assert.False(lForm.pcbPlug3.Visible)
                Assert.Equal("120V", lForm.txtVoltage.Text)

                ' Trial mode is switched on only after the country details have been checked.
                Trial()
                Using lDialogs As New Dialogs
                    ' Chicago is the first city; Phoenix the fifth; New York, the home, the fourth.
                    For Each lCity As String In {"Chicago", "Phoenix", "New York"}
                        lForm.cmbCity.Text = lCity
                        Invoke(lForm, "btnLink_Click", lForm, EventArgs.Empty)
                    Next
                    ' The first message describes Chicago: 41 + 53/60 = 41.883, shown both as
                    ' degrees and minutes and as a decimal.
                    Assert.Contains("41°53'N Or 41.88", lDialogs.Shown(0))
                    Assert.Contains("ORD", lDialogs.Shown(0))
                    Assert.Contains("1-312", lDialogs.Shown(0))
                    ' Phoenix lies beyond the first three cities, so it is refused with the trial
                    ' message.
                    Assert.Equal("Trial version only allow you to select first three cities.", lDialogs.Shown(1))
                    ' New York is listed fourth yet is still shown, since it is the home city.
                    Assert.Contains("New York", lDialogs.Shown(2))
                End Using
            End Using
        Finally
            ' Removes the "World Diary" file from the Data folder, even when an assertion fails.
            Forget("World Diary")
        End Try
    End Sub
End Class
