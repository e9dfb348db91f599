''' <summary>
''' Answers the modal dialogs that a test's call opens, in the order given, and records each
''' dialog's title and message. An answer is a DialogResult, or a delegate taking the Form that
''' works the dialog itself; dialogs beyond the answers given are cancelled. Every poll also runs
''' the Watch delegate, if any, on the UI thread. Errors in answers fail the test at Dispose.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Public Watch As Action
    Private ReadOnly answers As Queue(Of Object)
    Private ReadOnly seen As New HashSet(Of Form)
    Private ReadOnly errors As New List(Of Exception)
    Private ReadOnly poster As New Control
    Private ReadOnly poll As Threading.Timer

    Public Sub New(ByVal ParamArray answers() As Object)
        Me.answers = New Queue(Of Object)(answers)
        poster.CreateControl()
        poll = New Threading.Timer(Sub() poster.BeginInvoke(New Action(AddressOf Answer)), Nothing, 100, 100)
    End Sub

    Private Sub Answer()
        Try
            If Watch IsNot Nothing Then Watch()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                If Not f.Modal OrElse Not f.Visible OrElse seen.Contains(f) Then Continue For
                seen.Add(f)
                Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(f.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(f))))
                Dim answer As Object = If(answers.Count > 0, answers.Dequeue(), DialogResult.Cancel)
                If TypeOf answer Is [Delegate] Then
                    DirectCast(answer, [Delegate]).DynamicInvoke(f)
                Else
                    f.DialogResult = DirectCast(answer, DialogResult)
                End If
            Next
        Catch ex As Exception
            errors.Add(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks the dialog's button with this text.
    ''' </summary>
    Public Shared Function Click(ByVal buttonText As String) As Action(Of Form)
        Return Sub(f) FindAll(Of Button)(f).First(Function(b) b.Text = buttonText).PerformClick()
    End Function

    Public Shared Function FindAll(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) FindAll(Of T)(c).Concat(If(TypeOf c Is T, {DirectCast(c, T)}, {})))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Using done As New Threading.ManualResetEvent(False)
            poll.Dispose(done)
            done.WaitOne()
        End Using
        Application.DoEvents()
        poster.Dispose()
        If errors.Count > 0 Then Throw New AggregateException(errors)
    End Sub
End Class
