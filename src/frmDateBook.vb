' Shows a month calendar centered on a panel that is painted with the shared earth image. On each
' activation the panel is recentered horizontally and stretched to the form height less 2 pixels,
' then the calendar is centered inside it; errors in either handler are shown in a message box.
Imports System
Imports System.Drawing

Public Class frmDateBook
    Private Sub frmDateBook_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '#########################################################################################################////
        'Class      : frmDateBook
        'Date       : 31 January 2006
        'Purpose    : Activated Event
        '#########################################################################################################////
        Dim lOrigin As New Point
        Try
            Me.SuspendLayout()
            ' CInt rounds a .5 tie to even: a form 241 wide and a panel 200 wide give 20.5, stored
            ' as 20; a panel wider than the form gives a negative X.
            lOrigin.X = CInt((Me.Width - pnlBack.Width) / 2)
            lOrigin.Y = 0
            '################################################################################################################
            pnlBack.Bounds = New Rectangle(lOrigin.X, lOrigin.Y, pnlBack.Width, Me.Height - 2)
            ' Uses the panel height just set, so this step must follow the bounds change.
            mcMonthCalendar.Location = New Point(CInt((pnlBack.Width - mcMonthCalendar.Width) / 2), CInt((pnlBack.Height - mcMonthCalendar.Height) / 2))
            Me.ResumeLayout()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub pnlBack_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBack.Paint
        '#########################################################################################################////
        'Class      : frmDateBook
        'Date       : 23 January 2006
        'Purpose    : Paint Earth in Background
        '#########################################################################################################////
        Try
            Common.SetBackGround(Common.gEarth, e.Graphics)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Class
