'------------------------------------------------------------------------------
' 启动设置 (相当于 My Project\Application.myapp):
'   启动窗体 FrmSplashScreen; 最后一个窗体关闭时程序才退出, 因为启动窗体在打开下一个窗体后关闭自己。
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On


Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.USL.FrmSplashScreen
        End Sub
    End Class
End Namespace
