''' <summary>
''' Time zones, daylight saving, sun times, bearing and distance of the shipped cities, as
''' TimeCalculator joins them to GEOCalculator (jobs 10, 11, 12, 16 and 17).
''' </summary>
Public Class GeoTests

    ''' <summary>
    ''' The January figure is New York's standard offset alone, so the July figure of -4 holds only
    ''' if the Location built for July has a 60-minute Delta and a SartDate to EndDate range around
    ''' 1 July. GetTimeZone adds Delta / 60 only while IsDaylightTime holds.
    ''' </summary>
    <Fact>
    Public Sub DaylightSavingFollowsTheCountryRule()
        ' Both moments lie months away from any changeover, so the expected offsets never hang on
        ' the hour at which a switch takes place.
        Dim lSummer As New Date(2026, 7, 1, 12, 0, 0)
        Dim lWinter As New Date(2026, 1, 15, 12, 0, 0)
        ' Northern rule: second Sunday of March to first Sunday of November.
        Assert.Equal(-4.0, GEOCalculator.GetTimeZone(Place("New York", lSummer), lSummer))
        Assert.Equal(-5.0, GEOCalculator.GetTimeZone(Place("New York", lWinter), lWinter))
        ' Southern rule: first Sunday of October to first Sunday of April, across the new year.
        Assert.True(GEOCalculator.IsDaylightTime(Place("Sydney", lWinter), lWinter))
        ' IsDaylightTime needs SartDate <= moment < EndDate, so this passes only if Sydney's
        ' January Location runs from the October before to the April after. That gives 10 + 60 /
        ' 60 = 11.
        Assert.Equal(11.0, GEOCalculator.GetTimeZone(Place("Sydney", lWinter), lWinter))
        ' In July the moment lies outside the range, so only the standard +10 remains.
        Assert.Equal(10.0, GEOCalculator.GetTimeZone(Place("Sydney", lSummer), lSummer))
        ' A country without daylight saving, and a city that keeps none in a country that does.
        Assert.Equal(5.5, GEOCalculator.GetTimeZone(Place("Mumbai", lSummer), lSummer))
        ' Phoenix has -7 in July, so its Location must have DayLightTime off or no range around
        ' July, though its country's rule would otherwise move it to -6.
        Assert.Equal(-7.0, GEOCalculator.GetTimeZone(Place("Phoenix", lSummer), lSummer))
    End Sub

    <Fact>
    Public Sub DSTDatesForOccurrenceLastAndDayNumber()
        ' In 2026, 1 March is a Sunday, so the second Sunday is the 8th. Each expected date here
        ' that is picked by occurrence is a Sunday, which fits day 0 being Sunday as in DayOfWeek.
        Assert.Equal(New Date(2026, 3, 8), CDate(TimeCalculator.GetDSTDate(TimeCalculator.GetDayLightSaving("3|Second|0"), 2026)))
        ' 1 November 2026 is itself a Sunday, so "First" is the 1st, not a week later.
        Assert.Equal(New Date(2026, 11, 1), CDate(TimeCalculator.GetDSTDate(TimeCalculator.GetDayLightSaving("11|First|0"), 2026)))
        ' The Sundays of March 2026 are 1, 8, 15, 22 and 29, so "Last" gives the 29th.
        Assert.Equal(New Date(2026, 3, 29), CDate(TimeCalculator.GetDSTDate(TimeCalculator.GetDayLightSaving("3|Last|0"), 2026)))
        ' A number in the middle field is a day of the month. The 27th is a Friday and is still
        ' taken, so the day field does not move it.
        Assert.Equal(New Date(2026, 3, 27), CDate(TimeCalculator.GetDSTDate(TimeCalculator.GetDayLightSaving("3|27|0"), 2026)))
    End Sub

    <Fact>
    Public Sub LocalTimeCrossesTheDateLineAndHalfHours()
        Dim lEvening As New Date(2026, 12, 15, 20, 0, 0)
        ' On 15 December Los Angeles keeps -8 and Tokyo +9, 17 hours apart. So 20:00 becomes 13:00
        ' on the next day.
        Assert.Equal(New Date(2026, 12, 16, 13, 0, 0), TimeCalculator.GetLocalTime(Place("Los Angeles", lEvening), Place("Tokyo", lEvening), lEvening))
        ' New York keeps -5 in January. Adelaide's +09:30 plus one summer hour is +10:30, 15.5
        ' hours ahead, so 09:00 becomes 00:30 on the 16th. St. John's -3:30 to Mumbai +5:30 is 9
        ' hours, so 09:00 becomes 18:00.
        Dim lMorning As New Date(2026, 1, 15, 9, 0, 0)
        ' Adelaide keeps +09:30 and its summer time; St. John's keeps -03:30.
        Assert.Equal(New Date(2026, 1, 16, 0, 30, 0), TimeCalculator.GetLocalTime(Place("New York", lMorning), Place("Adelaide", lMorning), lMorning))
        Assert.Equal(New Date(2026, 1, 15, 18, 0, 0), TimeCalculator.GetLocalTime(Place("St. John's", lMorning), Place("Mumbai", lMorning), lMorning))
    End Sub

    <Fact>
    Public Sub SunTimesMatchPublishedTimes()
        ' New York on 21 June 2026: sun rise 5:25, mid day 12:57, sun set 20:31 (EDT).
        Dim lDay As New Date(2026, 6, 21)
        Dim lNewYork As GEOCalculator.Location = Place("New York", lDay)
        ' Calculator rounds to the whole minute and adds the zone in force at noon, which is EDT
        ' here. The three minutes either way leave room for that rounding and for the approximate
        ' series.
        AssertNear(lDay.AddHours(5).AddMinutes(25), TimeCalculator.GetTime(TimeCalculator.Position.SunRise, lNewYork, lDay).Time)
        AssertNear(lDay.AddHours(12).AddMinutes(57), TimeCalculator.GetTime(TimeCalculator.Position.MidDay, lNewYork, lDay).Time)
        AssertNear(lDay.AddHours(20).AddMinutes(31), TimeCalculator.GetTime(TimeCalculator.Position.SunSet, lNewYork, lDay).Time)
        ' Civil twilight begins about half an hour before sun rise.
        AssertNear(lDay.AddHours(4).AddMinutes(52), TimeCalculator.GetTime(TimeCalculator.Position.MT_Civil, lNewYork, lDay).Time)
        ' At New York's latitude the sun crosses the horizon in June, so no clamping takes place
        ' and the flag stays off.
        Assert.False(TimeCalculator.GetTime(TimeCalculator.Position.SunRise, lNewYork, lDay).PersistingTwilight)
    End Sub

    <Fact>
    Public Sub PolarDayGivesATimeAndPersistingTwilight()
        Dim lSvalbard As New GEOCalculator.Location
        lSvalbard.Region = "Norway"
        lSvalbard.Name = "Longyearbyen"
        lSvalbard.Latitude = 78.22
        lSvalbard.Longitude = 15.65
        ' Only these fields are set, so DayLightTime stays False and GetTimeZone gives just +1.
        lSvalbard.UTC = "+01:00"
        ' At 78.22° N in June, lCosHour falls below -1, so the hour angle clamps to 180 and the
        ' time lands at midnight. In December it goes above 1, clamps to 0 and lands at mid day.
        ' Both cases must report persisting twilight.
        Assert.True(TimeCalculator.GetTime(TimeCalculator.Position.SunRise, lSvalbard, New Date(2026, 6, 21)).PersistingTwilight)
        Assert.True(TimeCalculator.GetTime(TimeCalculator.Position.SunSet, lSvalbard, New Date(2026, 12, 21)).PersistingTwilight)
    End Sub

    <Fact>
    Public Sub BearingAndDistanceBetweenCities()
        Dim lCalculator As New TimeCalculator
        ' Great-circle figures for London to New York: 288.3 degrees and 5570 km.
        Assert.InRange(lCalculator.GetDircetion(Place("London", Now), Place("New York", Now)), 288.2, 288.4)
        Assert.InRange(lCalculator.GetDistance_Spherical_law(Place("London", Now), Place("New York", Now)), 5565.0, 5575.0)
        ' With the same start and end point, the distance must be zero.
        Assert.Equal(0.0, lCalculator.GetDistance_Spherical_law(Place("Tokyo", Now), Place("Tokyo", Now)))
    End Sub

    ''' <summary>
    ''' The window is inclusive and spans six minutes, from three before to three after the expected
    ''' time.
    ''' </summary>
    Private Shared Sub AssertNear(ByVal iExpected As Date, ByVal iActual As Date)
        Assert.InRange(iActual, iExpected.AddMinutes(-3), iExpected.AddMinutes(3))
    End Sub
End Class

''' <summary>
''' The Time Teller, Time Converter, Direction Teller and World Clock screens (jobs 10, 11, 12, 17).
''' </summary>
Public Class ClockScreenTests

    ''' <summary>
    ''' This checks each view and then that a fresh window takes back the city and view the first
    ''' one ended on. The Finally calls Forget with the name given as the form's Text, so Forget
    ''' runs even when an assertion fails.
    ''' </summary>
    <Fact>
    Public Sub TimeTellerDrawsEveryViewOfACity()
        Try
            Using lForm As New frmTimeTeller With {.Text = "Time Teller", .CityView = CityView(), .CountryView = CountryView(), .HomeLocation = Place("New York", Now)}
                lForm.Show()
                lForm.cmbCity.Text = "Adelaide"
                lForm.cmbFunctionality.SelectedIndex = 1
                ' Adelaide keeps summer time in January, so this date turns on the summer time
                ' label.
                lForm.dtpDate.Value = New Date(Now.Year, 1, 15)
                Assert.Contains("15", lForm.dtpDate.Text)
                ' Adelaide keeps summer time in January.
                Assert.True(lForm.lblDST.Visible)
                ' Any message box that a view's drawing raises would be caught and recorded here.
                ' An empty Shown list means every view drew without an error.
                Using lDialogs As New Dialogs
                    For Each lView As Integer In {2, 3, 4, 5, 6, 0}
                        lForm.cmbFunctionality.SelectedIndex = lView
                        ' Refresh paints at once, so each view is drawn before the next index is
                        ' chosen.
                        lForm.Refresh()
                    Next
                    Assert.Empty(lDialogs.Shown)
                End Using
                ' The live clock is back on today.
                Assert.Equal(Now.Date, lForm.dtpDate.Value.Date)
                lForm.Close()
                ' Closed from the live view, its clock stops with it.
                Assert.False(lForm.tmrClock.Enabled)
            End Using
            ' This has the same Text and the same HomeLocation as the first window, so Adelaide
            ' and view 0 can come only from what the first window kept.
            Using lForm As New frmTimeTeller With {.Text = "Time Teller", .CityView = CityView(), .CountryView = CountryView(), .HomeLocation = Place("New York", Now)}
                lForm.Show()
                Assert.Equal("Adelaide", lForm.cmbCity.Text)
                Assert.Equal(0, lForm.cmbFunctionality.SelectedIndex)
                Assert.True(lForm.tmrClock.Enabled)
                lForm.Close()
            End Using
        Finally
            Forget("Time Teller")
        End Try
    End Sub

    <Fact>
    Public Sub TimeConverterConvertsFromHomeAndBack()
        Dim lHome As GEOCalculator.Location = Place("New York", Now)
        Using lForm As New frmTimeConverter With {.Text = "Time Converter", .CityView = CityView(), .CountryView = CountryView(), .HomeLocation = lHome}
            lForm.Show()
            lForm.cmbFunctionality.SelectedIndex = 0
            lForm.cmbCity.Text = "Tokyo"
            lForm.dtpTime.Value = Now.Date.AddHours(9)
            ' In mode 0 the picked time is read as home time and turned into Tokyo time.
            Assert.Equal(TimeCalculator.GetLocalTime(lHome, Place("Tokyo", Now), Now.Date.AddHours(9)), CDate(Field(lForm, "gTime")))
            lForm.cmbFunctionality.SelectedIndex = 1
            ' Mode 1 swaps the places: the same 09:00 is Tokyo time, turned into New York time.
            Assert.Equal(TimeCalculator.GetLocalTime(Place("Tokyo", Now), lHome, Now.Date.AddHours(9)), CDate(Field(lForm, "gTime")))
            ' Mode 1 flags daylight saving for home.
            Assert.Equal(GEOCalculator.IsDaylightTime(lHome, Now.Date.AddHours(9)), lForm.lblDST.Visible)
            lForm.Close()
        End Using
        Forget("Time Converter")
    End Sub

    <Fact>
    Public Sub DirectionTellerDrawsAndKeepsThePair()
        Try
            Using lForm As New frmDirectionTeller With {.Text = "Direction Teller", .CityTable = CitySet.Tables("lkCity"), .CountryView = CountryView(), .HomeCity = "London"}
                lForm.Show()
                ' The first window takes its From city from HomeCity.
                Assert.Equal("London", lForm.cmbFromCity.Text)
                lForm.cmbToCity.Text = "New York"
                Using lDialogs As New Dialogs
                    lForm.Refresh()
                    Assert.Empty(lDialogs.Shown)
                End Using
                lForm.Close()
            End Using
            ' HomeCity is now Tokyo, yet London and New York come back, so the kept pair wins over
            ' HomeCity.
            Using lForm As New frmDirectionTeller With {.Text = "Direction Teller", .CityTable = CitySet.Tables("lkCity"), .CountryView = CountryView(), .HomeCity = "Tokyo"}
                lForm.Show()
                Assert.Equal("London", lForm.cmbFromCity.Text)
                Assert.Equal("New York", lForm.cmbToCity.Text)
            End Using
        Finally
            Forget("Direction Teller")
        End Try
    End Sub

    <Fact>
    Public Sub WorldClockShowsFourCitiesAndKeepsTheirRows()
        ' A fresh table means the four clock rows checked below all come from this window.
        Dim lTable As DataTable = New trNotification().Tables(trNotification.TableName)
        Dim lHome As GEOCalculator.Location = Place("New York", Now)
        Try
            gIsTrialVersion = True
            Using lForm As New frmWorldClock With {.Text = "World Clock", .CountryView = CountryView(), .CityTable = CitySet.Tables("lkCity"), .NotificationView = New DataView(lTable, "Category=1", "ID", DataViewRowState.CurrentRows), .HomeLocation = lHome}
                ' Dialogs is created before Show, so the trial box raised by changing the clock is
                ' caught and answered with OK.
                Using lDialogs As New Dialogs
                    lForm.Show()
                    lForm.cmbClock2.Text = "Tokyo"
                    Assert.Equal("Trail version does not allow to set notification.", lDialogs.Shown.Single)
                End Using
                ' In the trial version the notify check boxes are disabled.
                Assert.False(lForm.chkNotify1.Enabled)
                Assert.Equal(TimeCalculator.GetLocalTime(lHome, Place("Tokyo", Now), Now).ToShortDateString, lForm.lblLocalDate2.Text)
                lForm.Close()
            End Using
            ' Closing writes one Category 1 row for each of the four clocks, and each row's ID
            ' names its clock.
            Assert.Equal(4, lTable.Select("Category=1").Length)
            Assert.Equal("Tokyo", lTable.Select("ID='Clock2'")(0)("City"))
            ' This window reads the rows back through NotificationList.Load, so Tokyo in Clock2
            ' proves they were stored.
            Using lForm As New frmWorldClock With {.Text = "World Clock", .CountryView = CountryView(), .CityTable = CitySet.Tables("lkCity"), .NotificationView = New DataView(NotificationList.Load.Tables(trNotification.TableName), "Category=1", "ID", DataViewRowState.CurrentRows), .HomeLocation = lHome}
                Using New Dialogs
                    lForm.Show()
                End Using
                Assert.Equal("Tokyo", lForm.cmbClock2.Text)
            End Using
        Finally
            ' gIsTrialVersion is shared, so it is cleared here or later tests would run as the
            ' trial.
            gIsTrialVersion = False
            Forget("NotificationList")
        End Try
    End Sub
End Class
