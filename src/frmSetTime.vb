Public Class frmSetTime

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Class Level Declarations"
    ''' <summary>
    ''' Pixels the clock is pushed below the form's vertical centre, keeping it clear of the picker
    ''' and description box at the top.
    ''' </summary>
    Private Const DISPLACMENT As Integer = 30
#End Region

#Region "Class Level Methods"
    Public Property NotifyTime() As DateTime
        Get
            Return Me.dtpNotifyTime.Value
        End Get
        Set(ByVal Value As DateTime)
            Me.dtpNotifyTime.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the notification description to alert the user about the reason for the notification
    ''' </summary>
    ''' <value>[string] description for the reason of the notification</value>
    Public Property NotifyDescription() As String
        Get
            Return Me.txtNotifyDescription.Text
        End Get
        Set(ByVal Value As String)
            Me.txtNotifyDescription.Text = Value
        End Set
    End Property

#End Region

#Region "Event Handlers"
    Private Sub frmSetTime_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' To avoid glitches on the resize
            Me.SuspendLayout()

            ' Centres the background horizontally, e.g. a 240-wide form and a 200-wide image give
            ' X = 20. Controls are then centred on the image, not the form, and this reruns on
            ' every activation.
            Dim backGroundLoc As New Point(CInt((Me.Width - gEarth.Width) / 2), 0)

            ' Reposition the date timepicker control
            Me.dtpNotifyTime.Location = New Point(CInt(backGroundLoc.X + (gEarth.Width - dtpNotifyTime.Width) / 2), 2)

            ' Reposition the text description to be changed for the current location.
            Me.txtNotifyDescription.Location = New Point(CInt(backGroundLoc.X + (gEarth.Width - txtNotifyDescription.Width) / 2), dtpNotifyTime.Height + 4)

            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    Private Sub frmSetTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set the dialog as a control box
        Me.ControlBox = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False

        ' Create a new main menu
        Me.Menu = New MainMenu()

        ' Determine the format of the datetime picker
        Me.dtpNotifyTime.Format = DateTimePickerFormat.Custom
        ' Shows a 12-hour time with AM/PM and spin buttons. The date part of Value is never shown
        ' but is still returned by NotifyTime.
        Me.dtpNotifyTime.CustomFormat = "hh:mm tt"
        Me.dtpNotifyTime.ShowUpDown = True

    End Sub

    Private Sub dtpNotifyTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpNotifyTime.ValueChanged
        Dim g As Graphics = Me.CreateGraphics()

        Dim backGroundLoc As New Point(CInt((Me.Width - gEarth.Width) / 2), 0)
        ' This position must match the one computed in Paint, or the hands drawn here will miss
        ' the clock face painted there. The hands drawn here last only until the next Paint, which
        ' redraws them from the same value.
        Dim loc As New Point(CInt(backGroundLoc.X + (gEarth.Width - gLargeClock.Width) / 2), CInt(((Me.Height - gLargeClock.Height) / 2) + DISPLACMENT))

        ' First set the clock to the current time
        SetClockTime(Me.dtpNotifyTime.Value, loc, New Size(120, 120), New Pen(Color.Black), New Pen(Color.Black), g)

        g.Dispose()

    End Sub

    Private Sub frmSetTime_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim backGroundLoc As New Point(CInt((Me.Width - gEarth.Width) / 2), 0)
        Dim loc As New Point(CInt(backGroundLoc.X + (gEarth.Width - gLargeClock.Width) / 2), CInt(((Me.Height - gLargeClock.Height) / 2) + DISPLACMENT))

        ' Set the big earth as the background for this form. This later on can be parameterized.
        SetBackGround(gEarth, backGroundLoc, e.Graphics)

        ' Set the big clock to big earth
        ' Set the clock to peak over the background
        SetClock(gLargeClock, loc, e.Graphics)

        ' First set the clock to the current time
        SetClockTime(Me.dtpNotifyTime.Value, loc, New Size(120, 120), New Pen(Color.Black), New Pen(Color.Black), e.Graphics)

    End Sub

#End Region

End Class
