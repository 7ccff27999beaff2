<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateBook
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.mcMonthCalendar = New System.Windows.Forms.MonthCalendar
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.mcMonthCalendar)
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 264)
        '
        'mcMonthCalendar
        '
        Me.mcMonthCalendar.FirstDayOfWeek = System.Windows.Forms.Day.Monday
        Me.mcMonthCalendar.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular)
        Me.mcMonthCalendar.Location = New System.Drawing.Point(39, 12)
        Me.mcMonthCalendar.Name = "mcMonthCalendar"
        Me.mcMonthCalendar.SelectionEnd = Date.Today
        Me.mcMonthCalendar.Size = New System.Drawing.Size(163, 158)
        Me.mcMonthCalendar.TabIndex = 2
        Me.mcMonthCalendar.TodayDate = Date.Today
        '
        'frmDateBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.pnlBack)
        Me.Name = "frmDateBook"
        Me.Text = "frmDateBook"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents mcMonthCalendar As System.Windows.Forms.MonthCalendar
End Class
