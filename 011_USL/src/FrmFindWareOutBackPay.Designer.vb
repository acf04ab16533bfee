<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFindWareOutBackPay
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFindWareOutBackPay))
        Me.CboCustomer = New DevExpress.XtraEditors.LookUpEdit
        Me.ChkCustomer = New System.Windows.Forms.CheckBox
        Me.CboPayType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ChkPayType = New System.Windows.Forms.CheckBox
        Me.BtnPrintList = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.BtnFind = New System.Windows.Forms.Button
        Me.TxtEventMan = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.TxtID = New System.Windows.Forms.TextBox
        Me.ChkDate = New System.Windows.Forms.CheckBox
        Me.ChkID = New System.Windows.Forms.CheckBox
        Me.ChkEventMan = New System.Windows.Forms.CheckBox
        Me.DateSmall = New System.Windows.Forms.DateTimePicker
        Me.DateLarge = New System.Windows.Forms.DateTimePicker
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.BtnPrintCurOrder = New System.Windows.Forms.Button
        Me.ContextMenuOrder = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.修改单据EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.查看单据LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.CboCustomer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboPayType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.ContextMenuOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'CboCustomer
        '
        Me.CboCustomer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboCustomer.EditValue = ""
        Me.CboCustomer.Location = New System.Drawing.Point(66, 1)
        Me.CboCustomer.Name = "CboCustomer"
        Me.CboCustomer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboCustomer.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboCustomer.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboCustomer.Properties.NullText = ""
        Me.CboCustomer.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.CboCustomer.Size = New System.Drawing.Size(131, 21)
        Me.CboCustomer.TabIndex = 53
        '
        'ChkCustomer
        '
        Me.ChkCustomer.AutoSize = True
        Me.ChkCustomer.Location = New System.Drawing.Point(3, 3)
        Me.ChkCustomer.Name = "ChkCustomer"
        Me.ChkCustomer.Size = New System.Drawing.Size(54, 16)
        Me.ChkCustomer.TabIndex = 1
        Me.ChkCustomer.Text = "客户:"
        Me.ChkCustomer.UseVisualStyleBackColor = True
        '
        'CboPayType
        '
        Me.CboPayType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboPayType.Location = New System.Drawing.Point(82, 2)
        Me.CboPayType.Name = "CboPayType"
        Me.CboPayType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboPayType.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CboPayType.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.CboPayType.Size = New System.Drawing.Size(113, 21)
        Me.CboPayType.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.CboCustomer)
        Me.Panel3.Controls.Add(Me.ChkCustomer)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(208, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 23)
        Me.Panel3.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.CboPayType)
        Me.Panel7.Controls.Add(Me.ChkPayType)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(414, 32)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(200, 23)
        Me.Panel7.TabIndex = 5
        '
        'ChkPayType
        '
        Me.ChkPayType.AutoSize = True
        Me.ChkPayType.Location = New System.Drawing.Point(5, 4)
        Me.ChkPayType.Name = "ChkPayType"
        Me.ChkPayType.Size = New System.Drawing.Size(78, 16)
        Me.ChkPayType.TabIndex = 2
        Me.ChkPayType.Text = "结算方式:"
        Me.ChkPayType.UseVisualStyleBackColor = True
        '
        'BtnPrintList
        '
        Me.BtnPrintList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPrintList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrintList.Location = New System.Drawing.Point(125, 418)
        Me.BtnPrintList.Name = "BtnPrintList"
        Me.BtnPrintList.Size = New System.Drawing.Size(104, 23)
        Me.BtnPrintList.TabIndex = 59
        Me.BtnPrintList.Text = "打印单据列表(&P)"
        Me.BtnPrintList.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClose.Location = New System.Drawing.Point(648, 418)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(68, 23)
        Me.BtnClose.TabIndex = 58
        Me.BtnClose.Text = "关闭(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'FlexGrid
        '
        Me.FlexGrid.AllowEditing = False
        Me.FlexGrid.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.FlexGrid.ColumnInfo = resources.GetString("FlexGrid.ColumnInfo")
        Me.FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGrid.ExtendLastCol = True
        Me.FlexGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FlexGrid.Location = New System.Drawing.Point(5, 24)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.Rows.Count = 1
        Me.FlexGrid.Rows.DefaultSize = 18
        Me.FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FlexGrid.ShowCursor = True
        Me.FlexGrid.Size = New System.Drawing.Size(699, 284)
        Me.FlexGrid.StyleInfo = resources.GetString("FlexGrid.StyleInfo")
        Me.FlexGrid.TabIndex = 7
        '
        'GroupControl2
        '
        Me.GroupControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl2.Controls.Add(Me.FlexGrid)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 99)
        Me.GroupControl2.LookAndFeel.SkinName = "The Asphalt World"
        Me.GroupControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupControl2.Size = New System.Drawing.Size(709, 313)
        Me.GroupControl2.TabIndex = 57
        Me.GroupControl2.Text = "查询结果"
        '
        'BtnFind
        '
        Me.BtnFind.Image = CType(resources.GetObject("BtnFind.Image"), System.Drawing.Image)
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnFind.Location = New System.Drawing.Point(4, 2)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(52, 48)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Text = "查询"
        Me.BtnFind.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'TxtEventMan
        '
        Me.TxtEventMan.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtEventMan.Location = New System.Drawing.Point(82, 1)
        Me.TxtEventMan.Name = "TxtEventMan"
        Me.TxtEventMan.Size = New System.Drawing.Size(113, 21)
        Me.TxtEventMan.TabIndex = 3
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.BtnFind)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(620, 3)
        Me.Panel8.Name = "Panel8"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel8, 2)
        Me.Panel8.Size = New System.Drawing.Size(82, 52)
        Me.Panel8.TabIndex = 6
        '
        'TxtID
        '
        Me.TxtID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtID.Location = New System.Drawing.Point(79, 1)
        Me.TxtID.Name = "TxtID"
        Me.TxtID.Size = New System.Drawing.Size(117, 21)
        Me.TxtID.TabIndex = 1
        '
        'ChkDate
        '
        Me.ChkDate.AutoSize = True
        Me.ChkDate.Location = New System.Drawing.Point(4, 4)
        Me.ChkDate.Name = "ChkDate"
        Me.ChkDate.Size = New System.Drawing.Size(78, 16)
        Me.ChkDate.TabIndex = 1
        Me.ChkDate.Text = "退款日期:"
        Me.ChkDate.UseVisualStyleBackColor = True
        '
        'ChkID
        '
        Me.ChkID.AutoSize = True
        Me.ChkID.Location = New System.Drawing.Point(4, 4)
        Me.ChkID.Name = "ChkID"
        Me.ChkID.Size = New System.Drawing.Size(78, 16)
        Me.ChkID.TabIndex = 0
        Me.ChkID.Text = "退款单号:"
        Me.ChkID.UseVisualStyleBackColor = True
        '
        'ChkEventMan
        '
        Me.ChkEventMan.AutoSize = True
        Me.ChkEventMan.Location = New System.Drawing.Point(5, 4)
        Me.ChkEventMan.Name = "ChkEventMan"
        Me.ChkEventMan.Size = New System.Drawing.Size(66, 16)
        Me.ChkEventMan.TabIndex = 2
        Me.ChkEventMan.Text = "付款人:"
        Me.ChkEventMan.UseVisualStyleBackColor = True
        '
        'DateSmall
        '
        Me.DateSmall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateSmall.Location = New System.Drawing.Point(79, 1)
        Me.DateSmall.Name = "DateSmall"
        Me.DateSmall.Size = New System.Drawing.Size(117, 21)
        Me.DateSmall.TabIndex = 2
        '
        'DateLarge
        '
        Me.DateLarge.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateLarge.Location = New System.Drawing.Point(66, 1)
        Me.DateLarge.Name = "DateLarge"
        Me.DateLarge.Size = New System.Drawing.Size(131, 21)
        Me.DateLarge.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 21)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(705, 58)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TxtID)
        Me.Panel2.Controls.Add(Me.ChkID)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(199, 23)
        Me.Panel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TxtEventMan)
        Me.Panel4.Controls.Add(Me.ChkEventMan)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(414, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 23)
        Me.Panel4.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DateSmall)
        Me.Panel5.Controls.Add(Me.ChkDate)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 32)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(199, 23)
        Me.Panel5.TabIndex = 3
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.DateLarge)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(208, 32)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(200, 23)
        Me.Panel6.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "至"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(709, 81)
        Me.GroupControl1.TabIndex = 56
        Me.GroupControl1.Text = "查询条件"
        '
        'BtnPrintCurOrder
        '
        Me.BtnPrintCurOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPrintCurOrder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrintCurOrder.Location = New System.Drawing.Point(21, 418)
        Me.BtnPrintCurOrder.Name = "BtnPrintCurOrder"
        Me.BtnPrintCurOrder.Size = New System.Drawing.Size(104, 23)
        Me.BtnPrintCurOrder.TabIndex = 60
        Me.BtnPrintCurOrder.Text = "打印当前单据(&C)"
        Me.BtnPrintCurOrder.UseVisualStyleBackColor = True
        '
        'ContextMenuOrder
        '
        Me.ContextMenuOrder.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.修改单据EToolStripMenuItem, Me.ToolStripSeparator1, Me.查看单据LToolStripMenuItem})
        Me.ContextMenuOrder.Name = "ContextMenuStrip1"
        Me.ContextMenuOrder.Size = New System.Drawing.Size(153, 76)
        '
        '修改单据EToolStripMenuItem
        '
        Me.修改单据EToolStripMenuItem.Image = CType(resources.GetObject("修改单据EToolStripMenuItem.Image"), System.Drawing.Image)
        Me.修改单据EToolStripMenuItem.Name = "修改单据EToolStripMenuItem"
        Me.修改单据EToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.修改单据EToolStripMenuItem.Text = "修改单据(&E)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        '查看单据LToolStripMenuItem
        '
        Me.查看单据LToolStripMenuItem.Image = CType(resources.GetObject("查看单据LToolStripMenuItem.Image"), System.Drawing.Image)
        Me.查看单据LToolStripMenuItem.Name = "查看单据LToolStripMenuItem"
        Me.查看单据LToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.查看单据LToolStripMenuItem.Text = "查看/打印单据(&L)"
        '
        'FrmFindWareOutBackPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 449)
        Me.Controls.Add(Me.BtnPrintCurOrder)
        Me.Controls.Add(Me.BtnPrintList)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "FrmFindWareOutBackPay"
        Me.Text = "销售退款单查询"
        CType(Me.CboCustomer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboPayType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ContextMenuOrder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CboCustomer As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ChkCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents CboPayType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ChkPayType As System.Windows.Forms.CheckBox
    Friend WithEvents BtnPrintList As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Private WithEvents FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents TxtEventMan As System.Windows.Forms.TextBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents ChkDate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkID As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEventMan As System.Windows.Forms.CheckBox
    Friend WithEvents DateSmall As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLarge As System.Windows.Forms.DateTimePicker
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BtnPrintCurOrder As System.Windows.Forms.Button
    Friend WithEvents ContextMenuOrder As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 修改单据EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 查看单据LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
