Partial Class frmWorldDiary
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAmbulance As System.Windows.Forms.TextBox
    Friend WithEvents txtFire As System.Windows.Forms.TextBox
    Friend WithEvents txtPolice As System.Windows.Forms.TextBox
    Friend WithEvents txtDriving As System.Windows.Forms.TextBox
    Friend WithEvents txtVoltage As System.Windows.Forms.TextBox
    Friend WithEvents txtFreq_Hz As System.Windows.Forms.TextBox
    Friend WithEvents txtModem_Adaptor As System.Windows.Forms.TextBox
    Friend WithEvents pnlBack As System.Windows.Forms.Panel

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLanguage As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents pcbFlag As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLink As System.Windows.Forms.Button
    Friend WithEvents lblFullName As System.Windows.Forms.Label
    Friend WithEvents lblPolice_Label As System.Windows.Forms.Label
    Friend WithEvents lblFire_Label As System.Windows.Forms.Label
    Friend WithEvents lblAmbulance_Label As System.Windows.Forms.Label
    Friend WithEvents txtCurrency As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbCity As System.Windows.Forms.ComboBox

    Friend WithEvents pcbOutlet1 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbOutlet5 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbOutlet4 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbOutlet3 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbOutlet2 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbPlug1 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbPlug2 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbPlug3 As System.Windows.Forms.PictureBox
    Friend WithEvents pcbPlug4 As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWorldDiary))
    Me.pnlBack = New System.Windows.Forms.Panel()
    Me.txtCurrency = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.pcbOutlet5 = New System.Windows.Forms.PictureBox()
    Me.pcbOutlet4 = New System.Windows.Forms.PictureBox()
    Me.pcbOutlet3 = New System.Windows.Forms.PictureBox()
    Me.pcbOutlet2 = New System.Windows.Forms.PictureBox()
    Me.pcbPlug4 = New System.Windows.Forms.PictureBox()
    Me.pcbPlug3 = New System.Windows.Forms.PictureBox()
    Me.pcbPlug2 = New System.Windows.Forms.PictureBox()
    Me.cmbCity = New System.Windows.Forms.ComboBox()
    Me.pcbOutlet1 = New System.Windows.Forms.PictureBox()
    Me.pcbPlug1 = New System.Windows.Forms.PictureBox()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.lblPolice_Label = New System.Windows.Forms.Label()
    Me.lblFire_Label = New System.Windows.Forms.Label()
    Me.lblAmbulance_Label = New System.Windows.Forms.Label()
    Me.lblFullName = New System.Windows.Forms.Label()
    Me.btnLink = New System.Windows.Forms.Button()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.pcbFlag = New System.Windows.Forms.PictureBox()
    Me.txtLanguage = New System.Windows.Forms.TextBox()
    Me.lblCurrency = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.cmbCountry = New System.Windows.Forms.ComboBox()
    Me.txtAmbulance = New System.Windows.Forms.TextBox()
    Me.txtFire = New System.Windows.Forms.TextBox()
    Me.txtPolice = New System.Windows.Forms.TextBox()
    Me.txtDriving = New System.Windows.Forms.TextBox()
    Me.txtVoltage = New System.Windows.Forms.TextBox()
    Me.txtFreq_Hz = New System.Windows.Forms.TextBox()
    Me.txtModem_Adaptor = New System.Windows.Forms.TextBox()
    Me.pnlBack.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlBack
    '
    Me.pnlBack.BackColor = System.Drawing.Color.White
    Me.pnlBack.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtModem_Adaptor, Me.txtFreq_Hz, Me.txtVoltage, Me.txtDriving, Me.txtPolice, Me.txtFire, Me.txtAmbulance, Me.txtCurrency, Me.Label6, Me.Label5, Me.pcbOutlet5, Me.pcbOutlet4, Me.pcbOutlet3, Me.pcbOutlet2, Me.pcbPlug4, Me.pcbPlug3, Me.pcbPlug2, Me.pcbOutlet1, Me.pcbPlug1, Me.Label11, Me.Label10, Me.Label8, Me.Label9, Me.lblPolice_Label, Me.lblFire_Label, Me.lblAmbulance_Label, Me.lblFullName, Me.btnLink, Me.Label3, Me.pcbFlag, Me.txtLanguage, Me.lblCurrency, Me.Label7, Me.Label2, Me.Label1, Me.cmbCountry, Me.cmbCity})
    Me.pnlBack.Location = New System.Drawing.Point(0, 0)
    Me.pnlBack.Name = "pnlBack"
    Me.pnlBack.Size = New System.Drawing.Size(224, 322)
    '
    'txtCurrency
    '
    Me.txtCurrency.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.txtCurrency.Location = New System.Drawing.Point(57, 132)
    Me.txtCurrency.Multiline = True
    Me.txtCurrency.Name = "txtCurrency"
    Me.txtCurrency.ReadOnly = True
    Me.txtCurrency.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtCurrency.Size = New System.Drawing.Size(160, 28)
    Me.txtCurrency.TabIndex = 4
    '
    'Label6
    '
    Me.Label6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.Label6.Location = New System.Drawing.Point(168, 226)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(54, 14)
    Me.Label6.Text = "Modem"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label5
    '
    Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.Label5.Location = New System.Drawing.Point(3, 226)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(54, 14)
    Me.Label5.Text = "Driving"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'pcbOutlet5
    '
    Me.pcbOutlet5.Image = CType(resources.GetObject("pcbOutlet5.Image"), System.Drawing.Image)
    Me.pcbOutlet5.Location = New System.Drawing.Point(185, 287)
    Me.pcbOutlet5.Name = "pcbOutlet5"
    Me.pcbOutlet5.Size = New System.Drawing.Size(32, 28)
    Me.pcbOutlet5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbOutlet4
    '
    Me.pcbOutlet4.Image = CType(resources.GetObject("pcbOutlet4.Image"), System.Drawing.Image)
    Me.pcbOutlet4.Location = New System.Drawing.Point(153, 287)
    Me.pcbOutlet4.Name = "pcbOutlet4"
    Me.pcbOutlet4.Size = New System.Drawing.Size(32, 28)
    Me.pcbOutlet4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbOutlet3
    '
    Me.pcbOutlet3.Image = CType(resources.GetObject("pcbOutlet3.Image"), System.Drawing.Image)
    Me.pcbOutlet3.Location = New System.Drawing.Point(121, 287)
    Me.pcbOutlet3.Name = "pcbOutlet3"
    Me.pcbOutlet3.Size = New System.Drawing.Size(32, 28)
    Me.pcbOutlet3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbOutlet2
    '
    Me.pcbOutlet2.Image = CType(resources.GetObject("pcbOutlet2.Image"), System.Drawing.Image)
    Me.pcbOutlet2.Location = New System.Drawing.Point(89, 287)
    Me.pcbOutlet2.Name = "pcbOutlet2"
    Me.pcbOutlet2.Size = New System.Drawing.Size(32, 28)
    Me.pcbOutlet2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbPlug4
    '
    Me.pcbPlug4.Image = CType(resources.GetObject("pcbPlug4.Image"), System.Drawing.Image)
    Me.pcbPlug4.Location = New System.Drawing.Point(153, 266)
    Me.pcbPlug4.Name = "pcbPlug4"
    Me.pcbPlug4.Size = New System.Drawing.Size(32, 20)
    Me.pcbPlug4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbPlug3
    '
    Me.pcbPlug3.Image = CType(resources.GetObject("pcbPlug3.Image"), System.Drawing.Image)
    Me.pcbPlug3.Location = New System.Drawing.Point(121, 266)
    Me.pcbPlug3.Name = "pcbPlug3"
    Me.pcbPlug3.Size = New System.Drawing.Size(32, 20)
    Me.pcbPlug3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbPlug2
    '
    Me.pcbPlug2.Image = CType(resources.GetObject("pcbPlug2.Image"), System.Drawing.Image)
    Me.pcbPlug2.Location = New System.Drawing.Point(89, 266)
    Me.pcbPlug2.Name = "pcbPlug2"
    Me.pcbPlug2.Size = New System.Drawing.Size(32, 20)
    Me.pcbPlug2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'cmbCity
    '
    Me.cmbCity.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.cmbCity.Location = New System.Drawing.Point(57, 81)
    Me.cmbCity.Name = "cmbCity"
    Me.cmbCity.Size = New System.Drawing.Size(135, 20)
    Me.cmbCity.TabIndex = 1
    '
    'pcbOutlet1
    '
    Me.pcbOutlet1.Image = CType(resources.GetObject("pcbOutlet1.Image"), System.Drawing.Image)
    Me.pcbOutlet1.Location = New System.Drawing.Point(57, 287)
    Me.pcbOutlet1.Name = "pcbOutlet1"
    Me.pcbOutlet1.Size = New System.Drawing.Size(32, 28)
    Me.pcbOutlet1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'pcbPlug1
    '
    Me.pcbPlug1.Image = CType(resources.GetObject("pcbPlug1.Image"), System.Drawing.Image)
    Me.pcbPlug1.Location = New System.Drawing.Point(57, 266)
    Me.pcbPlug1.Name = "pcbPlug1"
    Me.pcbPlug1.Size = New System.Drawing.Size(32, 20)
    Me.pcbPlug1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'Label11
    '
    Me.Label11.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.Label11.Location = New System.Drawing.Point(2, 293)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(46, 16)
    Me.Label11.Text = "Outlets"
    '
    'Label10
    '
    Me.Label10.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.Label10.Location = New System.Drawing.Point(2, 268)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(46, 16)
    Me.Label10.Text = "Plug"
    '
    'Label8
    '
    Me.Label8.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.Label8.Location = New System.Drawing.Point(113, 226)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(54, 14)
    Me.Label8.Text = "Freq./Hz"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label9
    '
    Me.Label9.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.Label9.Location = New System.Drawing.Point(58, 226)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(54, 14)
    Me.Label9.Text = "Voltage"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'lblPolice_Label
    '
    Me.lblPolice_Label.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.lblPolice_Label.ForeColor = System.Drawing.Color.Blue
    Me.lblPolice_Label.Location = New System.Drawing.Point(2, 206)
    Me.lblPolice_Label.Name = "lblPolice_Label"
    Me.lblPolice_Label.Size = New System.Drawing.Size(56, 13)
    Me.lblPolice_Label.Text = "Police"
    '
    'lblFire_Label
    '
    Me.lblFire_Label.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.lblFire_Label.ForeColor = System.Drawing.Color.Green
    Me.lblFire_Label.Location = New System.Drawing.Point(2, 185)
    Me.lblFire_Label.Name = "lblFire_Label"
    Me.lblFire_Label.Size = New System.Drawing.Size(56, 13)
    Me.lblFire_Label.Text = "Fire"
    '
    'lblAmbulance_Label
    '
    Me.lblAmbulance_Label.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.lblAmbulance_Label.ForeColor = System.Drawing.Color.Red
    Me.lblAmbulance_Label.Location = New System.Drawing.Point(2, 164)
    Me.lblAmbulance_Label.Name = "lblAmbulance_Label"
    Me.lblAmbulance_Label.Size = New System.Drawing.Size(56, 13)
    Me.lblAmbulance_Label.Text = "Ambulance"
    '
    'lblFullName
    '
    Me.lblFullName.Enabled = False
    Me.lblFullName.Font = New System.Drawing.Font("Times New Roman", 6.0!, System.Drawing.FontStyle.Regular)
    Me.lblFullName.Location = New System.Drawing.Point(57, 67)
    Me.lblFullName.Name = "lblFullName"
    Me.lblFullName.Size = New System.Drawing.Size(160, 10)
    Me.lblFullName.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'btnLink
    '
    Me.btnLink.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold)
    Me.btnLink.Location = New System.Drawing.Point(195, 84)
    Me.btnLink.Name = "btnLink"
    Me.btnLink.Size = New System.Drawing.Size(22, 16)
    Me.btnLink.TabIndex = 2
    Me.btnLink.Text = "..."
    '
    'Label3
    '
    Me.Label3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.Label3.Location = New System.Drawing.Point(2, 38)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(28, 16)
    Me.Label3.Text = "Flag"
    '
    'pcbFlag
    '
    Me.pcbFlag.Location = New System.Drawing.Point(57, 27)
    Me.pcbFlag.Name = "pcbFlag"
    Me.pcbFlag.Size = New System.Drawing.Size(160, 40)
    Me.pcbFlag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'txtLanguage
    '
    Me.txtLanguage.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.txtLanguage.Location = New System.Drawing.Point(57, 103)
    Me.txtLanguage.Multiline = True
    Me.txtLanguage.Name = "txtLanguage"
    Me.txtLanguage.ReadOnly = True
    Me.txtLanguage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.txtLanguage.Size = New System.Drawing.Size(160, 28)
    Me.txtLanguage.TabIndex = 3
    '
    'lblCurrency
    '
    Me.lblCurrency.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.lblCurrency.Location = New System.Drawing.Point(2, 139)
    Me.lblCurrency.Name = "lblCurrency"
    Me.lblCurrency.Size = New System.Drawing.Size(46, 13)
    Me.lblCurrency.Text = "Currency"
    '
    'Label7
    '
    Me.Label7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.Label7.Location = New System.Drawing.Point(2, 110)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(30, 13)
    Me.Label7.Text = "Lang."
    '
    'Label2
    '
    Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.Label2.Location = New System.Drawing.Point(2, 86)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(40, 14)
    Me.Label2.Text = "City/ies"
    '
    'Label1
    '
    Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.Label1.Location = New System.Drawing.Point(2, 10)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(42, 16)
    Me.Label1.Text = "Country"
    '
    'cmbCountry
    '
    Me.cmbCountry.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.cmbCountry.Location = New System.Drawing.Point(57, 6)
    Me.cmbCountry.Name = "cmbCountry"
    Me.cmbCountry.Size = New System.Drawing.Size(160, 20)
    Me.cmbCountry.TabIndex = 0
    '
    'txtAmbulance
    '
    Me.txtAmbulance.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtAmbulance.ForeColor = System.Drawing.Color.Red
    Me.txtAmbulance.Location = New System.Drawing.Point(57, 161)
    Me.txtAmbulance.Name = "txtAmbulance"
    Me.txtAmbulance.ReadOnly = True
    Me.txtAmbulance.Size = New System.Drawing.Size(160, 19)
    Me.txtAmbulance.TabIndex = 37
    '
    'txtFire
    '
    Me.txtFire.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtFire.ForeColor = System.Drawing.Color.Green
    Me.txtFire.Location = New System.Drawing.Point(57, 182)
    Me.txtFire.Name = "txtFire"
    Me.txtFire.ReadOnly = True
    Me.txtFire.Size = New System.Drawing.Size(160, 19)
    Me.txtFire.TabIndex = 38
    '
    'txtPolice
    '
    Me.txtPolice.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtPolice.ForeColor = System.Drawing.Color.Blue
    Me.txtPolice.Location = New System.Drawing.Point(57, 203)
    Me.txtPolice.Name = "txtPolice"
    Me.txtPolice.ReadOnly = True
    Me.txtPolice.Size = New System.Drawing.Size(160, 19)
    Me.txtPolice.TabIndex = 39
    '
    'txtDriving
    '
    Me.txtDriving.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtDriving.Location = New System.Drawing.Point(3, 239)
    Me.txtDriving.Name = "txtDriving"
    Me.txtDriving.ReadOnly = True
    Me.txtDriving.Size = New System.Drawing.Size(54, 19)
    Me.txtDriving.TabIndex = 40
    '
    'txtVoltage
    '
    Me.txtVoltage.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtVoltage.Location = New System.Drawing.Point(58, 239)
    Me.txtVoltage.Name = "txtVoltage"
    Me.txtVoltage.ReadOnly = True
    Me.txtVoltage.Size = New System.Drawing.Size(54, 19)
    Me.txtVoltage.TabIndex = 41
    '
    'txtFreq_Hz
    '
    Me.txtFreq_Hz.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtFreq_Hz.Location = New System.Drawing.Point(113, 239)
    Me.txtFreq_Hz.Name = "txtFreq_Hz"
    Me.txtFreq_Hz.ReadOnly = True
    Me.txtFreq_Hz.Size = New System.Drawing.Size(54, 19)
    Me.txtFreq_Hz.TabIndex = 42
    '
    'txtModem_Adaptor
    '
    Me.txtModem_Adaptor.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
    Me.txtModem_Adaptor.Location = New System.Drawing.Point(168, 239)
    Me.txtModem_Adaptor.Name = "txtModem_Adaptor"
    Me.txtModem_Adaptor.ReadOnly = True
    Me.txtModem_Adaptor.Size = New System.Drawing.Size(54, 19)
    Me.txtModem_Adaptor.TabIndex = 43
    '
    'frmWorldDiary
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.AutoScroll = True
    Me.ClientSize = New System.Drawing.Size(240, 294)
    Me.Controls.Add(Me.pnlBack)
    Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmWorldDiary"
    Me.Text = "frmCountryInformation"
    Me.pnlBack.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
