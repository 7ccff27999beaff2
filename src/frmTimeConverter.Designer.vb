<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimeConverter
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Private mainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
	Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
	Friend WithEvents tmrClock As System.Windows.Forms.Timer
	Friend WithEvents cmbFunctionality As System.Windows.Forms.ComboBox
	Friend WithEvents lblDST As System.Windows.Forms.LinkLabel

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.mainMenu1 = New System.Windows.Forms.MainMenu
		Me.dtpTime = New System.Windows.Forms.DateTimePicker
		Me.cmbCity = New System.Windows.Forms.ComboBox
		Me.tmrClock = New System.Windows.Forms.Timer
		Me.cmbFunctionality = New System.Windows.Forms.ComboBox
		Me.lblDST = New System.Windows.Forms.LinkLabel
		Me.SuspendLayout()
		'
		'dtpTime
		'
		Me.dtpTime.CustomFormat = "hh:mm tt"
		Me.dtpTime.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
		Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtpTime.Location = New System.Drawing.Point(81, 29)
		Me.dtpTime.Name = "dtpTime"
		Me.dtpTime.Size = New System.Drawing.Size(79, 20)
		Me.dtpTime.TabIndex = 2
		'
		'cmbCity
		'
		Me.cmbCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
		Me.cmbCity.Location = New System.Drawing.Point(130, 3)
		Me.cmbCity.Name = "cmbCity"
		Me.cmbCity.Size = New System.Drawing.Size(107, 20)
		Me.cmbCity.TabIndex = 1
		'
		'cmbFunctionality
		'
		Me.cmbFunctionality.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
		Me.cmbFunctionality.Location = New System.Drawing.Point(3, 3)
		Me.cmbFunctionality.Name = "cmbFunctionality"
		Me.cmbFunctionality.Size = New System.Drawing.Size(126, 20)
		Me.cmbFunctionality.TabIndex = 0
		'
		'lblDST
		'
		Me.lblDST.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold)
		Me.lblDST.ForeColor = System.Drawing.Color.Red
		Me.lblDST.Location = New System.Drawing.Point(3, 26)
		Me.lblDST.Name = "lblDST"
		Me.lblDST.Size = New System.Drawing.Size(26, 12)
		Me.lblDST.TabIndex = 10
		Me.lblDST.Text = "DST"
		Me.lblDST.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmTimeConverter
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(240, 268)
		Me.Controls.Add(Me.lblDST)
		Me.Controls.Add(Me.cmbFunctionality)
		Me.Controls.Add(Me.cmbCity)
		Me.Controls.Add(Me.dtpTime)
		Me.Menu = mainMenu1
		Me.Name = "frmTimeConverter"
		Me.Text = "frmLocalTime"
		Me.ResumeLayout(False)

	End Sub

End Class
