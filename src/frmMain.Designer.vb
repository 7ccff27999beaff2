Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents mnuMenu As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSetup As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTimeTeller As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitConverter As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDirectionTeller As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWorldDiary As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuTimeConverter As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCity As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCountry As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHome As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStopWatch As System.Windows.Forms.MenuItem
    Friend WithEvents lblGetRegister As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlSplash As System.Windows.Forms.Panel
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNotifyList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuikReference As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDateBook As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNextTodayNotification As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWorldClock As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Timer = New System.Windows.Forms.Timer
        Me.mnuMain = New System.Windows.Forms.MainMenu
        Me.mnuMenu = New System.Windows.Forms.MenuItem
        Me.mnuHome = New System.Windows.Forms.MenuItem
        Me.mnuSetup = New System.Windows.Forms.MenuItem
        Me.mnuCity = New System.Windows.Forms.MenuItem
        Me.mnuCountry = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuExit = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuQuikReference = New System.Windows.Forms.MenuItem
        Me.mnuAbout = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuTimeTeller = New System.Windows.Forms.MenuItem
        Me.mnuDirectionTeller = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuTimeConverter = New System.Windows.Forms.MenuItem
        Me.mnuUnitConverter = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuDateBook = New System.Windows.Forms.MenuItem
        Me.mnuStopWatch = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuWorldDiary = New System.Windows.Forms.MenuItem
        Me.mnuWorldClock = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuNotifyList = New System.Windows.Forms.MenuItem
        Me.mnuNextTodayNotification = New System.Windows.Forms.MenuItem
        Me.lblGetRegister = New System.Windows.Forms.LinkLabel
        Me.pnlSplash = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.Add(Me.mnuMenu)
        Me.mnuMain.MenuItems.Add(Me.mnuTools)
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.Add(Me.mnuHome)
        Me.mnuMenu.MenuItems.Add(Me.mnuSetup)
        Me.mnuMenu.MenuItems.Add(Me.MenuItem2)
        Me.mnuMenu.MenuItems.Add(Me.mnuExit)
        Me.mnuMenu.Text = "&Setup"
        '
        'mnuHome
        '
        Me.mnuHome.Text = "Home"
        '
        'mnuSetup
        '
        Me.mnuSetup.MenuItems.Add(Me.mnuCity)
        Me.mnuSetup.MenuItems.Add(Me.mnuCountry)
        Me.mnuSetup.Text = "&Customize"
        '
        'mnuCity
        '
        Me.mnuCity.Text = "City/Area"
        '
        'mnuCountry
        '
        Me.mnuCountry.Text = "Country"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Text = "E&xit"
        '
        'mnuTools
        '
        Me.mnuTools.MenuItems.Add(Me.mnuHelp)
        Me.mnuTools.MenuItems.Add(Me.MenuItem1)
        Me.mnuTools.MenuItems.Add(Me.mnuTimeTeller)
        Me.mnuTools.MenuItems.Add(Me.mnuDirectionTeller)
        Me.mnuTools.MenuItems.Add(Me.MenuItem3)
        Me.mnuTools.MenuItems.Add(Me.mnuTimeConverter)
        Me.mnuTools.MenuItems.Add(Me.mnuUnitConverter)
        Me.mnuTools.MenuItems.Add(Me.MenuItem4)
        Me.mnuTools.MenuItems.Add(Me.mnuDateBook)
        Me.mnuTools.MenuItems.Add(Me.mnuStopWatch)
        Me.mnuTools.MenuItems.Add(Me.MenuItem11)
        Me.mnuTools.MenuItems.Add(Me.mnuWorldDiary)
        Me.mnuTools.MenuItems.Add(Me.mnuWorldClock)
        Me.mnuTools.MenuItems.Add(Me.MenuItem5)
        Me.mnuTools.MenuItems.Add(Me.mnuNotifyList)
        Me.mnuTools.MenuItems.Add(Me.mnuNextTodayNotification)
        Me.mnuTools.Text = "Menu"
        '
        'mnuHelp
        '
        Me.mnuHelp.MenuItems.Add(Me.mnuQuikReference)
        Me.mnuHelp.MenuItems.Add(Me.mnuAbout)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuQuikReference
        '
        Me.mnuQuikReference.Text = "&Quik Reference"
        '
        'mnuAbout
        '
        Me.mnuAbout.Text = "&About"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'mnuTimeTeller
        '
        Me.mnuTimeTeller.Text = "&Time Teller"
        '
        'mnuDirectionTeller
        '
        Me.mnuDirectionTeller.Text = "&Direction Teller"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'mnuTimeConverter
        '
        Me.mnuTimeConverter.Text = "T&ime Converter"
        '
        'mnuUnitConverter
        '
        Me.mnuUnitConverter.Text = "&Unit Converter"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'mnuDateBook
        '
        Me.mnuDateBook.Text = "&Date Book"
        '
        'mnuStopWatch
        '
        Me.mnuStopWatch.Text = "&Stop Watch"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "-"
        '
        'mnuWorldDiary
        '
        Me.mnuWorldDiary.Text = "World &Diary"
        '
        'mnuWorldClock
        '
        Me.mnuWorldClock.Text = "World &Clock"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'mnuNotifyList
        '
        Me.mnuNotifyList.Text = "Notify &Me"
        '
        'mnuNextTodayNotification
        '
        Me.mnuNextTodayNotification.Text = "&Next Notification"
        '
        'lblGetRegister
        '
        Me.lblGetRegister.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Underline)
        Me.lblGetRegister.Location = New System.Drawing.Point(3, 0)
        Me.lblGetRegister.Name = "lblGetRegister"
        Me.lblGetRegister.Size = New System.Drawing.Size(63, 15)
        Me.lblGetRegister.TabIndex = 0
        Me.lblGetRegister.Text = "Get Register"
        '
        'pnlSplash
        '
        Me.pnlSplash.BackColor = System.Drawing.Color.Transparent
        Me.pnlSplash.Location = New System.Drawing.Point(0, 0)
        Me.pnlSplash.Name = "pnlSplash"
        Me.pnlSplash.Size = New System.Drawing.Size(240, 293)
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lblGetRegister)
        Me.Controls.Add(Me.pnlSplash)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.Text = "Main Screen"
        Me.ResumeLayout(False)

    End Sub

End Class
