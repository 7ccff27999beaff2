''' <summary>
''' Defines the schema for stored notifications: the constructor builds one DataTable named by
''' TableName and adds it to this DataSet, with one column per constant below. Each constant serves
''' as both column name and caption. String columns default to an empty string and carry length
''' limits, while the Date columns and Category have no default and stay DBNull until set. Active
''' defaults to True.
''' </summary>
Public Class trNotification
    Inherits DataSet

    Public Const TableName As String = "trNotification"

    Public Const ID As String = "ID"
    Public Const Type As String = "Type"
    Public Const Category As String = "Category"
    Public Const City As String = "City"
    Public Const UTC As String = "UTC"
    Public Const Days As String = "Days"
    ''' <summary>
    ''' The constant names differ from the stored column names: NotifyDate is the "Date" column and
    ''' NotifyTime is "Time", while the local variants are "LocalDate" and "LocalTime".
    ''' </summary>
    Public Const NotifyDate As String = "Date"
    Public Const NotifyTime As String = "Time"
    Public Const NotifyLocalDate As String = "LocalDate"
    Public Const NotifyLocalTime As String = "LocalTime"
    Public Const NotifyDateTime As String = "NotifyDateTime"
    Public Const Description As String = "Description"
    Public Const Active As String = "Active"

    Sub New()
        BuildDataTables()
    End Sub

    Private Sub BuildDataTables()

        Dim Column As DataColumn
        Dim Table As New DataTable(TableName)

        ' ID Column
        Column = New DataColumn
        Column.ColumnName = ID
        Column.Caption = ID
        Column.DataType = GetType(String)
        Column.MaxLength = 32
        ' ID must be unique within the table, and because it defaults to an empty string, a second
        ' row added without an ID breaks the constraint and is rejected.
        Column.Unique = True
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        ' Type Column
        Column = New DataColumn
        Column.ColumnName = Type
        Column.Caption = Type
        Column.DataType = GetType(String)
        ' Sixteen characters covers every NotificationType name that TimeCalculator.Type lists as
        ' text.
        Column.MaxLength = 16
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        ' Notifiaction Category
        Column = New DataColumn
        Column.ColumnName = Category
        Column.Caption = Category
        ' An Integer column with no default, so it can hold a TimeCalculator.Category value and
        ' reads as DBNull when left unset.
        Column.DataType = GetType(Integer)
        Table.Columns.Add(Column)

        ' City
        Column = New DataColumn
        Column.ColumnName = trNotification.City
        Column.Caption = trNotification.City
        Column.DataType = GetType(String)
        Column.MaxLength = 32
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        ' UTC
        Column = New DataColumn
        Column.ColumnName = UTC
        Column.Caption = UTC
        Column.DataType = GetType(String)
        Column.MaxLength = 6
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        'Days
        Column = New DataColumn
        Column.ColumnName = Days
        Column.Caption = Days
        Column.DataType = GetType(String)
        Column.MaxLength = 21
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        'date
        Column = New DataColumn
        Column.ColumnName = NotifyDate
        Column.Caption = NotifyDate
        ' The Date-typed columns have no default, so rows must set them or readers must handle
        ' DBNull.
        Column.DataType = GetType(Date)
        Table.Columns.Add(Column)

        'time
        Column = New DataColumn
        Column.ColumnName = NotifyTime
        Column.Caption = NotifyTime
        Column.DataType = GetType(Date)
        Table.Columns.Add(Column)

        'Local date
        Column = New DataColumn
        Column.ColumnName = NotifyLocalDate
        Column.Caption = NotifyLocalDate
        Column.DataType = GetType(Date)
        Table.Columns.Add(Column)

        'Local time
        Column = New DataColumn
        Column.ColumnName = NotifyLocalTime
        Column.Caption = NotifyLocalTime
        Column.DataType = GetType(Date)
        Table.Columns.Add(Column)

        'date & time
        Column = New DataColumn
        Column.ColumnName = NotifyDateTime
        Column.Caption = NotifyDateTime
        ' Unlike the Date-typed columns above, this is text, so a combined date and time stored
        ' here is kept as formatted text of up to 50 characters.
        Column.DataType = GetType(String)
        Column.MaxLength = 50
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        ' Description
        Column = New DataColumn
        Column.ColumnName = Description
        Column.Caption = Description
        Column.DataType = GetType(String)
        Column.MaxLength = 50
        Column.DefaultValue = ""
        Table.Columns.Add(Column)

        'Active
        Column = New DataColumn
        Column.ColumnName = Active
        Column.Caption = Active
        Column.DataType = GetType(Boolean)
        ' New rows start active unless Active is set to False.
        Column.DefaultValue = True
        Table.Columns.Add(Column)
        Me.Tables.Add(Table)
    End Sub

End Class
