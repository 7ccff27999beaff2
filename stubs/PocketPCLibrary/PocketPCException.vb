''' <summary>
''' Stand-in for the Pocket PC library's exception, thrown where an operation is refused.
''' </summary>
Public Class PocketPCException
    Inherits Exception

    Public Sub New(ByVal iMessage As String)
        MyBase.New(iMessage)
    End Sub
End Class
