<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWareInBack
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWareInBack))
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.TxtTicketID = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtReceiptMan = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.CboPayType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.ChkPrintPayMoney = New System.Windows.Forms.CheckBox
        Me.ChkPrintWareIn = New System.Windows.Forms.CheckBox
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.TxtPayMan = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.DateBack = New System.Windows.Forms.DateTimePicker
        Me.Label22 = New System.Windows.Forms.Label
        Me.TxtEventRemark = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.ToolAdd = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolbarListview = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolTxtID = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.CboWareType = New USL.WareTypeComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.Tool新建 = New System.Windows.Forms.ToolStripButton
        Me.Tool删除 = New System.Windows.Forms.ToolStripButton
        Me.ToolbarFlexGridWare = New System.Windows.Forms.ToolStrip
        Me.ToolCopy = New System.Windows.Forms.ToolStripButton
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.FlexGridWare = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ContextMenuFlexGridWare = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu新建商品 = New System.Windows.Forms.ToolStripMenuItem
        Me.删除本行DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListViewWare = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.LblFax = New System.Windows.Forms.Label
        Me.LblMobile = New System.Windows.Forms.Label
        Me.LblPhone = New System.Windows.Forms.Label
        Me.LblLinkMan = New System.Windows.Forms.Label
        Me.LblName = New System.Windows.Forms.Label
        Me.LblShouldPayMoney = New System.Windows.Forms.Label
        Me.LblRemark = New System.Windows.Forms.Label
        Me.LblAddress = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtFactMoney = New System.Windows.Forms.TextBox
        Me.TxtEventMan = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.DateEvent = New System.Windows.Forms.DateTimePicker
        Me.Label23 = New System.Windows.Forms.Label
        Me.TxtShouldMoney = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.TxtEventID = New System.Windows.Forms.TextBox
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.RadioNo = New System.Windows.Forms.RadioButton
        Me.RadioYes = New System.Windows.Forms.RadioButton
        Me.Label13 = New System.Windows.Forms.Label
        Me.CboProvide = New DevExpress.XtraEditors.LookUpEdit
        Me.BtnOk = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.ContextMenuListview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu添加到 = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.CboPayType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.ToolbarListview.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.ToolbarFlexGridWare.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.FlexGridWare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuFlexGridWare.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.CboProvide.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuListview.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "结算方式："
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.TxtTicketID)
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(240, 69)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(231, 28)
        Me.Panel11.TabIndex = 9
        '
        'TxtTicketID
        '
        Me.TxtTicketID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTicketID.Location = New System.Drawing.Point(72, 4)
        Me.TxtTicketID.Name = "TxtTicketID"
        Me.TxtTicketID.Size = New System.Drawing.Size(149, 21)
        Me.TxtTicketID.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 12)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "票据号码："
        '
        'TxtReceiptMan
        '
        Me.TxtReceiptMan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtReceiptMan.Location = New System.Drawing.Point(66, 3)
        Me.TxtReceiptMan.Name = "TxtReceiptMan"
        Me.TxtReceiptMan.Size = New System.Drawing.Size(157, 21)
        Me.TxtReceiptMan.TabIndex = 17
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.CboPayType)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(3, 69)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(231, 28)
        Me.Panel10.TabIndex = 8
        '
        'CboPayType
        '
        Me.CboPayType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboPayType.Location = New System.Drawing.Point(72, 4)
        Me.CboPayType.Name = "CboPayType"
        Me.CboPayType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "刷新", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, CType(resources.GetObject("CboPayType.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), "刷新"), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "新建", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, CType(resources.GetObject("CboPayType.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), "新建")})
        Me.CboPayType.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboPayType.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboPayType.Size = New System.Drawing.Size(149, 21)
        Me.CboPayType.TabIndex = 14
        '
        'ChkPrintPayMoney
        '
        Me.ChkPrintPayMoney.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ChkPrintPayMoney.AutoSize = True
        Me.ChkPrintPayMoney.Checked = True
        Me.ChkPrintPayMoney.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPrintPayMoney.Location = New System.Drawing.Point(158, 716)
        Me.ChkPrintPayMoney.Name = "ChkPrintPayMoney"
        Me.ChkPrintPayMoney.Size = New System.Drawing.Size(132, 16)
        Me.ChkPrintPayMoney.TabIndex = 9
        Me.ChkPrintPayMoney.Text = "同时打印采购退款单"
        Me.ChkPrintPayMoney.UseVisualStyleBackColor = True
        '
        'ChkPrintWareIn
        '
        Me.ChkPrintWareIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ChkPrintWareIn.AutoSize = True
        Me.ChkPrintWareIn.Checked = True
        Me.ChkPrintWareIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPrintWareIn.Location = New System.Drawing.Point(20, 716)
        Me.ChkPrintWareIn.Name = "ChkPrintWareIn"
        Me.ChkPrintWareIn.Size = New System.Drawing.Size(132, 16)
        Me.ChkPrintWareIn.TabIndex = 8
        Me.ChkPrintWareIn.Text = "同时打印采购退货单"
        Me.ChkPrintWareIn.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSave.Image = CType(resources.GetObject("BtnSave.Image"), System.Drawing.Image)
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(820, 714)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(67, 23)
        Me.BtnSave.TabIndex = 6
        Me.BtnSave.Text = "保存(&S)"
        Me.BtnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(887, 714)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(67, 23)
        Me.BtnCancel.TabIndex = 7
        Me.BtnCancel.Text = "取消(&C)"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.TxtPayMan)
        Me.Panel23.Controls.Add(Me.Label25)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel23.Location = New System.Drawing.Point(477, 36)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(231, 27)
        Me.Panel23.TabIndex = 6
        '
        'TxtPayMan
        '
        Me.TxtPayMan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPayMan.Location = New System.Drawing.Point(74, 3)
        Me.TxtPayMan.Name = "TxtPayMan"
        Me.TxtPayMan.Size = New System.Drawing.Size(147, 21)
        Me.TxtPayMan.TabIndex = 15
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(53, 12)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "付款人："
        '
        'DateBack
        '
        Me.DateBack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateBack.CustomFormat = "yyyy-MM-dd"
        Me.DateBack.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateBack.Location = New System.Drawing.Point(72, 3)
        Me.DateBack.Name = "DateBack"
        Me.DateBack.Size = New System.Drawing.Size(149, 21)
        Me.DateBack.TabIndex = 16
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "退款日期："
        '
        'TxtEventRemark
        '
        Me.TxtEventRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtEventRemark.Location = New System.Drawing.Point(66, 4)
        Me.TxtEventRemark.Name = "TxtEventRemark"
        Me.TxtEventRemark.Size = New System.Drawing.Size(157, 21)
        Me.TxtEventRemark.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 12)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "收款人："
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Label24)
        Me.Panel24.Controls.Add(Me.TxtEventRemark)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(714, 69)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(233, 28)
        Me.Panel24.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 12)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "备注："
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Label20)
        Me.Panel25.Controls.Add(Me.TxtReceiptMan)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(714, 36)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(233, 27)
        Me.Panel25.TabIndex = 7
        '
        'ToolAdd
        '
        Me.ToolAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolAdd.Image = CType(resources.GetObject("ToolAdd.Image"), System.Drawing.Image)
        Me.ToolAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAdd.Name = "ToolAdd"
        Me.ToolAdd.Size = New System.Drawing.Size(23, 21)
        Me.ToolAdd.Text = "添加到商品列表"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 24)
        '
        'ToolbarListview
        '
        Me.ToolbarListview.CanOverflow = False
        Me.ToolbarListview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolAdd, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.ToolTxtID, Me.ToolStripSeparator2})
        Me.ToolbarListview.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarListview.Name = "ToolbarListview"
        Me.ToolbarListview.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolbarListview.Size = New System.Drawing.Size(182, 24)
        Me.ToolbarListview.TabIndex = 4
        Me.ToolbarListview.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 21)
        Me.ToolStripLabel1.Text = "编号:"
        Me.ToolStripLabel1.ToolTipText = "输入商品编号按回车,添加商品"
        '
        'ToolTxtID
        '
        Me.ToolTxtID.Name = "ToolTxtID"
        Me.ToolTxtID.Size = New System.Drawing.Size(100, 24)
        Me.ToolTxtID.ToolTipText = "输入商品编号按回车,添加商品"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 24)
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "单价"
        Me.ColumnHeader6.Width = 70
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 182.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolbarListview, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel8, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(346, 24)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Control
        Me.Panel8.Controls.Add(Me.CboWareType)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(182, 0)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(164, 24)
        Me.Panel8.TabIndex = 4
        '
        'CboWareType
        '
        Me.CboWareType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboWareType.CatalogID = ""
        Me.CboWareType.Location = New System.Drawing.Point(59, 1)
        Me.CboWareType.Name = "CboWareType"
        Me.CboWareType.Size = New System.Drawing.Size(102, 21)
        Me.CboWareType.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "商品类别:"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "规格"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 70
        '
        'Tool新建
        '
        Me.Tool新建.Image = CType(resources.GetObject("Tool新建.Image"), System.Drawing.Image)
        Me.Tool新建.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool新建.Name = "Tool新建"
        Me.Tool新建.Size = New System.Drawing.Size(73, 22)
        Me.Tool新建.Text = "新建商品"
        '
        'Tool删除
        '
        Me.Tool删除.Image = CType(resources.GetObject("Tool删除.Image"), System.Drawing.Image)
        Me.Tool删除.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool删除.Name = "Tool删除"
        Me.Tool删除.Size = New System.Drawing.Size(73, 22)
        Me.Tool删除.Text = "删除商品"
        '
        'ToolbarFlexGridWare
        '
        Me.ToolbarFlexGridWare.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool新建, Me.Tool删除, Me.ToolCopy})
        Me.ToolbarFlexGridWare.Location = New System.Drawing.Point(0, 0)
        Me.ToolbarFlexGridWare.Name = "ToolbarFlexGridWare"
        Me.ToolbarFlexGridWare.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolbarFlexGridWare.Size = New System.Drawing.Size(600, 25)
        Me.ToolbarFlexGridWare.TabIndex = 5
        Me.ToolbarFlexGridWare.Text = "ToolStrip2"
        '
        'ToolCopy
        '
        Me.ToolCopy.Image = CType(resources.GetObject("ToolCopy.Image"), System.Drawing.Image)
        Me.ToolCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolCopy.Name = "ToolCopy"
        Me.ToolCopy.Size = New System.Drawing.Size(121, 22)
        Me.ToolCopy.Text = "复制本行到下一行"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Location = New System.Drawing.Point(12, 145)
        Me.SplitContainerControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.SplitContainerControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.FlexGridWare)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ToolbarFlexGridWare)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "已添加的商品"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ListViewWare)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainerControl1.Panel2.ShowCaption = True
        Me.SplitContainerControl1.Panel2.Text = "可添加的商品"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(960, 431)
        Me.SplitContainerControl1.SplitterPosition = 604
        Me.SplitContainerControl1.TabIndex = 4
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'FlexGridWare
        '
        Me.FlexGridWare.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.FlexGridWare.ColumnInfo = resources.GetString("FlexGridWare.ColumnInfo")
        Me.FlexGridWare.ContextMenuStrip = Me.ContextMenuFlexGridWare
        Me.FlexGridWare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGridWare.ExtendLastCol = True
        Me.FlexGridWare.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FlexGridWare.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.FlexGridWare.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.FlexGridWare.Location = New System.Drawing.Point(0, 25)
        Me.FlexGridWare.Name = "FlexGridWare"
        Me.FlexGridWare.Rows.Count = 1
        Me.FlexGridWare.Rows.DefaultSize = 18
        Me.FlexGridWare.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FlexGridWare.ShowCursor = True
        Me.FlexGridWare.Size = New System.Drawing.Size(600, 383)
        Me.FlexGridWare.StyleInfo = resources.GetString("FlexGridWare.StyleInfo")
        Me.FlexGridWare.TabIndex = 4
        '
        'ContextMenuFlexGridWare
        '
        Me.ContextMenuFlexGridWare.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu新建商品, Me.删除本行DToolStripMenuItem})
        Me.ContextMenuFlexGridWare.Name = "ContextMenuStrip1"
        Me.ContextMenuFlexGridWare.Size = New System.Drawing.Size(178, 48)
        '
        'Menu新建商品
        '
        Me.Menu新建商品.Name = "Menu新建商品"
        Me.Menu新建商品.Size = New System.Drawing.Size(177, 22)
        Me.Menu新建商品.Text = "新建商品(&A)"
        '
        '删除本行DToolStripMenuItem
        '
        Me.删除本行DToolStripMenuItem.Name = "删除本行DToolStripMenuItem"
        Me.删除本行DToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.删除本行DToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.删除本行DToolStripMenuItem.Text = "删除本行(&D)"
        '
        'ListViewWare
        '
        Me.ListViewWare.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListViewWare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewWare.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.ListViewWare.FullRowSelect = True
        Me.ListViewWare.GridLines = True
        Me.ListViewWare.Location = New System.Drawing.Point(0, 24)
        Me.ListViewWare.Name = "ListViewWare"
        Me.ListViewWare.Size = New System.Drawing.Size(346, 384)
        Me.ListViewWare.TabIndex = 6
        Me.ListViewWare.UseCompatibleStateImageBehavior = False
        Me.ListViewWare.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "商品编号"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "商品名称"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 110
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "单位"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 40
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "牌号"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.DateBack)
        Me.Panel22.Controls.Add(Me.Label22)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(240, 36)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(231, 27)
        Me.Panel22.TabIndex = 5
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.LblFax)
        Me.GroupControl1.Controls.Add(Me.LblMobile)
        Me.GroupControl1.Controls.Add(Me.LblPhone)
        Me.GroupControl1.Controls.Add(Me.LblLinkMan)
        Me.GroupControl1.Controls.Add(Me.LblName)
        Me.GroupControl1.Controls.Add(Me.LblShouldPayMoney)
        Me.GroupControl1.Controls.Add(Me.LblRemark)
        Me.GroupControl1.Controls.Add(Me.LblAddress)
        Me.GroupControl1.Controls.Add(Me.Label1)
        Me.GroupControl1.Controls.Add(Me.Label6)
        Me.GroupControl1.Controls.Add(Me.Label7)
        Me.GroupControl1.Controls.Add(Me.Label8)
        Me.GroupControl1.Controls.Add(Me.Label2)
        Me.GroupControl1.Controls.Add(Me.Label5)
        Me.GroupControl1.Controls.Add(Me.Label4)
        Me.GroupControl1.Controls.Add(Me.Label3)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 36)
        Me.GroupControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(960, 103)
        Me.GroupControl1.TabIndex = 3
        Me.GroupControl1.Text = "供应商信息"
        '
        'LblFax
        '
        Me.LblFax.AutoSize = True
        Me.LblFax.ForeColor = System.Drawing.Color.Blue
        Me.LblFax.Location = New System.Drawing.Point(805, 31)
        Me.LblFax.Name = "LblFax"
        Me.LblFax.Size = New System.Drawing.Size(29, 12)
        Me.LblFax.TabIndex = 25
        Me.LblFax.Text = "传真"
        '
        'LblMobile
        '
        Me.LblMobile.AutoSize = True
        Me.LblMobile.ForeColor = System.Drawing.Color.Blue
        Me.LblMobile.Location = New System.Drawing.Point(72, 55)
        Me.LblMobile.Name = "LblMobile"
        Me.LblMobile.Size = New System.Drawing.Size(29, 12)
        Me.LblMobile.TabIndex = 24
        Me.LblMobile.Text = "手机"
        '
        'LblPhone
        '
        Me.LblPhone.AutoSize = True
        Me.LblPhone.ForeColor = System.Drawing.Color.Blue
        Me.LblPhone.Location = New System.Drawing.Point(567, 31)
        Me.LblPhone.Name = "LblPhone"
        Me.LblPhone.Size = New System.Drawing.Size(29, 12)
        Me.LblPhone.TabIndex = 23
        Me.LblPhone.Text = "电话"
        '
        'LblLinkMan
        '
        Me.LblLinkMan.AutoSize = True
        Me.LblLinkMan.ForeColor = System.Drawing.Color.Blue
        Me.LblLinkMan.Location = New System.Drawing.Point(319, 31)
        Me.LblLinkMan.Name = "LblLinkMan"
        Me.LblLinkMan.Size = New System.Drawing.Size(41, 12)
        Me.LblLinkMan.TabIndex = 22
        Me.LblLinkMan.Text = "联系人"
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.ForeColor = System.Drawing.Color.Blue
        Me.LblName.Location = New System.Drawing.Point(70, 31)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(41, 12)
        Me.LblName.TabIndex = 21
        Me.LblName.Text = "供应商"
        '
        'LblShouldPayMoney
        '
        Me.LblShouldPayMoney.AutoSize = True
        Me.LblShouldPayMoney.ForeColor = System.Drawing.Color.Blue
        Me.LblShouldPayMoney.Location = New System.Drawing.Point(72, 79)
        Me.LblShouldPayMoney.Name = "LblShouldPayMoney"
        Me.LblShouldPayMoney.Size = New System.Drawing.Size(41, 12)
        Me.LblShouldPayMoney.TabIndex = 20
        Me.LblShouldPayMoney.Text = "应付款"
        '
        'LblRemark
        '
        Me.LblRemark.AutoSize = True
        Me.LblRemark.ForeColor = System.Drawing.Color.Blue
        Me.LblRemark.Location = New System.Drawing.Point(319, 79)
        Me.LblRemark.Name = "LblRemark"
        Me.LblRemark.Size = New System.Drawing.Size(29, 12)
        Me.LblRemark.TabIndex = 19
        Me.LblRemark.Text = "备注"
        '
        'LblAddress
        '
        Me.LblAddress.AutoSize = True
        Me.LblAddress.ForeColor = System.Drawing.Color.Blue
        Me.LblAddress.Location = New System.Drawing.Point(319, 55)
        Me.LblAddress.Name = "LblAddress"
        Me.LblAddress.Size = New System.Drawing.Size(29, 12)
        Me.LblAddress.TabIndex = 18
        Me.LblAddress.Text = "地址"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "手机："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(758, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 12)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "传真："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(520, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "电话："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(260, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "联系人："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "供应商："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "应付款："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(260, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "备注："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(260, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "地址："
        '
        'TxtFactMoney
        '
        Me.TxtFactMoney.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtFactMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtFactMoney.Location = New System.Drawing.Point(72, 3)
        Me.TxtFactMoney.Name = "TxtFactMoney"
        Me.TxtFactMoney.Size = New System.Drawing.Size(149, 21)
        Me.TxtFactMoney.TabIndex = 9
        '
        'TxtEventMan
        '
        Me.TxtEventMan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtEventMan.Location = New System.Drawing.Point(74, 3)
        Me.TxtEventMan.Name = "TxtEventMan"
        Me.TxtEventMan.Size = New System.Drawing.Size(147, 21)
        Me.TxtEventMan.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 12)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "退货人："
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.TxtEventMan)
        Me.Panel19.Controls.Add(Me.Label18)
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel19.Location = New System.Drawing.Point(477, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(231, 27)
        Me.Panel19.TabIndex = 2
        '
        'DateEvent
        '
        Me.DateEvent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateEvent.CustomFormat = "yyyy-MM-dd"
        Me.DateEvent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateEvent.Location = New System.Drawing.Point(72, 3)
        Me.DateEvent.Name = "DateEvent"
        Me.DateEvent.Size = New System.Drawing.Size(149, 21)
        Me.DateEvent.TabIndex = 16
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 12)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "退货日期："
        '
        'TxtShouldMoney
        '
        Me.TxtShouldMoney.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtShouldMoney.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtShouldMoney.Location = New System.Drawing.Point(66, 3)
        Me.TxtShouldMoney.Name = "TxtShouldMoney"
        Me.TxtShouldMoney.Size = New System.Drawing.Size(157, 21)
        Me.TxtShouldMoney.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 12)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "实退款："
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Label19)
        Me.Panel20.Controls.Add(Me.TxtShouldMoney)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(714, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(233, 27)
        Me.Panel20.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 12)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "应退款："
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.TxtFactMoney)
        Me.Panel21.Controls.Add(Me.Label21)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(3, 36)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(231, 27)
        Me.Panel21.TabIndex = 4
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.DateEvent)
        Me.Panel18.Controls.Add(Me.Label23)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(240, 3)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(231, 27)
        Me.Panel18.TabIndex = 1
        '
        'TxtEventID
        '
        Me.TxtEventID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtEventID.Location = New System.Drawing.Point(72, 3)
        Me.TxtEventID.Name = "TxtEventID"
        Me.TxtEventID.Size = New System.Drawing.Size(149, 21)
        Me.TxtEventID.TabIndex = 4
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.TxtEventID)
        Me.Panel17.Controls.Add(Me.Label17)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel17.Location = New System.Drawing.Point(3, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(231, 27)
        Me.Panel17.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "退货单号："
        '
        'GroupControl3
        '
        Me.GroupControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl3.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 582)
        Me.GroupControl3.LookAndFeel.SkinName = "The Asphalt World"
        Me.GroupControl3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(960, 128)
        Me.GroupControl3.TabIndex = 5
        Me.GroupControl3.Text = "采购退单信息"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel17, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel18, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel19, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel20, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel21, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel22, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel23, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel24, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel25, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel10, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel11, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 2, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(950, 100)
        Me.TableLayoutPanel3.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioNo)
        Me.Panel1.Controls.Add(Me.RadioYes)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(477, 69)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(231, 28)
        Me.Panel1.TabIndex = 10
        '
        'RadioNo
        '
        Me.RadioNo.AutoSize = True
        Me.RadioNo.Location = New System.Drawing.Point(141, 5)
        Me.RadioNo.Name = "RadioNo"
        Me.RadioNo.Size = New System.Drawing.Size(59, 16)
        Me.RadioNo.TabIndex = 18
        Me.RadioNo.Text = "未完成"
        Me.RadioNo.UseVisualStyleBackColor = True
        '
        'RadioYes
        '
        Me.RadioYes.AutoSize = True
        Me.RadioYes.Checked = True
        Me.RadioYes.Location = New System.Drawing.Point(76, 5)
        Me.RadioYes.Name = "RadioYes"
        Me.RadioYes.Size = New System.Drawing.Size(59, 16)
        Me.RadioYes.TabIndex = 17
        Me.RadioYes.TabStop = True
        Me.RadioYes.Text = "已完成"
        Me.RadioYes.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "单据状态："
        '
        'CboProvide
        '
        Me.CboProvide.EditValue = ""
        Me.CboProvide.Location = New System.Drawing.Point(72, 7)
        Me.CboProvide.Name = "CboProvide"
        Me.CboProvide.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboProvide.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboProvide.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboProvide.Properties.NullText = ""
        Me.CboProvide.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.CboProvide.Size = New System.Drawing.Size(222, 21)
        Me.CboProvide.TabIndex = 1
        '
        'BtnOk
        '
        Me.BtnOk.Location = New System.Drawing.Point(300, 7)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.TabIndex = 2
        Me.BtnOk.Text = "确定(&O)"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "供应商："
        '
        'ContextMenuListview
        '
        Me.ContextMenuListview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu添加到})
        Me.ContextMenuListview.Name = "ContextMenuStrip1"
        Me.ContextMenuListview.Size = New System.Drawing.Size(155, 26)
        '
        'Menu添加到
        '
        Me.Menu添加到.Name = "Menu添加到"
        Me.Menu添加到.Size = New System.Drawing.Size(154, 22)
        Me.Menu添加到.Text = "添加到退货商品"
        '
        'FrmWareInBack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 746)
        Me.Controls.Add(Me.CboProvide)
        Me.Controls.Add(Me.ChkPrintPayMoney)
        Me.Controls.Add(Me.ChkPrintWareIn)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.GroupControl3)
        Me.Name = "FrmWareInBack"
        Me.Text = "采购退货单"
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.CboPayType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.ToolbarListview.ResumeLayout(False)
        Me.ToolbarListview.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ToolbarFlexGridWare.ResumeLayout(False)
        Me.ToolbarFlexGridWare.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.FlexGridWare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuFlexGridWare.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.CboProvide.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuListview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TxtTicketID As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtReceiptMan As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents ChkPrintPayMoney As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPrintWareIn As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents TxtPayMan As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DateBack As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboWareType As USL.WareTypeComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtEventRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Private WithEvents ToolAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolbarListview As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolTxtID As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Private WithEvents Tool新建 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool删除 As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolbarFlexGridWare As System.Windows.Forms.ToolStrip
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Private WithEvents FlexGridWare As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents ListViewWare As System.Windows.Forms.ListView
    Private WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Private WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TxtFactMoney As System.Windows.Forms.TextBox
    Friend WithEvents TxtEventMan As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents DateEvent As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtShouldMoney As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents TxtEventID As System.Windows.Forms.TextBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CboProvide As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LblFax As System.Windows.Forms.Label
    Friend WithEvents LblMobile As System.Windows.Forms.Label
    Friend WithEvents LblPhone As System.Windows.Forms.Label
    Friend WithEvents LblLinkMan As System.Windows.Forms.Label
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents LblShouldPayMoney As System.Windows.Forms.Label
    Friend WithEvents LblRemark As System.Windows.Forms.Label
    Friend WithEvents LblAddress As System.Windows.Forms.Label
    Friend WithEvents ContextMenuFlexGridWare As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu新建商品 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除本行DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuListview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Menu添加到 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CboPayType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioNo As System.Windows.Forms.RadioButton
    Friend WithEvents RadioYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ToolCopy As System.Windows.Forms.ToolStripButton
End Class
