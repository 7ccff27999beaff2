' Shows, for a city picked from a bound list, either a live clock of that city's local time or the
' sun event times for a chosen date, all drawn over an earth picture. CityView must be set before
' Load, which binds the city combo to it; CountryView and HomeLocation are read at paint and tick
' time. Every repaint first rebuilds the visit location from the city combo and date picker, then
' draws the view chosen by the index of the view combo. Only view 0 runs the timer, whose ticks
' redraw the clock through the surface created in Load. Load restores and Closing saves the last
' city and view, keyed by the form title.
Imports TalsaTor.Common
Imports PocketPCLibrary.GEOCalculator


Public Class frmTimeTeller
    ''' <summary>
    ''' The state kept between sessions. A default instance, whose City is Nothing, means nothing
    ''' was saved. Equals on a structure compares both fields by value, which Closing relies on.
    ''' </summary>
    Public Structure TimeTeller
        Dim City As String
        Dim Functionality As String
    End Structure
    ''' <summary>
    ''' Radius in pixels of the day and night disc in view 6; the duration text is placed RADIUS + 8
    ''' below the form centre.
    ''' </summary>
    Private Const RADIUS As Single = 60
    Private gTime1, gTime2, gTime3 As Date
    Private gCityView, gCountryView As DataView
    Private gHomeLocation As Location
    Private gVisitLocation As Location
    ''' <summary>
    ''' The position of each entry is the index tested in Paint's Select Case and in the timer
    ''' logic, where 0 is the live clock. Reordering or inserting entries changes which view each
    ''' index draws.
    ''' </summary>
    Private Functionality() As String = New String() {"Date/Time", "Sun Rise", "Sun Set", "Mid Day", "Morning Twilights", "Evening Twilights", "Day/Night Hours"}
    ''' <summary>
    ''' Holds what Load restored, so Closing can skip rewriting unchanged settings.
    ''' </summary>
    Private gPreserve As TimeTeller
    ''' <summary>
    ''' The local date last written under the clock; timer ticks compare against it to redraw the
    ''' date line only when the day changes.
    ''' </summary>
    Private gPreserveDate As DateTime
    ''' <summary>
    ''' Created once in Load so timer ticks, which arrive outside any Paint event, have a surface to
    ''' draw on.
    ''' </summary>
    Private gGraphics As Graphics

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Properties "
    ''' <summary>
    ''' Passed with the visit location and Now to TimeCalculator.GetLocalTime on every clock
    ''' refresh.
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
    ''' Passed with CityView to TimeCalculator.GetLocation to resolve the selected city.
    ''' </summary>
    Public Property CountryView() As DataView
        Get
            Return gCountryView
        End Get
        Set(ByVal Value As DataView)
            gCountryView = Value
        End Set
    End Property

    ''' <summary>
    ''' Also the data source of cmbCity, so it must be assigned before Load binds the combo.
    ''' </summary>
    Public Property CityView() As DataView
        Get
            Return gCityView
        End Get
        Set(ByVal Value As DataView)
            gCityView = Value
        End Set
    End Property
#End Region

