''' <summary>
''' Answers the modal dialogs that the code under test opens, in order, and records what each
''' one said. An answer is the text of the button to press; for an InputBox it is the text to
''' type before OK is pressed. A dialog that comes when no answer is left is recorded with
''' "UNEXPECTED" and closed with its first button.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Private ReadOnly tmr As New Timer With {.Interval = 20}

    Public Sub New(ParamArray answerList() As String)
        answers = New Queue(Of String)(answerList)
        AddHandler tmr.Tick, AddressOf Answer
        tmr.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If top Is Nothing OrElse answered.Contains(top) Then Return
        answered.Add(top)
        Dim field = top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Seen.Add(If(field Is Nothing, top.Text, CStr(field.GetValue(top))))
        Dim buttons = AllControls(top).OfType(Of Button)().ToList()
        If answers.Count = 0 Then
            Seen.Add("UNEXPECTED")
            buttons.First().PerformClick()
            Return
        End If
        Dim wanted As String = answers.Dequeue()
        Dim button = buttons.FirstOrDefault(Function(b) b.Text = wanted)
        If button Is Nothing Then
            AllControls(top).OfType(Of TextBox)().First().Text = wanted
            button = buttons.First(Function(b) b.Text = "OK")
        End If
        button.PerformClick()
    End Sub

    Friend Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each child In AllControls(c)
                Yield child
            Next
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
