''' <summary>
''' 关于: 程序名称、版本 (My.Application.Info) 和 VarModule.StrAboutMsg 中的联系方式。
''' </summary>
Public Class FrmAboutBox

    Private Sub FrmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            '程序集没有写产品名称时，保留设计器中的名称
            If .ProductName <> "" Then LabelProductName.Text = .ProductName
            ' The title is built from the label after the optional override, so when the assembly
            ' has no product name the designer's name still appears in the title.
            Me.Text = "关于 " & LabelProductName.Text
            LabelVersion.Text = String.Format("版本 {0}", .Version.ToString)
            If .Copyright <> "" Then LabelCopyright.Text = .Copyright
        End With
        ' StrAboutMsg separates lines with bare LF characters. A multiline TextBox breaks lines
        ' only on CR+LF, so each Chr(10) is widened to vbCrLf.
        TextBoxDescription.Text = StrAboutMsg.Replace(Chr(10), vbCrLf)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub
End Class
