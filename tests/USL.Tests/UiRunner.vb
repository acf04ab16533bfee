Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' 在测试共用的界面线程上运行窗体 (VB 默认实例按线程保存)。运行期间一个定时器回答程序弹出的
''' 消息框: 记下它的标题并单击它的第一个按钮 (Mono 的消息框是 Application.OpenForms 里的一个窗体)，
''' 程序的行为不变，只是测试不会停在模式对话框上。结束时释放本线程打开的窗体。
''' </summary>
Public Class UiRunner
    ''' <summary>
    ''' Holds the titles of the boxes AnswerBoxes clicked during Run, in click order. Tests compare
    ''' the whole list, so an extra or missing box fails them.
    ''' </summary>
    Public ReadOnly Captions As New List(Of String)

    '所有测试共用一个界面线程 (Mono 的窗体定时器只在最先使用界面的线程上工作)
    Private Shared ReadOnly Work As New BlockingCollection(Of Action)
    ''' <summary>
    ''' The thread starts when the class is first used and runs queued jobs one at a time. It is a
    ''' background thread, so it does not keep the test process alive. STA must be set before Start.
    ''' </summary>
    Private Shared ReadOnly UiThread As Thread = StartUiThread()

    Private Shared Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Holds the done event of the latest Run. It is shared across instances so a later Run can see
    ''' that the previous body never finished.
    ''' </summary>
    Private Shared LastDone As ManualResetEventSlim

    Public Sub Run(ByVal body As Action(Of UiRunner))
        '上一个测试卡在界面线程上时，后面的测试不再排队等待
        If LastDone IsNot Nothing AndAlso Not LastDone.IsSet Then Throw New TimeoutException("界面线程仍在运行上一个没有结束的测试")
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        LastDone = done
        Work.Add(Sub()
                     ' The timer is created inside the job on the UI thread. Its Tick fires
                     ' whenever the body pumps messages, including inside modal loops and WaitFor.
                     Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
                     AddHandler answer.Tick, AddressOf AnswerBoxes
                     answer.Start()
                     Try
                         body(Me)
                     Catch ex As Exception
                         failure = ex
                     Finally
                         answer.Dispose()
                         ' Every open form is disposed after each body, whether it passed or
                         ' failed, so no form leaks into the next test. ToList copies the
                         ' collection first because disposing changes OpenForms.
                         For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                             f.Dispose()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        ' On timeout done stays unset, so the next Run throws at once instead of queueing behind
        ' the stuck job. A body failure is rethrown on the test thread with the original as the
        ' inner exception.
        If Not done.Wait(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("界面线程没有结束")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Boxes are recognised by type name and visibility. Clicking the first button gives
            ' each box that button's result.
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Captions.Add(f.Text)
                f.Controls.OfType(Of Button)().First().PerformClick()
            End If
        Next
    End Sub

    ''' <summary>处理消息直到条件成立或超时</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 30) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        ' The deadline is checked only after the condition, and the result comes from one last
        ' call. With seconds = 1 the loop pumps at most about 50 times at 20 ms each.
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Public Shared Function Open(Of T As Form)() As T
        ' Returns the first visible form of type T, or Nothing when there is none.
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    Public Shared Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        ' Searches the whole control tree. Single throws when the name is missing or found more
        ' than once, and CType throws when the control is not a T.
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function
End Class
