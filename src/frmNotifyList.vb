' Lists Category 2 notification rows of one chosen type in a grid, sorted by occasion, date/time
' or city, and opens the frmNotifyMe dialog to add or edit them. The caller sets the table, views
' and home location through the properties before the form loads. Load passes them to Syncronize,
' fills both combo boxes and restores the type and sort choice last saved under the form's title.
' Each combo change rebuilds a filtered, sorted DataView for the grid, and each dialog that
' reports changes refreshes the view and sets HasChanges. Closing saves the two combo texts again
' only when they differ from what Load restored.
Imports PocketPCLibrary
Public Class frmNotifyList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private gCountryView As DataView
    Private gCityView As DataView
    ''' <summary>
    ''' Must be set before Load runs, because Load reads its DefaultView and every list view and
    ''' dialog view is built over this table.
    ''' </summary>
    Private gNotificationTable As DataTable
    Private gHomeLocation As GEOCalculator.Location
    Private gHasChanges As Boolean

#Region "Properties"
    Public Property CountryView() As DataView
        Get
            Return gCountryView
        End Get
        Set(ByVal Value As DataView)
            gCountryView = Value
        End Set
    End Property

    Public Property CityView() As DataView
        Get
            Return gCityView
        End Get
        Set(ByVal Value As DataView)
            gCityView = Value
        End Set
    End Property

    Public Property HomeLocation() As GEOCalculator.Location
        Get
            Return gHomeLocation
        End Get
        Set(ByVal Value As GEOCalculator.Location)
            gHomeLocation = Value
        End Set
    End Property

    Public Property NotificationTable() As DataTable
        Get
            Return gNotificationTable
        End Get
        Set(ByVal Value As DataTable)
            gNotificationTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class resets the flag, so once any dialog reports changes it stays True for
    ''' the life of the form.
    ''' </summary>
    Public ReadOnly Property HasChanges() As Boolean
        Get
            Return gHasChanges
        End Get
    End Property
#End Region

