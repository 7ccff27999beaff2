' Shared helpers for the whole application: licence and trial state, paths under the application's
' Data folder, XML persistence of objects, encoding of weekday selections into text, and GDI
' drawing of analogue clocks, a 24-hour daylight dial, a compass and text. CheckVersionType (or
' ShowLicenesScreen) sets gIsTrialVersion and gInstallationDate, and ApplyTrialLimitation and
' IsVersionValid only read them, so the licence check must run before either is used. Every dial
' routine converts a clockwise angle from north into a screen point through GetPoint, subtracting
' it from NORTH_ANGLE. SerializeObject and DeserializeObject share GetFileName, so an object saved
' under a name is read back under the same name.
Option Explicit On

Imports PocketPCLibrary
Imports PocketPCLibrary.GEOCalculator
Imports PocketPCLibrary.Utility

Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Xml
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Drawing

Public Module Common

#Region " Variables & Properties "
#Region " Globals & Address "
    ''' <summary>
    ''' Set by CheckVersionType or ShowLicenesScreen and measured against TRIAL_PERIOD by
    ''' IsVersionValid.
    ''' </summary>
    Public gInstallationDate As Date
    ''' <summary>
    ''' Stays False until the licence routines run; while True, ApplyTrialLimitation throws and
    ''' IsVersionValid starts counting trial days.
    ''' </summary>
    Public gIsTrialVersion As Boolean
    Public gPnlsize As Size

    Public Structure Address
        Public Country As String
        Public City As String
    End Structure
#End Region

