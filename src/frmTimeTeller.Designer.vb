Partial Class frmTimeTeller
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox
    Friend WithEvents tmrClock As System.Windows.Forms.Timer
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDST As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbFunctionality As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbCity = New System.Windows.Forms.ComboBox
        Me.cmbFunctionality = New System.Windows.Forms.ComboBox
        Me.tmrClock = New System.Windows.Forms.Timer
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.lblDST = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cmbCity
        '
        Me.cmbCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbCity.Location = New System.Drawing.Point(123, 3)
        Me.cmbCity.Name = "cmbCity"
        Me.cmbCity.Size = New System.Drawing.Size(117, 20)
        Me.cmbCity.TabIndex = 1
        '
        'cmbFunctionality
        '
        Me.cmbFunctionality.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbFunctionality.Location = New System.Drawing.Point(3, 3)
        Me.cmbFunctionality.Name = "cmbFunctionality"
        Me.cmbFunctionality.Size = New System.Drawing.Size(117, 20)
        Me.cmbFunctionality.TabIndex = 0
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "MMM/dd/yyyy"
        Me.dtpDate.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(72, 271)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(97, 20)
        Me.dtpDate.TabIndex = 2
        '
        'lblDST
        '
        Me.lblDST.Font = New System.Drawing.Font("Times New Roman", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblDST.ForeColor = System.Drawing.Color.Red
        Me.lblDST.Location = New System.Drawing.Point(214, 26)
        Me.lblDST.Name = "lblDST"
        Me.lblDST.Size = New System.Drawing.Size(26, 12)
        Me.lblDST.TabIndex = 9
        Me.lblDST.Text = "DST"
        Me.lblDST.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmTimeTeller
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.lblDST)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.cmbCity)
        Me.Controls.Add(Me.cmbFunctionality)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTimeTeller"
        Me.Text = "Sun Rise/MidDay/Set"
        Me.ResumeLayout(False)

    End Sub

End Class
