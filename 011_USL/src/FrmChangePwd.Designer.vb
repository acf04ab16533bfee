<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangePwd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtOldPwd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNewPwd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNewPwd2 = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Text = "原密码(&P):"
        Me.Label1.TabIndex = 0
        Me.Label1.Name = "Label1"
        '
        'TxtOldPwd
        '
        Me.TxtOldPwd.Location = New System.Drawing.Point(110, 20)
        Me.TxtOldPwd.Size = New System.Drawing.Size(160, 21)
        Me.TxtOldPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtOldPwd.TabIndex = 1
        Me.TxtOldPwd.Name = "TxtOldPwd"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 53)
        Me.Label2.Text = "新密码(&N):"
        Me.Label2.TabIndex = 2
        Me.Label2.Name = "Label2"
        '
        'TxtNewPwd
        '
        Me.TxtNewPwd.Location = New System.Drawing.Point(110, 50)
        Me.TxtNewPwd.Size = New System.Drawing.Size(160, 21)
        Me.TxtNewPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNewPwd.TabIndex = 3
        Me.TxtNewPwd.Name = "TxtNewPwd"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 83)
        Me.Label3.Text = "确认新密码(&R):"
        Me.Label3.TabIndex = 4
        Me.Label3.Name = "Label3"
        '
        'TxtNewPwd2
        '
        Me.TxtNewPwd2.Location = New System.Drawing.Point(110, 80)
        Me.TxtNewPwd2.Size = New System.Drawing.Size(160, 21)
        Me.TxtNewPwd2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNewPwd2.TabIndex = 5
        Me.TxtNewPwd2.Name = "TxtNewPwd2"
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(114, 118)
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.Text = "确定(&O)"
        Me.BtnOk.UseVisualStyleBackColor = True
        Me.BtnOk.TabIndex = 6
        Me.BtnOk.Name = "BtnOk"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(195, 118)
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.Text = "取消(&C)"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Name = "BtnCancel"
        '
        'FrmChangePwd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtOldPwd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtNewPwd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNewPwd2)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.AcceptButton = Me.BtnOk
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(290, 156)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "修改密码"
        Me.Name = "FrmChangePwd"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtOldPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNewPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNewPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
