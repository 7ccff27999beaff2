Imports System.Windows.Forms

''' <summary>
''' Stand-in for the Pocket PC library's notification class. On the device it wrapped the system's
''' notification service; here a window timer of this program raises the events on the window's
''' thread, and a reminder's text is shown in a message box.
''' </summary>
Public Class Notification
    Implements IDisposable

    ''' <summary>
    ''' A wall clock that moves this many seconds away from the elapsed time counts as set.
    ''' </summary>
    Private Const CLOCK_TOLERANCE As Double = 2

    Public Event NotifyTime(ByVal iEventName As String)
    Public Event TimeChanged(ByVal iEventName As String)

    Private ReadOnly gName As String
    Private WithEvents gTimer As New Timer
    Private gPending As Boolean
    Private gMoment As Date
    Private gClockStart As Date
    Private gElapsed As New Stopwatch

    Public Sub New(ByVal iName As String)
        gName = iName
        gTimer.Interval = 1000
    End Sub

    ''' <summary>
    ''' Schedules the single shot, replacing any pending one.
    ''' </summary>
    Public Sub Add(ByVal iMoment As Date)
        gMoment = iMoment
        gPending = True
        If Not gTimer.Enabled Then
            gClockStart = Now
            gElapsed.Restart()
            gTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Shows a reminder's text to the user under the title.
    ''' </summary>
    Public Sub Add(ByVal iTitle As String, ByVal iText As String, ByVal iStart As Date, ByVal iEnd As Date)
        MessageBox.Show(iText, iTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub gTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles gTimer.Tick
        If Math.Abs((Now - gClockStart - gElapsed.Elapsed).TotalSeconds) > CLOCK_TOLERANCE Then
            gClockStart = Now
            gElapsed.Restart()
            RaiseEvent TimeChanged(gName)
        ElseIf gPending AndAlso Now >= gMoment Then
            gPending = False
            RaiseEvent NotifyTime(gName)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gPending = False
        gTimer.Dispose()
    End Sub
End Class
