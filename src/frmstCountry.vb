' Edits per-country records (full name, emergency numbers, currency, rate and daylight-saving
' rules) held in a DataView that the caller supplies through CountryView, starting on HomeCountry.
' Choosing a country fills the fields from the matching row, Save builds a new row from the fields
' and hands it with the view to Country.SetCountry, and closing saves the whole view through
' Country.Save when its DataSet has changes. CountryView must be set before the form loads,
' because Load binds to it and every other handler reads it. DST rules are stored as
' "month|day|dayOfWeek" strings, or "-1" in every DST column when the country has none.
Partial Public Class frmstCountry

#Region "  Declarations  "

    ''' <summary>
    ''' Shared by every handler. DataView.Find needs the view's Sort to be set, and ShowstCountry
    ''' searches it by country name, so the view must be sorted on the name column.
    ''' </summary>
    Private gCountryView As DataView
    Private gHomeCountry As String
    ''' <summary>
    ''' Names are in DayOfWeek order, Sunday = 0 to Saturday = 6. This lets a day-of-week combo's
    ''' SelectedIndex be stored and read back as the DayOfWeek number in the DST strings.
    ''' </summary>
    Private mDayodWeek() As String = {System.DayOfWeek.Sunday.ToString, System.DayOfWeek.Monday.ToString, _
                                      System.DayOfWeek.Tuesday.ToString, System.DayOfWeek.Wednesday.ToString, _
                                      System.DayOfWeek.Thursday.ToString, System.DayOfWeek.Friday.ToString, _
                                      System.DayOfWeek.Saturday.ToString}

    ''' <summary>
    ''' Set only by Closing, after Country.Save returns, so that the caller can read HasChanges once
    ''' the form has closed.
    ''' </summary>
    Private gHasChanges As Boolean

#End Region

#Region " Properties "

    Public Property CountryView() As DataView
        Get
            Return gCountryView
        End Get
        Set(ByVal Value As DataView)
            gCountryView = Value
        End Set
    End Property

    Public Property HomeCountry() As String
        Get
            Return gHomeCountry
        End Get
        Set(ByVal Value As String)
            gHomeCountry = Value
        End Set
    End Property

    Public ReadOnly Property HasChanges() As Boolean
        Get
            Return gHasChanges
        End Get
    End Property

#End Region

