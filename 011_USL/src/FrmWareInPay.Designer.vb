<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWareInPay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWareInPay))
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnOk = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblFax = New System.Windows.Forms.Label
        Me.LblMobile = New System.Windows.Forms.Label
        Me.LblPhone = New System.Windows.Forms.Label
        Me.LblLinkMan = New System.Windows.Forms.Label
        Me.LblName = New System.Windows.Forms.Label
        Me.LblShouldPayMoney = New System.Windows.Forms.Label
        Me.LblRemark = New System.Windows.Forms.Label
        Me.LblAddress = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CboPayType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.TxtID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.DateEvent = New System.Windows.Forms.DateTimePicker
        Me.TxtMemo = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TxtPayMoney = New System.Windows.Forms.TextBox
        Me.TxtTicketID = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.TxtReceiptMan = New System.Windows.Forms.TextBox
        Me.TxtPayMan = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.CboProvide = New DevExpress.XtraEditors.LookUpEdit
        Me.ChkPrintPayMoney = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.CboPayType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboProvide.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "供应商："
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(420, 279)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(67, 23)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "取消(&C)"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = CType(resources.GetObject("BtnSave.Image"), System.Drawing.Image)
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(353, 279)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(67, 23)
        Me.BtnSave.TabIndex = 5
        Me.BtnSave.Text = "保存(&S)"
        Me.BtnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(299, 6)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.TabIndex = 1
        Me.BtnOk.Text = "确定(&O)"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblFax)
        Me.GroupBox1.Controls.Add(Me.LblMobile)
        Me.GroupBox1.Controls.Add(Me.LblPhone)
        Me.GroupBox1.Controls.Add(Me.LblLinkMan)
        Me.GroupBox1.Controls.Add(Me.LblName)
        Me.GroupBox1.Controls.Add(Me.LblShouldPayMoney)
        Me.GroupBox1.Controls.Add(Me.LblRemark)
        Me.GroupBox1.Controls.Add(Me.LblAddress)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(838, 85)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "采购单信息"
        '
        'LblFax
        '
        Me.LblFax.AutoSize = True
        Me.LblFax.ForeColor = System.Drawing.Color.Blue
        Me.LblFax.Location = New System.Drawing.Point(75, 41)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(29, 12)
        Me.LblFax.TabIndex = 33
        Me.LblFax.Text = "传真"
        '
        'LblMobile
        '
        Me.LblMobile.AutoSize = True
        Me.LblMobile.ForeColor = System.Drawing.Color.Blue
        Me.LblMobile.Location = New System.Drawing.Point(243, 41)
        Me.LblMobile.Name = "LblMobile"
        Me.LblMobile.Size = New System.Drawing.Size(29, 12)
        Me.LblMobile.TabIndex = 32
        Me.LblMobile.Text = "手机"
        '
        'LblPhone
        '
        Me.LblPhone.AutoSize = True
        Me.LblPhone.ForeColor = System.Drawing.Color.Blue
        Me.LblPhone.Location = New System.Drawing.Point(376, 17)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(29, 12)
        Me.LblPhone.TabIndex = 31
        Me.LblPhone.Text = "电话"
        '
        'LblLinkMan
        '
        Me.LblLinkMan.AutoSize = True
        Me.LblLinkMan.ForeColor = System.Drawing.Color.Blue
        Me.LblLinkMan.Location = New System.Drawing.Point(243, 17)
        Me.LblLinkMan.Name = "LblLinkMan"
        Me.LblLinkMan.Size = New System.Drawing.Size(41, 12)
        Me.LblLinkMan.TabIndex = 30
        Me.LblLinkMan.Text = "联系人"
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.ForeColor = System.Drawing.Color.Blue
        Me.LblName.Location = New System.Drawing.Point(75, 17)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(41, 12)
        Me.LblName.TabIndex = 29
        Me.LblName.Text = "供应商"
        '
        'LblShouldPayMoney
        '
        Me.LblShouldPayMoney.AutoSize = True
        Me.LblShouldPayMoney.ForeColor = System.Drawing.Color.Blue
        Me.LblShouldPayMoney.Location = New System.Drawing.Point(77, 65)
        Me.LblShouldPayMoney.Name = "LblShouldPayMoney"
        Me.LblShouldPayMoney.Size = New System.Drawing.Size(41, 12)
        Me.LblShouldPayMoney.TabIndex = 28
        Me.LblShouldPayMoney.Text = "应付款"
        '
        'LblRemark
        '
        Me.LblRemark.AutoSize = True
        Me.LblRemark.ForeColor = System.Drawing.Color.Blue
        Me.LblRemark.Location = New System.Drawing.Point(243, 65)
        Me.LblRemark.Name = "LblRemark"
        Me.LblRemark.Size = New System.Drawing.Size(29, 12)
        Me.LblRemark.TabIndex = 27
        Me.LblRemark.Text = "备注"
        '
        'LblAddress
        '
        Me.LblAddress.AutoSize = True
        Me.LblAddress.ForeColor = System.Drawing.Color.Blue
        Me.LblAddress.Location = New System.Drawing.Point(376, 41)
        Me.LblAddress.Name = "LblAddress"
        Me.LblAddress.Size = New System.Drawing.Size(29, 12)
        Me.LblAddress.TabIndex = 26
        Me.LblAddress.Text = "地址"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(184, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "手机："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "传真："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(329, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "电话："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(184, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "联系人："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "供应商："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "应付款："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(184, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "备注："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(329, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "地址："
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CboPayType)
        Me.GroupBox2.Controls.Add(Me.TxtID)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.DateEvent)
        Me.GroupBox2.Controls.Add(Me.TxtMemo)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxtPayMoney)
        Me.GroupBox2.Controls.Add(Me.TxtTicketID)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TxtReceiptMan)
        Me.GroupBox2.Controls.Add(Me.TxtPayMan)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(476, 145)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "付款信息"
        '
        'CboPayType
        '
        Me.CboPayType.Location = New System.Drawing.Point(323, 80)
        Me.CboPayType.Name = "CboPayType"
        Me.CboPayType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "刷新", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, CType(resources.GetObject("CboPayType.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), "刷新"), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "新建", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, CType(resources.GetObject("CboPayType.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), "新建")})
        Me.CboPayType.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboPayType.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboPayType.Size = New System.Drawing.Size(147, 21)
        Me.CboPayType.TabIndex = 5
        '
        'TxtID
        '
        Me.TxtID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtID.Location = New System.Drawing.Point(77, 21)
        Me.TxtID.Name = "TxtID"
        Me.TxtID.Size = New System.Drawing.Size(147, 21)
        Me.TxtID.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "付款单号："
        '
        'DateEvent
        '
        Me.DateEvent.CustomFormat = "yyyy-MM-dd"
        Me.DateEvent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateEvent.Location = New System.Drawing.Point(322, 20)
        Me.DateEvent.Name = "DateEvent"
        Me.DateEvent.Size = New System.Drawing.Size(148, 21)
        Me.DateEvent.TabIndex = 1
        '
        'TxtMemo
        '
        Me.TxtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMemo.Location = New System.Drawing.Point(323, 110)
        Me.TxtMemo.Name = "TxtMemo"
        Me.TxtMemo.Size = New System.Drawing.Size(147, 21)
        Me.TxtMemo.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(252, 113)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "备注："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 85)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "付款金额："
        '
        'TxtPayMoney
        '
        Me.TxtPayMoney.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPayMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPayMoney.Location = New System.Drawing.Point(77, 80)
        Me.TxtPayMoney.Name = "TxtPayMoney"
        Me.TxtPayMoney.Size = New System.Drawing.Size(147, 21)
        Me.TxtPayMoney.TabIndex = 4
        '
        'TxtTicketID
        '
        Me.TxtTicketID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTicketID.Location = New System.Drawing.Point(77, 110)
        Me.TxtTicketID.Name = "TxtTicketID"
        Me.TxtTicketID.Size = New System.Drawing.Size(147, 21)
        Me.TxtTicketID.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 113)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "票据号码："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(252, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "结算方式："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(252, 54)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "收款人："
        '
        'TxtReceiptMan
        '
        Me.TxtReceiptMan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtReceiptMan.Location = New System.Drawing.Point(323, 51)
        Me.TxtReceiptMan.Name = "TxtReceiptMan"
        Me.TxtReceiptMan.Size = New System.Drawing.Size(147, 21)
        Me.TxtReceiptMan.TabIndex = 3
        '
        'TxtPayMan
        '
        Me.TxtPayMan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPayMan.Location = New System.Drawing.Point(77, 51)
        Me.TxtPayMan.Name = "TxtPayMan"
        Me.TxtPayMan.Size = New System.Drawing.Size(147, 21)
        Me.TxtPayMan.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 54)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 12)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "付款人："
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(252, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "付款日期："
        '
        'CboProvide
        '
        Me.CboProvide.EditValue = ""
        Me.CboProvide.Location = New System.Drawing.Point(71, 6)
        Me.CboProvide.Name = "CboProvide"
        Me.CboProvide.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboProvide.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboProvide.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboProvide.Properties.NullText = ""
        Me.CboProvide.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.CboProvide.Size = New System.Drawing.Size(221, 21)
        Me.CboProvide.TabIndex = 0
        '
        'ChkPrintPayMoney
        '
        Me.ChkPrintPayMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ChkPrintPayMoney.AutoSize = True
        Me.ChkPrintPayMoney.Checked = True
        Me.ChkPrintPayMoney.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPrintPayMoney.Location = New System.Drawing.Point(22, 283)
        Me.ChkPrintPayMoney.Name = "ChkPrintPayMoney"
        Me.ChkPrintPayMoney.Size = New System.Drawing.Size(132, 16)
        Me.ChkPrintPayMoney.TabIndex = 55
        Me.ChkPrintPayMoney.Text = "同时打印采购付款单"
        Me.ChkPrintPayMoney.UseVisualStyleBackColor = True
        '
        'FrmWareInPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 314)
        Me.Controls.Add(Me.ChkPrintPayMoney)
        Me.Controls.Add(Me.CboProvide)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWareInPay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "采购付款单"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.CboPayType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboProvide.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtPayMan As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtReceiptMan As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtTicketID As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtPayMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CboProvide As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents DateEvent As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents LblMobile As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblLinkMan As System.Windows.Forms.Label
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents LblShouldPayMoney As System.Windows.Forms.Label
    Friend WithEvents LblRemark As System.Windows.Forms.Label
    Friend WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents CboPayType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ChkPrintPayMoney As System.Windows.Forms.CheckBox
End Class
