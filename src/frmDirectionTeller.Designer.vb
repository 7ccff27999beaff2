<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirectionTeller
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
        Me.cmbFromCity = New System.Windows.Forms.ComboBox
        Me.cmbToCity = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cmbFromCity
        '
        Me.cmbFromCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbFromCity.Location = New System.Drawing.Point(3, 3)
        Me.cmbFromCity.Name = "cmbFromCity"
        Me.cmbFromCity.Size = New System.Drawing.Size(114, 20)
        Me.cmbFromCity.TabIndex = 0
        '
        'cmbToCity
        '
        Me.cmbToCity.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cmbToCity.Location = New System.Drawing.Point(123, 3)
        Me.cmbToCity.Name = "cmbToCity"
        Me.cmbToCity.Size = New System.Drawing.Size(114, 20)
        Me.cmbToCity.TabIndex = 1
        '
        'frmDirectionTeller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.cmbToCity)
        Me.Controls.Add(Me.cmbFromCity)
        Me.Name = "frmDirectionTeller"
        Me.Text = "frmDiesctionTeller"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbFromCity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbToCity As System.Windows.Forms.ComboBox
End Class
