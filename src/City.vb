' Keeps the city lookup table in an XML file that includes its schema, and edits it through a
' DataView. Load reads the file and Save writes the view's underlying table back; both use the
' same Path. Delete and SetCity locate rows with DataView.Find, which matches the view's sort key,
' so callers must sort the view by Name. The row indexes they return are positions in the view.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Data

Public Class City

    Public Shared ReadOnly Property Path() As String
        Get
            ' The file sits in the shared data folder, so Load and Save always read and write the
            ' same file.
            Path = Common.DataPath & "\lkCity.dat"
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty set when the file is missing and Nothing on any error, so callers must
    ''' check for Nothing before binding.
    ''' </summary>
    Public Shared Function Load() As DataSet

        Load = Nothing
        ' Load the data from file if the file exists
        Dim lstCity As New stCity
        Try
            If IO.File.Exists(Path) Then
                Dim sr As New System.IO.StreamReader(Path)
                Try

                    ' ReadSchema applies the schema that Save wrote with WriteSchema, so column
                    ' types survive the round trip.
                    lstCity.ReadXml(sr, XmlReadMode.ReadSchema)

                Catch ex As Exception
                    Return Nothing

                Finally
                    ' Runs even on the early Return above, so the file handle is always released.
                    sr.Close()
                End Try
            End If
            Return lstCity
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Shared Function Save(ByVal iDataView As DataView) As Boolean

        Dim iDataTable As DataTable

        ' Save data to file
        Save = False
        Try
            ' Writes the whole underlying table, including rows that the view's filter hides.
            iDataTable = iDataView.Table
            iDataTable.WriteXml(Path, XmlWriteMode.WriteSchema)
            ' Accepting only after a successful write keeps row changes pending if WriteXml
            ' throws, and then Save returns False.
            iDataTable.DataSet.AcceptChanges()
            Save = True
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Returns -1 for an empty ID or no match; otherwise returns the index the deleted row had,
    ''' which is no longer valid.
    ''' </summary>
    Public Shared Function Delete(ByVal iID As String, ByVal iDataView As DataView) As Integer

        If iID = "" Then
            Return -1
        End If

        Dim iRowIndex As Integer
        iRowIndex = iDataView.Find(iID)
        If iRowIndex >= 0 Then iDataView.Delete(iRowIndex)

        Return iRowIndex
    End Function


    Public Shared Function SetCity(ByVal iDataRow As DataRow, ByVal iDataView As DataView) As Integer
        ' Without these, AddNew or BeginEdit could be rejected on a read-only view.
        iDataView.AllowNew = True
        iDataView.AllowEdit = True
        Dim iRowIndex As Integer 'Represents the DataView index of the city record that will be set by this function
        iRowIndex = iDataView.Find(iDataRow.Item("Name").ToString)
        Dim iDataRowView As DataRowView
        If iRowIndex < 0 Then
            iDataRowView = iDataView.AddNew
            'Begin edit
            iDataRowView.Item("Name") = iDataRow.Item("Name").ToString
            iDataRowView.Item("CountryName") = iDataRow.Item("CountryName").ToString
            iDataRowView.Item("Latitude") = iDataRow.Item("Latitude").ToString
            iDataRowView.Item("Longitude") = iDataRow.Item("Longitude").ToString
            iDataRowView.Item("UTC") = iDataRow.Item("UTC").ToString
            iDataRowView.Item("DST") = iDataRow.Item("DST").ToString
            iDataRowView.Item("AirportCode") = iDataRow.Item("AirportCode").ToString
            iDataRowView.Item("DialPrefix") = iDataRow.Item("DialPrefix").ToString
            iDataRowView.Item("AreaCode") = iDataRow.Item("AreaCode").ToString

            'End edit
            iDataRowView.EndEdit()
            iDataRowView = Nothing

            ' EndEdit sorts the new row into place, so its index must be looked up again.
            iRowIndex = iDataView.Find(iDataRow.Item("Name").ToString)

            Return iRowIndex
        Else
            iDataRowView = iDataView.Item(iRowIndex)
            'Begin edit
            iDataRowView.BeginEdit()

            iDataRowView.Item("Name") = iDataRow.Item("Name").ToString
            iDataRowView.Item("CountryName") = iDataRow.Item("CountryName").ToString
            iDataRowView.Item("Latitude") = iDataRow.Item("Latitude").ToString
            iDataRowView.Item("Longitude") = iDataRow.Item("Longitude").ToString
            iDataRowView.Item("UTC") = iDataRow.Item("UTC").ToString
            iDataRowView.Item("DST") = iDataRow.Item("DST").ToString
            iDataRowView.Item("AirportCode") = iDataRow.Item("AirportCode").ToString
            iDataRowView.Item("DialPrefix") = iDataRow.Item("DialPrefix").ToString
            iDataRowView.Item("AreaCode") = iDataRow.Item("AreaCode").ToString

            'End edit
            iDataRowView.EndEdit()
            iDataRowView = Nothing
            ' The Name is unchanged, so the row keeps this index.
            Return iRowIndex
        End If
    End Function

End Class
