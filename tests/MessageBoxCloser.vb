' Windows and message boxes belong to the whole process, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Answers the message boxes that the code under test shows, as a user would: it presses the
' button that gives Answer, or closes the box, and counts the boxes it answered.
Public Class MessageBoxCloser
    Inherits Timer

    Public Closed As Integer

    Public Sub New(ByVal Main As Form, Optional ByVal Answer As DialogResult = DialogResult.None)
        Interval = 100
        AddHandler Tick, Sub()
                             For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                 If Not Open Is Main Then
                                     Dim Button As Button = Open.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = Answer Or b.Text.Replace("&", "") = Answer.ToString())
                                     If Button Is Nothing Then Open.Close() Else Button.PerformClick()
                                     Closed = Closed + 1
                                 End If
                             Next
                         End Sub
        Start()
    End Sub
End Class
