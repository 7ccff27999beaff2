' A form for viewing, adding, editing or deleting one notification for a named occasion, held as a
' row of a shared notification DataView. The caller sets the views, the home location, the
' occasion, the DML activity and the notify type before showing the form. Load uses the activity
' to set which buttons show and whether the occasion name can be edited, and uses the type to set
' the date and time picker formats. It then fills the controls from the row whose key matches the
' occasion. Save builds a detached row from the controls and passes it to
' NotificationList.SetNotification. Closing saves and synchronizes the view only when its DataSet
' has pending changes, and sets HasChanges for the caller to read afterwards.
Imports System.ComponentModel
Imports PocketPCLibrary

Public Class frmNotifyMe

    ''' <summary>
    ''' Bound to cmbCity (Name shown, UTC as value), and also passed to GetLocation and
    ''' NotificationList.Syncronize.
    ''' </summary>
    Private gCityView As DataView
    Private gCountryView As DataView
    ''' <summary>
    ''' Find is called on this view with an occasion ID, and DataView.Find searches the view's Sort
    ''' key, so the caller must sort the view by ID for lookups to work.
    ''' </summary>
    Private gNotificationView As DataView

    ''' <summary>
    ''' Supplies the default city name when the controls are cleared, and is the target location
    ''' when a one-time notification is converted to local time; it must be set before Load.
    ''' </summary>
    Private gHomeLocation As GEOCalculator.Location

    Private gOccasion As String

    ''' <summary>
    ''' Holds the trimmed occasion ID last saved in this form session, so that saving the same new
    ''' entry again in Insert mode passes the duplicate check; it is Nothing until the first save.
    ''' </summary>
    Private gLastEntry As String

    Private gDMLActivity As DMLActivity

    ''' <summary>
    ''' Set only by the Closing handler, and only after both the save and the synchronize succeed.
    ''' </summary>
    Private gHasChanges As Boolean
    ''' <summary>
    ''' Compared with NotificationType member names such as "Daily"; a value that matches none
    ''' leaves the pickers and day labels as the designer set them.
    ''' </summary>
    Private gNotifyType As String

    ''' <summary>
    ''' Set/Get value of notify type.
    ''' </summary>
    Public Property NotifyType() As String
        Get
            NotifyType = gNotifyType
        End Get
        Set(ByVal Value As String)
            gNotifyType = Value
        End Set
    End Property

    ''' <summary>
    ''' Set/Get view of cities.
    ''' </summary>
    Public Property CityView() As DataView
        Get
            CityView = gCityView
        End Get
        Set(ByVal Value As DataView)
            gCityView = Value
        End Set
    End Property

    ''' <summary>
    ''' Set/Get view of countries.
    ''' </summary>
    Public Property CountryView() As DataView
        Get
            CountryView = gCountryView
        End Get
        Set(ByVal Value As DataView)
            gCountryView = Value
        End Set
    End Property

    ''' <summary>
    ''' Set/Get view of notifications.
    ''' </summary>
    Public Property NotificationView() As DataView
        Get
            NotificationView = gNotificationView
        End Get
        Set(ByVal Value As DataView)
            gNotificationView = Value
        End Set
    End Property

    ''' <summary>
    ''' Set/Get home location.
    ''' </summary>
    Public Property HomeLocation() As GEOCalculator.Location
        Get
            HomeLocation = gHomeLocation
        End Get
        Set(ByVal Value As GEOCalculator.Location)
            gHomeLocation = Value
        End Set
    End Property

    ''' <summary>
    ''' Set/Get occasion name.
    ''' </summary>
    Public Property Occasion() As String
        Get
            Occasion = gOccasion
        End Get
        Set(ByVal Value As String)
            gOccasion = Value
        End Set
    End Property

    ''' <summary>
    ''' Set/Get DML activity.
    ''' </summary>
    Public Property DMLActivity() As DMLActivity
        Get
            DMLActivity = gDMLActivity
        End Get
        Set(ByVal Value As DMLActivity)
            gDMLActivity = Value
        End Set
    End Property

    ''' <summary>
    '''  Get value indicating changes has been made in the list.
    ''' </summary>
    Public ReadOnly Property HasChanges() As Boolean
        Get
            ' Meant to be read by the caller after the form has closed.
            HasChanges = gHasChanges
        End Get
    End Property

#Region "Private methods"
    ''' <summary>
    ''' Shows notification list.
    ''' </summary>
    Private Sub ShowNotificationList(ByVal iID As String)

        Dim RowIndex As Integer
        Dim NotifyTime As Date
        Dim rowView As DataRowView

        ' Get Index of notification list.
        RowIndex = gNotificationView.Find(iID)

        ' Find returns -1 when no row has this ID, and then the controls are reset to the defaults
        ' for a new entry.
        If RowIndex >= 0 Then
            rowView = gNotificationView.Item(RowIndex)

            Me.txtOccasion.Text = rowView.Item("ID")
            Me.txtType.Text = rowView.Item("Type")

            If (Me.txtType.Text = NotificationType.Daily.ToString) Then
                ' Only Daily rows carry meaningful Days; every other type blanks the day labels
                ' with CLR_DAY_STRING.
                SetDayString(rowView.Item("Days").ToString, lblMonday, lblTuesday, lblWednesday, lblThursday, lblFriday, lblSaturday, lblSunday)
            Else
                SetDayString(CLR_DAY_STRING, lblMonday, lblTuesday, lblWednesday, lblThursday, lblFriday, lblSaturday, lblSunday)
            End If
            Me.cmbCity.Text = rowView.Item("City")
            ' Joins the date part of the Date column and the time part of the Time column through
            ' short strings and parses the result, so seconds are dropped. Both pickers get the
            ' same value, and each shows only its own part through its CustomFormat.
            NotifyTime = CDate(CDate(rowView.Item("Date")).ToShortDateString + " " + CDate(rowView.Item("Time")).ToShortTimeString)
            Me.dtpDate.Value = NotifyTime
            Me.dtpTime.Value = NotifyTime
            ' A DBNull in Active makes this cast throw, and the Try of the calling handler reports
            ' it.
            chkActive.Checked = CType(rowView.Item("Active"), Boolean)
            Me.txtDescription.Text = rowView.Item("Description")
            rowView = Nothing
        Else ' Clear the control.
            ClearNotificationList()
        End If

    End Sub
    ''' <summary>
    ''' Show notification list for the row index.
    ''' </summary>
    Private Sub ShowNotificationList(ByVal iRowIndex As Integer)

        Dim NotifyTime As Date
        Dim rowView As DataRowView

        ' Unlike the ID overload, a negative index leaves the controls unchanged instead of
        ' clearing them; the index comes from NotificationList.SetNotification.
        If iRowIndex >= 0 Then
            rowView = gNotificationView.Item(iRowIndex)

            Me.txtOccasion.Text = rowView.Item("ID")
            Me.txtType.Text = rowView.Item("Type")
            Me.cmbCity.Text = rowView.Item("City")

            If (Me.txtType.Text = NotificationType.Daily.ToString) Then
                SetDayString(rowView.Item("Days").ToString, lblMonday, lblTuesday, lblWednesday, lblThursday, lblFriday, lblSaturday, lblSunday)
            Else
                SetDayString(CLR_DAY_STRING, lblMonday, lblTuesday, lblWednesday, lblThursday, lblFriday, lblSaturday, lblSunday)
            End If

            NotifyTime = CDate(CDate(rowView.Item("Date")).ToShortDateString + " " + CDate(rowView.Item("Time")).ToShortTimeString)
            Me.dtpDate.Value = NotifyTime
            Me.dtpTime.Value = NotifyTime
            chkActive.Checked = CType(rowView.Item("Active"), Boolean)
            Me.txtDescription.Text = rowView.Item("Description")
            rowView = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Clears notification information from the control.
    ''' </summary>
    Private Sub ClearNotificationList()
        Me.txtOccasion.Text = ""
        Me.txtType.Text = Me.gNotifyType
        ' Assigning Text to the combo selects the bound city with that name, if there is one;
        ' gHomeLocation must not be Nothing here.
        Me.cmbCity.Text = Me.gHomeLocation.Name
        Me.dtpDate.Value = Now
        Me.dtpTime.Value = Now
        Me.chkActive.Checked = True
        Me.txtDescription.Text = ""
    End Sub