#Region " Functions  "

    ''' <summary>
    ''' Loads the row whose sort key matches iCountryName into the controls. When Find returns -1,
    ''' nothing is changed.
    ''' </summary>
    Private Sub ShowstCountry(ByVal iCountryName As String)
        Dim i As Integer = gCountryView.Find(iCountryName)
        If i >= 0 Then
            Dim lRow As DataRowView = gCountryView.Item(i)
            cmbCountry.Text = CStr(lRow("Name"))
            txtFullName.Text = CStr(IIf(Not IsDBNull(lRow("FullName")), lRow("FullName").ToString, "Not known."))
            Dim lEmergencyNumber As String = CStr(IIf(Not IsDBNull(lRow("EmergencyNumbers")), lRow("EmergencyNumbers"), "Not known."))
            ' EmergencyNumbers holds "ambulance|fire|police". A value with no pipe, such as "112"
            ' or the "Not known." fallback, lands in all three boxes.
            Dim lEmergencyNumbers() As String = lEmergencyNumber.Split("|"c)
            txtAmbulance.Text = ""
            txtFire.Text = ""
            txtPolice.Text = ""
            If lEmergencyNumbers.Length > 1 Then
                txtAmbulance.Text = CStr(IIf(lEmergencyNumbers(0) <> "", lEmergencyNumbers(0), "Not known."))
                txtFire.Text = CStr(IIf(lEmergencyNumbers(1) <> "", lEmergencyNumbers(1), "Not known."))
                txtPolice.Text = CStr(IIf(lEmergencyNumbers(2) <> "", lEmergencyNumbers(2), "Not known."))
            Else
                txtAmbulance.Text = lEmergencyNumbers(0)
                txtFire.Text = lEmergencyNumbers(0)
                txtPolice.Text = lEmergencyNumbers(0)
            End If
            txtCurrency.Text = CStr(lRow("Currency"))
            txtRate.Text = CStr(lRow("Rate"))
            ' "-1" in both DSTStart and DSTEnd is the no-DST marker written by btnSave_Click.
            If lRow("DSTStart") = "-1" And lRow("DSTEnd") = "-1" Then
                chkDST.Checked = False
                SetDSTVisible(chkDST.Checked)
            Else
                chkDST.Checked = True
                SetDSTVisible(chkDST.Checked)
                'Start Time
                dtpStartTime.Value = CDate(Now.ToShortDateString & " " & CDate(lRow("DSTStartTime")).ToShortTimeString)
                nudOffSet.Value = CInt(lRow("DSTOffSet"))
                ' The month is set as text from MonthName so that it matches the list built in
                ' Load. It is set before the day because a month change rebinds cmbStartDay's list
                ' in cmbStartMonth_SelectedIndexChanged.
                Dim lDST As TimeCalculator.DayLightSaving = TimeCalculator.GetDayLightSaving(CStr(lRow("DSTStart")))
                cmbStartMonth.Text = MonthName(lDST.Month)
                cmbStartDay.Text = lDST.Day
                ' A numeric day is a fixed date, so the weekday is hidden. Any other day entry is
                ' one of the occurrence entries, which needs a weekday. The index is set after the
                ' day because the day handler resets it to 0.
                If IsNumeric(cmbStartDay.Text) Then
                    cmbStartDayofWeek.Visible = False
                    cmbStartDayofWeek.SelectedIndex = CInt(lDST.DayofWeek)
                Else
                    cmbStartDayofWeek.Visible = True
                    cmbStartDayofWeek.SelectedIndex = CInt(lDST.DayofWeek)
                End If
                'End Time
                dtpEndTime.Value = CDate(Now.ToShortDateString & " " & CDate(lRow("DSTEndTime")).ToShortTimeString)
                ' The same steps as the start rule, applied to the DSTEnd string.
                lDST = TimeCalculator.GetDayLightSaving(lRow("DSTEnd").ToString)
                cmbEndMonth.Text = MonthName(lDST.Month)
                cmbEndDay.Text = lDST.Day
                If IsNumeric(cmbEndDay.Text) Then
                    cmbEndDayofWeek.Visible = False
                    cmbEndDayofWeek.SelectedIndex = CInt(lDST.DayofWeek)
                Else
                    cmbEndDayofWeek.Visible = True
                    cmbEndDayofWeek.SelectedIndex = CInt(lDST.DayofWeek)
                End If
                cmbEndDayofWeek.SelectedIndex = CInt(lDST.DayofWeek)
            End If
            lRow = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Blanks the number, currency and rate boxes and shows the DST controls ticked. Country and
    ''' full name are left as they are.
    ''' </summary>
    Private Sub ClearstCountry()
        txtAmbulance.Text = ""
        txtFire.Text = ""
        txtPolice.Text = ""
        txtCurrency.Text = ""
        txtRate.Text = ""
        chkDST.Checked = True
        SetDSTVisible(chkDST.Checked)
    End Sub

    ''' <summary>
    ''' Shows or hides every DST label and input together. It also makes both day-of-week combos
    ''' visible, so any code that must hide them for a numeric day has to set that afterwards, as
    ''' ShowstCountry does.
    ''' </summary>
    Private Sub SetDSTVisible(ByVal iEnable As Boolean)
        lblOffSet.Visible = iEnable
        lblStartTime.Visible = iEnable
        lblStartMonth.Visible = iEnable
        lblStartDay.Visible = iEnable
        lblStartDayOfWeek.Visible = iEnable

        lblEndTime.Visible = iEnable
        lblEndMonth.Visible = iEnable
        lblEndDay.Visible = iEnable
        lblEndDayOfWeek.Visible = iEnable

        nudOffSet.Visible = iEnable

        dtpStartTime.Visible = iEnable
        cmbStartMonth.Visible = iEnable
        cmbStartDay.Visible = iEnable
        cmbStartDayofWeek.Visible = iEnable

        dtpEndTime.Visible = iEnable
        cmbEndMonth.Visible = iEnable
        cmbEndDay.Visible = iEnable
        cmbEndDayofWeek.Visible = iEnable
    End Sub

#End Region

#Region " Events "

    Private Sub frmstCountry_Activated(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.Activated

        Try
            Me.SuspendLayout()
            ' Centres pnlBack horizontally by gEarth's width. For example, a form Width of 600 and
            ' gEarth.Width of 400 give x = 100.
            pnlBack.Location = New System.Drawing.Point(CInt((Width - gEarth.Width) / 2), 0)
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frmstCountry_Closing(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try
            ' DataSet.HasChanges covers every pending edit made through SetCountry during this
            ' session. A failed save is reported, but the close is not cancelled.
            If gCountryView.Table.DataSet.HasChanges Then
                Country.Save(gCountryView)
                gHasChanges = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frmstCountry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cmbCountry.DropDownStyle = ComboBoxStyle.DropDownList
            ' The twelve names come from MonthName in the current culture. Index + 1 is the month
            ' number that btnSave_Click stores.
            Dim lMonth As New ArrayList
            lMonth.Add(MonthName(1))
            lMonth.Add(MonthName(2))
            lMonth.Add(MonthName(3))
            lMonth.Add(MonthName(4))
            lMonth.Add(MonthName(5))
            lMonth.Add(MonthName(6))
            lMonth.Add(MonthName(7))
            lMonth.Add(MonthName(8))
            lMonth.Add(MonthName(9))
            lMonth.Add(MonthName(10))
            lMonth.Add(MonthName(11))
            lMonth.Add(MonthName(12))
            ' Each combo gets its own copy so that bound combos do not share one list position and
            ' move together.
            cmbStartMonth.DataSource = lMonth.Clone
            cmbEndMonth.DataSource = lMonth.Clone
            cmbStartDayofWeek.DataSource = mDayodWeek.Clone
            cmbEndDayofWeek.DataSource = mDayodWeek.Clone
            cmbCountry.DropDownStyle = ComboBoxStyle.DropDownList
            cmbCountry.DisplayMember = "Name"
            cmbCountry.ValueMember = "Name"
            ' Binding and then setting Text selects the home country, which raises
            ' cmbCountry_SelectedIndexChanged and fills the fields.
            cmbCountry.DataSource = gCountryView
            cmbCountry.Text = gHomeCountry
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
        ' Runs after the Try block, so it is set even when binding fails.
        Menu = New MainMenu
    End Sub

    ''' <summary>
    ''' Rebuilds the start-day list. Indexes 0 to 3 are the four DayOccurance entries, followed by 1
    ''' to the number of days in the month for the current year. For example, February in a non-leap
    ''' year gives 4 + 28 = 32 entries.
    ''' </summary>
    Private Sub cmbStartMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStartMonth.SelectedIndexChanged
        Dim lDaysInMonth As Integer = System.DateTime.DaysInMonth(Now.Year, cmbStartMonth.SelectedIndex + 1)
        Dim lDays As New ArrayList
        lDays.Add(TimeCalculator.DayOccurance(0))
        lDays.Add(TimeCalculator.DayOccurance(1))
        lDays.Add(TimeCalculator.DayOccurance(2))
        lDays.Add(TimeCalculator.DayOccurance(3))
        For iDay As Integer = 1 To lDaysInMonth
            lDays.Add(iDay.ToString)
        Next
        cmbStartDay.DataSource = lDays
    End Sub

    Private Sub cmbStartDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStartDay.SelectedIndexChanged
        ' Indexes 0 to 3 are occurrence entries and need a weekday, which is reset to Sunday. The
        ' Visible test keeps the weekday combo hidden while DST is unticked.
        If cmbStartDay.Visible And cmbStartDay.SelectedIndex <= 3 Then
            cmbStartDayofWeek.Visible = True
            cmbStartDayofWeek.SelectedIndex = 0
        Else
            cmbStartDayofWeek.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The same list as for the start month, for the end rule.
    ''' </summary>
    Private Sub cmbEndMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEndMonth.SelectedIndexChanged
        Dim lDaysInMonth As Integer = System.DateTime.DaysInMonth(Now.Year, cmbEndMonth.SelectedIndex + 1)
        Dim lDays As New ArrayList
        lDays.Add(TimeCalculator.DayOccurance(0))
        lDays.Add(TimeCalculator.DayOccurance(1))
        lDays.Add(TimeCalculator.DayOccurance(2))
        lDays.Add(TimeCalculator.DayOccurance(3))
        For iDay As Integer = 1 To lDaysInMonth
            lDays.Add(iDay.ToString)
        Next
        cmbEndDay.DataSource = lDays
    End Sub

    Private Sub cmbEndDay_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEndDay.SelectedIndexChanged
        ' The same rule as for the start day.
        If cmbEndDay.Visible And cmbEndDay.SelectedIndex <= 3 Then
            cmbEndDayofWeek.Visible = True
            cmbEndDayofWeek.SelectedIndex = 0
        Else
            cmbEndDayofWeek.Visible = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Common.ApplyTrialLimitation("Trial version does not allow you to modify Country information.")

            ' A detached new row built from the fields. Country.SetCountry receives it together
            ' with the view.
            Dim lRow As DataRow = gCountryView.Table.NewRow
            With lRow
                .Item("Name") = cmbCountry.Text
                .Item("FullName") = txtFullName.Text
                .Item("EmergencyNumbers") = txtAmbulance.Text & "|" & txtFire.Text & "|" & txtPolice.Text
                .Item("Currency") = txtCurrency.Text
                .Item("Rate") = txtRate.Text
                If chkDST.Checked = True Then
                    ' For example, month index 3 (April), day "15" and weekday index 0 give
                    ' "4|15|0". For a numeric day, the weekday index is stored but its combo is
                    ' hidden.
                    .Item("DSTStart") = CStr(cmbStartMonth.SelectedIndex + 1) & "|" & cmbStartDay.Text & "|" & cmbStartDayofWeek.SelectedIndex
                    .Item("DSTStartTime") = dtpStartTime.Value.ToShortTimeString
                    .Item("DSTEnd") = CStr(cmbEndMonth.SelectedIndex + 1) & "|" & cmbEndDay.Text & "|" & cmbEndDayofWeek.SelectedIndex
                    .Item("DSTEndTime") = dtpEndTime.Value.ToShortTimeString
                    .Item("DSTOffSet") = nudOffSet.Value
                Else
                    ' "-1" in all five DST columns is the marker that ShowstCountry tests on
                    ' DSTStart and DSTEnd.
                    .Item("DSTStart") = "-1"
                    .Item("DSTStartTime") = "-1"
                    .Item("DSTEnd") = "-1"
                    .Item("DSTEndTime") = "-1"
                    .Item("DSTOffSet") = "-1"
                End If
            End With

            Country.SetCountry(lRow, gCountryView)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged
        Try
            ' Runs on every selection change, including the one caused by binding in Load.
            ShowstCountry(cmbCountry.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub chkDST_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDST.CheckStateChanged
        Try
            SetDSTVisible(chkDST.Checked)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtRate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRate.Validating
        Try
            ' Keeps focus in txtRate until IsNumeric accepts the text, which it judges by the
            ' current culture's number format.
            If IsNumeric(txtRate.Text) = False Then
                MessageBox.Show("Enter valide currency rate.", Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the DST period that the current on-screen rule gives around today, using GetDSTDate
    ''' for the current year and adjusting the year when the period spans New Year.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim lSDST As TimeCalculator.DayLightSaving = TimeCalculator.GetDayLightSaving(cmbStartMonth.SelectedIndex + 1 & "|" & cmbStartDay.Text & "|" & cmbStartDayofWeek.SelectedIndex)
        Dim lDST As String = TimeCalculator.GetDSTDate(lSDST, Now.Year)
        Dim lStartDST As Date = CDate(lDST & " " & Me.dtpStartTime.Value.ToShortTimeString)
        Dim lEDST As TimeCalculator.DayLightSaving = TimeCalculator.GetDayLightSaving(cmbEndMonth.SelectedIndex + 1 & "|" & cmbEndDay.Text & "|" & cmbEndDayofWeek.SelectedIndex)
        lDST = TimeCalculator.GetDSTDate(lEDST, Now.Year)
        Dim lEndDST As Date = CDate(lDST & " " & Me.dtpEndTime.Value.ToShortTimeString)
        ' A start on or after the end means the period crosses New Year. If today is before the
        ' end, the period began last year; otherwise it ends next year. For example, with a start
        ' in October and an end in April, today in February gives last October to this April.
        If lStartDST >= lEndDST Then
            If Now <= lEndDST Then
                lDST = TimeCalculator.GetDSTDate(lSDST, Now.Year - 1)
                lStartDST = CDate(lDST & " " & dtpStartTime.Value.ToShortTimeString)
            Else
                lDST = TimeCalculator.GetDSTDate(lEDST, Now.Year + 1)
                lEndDST = CDate(lDST & " " & dtpEndTime.Value.ToShortTimeString)
            End If
        End If
        MessageBox.Show("Start Date: " & lStartDST.ToString & vbNewLine & "End Date: " & lEndDST.ToString)
    End Sub

    Private Sub txtRate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRate.TextChanged

    End Sub

#End Region

End Class
