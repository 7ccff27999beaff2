' Shows one city's details in a form: its region, name, coordinates, UTC offset, daylight-saving
' rule, current local time relative to a home location, sunrise, midday, sunset, and airport and
' dialing codes. Callers set the four properties before the form loads, because Load reads the
' backing fields directly; if CityLocation is still Nothing, Load's first line throws. Activated
' re-centres the panel each time the form becomes active. Errors in either handler appear in a
' message box instead of propagating.
Imports System.Drawing
Imports PocketPCLibrary.GEOCalculator

Public Class frmCity

    Private gAirportCode As String
    Private gPhoneCode As String

    Dim gSunrise As Date
    Dim gSunset As Date
    Dim gMidDay As Date
    Dim gLocation As PocketPCLibrary.GEOCalculator.Location
    Dim gHomeLocation As PocketPCLibrary.GEOCalculator.Location

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Property HomeLocation() As PocketPCLibrary.GEOCalculator.Location
        Get
            Return gHomeLocation
        End Get
        Set(ByVal Value As PocketPCLibrary.GEOCalculator.Location)
            gHomeLocation = Value
        End Set
    End Property
    Public Property CityLocation() As PocketPCLibrary.GEOCalculator.Location
        Get
            Return gLocation
        End Get
        Set(ByVal Value As PocketPCLibrary.GEOCalculator.Location)
            gLocation = Value
        End Set
    End Property
    Public Property AirportCode() As String
        Get
            Return gAirportCode
        End Get
        Set(ByVal Value As String)
            gAirportCode = Value
        End Set
    End Property
    Public Property PhoneCode() As String
        Get
            Return gPhoneCode
        End Get
        Set(ByVal Value As String)
            gPhoneCode = Value
        End Set
    End Property

    Private Sub frmCity_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Me.SuspendLayout()
            ' Centres pnlBack horizontally against gEarth's width and pins it to the top. For
            ' example, a 240-wide form and a 200-wide gEarth give x = 20.
            pnlBack.Location = New Point(CInt((Me.Width - gEarth.Width) / 2), 0)
            Me.ResumeLayout()
        Catch oExp As Exception
            MessageBox.Show(oExp.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub frmCity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtCountry.Text = gLocation.Region
            txtCity.Text = gLocation.Name
            ' Shows the latitude in two forms: the short coordinate string, then the decimal
            ' rounded to two places, so 51.5074 appears as 51.51. The Boolean is True here and
            ' False for longitude.
            txtLatitude.Text = DecimalToCoordinate(gLocation.Latitude, True).ToShortCoordinateString & " Or " & Math.Round(gLocation.Latitude, 2).ToString
            txtLongitude.Text = DecimalToCoordinate(gLocation.Longitude, False).ToShortCoordinateString & " Or " & Math.Round(gLocation.Longitude, 2).ToString
            txtUTC.Text = gLocation.UTC
            ' Start and end dates appear only when the city observes daylight time; otherwise "NA"
            ' placeholders fill the fields.
            If gLocation.DayLightTime Then
                txtDST.Text = gLocation.DayLightTime.ToString
                txtDSTStart.Text = gLocation.SartDate.ToString
                txtDSTEnd.Text = gLocation.EndDate.ToString
            Else
                txtDST.Text = "Does not observe"
                txtDSTStart.Text = "NA"
                txtDSTEnd.Text = "NA"
            End If
            ' Converts the device's current time from the home location to this city, so
            ' HomeLocation must be set as well.
            txtCurrentTime.Text = TimeCalculator.GetLocalTime(gHomeLocation, gLocation, Now())
            ' Each With block calls GetTime once for today and keeps only its time, in short
            ' format.
            With TimeCalculator.GetTime(TimeCalculator.Position.SunRise, gLocation, Now())
                txtSunRise.Text = .Time.ToShortTimeString
            End With
            With TimeCalculator.GetTime(TimeCalculator.Position.MidDay, gLocation, Now())
                txtMidDay.Text = .Time.ToShortTimeString
            End With
            With TimeCalculator.GetTime(TimeCalculator.Position.SunSet, gLocation, Now())
                txtSunSet.Text = .Time.ToShortTimeString
            End With
            txtAirportCode.Text = gAirportCode
            txtDialingCode.Text = gPhoneCode
        Catch oExp As Exception
            MessageBox.Show(oExp.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Class
