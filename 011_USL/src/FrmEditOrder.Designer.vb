<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditOrder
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
        Me.TxtOrderID = New System.Windows.Forms.TextBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Text = "请输入要修改的单据编号:"
        Me.Label1.TabIndex = 0
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 48)
        Me.Label2.Text = "单据编号(&N):"
        Me.Label2.TabIndex = 1
        Me.Label2.Name = "Label2"
        '
        'TxtOrderID
        '
        Me.TxtOrderID.Location = New System.Drawing.Point(100, 45)
        Me.TxtOrderID.Size = New System.Drawing.Size(170, 21)
        Me.TxtOrderID.TabIndex = 2
        Me.TxtOrderID.Name = "TxtOrderID"
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(114, 85)
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.Text = "确定(&O)"
        Me.BtnOk.UseVisualStyleBackColor = True
        Me.BtnOk.TabIndex = 3
        Me.BtnOk.Name = "BtnOk"
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(195, 85)
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.Text = "取消(&C)"
        Me.BtnCancel.UseVisualStyleBackColor = True
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Name = "BtnCancel"
        '
        'FrmEditOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtOrderID)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.AcceptButton = Me.BtnOk
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(290, 123)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "修改单据"
        Me.Name = "FrmEditOrder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtOrderID As System.Windows.Forms.TextBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
