Imports System.Globalization

''' <summary>
''' Stand-in for the Pocket PC library's GEOCalculator: time zones, daylight saving, sun times,
''' coordinates, bearings and distances, each computed from its inputs.
''' </summary>
Public Class GEOCalculator

    Private Const EARTH_RADIUS_KM As Double = 6371

    Public Structure Location
        Public Region As String
        Public Name As String
        ''' <summary>Decimal degrees, south and west negative.</summary>
        Public Latitude As Double
        Public Longitude As Double
        ''' <summary>Standard offset as text, for example "+05:30" or "-03:30".</summary>
        Public UTC As String
        Public DayLightTime As Boolean
        Public SartDate As Date
        Public EndDate As Date
        ''' <summary>Daylight saving offset in minutes.</summary>
        Public Delta As Integer
    End Structure

    Public Enum SunPosition
        FirstGlimmerOfDawn
        InitialSignOfHorizon
    End Enum

    Public Enum EarthPole
        North
        South
        East
        West
    End Enum

    Public Structure EarthCoordinate
        Public Pole As EarthPole
        Public Degree As Integer
        Public Minute As Integer

        Public Function ToShortCoordinateString() As String
            Return Degree & "°" & Minute & "'" & Pole.ToString.Substring(0, 1)
        End Function
    End Structure

    ''' <summary>
    ''' The offset from UTC in hours in force at that local moment: the standard offset, plus the
    ''' daylight saving offset while it is observed.
    ''' </summary>
    Public Shared Function GetTimeZone(ByVal iLocation As Location, ByVal iDate As Date) As Double
        Dim lParts() As String = iLocation.UTC.Split(":"c)
        Dim lHours As Double = Math.Abs(Integer.Parse(lParts(0), CultureInfo.InvariantCulture)) + Integer.Parse(lParts(1), CultureInfo.InvariantCulture) / 60
        If iLocation.UTC.StartsWith("-") Then lHours = -lHours
        If IsDaylightTime(iLocation, iDate) Then lHours += iLocation.Delta / 60
        Return lHours
    End Function

    Public Shared Function IsDaylightTime(ByVal iLocation As Location, ByVal iDate As Date) As Boolean
        Return iLocation.DayLightTime AndAlso iDate >= iLocation.SartDate AndAlso iDate < iLocation.EndDate
    End Function

    ''' <summary>
    ''' The local clock time on iDate at which the sun's centre stands at iAngle degrees of
    ''' altitude, rising or setting. Where it never reaches that angle, the nearest it comes is
    ''' taken: mid day when it stays below, midnight when it stays above.
    ''' </summary>
    Public Shared Function Calculator(ByVal iDate As Date, ByVal iLocation As Location, ByVal iPosition As SunPosition, ByVal iAngle As Double) As Date
        Dim lMinutes As Double = 720
        ' The second pass takes the sun's place at the time the first pass found.
        For lPass As Integer = 1 To 2
            lMinutes = SunEventMinutes(iDate.Date, lMinutes, iLocation, iPosition, iAngle)
        Next
        ' Times are given to the whole minute.
        Return iDate.Date.AddMinutes(Math.Round(lMinutes + 60 * GetTimeZone(iLocation, iDate.Date.AddHours(12))))
    End Function

    ''' <summary>
    ''' Minutes after midnight UTC of the event, from the sun's declination and the equation of
    ''' time at iMinutes (NOAA's fractional-year series).
    ''' </summary>
    Private Shared Function SunEventMinutes(ByVal iDay As Date, ByVal iMinutes As Double, ByVal iLocation As Location, ByVal iPosition As SunPosition, ByVal iAngle As Double) As Double
        Dim lYear As Double = 2 * Math.PI / 365 * (iDay.DayOfYear - 1 + (iMinutes / 60 - 12) / 24)
        Dim lEquation As Double = 229.18 * (0.000075 + 0.001868 * Math.Cos(lYear) - 0.032077 * Math.Sin(lYear) _
                                  - 0.014615 * Math.Cos(2 * lYear) - 0.040849 * Math.Sin(2 * lYear))
        Dim lDeclination As Double = 0.006918 - 0.399912 * Math.Cos(lYear) + 0.070257 * Math.Sin(lYear) _
                                     - 0.006758 * Math.Cos(2 * lYear) + 0.000907 * Math.Sin(2 * lYear) _
                                     - 0.002697 * Math.Cos(3 * lYear) + 0.00148 * Math.Sin(3 * lYear)
        Dim lLatitude As Double = Radians(iLocation.Latitude)
        Dim lCosHour As Double = (Math.Sin(Radians(iAngle)) - Math.Sin(lLatitude) * Math.Sin(lDeclination)) _
                                 / (Math.Cos(lLatitude) * Math.Cos(lDeclination))
        Dim lHourAngle As Double = Degrees(Math.Acos(Math.Max(-1, Math.Min(1, lCosHour))))
        Dim lNoon As Double = 720 - 4 * iLocation.Longitude - lEquation
        If iPosition = SunPosition.FirstGlimmerOfDawn Then Return lNoon - 4 * lHourAngle
        Return lNoon + 4 * lHourAngle
    End Function

    Public Shared Function DecimalToCoordinate(ByVal iValue As Double, ByVal iIsLatitude As Boolean) As EarthCoordinate
        Dim lCoordinate As EarthCoordinate
        Dim lMinutes As Integer = CInt(Math.Round(Math.Abs(iValue) * 60))
        lCoordinate.Degree = lMinutes \ 60
        lCoordinate.Minute = lMinutes Mod 60
        If iIsLatitude Then
            lCoordinate.Pole = If(iValue < 0, EarthPole.South, EarthPole.North)
        Else
            lCoordinate.Pole = If(iValue < 0, EarthPole.West, EarthPole.East)
        End If
        Return lCoordinate
    End Function

    Public Shared Function CoordinateToDecimal(ByVal iCoordinate As EarthCoordinate) As Double
        Dim lValue As Double = iCoordinate.Degree + iCoordinate.Minute / 60
        If iCoordinate.Pole = EarthPole.South OrElse iCoordinate.Pole = EarthPole.West Then Return -lValue
        Return lValue
    End Function

    ''' <summary>
    ''' The initial great-circle bearing, in degrees clockwise from north.
    ''' </summary>
    Public Function GetDircetion(ByVal iFrom As Location, ByVal iTo As Location) As Double
        Dim lFrom As Double = Radians(iFrom.Latitude)
        Dim lTo As Double = Radians(iTo.Latitude)
        Dim lDelta As Double = Radians(iTo.Longitude - iFrom.Longitude)
        Dim lBearing As Double = Math.Atan2(Math.Sin(lDelta) * Math.Cos(lTo), _
                                            Math.Cos(lFrom) * Math.Sin(lTo) - Math.Sin(lFrom) * Math.Cos(lTo) * Math.Cos(lDelta))
        Return (Degrees(lBearing) + 360) Mod 360
    End Function

    ''' <summary>
    ''' The great-circle distance in kilometres, by the spherical law of cosines.
    ''' </summary>
    Public Function GetDistance_Spherical_law(ByVal iFrom As Location, ByVal iTo As Location) As Double
        Dim lFrom As Double = Radians(iFrom.Latitude)
        Dim lTo As Double = Radians(iTo.Latitude)
        Dim lCos As Double = Math.Sin(lFrom) * Math.Sin(lTo) + Math.Cos(lFrom) * Math.Cos(lTo) * Math.Cos(Radians(iTo.Longitude - iFrom.Longitude))
        Return Math.Acos(Math.Max(-1, Math.Min(1, lCos))) * EARTH_RADIUS_KM
    End Function

    Public Shared Function ConvertToDMSFormat(ByVal iDegrees As Double) As String
        Dim lSeconds As Integer = CInt(Math.Round(iDegrees * 3600))
        Return (lSeconds \ 3600) & "° " & ((lSeconds \ 60) Mod 60) & "' " & (lSeconds Mod 60) & """"
    End Function

    Private Shared Function Radians(ByVal iDegrees As Double) As Double
        Return iDegrees * Math.PI / 180
    End Function

    Private Shared Function Degrees(ByVal iRadians As Double) As Double
        Return iRadians * 180 / Math.PI
    End Function
End Class
