<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStopWatch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblHour As System.Windows.Forms.Label
    Friend WithEvents lblMinute As System.Windows.Forms.Label
    Friend WithEvents lblSecond As System.Windows.Forms.Label
    Friend WithEvents lblTenthSecond As System.Windows.Forms.Label
    Friend WithEvents tmrStopWatch As System.Windows.Forms.Timer
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents mnuStopWatch As System.Windows.Forms.MainMenu
    Friend WithEvents mnuStartStop As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClear As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHour = New System.Windows.Forms.Label()
        Me.lblMinute = New System.Windows.Forms.Label()
        Me.lblSecond = New System.Windows.Forms.Label()
        Me.lblTenthSecond = New System.Windows.Forms.Label()
        Me.tmrStopWatch = New System.Windows.Forms.Timer()
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mnuStopWatch = New System.Windows.Forms.MainMenu()
        Me.mnuStartStop = New System.Windows.Forms.MenuItem()
        Me.mnuClear = New System.Windows.Forms.MenuItem()
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblHour
        '
        Me.lblHour.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblHour.Location = New System.Drawing.Point(9, 19)
        Me.lblHour.Name = "lblHour"
        Me.lblHour.Size = New System.Drawing.Size(42, 34)
        Me.lblHour.Text = "23"
        Me.lblHour.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMinute
        '
        Me.lblMinute.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblMinute.Location = New System.Drawing.Point(69, 19)
        Me.lblMinute.Name = "lblMinute"
        Me.lblMinute.Size = New System.Drawing.Size(42, 34)
        Me.lblMinute.Text = "60"
        Me.lblMinute.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSecond
        '
        Me.lblSecond.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblSecond.Location = New System.Drawing.Point(129, 19)
        Me.lblSecond.Name = "lblSecond"
        Me.lblSecond.Size = New System.Drawing.Size(42, 34)
        Me.lblSecond.Text = "60"
        Me.lblSecond.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTenthSecond
        '
        Me.lblTenthSecond.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lblTenthSecond.Location = New System.Drawing.Point(189, 19)
        Me.lblTenthSecond.Name = "lblTenthSecond"
        Me.lblTenthSecond.Size = New System.Drawing.Size(42, 34)
        Me.lblTenthSecond.Text = "10"
        Me.lblTenthSecond.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.lblSecond)
        Me.pnlBack.Controls.Add(Me.lblHour)
        Me.pnlBack.Controls.Add(Me.lblMinute)
        Me.pnlBack.Controls.Add(Me.lblTenthSecond)
        Me.pnlBack.Location = New System.Drawing.Point(0, 78)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 71)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(171, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 34)
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(51, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 34)
        Me.Label2.Text = ":"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(111, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 34)
        Me.Label1.Text = ":"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'mnuStopWatch
        '
        Me.mnuStopWatch.MenuItems.Add(Me.mnuStartStop)
        Me.mnuStopWatch.MenuItems.Add(Me.mnuClear)
        '
        'mnuStartStop
        '
        Me.mnuStartStop.Text = "&Start"
        '
        'mnuClear
        '
        Me.mnuClear.Text = "&Clear"
        '
        'frmStopWatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlBack)
        Me.Menu = Me.mnuStopWatch
        Me.Name = "frmStopWatch"
        Me.Text = "frmStopWatch"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
