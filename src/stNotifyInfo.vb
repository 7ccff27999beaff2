''' <summary>
''' Builds a DataSet holding one table, named by TABLENAME, with three string columns: Day, Time and
''' Description. Each column defaults to an empty string. The public constants act as both column
''' name and caption, so callers can address the columns without literal strings.
''' </summary>
Public Class stNotifyInfo
    Inherits DataSet

    Public Const TABLENAME As String = "trNotifyInfo"


    Public Const DAY As String = "Day"
    Public Const TIME As String = "Time"
    Public Const DESCRIPTION As String = "Description"


    Sub New()
        BuildDataTables()
    End Sub

    Private Sub BuildDataTables()

        Dim Column As DataColumn
        Dim Table As New DataTable(TABLENAME)

        ' Day Column
        Column = New DataColumn
        Column.ColumnName = DAY
        Column.Caption = DAY
        Column.DataType = GetType(System.String)
        Column.DefaultValue = ""
        ' MaxLength makes the table reject a Day value longer than three characters; Description
        ' below is limited to 20.
        Column.MaxLength = 3
        Table.Columns.Add(Column)

        ' Time Column
        Column = New DataColumn
        Column.ColumnName = TIME
        Column.Caption = TIME
        Column.DataType = GetType(System.String)
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        ' Description Column
        Column = New DataColumn
        Column.ColumnName = DESCRIPTION
        Column.Caption = DESCRIPTION
        Column.DataType = GetType(System.String)
        Column.MaxLength = 20
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        Me.Tables.Add(Table)
    End Sub

End Class
