<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmstCountry
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmbCountry = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAmbulance = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.chkDST = New System.Windows.Forms.CheckBox
        Me.lblPolice_Label = New System.Windows.Forms.Label
        Me.lblFire_Label = New System.Windows.Forms.Label
        Me.lblAmbulance_Label = New System.Windows.Forms.Label
        Me.txtFire = New System.Windows.Forms.TextBox
        Me.txtPolice = New System.Windows.Forms.TextBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.txtCurrency = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFullName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbStartMonth = New System.Windows.Forms.ComboBox
        Me.cmbEndMonth = New System.Windows.Forms.ComboBox
        Me.cmbStartDay = New System.Windows.Forms.ComboBox
        Me.cmbEndDay = New System.Windows.Forms.ComboBox
        Me.cmbStartDayofWeek = New System.Windows.Forms.ComboBox
        Me.cmbEndDayofWeek = New System.Windows.Forms.ComboBox
        Me.nudOffSet = New System.Windows.Forms.NumericUpDown
        Me.lblOffSet = New System.Windows.Forms.Label
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker
        Me.dtpEndTime = New System.Windows.Forms.DateTimePicker
        Me.lblStartMonth = New System.Windows.Forms.Label
        Me.lblStartDay = New System.Windows.Forms.Label
        Me.lblStartDayOfWeek = New System.Windows.Forms.Label
        Me.lblEndDayOfWeek = New System.Windows.Forms.Label
        Me.lblEndDay = New System.Windows.Forms.Label
        Me.lblEndMonth = New System.Windows.Forms.Label
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.Button1 = New System.Windows.Forms.Button
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbCountry
        '
        Me.cmbCountry.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbCountry.Location = New System.Drawing.Point(59, 5)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(178, 20)
        Me.cmbCountry.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnSave.Location = New System.Drawing.Point(165, 248)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "&Save"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.Text = "&Country"
        '
        'txtAmbulance
        '
        Me.txtAmbulance.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAmbulance.Location = New System.Drawing.Point(59, 48)
        Me.txtAmbulance.MaxLength = 32
        Me.txtAmbulance.Name = "txtAmbulance"
        Me.txtAmbulance.Size = New System.Drawing.Size(178, 19)
        Me.txtAmbulance.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(2, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 14)
        Me.Label8.Text = "Rate"
        '
        'lblStartTime
        '
        Me.lblStartTime.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblStartTime.ForeColor = System.Drawing.Color.Navy
        Me.lblStartTime.Location = New System.Drawing.Point(2, 179)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(52, 14)
        Me.lblStartTime.Text = "Start Time"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkDST
        '
        Me.chkDST.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkDST.Location = New System.Drawing.Point(2, 156)
        Me.chkDST.Name = "chkDST"
        Me.chkDST.Size = New System.Drawing.Size(126, 20)
        Me.chkDST.TabIndex = 7
        Me.chkDST.Text = "Daylight Saving Time"
        '
        'lblPolice_Label
        '
        Me.lblPolice_Label.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblPolice_Label.ForeColor = System.Drawing.Color.Black
        Me.lblPolice_Label.Location = New System.Drawing.Point(2, 93)
        Me.lblPolice_Label.Name = "lblPolice_Label"
        Me.lblPolice_Label.Size = New System.Drawing.Size(56, 13)
        Me.lblPolice_Label.Text = "Police"
        '
        'lblFire_Label
        '
        Me.lblFire_Label.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblFire_Label.ForeColor = System.Drawing.Color.Black
        Me.lblFire_Label.Location = New System.Drawing.Point(3, 72)
        Me.lblFire_Label.Name = "lblFire_Label"
        Me.lblFire_Label.Size = New System.Drawing.Size(56, 13)
        Me.lblFire_Label.Text = "Fire"
        '
        'lblAmbulance_Label
        '
        Me.lblAmbulance_Label.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblAmbulance_Label.ForeColor = System.Drawing.Color.Black
        Me.lblAmbulance_Label.Location = New System.Drawing.Point(3, 51)
        Me.lblAmbulance_Label.Name = "lblAmbulance_Label"
        Me.lblAmbulance_Label.Size = New System.Drawing.Size(56, 13)
        Me.lblAmbulance_Label.Text = "Ambulance"
        '
        'txtFire
        '
        Me.txtFire.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtFire.Location = New System.Drawing.Point(59, 69)
        Me.txtFire.MaxLength = 32
        Me.txtFire.Name = "txtFire"
        Me.txtFire.Size = New System.Drawing.Size(178, 19)
        Me.txtFire.TabIndex = 3
        '
        'txtPolice
        '
        Me.txtPolice.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtPolice.Location = New System.Drawing.Point(59, 90)
        Me.txtPolice.MaxLength = 32
        Me.txtPolice.Name = "txtPolice"
        Me.txtPolice.Size = New System.Drawing.Size(178, 19)
        Me.txtPolice.TabIndex = 4
        '
        'txtRate
        '
        Me.txtRate.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtRate.Location = New System.Drawing.Point(59, 132)
        Me.txtRate.MaxLength = 8
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(85, 19)
        Me.txtRate.TabIndex = 6
        '
        'txtCurrency
        '
        Me.txtCurrency.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCurrency.Location = New System.Drawing.Point(59, 111)
        Me.txtCurrency.MaxLength = 100
        Me.txtCurrency.Name = "txtCurrency"
        Me.txtCurrency.Size = New System.Drawing.Size(178, 19)
        Me.txtCurrency.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(2, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.Text = "Currency"
        '
        'txtFullName
        '
        Me.txtFullName.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtFullName.Location = New System.Drawing.Point(59, 27)
        Me.txtFullName.MaxLength = 50
        Me.txtFullName.Name = "txtFullName"
        Me.txtFullName.Size = New System.Drawing.Size(178, 19)
        Me.txtFullName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.Text = "&Full Name"
        '
        'cmbStartMonth
        '
        Me.cmbStartMonth.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbStartMonth.Location = New System.Drawing.Point(73, 191)
        Me.cmbStartMonth.Name = "cmbStartMonth"
        Me.cmbStartMonth.Size = New System.Drawing.Size(64, 18)
        Me.cmbStartMonth.TabIndex = 10
        '
        'cmbEndMonth
        '
        Me.cmbEndMonth.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbEndMonth.Location = New System.Drawing.Point(74, 226)
        Me.cmbEndMonth.Name = "cmbEndMonth"
        Me.cmbEndMonth.Size = New System.Drawing.Size(64, 18)
        Me.cmbEndMonth.TabIndex = 14
        '
        'cmbStartDay
        '
        Me.cmbStartDay.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbStartDay.Location = New System.Drawing.Point(139, 191)
        Me.cmbStartDay.Name = "cmbStartDay"
        Me.cmbStartDay.Size = New System.Drawing.Size(44, 18)
        Me.cmbStartDay.TabIndex = 11
        '
        'cmbEndDay
        '
        Me.cmbEndDay.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbEndDay.Location = New System.Drawing.Point(139, 226)
        Me.cmbEndDay.Name = "cmbEndDay"
        Me.cmbEndDay.Size = New System.Drawing.Size(44, 18)
        Me.cmbEndDay.TabIndex = 15
        '
        'cmbStartDayofWeek
        '
        Me.cmbStartDayofWeek.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbStartDayofWeek.Location = New System.Drawing.Point(184, 191)
        Me.cmbStartDayofWeek.Name = "cmbStartDayofWeek"
        Me.cmbStartDayofWeek.Size = New System.Drawing.Size(55, 18)
        Me.cmbStartDayofWeek.TabIndex = 12
        '
        'cmbEndDayofWeek
        '
        Me.cmbEndDayofWeek.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbEndDayofWeek.Location = New System.Drawing.Point(184, 226)
        Me.cmbEndDayofWeek.Name = "cmbEndDayofWeek"
        Me.cmbEndDayofWeek.Size = New System.Drawing.Size(55, 18)
        Me.cmbEndDayofWeek.TabIndex = 16
        '
        'nudOffSet
        '
        Me.nudOffSet.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.nudOffSet.Location = New System.Drawing.Point(184, 157)
        Me.nudOffSet.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudOffSet.Name = "nudOffSet"
        Me.nudOffSet.Size = New System.Drawing.Size(53, 18)
        Me.nudOffSet.TabIndex = 8
        Me.nudOffSet.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lblOffSet
        '
        Me.lblOffSet.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblOffSet.ForeColor = System.Drawing.Color.Black
        Me.lblOffSet.Location = New System.Drawing.Point(131, 162)
        Me.lblOffSet.Name = "lblOffSet"
        Me.lblOffSet.Size = New System.Drawing.Size(60, 13)
        Me.lblOffSet.Text = "Off Set[min]"
        '
        'dtpStartTime
        '
        Me.dtpStartTime.CustomFormat = "hh:mm tt"
        Me.dtpStartTime.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartTime.Location = New System.Drawing.Point(2, 191)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.ShowUpDown = True
        Me.dtpStartTime.Size = New System.Drawing.Size(71, 18)
        Me.dtpStartTime.TabIndex = 9
        '
        'dtpEndTime
        '
        Me.dtpEndTime.CustomFormat = "hh:mm tt"
        Me.dtpEndTime.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.dtpEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndTime.Location = New System.Drawing.Point(2, 226)
        Me.dtpEndTime.Name = "dtpEndTime"
        Me.dtpEndTime.ShowUpDown = True
        Me.dtpEndTime.Size = New System.Drawing.Size(71, 18)
        Me.dtpEndTime.TabIndex = 13
        '
        'lblStartMonth
        '
        Me.lblStartMonth.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblStartMonth.ForeColor = System.Drawing.Color.Navy
        Me.lblStartMonth.Location = New System.Drawing.Point(74, 179)
        Me.lblStartMonth.Name = "lblStartMonth"
        Me.lblStartMonth.Size = New System.Drawing.Size(67, 18)
        Me.lblStartMonth.Text = "Month"
        Me.lblStartMonth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStartDay
        '
        Me.lblStartDay.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblStartDay.ForeColor = System.Drawing.Color.Navy
        Me.lblStartDay.Location = New System.Drawing.Point(142, 179)
        Me.lblStartDay.Name = "lblStartDay"
        Me.lblStartDay.Size = New System.Drawing.Size(41, 18)
        Me.lblStartDay.Text = "Day"
        Me.lblStartDay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStartDayOfWeek
        '
        Me.lblStartDayOfWeek.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblStartDayOfWeek.ForeColor = System.Drawing.Color.Navy
        Me.lblStartDayOfWeek.Location = New System.Drawing.Point(184, 179)
        Me.lblStartDayOfWeek.Name = "lblStartDayOfWeek"
        Me.lblStartDayOfWeek.Size = New System.Drawing.Size(55, 18)
        Me.lblStartDayOfWeek.Text = "[Day Week]"
        Me.lblStartDayOfWeek.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEndDayOfWeek
        '
        Me.lblEndDayOfWeek.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblEndDayOfWeek.ForeColor = System.Drawing.Color.Navy
        Me.lblEndDayOfWeek.Location = New System.Drawing.Point(184, 214)
        Me.lblEndDayOfWeek.Name = "lblEndDayOfWeek"
        Me.lblEndDayOfWeek.Size = New System.Drawing.Size(55, 18)
        Me.lblEndDayOfWeek.Text = "[Day Week]"
        Me.lblEndDayOfWeek.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEndDay
        '
        Me.lblEndDay.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblEndDay.ForeColor = System.Drawing.Color.Navy
        Me.lblEndDay.Location = New System.Drawing.Point(142, 214)
        Me.lblEndDay.Name = "lblEndDay"
        Me.lblEndDay.Size = New System.Drawing.Size(41, 18)
        Me.lblEndDay.Text = "Day"
        Me.lblEndDay.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEndMonth
        '
        Me.lblEndMonth.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblEndMonth.ForeColor = System.Drawing.Color.Navy
        Me.lblEndMonth.Location = New System.Drawing.Point(74, 214)
        Me.lblEndMonth.Name = "lblEndMonth"
        Me.lblEndMonth.Size = New System.Drawing.Size(67, 18)
        Me.lblEndMonth.Text = "Month"
        Me.lblEndMonth.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEndTime
        '
        Me.lblEndTime.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Regular)
        Me.lblEndTime.ForeColor = System.Drawing.Color.Navy
        Me.lblEndTime.Location = New System.Drawing.Point(2, 214)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(52, 14)
        Me.lblEndTime.Text = "End Time"
        Me.lblEndTime.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(88, 248)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 20)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Test DST"
        Me.Button1.Visible = False
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.nudOffSet)
        Me.pnlBack.Controls.Add(Me.cmbCountry)
        Me.pnlBack.Controls.Add(Me.txtAmbulance)
        Me.pnlBack.Controls.Add(Me.txtFire)
        Me.pnlBack.Controls.Add(Me.txtFullName)
        Me.pnlBack.Controls.Add(Me.txtPolice)
        Me.pnlBack.Controls.Add(Me.txtRate)
        Me.pnlBack.Controls.Add(Me.txtCurrency)
        Me.pnlBack.Controls.Add(Me.cmbEndDay)
        Me.pnlBack.Controls.Add(Me.Button1)
        Me.pnlBack.Controls.Add(Me.cmbStartMonth)
        Me.pnlBack.Controls.Add(Me.lblOffSet)
        Me.pnlBack.Controls.Add(Me.cmbStartDay)
        Me.pnlBack.Controls.Add(Me.btnSave)
        Me.pnlBack.Controls.Add(Me.lblPolice_Label)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.cmbStartDayofWeek)
        Me.pnlBack.Controls.Add(Me.dtpEndTime)
        Me.pnlBack.Controls.Add(Me.lblFire_Label)
        Me.pnlBack.Controls.Add(Me.lblStartDay)
        Me.pnlBack.Controls.Add(Me.Label8)
        Me.pnlBack.Controls.Add(Me.cmbEndMonth)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.dtpStartTime)
        Me.pnlBack.Controls.Add(Me.lblAmbulance_Label)
        Me.pnlBack.Controls.Add(Me.lblStartDayOfWeek)
        Me.pnlBack.Controls.Add(Me.lblEndMonth)
        Me.pnlBack.Controls.Add(Me.lblStartTime)
        Me.pnlBack.Controls.Add(Me.Label4)
        Me.pnlBack.Controls.Add(Me.cmbEndDayofWeek)
        Me.pnlBack.Controls.Add(Me.chkDST)
        Me.pnlBack.Controls.Add(Me.lblEndTime)
        Me.pnlBack.Controls.Add(Me.lblEndDayOfWeek)
        Me.pnlBack.Controls.Add(Me.lblStartMonth)
        Me.pnlBack.Controls.Add(Me.lblEndDay)
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 268)
        '
        'frmstCountry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pnlBack)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmstCountry"
        Me.Text = "Country"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAmbulance As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents chkDST As System.Windows.Forms.CheckBox
    Friend WithEvents lblPolice_Label As System.Windows.Forms.Label
    Friend WithEvents lblFire_Label As System.Windows.Forms.Label
    Friend WithEvents lblAmbulance_Label As System.Windows.Forms.Label
    Friend WithEvents txtFire As System.Windows.Forms.TextBox
    Friend WithEvents txtPolice As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrency As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFullName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbStartMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStartDay As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEndDay As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStartDayofWeek As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEndDayofWeek As System.Windows.Forms.ComboBox
    Friend WithEvents nudOffSet As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOffSet As System.Windows.Forms.Label
    Friend WithEvents dtpStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblStartMonth As System.Windows.Forms.Label
    Friend WithEvents lblStartDay As System.Windows.Forms.Label
    Friend WithEvents lblStartDayOfWeek As System.Windows.Forms.Label
    Friend WithEvents lblEndDayOfWeek As System.Windows.Forms.Label
    Friend WithEvents lblEndDay As System.Windows.Forms.Label
    Friend WithEvents lblEndMonth As System.Windows.Forms.Label
    Friend WithEvents lblEndTime As System.Windows.Forms.Label
    Private WithEvents mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pnlBack As System.Windows.Forms.Panel

#End Region

End Class
