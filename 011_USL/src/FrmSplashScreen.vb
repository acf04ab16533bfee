' Splash screen that decides how the program may start once Timer1 has ticked more than 30 times.
' The checks run in this order. On first use, the trial dates are stamped and both registration
' and login open. A registered copy goes straight to login. If the stored TryDate is later than
' today, the trial has run out, or today's use limit is reached, only the registration form opens.
' Otherwise today's use is counted and both forms open. Any exception shows the error and opens
' FrmConn.
Imports MELSALIN

Public NotInheritable Class FrmSplashScreen
    Dim MyBllUsers As New BLL.Users
    Dim MyMdlUsers As New Model.Users
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Version.Text = System.String.Format(Version.Text, My.Resources.AppVersion)

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Static keeps the count between ticks, so the checks start on the 31st tick.
        Static IntCount As Object = 0
        IntCount += 1

        Try
            If IntCount > 30 Then
                ' The timer is disabled first so the checks and form openings happen once, not on
                ' every later tick.
                Timer1.Enabled = False

                MyBllUsers.WhetherReg(Public_Reg_GENG)

                '判断试用期是否到
                '判断是否第一次使用
                If MyBllUsers.WhetherFirstUse = True Then
                    MyMdlUsers = MyBllUsers.GetModel
                    With MyMdlUsers
                        ' The first run sets SetupDate to yesterday and TryDate to today, and
                        ' resets the daily count to 0.
                        .SetupDate = Now.Date.AddDays(-1)
                        .TryDate = Now.Date
                        .TodayTryTimes = 0
                    End With
                    MyBllUsers.Update(MyMdlUsers)
                    MsgBox("你的试用期只剩下""" & MyBllUsers.RemainDays(Public_Try_Days).ToString & """天，请尽快与软件供应商联系，进行软件注册！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "注册提醒")
                    FrmReg.Show()
                    FrmLoginForm.Show()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If

                '判断是否已经注册
                If MyBllUsers.WhetherReg(Public_Reg_GENG) Then
                    FrmLoginForm.Show()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If

                '如果修改过系统时间将不能运行系统
                MyMdlUsers = MyBllUsers.GetModel
                ' A TryDate after today means the clock now reads earlier than the last recorded
                ' use, for example TryDate one day ahead of Now.Date. Login is refused.
                If MyMdlUsers.TryDate > Now.Date Then
                    MsgBox("你的系统日期不正确，软件将拒绝运行！", MsgBoxStyle.Exclamation, "软件注册")
                    FrmReg.Show()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If

                '判断是否已经试用到期
                If MyBllUsers.RemainDays(Public_Try_Days) <= 0 Then
                    MsgBox("你的软件试用期已到，请与软件供应商联系，获取软件序列号！", MsgBoxStyle.Exclamation, "软件注册")
                    FrmReg.Show()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If

                '判断试用的次数是否已到
                If MyBllUsers.WhetherUseTimeOver(Public_NoReg_UseTimes_EveryDay) = True Then
                    MsgBox("你的软件没有注册，每天使用次数不能超过""" & Public_NoReg_UseTimes_EveryDay.ToString & """次，请与软件供应商联系，获取软件序列号！", MsgBoxStyle.Exclamation, "软件注册")
                    FrmReg.Show()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                Else
                    'True表示已经不能使用了
                    With MyMdlUsers
                        ' On the same day the use is added to the count. On a new day the count
                        ' restarts at 1 and TryDate moves to today, so the daily limit resets when
                        ' the date changes. For example, two earlier starts today make
                        ' TodayTryTimes 3.
                        If .TryDate = Now.Date Then
                            .TodayTryTimes += 1
                        Else
                            .TodayTryTimes = 1
                            .TryDate = Now.Date
                        End If
                    End With
                    ' The updated count and date are saved before the forms open, so the next
                    ' start's checks see this use.
                    MyBllUsers.Update(MyMdlUsers)

                    MsgBox("你的试用期只剩下""" & MyBllUsers.RemainDays(Public_Try_Days).ToString & """天，请尽快与软件供应商联系，进行软件注册！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "注册提醒")
                    FrmReg.Show()
                    FrmLoginForm.Show()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "错误")
            ' On any failure, FrmConn opens in place of the login form.
            FrmConn.Show()
            Me.Close()

            Exit Sub
        End Try
    End Sub

End Class
