Imports System.Windows.Forms

''' <summary>
''' Stand-in for the device's coredll window calls. It looks only among this program's own open
''' windows; windows of other programs are not seen.
''' </summary>
Public Class Core_dll
    Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        For Each lForm As Form In Application.OpenForms
            If lForm.Text = lpWindowName Then Return lForm.Handle
        Next
        Return IntPtr.Zero
    End Function

    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim lControl As Control = Control.FromHandle(hWnd)
        If lControl Is Nothing Then Return False
        lControl.FindForm().Activate()
        Return True
    End Function
End Class
