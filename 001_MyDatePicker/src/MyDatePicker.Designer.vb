<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyDatePicker
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DateEdit = New DevExpress.XtraEditors.DateEdit
        Me.ButtonEdit = New DevExpress.XtraEditors.ButtonEdit
        Me.NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.TextBox = New System.Windows.Forms.Label
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.DateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateEdit
        '
        Me.DateEdit.EditValue = New Date(2006, 7, 7, 0, 0, 0, 0)
        Me.DateEdit.Location = New System.Drawing.Point(0, 0)
        Me.DateEdit.Name = "DateEdit"
        Me.DateEdit.Properties.Appearance.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.DateEdit.Properties.Appearance.Options.UseFont = True
        Me.DateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DateEdit.Size = New System.Drawing.Size(147, 20)
        Me.DateEdit.TabIndex = 0
        Me.DateEdit.TabStop = False
        '
        'ButtonEdit
        '
        Me.ButtonEdit.EditValue = ""
        Me.ButtonEdit.Location = New System.Drawing.Point(0, 0)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Properties.Appearance.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ButtonEdit.Properties.Appearance.Options.UseFont = True
        Me.ButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis)})
        Me.ButtonEdit.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ButtonEdit.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.ButtonEdit.Properties.Mask.EditMask = "\d\d\d\d-\d\d-\d\d"
        Me.ButtonEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Regular
        Me.ButtonEdit.Size = New System.Drawing.Size(150, 20)
        Me.ButtonEdit.TabIndex = 0
        '
        'NumericUpDown
        '
        Me.NumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NumericUpDown.Location = New System.Drawing.Point(120, 1)
        Me.NumericUpDown.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown.Name = "NumericUpDown"
        Me.NumericUpDown.Size = New System.Drawing.Size(15, 17)
        Me.NumericUpDown.TabIndex = 1
        Me.NumericUpDown.TabStop = False
        '
        'TextBox
        '
        Me.TextBox.AutoSize = True
        Me.TextBox.BackColor = System.Drawing.Color.White
        Me.TextBox.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.TextBox.Location = New System.Drawing.Point(92, 3)
        Me.TextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(29, 12)
        Me.TextBox.TabIndex = 3
        Me.TextBox.Text = "农历"
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'MyDatePicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.NumericUpDown)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.DateEdit)
        Me.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.Name = "MyDatePicker"
        Me.Size = New System.Drawing.Size(150, 21)
        CType(Me.DateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents DateEdit As DevExpress.XtraEditors.DateEdit
    Private WithEvents ButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Private WithEvents NumericUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents TextBox As System.Windows.Forms.Label
    Private WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
End Class
