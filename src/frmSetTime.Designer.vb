<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetTime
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
    Friend WithEvents dtpNotifyTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNotifyDescription As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dtpNotifyTime = New System.Windows.Forms.DateTimePicker
        Me.txtNotifyDescription = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'dtpNotifyTime
        '
        Me.dtpNotifyTime.Location = New System.Drawing.Point(65, 3)
        Me.dtpNotifyTime.Name = "dtpNotifyTime"
        Me.dtpNotifyTime.Size = New System.Drawing.Size(110, 22)
        Me.dtpNotifyTime.TabIndex = 0
        '
        'txtNotifyDescription
        '
        Me.txtNotifyDescription.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtNotifyDescription.Location = New System.Drawing.Point(65, 33)
        Me.txtNotifyDescription.MaxLength = 33
        Me.txtNotifyDescription.Multiline = True
        Me.txtNotifyDescription.Name = "txtNotifyDescription"
        Me.txtNotifyDescription.Size = New System.Drawing.Size(110, 36)
        Me.txtNotifyDescription.TabIndex = 1
        Me.txtNotifyDescription.Text = "<description>"
        Me.txtNotifyDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmSetTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.txtNotifyDescription)
        Me.Controls.Add(Me.dtpNotifyTime)
        Me.Name = "frmSetTime"
        Me.Text = "Set Notification"
        Me.ResumeLayout(False)

    End Sub

End Class
