Partial Class frmConverter
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents rdbUStoMetric As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMetrictoUS As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTemerature As System.Windows.Forms.RadioButton
    Friend WithEvents txtValuetoConvert As System.Windows.Forms.TextBox
    Friend WithEvents cmbConverter As System.Windows.Forms.ComboBox
    Friend WithEvents txtCovertedValue As System.Windows.Forms.TextBox
    Friend WithEvents rdbUSDtoSpecific As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSpecifictoUSD As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents lblNote As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.lblNote = New System.Windows.Forms.Label
        Me.rdbSpecifictoUSD = New System.Windows.Forms.RadioButton
        Me.rdbUSDtoSpecific = New System.Windows.Forms.RadioButton
        Me.txtCovertedValue = New System.Windows.Forms.TextBox
        Me.cmbConverter = New System.Windows.Forms.ComboBox
        Me.txtValuetoConvert = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdbTemerature = New System.Windows.Forms.RadioButton
        Me.rdbMetrictoUS = New System.Windows.Forms.RadioButton
        Me.rdbUStoMetric = New System.Windows.Forms.RadioButton
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.BackColor = System.Drawing.Color.White
        Me.pnlBack.Controls.Add(Me.lblNote)
        Me.pnlBack.Controls.Add(Me.rdbSpecifictoUSD)
        Me.pnlBack.Controls.Add(Me.rdbUSDtoSpecific)
        Me.pnlBack.Controls.Add(Me.txtCovertedValue)
        Me.pnlBack.Controls.Add(Me.cmbConverter)
        Me.pnlBack.Controls.Add(Me.txtValuetoConvert)
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.rdbTemerature)
        Me.pnlBack.Controls.Add(Me.rdbMetrictoUS)
        Me.pnlBack.Controls.Add(Me.rdbUStoMetric)
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 266)
        '
        'lblNote
        '
        Me.lblNote.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblNote.Location = New System.Drawing.Point(3, 189)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(215, 40)
        Me.lblNote.Text = "Note: "
        '
        'rdbSpecifictoUSD
        '
        Me.rdbSpecifictoUSD.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rdbSpecifictoUSD.Location = New System.Drawing.Point(3, 25)
        Me.rdbSpecifictoUSD.Name = "rdbSpecifictoUSD"
        Me.rdbSpecifictoUSD.Size = New System.Drawing.Size(215, 20)
        Me.rdbSpecifictoUSD.TabIndex = 1
        Me.rdbSpecifictoUSD.Text = "From Specific Currency to US dollar"
        '
        'rdbUSDtoSpecific
        '
        Me.rdbUSDtoSpecific.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rdbUSDtoSpecific.Location = New System.Drawing.Point(3, 5)
        Me.rdbUSDtoSpecific.Name = "rdbUSDtoSpecific"
        Me.rdbUSDtoSpecific.Size = New System.Drawing.Size(215, 20)
        Me.rdbUSDtoSpecific.TabIndex = 0
        Me.rdbUSDtoSpecific.Text = "From US dollar to Specific Currency"
        '
        'txtCovertedValue
        '
        Me.txtCovertedValue.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtCovertedValue.Location = New System.Drawing.Point(93, 162)
        Me.txtCovertedValue.Name = "txtCovertedValue"
        Me.txtCovertedValue.ReadOnly = True
        Me.txtCovertedValue.Size = New System.Drawing.Size(125, 19)
        Me.txtCovertedValue.TabIndex = 7
        '
        'cmbConverter
        '
        Me.cmbConverter.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.cmbConverter.Location = New System.Drawing.Point(3, 124)
        Me.cmbConverter.Name = "cmbConverter"
        Me.cmbConverter.Size = New System.Drawing.Size(216, 20)
        Me.cmbConverter.TabIndex = 5
        '
        'txtValuetoConvert
        '
        Me.txtValuetoConvert.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.txtValuetoConvert.Location = New System.Drawing.Point(3, 162)
        Me.txtValuetoConvert.MaxLength = 10
        Me.txtValuetoConvert.Name = "txtValuetoConvert"
        Me.txtValuetoConvert.Size = New System.Drawing.Size(86, 19)
        Me.txtValuetoConvert.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(93, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.Text = "Converted Value"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(3, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.Text = "Convert To"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(3, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.Text = "Value to Convert"
        '
        'rdbTemerature
        '
        Me.rdbTemerature.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rdbTemerature.Location = New System.Drawing.Point(3, 85)
        Me.rdbTemerature.Name = "rdbTemerature"
        Me.rdbTemerature.Size = New System.Drawing.Size(124, 20)
        Me.rdbTemerature.TabIndex = 4
        Me.rdbTemerature.Text = "Convert Temperature"
        '
        'rdbMetrictoUS
        '
        Me.rdbMetrictoUS.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rdbMetrictoUS.Location = New System.Drawing.Point(3, 65)
        Me.rdbMetrictoUS.Name = "rdbMetrictoUS"
        Me.rdbMetrictoUS.Size = New System.Drawing.Size(215, 20)
        Me.rdbMetrictoUS.TabIndex = 3
        Me.rdbMetrictoUS.Text = "From Metric Unit to U.S Customary Unit"
        '
        'rdbUStoMetric
        '
        Me.rdbUStoMetric.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.rdbUStoMetric.Location = New System.Drawing.Point(3, 45)
        Me.rdbUStoMetric.Name = "rdbUStoMetric"
        Me.rdbUStoMetric.Size = New System.Drawing.Size(215, 20)
        Me.rdbUStoMetric.TabIndex = 2
        Me.rdbUStoMetric.Text = "From U.S Customary Unit to Metric Unit"
        '
        'frmConverter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 296)
        Me.Controls.Add(Me.pnlBack)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConverter"
        Me.Text = "Converter"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
