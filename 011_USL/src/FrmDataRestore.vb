Imports System.Threading
''' <summary>
''' 数据库恢复: 选一个备份文件，本机是数据库服务器时直接从文件恢复 (BLL.DataBase.RestoreLocal)，
''' 否则把文件传到服务器上再恢复 (BLL.DataBase.Restore)。与数据库备份一样在另一个线程中进行。
''' </summary>
Public Class FrmDataRestore
    ''' <summary>
    ''' This holds the worker started by BtnYes and stays Nothing until the first restore is
    ''' started.
    ''' </summary>
    Private RestoreThread As Thread
    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        If TxtFileName.Text.Trim = "" Then
            MsgBox("备份文件不能为空！", MsgBoxStyle.Exclamation, "警告")
        ElseIf MsgBox("恢复后现在的数据将被备份文件中的数据覆盖，你真的要恢复数据库吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "确认") = MsgBoxResult.Yes Then
            ' BtnYes is disabled before the thread starts, so a second restore cannot begin while
            ' one is running. Restore re-enables it in its Finally block.
            LblBusy.Visible = True
            BtnYes.Enabled = False
            RestoreThread = New Thread(AddressOf Restore)
            RestoreThread.Start()
        End If
    End Sub
    Private Sub TxtFileName_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles TxtFileName.ButtonClick
        ' Only an accepted dialog changes the path. Cancelling leaves the text box as it was.
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then TxtFileName.Text = OpenFileDialog.FileName
    End Sub
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Try
            ' A running restore is aborted. If no restore was ever started, RestoreThread is
            ' Nothing, and the resulting exception is swallowed by the empty Catch, so the form
            ' still closes.
            If RestoreThread.ThreadState <> ThreadState.Stopped Then RestoreThread.Abort()
        Catch ex As Exception

        End Try
        Close()
    End Sub
    Private Sub Restore()
        ' This runs on the worker thread and reads the text box directly, which works because the
        ' constructor turns off cross-thread checks.
        Dim sFileName As String = TxtFileName.Text.Trim
        Dim db As New MELSALIN.BLL.DataBase
        Try
            Dim blnOk As Boolean
            ' The check box chooses which of the two BLL restore methods is called.
            If ChkServer.Checked Then
                blnOk = db.RestoreLocal(sFileName)
            Else
                blnOk = db.Restore(sFileName)
            End If
            LblBusy.Visible = False
            ' The BLL call reports success or failure as a Boolean. Exceptions go to the Catch
            ' instead.
            If blnOk Then
                MsgBox("数据库恢复成功！", MsgBoxStyle.Information, "成功")
            Else
                MsgBox("数据库恢复失败！", MsgBoxStyle.Exclamation, "失败")
            End If
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        Finally
            ' This runs however Restore ends, so the button is always re-enabled and another
            ' restore can be started.
            LblBusy.Visible = False
            BtnYes.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Restore 在自己的线程中直接设置 LblBusy 和 BtnYes，所以这里关闭跨线程检查 (与 FrmDataBackup 相同)。
    ''' </summary>
    Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub
End Class
