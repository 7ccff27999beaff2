<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotifyList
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlBack = New System.Windows.Forms.Panel
        Me.dtgNotificationList = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.Occasion = New System.Windows.Forms.DataGridTextBoxColumn
        Me.LocalDateTime = New System.Windows.Forms.DataGridTextBoxColumn
        Me.City_Area = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Active = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Description = New System.Windows.Forms.DataGridTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbSortBy = New System.Windows.Forms.ComboBox
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.mnuNotifyList = New System.Windows.Forms.MainMenu
        Me.mnuNew = New System.Windows.Forms.MenuItem
        Me.mnuUpdate_Delete = New System.Windows.Forms.MenuItem
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.dtgNotificationList)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.cmbSortBy)
        Me.pnlBack.Controls.Add(Me.cmbType)
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(240, 281)
        '
        'dtgNotificationList
        '
        Me.dtgNotificationList.BackgroundColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))
        Me.dtgNotificationList.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dtgNotificationList.Location = New System.Drawing.Point(0, 33)
        Me.dtgNotificationList.Name = "dtgNotificationList"
        Me.dtgNotificationList.RowHeadersVisible = False
        Me.dtgNotificationList.Size = New System.Drawing.Size(240, 232)
        Me.dtgNotificationList.TabIndex = 3
        Me.dtgNotificationList.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.Occasion)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.LocalDateTime)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.City_Area)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.Active)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.Description)
        Me.DataGridTableStyle1.MappingName = "trNotification"
        '
        'Occasion
        '
        Me.Occasion.HeaderText = "Occasion"
        Me.Occasion.MappingName = "ID"
        Me.Occasion.Width = 125
        '
        'LocalDateTime
        '
        Me.LocalDateTime.HeaderText = "Local Time"
        Me.LocalDateTime.MappingName = "NotifyDateTime"
        Me.LocalDateTime.Width = 110
        '
        'City_Area
        '
        Me.City_Area.HeaderText = "City/Area"
        Me.City_Area.MappingName = "City"
        Me.City_Area.Width = 72
        '
        'Active
        '
        Me.Active.HeaderText = "Active"
        Me.Active.MappingName = "Active"
        Me.Active.Width = 40
        '
        'Description
        '
        Me.Description.HeaderText = "Description"
        Me.Description.MappingName = "Description"
        Me.Description.NullText = "<description>"
        Me.Description.Width = 100
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(112, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 16)
        Me.Label2.Text = "Sort By"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 16)
        Me.Label1.Text = "Type"
        '
        'cmbSortBy
        '
        Me.cmbSortBy.Location = New System.Drawing.Point(150, 7)
        Me.cmbSortBy.Name = "cmbSortBy"
        Me.cmbSortBy.Size = New System.Drawing.Size(87, 22)
        Me.cmbSortBy.TabIndex = 2
        '
        'cmbType
        '
        Me.cmbType.Location = New System.Drawing.Point(36, 7)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(70, 22)
        Me.cmbType.TabIndex = 1
        '
        'mnuNotifyList
        '
        Me.mnuNotifyList.MenuItems.Add(Me.mnuNew)
        Me.mnuNotifyList.MenuItems.Add(Me.mnuUpdate_Delete)
        '
        'mnuNew
        '
        Me.mnuNew.Text = "&New"
        '
        'mnuUpdate_Delete
        '
        Me.mnuUpdate_Delete.Text = "Upd./Del."
        '
        'frmNotifyList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(256, 284)
        Me.Controls.Add(Me.pnlBack)
        Me.Menu = Me.mnuNotifyList
        Me.Name = "frmNotifyList"
        Me.Text = "frmNotifyList"
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtgNotificationList As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Occasion As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents City_Area As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents mnuNotifyList As System.Windows.Forms.MainMenu
    Friend WithEvents mnuNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUpdate_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents Active As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents LocalDateTime As System.Windows.Forms.DataGridTextBoxColumn
End Class