#Region " Constants "
    ''' <summary>
    ''' Messages meant to be passed to ApplyTrialLimitation; TRAIL_SELECTION matches the index &gt;=
    ''' 3 test there, which allows indexes 0 to 2.
    ''' </summary>
    Public Const TRAIL_OPERATION As String = "You can not perform this operation in trial version."
    Public Const TRAIL_SELECTION As String = "You can only view information for first three Country/Cities."

    Public Const PRODUCT_ID As String = "SCVEUT1E"
    ''' <summary>
    ''' Marker compared with the licence's stored installation date, parsed with the en-US culture;
    ''' an exact match is read as "never set" and replaced with today's date.
    ''' </summary>
    Public Const INSTALLATION_DATE As String = "9/17/2003"
    Public Const ONE_SECOND As Short = 1000

    Public ME_DEF_WIDTH As Integer
    Public ME_DEF_HEIGHT As Integer

    Public Const ENGLISH_FONT As String = "Times New Roman"
    Public Const ARABIC_FONT As String = "Courier New"

    Public Const LS As Short = 12
    Public Const CR As Char = "|"c

    Public Const HEADER As Integer = 14
    Public Const SUB_HEADER As Integer = 12
    Public Const SUB_SUB_HEADER As Integer = 9
    ''' <summary>
    ''' SUB_HEADER also serves as the fixed 12-pixel line step in the multi-line WriteString
    ''' functions.
    ''' </summary>
    Public Const NORMAL As Integer = 8

    ''' <summary>
    ''' Text forms of the seven-field weekday string that GetDayString builds; "0" means unselected
    ''' and "-1" selected, because CInt(True) is -1 in Visual Basic.
    ''' </summary>
    Public Const CLR_DAY_STRING As String = "0|0|0|0|0|0|0"
    Public Const SELECT_DAY_STRING As String = "-1|-1|-1|-1|-1|-1|-1"

    ''' <summary>
    ''' Trial length in days, added to gInstallationDate in IsVersionValid.
    ''' </summary>
    Private Const TRIAL_PERIOD As Short = 7
    ''' <summary>
    ''' Screen angle of 12 o'clock / north in GetPoint's counter-clockwise-from-east system;
    ''' subtracting a clockwise angle from it gives a clock or compass direction.
    ''' </summary>
    Private Const NORTH_ANGLE As Short = 90

    ''' <summary>
    ''' These are fields, not constants, so they must be given distinct values before GetDayString
    ''' or SetDayString run, since both routines read selection only through these colours.
    ''' </summary>
    Public DAY_SELECT_COLOR As Color
    Public DAY_UNSELECT_COLOR As Color

    ''' <summary>
    ''' Drawing resources that must be loaded before use; SetLargeClock draws gEarthClock directly
    ''' and fails if it is Nothing.
    ''' </summary>
    Public gEarth As Bitmap
    Public gEarthClock As Bitmap
    Public gLargeClock As Bitmap
    Public gSmallClock As Bitmap
#End Region

#Region " Enums "
    Enum DMLActivity As Short
        None
        Insert
        Update
        Delete
    End Enum
#End Region

#Region " Version Based Properties "
    ''' <summary>
    ''' Path of a fixed-name file in the Data folder, built like GetFileName but with its own
    ''' extension.
    ''' </summary>
    Public ReadOnly Property SaltIVFilePath() As String
        Get
            Return String.Concat(DataPath, "\Rijndael.Dat")
        End Get
    End Property
    ''' <summary>
    ''' Folder holding the running assembly; every data path below is built from it.
    ''' </summary>
    Public ReadOnly Property CodeBase() As String
        Get
            Return System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        End Get
    End Property
    Public ReadOnly Property DataPath() As String
        Get
            Return String.Concat(CodeBase, "\Data")
        End Get
    End Property
    ''' <summary>
    ''' Maps a logical object name to its storage file, e.g. "Cities" becomes
    ''' &lt;CodeBase&gt;\Data\Cities.dat; both XML routines use it.
    ''' </summary>
    Public ReadOnly Property GetFileName(ByVal Name As String) As String
        Get
            Return String.Concat(DataPath, "\", Name, ".dat")
        End Get
    End Property
    Public ReadOnly Property TrialName() As String
        Get
            Return String.Concat(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, " [Trial]")
        End Get
    End Property
    Public ReadOnly Property Name() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Name
        End Get
    End Property
    ''' <summary>
    ''' Holds only the major and minor parts of the assembly version, joined with a dot; build and
    ''' revision are dropped.
    ''' </summary>
    Public ReadOnly Property Version() As String
        Get
            Dim lVersion As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Major.ToString
            lVersion &= "."
            lVersion &= System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.Minor.ToString
            Return lVersion
        End Get
    End Property
    Public ReadOnly Property CultureInfo() As String
        Get
            Return System.Reflection.Assembly.GetExecutingAssembly.GetName.CultureInfo.EnglishName
        End Get
    End Property
    ''' <summary>
    ''' Contains "|" so that the multi-line WriteString functions break it onto two lines.
    ''' </summary>
    Public ReadOnly Property Copyright() As String
        Get
            Return "Copyright© MidaNor Technology Corporation |2004-2005. All rights reserved"
        End Get
    End Property
    Public ReadOnly Property TradeMark() As String
        Get
            Return "PelbeDex® is a registered trademark of |MidaNor Technology Corporation"
        End Get
    End Property
    Public ReadOnly Property Company() As String
        Get
            Return "MidaNor Technology Corp."
        End Get
    End Property
    Public ReadOnly Property Description() As String
        Get
            Return "Thank you for using TalsaTor. The Conversion of time between two time zones and determination of Sun Rise/Set, Mid Day, Morning/Evening Twilight and Day hours times and direction between two City/Area is a difficult and lengthy process." & vbCrLf & "We try our best to calculate these information as precise as possible, all calculations are done on the basis of Country and City/Area data that can be modified through Country or City/Area forms." & vbCrLf & "We appreciate your comments and suggestion to make this application accurate and user friendly, For any question or sugestion please feel free to contact us at: comments@mail.example."
        End Get
    End Property
    Public ReadOnly Property Product() As String
        Get
            Return "TalsaTor"
        End Get
    End Property
#End Region
#End Region

#Region " Day Month Years - String "
    ''' <summary>
    ''' Encodes seven weekday labels as "Sun|Mon|Tue|Wed|Thu|Fri|Sat", Sunday first even though the
    ''' parameters start with Monday. A label counts as selected only if its BackColor equals
    ''' DAY_SELECT_COLOR, giving "-1", or else "0"; so Sunday and Tuesday selected gives
    ''' "-1|0|-1|0|0|0|0". SetDayString reads the same order back.
    ''' </summary>
    Public Function GetDayString( _
    ByVal lblMonday As System.Windows.Forms.LinkLabel, _
    ByVal lblTuesday As System.Windows.Forms.LinkLabel, _
    ByVal lblWednesday As System.Windows.Forms.LinkLabel, _
    ByVal lblThursday As System.Windows.Forms.LinkLabel, _
    ByVal lblFriday As System.Windows.Forms.LinkLabel, _
    ByVal lblSaturday As System.Windows.Forms.LinkLabel, _
    ByVal lblSunday As System.Windows.Forms.LinkLabel) As String

        Dim lMonday As String
        Dim lTuesday As String
        Dim lWedneday As String
        Dim lThursday As String
        Dim lFriday As String
        Dim lSaturday As String
        Dim lSunday As String

        lMonday = CInt(lblMonday.BackColor.Equals(DAY_SELECT_COLOR)).ToString
        lTuesday = CInt(lblTuesday.BackColor.Equals(DAY_SELECT_COLOR)).ToString
        lWedneday = CInt(lblWednesday.BackColor.Equals(DAY_SELECT_COLOR)).ToString
        lThursday = CInt(lblThursday.BackColor.Equals(DAY_SELECT_COLOR)).ToString
        lFriday = CInt(lblFriday.BackColor.Equals(DAY_SELECT_COLOR)).ToString
        lSaturday = CInt(lblSaturday.BackColor.Equals(DAY_SELECT_COLOR)).ToString
        lSunday = CInt(lblSunday.BackColor.Equals(DAY_SELECT_COLOR)).ToString

        ' Assigning to the function name sets the return value; field order here must match the
        ' indexes used in SetDayString.
        GetDayString = String.Concat(lSunday, "|", lMonday, "|", lTuesday, "|", lWedneday, "|", lThursday, "|", lFriday, "|", lSaturday)

    End Function
    ''' <summary>
    ''' Reverse of GetDayString: field 0 is Sunday through field 6 is Saturday. Only an exact "0"
    ''' unselects, so "-1", "1" or any other text selects the day. The string must hold at least
    ''' seven "|"-separated fields or indexing throws; extra fields are ignored.
    ''' </summary>
    Public Sub SetDayString( _
    ByVal iDayString As String, _
   ByRef lblMonday As System.Windows.Forms.LinkLabel, _
    ByRef lblTuesday As System.Windows.Forms.LinkLabel, _
    ByRef lblWednesday As System.Windows.Forms.LinkLabel, _
    ByRef lblThursday As System.Windows.Forms.LinkLabel, _
    ByRef lblFriday As System.Windows.Forms.LinkLabel, _
    ByRef lblSaturday As System.Windows.Forms.LinkLabel, _
    ByRef lblSunday As System.Windows.Forms.LinkLabel)

        Dim lDaysString() As String
        lDaysString = iDayString.Split("|"c)

        If lDaysString(0) = "0" Then
            lblSunday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblSunday.BackColor = DAY_SELECT_COLOR
        End If
        If lDaysString(1) = "0" Then
            lblMonday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblMonday.BackColor = DAY_SELECT_COLOR
        End If
        If lDaysString(2) = "0" Then
            lblTuesday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblTuesday.BackColor = DAY_SELECT_COLOR
        End If
        If lDaysString(3) = "0" Then
            lblWednesday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblWednesday.BackColor = DAY_SELECT_COLOR
        End If
        If lDaysString(4) = "0" Then
            lblThursday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblThursday.BackColor = DAY_SELECT_COLOR
        End If
        If lDaysString(5) = "0" Then
            lblFriday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblFriday.BackColor = DAY_SELECT_COLOR
        End If
        If lDaysString(6) = "0" Then
            lblSaturday.BackColor = DAY_UNSELECT_COLOR
        Else
            lblSaturday.BackColor = DAY_SELECT_COLOR
        End If
    End Sub
#End Region

#Region " Object Deserialization & Serialization "
    ''' <summary>
    ''' Writes iObj as XML to the file for ObjectName, creating or overwriting it. iType must be the
    ''' object's type for XmlSerializer. The Data folder is not created here, so the write fails if
    ''' it is missing. The writer is closed in Finally even if serialization throws.
    ''' </summary>
    Public Sub SerializeObject(ByVal ObjectName As String, ByVal iObj As Object, ByVal iType As Type)

        Dim lSerializer As New Xml.Serialization.XmlSerializer(iType)
        Dim lWriter As IO.StreamWriter

        lWriter = New System.IO.StreamWriter(GetFileName(ObjectName))
        Try
            lSerializer.Serialize(lWriter, iObj)
        Finally
            lWriter.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Reads back what SerializeObject wrote under the same name and type. Returns Nothing when the
    ''' file does not exist, so callers must test for Nothing before casting. Errors from bad XML
    ''' are not caught; they propagate after the stream is closed.
    ''' </summary>
    Public Function DeserializeObject(ByVal ObjectName As String, ByVal iType As Type) As Object

        Dim lSerializer As New Xml.Serialization.XmlSerializer(iType)
        Dim lObject As Object
        Dim lFileName As String

        lFileName = GetFileName(ObjectName)
        If System.IO.File.Exists(lFileName) Then
            Dim lStream As New System.IO.FileStream(lFileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                lObject = lSerializer.Deserialize(lStream)
            Finally
                lStream.Close()
            End Try
            Return lObject
        End If
        Return Nothing
    End Function
#End Region

#Region " Set clock "

  ''' <summary>
  ''' Draws clock hands on a face centred in the clock rectangle at iLocation. The radius is a
  ''' quarter of the clock width; e.g. width 80 gives radius 20, face 19 (CInt of 19.05), minute
  ''' hand about 18.2, hour hand about 15.4 and hub 2. Drawing order is face, then minute and hour
  ''' hands, then hub, so the hub covers where the hands meet.
  ''' </summary>
  Public Sub SetClockTime(ByVal iTime As System.DateTime, _
                ByVal iLocation As Point, _
                ByVal iClockSize As Size, _
                ByVal iHourPen As Pen, ByVal iMinutePen As Pen, _
                ByVal iGraphics As Graphics)

    Dim lBackShade As New SolidBrush(Color.White)
    Dim lRadian As Double
    Dim lAngle As Double
    Dim lCenter As Point
    Dim lArcRadius As Double
    Dim lBorderRadius As Double
    Dim lPoint As Point

    lCenter = New Point(CInt(iLocation.X + iClockSize.Width / 2), CInt(iLocation.Y + iClockSize.Height / 2))
    lArcRadius = iClockSize.Width / 4
    lBorderRadius = lArcRadius / 8
    DrawFillCircle(lCenter, CInt(lArcRadius / 1.05), lBackShade, iGraphics)


    ' Six degrees per whole minute, so the minute hand jumps once a minute; at :15 the angle is 90
    ' and GetPoint(90 - 90) points east, i.e. at 3 o'clock.
    lAngle = iTime.Minute * 6
    lPoint = GetPoint(NORTH_ANGLE - lAngle, lArcRadius / 1.1, lCenter)
    iGraphics.DrawLine(iMinutePen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

    ' Uses fractional hours so the hour hand moves smoothly: 2:30 gives 2.5 * 30 = 75 degrees, and
    ' 90 - 75 = 15 degrees above east. Hours past 12 wrap naturally because 30 * 14 = 420 points
    ' the same way as 60.
    lRadian = iTime.TimeOfDay.TotalHours * 30
    lPoint = GetPoint(NORTH_ANGLE - lRadian, lArcRadius / 1.3, lCenter)
    iGraphics.DrawLine(iHourPen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

    lBackShade.Color = Color.Black
    DrawFillCircle(lCenter, CInt(lArcRadius / 13), lBackShade, iGraphics)

    lBackShade.Dispose()

  End Sub

    ''' <summary>
    ''' Same drawing as the iLocation overload, but the centre is the middle of iSize, so the clock
    ''' is always centred in that area; iClockSize only sets the radius.
    ''' </summary>
    Public Sub SetClockTime(ByVal iTime As System.DateTime, _
                ByVal iSize As Size, _
                ByVal iClockSize As Size, _
                ByVal iHourPen As Pen, ByVal iMinutePen As Pen, _
                ByVal iGraphics As System.Drawing.Graphics)

        Dim lBackShade As New SolidBrush(Color.White)
        Dim lRadian As Double
        Dim lAngle As Double
        Dim lCenter As Point
        Dim lArcRadius As Double
        Dim lBorderRadius As Double
        Dim lPoint As Point

        lCenter = New Point(CInt(iSize.Width / 2), CInt(iSize.Height / 2))
        lArcRadius = iClockSize.Width / 4
        lBorderRadius = lArcRadius / 8
        DrawFillCircle(lCenter, CInt(lArcRadius / 1.05), lBackShade, iGraphics)


        lAngle = iTime.Minute * 6
        lPoint = GetPoint(NORTH_ANGLE - lAngle, lArcRadius / 1.1, lCenter)
        iGraphics.DrawLine(iMinutePen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

        lRadian = iTime.TimeOfDay.TotalHours * 30
        lPoint = GetPoint(NORTH_ANGLE - lRadian, lArcRadius / 1.3, lCenter)
        iGraphics.DrawLine(iHourPen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

        lBackShade.Color = Color.Black
        DrawFillCircle(lCenter, CInt(lArcRadius / 13), lBackShade, iGraphics)

        lBackShade.Dispose()

    End Sub
    ''' <summary>
    ''' Panel-centred overload that adds a second hand after the hour hand, using the minute hand's
    ''' length and six degrees per second, then draws the hub over all three hands.
    ''' </summary>
    Public Sub SetClockTime(ByVal iTime As System.DateTime, _
                ByVal iPanelSize As Size, _
                ByVal iClockSize As Size, _
                ByVal iHourPen As Pen, ByVal iMinutePen As Pen, ByVal iSecondPen As Pen, _
                ByVal iGraphics As Graphics)

        Dim lBackShade As New SolidBrush(Color.White)
        Dim lRadian As Double
        Dim lAngle As Double
        Dim lCenter As Point
        Dim lArcRadius As Double
        Dim lBorderRadius As Double
        Dim lPoint As Point

        lCenter = New Point(CInt(iPanelSize.Width / 2), CInt(iPanelSize.Height / 2))
        lArcRadius = iClockSize.Width / 4
        lBorderRadius = lArcRadius / 8
        DrawFillCircle(lCenter, CInt(lArcRadius / 1.05), lBackShade, iGraphics)

        lAngle = iTime.Minute * 6
        lPoint = GetPoint(NORTH_ANGLE - lAngle, lArcRadius / 1.1, lCenter)
        iGraphics.DrawLine(iMinutePen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

        lRadian = iTime.TimeOfDay.TotalHours * 30
        lPoint = GetPoint(NORTH_ANGLE - lRadian, lArcRadius / 1.3, lCenter)
        iGraphics.DrawLine(iHourPen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

        lAngle = iTime.Second * 6
        lPoint = GetPoint(NORTH_ANGLE - lAngle, lArcRadius / 1.1, lCenter)
        iGraphics.DrawLine(iSecondPen, lCenter.X, lCenter.Y, lPoint.X, lPoint.Y)

        lBackShade.Color = Color.Black
        DrawFillCircle(lCenter, CInt(lArcRadius / 13), lBackShade, iGraphics)

        lBackShade.Dispose()

    End Sub
#End Region

#Region " Drawing routines "

    ''' <summary>
    ''' Draws a 24-hour dial with 24 at the top and 12 at the bottom (15 degrees per hour): an outer
    ''' ring in iBrush, a dark-blue inner disc 12 pixels smaller, hour labels, and a yellow spoke
    ''' for each daylight minute. Labels are drawn by the (String, Font, Size, Point, Graphics)
    ''' WriteString overload, which draws at the top-left of the point it receives.
    ''' </summary>
    Public Sub DrawFillSunHour(ByVal iSunRise As DateTime, ByVal iSunSet As Date, ByVal iCenter As Point, ByVal iRadius As Single, _
                                  ByVal iBrush As Brush, ByVal iSize As Size, _
                                  ByVal iGraphics As Graphics)
        Dim lIndex As Short
        Dim lHourPen As New Pen(Color.Yellow)
        Dim lBackShade As New SolidBrush(Color.DarkBlue)
        Dim lSunHours As New SolidBrush(Color.Yellow)
        Dim lPoint As Point
        Dim lHourFont As New Font(ENGLISH_FONT, 7, FontStyle.Regular)

        DrawFillCircle(iCenter, CInt(iRadius + 2), iBrush, iGraphics)
        DrawFillCircle(iCenter, CInt(iRadius - 12), lBackShade, iGraphics)

        ' Label n goes at 90 - 15n degrees, e.g. 6 at east and 18 at west; the centre is shifted
        ' by (-4, -5) so each label's top-left corner sits roughly centred on its position.
        For lIndex = 1 To 24
            WriteString(CStr(lIndex), _
                        lHourFont, _
                        iSize, _
                        GetPoint(NORTH_ANGLE - (15 * lIndex), iRadius - 5, New Point(iCenter.X - 4, iCenter.Y - 5)), _
                        iGraphics)
        Next

        ' iSunRise is passed ByVal, so advancing it here does not change the caller's value. Each
        ' pass adds a minute before drawing, so the spokes run from the minute after sunrise to
        ' the first minute past sunset. If sunrise is already later than sunset, for example when
        ' the dates differ, nothing is drawn.
        Do Until iSunRise > iSunSet
            iSunRise = iSunRise.AddMinutes(1)
            lPoint = GetPoint(NORTH_ANGLE - (iSunRise.TimeOfDay.TotalHours * 15), iRadius - 12, iCenter)
            iGraphics.DrawLine(lHourPen, iCenter.X, iCenter.Y, lPoint.X, lPoint.Y)
        Loop

        lHourPen.Dispose()
        lSunHours.Dispose()
        lBackShade.Dispose()
        lHourFont.Dispose()
    End Sub
    ''' <summary>
    ''' FillEllipse takes a bounding box, so the centre is moved left and up by the radius to find
    ''' its corner, and the side is twice the radius.
    ''' </summary>
    Private Sub DrawFillCircle(ByVal iPoint As Point, ByVal iRadius As Integer, ByVal iBrush As Brush, ByVal iGraphics As Graphics)
        Dim lSide As Integer = iRadius * 2

        Dim lPoint As New Point(iPoint.X, iPoint.Y)
        lPoint.Offset(-iRadius, -iRadius)

        Dim lRect As New Rectangle(lPoint.X, lPoint.Y, lSide, lSide)

        iGraphics.FillEllipse(iBrush, lRect)
    End Sub
    ''' <summary>
    ''' Converts polar coordinates to a screen point: degrees count counter-clockwise from east, as
    ''' in standard trigonometry, and Y is subtracted because screen Y grows downward. E.g. 90
    ''' degrees with radius 10 from (50, 50) gives (50, 40). Offsets are rounded before adding to
    ''' the centre.
    ''' </summary>
    Public Function GetPoint(ByVal iDegrees As Double, ByVal iRadius As Double, ByVal iCenter As Point) As Point
        Dim lPoint As New Point
        Dim lAngle As Double

        lAngle = (iDegrees) * (Math.PI / 180)

        lPoint.X = CInt(iCenter.X + Math.Round(iRadius * Math.Cos(lAngle)))
        lPoint.Y = CInt(iCenter.Y - Math.Round(iRadius * Math.Sin(lAngle)))

        Return lPoint
    End Function
    ''' <summary>
    ''' Draws light-blue compass axes labelled E, W, N and S, then a black arrow at the clockwise
    ''' bearing iDirection from north. Each barb is 2 pixels long at 225 and 315 degrees minus the
    ''' bearing. For bearing 0 the arrow points up, and the barbs go down-left and down-right from
    ''' its tip.
    ''' </summary>
    Private Sub DrawDirection(ByVal iDirection As Single, ByVal iCenter As Point, ByVal iRadius As Short, ByVal iSize As Size, ByVal e As PaintEventArgs)
        Dim lPoint As Point, lCenterPoint As Point
        Dim lpen As New Pen(Color.LightBlue)

        lPoint = GetPoint(0, iRadius, iCenter)
        e.Graphics.DrawLine(lpen, iCenter.X, iCenter.Y, lPoint.X, lPoint.Y)

        WriteString("E", New Font(ENGLISH_FONT, 6, FontStyle.Regular), iSize, New Point(lPoint.X + 4, lPoint.Y - 6), e.Graphics)

        lPoint = GetPoint(180, iRadius, iCenter)
        e.Graphics.DrawLine(lpen, iCenter.X, iCenter.Y, lPoint.X, lPoint.Y)

        WriteString("W", New Font(ENGLISH_FONT, 6, FontStyle.Regular), iSize, New Point(lPoint.X - 10, lPoint.Y - 6), e.Graphics)

        lPoint = GetPoint(NORTH_ANGLE, iRadius, iCenter)
        e.Graphics.DrawLine(lpen, iCenter.X, iCenter.Y, lPoint.X, lPoint.Y)
        WriteString("N", New Font(ENGLISH_FONT, 6, FontStyle.Regular), iSize, New Point(lPoint.X - 2, lPoint.Y - 10), e.Graphics)

        lPoint = GetPoint(270, iRadius, iCenter)
        e.Graphics.DrawLine(lpen, iCenter.X, iCenter.Y, lPoint.X, lPoint.Y)
        WriteString("S", New Font(ENGLISH_FONT, 6, FontStyle.Bold), iSize, New Point(lPoint.X - 2, lPoint.Y), e.Graphics)

        lpen.Color = Color.Black

        lPoint = GetPoint(NORTH_ANGLE - iDirection, iRadius, iCenter)
        e.Graphics.DrawLine(lpen, iCenter.X, iCenter.Y, lPoint.X, lPoint.Y)

        lCenterPoint = lPoint

        lPoint = GetPoint(225 - iDirection, 2, lCenterPoint)
        e.Graphics.DrawLine(lpen, lCenterPoint.X, lCenterPoint.Y, lPoint.X, lPoint.Y)

        lPoint = GetPoint(315 - iDirection, 2, lCenterPoint)
        e.Graphics.DrawLine(lpen, lCenterPoint.X, lCenterPoint.Y, lPoint.X, lPoint.Y)

        lpen.Dispose()
    End Sub
#End Region

#Region " Text & String "
    ''' <summary>
    ''' Draws a single line centred horizontally and top-aligned in the rectangle given by iLocation
    ''' and iSize. The caller's font is copied into a new Font that this routine owns and disposes,
    ''' so the caller's Font is never disposed here.
    ''' </summary>
    Public Sub WriteString(ByVal iText As String, ByVal iFont As Font, ByVal iLocation As Point, ByVal iSize As System.Drawing.Size, ByVal e As Graphics)
        Dim lFont As System.Drawing.Font
        Dim lRect As Rectangle
        Dim lBrush As New SolidBrush(Color.Black)
        Dim format As New StringFormat()

        lFont = New Font(iFont.Name, iFont.Size, iFont.Style)
        lRect = New Rectangle(iLocation.X, iLocation.Y, iSize.Width, iSize.Height)

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Near
        e.DrawString(iText, lFont, lBrush, lRect, format)

        lBrush.Dispose()
        lFont.Dispose()
        format.Dispose()
    End Sub
    ''' <summary>
    ''' Centres text on iLocation on both axes by shifting half the measured width and height, e.g.
    ''' 40x10 text at (100, 50) is drawn from (80, 45).
    ''' </summary>
    Public Sub Write(ByVal iText As String, ByVal iFont As Font, ByVal iLocation As Point, ByVal iColor As System.Drawing.Color, ByVal iGraphics As Graphics)
        Dim lBrush As System.Drawing.SolidBrush
        Dim lStringSize As System.Drawing.SizeF

        lBrush = New SolidBrush(iColor)
        lStringSize = iGraphics.MeasureString(iText, iFont)
        iGraphics.DrawString(iText, iFont, lBrush, iLocation.X - (lStringSize.Width / 2), iLocation.Y - (lStringSize.Height / 2))
        lBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Centres text horizontally across 0 to iWidth and vertically on iYPoint; e.g. width 240 and
    ''' 60-pixel-wide text start at x = 90.
    ''' </summary>
    Public Sub WriteString(ByVal iText As String, ByVal iFont As Font, ByVal iWidth As Single, ByVal iYPoint As Single, ByVal e As Graphics)
        Dim lPoint As Point
        Dim lFont As System.Drawing.Font
        Dim lSize As System.Drawing.SizeF
        Dim lBrush As New SolidBrush(Color.Black)

        lFont = New Font(iFont.Name, iFont.Size, iFont.Style)
        lSize = e.MeasureString(iText, lFont)

        lPoint.X = CInt((iWidth / 2) - (lSize.Width / 2))
        lPoint.Y = CInt(iYPoint - (lSize.Height / 2))

        e.DrawString(iText, lFont, lBrush, lPoint.X, lPoint.Y)


        lBrush.Dispose()
        lFont.Dispose()
    End Sub

#End Region

#Region " Drawing String & Clock Hours "
    ''' <summary>
    ''' Splits iText at "|" and draws each part, with leading spaces removed, starting at iPoint and
    ''' moving down 12 pixels per line. It returns the Y just below the last line, so the caller can
    ''' continue from there; "a|b" at Y = 10 draws at 10 and 22 and returns 34. iScreenSize is not
    ''' used for layout.
    ''' </summary>
    Public Function WriteString(ByVal iText As String, ByVal iFont As Font, ByVal iScreenSize As Size, ByVal iPoint As Point, ByVal iBrush As Brush, ByVal e As Graphics) As Short
        Dim lFont As System.Drawing.Font
        Dim lLines As String()
        Dim lIndex As Short

        lFont = New Font(iFont.Name, iFont.Size, iFont.Style)
        lLines = Split(iText, "|")

        For lIndex = 0 To CShort(lLines.GetUpperBound(0))
            e.DrawString(lLines(lIndex).TrimStart(), lFont, iBrush, iPoint.X, iPoint.Y)
            iPoint.Y = iPoint.Y + SUB_HEADER
        Next
        lFont.Dispose()
        WriteString = CShort(iPoint.Y)

    End Function

    ''' <summary>
    ''' Same as the brush overload but always draws in black with a brush it creates and disposes.
    ''' DrawFillSunHour and DrawDirection reach this overload through their argument order.
    ''' </summary>
    Public Function WriteString(ByVal iText As String, ByVal iFont As Font, ByVal iScreenSize As Size, ByVal iPoint As Point, ByVal e As Graphics) As Short
        Dim lFont As System.Drawing.Font
        Dim lBrush As New SolidBrush(Color.Black)
        Dim lLines As String()
        Dim lIndex As Short

        lFont = New Font(iFont.Name, iFont.Size, iFont.Style)
        lLines = Split(iText, "|")

        For lIndex = 0 To CShort(lLines.GetUpperBound(0))
            e.DrawString(lLines(lIndex).TrimStart(), lFont, lBrush, iPoint.X, iPoint.Y)
            iPoint.Y = iPoint.Y + SUB_HEADER
        Next
        lBrush.Dispose()
        lFont.Dispose()
        WriteString = CShort(iPoint.Y)

    End Function
#End Region

#Region " Draw background Image "
    ''' <summary>
    ''' Draws the image unscaled with its top-left corner at the surface origin.
    ''' </summary>
    Public Sub SetBackGround(ByVal iImage As Bitmap, ByVal iGraphics As Graphics)
        iGraphics.DrawImage(iImage, 0, 0)
    End Sub
    Public Sub SetBackGround(ByVal iImage As Bitmap, ByVal iLocation As Point, ByVal iGraphics As Graphics)
        iGraphics.DrawImage(iImage, iLocation.X, iLocation.Y)
    End Sub
    ''' <summary>
    ''' Centres the bitmap in iScreenSize; if the bitmap is larger than the screen, the offsets are
    ''' negative and the edges are clipped.
    ''' </summary>
    Public Sub SetBackGround(ByVal iBitmap As System.Drawing.Bitmap, ByVal iScreenSize As Size, ByVal iGraphics As Graphics)
        iGraphics.DrawImage(iBitmap, CInt((iScreenSize.Width / 2) - (iBitmap.Width / 2)), CInt((iScreenSize.Height / 2) - (iBitmap.Height / 2)))
    End Sub
    ''' <summary>
    ''' Draws only the part of iBitmap inside the rectangle given by iLocation and iSize, placing it
    ''' at the surface origin.
    ''' </summary>
    Public Sub SetBackGround(ByVal iBitmap As Bitmap, ByVal iLocation As Point, ByVal iSize As Size, ByVal iGraphics As Graphics)
        Dim lRect As System.Drawing.Rectangle = New Rectangle(iLocation.X, iLocation.Y, iSize.Width, iSize.Height)
        iGraphics.DrawImage(iBitmap, 0, 0, lRect, GraphicsUnit.Pixel)
    End Sub
#End Region

    Public Sub SetLargeClock(ByVal iGraphics As Graphics, ByVal iScreenSize As System.Drawing.Size)
        iGraphics.DrawImage(gEarthClock, CInt((iScreenSize.Width / 2) - (gEarthClock.Width / 2)), CInt((iScreenSize.Height / 2) - (gEarthClock.Height / 2)))
    End Sub

#Region " Draw Clock "
    ''' <summary>
    ''' Blue is set as a colour key on both ends of the range, so exactly Color.Blue pixels are left
    ''' undrawn and the background shows through; the bitmap is centred in iScreenSize at its own
    ''' size.
    ''' </summary>
    Public Sub SetClock(ByVal iBitmap As System.Drawing.Bitmap, ByVal iScreenSize As Size, ByVal iGraphics As Graphics)
        Dim lImageAttributes As System.Drawing.Imaging.ImageAttributes
        Dim lRect As Rectangle
        lImageAttributes = New System.Drawing.Imaging.ImageAttributes

        lImageAttributes.SetColorKey(Color.Blue, Color.Blue)
        lRect = New Rectangle(CInt((iScreenSize.Width / 2) - (iBitmap.Width / 2)), CInt((iScreenSize.Height / 2) - (iBitmap.Height / 2)), iBitmap.Width, iBitmap.Height)

        iGraphics.DrawImage(iBitmap, lRect, 0, 0, iBitmap.Width, iBitmap.Height, GraphicsUnit.Pixel, lImageAttributes)
        lImageAttributes.Dispose()

    End Sub
    ''' <summary>
    ''' Same blue-transparent drawing as the centred overload, but with the bitmap's top-left at
    ''' iPoint.
    ''' </summary>
    Public Sub SetClock(ByVal iBitmap As Bitmap, ByVal iPoint As Point, ByVal iGraphics As Graphics)
        Dim lImageAttributes As System.Drawing.Imaging.ImageAttributes
        Dim lRect As Rectangle

        lImageAttributes = New System.Drawing.Imaging.ImageAttributes

        lImageAttributes.SetColorKey(Color.Blue, Color.Blue)
        lRect = New Rectangle(iPoint.X, iPoint.Y, iBitmap.Width, iBitmap.Height)

        iGraphics.DrawImage(iBitmap, lRect, 0, 0, iBitmap.Width, iBitmap.Height, GraphicsUnit.Pixel, lImageAttributes)
        lImageAttributes.Dispose()

    End Sub
#End Region

#Region " Trial Limitiaton "
    ''' <summary>
    ''' Blocks an operation outright in trial mode by throwing PocketPCException with iMessage;
    ''' callers are expected to catch it and show the message.
    ''' </summary>
    Public Sub ApplyTrialLimitation(ByVal iMessage As String)
        If gIsTrialVersion Then _
          Throw New PocketPCException(iMessage)
    End Sub
    ''' <summary>
    ''' In trial mode only indexes 0 to 2 pass, matching TRAIL_SELECTION; index 3 or more throws.
    ''' </summary>
    Public Sub ApplyTrialLimitation(ByVal iSelectedIndex As Integer, ByVal iMessage As String)
        If gIsTrialVersion AndAlso iSelectedIndex >= 3 Then _
          Throw New PocketPCException(iMessage)
    End Sub
    ''' <summary>
    ''' Like the index overload, but a selection equal to iHome is always allowed, even beyond the
    ''' third entry.
    ''' </summary>
    Public Sub ApplyTrialLimitation(ByVal iHome As String, ByVal iSelectedValue As String, ByVal iSelectedIndex As Integer, ByVal iMessage As String)
        If gIsTrialVersion AndAlso (Not iHome = iSelectedValue) AndAlso iSelectedIndex >= 3 Then _
          Throw New PocketPCException(iMessage)
    End Sub
#End Region

#Region " Version Actication "
    ''' <summary>
    ''' Checks the stored licence key first and only prompts when it fails. A valid key clears trial
    ''' mode. An installation date still equal to the INSTALLATION_DATE marker is replaced with
    ''' today and written back to the licence object, so later runs see a real date.
    ''' </summary>
    Public Sub CheckVersionType()
        Dim lLicense As New PocketPCLibrary.license
        Dim lInstall As Date

        lLicense.ProductID = PRODUCT_ID

        If lLicense.Validate(lLicense.licenseKey) Then
            lInstall = lLicense.InstallationDate
            ' The en-US culture fixes the month/day order of the marker string whatever the
            ' device's regional settings.
            If lInstall.Equals(Date.Parse(INSTALLATION_DATE, New System.Globalization.CultureInfo("en-US", True))) Then
                lInstall = Now.Date
                lLicense.InstallationDate = lInstall
            End If
            gIsTrialVersion = False
            gInstallationDate = lInstall
        Else
            ShowLicenesScreen()
        End If
    End Sub
    ''' <summary>
    ''' Prompts for a key. Empty input (including Cancel) enters trial mode with the stored or newly
    ''' set installation date. A valid key is saved to the licence and clears trial mode. An invalid
    ''' key shows an error and calls this routine again, so the prompt repeats until a valid key or
    ''' empty input is given.
    ''' </summary>
    Public Sub ShowLicenesScreen()
        Dim lLicense As New PocketPCLibrary.license
        Dim strLicensekey As String
        Dim lInstall As Date

        strLicensekey = InputBox("Please enter license key.", Name)
        If Not strLicensekey = "" Then
            lLicense.ProductID = PRODUCT_ID
            If lLicense.Validate(strLicensekey) Then
                lLicense.licenseKey = strLicensekey
                lInstall = lLicense.InstallationDate
                If lInstall.Equals(Date.Parse(INSTALLATION_DATE, New System.Globalization.CultureInfo("en-US", True))) Then
                    lInstall = Now.Date
                    lLicense.InstallationDate = lInstall
                End If
                gIsTrialVersion = False
                gInstallationDate = lInstall
                MessageBox.Show("License key has been valideted successfully" & vbCrLf & "Thank you for trusting " & Name & ", for any question or sugestion please feel free to contact us at: comments@mail.example.", Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Asterisk, Windows.Forms.MessageBoxDefaultButton.Button1)
            Else
                MessageBox.Show("Invalid license key, try again...", Name, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation, Windows.Forms.MessageBoxDefaultButton.Button1)
                Call ShowLicenesScreen()
            End If
        Else
            lInstall = lLicense.InstallationDate
            If lInstall.Equals(Date.Parse(INSTALLATION_DATE, New System.Globalization.CultureInfo("en-US", True))) Then
                lInstall = Now.Date
                lLicense.InstallationDate = lInstall
            End If
            gIsTrialVersion = True
            gInstallationDate = lInstall
        End If
    End Sub

    ''' <summary>
    ''' A licensed copy is always valid. A trial is valid for TRIAL_PERIOD days: installed on day D
    ''' (time 00:00), it stops working at D+7 00:00. It is also rejected when the installation date
    ''' is later than the current clock.
    ''' </summary>
    Public Function IsVersionValid() As Boolean
        If gIsTrialVersion Then
            If gInstallationDate.AddDays(TRIAL_PERIOD) <= Now Or gInstallationDate > Now Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Treats a Location as usable only when Region, Name and UTC are all set; any one being
    ''' Nothing gives False.
    ''' </summary>
    Public Function IsLocation(ByVal iLocation As Location) As Boolean
        If (iLocation.Region Is Nothing) Or (iLocation.Name Is Nothing) Or (iLocation.UTC Is Nothing) Then
            Return False
        End If
        Return True
    End Function

#End Region
End Module
