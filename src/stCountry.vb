''' <summary>
''' Defines a dataset with a single country table whose column names are public constants. Country
''' reads and writes rows through these names. The constructor builds the table, so each instance
''' starts with the schema and no rows. Name is the unique key and Status is a Boolean that defaults
''' to True. Most string columns default to an empty string, while Currency, Rate and DSTOffSet have
''' no default and stay DBNull until set.
''' </summary>
Public Class stCountry
    Inherits DataSet
#Region "Constants"
    ''' <summary>
    ''' Each constant serves as both column name and caption, so renaming one changes the element
    ''' names that WriteXml produces.
    ''' </summary>
    Public Const TableName As String = "stCountry"
    Public Const Name As String = "Name"
    Public Const FullName As String = "FullName"
    Public Const Currency As String = "Currency"
    Public Const Rate As String = "Rate"
    ''' <summary>
    ''' Country.SetCountry does not copy Language, OtherInfo, Status or Remarks, so updates through
    ''' it keep their existing values.
    ''' </summary>
    Public Const Language As String = "Language"
    Public Const OtherInfo As String = "OtherInfo"
    Public Const EmergencyNumbers As String = "EmergencyNumbers"
    Public Const DSTStart As String = "DSTStart"
    Public Const DSTStartTime As String = "DSTStartTime"
    Public Const DSTEnd As String = "DSTEnd"
    Public Const DSTEndTime As String = "DSTEndTime"
    Public Const DSTOffSet As String = "DSTOffSet"
    Public Const Status As String = "Status"
    Public Const Remarks As String = "Remarks"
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
            .MaxLength = 40
            ' A duplicate Name throws a ConstraintException, and a name over 40 characters throws
            ' on assignment. Country.SetCountry relies on Name being unique so that Find returns a
            ' single row.
            .Unique = True
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = FullName
            .Caption = FullName
            .DataType = GetType(System.String)
            .MaxLength = 200
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Currency
            .Caption = Currency
            .DataType = GetType(System.String)
            ' Currency is the only string column with no DefaultValue, so a new row holds DBNull
            ' here until it is set.
            .MaxLength = 100
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Rate
            .Caption = Rate
            ' Rate is a Double. Country.SetCountry assigns it as a string, which the column
            ' converts on assignment and rejects if it is not numeric.
            .DataType = GetType(System.Double)
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Language
            .Caption = Language
            .DataType = GetType(System.String)
            .MaxLength = 255
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = OtherInfo
            .Caption = OtherInfo
            .DataType = GetType(System.String)
            .MaxLength = 50
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = EmergencyNumbers
            .Caption = EmergencyNumbers
            .DataType = GetType(System.String)
            .MaxLength = 100
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DSTStart
            .Caption = DSTStart
            ' DST start and end dates and times are free text of up to 50 characters, and nothing
            ' here checks their format.
            .DataType = GetType(System.String)
            .MaxLength = 50
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DSTStartTime
            .Caption = DSTStartTime
            .DataType = GetType(System.String)
            .MaxLength = 50
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DSTEnd
            .Caption = DSTEnd
            .DataType = GetType(System.String)
            .MaxLength = 50
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DSTEndTime
            .Caption = DSTEndTime
            .DataType = GetType(System.String)
            .MaxLength = 50
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = DSTOffSet
            .Caption = DSTOffSet
            ' DSTOffSet is an integer with no default, which is why Country.SetCountry parses it
            ' before assigning.
            .DataType = GetType(System.Int32)
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Status
            .Caption = Status
            .DataType = GetType(System.Boolean)
            ' Status is the only Boolean column, and new rows start with it set to True.
            .DefaultValue = True
        End With
        oDataTable.Columns.Add(oDataColumn)
        oDataColumn = New DataColumn
        With oDataColumn
            .ColumnName = Remarks
            .Caption = Remarks
            .DataType = GetType(System.String)
            .MaxLength = 200
            .DefaultValue = ""
        End With
        oDataTable.Columns.Add(oDataColumn)
        Me.Tables.Add(oDataTable)
    End Sub
#End Region
End Class
