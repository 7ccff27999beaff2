' Edits a list of cities held in a DataView the caller supplies, alongside a country DataView that
' feeds the country list. The caller sets CityView, CountryView and HomeCity before the form
' loads. Load binds the combo boxes to those views, and picking a city fills the editor controls
' from the matching row. Save builds a new row from the controls, converting pole, degree and
' minute with GEOCalculator, passes it to City.SetCity and shows the row it points back to. On
' closing, pending dataset changes go to City.Save, and HasChanges reports that to the caller.
Imports PocketPCLibrary.GEOCalculator

Public Class frmstCity
    ''' <summary>
    ''' ShowstCity looks names up here with Find, so whoever supplies this view must sort it on the
    ''' city name column.
    ''' </summary>
    Dim gCityView As DataView
    Dim gCountryView As DataView
    ''' <summary>
    ''' Shown in cmbCity when the form loads, and the city it names can't be deleted.
    ''' </summary>
    Dim gHomeCity As String
    ''' <summary>
    ''' Set only when Closing actually saved something; the caller reads it through HasChanges.
    ''' </summary>
    Dim gHasChanges As Boolean

    ''' <summary>
    ''' Looks a city up by its sort key, so a name typed by the user that isn't in the view leaves
    ''' every control unchanged. Coordinates are rounded to two decimals before conversion, so
    ''' 51.5074 becomes 51.51.
    ''' </summary>
    Private Sub ShowstCity(ByVal iID As String)
        Dim lRowIndex As Integer = gCityView.Find(iID)
        If lRowIndex >= 0 Then
            Dim lRow As DataRowView
            Dim lCoordinate As EarthCoordinate
            lRow = gCityView.Item(lRowIndex)

            cmbCity.Text = lRow.Item("Name").ToString
            cmbCountry.Text = lRow.Item("CountryName").ToString

            lCoordinate = DecimalToCoordinate(Math.Round(CType(lRow.Item("Latitude"), Double), 2), True)
            ' The first letter of the enum name, such as North giving "N", matches the items
            ' loaded into cmbLatPole and cmbLongPole.
            cmbLatPole.Text = lCoordinate.Pole.ToString.Substring(0, 1)
            ' NumericUpDown throws when Value is outside its range: 0 to 90 for latitude degrees,
            ' 0 to 180 for longitude degrees and 0 to 59 for minutes.
            nudLatDegree.Value = lCoordinate.Degree
            nudLatMinute.Value = lCoordinate.Minute

            lCoordinate = DecimalToCoordinate(Math.Round(CType(lRow.Item("Longitude"), Double), 2), False)
            cmbLongPole.Text = lCoordinate.Pole.ToString.Substring(0, 1)
            nudLongDegree.Value = lCoordinate.Degree
            nudLongMinute.Value = lCoordinate.Minute

            cmbUTC.Text = lRow.Item("UTC").ToString
            chkDST.Checked = Convert.ToBoolean(lRow.Item("DST"))
            txtAirportCode.Text = lRow.Item("AirportCode").ToString
            txtDialPrefix.Text = lRow.Item("DialPrefix").ToString
            txtAreaCode.Text = lRow.Item("AreaCode").ToString
            lRow = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Takes a row position instead of a name and uses the stored coordinates without rounding; a
    ''' negative position does nothing.
    ''' </summary>
    Private Sub ShowstCity(ByVal iRowIndex As Integer)
        If iRowIndex >= 0 Then
            Dim lRow As DataRowView
            Dim lCoordinate As EarthCoordinate

            lRow = gCityView.Item(iRowIndex)

            cmbCity.Text = lRow.Item("Name").ToString
            cmbCountry.Text = lRow.Item("CountryName").ToString

            lCoordinate = DecimalToCoordinate(CType(lRow.Item("Latitude"), Double), True)
            cmbLatPole.Text = lCoordinate.Pole.ToString.Substring(0, 1)
            nudLatDegree.Value = lCoordinate.Degree
            nudLatMinute.Value = lCoordinate.Minute

            lCoordinate = DecimalToCoordinate(CType(lRow.Item("Longitude"), Double), False)
            cmbLongPole.Text = lCoordinate.Pole.ToString.Substring(0, 1)
            nudLongDegree.Value = lCoordinate.Degree
            nudLongMinute.Value = lCoordinate.Minute

            cmbUTC.Text = lRow.Item("UTC").ToString
            chkDST.Checked = Convert.ToBoolean(lRow.Item("DST"))
            txtAirportCode.Text = lRow.Item("AirportCode").ToString
            txtDialPrefix.Text = lRow.Item("DialPrefix").ToString
            txtAreaCode.Text = lRow.Item("AreaCode").ToString
            lRow = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Resets the detail fields only: the city name, poles and degree/minute values are left as
    ''' they are, and SelectedIndex -1 blanks the combo selections.
    ''' </summary>
    Private Sub ClearstCity()
        cmbCountry.SelectedIndex = -1

        cmbUTC.SelectedIndex = -1
        chkDST.Checked = False
        txtAirportCode.Text = ""
        txtDialPrefix.Text = ""
        txtAreaCode.Text = ""
    End Sub
    ''' <summary>
    ''' Delete is only possible while the view still holds at least one row.
    ''' </summary>
    Private Sub DeleteBtnCheck()
        If gCityView.Count > 0 Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Builds a new list of UTC offset strings on each call. The UTC column stores cmbUTC.Text, so
    ''' a saved value only reselects in the combo when it matches one of these strings exactly.
    ''' </summary>
    Private Function TimeZone() As ArrayList
        Dim list As New ArrayList
        list.Add("-12:00")
        list.Add("-11:00")
        list.Add("-10:00")
        list.Add("-09:00")
        list.Add("-08:00")
        list.Add("-07:00")
        list.Add("-06:00")
        list.Add("-05:00")
        list.Add("-04:00")
        list.Add("-03:30")
        list.Add("-03:00")
        list.Add("-02:00")
        list.Add("-01:00")
        list.Add("-00:00")

        list.Add("+01:00")
        list.Add("+02:00")
        list.Add("+03:00")
        list.Add("+03:30")
        list.Add("+04:00")
        list.Add("+04:30")
        list.Add("+05:00")
        list.Add("+05:30")
        list.Add("+05:45")
        list.Add("+06:00")
        list.Add("+06:30")
        list.Add("+07:00")
        list.Add("+08:00")
        list.Add("+09:00")
        list.Add("+09:30")
        list.Add("+10:00")
        list.Add("+11:00")
        list.Add("+12:00")
        list.Add("+13:00")

        Return list
    End Function
    Private Sub frmstCity_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            SuspendLayout()
            ' Centres pnlBack horizontally against the width of Common.gEarth. For example, a form
            ' 240 wide and a gEarth 200 wide give x = 20.
            pnlBack.Location = New Point(CInt((Me.Width - Common.gEarth.Width) / 2), 0)
            ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub frmstCity_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Saves only when the dataset behind the city table has pending changes. A save error
            ' is shown, but the close still goes ahead.
            If gCityView.Table.DataSet.HasChanges Then
                City.Save(gCityView)
                gHasChanges = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub frmstCity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Menu = New MainMenu
            cmbUTC.DataSource = TimeZone()

            cmbCountry.DisplayMember = "Name"
            cmbCountry.ValueMember = "Name"
            ' DisplayMember and ValueMember are set before DataSource, so the binding uses the
            ' Name column from the start.
            cmbCountry.DataSource = gCountryView

            cmbLatPole.Items.Add("N")
            cmbLatPole.Items.Add("S")

            cmbLongPole.Items.Add("E")
            cmbLongPole.Items.Add("W")

            cmbCity.DropDownStyle = ComboBoxStyle.DropDown
            cmbCity.DisplayMember = "Name"
            cmbCity.ValueMember = "Name"
            ' Binding the city view can raise SelectedIndexChanged, which fills the controls from
            ' the current row.
            cmbCity.DataSource = gCityView

            ' Set after binding so the home city's name replaces the bound row's text in the box.
            cmbCity.Text = gHomeCity
            DeleteBtnCheck()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
        Me.Menu = New MainMenu
    End Sub
    Private Sub cmbCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCity.SelectedIndexChanged
        Try
            ' Uses the visible text, so the lookup goes through Find on the name rather than
            ' through the selected position.
            ShowstCity(cmbCity.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub cmbCity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbCity.Validating
        Try
            ' Names longer than 32 characters are refused, and Cancel keeps focus in the city box
            ' until the text is shortened.
            If cmbCity.Text.Length > 32 Then
                MessageBox.Show("City/Area name should not be greater then 32 characters, try again...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                e.Cancel = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Runs before any row is built; if it raises, the Catch shows its message and nothing
            ' is saved.
            Common.ApplyTrialLimitation("Trial version does not allow you to add/modify City information.")
            If cmbCity.Text.Length > 0 Then
                ' NewRow only gives a row with the table's columns; it is not in the table until
                ' City.SetCity handles it.
                Dim NewRow As DataRow = gCityView.Table.NewRow
                With NewRow
                    .Item("Name") = cmbCity.Text
                    .Item("CountryName") = cmbCountry.Text

                    Dim lCoordinate As EarthCoordinate
                    'Latitude
                    lCoordinate.Pole = IIf(cmbLatPole.Text = "N", EarthPole.North, EarthPole.South)
                    lCoordinate.Degree = nudLatDegree.Value
                    lCoordinate.Minute = nudLatMinute.Value
                    .Item("Latitude") = CoordinateToDecimal(lCoordinate)

                    'Longitude
                    lCoordinate.Pole = IIf(cmbLongPole.Text = "E", EarthPole.East, EarthPole.West)
                    lCoordinate.Degree = nudLongDegree.Value
                    lCoordinate.Minute = nudLongMinute.Value
                    .Item("Longitude") = CoordinateToDecimal(lCoordinate)

                    .Item("UTC") = cmbUTC.Text
                    .Item("DST") = chkDST.Checked
                    .Item("AirportCode") = txtAirportCode.Text
                    .Item("DialPrefix") = txtDialPrefix.Text
                    .Item("AreaCode") = txtAreaCode.Text
                End With
                ' Whatever SetCity returns picks the matching ShowstCity overload, and the form
                ' then redisplays that row as stored.
                ShowstCity(City.SetCity(NewRow, gCityView))
                DeleteBtnCheck()
            Else
                MessageBox.Show("City/Area should not be empty, try again...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                cmbCity.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Common.ApplyTrialLimitation("Trial version does not allow to delete City/Area information.")
            Dim res As DialogResult = MessageBox.Show("Are you sure to delete?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If res = DialogResult.Yes Then
                ' An exact string comparison with the HomeCity property, so the home city can't be
                ' removed while it is the current selection.
                If HomeCity = cmbCity.Text Then
                    MessageBox.Show(cmbCity.Text & " is currently your home City/Area, unable to delete it.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Else
                    ' The editor controls are not refreshed here; the button state is rechecked so
                    ' Delete turns off once the view is empty.
                    City.Delete(cmbCity.Text, gCityView)
                    DeleteBtnCheck()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Public Property CountryView() As DataView
        Get
            Return gCountryView
        End Get
        Set(ByVal Value As DataView)
            gCountryView = Value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before the form loads; Load binds cmbCity to it, and Closing reads its table's
    ''' DataSet.
    ''' </summary>
    Public Property CityView() As DataView
        Get
            Return gCityView
        End Get
        Set(ByVal Value As DataView)
            gCityView = Value
        End Set
    End Property
    ''' <summary>
    ''' Read at load to preselect a city and on delete to protect it.
    ''' </summary>
    Public Property HomeCity() As String
        Get
            Return gHomeCity
        End Get
        Set(ByVal Value As String)
            gHomeCity = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only, because only the form's own Closing handler sets the flag.
    ''' </summary>
    Public ReadOnly Property HasChanges() As Boolean
        Get
            Return gHasChanges
        End Get
    End Property
End Class