#Region " Event Procedures "
    Private Sub frmNotifyList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try

            Me.SuspendLayout()
            ' Centres the panel horizontally at the top, e.g. a 240-wide form and a 220-wide panel
            ' give X = 10; the grid is then stretched to the panel's bottom.
            pnlBack.Location = New Point((Me.Width - pnlBack.Width) / 2, 0)
            pnlBack.Height = Me.Height
            dtgNotificationList.Height = pnlBack.Height - dtgNotificationList.Location.Y
            Me.ResumeLayout()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmNotifyList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Dim Preserve As NotifyList
            ' NotifyList is a structure, so the With block fills the local copy that is compared
            ' and saved below.
            With Preserve
                .Type = cmbType.Text
                .SortBy = cmbSortBy.Text
            End With
            ' Structure Equals compares the field values, so an unchanged type and sort order
            ' causes no write.
            If Not Preserve.Equals(gPreserve) Then
                SerializeObject(Me.Text, Preserve, GetType(NotifyList))
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmNotifyList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim SortBy() As String = New String() {"Occasion", "Date/Time", "City/Area"}
            Dim DeserializedObject As Object

            Call Syncronize(gNotificationTable.DefaultView, gCountryView, gCityView, gHomeLocation)
            ' Binding the combo can raise SelectedIndexChanged before cmbSortBy has a value;
            ' RefreshListView then matches no sort case and binds an empty view.
            cmbType.DataSource = TimeCalculator.Type
            cmbSortBy.DataSource = SortBy

            ' Settings are keyed by the form's title; when nothing is stored, an empty NotifyList
            ' with Nothing fields is used.
            DeserializedObject = DeserializeObject(Me.Text, GetType(NotifyList))
            If DeserializedObject Is Nothing Then
                gPreserve = New NotifyList
            Else
                gPreserve = CType(DeserializedObject, NotifyList)
            End If

            ' Saved choices are applied only when both fields were stored; setting each Text fires
            ' its SelectedIndexChanged and rebuilds the list.
            If Not gPreserve.Type Is Nothing And Not gPreserve.SortBy Is Nothing Then
                cmbType.Text = gPreserve.Type
                cmbSortBy.Text = gPreserve.SortBy
            End If

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Try
            RefreshListView()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbSortBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortBy.SelectedIndexChanged
        Try
            RefreshListView()
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Private & Methods "
    Private Sub RefreshListView()
        ' Without a table, this view stays empty and is what the grid gets if the sort text
        ' matches none of the cases below.
        Dim List As New DataView
        With Me
            ' The cases are the lowercased entries of the SortBy array filled in Load.
            Select Case .cmbSortBy.Text.ToLower
                Case "occasion"
                    ' Quotes in the type are doubled for the row filter, so a type Bob's becomes
                    ' Type='Bob''s' inside Category=2 and Type='...'.
                    List = New DataView(.gNotificationTable, "Category=2 and Type='" & .cmbType.Text.Replace("'", "''") & "'", "ID", DataViewRowState.CurrentRows)
                Case "date/time"
                    ' Daily rows are ordered by LocalTime alone; every other type sorts by
                    ' LocalDate and then LocalTime.
                    If .cmbType.Text = TimeCalculator.NotificationType.Daily.ToString Then
                        List = New DataView(.gNotificationTable, "Category=2 and Type='" & .cmbType.Text.Replace("'", "''") & "'", "LocalTime", DataViewRowState.CurrentRows)
                    Else
                        List = New DataView(.gNotificationTable, "Category=2 and Type='" & .cmbType.Text.Replace("'", "''") & "'", "LocalDate,LocalTime", DataViewRowState.CurrentRows)
                    End If
                Case "city/area"
                    List = New DataView(gNotificationTable, "Category=2 and Type='" & .cmbType.Text.Replace("'", "''") & "'", "City", DataViewRowState.CurrentRows)
            End Select
            .dtgNotificationList.DataSource = List
        End With
    End Sub

    Private Sub dtgNotificationList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgNotificationList.DoubleClick
        Try
            CallNotifyEntryForm(DMLActivity.Update)

        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Try
            CallNotifyEntryForm(DMLActivity.Insert)
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnuUpdate_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate_Delete.Click
        Try
            CallNotifyEntryForm(DMLActivity.Update)
        Catch Ex As Exception
            MessageBox.Show(Ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the dialog was shown and False when the warning was shown instead; the
    ''' callers here ignore the result.
    ''' </summary>
    Private Function CallNotifyEntryForm(ByVal iDMLActivity As DMLActivity) As Boolean
        ' The dialog gets Category 2 rows of every type; an update needs a row of the type shown.
        Dim NotificationView As New DataView(gNotificationTable, "Category=2", "ID", DataViewRowState.CurrentRows)
        ' Update and Delete need at least one row in the grid's current view, while Insert always
        ' opens the dialog.
        If iDMLActivity = DMLActivity.Insert Or CType(dtgNotificationList.DataSource, DataView).Count > 0 Then
            Dim ShowDlg As New frmNotifyMe
            With ShowDlg
                .Text = "Notify Me"
                .CityView = gCityView
                .CountryView = gCountryView
                .HomeLocation = gHomeLocation
                .NotifyType = cmbType.Text
                .NotificationView = NotificationView
                'Depends on the DML Activity, the Occasion should be set.
                Select Case iDMLActivity
                    Case DMLActivity.None
                        ' The occasion passed to the dialog is the text of column 0 in the grid's
                        ' current row.
                        .Occasion = dtgNotificationList.Item(dtgNotificationList.CurrentCell.RowNumber, 0).ToString
                    Case DMLActivity.Insert
                        ' An empty occasion is passed for a new entry.
                        .Occasion = ""
                    Case DMLActivity.Update
                        .Occasion = dtgNotificationList.Item(dtgNotificationList.CurrentCell.RowNumber, 0).ToString
                    Case DMLActivity.Delete
                        .Occasion = dtgNotificationList.Item(dtgNotificationList.CurrentCell.RowNumber, 0).ToString
                End Select
                .DMLActivity = iDMLActivity
            End With

            ' The form's title is blank while the dialog is open and afterwards takes whatever
            ' title the dialog ends with.
            Me.Text = ""
            ShowDlg.ShowDialog()
            Me.Text = ShowDlg.Text

            ' The list is rebuilt only when the dialog reports changes, so rows it added or edited
            ' show under the current type and sort.
            If ShowDlg.HasChanges Then
                RefreshListView()
                gHasChanges = True
            End If
            ShowDlg.Dispose()
            Return True
        Else
            MessageBox.Show("There is no record to show, update or delete.", _
                            Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
    End Function
#End Region

    ''' <summary>
    ''' Holds the type and sort texts that Closing serializes and Load reads back.
    ''' </summary>
    Public Structure NotifyList
        Public Type As String
        Public SortBy As String
    End Structure
    ''' <summary>
    ''' Holds the values restored in Load, which Closing compares against to decide whether to save.
    ''' </summary>
    Private gPreserve As NotifyList
End Class
