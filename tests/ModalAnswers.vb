' Test helper: answers each modal window (dialog or message box) that the program opens, as a user
' pressing Enter would, or closes it where it has no default button, and keeps its text.
Friend Class ModalAnswers
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answered As New List(Of Form)
    Private ReadOnly answer As Action(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 100}

    ''' <summary>answer, where given, fills in each window before it is closed.</summary>
    Sub New(Optional answer As Action(Of Form) = Nothing)
        Me.answer = answer
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Modal OrElse answered.Contains(f) Then Continue For
            answered.Add(f)
            ' A dialog shows the same form each time: once hidden, it may be answered again.
            AddHandler f.VisibleChanged, Sub() answered.Remove(f)
            ' Mono's message box keeps its message in this field.
            Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Seen.Add(If(message Is Nothing, f.Name, CStr(message.GetValue(f))))
            If answer IsNot Nothing Then answer(f)
            If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
        Next
    End Sub

    ''' <summary>Lets the program's timers run until text has been shown, for 30 seconds at most.</summary>
    Function WaitFor(text As String) As Boolean
        Dim deadline = Date.Now.AddSeconds(30)
        Do Until Seen.Contains(text) OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Seen.Contains(text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
