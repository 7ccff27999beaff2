''' <summary>
''' Stand-in for the Pocket PC library's licence class. It keeps the stored key and the
''' installation date in a file beside the program, and it refuses every key: no key is valid here.
''' </summary>
Public Class license
    ''' <summary>
    ''' What InstallationDate reads until one is stored: TalsaTor's "never set" date.
    ''' </summary>
    Private Shared ReadOnly NEVER_SET As New Date(2003, 9, 17)
    Private Const DATE_FORMAT As String = "yyyy-MM-dd"

    Public Property ProductID As String

    Private Shared ReadOnly Property StorePath() As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "license.dat")
        End Get
    End Property

    Public Property licenseKey() As String
        Get
            Return ReadStore()(0)
        End Get
        Set(ByVal Value As String)
            WriteStore(Value, ReadStore()(1))
        End Set
    End Property

    Public Property InstallationDate() As Date
        Get
            Dim lDate As String = ReadStore()(1)
            If lDate = "" Then Return NEVER_SET
            Return Date.ParseExact(lDate, DATE_FORMAT, Globalization.CultureInfo.InvariantCulture)
        End Get
        Set(ByVal Value As Date)
            WriteStore(ReadStore()(0), Value.ToString(DATE_FORMAT, Globalization.CultureInfo.InvariantCulture))
        End Set
    End Property

    ''' <summary>
    ''' No licence server can be reached from here, so every key is refused.
    ''' </summary>
    Public Function Validate(ByVal iKey As String) As Boolean
        Return False
    End Function

    Private Shared Function ReadStore() As String()
        If IO.File.Exists(StorePath) Then
            Dim lLines() As String = IO.File.ReadAllLines(StorePath)
            If lLines.Length = 2 Then Return lLines
        End If
        Return New String() {"", ""}
    End Function

    Private Shared Sub WriteStore(ByVal iKey As String, ByVal iDate As String)
        IO.File.WriteAllLines(StorePath, New String() {iKey, iDate})
    End Sub
End Class
