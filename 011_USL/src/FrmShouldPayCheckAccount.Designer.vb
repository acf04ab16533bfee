<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShouldPayCheckAccount
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CboProvide = New DevExpress.XtraEditors.LookUpEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.DateSmall = New System.Windows.Forms.DateTimePicker
        Me.DateLarge = New System.Windows.Forms.DateTimePicker
        Me.BtnFind = New System.Windows.Forms.Button
        Me.LblTitle = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.CboProvide.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "起至日期:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(175, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "至"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CboProvide)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateSmall)
        Me.GroupBox1.Controls.Add(Me.DateLarge)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 82)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "对账单"
        '
        'CboProvide
        '
        Me.CboProvide.EditValue = ""
        Me.CboProvide.Location = New System.Drawing.Point(80, 19)
        Me.CboProvide.Name = "CboProvide"
        Me.CboProvide.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboProvide.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboProvide.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboProvide.Properties.NullText = ""
        Me.CboProvide.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.CboProvide.Size = New System.Drawing.Size(205, 21)
        Me.CboProvide.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "供应商:"
        '
        'DateSmall
        '
        Me.DateSmall.CustomFormat = "yyyy-MM-dd"
        Me.DateSmall.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateSmall.Location = New System.Drawing.Point(80, 50)
        Me.DateSmall.Name = "DateSmall"
        Me.DateSmall.Size = New System.Drawing.Size(87, 21)
        Me.DateSmall.TabIndex = 6
        '
        'DateLarge
        '
        Me.DateLarge.CustomFormat = "yyyy-MM-dd"
        Me.DateLarge.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateLarge.Location = New System.Drawing.Point(197, 50)
        Me.DateLarge.Name = "DateLarge"
        Me.DateLarge.Size = New System.Drawing.Size(88, 21)
        Me.DateLarge.TabIndex = 7
        '
        'BtnFind
        '
        Me.BtnFind.Location = New System.Drawing.Point(150, 132)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(75, 23)
        Me.BtnFind.TabIndex = 18
        Me.BtnFind.Text = "确定"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("楷体_GB2312", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(111, 15)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(135, 20)
        Me.LblTitle.TabIndex = 19
        Me.LblTitle.Text = "供应商对账单"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(231, 132)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "取消"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FrmShouldPayCheckAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(329, 167)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.BtnFind)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmShouldPayCheckAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "供应商对账单"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.CboProvide.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DateSmall As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLarge As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboProvide As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
