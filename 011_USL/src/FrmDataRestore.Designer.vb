<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataRestore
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtFileName = New DevExpress.XtraEditors.ButtonEdit()
        Me.LblBusy = New System.Windows.Forms.Label()
        Me.ChkServer = New System.Windows.Forms.CheckBox()
        Me.BtnYes = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.TxtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Text = "友情提示："
        Me.Label1.TabIndex = 0
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 32)
        Me.Label2.Size = New System.Drawing.Size(420, 42)
        Me.Label2.Text = "　　恢复数据库将用备份文件中的数据覆盖现在的全部数据，恢复之前请先备份现在的数据库，并确认其他用户都已经退出本软件。"
        Me.Label2.TabIndex = 1
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 117)
        Me.Label3.Text = "备份文件："
        Me.Label3.TabIndex = 2
        Me.Label3.Name = "Label3"
        '
        'TxtFileName
        '
        Me.TxtFileName.Location = New System.Drawing.Point(83, 112)
        Me.TxtFileName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtFileName.Size = New System.Drawing.Size(345, 21)
        Me.TxtFileName.TabIndex = 3
        Me.TxtFileName.Name = "TxtFileName"
        '
        'LblBusy
        '
        Me.LblBusy.AutoSize = True
        Me.LblBusy.ForeColor = System.Drawing.Color.Blue
        Me.LblBusy.Location = New System.Drawing.Point(140, 170)
        Me.LblBusy.Text = "正在恢复数据库，请稍候……"
        Me.LblBusy.Visible = False
        Me.LblBusy.TabIndex = 4
        Me.LblBusy.Name = "LblBusy"
        '
        'ChkServer
        '
        Me.ChkServer.AutoSize = True
        Me.ChkServer.Location = New System.Drawing.Point(20, 244)
        Me.ChkServer.Size = New System.Drawing.Size(132, 16)
        Me.ChkServer.Text = "本机是数据库服务器"
        Me.ChkServer.UseVisualStyleBackColor = True
        Me.ChkServer.TabIndex = 5
        Me.ChkServer.Name = "ChkServer"
        '
        'BtnYes
        '
        Me.BtnYes.Location = New System.Drawing.Point(270, 240)
        Me.BtnYes.Size = New System.Drawing.Size(75, 23)
        Me.BtnYes.Text = "恢复(&R)"
        Me.BtnYes.UseVisualStyleBackColor = True
        Me.BtnYes.TabIndex = 6
        Me.BtnYes.Name = "BtnYes"
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(352, 240)
        Me.BtnClose.Size = New System.Drawing.Size(75, 23)
        Me.BtnClose.Text = "关闭(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        Me.BtnClose.TabIndex = 7
        Me.BtnClose.Name = "BtnClose"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "备份文件|*.bak|所有文件|*.*"
        Me.OpenFileDialog.Title = "备份文件"
        '
        'FrmDataRestore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtFileName)
        Me.Controls.Add(Me.LblBusy)
        Me.Controls.Add(Me.ChkServer)
        Me.Controls.Add(Me.BtnYes)
        Me.Controls.Add(Me.BtnClose)
        Me.ClientSize = New System.Drawing.Size(453, 280)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据库恢复"
        Me.Name = "FrmDataRestore"
        CType(Me.TxtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtFileName As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LblBusy As System.Windows.Forms.Label
    Friend WithEvents ChkServer As System.Windows.Forms.CheckBox
    Friend WithEvents BtnYes As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