#Region "Private Functions "
    ''' <summary>
    ''' Looks up the location from the typed city name and a string that joins the picker's date
    ''' with the current clock time. It then shows the DST label if that moment falls in daylight
    ''' time there. Paint calls this first, so every view uses the city currently in the combo.
    ''' </summary>
    Private Sub SetVisitLocation()
        'Location
        gVisitLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbCity.Text, dtpDate.Value.ToShortDateString & " " & Now.ToShortTimeString)
        lblDST.Visible = PocketPCLibrary.GEOCalculator.IsDaylightTime(gVisitLocation, dtpDate.Value.ToShortDateString() & " " & Now.ToShortTimeString())
    End Sub
#End Region

#Region " EventHandlers "

    ''' <summary>
    ''' Centres the earth picture horizontally: with form width 240 and picture width 200, X is (240
    ''' - 200) / 2 = 20. The view combo is placed 2 pixels inside the left edge and the city combo 2
    ''' pixels inside the right edge, both on the top row. The date picker is centred 14 pixels
    ''' below the large clock, which is assumed centred on the form. This runs on every activation,
    ''' so placement follows the current form size.
    ''' </summary>
    Private Sub frmTimeTeller_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            'Where to set the left corner of the earth bitmap so that max space
            'is used on a PDA screen
            Me.SuspendLayout()
            Dim loc As Point = New Point((Me.Width - gEarth.Width) / 2, 0)
            cmbFunctionality.Location = New Point(loc.X + 2, 2)
            lblDST.Location = New Point(cmbFunctionality.Location.X, cmbFunctionality.Location.Y + cmbFunctionality.Height + 2)
            cmbCity.Location = New Point(loc.X + gEarth.Width - cmbCity.Width - 2, cmbFunctionality.Location.Y)
            dtpDate.Location = New Point(loc.X + (gEarth.Width - dtpDate.Width) / 2, (Me.Height / 2) + gLargeClock.Height / 2 + 14)
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Stops the timer before anything else, then saves the current choices only if they differ
    ''' from what Load restored.
    ''' </summary>
    Private Sub frmTimeTeller_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' The clock draws on the surface taken in Load, so it is stopped with the form.
            tmrClock.Enabled = False
            Dim lPreserve As TimeTeller
            lPreserve.City = cmbCity.Text
            lPreserve.Functionality = cmbFunctionality.Text
            If gPreserve.Equals(lPreserve) = False Then
                SerializeObject(Me.Text, lPreserve, GetType(TimeTeller))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Sets up the surface, bindings and timer, then restores the saved city and view. The timer
    ''' stays off until the restored view is known to be the live clock.
    ''' </summary>
    Private Sub frmTimeTeller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Setup a blank menu and get graphics to draw items
            Me.Menu = New MainMenu
            gGraphics = Me.CreateGraphics

            'Make dst transparent
            lblDST.Visible = False

            'Initialize the time 
            cmbCity.DisplayMember = "Name"
            cmbCity.ValueMember = "Name"
            cmbCity.DataSource = gCityView
            cmbFunctionality.DataSource = Functionality
            tmrClock.Interval = ONE_SECOND
            ' Kept off here; it is switched on below only when view 0 ends up selected.
            tmrClock.Enabled = False
            dtpDate.Value = Now
            ' The structure is read back under the form title, the same key Closing writes with.
            gPreserve = CType(DeserializeObject(Me.Text, GetType(TimeTeller)), TimeTeller)
            ' With no saved state, view 0 is forced and the timer started directly rather than
            ' left to the change handler.
            If gPreserve.City Is Nothing Then
                cmbFunctionality.SelectedIndex = 0
                tmrClock.Enabled = True
            Else
                ' Restores by display text, so a saved name that is no longer in the list is
                ' handled however the combo treats unmatched text.
                cmbCity.Text = gPreserve.City
                cmbFunctionality.Text = gPreserve.Functionality
                ' Only the live clock view ticks; the other views are drawn once per repaint.
                If cmbFunctionality.SelectedIndex = 0 Then
                    tmrClock.Enabled = True
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Each repaint draws the background, resolves the visit location, then draws the selected
    ''' view. Any exception is shown in a message box instead of ending the paint.
    ''' </summary>
    Private Sub frmTimeTeller_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            'Try to fit the bar on a 320*320 display
            Dim loc1 As Point
            loc1 = New Point((Me.Width - gEarth.Width) / 2, 0)
            SetBackGround(gEarth, loc1, e.Graphics)
            'Get the time 
            SetVisitLocation()

            Select Case cmbFunctionality.SelectedIndex
                Case 0
                    SetBackGround(gEarth, loc1, e.Graphics)
                    ' The region and city name go 25 and 10 pixels above the top of the large
                    ' clock, and only on forms at least ME_DEF_HEIGHT tall.
                    If Me.Height >= ME_DEF_HEIGHT Then
                        Write(gVisitLocation.Region, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) - (gLargeClock.Height / 2) - 25), Color.Black, e.Graphics)
                        Write(gVisitLocation.Name, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) - (gLargeClock.Height / 2) - 10), Color.Black, e.Graphics)
                    End If
                    SetClock(gLargeClock, Me.Size, e.Graphics)
                    ' Passing False makes RefreshClock write both the time and the date lines.
                    RefreshClock(e.Graphics, False)
                Case 1
                    ' Sunrise for the picked date is drawn as hands in a 120 by 120 area on the
                    ' large clock, with its short time 7 pixels below the clock.
                    Dim sunrise As Date = TimeCalculator.GetTime(TimeCalculator.Position.SunRise, gVisitLocation, dtpDate.Value).Time
                    SetClock(gLargeClock, Me.Size, e.Graphics)
                    SetClockTime(sunrise, Me.Size, New Drawing.Size(120, 120), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write(sunrise.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) + (gLargeClock.Height / 2) + 7), Color.Black, e.Graphics)
                Case 2
                    Dim sunset As Date = TimeCalculator.GetTime(TimeCalculator.Position.SunSet, gVisitLocation, dtpDate.Value).Time
                    SetClock(gLargeClock, Me.Size, e.Graphics)
                    SetClockTime(sunset, Me.Size, New Drawing.Size(120, 120), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write(sunset.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) + (gLargeClock.Height / 2) + 7), Color.Black, e.Graphics)
                Case 3
                    'Mid Day 
                    Dim MidDay As Date = TimeCalculator.GetTime(TimeCalculator.Position.MidDay, gVisitLocation, dtpDate.Value).Time
                    SetBackGround(gEarth, loc1, e.Graphics)
                    SetClock(gLargeClock, Me.Size, e.Graphics)
                    SetClockTime(MidDay, Me.Size, New Drawing.Size(120, 120), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write(MidDay.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) + (gLargeClock.Height / 2) + 7), Color.Black, e.Graphics)
                ' Three small clocks sit side by side, centred as a group. With form width 240 and
                ' clock width 60, their left edges are 240/2 - 90 = 30, 120 - 30 = 90 and 120 + 30
                ' = 150, filling 30 to 210. Each has its label 10 pixels above and its time 10
                ' pixels below.
                Case 4
                    'Astronomical
                    loc1 = New Point((Me.Width / 2) - (gSmallClock.Width * 1.5), (Me.Height / 2) - (gSmallClock.Height / 2))
                    SetClock(gSmallClock, loc1, e.Graphics)
                    Dim sun As Date = TimeCalculator.GetTime(TimeCalculator.Position.MT_Astronomical, gVisitLocation, dtpDate.Value).Time
                    SetClockTime(sun, loc1, New Drawing.Size(80, 80), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write("Astronomical", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y - 10), Color.Black, e.Graphics)
                    Write(sun.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y + gSmallClock.Height + 10), Color.Black, e.Graphics)

                    'Nautical
                    loc1 = New Point((Me.Width / 2) - gSmallClock.Width / 2, (Me.Height / 2) - (gSmallClock.Height / 2))
                    SetClock(gSmallClock, loc1, e.Graphics)
                    sun = TimeCalculator.GetTime(TimeCalculator.Position.MT_Nautical, gVisitLocation, dtpDate.Value).Time
                    SetClockTime(sun, loc1, New Drawing.Size(80, 80), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write("Nautical", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y - 10), Color.Black, e.Graphics)
                    Write(sun.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y + gSmallClock.Height + 10), Color.Black, e.Graphics)

                    'Civil
                    loc1 = New Point((Me.Width / 2) + gSmallClock.Width / 2, (Me.Height / 2) - (gSmallClock.Height / 2))
                    SetClock(gSmallClock, loc1, e.Graphics)
                    sun = TimeCalculator.GetTime(TimeCalculator.Position.MT_Civil, gVisitLocation, dtpDate.Value).Time
                    SetClockTime(sun, loc1, New Drawing.Size(80, 80), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write("Civil", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y - 10), Color.Black, e.Graphics)
                    Write(sun.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y + gSmallClock.Height + 10), Color.Black, e.Graphics)
                ' Same three-clock layout as view 4, using the evening astronomical, nautical and
                ' civil positions.
                Case 5
                    'Astronomical
                    loc1 = New Point((Me.Width / 2) - (gSmallClock.Width * 1.5), (Me.Height / 2) - (gSmallClock.Height / 2))
                    SetClock(gSmallClock, loc1, e.Graphics)
                    Dim sun As Date = TimeCalculator.GetTime(TimeCalculator.Position.ET_Astronomical, gVisitLocation, dtpDate.Value).Time
                    SetClockTime(sun, loc1, New Drawing.Size(80, 80), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write("Astronomical", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y - 10), Color.Black, e.Graphics)
                    Write(sun.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y + gSmallClock.Height + 10), Color.Black, e.Graphics)

                    'Nautical
                    loc1 = New Point((Me.Width / 2) - gSmallClock.Width / 2, (Me.Height / 2) - (gSmallClock.Height / 2))
                    SetClock(gSmallClock, loc1, e.Graphics)
                    sun = TimeCalculator.GetTime(TimeCalculator.Position.ET_Nautical, gVisitLocation, dtpDate.Value).Time
                    SetClockTime(sun, loc1, New Drawing.Size(80, 80), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write("Nautical", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y - 10), Color.Black, e.Graphics)
                    Write(sun.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y + gSmallClock.Height + 10), Color.Black, e.Graphics)

                    'Civil
                    loc1 = New Point((Me.Width / 2) + gSmallClock.Width / 2, (Me.Height / 2) - (gSmallClock.Height / 2))
                    SetClock(gSmallClock, loc1, e.Graphics)
                    sun = TimeCalculator.GetTime(TimeCalculator.Position.ET_Civil, gVisitLocation, dtpDate.Value).Time
                    SetClockTime(sun, loc1, New Drawing.Size(80, 80), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)
                    Write("Civil", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y - 10), Color.Black, e.Graphics)
                    Write(sun.ToShortTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(loc1.X + gSmallClock.Width / 2, loc1.Y + gSmallClock.Height + 10), Color.Black, e.Graphics)
                ' The daylight length is sunset minus sunrise as a TimeSpan, printed in its
                ' default form, for example 13:42:00 for 13 hours 42 minutes.
                Case 6
                    'Daylight and night 
                    Dim sunrise As Date = TimeCalculator.GetTime(TimeCalculator.Position.SunRise, gVisitLocation, dtpDate.Value).Time
                    Dim sunset As Date = TimeCalculator.GetTime(TimeCalculator.Position.SunSet, gVisitLocation, dtpDate.Value).Time
                    Me.SuspendLayout()
                    ' The disc is centred on the form with radius RADIUS; sunrise and sunset are
                    ' passed to DrawFillSunHour to mark the day part.
                    DrawFillSunHour(sunrise, sunset, New Point(Me.Width / 2, Me.Height / 2), RADIUS, New SolidBrush(Color.WhiteSmoke), Me.Size, e.Graphics)
                    Write((sunset.Subtract(sunrise)).ToString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Size.Width / 2, (Me.Size.Height / 2) + RADIUS + 8), Color.Black, e.Graphics)
                    Me.ResumeLayout()
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Converts Now to the visit location's local time, updates the DST label, and draws hour,
    ''' minute and second hands. It then repaints the strip below the clock from the earth picture
    ''' and rewrites the text. Because the picture is drawn with its top at y 0, using loc1.Y as the
    ''' source row copies the background lying behind that strip.
    ''' </summary>
    Private Sub RefreshClock(ByVal iGraphics As Graphics, ByVal iTick As Boolean)
        'Set the clock times
        Dim localTime As Date = TimeCalculator.GetLocalTime(gHomeLocation, gVisitLocation, Now)
        lblDST.Visible = PocketPCLibrary.GEOCalculator.IsDaylightTime(gVisitLocation, localTime)
        SetClockTime(localTime, Me.Size, New Drawing.Size(120, 120), New Pen(Color.DarkGray), New Pen(Color.Black), New Pen(Color.Red), iGraphics)
        ' The strip starts 5 pixels below the clock's bottom edge: with form height 268 and clock
        ' height 120, Y is (268 + 120) / 2 + 5 = 199.
        Dim loc1 As Point = New Point((Me.Width - gEarth.Width) / 2, (Me.Height + gLargeClock.Height) / 2 + 5)
        ' A full draw, from Paint, clears 40 pixels and writes the time and date lines, recording
        ' the date written.
        If iTick = False Then
            gPreserveDate = localTime
            iGraphics.DrawImage(gEarth, loc1.X, loc1.Y, New Rectangle(0, loc1.Y, gEarth.Width, 40), GraphicsUnit.Pixel)
            Write(localTime.ToLongTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Size.Width / 2, (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 10), Color.Black, iGraphics)
            Write(localTime.ToLongDateString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point((Me.Size.Width / 2), (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 25), Color.Black, iGraphics)
        Else
            ' On a tick within the same local day only a 10 pixel strip and the time line are
            ' redrawn. When the day rolls over, the full 40 pixel strip and the new date are
            ' written instead.
            If gPreserveDate.ToShortDateString = localTime.ToShortDateString Then
                iGraphics.DrawImage(gEarth, loc1.X, loc1.Y, New Rectangle(0, loc1.Y, gEarth.Width, 10), GraphicsUnit.Pixel)
                Write(localTime.ToLongTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point((Me.Size.Width / 2), (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 10), Color.Black, iGraphics)
            Else
                gPreserveDate = localTime
                iGraphics.DrawImage(gEarth, loc1.X, loc1.Y, New Rectangle(0, loc1.Y, gEarth.Width, 40), GraphicsUnit.Pixel)
                Write(localTime.ToLongTimeString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point((Me.Size.Width / 2), (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 10), Color.Black, iGraphics)
                Write(localTime.ToLongDateString(), New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point((Me.Size.Width / 2), (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 25), Color.Black, iGraphics)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any city change triggers a full repaint, which re-resolves the location.
    ''' </summary>
    Private Sub cmbCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCity.SelectedIndexChanged
        Try
            Me.Refresh()
        Catch ex As Exception
            ' Falling back to the first city raises this event again and repaints with that city.
            cmbCity.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Switching views starts or stops the timer and shows or hides the date picker, then repaints.
    ''' </summary>
    Private Sub cmbFunctionality_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFunctionality.SelectedIndexChanged
        Try
            If cmbFunctionality.SelectedIndex = 0 Then
                tmrClock.Enabled = True
                ' The live clock always uses today, so the date picker is hidden in view 0 and
                ' set back to today, which the DST flag is then read for.
                dtpDate.Value = Now
                dtpDate.Visible = False
            Else
                ' The other views show times for the picked date, so the picker is shown and the
                ' timer stopped.
                tmrClock.Enabled = False
                dtpDate.Visible = True
            End If
            Me.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' A new date changes every sun time and the DST flag, so the whole form is redrawn.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        Try
            Me.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Fires every ONE_SECOND while view 0 is selected; it redraws only the clock and time line
    ''' through the surface kept from Load.
    ''' </summary>
    Private Sub tmrClock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClock.Tick
        Try
            RefreshClock(gGraphics, True)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#End Region

End Class
