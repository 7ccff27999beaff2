''' <summary>
''' This class tries to find all the information regarding local time around the world.
''' User selects city from UI and based on the city various time related informtion is needed. This class is developed to return those.
''' </summary>
''' <remarks></remarks>
Public Class TimeCalculator
    Inherits PocketPCLibrary.GEOCalculator
    ''' <summary>
    ''' Time-only strings that IsPersistingTwilight converts to Date with no calendar date of their
    ''' own, so they bound the morning half of a day: midnight inclusive, noon exclusive.
    ''' </summary>
    Private Const NOON As String = "12:00 PM"
    Private Const MID_NIGHT As String = "12:00 AM"

    Private Const NOON_ANGLE As Integer = 90
    ''' <summary>
    ''' Angles in degrees below the horizon, matching the standard astronomical, nautical and civil
    ''' twilight definitions; GetTime passes each one to Calculator for both the morning and the
    ''' evening position of the same kind.
    ''' </summary>
    Private Const ASTRONOMICAL_TWILIGHT As Integer = -18
    Private Const NAUTICAL_TWILIGHT As Integer = -12
    Private Const CIVIL_TWILIGHT As Integer = -6

    ''' <summary>
    ''' Ordered Daily, Yearly, OneTime, which differs from the NotificationType values (OneTime = 0,
    ''' Daily = 1, Yearly = 2), so an index into this array cannot be cast to the enum; match on the
    ''' string instead.
    ''' </summary>
    Public Shared Type() As String = {NotificationType.Daily.ToString, NotificationType.Yearly.ToString, NotificationType.OneTime.ToString}
    ''' <summary>
    ''' GetDSTDate reads the first three entries as the first, second and third weekday of a month;
    ''' any other non-numeric Day, including "Last", is handled as the last such weekday.
    ''' </summary>
    Public Shared DayOccurance() As String = {"First", "Second", "Third", "Last"}
    Public Const DAYS_IN_WEEK As Int16 = 7

#Region "Enumeration"
    Public Enum Category
        Main
        WorldClock
        NotifyMe
    End Enum

    Public Enum NotificationType
        OneTime
        Daily
        Yearly
    End Enum
    ''' <summary>
    ''' Starts at 1, so a zero Position matches no case in GetTime and yields an empty Information.
    ''' The MT_ entries and SunRise take the FirstGlimmerOfDawn result, while SunSet and the ET_
    ''' entries take the InitialSignOfHorizon result.
    ''' </summary>
    Public Enum Position
        MT_Astronomical = 1
        MT_Nautical
        MT_Civil
        SunRise
        MidDay
        SunSet
        ET_Astronomical
        ET_Nautical
        ET_Civil
    End Enum
#End Region

#Region "Structures"

    ''' <summary>
    ''' One DST rule. Month is 1-12, and Day is either a day number as text or an occurrence word
    ''' from DayOccurance. DayofWeek picks the weekday used when Day is a word.
    ''' </summary>
    Public Structure DayLightSaving
        Public Month As Integer
        Public Day As String
        Public DayofWeek As System.DayOfWeek
    End Structure

    Public Structure ClockInfo
        Public City As String
        Public UTC As String
        Public DayString As String
        ''''''''''''''''''''''''''''''''
        'Notification Information
        Public Notify As NotifyInfo
        '''''''''''''''''''''''''''''''''''
    End Structure

    Public Structure NotifyInfo
        Public Time As Date
        Public Description As String
        Public NotificationType As NotificationType
        Public Active As Boolean
    End Structure
    Public Structure Information
        Public Position As Position
        Public Time As Date
        Public PersistingTwilight As Boolean
    End Structure
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns the information about DayLightSaving
    ''' </summary>
    ''' <returns>Day Light Savings information</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDayLightSaving(ByVal iDST As String) As DayLightSaving

        ' Expects "month|day|weekday"; for example, "3|Last|0" gives Month 3, Day "Last" and
        ' DayofWeek Sunday. The weekday field is the integer value of System.DayOfWeek, with
        ' Sunday as 0, and the first and third fields must convert to integers.
        Dim oDayLightSaving As DayLightSaving
        Dim DSTList As String() = iDST.Split("|")
        If DSTList.Length > 0 Then
            oDayLightSaving.Month = CType(DSTList(0), Integer)
            oDayLightSaving.Day = DSTList(1)
            oDayLightSaving.DayofWeek = CType(DSTList(2), Integer)
            Return oDayLightSaving
        End If
    End Function

    ''' <summary>
    '''  Gets details of the specified city.
    ''' </summary>
    ''' <param name="iCountryDataView">It is a Country dataview where all country informations like DST, warndate are stored.</param>
    ''' <param name="iCityDataView">It is a City dataview where all city informations like Country,Lat,Long,UTC are stored.</param>
    ''' <param name="iCityName">Name of the city</param>
    ''' <returns>Details of the specified city</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLocation(ByVal iCountryDataView As DataView, _
                                       ByVal iCityDataView As DataView, _
                                       ByVal iCityName As String, _
                                       ByVal iDate As Date) As GEOCalculator.Location

        ' DataView.Find searches the view's sort key, so the city view must be sorted on the city
        ' name and the country view on the country name; a negative index means no match, and the
        ' method then returns Nothing.
        Dim iIndex As Integer = iCityDataView.Find(iCityName)
        If iIndex >= 0 Then
            Dim oLocation As New PocketPCLibrary.GEOCalculator.Location
            oLocation.Region = CType(iCityDataView(iIndex).Item("CountryName"), String)
            oLocation.Name = CType(iCityDataView(iIndex).Item("Name"), String)
            oLocation.Latitude = CType(iCityDataView(iIndex).Item("Latitude"), Double)
            oLocation.Longitude = CType(iCityDataView(iIndex).Item("Longitude"), Double)
            oLocation.UTC = CType(iCityDataView(iIndex).Item("UTC"), String)
            oLocation.DayLightTime = CType(iCityDataView(iIndex).Item("DST"), Boolean)
            ' A city without DST gets Delta 0 and keeps its default start and end dates; for a DST
            ' city, Delta is set only when the country record is found.
            If (CType(iCityDataView(iIndex).Item("DST"), Boolean)) Then
                Dim CountryName As String = iCityDataView(iIndex).Item("CountryName").ToString
                'Find the Details for DayLightSavings changes for a required country
                Dim Recno As Integer = iCountryDataView.Find(CountryName)
                Dim DSTEndTime As String
                Dim DSTEnd As String
                Dim DSTDate As String
                Dim DSTStart As String
                Dim DSTStartTime As String

                If Recno >= 0 Then
                    DSTStart = CType(iCountryDataView.Item(Recno).Item("DSTStart"), String)
                    DSTEnd = CType(iCountryDataView.Item(Recno).Item("DSTEnd"), String)

                    DSTStartTime = CType(iCountryDataView.Item(Recno).Item("DSTStartTime"), String)
                    DSTEndTime = CType(iCountryDataView.Item(Recno).Item("DSTEndTime"), String)

                    Dim SetOfDSTEnd As DayLightSaving
                    Dim SetOfDSTStart As DayLightSaving
                    Dim DSTStartdate As Date
                    Dim DSTEndDate As Date

                    ' A "-1" in either rule field leaves both dates at the default Date, which the
                    ' check after this block turns into a one-year gap.
                    If (DSTStart = "-1" Or DSTEnd = "-1") Then
                        oLocation.SartDate = Nothing
                        oLocation.EndDate = Nothing
                    Else
                        SetOfDSTStart = GetDayLightSaving(DSTStart)
                        DSTDate = GetDSTDate(SetOfDSTStart, iDate.Year)
                        ' Joins the date text from GetDSTDate with the country's time text and
                        ' parses the pair, so both must be in forms the current culture's date
                        ' parser accepts.
                        DSTStartdate = CType((DSTDate + " " + DSTStartTime), Date)
                        SetOfDSTEnd = GetDayLightSaving(DSTEnd)
                        DSTDate = GetDSTDate(SetOfDSTEnd, iDate.Year)
                        DSTEndDate = CType(DSTDate + " " + DSTEndTime, Date)
                        ' A start on or after the end in the same year means the DST period spans
                        ' New Year, such as a start in October and an end in April. A date up to
                        ' April's end belongs to the period that began the previous October, so
                        ' the start moves back a year. A later date belongs to the period ending
                        ' next April, so the end moves forward a year.
                        If DSTStartdate >= DSTEndDate Then
                            If (iDate <= DSTEndDate) Then
                                DSTDate = GetDSTDate(SetOfDSTStart, iDate.Year - 1)
                                ' Reuses the start's time of day as short time text, which keeps
                                ' the hours and minutes of DSTStartTime.
                                DSTStartdate = CType(DSTDate + " " + DSTStartdate.ToShortTimeString, Date)
                            Else
                                DSTDate = GetDSTDate(SetOfDSTEnd, iDate.Year + 1)
                                DSTEndDate = CType(DSTDate + " " + DSTEndDate.ToShortTimeString, Date)
                            End If
                        End If
                        oLocation.SartDate = DSTStartdate
                        oLocation.EndDate = DSTEndDate
                    End If
                    ' Keeps EndDate after SartDate for callers; in the "-1" branch both are equal
                    ' defaults, so there EndDate always becomes one year past the default.
                    If oLocation.SartDate >= oLocation.EndDate Then
                        oLocation.EndDate = oLocation.EndDate.AddYears(1)
                    End If
                    oLocation.Delta = CType(iCountryDataView(Recno).Item("DSTOffSet"), Integer)
                End If
            Else
                oLocation.Delta = 0
            End If
            Return oLocation
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Gets actual date in yyyy/mm/dd format. 
    ''' </summary>
    ''' <param name="iDST">The DayLightSavings Structure</param>
    ''' <param name="iYear">The year for which date should be calculated</param>
    ''' <returns>date in yyyy/mm/dd format</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDSTDate(ByVal iDST As DayLightSaving, ByVal iYear As Integer) As String
        'Add condition to check the Day i eMar 27  or first Sunday in March, method is passed Month,Day and Day of Week
        If IsNumeric(iDST.Day) Then
            ' A numeric Day returns year, month and day joined by commas; for example, year Y,
            ' Month 3 and Day "27" give "Y,3,27". The other branches return ToShortDateString
            ' text, so callers get two different string formats.
            Return (iYear & "," & iDST.Month & "," & iDST.Day)
        ElseIf iDST.Day = DayOccurance(0) Or iDST.Day = DayOccurance(1) Or iDST.Day = DayOccurance(2) Then
            ' dayOfMonth runs from 1 to 21 across the three passes, so pass K covers days 7K+1 to
            ' 7K+7 and meets the requested weekday exactly once. That match is returned only when
            ' Day names occurrence K. For the "Second" Sunday in a month whose first Sunday is day
            ' 4, pass 0 skips day 4 and pass 1 returns day 11.
            Dim dayOfMonth As Int16 = 0
            For K As Int16 = 0 To 2
                For i As Integer = 1 To DAYS_IN_WEEK
                    dayOfMonth = dayOfMonth + 1
                    Dim extractdate As Date = CType((iYear & "," & iDST.Month & "," & dayOfMonth), Date)
                    If extractdate.DayOfWeek = iDST.DayofWeek Then
                        If (iDST.Day = DayOccurance(K)) Then
                            Return extractdate.ToShortDateString
                        End If
                    End If
                Next
            Next
        Else
            ' Any other Day word scans backward over eight days from the month's final day, so the
            ' first weekday match is the last one in the month; for example, a 31-day month ending
            ' on a Tuesday gives the last Sunday as day 29.
            Dim NoOfDays As Int16 = DateTime.DaysInMonth(iYear, iDST.Month)
            For i As Int16 = NoOfDays To (NoOfDays - DAYS_IN_WEEK) Step -1
                Dim extractdate As Date = CType((iYear & "," & iDST.Month & "," & i), Date)
                If extractdate.DayOfWeek = iDST.DayofWeek Then
                    Return extractdate.ToShortDateString
                End If
            Next
        End If
        ' Reached only when no date matched, which the loops allow only if DayofWeek is outside
        ' the seven weekday values.
        Return Nothing
    End Function

    ''' <summary>
    ''' This function actually converts the UTC time to Local Time.
    ''' </summary>
    ''' <param name="iSourceLocation">City from which the source is traveled which contains all information about the source.</param>
    ''' <param name="iDestinationLocation">City at which the travel is concluded which contains all inforamtion about the destination.</param>
    ''' <param name="iDate">The UTC Date </param>
    ''' <returns>The Local Time at which the user has travelled</returns>
    ''' <remarks></remarks>
    Public Shared Function GetLocalTime(ByVal iSourceLocation As PocketPCLibrary.GEOCalculator.Location, ByVal iDestinationLocation As PocketPCLibrary.GEOCalculator.Location, ByVal iDate As Date) As Date
        'Add the Source City UTC to get the Time in UTC
        Dim SourceLocationUTCinHours As Single = CType(PocketPCLibrary.GEOCalculator.GetTimeZone(iSourceLocation, iDate), Single)
        Dim DestinationLocationUTCinHours As Single
        Dim LocalTime As Date

        ' The destination offset is first taken at the current moment, then checked again below at
        ' the converted time.
        DestinationLocationUTCinHours = CType(PocketPCLibrary.GEOCalculator.GetTimeZone(iDestinationLocation, Now), Single)

        ' Subtracting the source offset brings iDate to UTC, and adding the destination offset
        ' gives the destination's local time; for example, 10:00 with source +5.5 and destination
        ' -5 gives 23:30 on the previous day.
        LocalTime = iDate.AddHours(SourceLocationUTCinHours * -1).AddHours(DestinationLocationUTCinHours)

        Dim destinationUTCinHours As Single

        destinationUTCinHours = CType(PocketPCLibrary.GEOCalculator.GetTimeZone(iDestinationLocation, LocalTime), Single)

        ' If the destination offset differs at the converted time, as across a DST change between
        ' now and then, the conversion is redone with the offset in force then; in the example
        ' above, an offset of -4 at 23:30 moves the result to 00:30.
        If DestinationLocationUTCinHours = destinationUTCinHours Then
            Return LocalTime
        Else
            LocalTime = iDate.AddHours(SourceLocationUTCinHours * -1).AddHours(destinationUTCinHours)
            Return LocalTime
        End If
    End Function

    ''' <summary>
    ''' Gets the position of sun corresponding to specified position
    ''' </summary>
    ''' <param name="iPosition">position of the sun</param>
    ''' <param name="iLocation">Overloaded parameter which contails maximum informaiton about the city which should be used for calculation</param>
    ''' <param name="iDate">Date for which calculation should be preformed</param>
    ''' <returns>Time information for the specified position</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTime(ByVal iPosition As Position, ByVal iLocation As PocketPCLibrary.GEOCalculator.Location, ByVal iDate As Date) As Information
        ' Each twilight, sunrise and sunset case calls Calculator twice with the same angle, once
        ' per SunPosition, and keeps one of the two times according to the position. Both times
        ' also go to IsPersistingTwilight as times of day.
        Dim oInfo As New Information

        Select Case iPosition
            Case Position.MT_Astronomical
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, ASTRONOMICAL_TWILIGHT)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, ASTRONOMICAL_TWILIGHT)

                oInfo.Position = Position.MT_Astronomical
                oInfo.Time = FGRTime
                ' ToShortTimeString followed by CType drops the calendar date and the seconds, so
                ' IsPersistingTwilight compares times of day only, consistent with its NOON and
                ' MID_NIGHT bounds.
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
                Exit Select
            Case Position.MT_Nautical
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, NAUTICAL_TWILIGHT)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, NAUTICAL_TWILIGHT)

                oInfo.Position = Position.MT_Nautical
                oInfo.Time = FGRTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
            Case Position.MT_Civil
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, CIVIL_TWILIGHT)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, CIVIL_TWILIGHT)

                oInfo.Position = Position.MT_Civil
                oInfo.Time = FGRTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
            Case Position.SunRise
                ' -0.833 degrees is the standard altitude used for sunrise and sunset, allowing
                ' for refraction and the sun's radius.
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, -0.833)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, -0.833)

                oInfo.Position = Position.SunRise
                oInfo.Time = FGRTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
            Case Position.MidDay
                oInfo.Position = Position.MidDay
                ' MidDay makes a single call with the 90-degree angle and never sets
                ' PersistingTwilight, which therefore stays False.
                oInfo.Time = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, NOON_ANGLE)
            Case Position.SunSet
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, -0.833)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, -0.833)

                oInfo.Position = Position.SunSet
                ' SunSet keeps the InitialSignOfHorizon result where SunRise keeps
                ' FirstGlimmerOfDawn; the ET_ cases below split the same way against the MT_ cases
                ' above.
                oInfo.Time = ISHTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
            Case Position.ET_Astronomical
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, ASTRONOMICAL_TWILIGHT)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, ASTRONOMICAL_TWILIGHT)

                oInfo.Position = Position.ET_Astronomical
                oInfo.Time = ISHTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
            Case Position.ET_Nautical
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, NAUTICAL_TWILIGHT)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, NAUTICAL_TWILIGHT)

                oInfo.Position = Position.ET_Nautical
                oInfo.Time = ISHTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
            Case Position.ET_Civil
                Dim FGRTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.FirstGlimmerOfDawn, CIVIL_TWILIGHT)
                Dim ISHTime As Date = Calculator(iDate, iLocation, PocketPCLibrary.GEOCalculator.SunPosition.InitialSignOfHorizon, CIVIL_TWILIGHT)

                oInfo.Position = Position.ET_Civil
                oInfo.Time = ISHTime
                oInfo.PersistingTwilight = IsPersistingTwilight(CType(FGRTime.ToShortTimeString, Date), CType(ISHTime.ToShortTimeString, Date))
        End Select
        Return oInfo
    End Function

    Private Shared Function IsPersistingTwilight(ByVal FGRTime As Date, ByVal ISHTime As Date) As Boolean
        ' Signed gap in minutes from FGRTime to ISHTime; only its absolute value is tested first,
        ' so the order of the two times does not matter for the 10-minute rule.
        Dim HorizionFirstGR As Double = (ISHTime.Subtract(FGRTime)).TotalMinutes

        ' Times less than 10 minutes apart count as persisting twilight; for example, 04:10 and
        ' 04:15 are 5 minutes apart and return True.
        If Math.Abs(HorizionFirstGR) < 10 Then
            Return True
        ElseIf FGRTime >= CType(MID_NIGHT, Date) And FGRTime < CType(NOON, Date) And ISHTime >= CType(MID_NIGHT, Date) And ISHTime < CType(NOON, Date) And FGRTime < ISHTime Then
            Return True
        ElseIf FGRTime < CType(NOON, Date) And FGRTime >= CType(MID_NIGHT, Date) And ISHTime < CType(NOON, Date) And ISHTime >= CType(MID_NIGHT, Date) And FGRTime < ISHTime Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

End Class
