Imports System.Threading

' Every test drives the one UI thread below and the program's shared globals, and a modal dialog's
' message loop would run a body started in parallel: so test classes run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one UI thread, since the forms' default instances (maincad,
''' zokuseihensyu, ...) belong to the thread that made them, and answers the modal dialogs that
''' the program opens from a timer on that thread.
''' </summary>
Friend Module Ui
    Private UiThread As Thread
    Private Marshaller As Control
    Private WithEvents Poll As System.Windows.Forms.Timer
    Private ReadOnly Answers As New Queue(Of Object)
    ''' <summary>Caption and text of each modal dialog answered, in order.</summary>
    Friend ReadOnly Seen As New List(Of String)

    Private Sub EnsureThread()
        If UiThread IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        UiThread = New Thread(Sub()
                                  Marshaller = New Control()
                                  Marshaller.CreateControl()
                                  Poll = New System.Windows.Forms.Timer With {.Interval = 60}
                                  Poll.Start()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs body on the UI thread; an exception it throws fails the test.</summary>
    Friend Sub Run(body As Action)
        EnsureThread()
        Dim failure As Exception = Nothing
        Marshaller.Invoke(CType(Sub()
                                    Answers.Clear()
                                    Seen.Clear()
                                    Try
                                        body()
                                    Catch ex As Exception
                                        failure = ex
                                    End Try
                                End Sub, MethodInvoker))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Queues the answers to the next modal dialogs: a DialogResult presses the button that
    ''' gives it, an Action(Of Form) works the dialog itself. Unqueued dialogs get OK/Yes.
    ''' </summary>
    Friend Sub Answer(ParamArray replies() As Object)
        For Each r In replies
            Answers.Enqueue(r)
        Next
    End Sub

    ''' <summary>Lets the UI thread handle its pending messages for about ms milliseconds.</summary>
    Friend Sub Pump(Optional ms As Integer = 100)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    Private Function TextOf(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If field IsNot Nothing Then Return f.Text & ": " & CStr(field.GetValue(f))
        Return f.Text
    End Function

    Private Function ButtonFor(c As Control, result As DialogResult) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Visible AndAlso CType(child, Button).DialogResult = result Then Return CType(child, Button)
            Dim inner = ButtonFor(child, result)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        Dim dialog As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then dialog = f
        Next
        If dialog Is Nothing Then Return
        Poll.Stop()
        Try
            Seen.Add(TextOf(dialog))
            Dim reply As Object = If(Answers.Count > 0, Answers.Dequeue(), Nothing)
            If TypeOf reply Is Action(Of Form) Then
                CType(reply, Action(Of Form))(dialog)
                Return
            End If
            Dim wanted As DialogResult() = If(reply Is Nothing, {DialogResult.OK, DialogResult.Yes}, {CType(reply, DialogResult)})
            For Each w In wanted
                Dim b = ButtonFor(dialog, w)
                If b IsNot Nothing Then
                    b.PerformClick()
                    Return
                End If
            Next
            dialog.DialogResult = wanted(0)
        Finally
            Poll.Start()
        End Try
    End Sub
End Module