#End Region

    Private Sub frmNotifyMe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Me.SuspendLayout()

            ' Centers the panel horizontally on each activation; for example, a form width of 240
            ' and a panel width of 200 give x = 20, and an odd difference is rounded by the
            ' Integer conversion.
            Me.pnlBack.Location = New Point(CType((Me.Width - Me.pnlBack.Width) / 2, Integer), 0)

            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmNotifyMe_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Me.SuspendLayout()

            ' Runs Save before Syncronize. If either throws, the error is shown, HasChanges stays
            ' False, and the form still closes because e.Cancel is never set.
            If gNotificationView.Table.DataSet.HasChanges() Then
                NotificationList.Save(gNotificationView)
                NotificationList.Syncronize(gNotificationView, gCountryView, gCityView, gHomeLocation)
                Me.gHasChanges = True
            End If

            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmNotifyMe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Me.dtpDate.Format = DateTimePickerFormat.Custom
            Me.dtpTime.Format = DateTimePickerFormat.Custom

            ' DisplayMember and ValueMember are set before DataSource, so the binding uses them at
            ' once; SelectedValue later returns the city's UTC value for the new row.
            Me.cmbCity.DisplayMember = "Name"
            Me.cmbCity.ValueMember = "UTC"
            Me.cmbCity.DataSource = gCityView

            Me.txtType.ReadOnly = True

            Select Case gDMLActivity
                ' None is view-only: the editing panel is disabled and Save and Delete are hidden.
                Case DMLActivity.None
                    Me.txtOccasion.Text = gOccasion
                    Me.btnDelete.Visible = False
                    Me.btnSave.Visible = False

                    Me.txtOccasion.Enabled = True
                    Me.pnlBack.Enabled = False

                Case DMLActivity.Insert
                    Me.txtOccasion.Text = gOccasion
                    ' In Insert mode the second button clears the controls instead of deleting;
                    ' btnDelete_Click chooses its action from this caption.
                    Me.btnDelete.Text = "&Clear"

                    Me.txtOccasion.Enabled = True
                    Me.txtType.Text = Me.gNotifyType

                Case DMLActivity.Update
                    Me.txtOccasion.Text = gOccasion

                    ' In Update and Delete modes the occasion name is locked, because it is the
                    ' key used to find, replace and delete the row.
                    Me.txtOccasion.Enabled = False
                    Me.btnDelete.Text = "&Delete"

                Case DMLActivity.Delete
                    Me.txtOccasion.Text = gOccasion

                    Me.txtOccasion.Enabled = False
                    Me.btnDelete.Text = "&Delete"
            End Select


            Select Case gNotifyType
                Case NotificationType.OneTime.ToString
                    Me.dtpDate.Visible = True
                    EnableDayLable(False)
                    Me.dtpDate.CustomFormat = "MMM/dd/yyyy"
                    Me.dtpTime.CustomFormat = "hh:mm tt"

                ' Daily hides the date picker and starts the day labels at SELECT_DAY_STRING; if
                ' an existing row is found, ShowNotificationList then replaces these with the
                ' row's Days.
                Case NotificationType.Daily.ToString
                    Me.dtpDate.Visible = False
                    SetDayString(SELECT_DAY_STRING, lblMonday, lblTuesday, lblWednesday, lblThursday, lblFriday, lblSaturday, lblSunday)
                    EnableDayLable(True)
                    Me.dtpTime.CustomFormat = "hh:mm tt"

                Case NotificationType.Yearly.ToString
                    Me.dtpDate.Visible = True
                    EnableDayLable(False)
                    ' Yearly shows only the month and day, because the year does not matter for a
                    ' yearly occasion.
                    Me.dtpDate.CustomFormat = "MMM/dd"
                    Me.dtpTime.CustomFormat = "hh:mm tt"

            End Select
            ' Shows the existing row for the occasion, or resets the controls when a new name has
            ' no row.
            ShowNotificationList(Me.txtOccasion.Text)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        ' Placed outside the Try, so the empty menu is set even when loading fails.
        Me.Menu = New MainMenu

    End Sub

    Private Sub lblDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblWednesday.Click, lblTuesday.Click, lblThursday.Click, lblSunday.Click, lblSaturday.Click, lblMonday.Click, lblFriday.Click
        Try
            ' Selection is kept only in the label's BackColor, and any color other than
            ' DAY_SELECT_COLOR counts as unselected, so the first click on a day selects it.
            If CType(sender, LinkLabel).BackColor = DAY_SELECT_COLOR Then
                CType(sender, LinkLabel).BackColor = DAY_UNSELECT_COLOR
            Else
                CType(sender, LinkLabel).BackColor = DAY_SELECT_COLOR
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub EnableDayLable(ByVal iEnable As Boolean)
        Me.lblSunday.Visible = iEnable
        Me.lblMonday.Visible = iEnable
        Me.lblTuesday.Visible = iEnable
        Me.lblWednesday.Visible = iEnable
        Me.lblThursday.Visible = iEnable
        Me.lblFriday.Visible = iEnable
        Me.lblSaturday.Visible = iEnable
    End Sub

    Private Sub txtOccasion_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOccasion.Validating
        Try
            ' Counts the untrimmed text; cancelling keeps focus in the box until the name is 32
            ' characters or fewer.
            If Me.txtOccasion.Text.Length > 32 Then
                MessageBox.Show("City/Area name should not be greater then 32 characters, try again...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                e.Cancel = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim newRow As DataRow
        Dim NotifyTime As Date

        Try
            If Me.gDMLActivity = DMLActivity.Insert Then
                ' Applied only when adding, with the current number of rows in the view.
                ApplyTrialLimitation(gNotificationView.Count, "Trial version only allow you to add three notification.")
            End If

            If Me.txtOccasion.Text.Length > 0 Then
                ' NewRow creates a detached row with the table's schema; it is not added to the
                ' table here, and SetNotification decides whether to insert it or replace a row.
                newRow = gNotificationView.Table.NewRow
                With newRow
                    .Item("ID") = Me.txtOccasion.Text.Trim
                    .Item("Type") = gNotifyType
                    .Item("Category") = Category.NotifyMe
                    .Item("City") = Me.cmbCity.Text
                    .Item("UTC") = Me.cmbCity.SelectedValue

                    ' The same string round trip as in ShowNotificationList, so the stored Time
                    ' has no seconds.
                    NotifyTime = CDate(Me.dtpDate.Value.ToShortDateString + " " + Me.dtpTime.Value.ToShortTimeString)
                    .Item("Date") = CDate(NotifyTime.ToShortDateString)
                    .Item("Time") = CDate(NotifyTime.ToShortTimeString)

                    'Validate if the notification is in future
                    If Me.txtType.Text.ToLower = NotificationType.OneTime.ToString.ToLower Then
                        ' Get the equivalent time for the one time occassion
                        NotifyTime = GetLocalTime(GetLocation(gCountryView, gCityView, Me.cmbCity.Text, NotifyTime), gHomeLocation, NotifyTime)

                        If NotifyTime <= Now Then
                            ' The exception is caught below and its message shown, and the row is
                            ' never passed to SetNotification.
                            Throw New Exception("Entered Date/Time {local value: " + NotifyTime.ToShortDateString + " " + NotifyTime.ToShortTimeString + "} is less than current local date/time, try again...")
                        End If
                    End If

                    .Item("Active") = Me.chkActive.Checked
                    If Me.txtType.Text.ToLower = NotificationType.Daily.ToString.ToLower Then
                        .Item("Days") = GetDayString(lblMonday, lblTuesday, lblWednesday, lblThursday, lblFriday, lblSaturday, lblSunday)
                    Else
                        ' Types other than Daily store the cleared day string, so the days are
                        ' ignored for them.
                        .Item("Days") = CLR_DAY_STRING
                    End If
                    .Item("Description") = Me.txtDescription.Text
                End With
                ' VB's Or evaluates all three tests. For example, the first Insert save of
                ' "Birthday" is new and sets gLastEntry; a second save finds IsNewEntry False but
                ' matches gLastEntry, so it overwrites the row. Any other name that already exists
                ' is rejected, while Update mode always overwrites.
                If NotificationList.IsNewEntry(newRow, gNotificationView) Or _
                    (gDMLActivity <> DMLActivity.Insert) Or _
                    IsUpdatingNewEntry(Me.txtOccasion.Text, Me.gLastEntry) Then
                    ' SetNotification returns the row index, which the Integer overload uses to
                    ' show the stored values.
                    ShowNotificationList(NotificationList.SetNotification(newRow, gNotificationView))
                    Me.gLastEntry = Me.txtOccasion.Text.Trim
                Else
                    MessageBox.Show("Occasion already exist, try again...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End If
            Else
                MessageBox.Show("Occasion should not be empty, try again...", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Me.txtOccasion.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Function IsUpdatingNewEntry(ByVal iNewEntry As String, ByVal iLastEntry As String) As Boolean
        ' String.Equals is ordinal and case-sensitive, and it returns False while iLastEntry is
        ' still Nothing.
        If iNewEntry.Equals(iLastEntry) Then
            IsUpdatingNewEntry = True
        Else
            IsUpdatingNewEntry = False
        End If
    End Function

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim res As DialogResult

        Try
            ' The caption set in Load decides the action: "&Delete" in Update and Delete modes,
            ' and "&Clear" in Insert mode.
            If Me.btnDelete.Text = "&Delete" Then
                ' Defaults to No, so pressing Enter does not delete.
                res = MessageBox.Show("Are you sure to delete?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If res = DialogResult.Yes Then
                    ' An index of zero or more counts as success. Closing the form then raises the
                    ' Closing handler, which saves the deletion because the DataSet now has
                    ' changes.
                    If NotificationList.DeleteNotification(Me.txtOccasion.Text, gNotificationView) >= 0 Then
                        Me.Close()
                    Else
                        MessageBox.Show("Unable to to delete.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    End If
                End If
            Else
                ClearNotificationList()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class
