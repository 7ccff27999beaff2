''' <summary>
''' Defines a dataset with a single city table whose column names are public constants, so other
''' code can index rows through them. The constructor builds the table, so each instance starts with
''' the schema and no rows. Name is the unique key. String columns default to an empty string, while
''' the numeric columns have no default and stay DBNull until set.
''' </summary>
Public Class stCity
    Inherits DataSet
#Region "Constants"
    ''' <summary>
    ''' TableName is also the DataTable's name, so Tables(stCity.TableName) finds the table.
    ''' </summary>
    Public Const TableName As String = "stCity"
    Public Const Name As String = "Name"
    Public Const CountryName As String = "CountryName"
    Public Const Longitude As String = "Longitude"
    Public Const Latitude As String = "Latitude"
    Public Const UTC As String = "UTC"
    Public Const AirportCode As String = "AirportCode"
    Public Const DialPrefix As String = "DialPrefix"
    Public Const AreaCode As String = "AreaCode"
    Public Const DST As String = "DST"
#End Region
#Region "Constructor"
    Public Sub New()
        BuildDataTables()
    End Sub
#End Region
#Region "Methods"
    Private Sub BuildDataTables()
        Dim oDataTable As New DataTable(TableName)
        Dim oDataColumn As DataColumn
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Name
            .Caption = Name
            .DataType = GetType(System.String)
            .MaxLength = 50
            ' Unique adds a constraint, so a second row with the same Name throws a
            ' ConstraintException. MaxLength makes an assignment longer than 50 characters throw.
            .Unique = True
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = CountryName
            .Caption = CountryName
            .DataType = GetType(System.String)
            .MaxLength = 40
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Longitude
            .Caption = Longitude
            .DataType = GetType(System.Double)
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Latitude
            .Caption = Latitude
            .DataType = GetType(System.Double)
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = UTC
            .Caption = UTC
            .DataType = GetType(System.String)
            ' UTC is held as text of up to six characters rather than as a number.
            .MaxLength = 6
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = AirportCode
            .Caption = AirportCode
            .DataType = GetType(System.String)
            .MaxLength = 5
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DialPrefix
            .Caption = DialPrefix
            .DataType = GetType(System.Int32)
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = AreaCode
            .Caption = AreaCode
            .DataType = GetType(System.Int32)
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DST
            .Caption = DST
            ' DST is an integer here, whereas the country table keeps its DST dates and times as
            ' strings.
            .DataType = GetType(System.Int32)
        End With
        oDataTable.Columns.Add(oDataColumn)
        Me.Tables.Add(oDataTable)
    End Sub
#End Region
End Class
