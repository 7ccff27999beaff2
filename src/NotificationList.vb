''' <summary>
''' Persists notifications as an XML file and edits them through a DataView keyed on ID. Load and
''' Save move the table between file and memory. IsNewEntry, SetNotification and DeleteNotification
''' look rows up with Find, so they need the view sorted on ID. Syncronize recomputes each row's
''' firing time for the home location through TimeCalculator and then accepts all changes on the
''' dataset. GetTime works on its own and moves a time into the next day.
''' </summary>
Public Class NotificationList
#Region "Properties"
    Public Shared ReadOnly Property Path() As String
        Get
            Path = Common.DataPath + "\NotificationList.dat"
        End Get
    End Property
#End Region
#Region "Methods"
    ''' <summary>
    ''' Returns a time later than now and within the next day, keeping the clock time. Example at
    ''' 10:00 today: 09:00 three days ago is not later than now, so it becomes 09:00 tomorrow. 15:00
    ''' five days ahead is more than a day away, so it becomes 15:00 today, which is still later
    ''' than now.
    ''' </summary>
    Public Shared Function GetTime(ByVal iNotificationTime As DateTime) As DateTime
        Dim dtmTime As DateTime
        dtmTime = iNotificationTime
        If dtmTime <= Now Then
            ' Date and time are rebuilt through short date and time strings in the current
            ' culture. Seconds are dropped wherever the culture's short time pattern leaves them
            ' out.
            dtmTime = Convert.ToDateTime(Now.AddDays(1).ToShortDateString + " " + dtmTime.ToShortTimeString)
        End If
        ' Reached only when the time is more than a day ahead. This includes a past time whose
        ' clock time is later than now, which the step above pushed to tomorrow.
        If dtmTime > Now.AddDays(1) Then
            dtmTime = Convert.ToDateTime(Now.ToShortDateString + " " + dtmTime.ToShortTimeString)
            If dtmTime <= Now Then
                dtmTime = Convert.ToDateTime(Now.AddDays(1).ToShortDateString + " " + dtmTime.ToShortTimeString)
            End If
        End If
        GetTime = dtmTime
    End Function
    Public Shared Function Load() As DataSet
        Dim oDataSet As New trNotification
        Try
            If IO.File.Exists(Path) Then
                ' Neither this read nor Save passes an XML mode, so the file holds data only. The
                ' columns come from the trNotification dataset itself.
                oDataSet.ReadXml(Path)
            End If
            Return oDataSet
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Shared Function Save(ByVal iDataView As DataView) As Boolean
        Try
            iDataView.Table.WriteXml(Path)
            iDataView.Table.DataSet.AcceptChanges()
            Save = True
        Catch ex As Exception
            Save = False
        End Try
    End Function
    Public Shared Function IsNewEntry(ByVal iDataRow As DataRow, ByVal iDataView As DataView) As Boolean
        ' A blank ID never counts as new, so no row is treated as addable without an ID.
        If iDataRow.Item(trNotification.ID).ToString = "" Then
            Return False
        End If
        Dim intIndex As Integer = iDataView.Find(iDataRow.Item(trNotification.ID).ToString)
        If intIndex < 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Adds or updates a row by ID. A blank ID returns -1 before anything else, an unknown ID
    ''' appends a row, and a known ID overwrites that row's fields. The result is the row's index in
    ''' the view.
    ''' </summary>
    Public Shared Function SetNotification(ByVal iDataRow As DataRow, ByVal iDataView As DataView) As Integer
        iDataView.AllowNew = True
        iDataView.AllowEdit = True
        If iDataRow.Item(trNotification.ID).ToString = "" Then
            Return -1
        End If
        Dim intIndex As Integer = iDataView.Find(iDataRow.Item(trNotification.ID).ToString)
        If intIndex < 0 Then
            ' AddNew starts a pending row that joins the view only when EndEdit commits it.
            Dim oDataRowView As DataRowView = iDataView.AddNew
            oDataRowView(trNotification.ID) = iDataRow.Item(trNotification.ID).ToString
            oDataRowView(trNotification.Type) = iDataRow.Item(trNotification.Type).ToString
            ' Category goes through CInt, so a non-numeric value throws here; the other fields are
            ' copied as strings.
            oDataRowView(trNotification.Category) = CInt(iDataRow.Item(trNotification.Category))
            oDataRowView(trNotification.City) = iDataRow.Item(trNotification.City).ToString
            oDataRowView(trNotification.UTC) = iDataRow.Item(trNotification.UTC).ToString
            oDataRowView(trNotification.Days) = iDataRow.Item(trNotification.Days).ToString
            oDataRowView(trNotification.NotifyDate) = iDataRow.Item(trNotification.NotifyDate).ToString
            oDataRowView(trNotification.NotifyTime) = iDataRow.Item(trNotification.NotifyTime).ToString
            oDataRowView(trNotification.Active) = iDataRow.Item(trNotification.Active).ToString
            oDataRowView(trNotification.Description) = iDataRow.Item(trNotification.Description).ToString
            oDataRowView.EndEdit()
            oDataRowView = Nothing
            ' The index is looked up again because the sorted view places the committed row by its
            ' ID, not at the end.
            intIndex = iDataView.Find(iDataRow.Item(trNotification.ID).ToString)
            Return intIndex
        Else
            Dim oDataRowView As DataRowView = iDataView.Item(intIndex)
            oDataRowView.BeginEdit()
            oDataRowView(trNotification.ID) = iDataRow.Item(trNotification.ID).ToString
            oDataRowView(trNotification.Type) = iDataRow.Item(trNotification.Type).ToString
            oDataRowView(trNotification.Category) = CInt(iDataRow.Item(trNotification.Category))
            oDataRowView(trNotification.City) = iDataRow.Item(trNotification.City).ToString
            oDataRowView(trNotification.UTC) = iDataRow.Item(trNotification.UTC).ToString
            oDataRowView(trNotification.Days) = iDataRow.Item(trNotification.Days).ToString
            oDataRowView(trNotification.NotifyDate) = iDataRow.Item(trNotification.NotifyDate).ToString
            oDataRowView(trNotification.NotifyTime) = iDataRow.Item(trNotification.NotifyTime).ToString
            oDataRowView(trNotification.Active) = iDataRow.Item(trNotification.Active).ToString
            oDataRowView(trNotification.Description) = iDataRow.Item(trNotification.Description).ToString
            oDataRowView.EndEdit()
            oDataRowView = Nothing
            Return intIndex
        End If
    End Function
    ''' <summary>
    ''' Only NotifyDateTime, NotifyLocalDate and NotifyLocalTime are written. The stored date, time
    ''' and city are read but never changed.
    ''' </summary>
    Public Shared Sub Syncronize(ByVal iNotificationView As DataView, ByVal iCountryView As DataView, ByVal iCityView As DataView, ByVal iHomeLocation As PocketPCLibrary.GEOCalculator.Location)
        iNotificationView.AllowNew = True
        iNotificationView.AllowEdit = True
        Dim intCount As Integer = iNotificationView.Count
        Dim odtmNotifyTime As DateTime
        For intIndex As Integer = 0 To intCount - 1
            Dim oDataRowView As DataRowView = iNotificationView.Item(intIndex)
            oDataRowView.BeginEdit()
            ' Type is compared case-insensitively with the names of
            ' TimeCalculator.NotificationType.
            Select Case oDataRowView(trNotification.Type).ToString.ToLower
                Case TimeCalculator.NotificationType.Daily.ToString.ToLower
                    ' Daily rows take today's date with the stored time, and only the resulting
                    ' time is written to NotifyDateTime.
                    odtmNotifyTime = CDate(Now.ToShortDateString + " " + CDate(oDataRowView(trNotification.NotifyTime).ToString).ToShortTimeString)
                    ' The row's City, with the country and city views, is passed to
                    ' TimeCalculator.GetLocation. GetLocalTime's result for that location and
                    ' iHomeLocation replaces the time.
                    odtmNotifyTime = TimeCalculator.GetLocalTime(TimeCalculator.GetLocation(iCountryView, iCityView, CStr(oDataRowView(trNotification.City)), odtmNotifyTime), iHomeLocation, odtmNotifyTime)
                    oDataRowView(trNotification.NotifyDateTime) = odtmNotifyTime.ToShortTimeString
                Case TimeCalculator.NotificationType.Yearly.ToString.ToLower
                    odtmNotifyTime = CDate(oDataRowView(trNotification.NotifyDate))
                    ' The stored date is moved into the current year by the year difference.
                    ' AddYears turns 29 February into 28 February in a common year.
                    odtmNotifyTime = CDate(odtmNotifyTime.AddYears(Now.Year - odtmNotifyTime.Year).ToShortDateString + " " + CDate(oDataRowView(trNotification.NotifyTime)).ToShortTimeString)
                    ' If this year's occurrence has already passed, next year's is used instead.
                    If odtmNotifyTime < Now Then
                        odtmNotifyTime = odtmNotifyTime.AddYears(1)
                    End If
                    odtmNotifyTime = TimeCalculator.GetLocalTime(TimeCalculator.GetLocation(iCountryView, iCityView, CStr(oDataRowView(trNotification.City)), odtmNotifyTime), iHomeLocation, odtmNotifyTime)
                    oDataRowView(trNotification.NotifyDateTime) = odtmNotifyTime.ToShortDateString + " " + odtmNotifyTime.ToShortTimeString
                Case TimeCalculator.NotificationType.OneTime.ToString.ToLower
                    ' One-time rows keep their stored date and only join it with the stored time.
                    odtmNotifyTime = CDate(CDate(oDataRowView(trNotification.NotifyDate)).ToShortDateString + " " + CDate(oDataRowView(trNotification.NotifyTime)).ToShortTimeString)
                    odtmNotifyTime = TimeCalculator.GetLocalTime(TimeCalculator.GetLocation(iCountryView, iCityView, CStr(oDataRowView(trNotification.City)), odtmNotifyTime), iHomeLocation, odtmNotifyTime)
                    oDataRowView(trNotification.NotifyDateTime) = odtmNotifyTime.ToShortDateString + " " + odtmNotifyTime.ToShortTimeString
            End Select
            ' The result is split into a date and a time. CDate of a time-only string gives that
            ' time on the default date.
            oDataRowView(trNotification.NotifyLocalDate) = CDate(odtmNotifyTime.ToShortDateString)
            oDataRowView(trNotification.NotifyLocalTime) = CDate(odtmNotifyTime.ToShortTimeString)
            oDataRowView.EndEdit()
            oDataRowView = Nothing
        Next
        ' Accepts changes on the whole dataset, so these recalculated fields, and any other
        ' pending edits, no longer show as modified.
        iNotificationView.Table.DataSet.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Returns the deleted row's former index, or -1 for a blank ID or one not in the view. Find
    ''' needs the view sorted on ID.
    ''' </summary>
    Public Shared Function DeleteNotification(ByVal iID As String, ByVal iDataView As DataView) As Integer
        Dim intIndex As Integer
        If iID = "" Then
            Return -1
        Else
            intIndex = iDataView.Find(iID)
            If intIndex >= 0 Then iDataView.Delete(intIndex)
            Return intIndex
        End If
    End Function
#End Region
End Class
