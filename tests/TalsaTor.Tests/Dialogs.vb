''' <summary>
''' Answers the modal boxes that a call opens, as a user would: each message box is read and
''' closed with the next answer, and each input box is given the next key. What was shown is kept
''' in Shown, in order.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly gAnswers As Queue(Of Object)
    Private ReadOnly gBefore As New List(Of Form)
    Private WithEvents gTimer As New Timer

    Public Sub New(ByVal ParamArray iAnswers() As Object)
        gAnswers = New Queue(Of Object)(iAnswers)
        gBefore.AddRange(Application.OpenForms.Cast(Of Form))
        gTimer.Interval = 50
        gTimer.Enabled = True
    End Sub

    Private Sub gTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles gTimer.Tick
        For Each lForm As Form In Application.OpenForms.Cast(Of Form).ToList
            If gBefore.Contains(lForm) OrElse Not lForm.Modal OrElse Not lForm.Visible Then Continue For
            Dim lAnswer As Object = If(gAnswers.Count > 0, gAnswers.Dequeue, DialogResult.OK)
            If TypeOf lAnswer Is String Then
                ' An input box: its prompt is noted and the answer typed in.
                Shown.Add(lForm.Controls.OfType(Of Label).First.Text)
                lForm.Controls.OfType(Of TextBox).First.Text = CStr(lAnswer)
                lForm.DialogResult = DialogResult.OK
            Else
                ' A message box's text, or what the boxes of any other window show.
                Dim lText As Reflection.FieldInfo = lForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                Shown.Add(If(lText Is Nothing, String.Join("|", TextsOf(lForm)), CStr(lText.GetValue(lForm))))
                lForm.DialogResult = CType(lAnswer, DialogResult)
            End If
        Next
    End Sub

    Private Shared Function TextsOf(ByVal iParent As Control) As IEnumerable(Of String)
        Return iParent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is TextBox, {c.Text}, TextsOf(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        gTimer.Dispose()
    End Sub
End Class
