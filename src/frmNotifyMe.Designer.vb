<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotifyMe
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
        Me.lblCity = New System.Windows.Forms.Label
        Me.cmbCity = New System.Windows.Forms.ComboBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.lblTimeDate = New System.Windows.Forms.Label
        Me.lblOccasion = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.dtpTime = New System.Windows.Forms.DateTimePicker
        Me.lblType = New System.Windows.Forms.Label
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.lblSunday = New System.Windows.Forms.LinkLabel
        Me.lblSaturday = New System.Windows.Forms.LinkLabel
        Me.lblFriday = New System.Windows.Forms.LinkLabel
        Me.lblThursday = New System.Windows.Forms.LinkLabel
        Me.lblWednesday = New System.Windows.Forms.LinkLabel
        Me.lblTuesday = New System.Windows.Forms.LinkLabel
        Me.lblMonday = New System.Windows.Forms.LinkLabel
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.txtOccasion = New System.Windows.Forms.TextBox
        Me.txtType = New System.Windows.Forms.TextBox
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCity
        '
        Me.lblCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCity.Location = New System.Drawing.Point(1, 32)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(56, 17)
        Me.lblCity.Text = "City"
        '
        'cmbCity
        '
        Me.cmbCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbCity.Location = New System.Drawing.Point(58, 30)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(179, 20)
        Me.cmbCity.TabIndex = 1
        '
        'dtpDate
        '
        Me.dtpDate.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpDate.Location = New System.Drawing.Point(142, 77)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.ShowUpDown = True
        Me.dtpDate.Size = New System.Drawing.Size(95, 20)
        Me.dtpDate.TabIndex = 10
        '
        'lblTimeDate
        '
        Me.lblTimeDate.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTimeDate.Location = New System.Drawing.Point(1, 79)
        Me.lblTimeDate.Name = "lblTimeDate"
        Me.lblTimeDate.Size = New System.Drawing.Size(56, 17)
        Me.lblTimeDate.Text = "Time/Date"
        '
        'lblOccasion
        '
        Me.lblOccasion.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblOccasion.Location = New System.Drawing.Point(1, 8)
        Me.lblOccasion.Name = "lblOccasion"
        Me.lblOccasion.Size = New System.Drawing.Size(56, 17)
        Me.lblOccasion.Text = "Occasion"
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblDescription.Location = New System.Drawing.Point(1, 112)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(56, 17)
        Me.lblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDescription.Location = New System.Drawing.Point(58, 101)
        Me.txtDescription.MaxLength = 50
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(179, 39)
        Me.txtDescription.TabIndex = 11
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.Location = New System.Drawing.Point(165, 164)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "&Save"
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnDelete.Location = New System.Drawing.Point(91, 164)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 20)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "&Delete"
        '
        'dtpTime
        '
        Me.dtpTime.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpTime.Location = New System.Drawing.Point(58, 77)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(82, 20)
        Me.dtpTime.TabIndex = 9
        '
        'lblType
        '
        Me.lblType.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblType.Location = New System.Drawing.Point(1, 55)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(56, 17)
        Me.lblType.Text = "Type"
        '
        'chkActive
        '
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkActive.Location = New System.Drawing.Point(177, 145)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(60, 19)
        Me.chkActive.TabIndex = 12
        Me.chkActive.Text = "Active"
        '
        'lblSunday
        '
        Me.lblSunday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSunday.ForeColor = System.Drawing.Color.Black
        Me.lblSunday.Location = New System.Drawing.Point(223, 55)
        Me.lblSunday.Name = "lblSunday"
        Me.lblSunday.Size = New System.Drawing.Size(12, 16)
        Me.lblSunday.TabIndex = 40
        Me.lblSunday.Tag = "6"
        Me.lblSunday.Text = "S"
        Me.lblSunday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSaturday
        '
        Me.lblSaturday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSaturday.ForeColor = System.Drawing.Color.Black
        Me.lblSaturday.Location = New System.Drawing.Point(210, 55)
        Me.lblSaturday.Name = "lblSaturday"
        Me.lblSaturday.Size = New System.Drawing.Size(12, 16)
        Me.lblSaturday.TabIndex = 8
        Me.lblSaturday.Tag = "5"
        Me.lblSaturday.Text = "S"
        Me.lblSaturday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFriday
        '
        Me.lblFriday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblFriday.ForeColor = System.Drawing.Color.Black
        Me.lblFriday.Location = New System.Drawing.Point(197, 55)
        Me.lblFriday.Name = "lblFriday"
        Me.lblFriday.Size = New System.Drawing.Size(12, 16)
        Me.lblFriday.TabIndex = 7
        Me.lblFriday.Tag = "4"
        Me.lblFriday.Text = "F"
        Me.lblFriday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblThursday
        '
        Me.lblThursday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblThursday.ForeColor = System.Drawing.Color.Black
        Me.lblThursday.Location = New System.Drawing.Point(184, 55)
        Me.lblThursday.Name = "lblThursday"
        Me.lblThursday.Size = New System.Drawing.Size(12, 16)
        Me.lblThursday.TabIndex = 6
        Me.lblThursday.Tag = "3"
        Me.lblThursday.Text = "T"
        Me.lblThursday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWednesday
        '
        Me.lblWednesday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblWednesday.ForeColor = System.Drawing.Color.Black
        Me.lblWednesday.Location = New System.Drawing.Point(171, 55)
        Me.lblWednesday.Name = "lblWednesday"
        Me.lblWednesday.Size = New System.Drawing.Size(12, 16)
        Me.lblWednesday.TabIndex = 5
        Me.lblWednesday.Tag = "2"
        Me.lblWednesday.Text = "W"
        Me.lblWednesday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTuesday
        '
        Me.lblTuesday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblTuesday.ForeColor = System.Drawing.Color.Black
        Me.lblTuesday.Location = New System.Drawing.Point(158, 55)
        Me.lblTuesday.Name = "lblTuesday"
        Me.lblTuesday.Size = New System.Drawing.Size(12, 16)
        Me.lblTuesday.TabIndex = 4
        Me.lblTuesday.Tag = "1"
        Me.lblTuesday.Text = "T"
        Me.lblTuesday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMonday
        '
        Me.lblMonday.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMonday.ForeColor = System.Drawing.Color.Black
        Me.lblMonday.Location = New System.Drawing.Point(145, 55)
        Me.lblMonday.Name = "lblMonday"
        Me.lblMonday.Size = New System.Drawing.Size(12, 16)
        Me.lblMonday.TabIndex = 3
        Me.lblMonday.Tag = "0"
        Me.lblMonday.Text = "M"
        Me.lblMonday.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.txtType)
        Me.pnlBack.Controls.Add(Me.txtOccasion)
        Me.pnlBack.Controls.Add(Me.lblSunday)
        Me.pnlBack.Controls.Add(Me.lblCity)
        Me.pnlBack.Controls.Add(Me.lblSaturday)
        Me.pnlBack.Controls.Add(Me.cmbCity)
        Me.pnlBack.Controls.Add(Me.lblFriday)
        Me.pnlBack.Controls.Add(Me.dtpDate)
        Me.pnlBack.Controls.Add(Me.lblThursday)
        Me.pnlBack.Controls.Add(Me.lblTimeDate)
        Me.pnlBack.Controls.Add(Me.lblWednesday)
        Me.pnlBack.Controls.Add(Me.lblOccasion)
        Me.pnlBack.Controls.Add(Me.lblTuesday)
        Me.pnlBack.Controls.Add(Me.lblDescription)
        Me.pnlBack.Controls.Add(Me.lblMonday)
        Me.pnlBack.Controls.Add(Me.txtDescription)
        Me.pnlBack.Controls.Add(Me.chkActive)
        Me.pnlBack.Controls.Add(Me.btnSave)
        Me.pnlBack.Controls.Add(Me.btnDelete)
        Me.pnlBack.Controls.Add(Me.lblType)
        Me.pnlBack.Controls.Add(Me.dtpTime)
        Me.pnlBack.Location = New System.Drawing.Point(0, 3)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 191)
        '
        'txtOccasion
        '
        Me.txtOccasion.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtOccasion.Location = New System.Drawing.Point(58, 7)
        Me.txtOccasion.MaxLength = 32
        Me.txtOccasion.Name = "txtOccasion"
        Me.txtOccasion.Size = New System.Drawing.Size(179, 19)
        Me.txtOccasion.TabIndex = 1
        Me.txtOccasion.Text = "TextBox1"
        '
        'txtType
        '
        Me.txtType.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtType.Location = New System.Drawing.Point(58, 54)
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(81, 19)
        Me.txtType.TabIndex = 46
        '
        'frmNotifyMe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.pnlBack)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.MinimizeBox = False
        Me.Name = "frmNotifyMe"
        Me.Text = "Notify Me"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeDate As System.Windows.Forms.Label
    Friend WithEvents lblOccasion As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblSunday As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSaturday As System.Windows.Forms.LinkLabel
    Friend WithEvents lblFriday As System.Windows.Forms.LinkLabel
    Friend WithEvents lblThursday As System.Windows.Forms.LinkLabel
    Friend WithEvents lblWednesday As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTuesday As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMonday As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents txtOccasion As System.Windows.Forms.TextBox
    Friend WithEvents txtType As System.Windows.Forms.TextBox
End Class
