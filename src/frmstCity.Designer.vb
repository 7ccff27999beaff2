<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmstCity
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
        Me.cmbCity = New System.Windows.Forms.ComboBox
        Me.cmbCountry = New System.Windows.Forms.ComboBox
        Me.nudLatDegree = New System.Windows.Forms.NumericUpDown
        Me.nudLatMinute = New System.Windows.Forms.NumericUpDown
        Me.cmbLatPole = New System.Windows.Forms.ComboBox
        Me.cmbLongPole = New System.Windows.Forms.ComboBox
        Me.nudLongMinute = New System.Windows.Forms.NumericUpDown
        Me.nudLongDegree = New System.Windows.Forms.NumericUpDown
        Me.cmbUTC = New System.Windows.Forms.ComboBox
        Me.chkDST = New System.Windows.Forms.CheckBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtAirportCode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDialPrefix = New System.Windows.Forms.TextBox
        Me.txtAreaCode = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbCity
        '
        Me.cmbCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbCity.Location = New System.Drawing.Point(56, 8)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(181, 20)
        Me.cmbCity.TabIndex = 0
        '
        'cmbCountry
        '
        Me.cmbCountry.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbCountry.Location = New System.Drawing.Point(56, 30)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(181, 20)
        Me.cmbCountry.TabIndex = 1
        '
        'nudLatDegree
        '
        Me.nudLatDegree.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nudLatDegree.Location = New System.Drawing.Point(110, 52)
        Me.nudLatDegree.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.nudLatDegree.Name = "nudLatDegree"
        Me.nudLatDegree.Size = New System.Drawing.Size(63, 20)
        Me.nudLatDegree.TabIndex = 3
        '
        'nudLatMinute
        '
        Me.nudLatMinute.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nudLatMinute.Location = New System.Drawing.Point(174, 52)
        Me.nudLatMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudLatMinute.Name = "nudLatMinute"
        Me.nudLatMinute.Size = New System.Drawing.Size(63, 20)
        Me.nudLatMinute.TabIndex = 4
        '
        'cmbLatPole
        '
        Me.cmbLatPole.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbLatPole.Location = New System.Drawing.Point(56, 52)
        Me.cmbLatPole.Name = "cmbLatPole"
        Me.cmbLatPole.Size = New System.Drawing.Size(53, 20)
        Me.cmbLatPole.TabIndex = 2
        '
        'cmbLongPole
        '
        Me.cmbLongPole.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbLongPole.Location = New System.Drawing.Point(56, 73)
        Me.cmbLongPole.Name = "cmbLongPole"
        Me.cmbLongPole.Size = New System.Drawing.Size(53, 20)
        Me.cmbLongPole.TabIndex = 6
        '
        'nudLongMinute
        '
        Me.nudLongMinute.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nudLongMinute.Location = New System.Drawing.Point(174, 73)
        Me.nudLongMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudLongMinute.Name = "nudLongMinute"
        Me.nudLongMinute.Size = New System.Drawing.Size(63, 20)
        Me.nudLongMinute.TabIndex = 8
        '
        'nudLongDegree
        '
        Me.nudLongDegree.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nudLongDegree.Location = New System.Drawing.Point(110, 73)
        Me.nudLongDegree.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.nudLongDegree.Name = "nudLongDegree"
        Me.nudLongDegree.Size = New System.Drawing.Size(63, 20)
        Me.nudLongDegree.TabIndex = 7
        '
        'cmbUTC
        '
        Me.cmbUTC.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbUTC.Location = New System.Drawing.Point(56, 95)
        Me.cmbUTC.Name = "cmbUTC"
        Me.cmbUTC.Size = New System.Drawing.Size(181, 20)
        Me.cmbUTC.TabIndex = 10
        '
        'chkDST
        '
        Me.chkDST.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.chkDST.Location = New System.Drawing.Point(2, 117)
        Me.chkDST.Name = "chkDST"
        Me.chkDST.Size = New System.Drawing.Size(209, 20)
        Me.chkDST.TabIndex = 11
        Me.chkDST.Text = "Day Light Saving Time"
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnDelete.Location = New System.Drawing.Point(92, 192)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 20)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "&Delete"
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.btnSave.Location = New System.Drawing.Point(165, 192)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Save"
        '
        'txtAirportCode
        '
        Me.txtAirportCode.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAirportCode.Location = New System.Drawing.Point(67, 140)
        Me.txtAirportCode.MaxLength = 3
        Me.txtAirportCode.Name = "txtAirportCode"
        Me.txtAirportCode.Size = New System.Drawing.Size(42, 19)
        Me.txtAirportCode.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(2, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 14)
        Me.Label1.Text = "City"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(2, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 14)
        Me.Label2.Text = "Country"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(2, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 14)
        Me.Label3.Text = "Time Zone"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(2, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 14)
        Me.Label4.Text = "Logitude"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(2, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 14)
        Me.Label5.Text = "Latitude"
        '
        'txtDialPrefix
        '
        Me.txtDialPrefix.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDialPrefix.Location = New System.Drawing.Point(67, 161)
        Me.txtDialPrefix.MaxLength = 3
        Me.txtDialPrefix.Name = "txtDialPrefix"
        Me.txtDialPrefix.Size = New System.Drawing.Size(42, 19)
        Me.txtDialPrefix.TabIndex = 13
        '
        'txtAreaCode
        '
        Me.txtAreaCode.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtAreaCode.Location = New System.Drawing.Point(174, 161)
        Me.txtAreaCode.MaxLength = 8
        Me.txtAreaCode.Name = "txtAreaCode"
        Me.txtAreaCode.Size = New System.Drawing.Size(63, 19)
        Me.txtAreaCode.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(4, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 14)
        Me.Label6.Text = "Airport Code"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(4, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 14)
        Me.Label7.Text = "Dial Prefix"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(117, 166)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 14)
        Me.Label8.Text = "Area Code"
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.cmbCity)
        Me.pnlBack.Controls.Add(Me.cmbCountry)
        Me.pnlBack.Controls.Add(Me.txtAirportCode)
        Me.pnlBack.Controls.Add(Me.nudLatDegree)
        Me.pnlBack.Controls.Add(Me.txtAreaCode)
        Me.pnlBack.Controls.Add(Me.nudLatMinute)
        Me.pnlBack.Controls.Add(Me.txtDialPrefix)
        Me.pnlBack.Controls.Add(Me.cmbLatPole)
        Me.pnlBack.Controls.Add(Me.Label8)
        Me.pnlBack.Controls.Add(Me.nudLongDegree)
        Me.pnlBack.Controls.Add(Me.Label7)
        Me.pnlBack.Controls.Add(Me.nudLongMinute)
        Me.pnlBack.Controls.Add(Me.Label6)
        Me.pnlBack.Controls.Add(Me.cmbLongPole)
        Me.pnlBack.Controls.Add(Me.cmbUTC)
        Me.pnlBack.Controls.Add(Me.chkDST)
        Me.pnlBack.Controls.Add(Me.Label5)
        Me.pnlBack.Controls.Add(Me.btnDelete)
        Me.pnlBack.Controls.Add(Me.Label4)
        Me.pnlBack.Controls.Add(Me.btnSave)
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 265)
        '
        'frmstCity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.pnlBack)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.MinimizeBox = False
        Me.Name = "frmstCity"
        Me.Text = "City"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents nudLatDegree As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLatMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbLatPole As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLongPole As System.Windows.Forms.ComboBox
    Friend WithEvents nudLongMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLongDegree As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbUTC As System.Windows.Forms.ComboBox
    Friend WithEvents chkDST As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtAirportCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDialPrefix As System.Windows.Forms.TextBox
    Friend WithEvents txtAreaCode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
End Class
