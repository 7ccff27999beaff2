' Draws a compass on the earth background with a red arrow showing the direction from one chosen
' city to another, and the distance in kilometres and miles below it. The caller sets the city
' table, country view and home city before the form loads. Load binds both combo boxes to sorted
' views of the city table and restores the last saved city pair, and each combo change forces a
' repaint. Paint turns both cities into locations and passes them to WriteDirection. On closing,
' the pair is saved again only if it differs from the one loaded.
Imports System
Imports System.Data
Imports System.Drawing
Imports PocketPCLibrary.GEOCalculator
Imports System.ComponentModel

Public Class frmDirectionTeller
    Inherits System.Windows.Forms.Form

    Private Const DIRECTION_SYMBOL As String = "*"
    ''' <summary>
    ''' Supplied through CountryView and passed to every location lookup in Paint; nothing in this
    ''' form assigns it.
    ''' </summary>
    Private gCountryView As DataView
    ''' <summary>
    ''' Name-sorted view of gCityTable, built in Load and kept apart from the combo views for
    ''' lookups.
    ''' </summary>
    Private gCityView As DataView
    Private gCityTable As DataTable
    ''' <summary>
    ''' City pair read back in Load, kept so Closing can skip saving when nothing changed.
    ''' </summary>
    Private gPreserve As DirectionTeller
    Private gHomeCity As String

    ''' <summary>
    ''' City pair kept between sessions under the form caption; structure Equals compares both
    ''' fields by value, which Closing relies on.
    ''' </summary>
    Public Structure DirectionTeller
        Public FromCity As String
        Public ToCity As String
    End Structure

    ''' <summary>
    ''' Everything is drawn relative to the centre of the whole form, not of the earth image, using
    ''' the Graphics handed in from the paint event.
    ''' </summary>
    Private Sub WriteDirection(ByVal iFromLocation As Location, ByVal iToLocation As Location, ByVal iGraphics As Graphics)
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 13 Feburary 2006
        'Purpose    : Write Direction
        '#########################################################################################################////
        Dim lPen As New Pen(Color.Black, 2)
        Dim lMiddlePoint As New Point(CInt(Me.Width / 2), CInt(Me.Height / 2))
        Dim lPoint As Point
        '################################################################################################################
        lPoint = Common.GetPoint(0, 50, lMiddlePoint)
        iGraphics.DrawLine(lPen, lMiddlePoint.X, lMiddlePoint.Y, lPoint.X, lPoint.Y)
        Common.WriteString("E", New Font(ENGLISH_FONT, SUB_SUB_HEADER, FontStyle.Bold), Common.gEarth.Size, New Point(lPoint.X + 3, lPoint.Y - 8), iGraphics)
        '################################################################################################################
        lPoint = Common.GetPoint(90, 50, lMiddlePoint)
        iGraphics.DrawLine(lPen, lMiddlePoint.X, lMiddlePoint.Y, lPoint.X, lPoint.Y)
        Common.WriteString("N", New Font(ENGLISH_FONT, SUB_SUB_HEADER, FontStyle.Bold), Common.gEarth.Size, New Point(lPoint.X - 3, lPoint.Y - 12), iGraphics)
        '################################################################################################################
        lPoint = Common.GetPoint(180, 50, lMiddlePoint)
        iGraphics.DrawLine(lPen, lMiddlePoint.X, lMiddlePoint.Y, lPoint.X, lPoint.Y)
        Common.WriteString("W", New Font(ENGLISH_FONT, SUB_SUB_HEADER, FontStyle.Bold), Common.gEarth.Size, New Point(lPoint.X - 12, lPoint.Y - 8), iGraphics)
        '################################################################################################################
        lPoint = Common.GetPoint(270, 50, lMiddlePoint)
        iGraphics.DrawLine(lPen, lMiddlePoint.X, lMiddlePoint.Y, lPoint.X, lPoint.Y)
        Common.WriteString("S", New Font(ENGLISH_FONT, SUB_SUB_HEADER, FontStyle.Bold), Common.gEarth.Size, New Point(lPoint.X - 3, lPoint.Y), iGraphics)
        '################################################################################################################
        Dim lCalculate As New TimeCalculator
        Dim lDirection As Single
        Dim lDistance As Double
        Dim lConvert As Conversion
        lDirection = lCalculate.GetDircetion(iFromLocation, iToLocation)
        lPen.Color = Color.Red
        ' Subtracting from 90 maps the calculated direction onto that convention, so 0 points N
        ' and 90 points E; a direction of 45 gives angle 45, halfway between the N and E arms.
        lPoint = Common.GetPoint(90 - lDirection, 50, lMiddlePoint)
        iGraphics.DrawLine(lPen, lMiddlePoint.X, lMiddlePoint.Y, lPoint.X, lPoint.Y)
        lPen.Color = Color.Green
        Dim lFirst As Point = lPoint
        '################################################################################################################
        lPoint = Common.GetPoint(225 - lDirection, 5, lFirst)
        iGraphics.DrawLine(lPen, lFirst.X, lFirst.Y, lPoint.X, lPoint.Y)
        lPoint = Common.GetPoint(315 - lDirection, 5, lFirst)
        iGraphics.DrawLine(lPen, lFirst.X, lFirst.Y, lPoint.X, lPoint.Y)
        '################################################################################################################
        lDistance = Math.Round(lCalculate.GetDistance_Spherical_law(iFromLocation, iToLocation))
        lConvert = New Conversion
        ' Both lines start at the form's horizontal centre, below the vertical centre by half the
        ' large clock image's height plus 12 and plus 24, so the second sits 12 pixels under the
        ' first.
        Common.Write("Dircetion ~ " + ConvertToDMSFormat(lDirection) + " (From TalsaTor)", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(CInt(Me.Size.Width / 2), CInt(Me.Size.Height / 2 + Common.gLargeClock.Height / 2 + 12)), Color.Black, iGraphics)
        Common.Write("Distance ~ " + CStr(lDistance) + " km or " + CStr(Math.Round(lConvert.Mile_Kilometer(lDistance, Conversion.ConversionType.Down), 2)) + " mile", New Font(ENGLISH_FONT, NORMAL, FontStyle.Bold), New Point(CInt(Me.Size.Width / 2), CInt(Me.Size.Height / 2 + Common.gLargeClock.Height / 2 + 24)), Color.Black, iGraphics)
        '################################################################################################################
        lPen.Dispose()
        '################################################################################################################
    End Sub

    Private Sub frmDirectionTeller_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 13 Feburary 2006
        'Purpose    : Activated Event
        '#########################################################################################################////
        Dim lOrigin As New Point
        Try
            Me.SuspendLayout()
            ' Uses the same origin as the background in Paint so the combos line up with the image
            ' edges; a form 240 wide and an image 200 wide give X = 20, putting the from combo at
            ' 22 and the to combo's right edge at 218.
            lOrigin.X = CInt((Me.Width - Common.gEarth.Width) / 2)
            lOrigin.Y = 0
            '################################################################################################################
            cmbFromCity.Location = New Point(lOrigin.X + 2, 10)
            cmbToCity.Location = New Point(lOrigin.X + Common.gEarth.Width - cmbToCity.Width - 2, cmbFromCity.Location.Y)
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmDirectionTeller_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 16 Feburary 2006
        'Purpose    : Closing Event
        '#########################################################################################################////
        Try
            Dim lPreserve As DirectionTeller
            '################################################################################################################
            lPreserve.FromCity = cmbFromCity.Text
            lPreserve.ToCity = cmbToCity.Text
            ' The caption is the storage key, so it must match the one Load reads with.
            If lPreserve.Equals(gPreserve) = False Then
                Common.SerializeObject(Me.Text, lPreserve, GetType(DirectionTeller))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmDirectionTeller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 13 Feburary 2006
        'Purpose    : Load Event
        '#########################################################################################################////
        Try
            Me.Menu = New MainMenu

            cmbFromCity.DisplayMember = "Name"
            cmbFromCity.ValueMember = "Name"
            ' Each combo and gCityView gets its own DataView over the same table, sorted by Name
            ' with no filter; one shared view would bind both combos to one position, so choosing
            ' a city in one would move the other.
            cmbFromCity.DataSource = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)
            '################################################################################################################
            cmbToCity.DisplayMember = "Name"
            cmbToCity.ValueMember = "Name"
            cmbToCity.DataSource = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)
            gCityView = New DataView(gCityTable, "", "Name", DataViewRowState.CurrentRows)
            '################################################################################################################
            gPreserve = CType(Common.DeserializeObject(Me.Text, GetType(DirectionTeller)), DirectionTeller)
            ' Both names must be present to restore the pair; otherwise only the from city is set
            ' and the to combo keeps whatever binding selected.
            If gPreserve.FromCity Is Nothing = False And gPreserve.ToCity Is Nothing = False Then
                cmbFromCity.Text = gPreserve.FromCity
                cmbToCity.Text = gPreserve.ToCity
            Else
                cmbFromCity.Text = gHomeCity
            End If
            '################################################################################################################
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmDirectionTeller_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 13 Feburary 2006
        'Purpose    : Paint Direction
        '#########################################################################################################////
        Try
            Dim lFromLocation As Location
            Dim lToLocation As Location
            '################################################################################################################
            Dim lOrigin As New Point(CInt((Me.Width - Common.gEarth.Width) / 2), 0)
            ' Background is drawn first so the compass and arrow paint over it.
            Common.SetBackGround(Common.gEarth, lOrigin, e.Graphics)
            '################################################################################################################
            lFromLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbFromCity.Text, Now)
            lToLocation = TimeCalculator.GetLocation(gCountryView, gCityView, cmbToCity.Text, Now)
            '################################################################################################################
            WriteDirection(lFromLocation, lToLocation, e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Must be assigned before the form loads, since Load builds every city view from it.
    ''' </summary>
    Public Property CityTable() As DataTable
        Get
            Return gCityTable
        End Get
        Set(ByVal Value As DataTable)
            gCityTable = Value
        End Set
    End Property

    Public Property CountryView() As DataView
        Get
            Return gCountryView
        End Get
        Set(ByVal Value As DataView)
            gCountryView = Value
        End Set
    End Property

    Private Sub cmbFromCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFromCity.SelectedIndexChanged
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 13 Feburary 2006
        'Purpose    : Selected Index Changed Event
        '#########################################################################################################////
        Try
            ' Refresh repaints at once, recomputing both locations and the arrow for the new city.
            Me.Refresh()
            '################################################################################################################
        Catch ex As Exception
            ' On failure the combo falls back to its first row; changing SelectedIndex can raise
            ' this handler again, repainting with that city.
            cmbFromCity.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub cmbToCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbToCity.SelectedIndexChanged
        '#########################################################################################################////
        'Class      : frmDirectionTeller
        'Date       : 13 Feburary 2006
        'Purpose    : Selected Index Changed Event
        '#########################################################################################################////
        Try
            Me.Refresh()
            '################################################################################################################
        Catch ex As Exception
            cmbToCity.SelectedIndex = 0
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Read only in Load, and only when no complete saved pair is found.
    ''' </summary>
    Public Property HomeCity() As String
        Get
            Return gHomeCity
        End Get
        Set(ByVal Value As String)
            gHomeCity = Value
        End Set
    End Property

End Class
