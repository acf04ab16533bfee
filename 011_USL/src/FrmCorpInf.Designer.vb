<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCorpInf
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
        Me.LblCorpName = New System.Windows.Forms.Label()
        Me.TxtCorpName = New System.Windows.Forms.TextBox()
        Me.LblCorpPhone = New System.Windows.Forms.Label()
        Me.TxtCorpPhone = New System.Windows.Forms.TextBox()
        Me.LblCorpFax = New System.Windows.Forms.Label()
        Me.TxtCorpFax = New System.Windows.Forms.TextBox()
        Me.LblCorpAddress = New System.Windows.Forms.Label()
        Me.TxtCorpAddress = New System.Windows.Forms.TextBox()
        Me.LblCorpOpenAccountBank = New System.Windows.Forms.Label()
        Me.TxtCorpOpenAccountBank = New System.Windows.Forms.TextBox()
        Me.LblCorpAccount = New System.Windows.Forms.Label()
        Me.TxtCorpAccount = New System.Windows.Forms.TextBox()
        Me.LblCorpOtherAccount = New System.Windows.Forms.Label()
        Me.TxtCorpOtherAccount = New System.Windows.Forms.TextBox()
        Me.ChkUseAutoStock = New System.Windows.Forms.CheckBox()
        Me.LblLogo = New System.Windows.Forms.Label()
        Me.PictureLogo = New System.Windows.Forms.PictureBox()
        Me.BtnSelectLogo = New System.Windows.Forms.Button()
        Me.BtnClearLogo = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblCorpName
        '
        Me.LblCorpName.AutoSize = True
        Me.LblCorpName.Location = New System.Drawing.Point(20, 18)
        Me.LblCorpName.Text = "单位名称(&N):"
        Me.LblCorpName.TabIndex = 0
        Me.LblCorpName.Name = "LblCorpName"
        '
        'TxtCorpName
        '
        Me.TxtCorpName.Location = New System.Drawing.Point(110, 15)
        Me.TxtCorpName.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpName.TabIndex = 1
        Me.TxtCorpName.Name = "TxtCorpName"
        '
        'LblCorpPhone
        '
        Me.LblCorpPhone.AutoSize = True
        Me.LblCorpPhone.Location = New System.Drawing.Point(20, 46)
        Me.LblCorpPhone.Text = "电话(&P):"
        Me.LblCorpPhone.TabIndex = 2
        Me.LblCorpPhone.Name = "LblCorpPhone"
        '
        'TxtCorpPhone
        '
        Me.TxtCorpPhone.Location = New System.Drawing.Point(110, 43)
        Me.TxtCorpPhone.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpPhone.TabIndex = 3
        Me.TxtCorpPhone.Name = "TxtCorpPhone"
        '
        'LblCorpFax
        '
        Me.LblCorpFax.AutoSize = True
        Me.LblCorpFax.Location = New System.Drawing.Point(20, 74)
        Me.LblCorpFax.Text = "传真(&F):"
        Me.LblCorpFax.TabIndex = 4
        Me.LblCorpFax.Name = "LblCorpFax"
        '
        'TxtCorpFax
        '
        Me.TxtCorpFax.Location = New System.Drawing.Point(110, 71)
        Me.TxtCorpFax.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpFax.TabIndex = 5
        Me.TxtCorpFax.Name = "TxtCorpFax"
        '
        'LblCorpAddress
        '
        Me.LblCorpAddress.AutoSize = True
        Me.LblCorpAddress.Location = New System.Drawing.Point(20, 102)
        Me.LblCorpAddress.Text = "地址(&D):"
        Me.LblCorpAddress.TabIndex = 6
        Me.LblCorpAddress.Name = "LblCorpAddress"
        '
        'TxtCorpAddress
        '
        Me.TxtCorpAddress.Location = New System.Drawing.Point(110, 99)
        Me.TxtCorpAddress.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpAddress.TabIndex = 7
        Me.TxtCorpAddress.Name = "TxtCorpAddress"
        '
        'LblCorpOpenAccountBank
        '
        Me.LblCorpOpenAccountBank.AutoSize = True
        Me.LblCorpOpenAccountBank.Location = New System.Drawing.Point(20, 130)
        Me.LblCorpOpenAccountBank.Text = "开户银行(&B):"
        Me.LblCorpOpenAccountBank.TabIndex = 8
        Me.LblCorpOpenAccountBank.Name = "LblCorpOpenAccountBank"
        '
        'TxtCorpOpenAccountBank
        '
        Me.TxtCorpOpenAccountBank.Location = New System.Drawing.Point(110, 127)
        Me.TxtCorpOpenAccountBank.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpOpenAccountBank.TabIndex = 9
        Me.TxtCorpOpenAccountBank.Name = "TxtCorpOpenAccountBank"
        '
        'LblCorpAccount
        '
        Me.LblCorpAccount.AutoSize = True
        Me.LblCorpAccount.Location = New System.Drawing.Point(20, 158)
        Me.LblCorpAccount.Text = "帐号(&A):"
        Me.LblCorpAccount.TabIndex = 10
        Me.LblCorpAccount.Name = "LblCorpAccount"
        '
        'TxtCorpAccount
        '
        Me.TxtCorpAccount.Location = New System.Drawing.Point(110, 155)
        Me.TxtCorpAccount.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpAccount.TabIndex = 11
        Me.TxtCorpAccount.Name = "TxtCorpAccount"
        '
        'LblCorpOtherAccount
        '
        Me.LblCorpOtherAccount.AutoSize = True
        Me.LblCorpOtherAccount.Location = New System.Drawing.Point(20, 186)
        Me.LblCorpOtherAccount.Text = "其它帐号(&O):"
        Me.LblCorpOtherAccount.TabIndex = 12
        Me.LblCorpOtherAccount.Name = "LblCorpOtherAccount"
        '
        'TxtCorpOtherAccount
        '
        Me.TxtCorpOtherAccount.Location = New System.Drawing.Point(110, 183)
        Me.TxtCorpOtherAccount.Size = New System.Drawing.Size(300, 21)
        Me.TxtCorpOtherAccount.TabIndex = 13
        Me.TxtCorpOtherAccount.Name = "TxtCorpOtherAccount"
        '
        'ChkUseAutoStock
        '
        Me.ChkUseAutoStock.AutoSize = True
        Me.ChkUseAutoStock.Location = New System.Drawing.Point(110, 212)
        Me.ChkUseAutoStock.Text = "采购、销售自动更新库存(&K)"
        Me.ChkUseAutoStock.UseVisualStyleBackColor = True
        Me.ChkUseAutoStock.TabIndex = 20
        Me.ChkUseAutoStock.Name = "ChkUseAutoStock"
        '
        'LblLogo
        '
        Me.LblLogo.AutoSize = True
        Me.LblLogo.Location = New System.Drawing.Point(430, 18)
        Me.LblLogo.Text = "单位标志(Logo):"
        Me.LblLogo.TabIndex = 14
        Me.LblLogo.Name = "LblLogo"
        '
        'PictureLogo
        '
        Me.PictureLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureLogo.Location = New System.Drawing.Point(430, 38)
        Me.PictureLogo.Size = New System.Drawing.Size(160, 110)
        Me.PictureLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureLogo.TabStop = False
        Me.PictureLogo.TabIndex = 15
        Me.PictureLogo.Name = "PictureLogo"
        '
        'BtnSelectLogo
        '
        Me.BtnSelectLogo.Location = New System.Drawing.Point(430, 156)
        Me.BtnSelectLogo.Size = New System.Drawing.Size(75, 23)
        Me.BtnSelectLogo.Text = "选择(&L)..."
        Me.BtnSelectLogo.UseVisualStyleBackColor = True
        Me.BtnSelectLogo.TabIndex = 16
        Me.BtnSelectLogo.Name = "BtnSelectLogo"
        '
        'BtnClearLogo
        '
        Me.BtnClearLogo.Location = New System.Drawing.Point(515, 156)
        Me.BtnClearLogo.Size = New System.Drawing.Size(75, 23)
        Me.BtnClearLogo.Text = "清除(&E)"
        Me.BtnClearLogo.UseVisualStyleBackColor = True
        Me.BtnClearLogo.TabIndex = 17
        Me.BtnClearLogo.Name = "BtnClearLogo"
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(434, 222)
        Me.BtnSave.Size = New System.Drawing.Size(75, 23)
        Me.BtnSave.Text = "保存(&S)"
        Me.BtnSave.UseVisualStyleBackColor = True
        Me.BtnSave.TabIndex = 18
        Me.BtnSave.Name = "BtnSave"
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(515, 222)
        Me.BtnClose.Size = New System.Drawing.Size(75, 23)
        Me.BtnClose.Text = "关闭(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        Me.BtnClose.TabIndex = 19
        Me.BtnClose.Name = "BtnClose"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "图片文件|*.jpg;*.jpeg;*.bmp;*.gif;*.png|所有文件|*.*"
        Me.OpenFileDialog.Title = "选择单位标志"
        '
        'FrmCorpInf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LblCorpName)
        Me.Controls.Add(Me.TxtCorpName)
        Me.Controls.Add(Me.LblCorpPhone)
        Me.Controls.Add(Me.TxtCorpPhone)
        Me.Controls.Add(Me.LblCorpFax)
        Me.Controls.Add(Me.TxtCorpFax)
        Me.Controls.Add(Me.LblCorpAddress)
        Me.Controls.Add(Me.TxtCorpAddress)
        Me.Controls.Add(Me.LblCorpOpenAccountBank)
        Me.Controls.Add(Me.TxtCorpOpenAccountBank)
        Me.Controls.Add(Me.LblCorpAccount)
        Me.Controls.Add(Me.TxtCorpAccount)
        Me.Controls.Add(Me.LblCorpOtherAccount)
        Me.Controls.Add(Me.TxtCorpOtherAccount)
        Me.Controls.Add(Me.ChkUseAutoStock)
        Me.Controls.Add(Me.LblLogo)
        Me.Controls.Add(Me.PictureLogo)
        Me.Controls.Add(Me.BtnSelectLogo)
        Me.Controls.Add(Me.BtnClearLogo)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnClose)
        Me.ClientSize = New System.Drawing.Size(610, 258)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "单位信息设置"
        Me.Name = "FrmCorpInf"
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblCorpName As System.Windows.Forms.Label
    Friend WithEvents TxtCorpName As System.Windows.Forms.TextBox
    Friend WithEvents LblCorpPhone As System.Windows.Forms.Label
    Friend WithEvents TxtCorpPhone As System.Windows.Forms.TextBox
    Friend WithEvents LblCorpFax As System.Windows.Forms.Label
    Friend WithEvents TxtCorpFax As System.Windows.Forms.TextBox
    Friend WithEvents LblCorpAddress As System.Windows.Forms.Label
    Friend WithEvents TxtCorpAddress As System.Windows.Forms.TextBox
    Friend WithEvents LblCorpOpenAccountBank As System.Windows.Forms.Label
    Friend WithEvents TxtCorpOpenAccountBank As System.Windows.Forms.TextBox
    Friend WithEvents LblCorpAccount As System.Windows.Forms.Label
    Friend WithEvents TxtCorpAccount As System.Windows.Forms.TextBox
    Friend WithEvents LblCorpOtherAccount As System.Windows.Forms.Label
    Friend WithEvents TxtCorpOtherAccount As System.Windows.Forms.TextBox
    Friend WithEvents ChkUseAutoStock As System.Windows.Forms.CheckBox
    Friend WithEvents LblLogo As System.Windows.Forms.Label
    Friend WithEvents PictureLogo As System.Windows.Forms.PictureBox
    Friend WithEvents BtnSelectLogo As System.Windows.Forms.Button
    Friend WithEvents BtnClearLogo As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
