''' <summary>
''' Keeps the country lookup table in an XML file under the shared data directory and edits it
''' through a DataView. Load reads the file into a fresh dataset, Save writes the view's table back,
''' and SetCountry copies one row's fields onto the matching entry. SetCountry changes only memory,
''' so Save must follow for the edit to reach the file.
''' </summary>
Public Class Country
#Region "Properties"
    Public Shared ReadOnly Property Path() As String
        Get
            Path = Common.DataPath + "\lkCountry.dat"
        End Get
    End Property
#End Region
#Region "Methods"
    Public Shared Function Load() As DataSet
        Dim oDataSet As New TalsaTor.stCountry
        Try
            If IO.File.Exists(Path) Then
                Using strReader As New IO.StreamReader(Path)
                    ' ReadSchema uses the schema that Save writes. A missing file yields the empty
                    ' dataset, but a read error yields Nothing, so callers must handle both.
                    oDataSet.ReadXml(strReader, XmlReadMode.ReadSchema)
                End Using
            End If
            Return oDataSet
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Shared Function Save(ByVal iDataView As DataView) As Boolean
        Try
            ' AcceptChanges runs only after the write succeeds, so on failure the rows keep their
            ' pending state.
            iDataView.Table.WriteXml(Path, XmlWriteMode.WriteSchema)
            iDataView.Table.DataSet.AcceptChanges()
            Save = True
        Catch ex As Exception
            Save = False
        End Try
    End Function
    Public Shared Function SetCountry(ByVal iDataRow As DataRow, ByVal iDataView As DataView) As Integer
        iDataView.AllowNew = True
        iDataView.AllowEdit = True
        ' Find searches the view's sort key, so the view must be sorted on Name. Only an existing
        ' country is updated and no row is added; -1 means it was not found.
        Dim intIndex As Integer = iDataView.Find(iDataRow.Item(stCountry.Name).ToString)
        If intIndex >= 0 Then
            Dim oDataRowView As DataRowView = iDataView.Item(intIndex)
            oDataRowView.BeginEdit()
            oDataRowView(stCountry.Name) = iDataRow.Item(stCountry.Name).ToString
            oDataRowView(stCountry.FullName) = iDataRow.Item(stCountry.FullName).ToString
            oDataRowView(stCountry.Currency) = iDataRow.Item(stCountry.Currency).ToString
            oDataRowView(stCountry.Rate) = iDataRow.Item(stCountry.Rate).ToString
            oDataRowView(stCountry.EmergencyNumbers) = iDataRow.Item(stCountry.EmergencyNumbers).ToString
            oDataRowView(stCountry.DSTStartTime) = iDataRow.Item(stCountry.DSTStartTime).ToString
            oDataRowView(stCountry.DSTStart) = iDataRow.Item(stCountry.DSTStart).ToString
            oDataRowView(stCountry.DSTEnd) = iDataRow.Item(stCountry.DSTEnd).ToString
            oDataRowView(stCountry.DSTEndTime) = iDataRow.Item(stCountry.DSTEndTime).ToString
            ' Unlike the string columns, the offset must parse as an integer or this call throws.
            oDataRowView(stCountry.DSTOffSet) = Integer.Parse(CStr(iDataRow.Item(stCountry.DSTOffSet)))
            oDataRowView.EndEdit()
            oDataRowView = Nothing
            Return intIndex
        End If
        Return -1
    End Function
#End Region
End Class
