''' <summary>
''' When the form loads, it shows PerpetualCalendar.htm from the executable's folder in its embedded
''' browser.
''' </summary>
Public Class FrmWNL

    Private Sub FrmWNL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Url = New Uri(Application.StartupPath + "/PerpetualCalendar.htm")
    End Sub
End Class
