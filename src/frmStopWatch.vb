' Runs a stopwatch that counts tenths of a second on a form, keeping the elapsed time in one
' shared StopWatch value and showing it in four labels. The Start/Stop menu item flips
' gStartStopWatch and turns tmrStopWatch on or off. Each Tick adds one tenth and carries it into
' seconds, minutes and hours. Clear works only while the watch is stopped: it zeroes the count
' through InitStopWatch and redraws it through ShowStopWatch, and Load does the same after
' colouring the labels. Every handler shows any exception in a message box titled with the form's
' caption.
Option Explicit On 

Imports System.ComponentModel

Public Class frmStopWatch
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shared by every instance of the form; Load resets both values, so a newly loaded form always
    ''' starts stopped at zero.
    ''' </summary>
    Private Shared gStopWatch As StopWatch
    Private Shared gStartStopWatch As Boolean

    ''' <summary>
    ''' TenthSecond counts tenths of a second, 0 to 9.
    ''' </summary>
    Public Structure StopWatch
        Public TenthSecond As Integer
        Public Second As Integer
        Public Minute As Integer
        ''' <summary>
        ''' Hour has no upper bound; it only ever increments.
        ''' </summary>
        Public Hour As Integer
    End Structure

    ''' <summary>
    ''' Zeroes the fields in place without touching the labels, so callers follow it with
    ''' ShowStopWatch.
    ''' </summary>
    Private Sub InitStopWatch()
        gStopWatch.TenthSecond = 0
        gStopWatch.Second = 0
        gStopWatch.Minute = 0
        gStopWatch.Hour = 0
    End Sub

    ''' <summary>
    ''' Values are written unpadded, e.g. 5 seconds shows as 5, not 05.
    ''' </summary>
    Private Sub ShowStopWatch()
        lblTenthSecond.Text = gStopWatch.TenthSecond.ToString
        lblSecond.Text = gStopWatch.Second.ToString
        lblMinute.Text = gStopWatch.Minute.ToString
        lblHour.Text = gStopWatch.Hour.ToString
    End Sub

    Private Sub mnuStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStartStop.Click
        Try
            ' Starting disables Clear so the count cannot be reset mid-run. Stopping re-enables it
            ' and leaves the count untouched, so the next start resumes from the same value.
            If gStartStopWatch = False Then
                gStartStopWatch = True
                mnuStartStop.Text = "&Stop"
                mnuClear.Enabled = False
                tmrStopWatch.Enabled = True
            Else
                gStartStopWatch = False
                mnuStartStop.Text = "&Start"
                mnuClear.Enabled = True
                tmrStopWatch.Enabled = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub mnuClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClear.Click
        Try
            Call InitStopWatch()
            Call ShowStopWatch()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmStopWatch_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            Me.SuspendLayout()
            ' Centres the panel each time the form is activated. The halved differences are
            ' rounded to whole pixels, e.g. a 400-wide form with a 201-wide panel gives 199 / 2 =
            ' 99.5, placed at 100.
            pnlBack.Location = New Point((Me.Width - pnlBack.Width) / 2, (Me.Height - pnlBack.Height) / 2)
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmStopWatch_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Stops the timer so no further ticks write to the labels while the form closes.
            gStartStopWatch = False
            mnuStartStop.Text = "&Start"
            tmrStopWatch.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub frmStopWatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblTenthSecond.BackColor = Color.Navy
            lblTenthSecond.ForeColor = Color.White

            lblSecond.BackColor = Color.Navy
            lblSecond.ForeColor = Color.White

            lblMinute.BackColor = Color.Navy
            lblMinute.ForeColor = Color.White

            lblHour.BackColor = Color.Navy
            lblHour.ForeColor = Color.White

            ' Load resets the flag and count, overriding whatever a previous instance left in the
            ' shared fields.
            gStartStopWatch = False
            Call InitStopWatch()
            Call ShowStopWatch()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub tmrStopWatch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStopWatch.Tick
        Try
            ' Carry chain in which only the units that change are redrawn. At 0:00:03.4 one tick
            ' changes just the tenths label, to 5. At 0:59:59.9 one tick zeroes tenths, seconds
            ' and minutes and raises Hour to 1, so all four labels are updated.
            If gStopWatch.TenthSecond < 9 Then
                gStopWatch.TenthSecond = gStopWatch.TenthSecond + 1
            Else
                gStopWatch.TenthSecond = 0
                If gStopWatch.Second < 59 Then
                    gStopWatch.Second = gStopWatch.Second + 1
                Else
                    gStopWatch.Second = 0
                    If gStopWatch.Minute < 59 Then
                        gStopWatch.Minute = gStopWatch.Minute + 1
                    Else
                        gStopWatch.Minute = 0
                        gStopWatch.Hour = gStopWatch.Hour + 1
                        lblHour.Text = gStopWatch.Hour.ToString
                    End If
                    lblMinute.Text = gStopWatch.Minute.ToString
                End If
                lblSecond.Text = gStopWatch.Second.ToString
            End If
            lblTenthSecond.Text = gStopWatch.TenthSecond.ToString
        Catch ex As Exception
            ' Puts the watch back into its stopped state so the timer does not raise the same
            ' error on every tick.
            gStartStopWatch = False
            mnuStartStop.Text = "&Start"
            tmrStopWatch.Enabled = False
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Draws gEarth horizontally centred at the top of the form, using the same rounding as the
    ''' panel centring.
    ''' </summary>
    Private Sub frmStopWatch_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Background
            SetBackGround(gEarth, New Point((Me.Width - gEarth.Width) / 2, 0), e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub pnlBack_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBack.Paint
        Dim ex As Exception
        Try
            ' The x offset is the panel's distance from the position Activated centres it at, so
            ' it is zero once centred. It is passed along with the panel's top and size.
            SetBackGround(gEarth, New Point(pnlBack.Location.X - (Me.Width - pnlBack.Width) / 2, pnlBack.Location.Y), pnlBack.Size, e.Graphics)
        Catch ex
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same reset as mnuClear_Click.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Call InitStopWatch()
            Call ShowStopWatch()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

End Class
