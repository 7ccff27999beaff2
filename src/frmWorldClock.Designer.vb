<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorldClock
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbClock3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbClock4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbClock2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbClock1 As System.Windows.Forms.ComboBox
    Friend WithEvents pnlClock1 As System.Windows.Forms.Panel
    Friend WithEvents pnlClock2 As System.Windows.Forms.Panel
    Friend WithEvents pnlClock3 As System.Windows.Forms.Panel
    Friend WithEvents pnlClock4 As System.Windows.Forms.Panel
    Friend WithEvents lblNotifyTime1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSunday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSaturday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFriday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblThursday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWednesday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTuesday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMonday1 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNotify1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblLocalTime1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSunday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalTime2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNotifyTime2 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNotify2 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSaturday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFriday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblThursday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWednesday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTuesday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMonday2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSunday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalTime3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNotifyTime3 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNotify3 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSaturday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFriday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblThursday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWednesday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTuesday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMonday3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSunday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalTime4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNotifyTime4 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNotify4 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSaturday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFriday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblThursday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWednesday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTuesday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMonday4 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalDate1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalDate2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalDate3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLocalDate4 As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrWorldClock As System.Windows.Forms.Timer
    Friend WithEvents lblDST1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDST2 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDST3 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDST4 As System.Windows.Forms.LinkLabel

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmbClock3 = New System.Windows.Forms.ComboBox
        Me.cmbClock4 = New System.Windows.Forms.ComboBox
        Me.cmbClock2 = New System.Windows.Forms.ComboBox
        Me.cmbClock1 = New System.Windows.Forms.ComboBox
        Me.pnlClock1 = New System.Windows.Forms.Panel
        Me.lblDST1 = New System.Windows.Forms.LinkLabel
        Me.lblLocalDate1 = New System.Windows.Forms.LinkLabel
        Me.lblLocalTime1 = New System.Windows.Forms.LinkLabel
        Me.lblNotifyTime1 = New System.Windows.Forms.LinkLabel
        Me.chkNotify1 = New System.Windows.Forms.CheckBox
        Me.lblSunday1 = New System.Windows.Forms.LinkLabel
        Me.lblSaturday1 = New System.Windows.Forms.LinkLabel
        Me.lblFriday1 = New System.Windows.Forms.LinkLabel
        Me.lblThursday1 = New System.Windows.Forms.LinkLabel
        Me.lblWednesday1 = New System.Windows.Forms.LinkLabel
        Me.lblTuesday1 = New System.Windows.Forms.LinkLabel
        Me.lblMonday1 = New System.Windows.Forms.LinkLabel
        Me.pnlClock2 = New System.Windows.Forms.Panel
        Me.lblDST2 = New System.Windows.Forms.LinkLabel
        Me.lblLocalDate2 = New System.Windows.Forms.LinkLabel
        Me.lblSunday2 = New System.Windows.Forms.LinkLabel
        Me.lblLocalTime2 = New System.Windows.Forms.LinkLabel
        Me.lblNotifyTime2 = New System.Windows.Forms.LinkLabel
        Me.chkNotify2 = New System.Windows.Forms.CheckBox
        Me.lblSaturday2 = New System.Windows.Forms.LinkLabel
        Me.lblFriday2 = New System.Windows.Forms.LinkLabel
        Me.lblThursday2 = New System.Windows.Forms.LinkLabel
        Me.lblWednesday2 = New System.Windows.Forms.LinkLabel
        Me.lblTuesday2 = New System.Windows.Forms.LinkLabel
        Me.lblMonday2 = New System.Windows.Forms.LinkLabel
        Me.pnlClock3 = New System.Windows.Forms.Panel
        Me.lblDST3 = New System.Windows.Forms.LinkLabel
        Me.lblLocalDate3 = New System.Windows.Forms.LinkLabel
        Me.lblSunday3 = New System.Windows.Forms.LinkLabel
        Me.lblLocalTime3 = New System.Windows.Forms.LinkLabel
        Me.lblNotifyTime3 = New System.Windows.Forms.LinkLabel
        Me.chkNotify3 = New System.Windows.Forms.CheckBox
        Me.lblSaturday3 = New System.Windows.Forms.LinkLabel
        Me.lblFriday3 = New System.Windows.Forms.LinkLabel
        Me.lblThursday3 = New System.Windows.Forms.LinkLabel
        Me.lblWednesday3 = New System.Windows.Forms.LinkLabel
        Me.lblTuesday3 = New System.Windows.Forms.LinkLabel
        Me.lblMonday3 = New System.Windows.Forms.LinkLabel
        Me.pnlClock4 = New System.Windows.Forms.Panel
        Me.lblDST4 = New System.Windows.Forms.LinkLabel
        Me.lblLocalDate4 = New System.Windows.Forms.LinkLabel
        Me.lblSunday4 = New System.Windows.Forms.LinkLabel
        Me.lblLocalTime4 = New System.Windows.Forms.LinkLabel
        Me.lblNotifyTime4 = New System.Windows.Forms.LinkLabel
        Me.chkNotify4 = New System.Windows.Forms.CheckBox
        Me.lblSaturday4 = New System.Windows.Forms.LinkLabel
        Me.lblFriday4 = New System.Windows.Forms.LinkLabel
        Me.lblThursday4 = New System.Windows.Forms.LinkLabel
        Me.lblWednesday4 = New System.Windows.Forms.LinkLabel
        Me.lblTuesday4 = New System.Windows.Forms.LinkLabel
        Me.lblMonday4 = New System.Windows.Forms.LinkLabel
        Me.tmrWorldClock = New System.Windows.Forms.Timer
        Me.pnlClock1.SuspendLayout()
        Me.pnlClock2.SuspendLayout()
        Me.pnlClock3.SuspendLayout()
        Me.pnlClock4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbClock3
        '
        Me.cmbClock3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbClock3.Location = New System.Drawing.Point(1, 110)
        Me.cmbClock3.Name = "cmbClock3"
        Me.cmbClock3.Size = New System.Drawing.Size(115, 20)
        Me.cmbClock3.TabIndex = 8
        '
        'cmbClock4
        '
        Me.cmbClock4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbClock4.Location = New System.Drawing.Point(1, 110)
        Me.cmbClock4.Name = "cmbClock4"
        Me.cmbClock4.Size = New System.Drawing.Size(115, 20)
        Me.cmbClock4.TabIndex = 8
        '
        'cmbClock2
        '
        Me.cmbClock2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbClock2.Location = New System.Drawing.Point(1, 110)
        Me.cmbClock2.Name = "cmbClock2"
        Me.cmbClock2.Size = New System.Drawing.Size(115, 20)
        Me.cmbClock2.TabIndex = 2
        '
        'cmbClock1
        '
        Me.cmbClock1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbClock1.Location = New System.Drawing.Point(1, 110)
        Me.cmbClock1.Name = "cmbClock1"
        Me.cmbClock1.Size = New System.Drawing.Size(115, 20)
        Me.cmbClock1.TabIndex = 2
        '
        'pnlClock1
        '
        Me.pnlClock1.Controls.Add(Me.lblDST1)
        Me.pnlClock1.Controls.Add(Me.cmbClock1)
        Me.pnlClock1.Controls.Add(Me.lblLocalDate1)
        Me.pnlClock1.Controls.Add(Me.lblLocalTime1)
        Me.pnlClock1.Controls.Add(Me.lblNotifyTime1)
        Me.pnlClock1.Controls.Add(Me.chkNotify1)
        Me.pnlClock1.Controls.Add(Me.lblSunday1)
        Me.pnlClock1.Controls.Add(Me.lblSaturday1)
        Me.pnlClock1.Controls.Add(Me.lblFriday1)
        Me.pnlClock1.Controls.Add(Me.lblThursday1)
        Me.pnlClock1.Controls.Add(Me.lblWednesday1)
        Me.pnlClock1.Controls.Add(Me.lblTuesday1)
        Me.pnlClock1.Controls.Add(Me.lblMonday1)
        Me.pnlClock1.Location = New System.Drawing.Point(1, 2)
        Me.pnlClock1.Name = "pnlClock1"
        Me.pnlClock1.Size = New System.Drawing.Size(117, 132)
        '
        'lblDST1
        '
        Me.lblDST1.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblDST1.ForeColor = System.Drawing.Color.Red
        Me.lblDST1.Location = New System.Drawing.Point(3, 17)
        Me.lblDST1.Name = "lblDST1"
        Me.lblDST1.Size = New System.Drawing.Size(26, 12)
        Me.lblDST1.TabIndex = 7
        Me.lblDST1.Text = "DST"
        Me.lblDST1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalDate1
        '
        Me.lblLocalDate1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalDate1.ForeColor = System.Drawing.Color.Black
        Me.lblLocalDate1.Location = New System.Drawing.Point(79, 100)
        Me.lblLocalDate1.Name = "lblLocalDate1"
        Me.lblLocalDate1.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalDate1.TabIndex = 4
        Me.lblLocalDate1.Text = "01/12/05"
        Me.lblLocalDate1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLocalTime1
        '
        Me.lblLocalTime1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalTime1.ForeColor = System.Drawing.Color.Black
        Me.lblLocalTime1.Location = New System.Drawing.Point(1, 100)
        Me.lblLocalTime1.Name = "lblLocalTime1"
        Me.lblLocalTime1.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalTime1.TabIndex = 3
        Me.lblLocalTime1.Text = "12:00 PM"
        '
        'lblNotifyTime1
        '
        Me.lblNotifyTime1.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Underline)
        Me.lblNotifyTime1.Location = New System.Drawing.Point(79, 17)
        Me.lblNotifyTime1.Name = "lblNotifyTime1"
        Me.lblNotifyTime1.Size = New System.Drawing.Size(37, 12)
        Me.lblNotifyTime1.TabIndex = 5
        Me.lblNotifyTime1.Text = "12:00 PM"
        Me.lblNotifyTime1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkNotify1
        '
        Me.chkNotify1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkNotify1.Location = New System.Drawing.Point(3, 1)
        Me.chkNotify1.Name = "chkNotify1"
        Me.chkNotify1.Size = New System.Drawing.Size(20, 18)
        Me.chkNotify1.TabIndex = 0
        '
        'lblSunday1
        '
        Me.lblSunday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSunday1.ForeColor = System.Drawing.Color.Black
        Me.lblSunday1.Location = New System.Drawing.Point(104, 1)
        Me.lblSunday1.Name = "lblSunday1"
        Me.lblSunday1.Size = New System.Drawing.Size(12, 16)
        Me.lblSunday1.TabIndex = 1
        Me.lblSunday1.Tag = "6"
        Me.lblSunday1.Text = "S"
        Me.lblSunday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSaturday1
        '
        Me.lblSaturday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSaturday1.ForeColor = System.Drawing.Color.Black
        Me.lblSaturday1.Location = New System.Drawing.Point(91, 1)
        Me.lblSaturday1.Name = "lblSaturday1"
        Me.lblSaturday1.Size = New System.Drawing.Size(12, 16)
        Me.lblSaturday1.TabIndex = 6
        Me.lblSaturday1.Tag = "5"
        Me.lblSaturday1.Text = "S"
        Me.lblSaturday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFriday1
        '
        Me.lblFriday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblFriday1.ForeColor = System.Drawing.Color.Black
        Me.lblFriday1.Location = New System.Drawing.Point(78, 1)
        Me.lblFriday1.Name = "lblFriday1"
        Me.lblFriday1.Size = New System.Drawing.Size(12, 16)
        Me.lblFriday1.TabIndex = 5
        Me.lblFriday1.Tag = "4"
        Me.lblFriday1.Text = "F"
        Me.lblFriday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblThursday1
        '
        Me.lblThursday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblThursday1.ForeColor = System.Drawing.Color.Black
        Me.lblThursday1.Location = New System.Drawing.Point(65, 1)
        Me.lblThursday1.Name = "lblThursday1"
        Me.lblThursday1.Size = New System.Drawing.Size(12, 16)
        Me.lblThursday1.TabIndex = 4
        Me.lblThursday1.Tag = "3"
        Me.lblThursday1.Text = "T"
        Me.lblThursday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWednesday1
        '
        Me.lblWednesday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblWednesday1.ForeColor = System.Drawing.Color.Black
        Me.lblWednesday1.Location = New System.Drawing.Point(52, 1)
        Me.lblWednesday1.Name = "lblWednesday1"
        Me.lblWednesday1.Size = New System.Drawing.Size(12, 16)
        Me.lblWednesday1.TabIndex = 3
        Me.lblWednesday1.Tag = "2"
        Me.lblWednesday1.Text = "W"
        Me.lblWednesday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTuesday1
        '
        Me.lblTuesday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTuesday1.ForeColor = System.Drawing.Color.Black
        Me.lblTuesday1.Location = New System.Drawing.Point(39, 1)
        Me.lblTuesday1.Name = "lblTuesday1"
        Me.lblTuesday1.Size = New System.Drawing.Size(12, 16)
        Me.lblTuesday1.TabIndex = 2
        Me.lblTuesday1.Tag = "1"
        Me.lblTuesday1.Text = "T"
        Me.lblTuesday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMonday1
        '
        Me.lblMonday1.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMonday1.ForeColor = System.Drawing.Color.Black
        Me.lblMonday1.Location = New System.Drawing.Point(26, 1)
        Me.lblMonday1.Name = "lblMonday1"
        Me.lblMonday1.Size = New System.Drawing.Size(12, 16)
        Me.lblMonday1.TabIndex = 1
        Me.lblMonday1.Tag = "0"
        Me.lblMonday1.Text = "M"
        Me.lblMonday1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlClock2
        '
        Me.pnlClock2.Controls.Add(Me.lblDST2)
        Me.pnlClock2.Controls.Add(Me.cmbClock2)
        Me.pnlClock2.Controls.Add(Me.lblLocalDate2)
        Me.pnlClock2.Controls.Add(Me.lblSunday2)
        Me.pnlClock2.Controls.Add(Me.lblLocalTime2)
        Me.pnlClock2.Controls.Add(Me.lblNotifyTime2)
        Me.pnlClock2.Controls.Add(Me.chkNotify2)
        Me.pnlClock2.Controls.Add(Me.lblSaturday2)
        Me.pnlClock2.Controls.Add(Me.lblFriday2)
        Me.pnlClock2.Controls.Add(Me.lblThursday2)
        Me.pnlClock2.Controls.Add(Me.lblWednesday2)
        Me.pnlClock2.Controls.Add(Me.lblTuesday2)
        Me.pnlClock2.Controls.Add(Me.lblMonday2)
        Me.pnlClock2.Location = New System.Drawing.Point(119, 2)
        Me.pnlClock2.Name = "pnlClock2"
        Me.pnlClock2.Size = New System.Drawing.Size(117, 132)
        '
        'lblDST2
        '
        Me.lblDST2.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblDST2.ForeColor = System.Drawing.Color.Red
        Me.lblDST2.Location = New System.Drawing.Point(1, 17)
        Me.lblDST2.Name = "lblDST2"
        Me.lblDST2.Size = New System.Drawing.Size(26, 12)
        Me.lblDST2.TabIndex = 8
        Me.lblDST2.Text = "DST"
        Me.lblDST2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalDate2
        '
        Me.lblLocalDate2.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalDate2.ForeColor = System.Drawing.Color.Black
        Me.lblLocalDate2.Location = New System.Drawing.Point(79, 100)
        Me.lblLocalDate2.Name = "lblLocalDate2"
        Me.lblLocalDate2.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalDate2.TabIndex = 4
        Me.lblLocalDate2.Text = "01/12/05"
        Me.lblLocalDate2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSunday2
        '
        Me.lblSunday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSunday2.ForeColor = System.Drawing.Color.Black
        Me.lblSunday2.Location = New System.Drawing.Point(104, 1)
        Me.lblSunday2.Name = "lblSunday2"
        Me.lblSunday2.Size = New System.Drawing.Size(12, 16)
        Me.lblSunday2.TabIndex = 1
        Me.lblSunday2.Tag = "6"
        Me.lblSunday2.Text = "S"
        Me.lblSunday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalTime2
        '
        Me.lblLocalTime2.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalTime2.ForeColor = System.Drawing.Color.Black
        Me.lblLocalTime2.Location = New System.Drawing.Point(1, 100)
        Me.lblLocalTime2.Name = "lblLocalTime2"
        Me.lblLocalTime2.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalTime2.TabIndex = 3
        Me.lblLocalTime2.Text = "12:00 PM"
        '
        'lblNotifyTime2
        '
        Me.lblNotifyTime2.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Underline)
        Me.lblNotifyTime2.Location = New System.Drawing.Point(79, 17)
        Me.lblNotifyTime2.Name = "lblNotifyTime2"
        Me.lblNotifyTime2.Size = New System.Drawing.Size(37, 12)
        Me.lblNotifyTime2.TabIndex = 5
        Me.lblNotifyTime2.Text = "12:00 PM"
        Me.lblNotifyTime2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkNotify2
        '
        Me.chkNotify2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkNotify2.Location = New System.Drawing.Point(3, 1)
        Me.chkNotify2.Name = "chkNotify2"
        Me.chkNotify2.Size = New System.Drawing.Size(20, 18)
        Me.chkNotify2.TabIndex = 0
        '
        'lblSaturday2
        '
        Me.lblSaturday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSaturday2.ForeColor = System.Drawing.Color.Black
        Me.lblSaturday2.Location = New System.Drawing.Point(91, 1)
        Me.lblSaturday2.Name = "lblSaturday2"
        Me.lblSaturday2.Size = New System.Drawing.Size(12, 16)
        Me.lblSaturday2.TabIndex = 6
        Me.lblSaturday2.Tag = "5"
        Me.lblSaturday2.Text = "S"
        Me.lblSaturday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFriday2
        '
        Me.lblFriday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblFriday2.ForeColor = System.Drawing.Color.Black
        Me.lblFriday2.Location = New System.Drawing.Point(78, 1)
        Me.lblFriday2.Name = "lblFriday2"
        Me.lblFriday2.Size = New System.Drawing.Size(12, 16)
        Me.lblFriday2.TabIndex = 5
        Me.lblFriday2.Tag = "4"
        Me.lblFriday2.Text = "F"
        Me.lblFriday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblThursday2
        '
        Me.lblThursday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblThursday2.ForeColor = System.Drawing.Color.Black
        Me.lblThursday2.Location = New System.Drawing.Point(65, 1)
        Me.lblThursday2.Name = "lblThursday2"
        Me.lblThursday2.Size = New System.Drawing.Size(12, 16)
        Me.lblThursday2.TabIndex = 4
        Me.lblThursday2.Tag = "3"
        Me.lblThursday2.Text = "T"
        Me.lblThursday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWednesday2
        '
        Me.lblWednesday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblWednesday2.ForeColor = System.Drawing.Color.Black
        Me.lblWednesday2.Location = New System.Drawing.Point(52, 1)
        Me.lblWednesday2.Name = "lblWednesday2"
        Me.lblWednesday2.Size = New System.Drawing.Size(12, 16)
        Me.lblWednesday2.TabIndex = 3
        Me.lblWednesday2.Tag = "2"
        Me.lblWednesday2.Text = "W"
        Me.lblWednesday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTuesday2
        '
        Me.lblTuesday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTuesday2.ForeColor = System.Drawing.Color.Black
        Me.lblTuesday2.Location = New System.Drawing.Point(39, 1)
        Me.lblTuesday2.Name = "lblTuesday2"
        Me.lblTuesday2.Size = New System.Drawing.Size(12, 16)
        Me.lblTuesday2.TabIndex = 2
        Me.lblTuesday2.Tag = "1"
        Me.lblTuesday2.Text = "T"
        Me.lblTuesday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMonday2
        '
        Me.lblMonday2.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMonday2.ForeColor = System.Drawing.Color.Black
        Me.lblMonday2.Location = New System.Drawing.Point(26, 1)
        Me.lblMonday2.Name = "lblMonday2"
        Me.lblMonday2.Size = New System.Drawing.Size(12, 16)
        Me.lblMonday2.TabIndex = 1
        Me.lblMonday2.Tag = "0"
        Me.lblMonday2.Text = "M"
        Me.lblMonday2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlClock3
        '
        Me.pnlClock3.Controls.Add(Me.lblDST3)
        Me.pnlClock3.Controls.Add(Me.cmbClock3)
        Me.pnlClock3.Controls.Add(Me.lblLocalDate3)
        Me.pnlClock3.Controls.Add(Me.lblSunday3)
        Me.pnlClock3.Controls.Add(Me.lblLocalTime3)
        Me.pnlClock3.Controls.Add(Me.lblNotifyTime3)
        Me.pnlClock3.Controls.Add(Me.chkNotify3)
        Me.pnlClock3.Controls.Add(Me.lblSaturday3)
        Me.pnlClock3.Controls.Add(Me.lblFriday3)
        Me.pnlClock3.Controls.Add(Me.lblThursday3)
        Me.pnlClock3.Controls.Add(Me.lblWednesday3)
        Me.pnlClock3.Controls.Add(Me.lblTuesday3)
        Me.pnlClock3.Controls.Add(Me.lblMonday3)
        Me.pnlClock3.Location = New System.Drawing.Point(1, 135)
        Me.pnlClock3.Name = "pnlClock3"
        Me.pnlClock3.Size = New System.Drawing.Size(117, 132)
        '
        'lblDST3
        '
        Me.lblDST3.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblDST3.ForeColor = System.Drawing.Color.Red
        Me.lblDST3.Location = New System.Drawing.Point(1, 17)
        Me.lblDST3.Name = "lblDST3"
        Me.lblDST3.Size = New System.Drawing.Size(26, 12)
        Me.lblDST3.TabIndex = 12
        Me.lblDST3.Text = "DST"
        Me.lblDST3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalDate3
        '
        Me.lblLocalDate3.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalDate3.ForeColor = System.Drawing.Color.Black
        Me.lblLocalDate3.Location = New System.Drawing.Point(79, 100)
        Me.lblLocalDate3.Name = "lblLocalDate3"
        Me.lblLocalDate3.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalDate3.TabIndex = 10
        Me.lblLocalDate3.Text = "01/12/05"
        Me.lblLocalDate3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSunday3
        '
        Me.lblSunday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSunday3.ForeColor = System.Drawing.Color.Black
        Me.lblSunday3.Location = New System.Drawing.Point(104, 1)
        Me.lblSunday3.Name = "lblSunday3"
        Me.lblSunday3.Size = New System.Drawing.Size(12, 16)
        Me.lblSunday3.TabIndex = 7
        Me.lblSunday3.Tag = "6"
        Me.lblSunday3.Text = "S"
        Me.lblSunday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalTime3
        '
        Me.lblLocalTime3.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalTime3.ForeColor = System.Drawing.Color.Black
        Me.lblLocalTime3.Location = New System.Drawing.Point(1, 100)
        Me.lblLocalTime3.Name = "lblLocalTime3"
        Me.lblLocalTime3.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalTime3.TabIndex = 9
        Me.lblLocalTime3.Text = "12:00 PM"
        '
        'lblNotifyTime3
        '
        Me.lblNotifyTime3.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Underline)
        Me.lblNotifyTime3.Location = New System.Drawing.Point(79, 17)
        Me.lblNotifyTime3.Name = "lblNotifyTime3"
        Me.lblNotifyTime3.Size = New System.Drawing.Size(37, 12)
        Me.lblNotifyTime3.TabIndex = 11
        Me.lblNotifyTime3.Text = "12:00 PM"
        Me.lblNotifyTime3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkNotify3
        '
        Me.chkNotify3.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkNotify3.Location = New System.Drawing.Point(3, 1)
        Me.chkNotify3.Name = "chkNotify3"
        Me.chkNotify3.Size = New System.Drawing.Size(20, 18)
        Me.chkNotify3.TabIndex = 0
        '
        'lblSaturday3
        '
        Me.lblSaturday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSaturday3.ForeColor = System.Drawing.Color.Black
        Me.lblSaturday3.Location = New System.Drawing.Point(91, 1)
        Me.lblSaturday3.Name = "lblSaturday3"
        Me.lblSaturday3.Size = New System.Drawing.Size(12, 16)
        Me.lblSaturday3.TabIndex = 6
        Me.lblSaturday3.Tag = "5"
        Me.lblSaturday3.Text = "S"
        Me.lblSaturday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFriday3
        '
        Me.lblFriday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblFriday3.ForeColor = System.Drawing.Color.Black
        Me.lblFriday3.Location = New System.Drawing.Point(78, 1)
        Me.lblFriday3.Name = "lblFriday3"
        Me.lblFriday3.Size = New System.Drawing.Size(12, 16)
        Me.lblFriday3.TabIndex = 5
        Me.lblFriday3.Tag = "4"
        Me.lblFriday3.Text = "F"
        Me.lblFriday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblThursday3
        '
        Me.lblThursday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblThursday3.ForeColor = System.Drawing.Color.Black
        Me.lblThursday3.Location = New System.Drawing.Point(65, 1)
        Me.lblThursday3.Name = "lblThursday3"
        Me.lblThursday3.Size = New System.Drawing.Size(12, 16)
        Me.lblThursday3.TabIndex = 4
        Me.lblThursday3.Tag = "3"
        Me.lblThursday3.Text = "T"
        Me.lblThursday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWednesday3
        '
        Me.lblWednesday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblWednesday3.ForeColor = System.Drawing.Color.Black
        Me.lblWednesday3.Location = New System.Drawing.Point(52, 1)
        Me.lblWednesday3.Name = "lblWednesday3"
        Me.lblWednesday3.Size = New System.Drawing.Size(12, 16)
        Me.lblWednesday3.TabIndex = 3
        Me.lblWednesday3.Tag = "2"
        Me.lblWednesday3.Text = "W"
        Me.lblWednesday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTuesday3
        '
        Me.lblTuesday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTuesday3.ForeColor = System.Drawing.Color.Black
        Me.lblTuesday3.Location = New System.Drawing.Point(39, 1)
        Me.lblTuesday3.Name = "lblTuesday3"
        Me.lblTuesday3.Size = New System.Drawing.Size(12, 16)
        Me.lblTuesday3.TabIndex = 2
        Me.lblTuesday3.Tag = "1"
        Me.lblTuesday3.Text = "T"
        Me.lblTuesday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMonday3
        '
        Me.lblMonday3.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMonday3.ForeColor = System.Drawing.Color.Black
        Me.lblMonday3.Location = New System.Drawing.Point(26, 1)
        Me.lblMonday3.Name = "lblMonday3"
        Me.lblMonday3.Size = New System.Drawing.Size(12, 16)
        Me.lblMonday3.TabIndex = 1
        Me.lblMonday3.Tag = "0"
        Me.lblMonday3.Text = "M"
        Me.lblMonday3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlClock4
        '
        Me.pnlClock4.Controls.Add(Me.lblDST4)
        Me.pnlClock4.Controls.Add(Me.cmbClock4)
        Me.pnlClock4.Controls.Add(Me.lblLocalDate4)
        Me.pnlClock4.Controls.Add(Me.lblSunday4)
        Me.pnlClock4.Controls.Add(Me.lblLocalTime4)
        Me.pnlClock4.Controls.Add(Me.lblNotifyTime4)
        Me.pnlClock4.Controls.Add(Me.chkNotify4)
        Me.pnlClock4.Controls.Add(Me.lblSaturday4)
        Me.pnlClock4.Controls.Add(Me.lblFriday4)
        Me.pnlClock4.Controls.Add(Me.lblThursday4)
        Me.pnlClock4.Controls.Add(Me.lblWednesday4)
        Me.pnlClock4.Controls.Add(Me.lblTuesday4)
        Me.pnlClock4.Controls.Add(Me.lblMonday4)
        Me.pnlClock4.Location = New System.Drawing.Point(119, 135)
        Me.pnlClock4.Name = "pnlClock4"
        Me.pnlClock4.Size = New System.Drawing.Size(117, 132)
        '
        'lblDST4
        '
        Me.lblDST4.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblDST4.ForeColor = System.Drawing.Color.Red
        Me.lblDST4.Location = New System.Drawing.Point(1, 17)
        Me.lblDST4.Name = "lblDST4"
        Me.lblDST4.Size = New System.Drawing.Size(26, 12)
        Me.lblDST4.TabIndex = 12
        Me.lblDST4.Text = "DST"
        Me.lblDST4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalDate4
        '
        Me.lblLocalDate4.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalDate4.ForeColor = System.Drawing.Color.Black
        Me.lblLocalDate4.Location = New System.Drawing.Point(79, 100)
        Me.lblLocalDate4.Name = "lblLocalDate4"
        Me.lblLocalDate4.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalDate4.TabIndex = 10
        Me.lblLocalDate4.Text = "01/12/05"
        Me.lblLocalDate4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSunday4
        '
        Me.lblSunday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSunday4.ForeColor = System.Drawing.Color.Black
        Me.lblSunday4.Location = New System.Drawing.Point(104, 0)
        Me.lblSunday4.Name = "lblSunday4"
        Me.lblSunday4.Size = New System.Drawing.Size(12, 16)
        Me.lblSunday4.TabIndex = 7
        Me.lblSunday4.Tag = "6"
        Me.lblSunday4.Text = "S"
        Me.lblSunday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblLocalTime4
        '
        Me.lblLocalTime4.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
        Me.lblLocalTime4.ForeColor = System.Drawing.Color.Black
        Me.lblLocalTime4.Location = New System.Drawing.Point(1, 100)
        Me.lblLocalTime4.Name = "lblLocalTime4"
        Me.lblLocalTime4.Size = New System.Drawing.Size(37, 12)
        Me.lblLocalTime4.TabIndex = 9
        Me.lblLocalTime4.Text = "12:00 PM"
        '
        'lblNotifyTime4
        '
        Me.lblNotifyTime4.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Underline)
        Me.lblNotifyTime4.Location = New System.Drawing.Point(79, 16)
        Me.lblNotifyTime4.Name = "lblNotifyTime4"
        Me.lblNotifyTime4.Size = New System.Drawing.Size(37, 12)
        Me.lblNotifyTime4.TabIndex = 11
        Me.lblNotifyTime4.Text = "12:00 PM"
        Me.lblNotifyTime4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkNotify4
        '
        Me.chkNotify4.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkNotify4.Location = New System.Drawing.Point(3, 0)
        Me.chkNotify4.Name = "chkNotify4"
        Me.chkNotify4.Size = New System.Drawing.Size(20, 18)
        Me.chkNotify4.TabIndex = 0
        '
        'lblSaturday4
        '
        Me.lblSaturday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSaturday4.ForeColor = System.Drawing.Color.Black
        Me.lblSaturday4.Location = New System.Drawing.Point(91, 0)
        Me.lblSaturday4.Name = "lblSaturday4"
        Me.lblSaturday4.Size = New System.Drawing.Size(12, 16)
        Me.lblSaturday4.TabIndex = 6
        Me.lblSaturday4.Tag = "5"
        Me.lblSaturday4.Text = "S"
        Me.lblSaturday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFriday4
        '
        Me.lblFriday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblFriday4.ForeColor = System.Drawing.Color.Black
        Me.lblFriday4.Location = New System.Drawing.Point(78, 0)
        Me.lblFriday4.Name = "lblFriday4"
        Me.lblFriday4.Size = New System.Drawing.Size(12, 16)
        Me.lblFriday4.TabIndex = 5
        Me.lblFriday4.Tag = "4"
        Me.lblFriday4.Text = "F"
        Me.lblFriday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblThursday4
        '
        Me.lblThursday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblThursday4.ForeColor = System.Drawing.Color.Black
        Me.lblThursday4.Location = New System.Drawing.Point(65, 0)
        Me.lblThursday4.Name = "lblThursday4"
        Me.lblThursday4.Size = New System.Drawing.Size(12, 16)
        Me.lblThursday4.TabIndex = 4
        Me.lblThursday4.Tag = "3"
        Me.lblThursday4.Text = "T"
        Me.lblThursday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWednesday4
        '
        Me.lblWednesday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblWednesday4.ForeColor = System.Drawing.Color.Black
        Me.lblWednesday4.Location = New System.Drawing.Point(52, 0)
        Me.lblWednesday4.Name = "lblWednesday4"
        Me.lblWednesday4.Size = New System.Drawing.Size(12, 16)
        Me.lblWednesday4.TabIndex = 3
        Me.lblWednesday4.Tag = "2"
        Me.lblWednesday4.Text = "W"
        Me.lblWednesday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTuesday4
        '
        Me.lblTuesday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTuesday4.ForeColor = System.Drawing.Color.Black
        Me.lblTuesday4.Location = New System.Drawing.Point(39, 0)
        Me.lblTuesday4.Name = "lblTuesday4"
        Me.lblTuesday4.Size = New System.Drawing.Size(12, 16)
        Me.lblTuesday4.TabIndex = 2
        Me.lblTuesday4.Tag = "1"
        Me.lblTuesday4.Text = "T"
        Me.lblTuesday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMonday4
        '
        Me.lblMonday4.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMonday4.ForeColor = System.Drawing.Color.Black
        Me.lblMonday4.Location = New System.Drawing.Point(26, 0)
        Me.lblMonday4.Name = "lblMonday4"
        Me.lblMonday4.Size = New System.Drawing.Size(12, 16)
        Me.lblMonday4.TabIndex = 1
        Me.lblMonday4.Tag = "0"
        Me.lblMonday4.Text = "M"
        Me.lblMonday4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tmrWorldClock
        '
        '
        'frmWorldClock
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.pnlClock3)
        Me.Controls.Add(Me.pnlClock4)
        Me.Controls.Add(Me.pnlClock2)
        Me.Controls.Add(Me.pnlClock1)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorldClock"
        Me.Text = "frmWorldClock"
        Me.pnlClock1.ResumeLayout(False)
        Me.pnlClock2.ResumeLayout(False)
        Me.pnlClock3.ResumeLayout(False)
        Me.pnlClock4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
