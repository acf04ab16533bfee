Imports System.Configuration
Imports System.Data.SqlClient
Imports MELSALIN.DBUtility
''' <summary>
''' 数据库连接设置: 编辑服务器、数据库、用户名和密码，测试连接，保存到程序配置文件
''' (appSettings 的 ConnectionString，DbHelperSQL 从这里读取)。保存后重新运行启动检查。
''' </summary>
Public Class FrmConn

    Private Sub FrmConn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts from DbHelperSQL.connectionString, the string currently in use, split
        ' into the four parts it edits. Any other keywords in that string are not shown.
        Dim Builder As New SqlConnectionStringBuilder(DbHelperSQL.connectionString)
        TxtServer.Text = Builder.DataSource
        TxtDataBase.Text = Builder.InitialCatalog
        TxtUser.Text = Builder.UserID
        TxtPassword.Text = Builder.Password
    End Sub

    '由输入的内容生成连接字符串
    Private Function GetConnectionString() As String
        ' A new builder is used, so only these four keys reach the saved string. Any other
        ' keywords in the previous connection string are dropped.
        Dim Builder As New SqlConnectionStringBuilder
        With Builder
            .DataSource = TxtServer.Text.Trim
            .InitialCatalog = TxtDataBase.Text.Trim
            .UserID = TxtUser.Text.Trim
            ' The password is not trimmed, so leading or trailing spaces that belong to it are
            ' kept.
            .Password = TxtPassword.Text
        End With
        Return Builder.ConnectionString
    End Function

    Private Sub BtnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTest.Click
        Try
            ' A successful Open is the whole test. Using closes and disposes the connection right
            ' afterwards, and any failure arrives as the exception caught below.
            Using Conn As New SqlConnection(GetConnectionString)
                Conn.Open()
            End Using
            MsgBox("连接数据库成功！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "测试连接")
        Catch ex As Exception
            MsgBox("连接数据库失败！ 错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "测试连接")
        End Try
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Try
            Dim StrConn As String = GetConnectionString()
            ' ConfigurationUserLevel.None opens the application's own .config file next to the
            ' executable, not a per-user file.
            Dim Config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
            If Config.AppSettings.Settings("ConnectionString") Is Nothing Then
                Config.AppSettings.Settings.Add("ConnectionString", StrConn)
            Else
                Config.AppSettings.Settings("ConnectionString").Value = StrConn
            End If
            ' Modified mode writes only changed settings. RefreshSection makes later
            ' ConfigurationManager.AppSettings reads in this process see the new value instead of
            ' the cached one.
            Config.Save(ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection("appSettings")
            ' Setting the shared field makes the running program use the new string straight away,
            ' without a restart.
            DbHelperSQL.connectionString = StrConn

            MsgBox("数据库连接设置已保存！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "保存")
            '用新的连接重新运行启动检查
            Dim frm As New FrmSplashScreen
            ' The splash screen is opened before this form closes, so the startup checks run again
            ' with the string just saved.
            frm.Show()
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "错误")
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
