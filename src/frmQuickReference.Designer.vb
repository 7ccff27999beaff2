Partial Class frmQuickReference
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tvQuickRefernce As System.Windows.Forms.TreeView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtQuickReference As System.Windows.Forms.TextBox
    Friend WithEvents tabQuickReferance As System.Windows.Forms.TabControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Setup")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Home")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Customize")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("City")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Country")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Exit")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Menu")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Next Notification")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Notify Me")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("World Clock")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("World Diary")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Date Book")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Stop Watch")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Unit Converter")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time Converter")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Direction Teller")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time Teller")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Help")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Quick Reference")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("About")
        Me.tabQuickReferance = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvQuickRefernce = New System.Windows.Forms.TreeView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtQuickReference = New System.Windows.Forms.TextBox
        Me.tabQuickReferance.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabQuickReferance
        '
        Me.tabQuickReferance.Controls.Add(Me.TabPage1)
        Me.tabQuickReferance.Controls.Add(Me.TabPage3)
        Me.tabQuickReferance.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.tabQuickReferance.Location = New System.Drawing.Point(0, 0)
        Me.tabQuickReferance.Name = "tabQuickReferance"
        Me.tabQuickReferance.SelectedIndex = 0
        Me.tabQuickReferance.Size = New System.Drawing.Size(234, 290)
        Me.tabQuickReferance.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvQuickRefernce)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(234, 267)
        Me.TabPage1.Text = "Links"
        '
        'tvQuickRefernce
        '
        Me.tvQuickRefernce.Location = New System.Drawing.Point(0, 0)
        Me.tvQuickRefernce.Name = "tvQuickRefernce"
        TreeNode2.Text = "Home"
        TreeNode4.Text = "City"
        TreeNode5.Text = "Country"
        TreeNode3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5})
        TreeNode3.Text = "Customize"
        TreeNode6.Text = "Exit"
        TreeNode1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3, TreeNode6})
        TreeNode1.Text = "Setup"
        TreeNode8.Text = "Next Notification"
        TreeNode9.Text = "Notify Me"
        TreeNode10.Text = "World Clock"
        TreeNode11.Text = "World Diary"
        TreeNode12.Text = "Date Book"
        TreeNode13.Text = "Stop Watch"
        TreeNode14.Text = "Unit Converter"
        TreeNode15.Text = "Time Converter"
        TreeNode16.Text = "Direction Teller"
        TreeNode17.Text = "Time Teller"
        TreeNode19.Text = "Quick Reference"
        TreeNode20.Text = "About"
        TreeNode18.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode20})
        TreeNode18.Text = "Help"
        TreeNode7.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18})
        TreeNode7.Text = "Menu"
        Me.tvQuickRefernce.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode7})
        Me.tvQuickRefernce.Size = New System.Drawing.Size(240, 264)
        Me.tvQuickRefernce.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtQuickReference)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(226, 263)
        Me.TabPage3.Text = "Infomration"
        '
        'txtQuickReference
        '
        Me.txtQuickReference.BackColor = System.Drawing.Color.White
        Me.txtQuickReference.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular)
        Me.txtQuickReference.Location = New System.Drawing.Point(0, 0)
        Me.txtQuickReference.Multiline = True
        Me.txtQuickReference.Name = "txtQuickReference"
        Me.txtQuickReference.ReadOnly = True
        Me.txtQuickReference.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQuickReference.Size = New System.Drawing.Size(240, 264)
        Me.txtQuickReference.TabIndex = 0
        '
        'frmQuickReference
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.tabQuickReferance)
        Me.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuickReference"
        Me.Text = "Quick Reference"
        Me.tabQuickReferance.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
