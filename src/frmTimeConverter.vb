''' <summary>
''' Converts a time picked in `dtpTime` between the home location and a city chosen in `cmbCity`,
''' and draws the result over an earth image and a clock face. Load binds the two combo boxes,
''' creates a form-wide `Graphics`, and restores the last functionality and city saved for this form
''' title. Paint draws the background and clock and then calls `ConvertTime`, which computes `gTime`
''' and draws the location, time and date text. The combo and picker change handlers call
''' `ConvertTime` directly on `gGraphics`, so they redraw only the text bands and the clock hands.
''' Closing saves the current selections when they differ from what Load read, and disposes
''' `gGraphics`.
''' </summary>
Public Class frmTimeConverter

#Region " Declarations, Definitions, and Initializations "

	''' <summary>
	''' Holds the two combo texts that are saved on close and restored at load; because it is a
	''' structure, `Equals` compares both field values, so an unchanged pair is never written back.
	''' </summary>
	Structure TimeConverter
		Dim Functionality As String
		Dim City As String
	End Structure

	''' <summary>
	''' Result of the most recent conversion; each `ConvertTime` call overwrites it before drawing.
	''' </summary>
	Private gTime As Date
	Private gHomeLocation As PocketPCLibrary.GEOCalculator.Location
	Private gCityView As DataView
	Private gCountryView As DataView
	''' <summary>
	''' The order matters: index 0 is handled by `Case 0` (home to city) and index 1 by `Case 1`
	''' (city to home) in `ConvertTime`.
	''' </summary>
	Private Functionality() As String = {"Convert from home to", "Convert to home from"}
	''' <summary>
	''' Selections as read at Load, kept so that Closing can tell whether anything changed.
	''' </summary>
	Private gPreserve As TimeConverter
	''' <summary>
	''' Created once in Load so that change handlers can draw outside Paint; disposed in Closing.
	''' </summary>
	Private gGraphics As Drawing.Graphics
#End Region

#Region " Properties "
	Public Property HomeLocation() As PocketPCLibrary.GEOCalculator.Location
		Get
			Return gHomeLocation
		End Get
		Set(ByVal Value As PocketPCLibrary.GEOCalculator.Location)
			gHomeLocation = Value
		End Set
	End Property
	''' <summary>
	''' Besides its use in conversions, this view is bound to `cmbCity` only in Load, so a view
	''' assigned after Load is used by `ConvertTime` but is not the list shown.
	''' </summary>
	Public Property CityView() As DataView
		Get
			Return gCityView
		End Get
		Set(ByVal Value As DataView)
			gCityView = Value
		End Set
	End Property
	Public Property CountryView() As DataView
		Get
			Return gCountryView
		End Get
		Set(ByVal Value As DataView)
			gCountryView = Value
		End Set
	End Property
#End Region

#Region " Methods "

	Private Sub ConvertTime(ByVal iGraphics As Drawing.Graphics)
		Dim vLocation As PocketPCLibrary.GEOCalculator.Location
		' `vLocation` ends up as the place whose name and region are shown and whose
		' daylight-saving state is tested: the city in mode 0 and home in mode 1.
		Select Case cmbFunctionality.SelectedIndex
			Case 0
				vLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbCity.Text, dtpTime.Value)
				gTime = TimeCalculator.GetLocalTime(gHomeLocation, vLocation, dtpTime.Value)
			Case 1
				vLocation = gHomeLocation
				' Reverses the arguments of mode 0, so the picked time is read as city time and
				' converted to home time.
				gTime = TimeCalculator.GetLocalTime(TimeCalculator.GetLocation(gCountryView, gCityView, cmbCity.Text, dtpTime.Value), gHomeLocation, dtpTime.Value)
			' Also covers index -1, when no functionality is selected yet, by behaving like mode
			' 0.
			Case Else 'default
				vLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbCity.Text, dtpTime.Value)
				gTime = TimeCalculator.GetLocalTime(gHomeLocation, vLocation, dtpTime.Value)
		End Select
		' The DST check takes the converted date and time, and it is made for vLocation, which
		' is the home location in mode 1.
		lblDST.Visible = PocketPCLibrary.GEOCalculator.IsDaylightTime(vLocation, gTime)
		' Repaints a 40-pixel band of the earth image taken from the same vertical offset it is
		' drawn at, above and below the clock, so the new text does not overlap the old. For a
		' height of 268 and a 120-pixel clock, the lower band starts at 199 and the upper at 34.
		Dim vDisplaySlice As New Point((Me.Width - gEarth.Width) / 2, (Me.Height + gLargeClock.Height) / 2 + 5)
		iGraphics.DrawImage(gEarth, vDisplaySlice.X, vDisplaySlice.Y, New System.Drawing.Rectangle(0, vDisplaySlice.Y, gEarth.Width, 40), Drawing.GraphicsUnit.Pixel)
		vDisplaySlice = New Point((Me.Width - gEarth.Width) / 2, (Me.Height - gLargeClock.Height) / 2 - 40)
		iGraphics.DrawImage(gEarth, vDisplaySlice.X, vDisplaySlice.Y, New System.Drawing.Rectangle(0, vDisplaySlice.Y, gEarth.Width, 40), Drawing.GraphicsUnit.Pixel)
		' Region and name are drawn only on forms at least `ME_DEF_HEIGHT` tall. In the 268
		' example they land at 49 and 64, inside the upper band (34 to 74).
		If Me.Height >= ME_DEF_HEIGHT Then
			Write(vLocation.Region, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) - (gLargeClock.Height / 2) - 25), Color.Black, iGraphics) 'Region
			Write(vLocation.Name, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Width / 2, (Me.Height / 2) - (gLargeClock.Height / 2) - 10), Color.Black, iGraphics) 'Name
		End If

		SetClockTime(gTime, Me.Size, New Size(120, 120), New Pen(Color.Black), New Pen(Color.Black), iGraphics)
		' Offsets +10 and +22 below the clock fall inside the lower band, which starts at +5 and
		' is 40 pixels high.
		Write(gTime.ToShortTimeString, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Size.Width / 2, (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 10), Color.Black, iGraphics) 'Time
		Write(gTime.ToLongDateString, New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(Me.Size.Width / 2, (Me.Size.Height / 2) + (gLargeClock.Height / 2) + 22), Color.Black, iGraphics) 'Date
	End Sub

#End Region

#Region " Event Handlers "

	'================================================================================
	' Private frmTimeConverter_Activated(ByVal sender As (Object), ByVal e As System.EventArgs) As (Void)
	'
	'Handles activated event of this form
	'================================================================================
	Private Sub frmTimeConverter_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		Try
			Me.SuspendLayout()
			' Centres the earth image horizontally. The functionality combo and DST label sit at
			' its top-left, and the city combo and time picker at its top-right. This runs on
			' every activation, so the layout follows the current form size.
			Dim vOrigin As New Point((Me.Width - gEarth.Width) / 2, 0)
			cmbFunctionality.Location = New Point(vOrigin.X + 2, 1)
			lblDST.Location = New Point(cmbFunctionality.Location.X, cmbFunctionality.Location.Y + cmbFunctionality.Height + 2)
			cmbCity.Location = New Point(vOrigin.X + gEarth.Width - cmbCity.Width - 2, cmbFunctionality.Location.Y)
			' The vertical step uses the picker's own height, not the combo's.
			dtpTime.Location = New Point(vOrigin.X + gEarth.Width - dtpTime.Width - 2, cmbFunctionality.Location.Y + dtpTime.Height + 1)
			Me.ResumeLayout()
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Try
	End Sub

	'================================================================================
	' Private frmTimeConverter_Closing(ByVal sender As (Object), ByVal e As System.ComponentModel.CancelEventArgs) As (Void)
	'
	'Handles closing event of this form
	'================================================================================
	Private Sub frmTimeConverter_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Try
			Dim vPreserve As New TimeConverter
			vPreserve.Functionality = cmbFunctionality.Text
			vPreserve.City = cmbCity.Text
			' Skips the write when both texts match what Load deserialized.
			If Not vPreserve.Equals(gPreserve) Then
				SerializeObject(Me.Text, vPreserve, GetType(TimeConverter))
			End If
			gGraphics.Dispose()
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Try
	End Sub

	'================================================================================
	' Private frmTimeConverter_Load(ByVal sender As (Object), ByVal e As System.EventArgs) As (Void)
	'
	'Handles load event of this form and initializes all form controls
	'================================================================================
	Private Sub frmTimeConverter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			ControlBox = True
			MaximizeBox = False
			MinimizeBox = False
			Menu = New MainMenu()
			' Must be created before the data sources are set below, because binding can raise the
			' `SelectedIndexChanged` handlers, which draw through `gGraphics`.
			gGraphics = Me.CreateGraphics()

			cmbCity.DisplayMember = "Name"
			cmbCity.ValueMember = "UTC"
			cmbCity.DataSource = gCityView

			tmrClock.Interval = ONE_SECOND
			tmrClock.Enabled = False

			dtpTime.Format = DateTimePickerFormat.Custom
			' Only hours, minutes and AM/PM are editable; the date part of `Value` still reaches
			' the conversion and the long date text.
			dtpTime.CustomFormat = "hh:mm tt"
			dtpTime.ShowUpDown = True

			cmbFunctionality.DataSource = Functionality
			gPreserve = DeserializeObject(Me.Text, GetType(TimeConverter))
			' A missing functionality or city falls back to the first entry of each list;
			' otherwise the saved texts are put back into the combos.
			If gPreserve.Functionality Is Nothing Or gPreserve.City Is Nothing Then
				cmbCity.SelectedIndex = 0
				cmbFunctionality.SelectedIndex = 0
			Else
				cmbFunctionality.Text = gPreserve.Functionality
				cmbCity.Text = gPreserve.City
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Try
	End Sub

	'================================================================================
	' Private frmTimeConverter_Paint(ByVal sender As (Object), ByVal e As System.Windows.Forms.PaintEventArgs) As (Void)
	'
	'Paints the clock according to the various zones determined by the current time
	'================================================================================
	Private Sub frmTimeConverter_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
		' Drawing order matters: background first, then the clock face, then `ConvertTime` draws
		' text and hands on top.
		Dim vOrigin As New Point((Me.Width - gEarth.Width) / 2, 0)
		SetBackGround(gEarth, vOrigin, e.Graphics)
		SetClock(gLargeClock, Me.Size, e.Graphics)
		ConvertTime(e.Graphics)
	End Sub

	'================================================================================
	' Private cmbCity_SelectedIndexChanged(ByVal sender As (Object), ByVal e As System.EventArgs) As (Void)
	'
	'Handles selected index changed event.
	'================================================================================
	Private Sub cmbCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCity.SelectedIndexChanged
		Try
			' Draws immediately through `gGraphics` instead of invalidating; the next Paint
			' redraws everything anyway.
			ConvertTime(gGraphics)
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Try
	End Sub

	'================================================================================
	' Private dtpTime_ValueChanged(ByVal sender As (Object), ByVal e As System.EventArgs) As (Void)
	'
	'Handles ValueChanged event.
	'================================================================================
	Private Sub dtpTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTime.ValueChanged
		Try
			ConvertTime(gGraphics)
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Try
	End Sub

	'================================================================================
	' Private cmbFunctionality_SelectedIndexChanged(ByVal sender As (Object), ByVal e As System.EventArgs) As (Void)
	'
	'Handles selected index changed event.
	'================================================================================
	Private Sub cmbFunctionality_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFunctionality.SelectedIndexChanged
		Try
			ConvertTime(gGraphics)
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
		End Try
	End Sub
#End Region

End Class
