Namespace My
    ''' <summary>
    ''' The start: frmMain is the program's main window.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TalsaTor.frmMain
        End Sub
    End Class
End Namespace
