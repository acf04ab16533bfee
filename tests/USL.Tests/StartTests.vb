Imports MELSALIN
Imports MELSALIN.DBUtility
Imports TestSupport

''' <summary>启动: 启动画面的试用检查 → 登录 → 主窗体; 连不上数据库时打开连接设置</summary>
<Collection("db")>
Public Class StartTests

    <Fact>
    Public Sub FirstUse_ShowsTrialMessage_ThenLoginOpensMainForm()
        '首次使用要一个新建的数据库 (集合里的其他测试会改 Users 行)，用完换回集合的数据库
        Dim saved As String = DbHelperSQL.connectionString
        Dim ui As New UiRunner
        ' The Finally restores the saved connection string before db is disposed. Later tests in
        ' the collection then use the shared database again, even when an assertion fails.
        Using db As StandInDatabase = StandInDatabase.Start()
            Try
                ui.Run(Sub(r)
                           Dim splash As New USL.FrmSplashScreen
                           splash.Show()
                           ' The splash screen opens the login form by itself after its trial
                           ' check, so the test pumps messages until a visible FrmLoginForm
                           ' appears. By then the splash must be disposed and the registration
                           ' form open, and "注册提醒" must be the only box answered in the whole run.
                           Assert.True(r.WaitFor(Function() UiRunner.Open(Of USL.FrmLoginForm)() IsNot Nothing), "登录窗体没有打开")
                           Assert.True(splash.IsDisposed)
                           Assert.NotNull(UiRunner.Open(Of USL.FrmReg)())

                           Dim login As USL.FrmLoginForm = UiRunner.Open(Of USL.FrmLoginForm)()
                           ' On the new database an empty password is accepted. The login form
                           ' must be disposed once the main form is open.
                           UiRunner.Find(Of TextBox)(login, "TxtPassword").Text = ""
                           UiRunner.Find(Of Button)(login, "BtnOk").PerformClick()
                           Assert.True(r.WaitFor(Function() UiRunner.Open(Of USL.FrmMain)() IsNot Nothing), "主窗体没有打开")
                           Assert.True(login.IsDisposed)
                       End Sub)

                Assert.Equal(New String() {"注册提醒"}, ui.Captions.ToArray())
                '首次使用: 安装日期记为昨天，今天的使用次数为 0
                Dim user As Model.Users = New BLL.Users().GetModel()
                Assert.Equal(Today.AddDays(-1), user.SetupDate)
                Assert.Equal(0, user.TodayTryTimes)
            Finally
                DbHelperSQL.connectionString = saved
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Login_WrongPassword_IsRefused()
        Dim ui As New UiRunner
        ui.Run(Sub(r)
                   Dim login As New USL.FrmLoginForm
                   login.Show()
                   UiRunner.Find(Of TextBox)(login, "TxtPassword").Text = "不对的密码"
                   UiRunner.Find(Of Button)(login, "BtnOk").PerformClick()
                   ' The condition is never true, so this call just pumps messages for about one
                   ' second. That gives the login handler time to show its failure box before
                   ' visibility is checked.
                   r.WaitFor(Function() False, 1)
                   Assert.True(login.Visible)
                   Assert.Null(UiRunner.Open(Of USL.FrmMain)())
               End Sub)

        Assert.Equal(New String() {"登录失败"}, ui.Captions.ToArray())
    End Sub
    <Fact>
    Public Sub Splash_DatabaseUnreachable_OpensConnectionSettings()
        ' Port 0 lets the system pick a free port. Stopping the listener leaves a port with
        ' nothing listening, so the connection is refused quickly, and Connect Timeout=2 also
        ' bounds the attempt.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim closedPort As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim saved As String = DbHelperSQL.connectionString
        DbHelperSQL.connectionString = "Data Source=127.0.0.1," & closedPort & ";Initial Catalog=YSYF;User ID=sa;Password=sa;Connect Timeout=2"
        Dim ui As New UiRunner
        Try
            ui.Run(Sub(r)
                       Dim splash As New USL.FrmSplashScreen
                       splash.Show()
                       ' Up to 60 seconds are allowed for the failed connection. The connection
                       ' settings form must open instead of login, with TxtServer showing the
                       ' server part of the broken string, after one "错误" box.
                       Assert.True(r.WaitFor(Function() UiRunner.Open(Of USL.FrmConn)() IsNot Nothing, 60), "连接设置窗体没有打开")
                       Assert.Null(UiRunner.Open(Of USL.FrmLoginForm)())
                       Assert.Equal("127.0.0.1," & closedPort, UiRunner.Find(Of TextBox)(UiRunner.Open(Of USL.FrmConn)(), "TxtServer").Text)
                   End Sub)
        Finally
            DbHelperSQL.connectionString = saved
        End Try

        Assert.Equal(New String() {"错误"}, ui.Captions.ToArray())
    End Sub
End Class
