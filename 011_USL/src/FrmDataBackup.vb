' Backs up the database to a user-chosen file without freezing the form. The path comes from a
' save dialog. Clicking Yes shows a busy picture, disables Yes and starts a worker thread. On that
' thread, BackUp reads the path and the server checkbox and calls either BackUpLocal or BackUp on
' the business-layer DataBase. ShowIdle then restores the controls, and Close aborts a worker that
' is still running.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Threading

Public Class FrmDataBackup
    Private BackUpthead As Thread
    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        If TxtFileName.Text.Trim = "" Then
            MsgBox("备份位置不能为空！", MsgBoxStyle.Exclamation, "警告")
        Else
            PictureBox.Visible = True
            BtnYes.Enabled = False
            ' The busy picture and the disabled button block a second start until ShowIdle
            ' re-enables Yes.
            BackUpthead = New Thread(AddressOf BackUp)
            BackUpthead.Start()
        End If
    End Sub
    Private Sub TxtFileName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles TxtFileName.ButtonClick
        SaveFileDialog.Title = "备份文件"
        SaveFileDialog.ShowDialog()
        If SaveFileDialog.FileName <> "" Then TxtFileName.Text = SaveFileDialog.FileName
    End Sub
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Try
            ' If no backup was ever started the field is Nothing, and the exception that follows
            ' is swallowed, so the form still closes.
            If BackUpthead.ThreadState <> ThreadState.Stopped Then BackUpthead.Abort()
        Catch ex As Exception

        End Try
        Close()
    End Sub
    ''' <summary>
    ''' BackUp runs on its own thread and reaches PictureBox, BtnYes, TxtFileName and ChkServer
    ''' through Invoke and BeginInvoke on the form.
    ''' </summary>
    Private Sub BackUp()
        ' The control values are read through Invoke because this method runs off the UI thread.
        Dim sFileName As String = CStr(Me.Invoke(New Func(Of String)(Function() TxtFileName.Text.Trim)))
        Dim bServer As Boolean = CBool(Me.Invoke(New Func(Of Boolean)(Function() ChkServer.Checked)))
        Dim db As New MELSALIN.BLL.DataBase
        Try
            If bServer Then
                If db.BackUpLocal(sFileName) Then
                    ShowIdle()
                    MsgBox("数据库备份成功！", MsgBoxStyle.Information, "成功")
                    ' Return still runs the Finally block, so ShowIdle runs a second time.
                    Return
                Else
                    MsgBox("数据库备份失败！", MsgBoxStyle.Exclamation, "成功")
                End If
            Else
                If db.BackUp(sFileName) Then
                    ShowIdle()
                    MsgBox("数据库备份成功！", MsgBoxStyle.Information, "成功")
                Else
                    MsgBox("数据库备份失败！", MsgBoxStyle.Exclamation, "成功")
                End If
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        Finally
            ShowIdle()
        End Try
    End Sub
    Private Sub ShowIdle()
        If InvokeRequired Then
            ' BeginInvoke queues the reset on the UI thread without blocking the worker; it is
            ' skipped once the form is disposed, for example after closing.
            If Not IsDisposed Then BeginInvoke(New MethodInvoker(AddressOf ShowIdle))
            Return
        End If
        PictureBox.Visible = False
        BtnYes.Enabled = True
    End Sub
    Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub
End Class
