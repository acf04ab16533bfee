<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWare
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWare))
        Me.添加兄弟类别 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.添加子类别 = New System.Windows.Forms.ToolStripMenuItem
        Me.Tool打印 = New System.Windows.Forms.ToolStripButton
        Me.ContextMenuCatalog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除类别 = New System.Windows.Forms.ToolStripMenuItem
        Me.重命名类别 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.查找MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.批量转移商品MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.导出商品MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打印商品MenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tool导出 = New System.Windows.Forms.ToolStripButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.Tool转移类别 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Tool查找 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolSum = New System.Windows.Forms.ToolStripLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.批量转移商品MenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.转移当前商品MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.导出商品列表MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.打印商品列表MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuWare = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.添加商品MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.修改商品MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.删除商品MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.查找商品MenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.查找商品FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.BtnEdit = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnMove = New System.Windows.Forms.Button
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.TxtMaterial = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.TxtSpec = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TxtRemark = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.TxtID = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.TxtUnit = New System.Windows.Forms.TextBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.CboWareType = New USL.WareTypeComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.TxtPrice = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.TxtCount = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Tool删除 = New System.Windows.Forms.ToolStripButton
        Me.Tool重命名 = New System.Windows.Forms.ToolStripButton
        Me.TreeWareCatalog = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.ToolBarTree = New System.Windows.Forms.ToolStrip
        Me.Tool添加 = New System.Windows.Forms.ToolStripSplitButton
        Me.Menu添加子类别 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu添加兄弟类别 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuCatalog.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuWare.SuspendLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        Me.ToolBarTree.SuspendLayout()
        Me.SuspendLayout()
        '
        '添加兄弟类别
        '
        Me.添加兄弟类别.Image = CType(resources.GetObject("添加兄弟类别.Image"), System.Drawing.Image)
        Me.添加兄弟类别.Name = "添加兄弟类别"
        Me.添加兄弟类别.Size = New System.Drawing.Size(165, 22)
        Me.添加兄弟类别.Text = "添加兄弟类别(&B)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(162, 6)
        '
        '添加子类别
        '
        Me.添加子类别.Image = CType(resources.GetObject("添加子类别.Image"), System.Drawing.Image)
        Me.添加子类别.Name = "添加子类别"
        Me.添加子类别.Size = New System.Drawing.Size(165, 22)
        Me.添加子类别.Text = "添加子类别(&C)"
        '
        'Tool打印
        '
        Me.Tool打印.Image = CType(resources.GetObject("Tool打印.Image"), System.Drawing.Image)
        Me.Tool打印.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool打印.Name = "Tool打印"
        Me.Tool打印.Size = New System.Drawing.Size(73, 22)
        Me.Tool打印.Text = "打印列表"
        '
        'ContextMenuCatalog
        '
        Me.ContextMenuCatalog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加子类别, Me.添加兄弟类别, Me.ToolStripSeparator4, Me.删除类别, Me.重命名类别, Me.ToolStripSeparator5, Me.查找MenuItem, Me.ToolStripSeparator8, Me.批量转移商品MenuItem, Me.ToolStripSeparator6, Me.导出商品MenuItem, Me.打印商品MenuItem})
        Me.ContextMenuCatalog.Name = "ContextMenu区域"
        Me.ContextMenuCatalog.Size = New System.Drawing.Size(166, 204)
        '
        '删除类别
        '
        Me.删除类别.Image = CType(resources.GetObject("删除类别.Image"), System.Drawing.Image)
        Me.删除类别.Name = "删除类别"
        Me.删除类别.Size = New System.Drawing.Size(165, 22)
        Me.删除类别.Text = "删除类别(&D)"
        '
        '重命名类别
        '
        Me.重命名类别.Image = CType(resources.GetObject("重命名类别.Image"), System.Drawing.Image)
        Me.重命名类别.Name = "重命名类别"
        Me.重命名类别.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.重命名类别.Size = New System.Drawing.Size(165, 22)
        Me.重命名类别.Text = "重命名类别(&R)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(162, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        '查找MenuItem
        '
        Me.查找MenuItem.Image = CType(resources.GetObject("查找MenuItem.Image"), System.Drawing.Image)
        Me.查找MenuItem.Name = "查找MenuItem"
        Me.查找MenuItem.Size = New System.Drawing.Size(165, 22)
        Me.查找MenuItem.Text = "查找商品(&F)"
        Me.查找MenuItem.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(162, 6)
        Me.ToolStripSeparator8.Visible = False
        '
        '批量转移商品MenuItem
        '
        Me.批量转移商品MenuItem.Image = CType(resources.GetObject("批量转移商品MenuItem.Image"), System.Drawing.Image)
        Me.批量转移商品MenuItem.Name = "批量转移商品MenuItem"
        Me.批量转移商品MenuItem.Size = New System.Drawing.Size(165, 22)
        Me.批量转移商品MenuItem.Text = "批量转移商品(&B)"
        Me.批量转移商品MenuItem.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(162, 6)
        '
        '导出商品MenuItem
        '
        Me.导出商品MenuItem.Image = CType(resources.GetObject("导出商品MenuItem.Image"), System.Drawing.Image)
        Me.导出商品MenuItem.Name = "导出商品MenuItem"
        Me.导出商品MenuItem.Size = New System.Drawing.Size(165, 22)
        Me.导出商品MenuItem.Text = "导出商品(&I)"
        '
        '打印商品MenuItem
        '
        Me.打印商品MenuItem.Image = CType(resources.GetObject("打印商品MenuItem.Image"), System.Drawing.Image)
        Me.打印商品MenuItem.Name = "打印商品MenuItem"
        Me.打印商品MenuItem.Size = New System.Drawing.Size(165, 22)
        Me.打印商品MenuItem.Text = "打印商品(&P)"
        '
        'Tool导出
        '
        Me.Tool导出.Image = CType(resources.GetObject("Tool导出.Image"), System.Drawing.Image)
        Me.Tool导出.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool导出.Name = "Tool导出"
        Me.Tool导出.Size = New System.Drawing.Size(73, 22)
        Me.Tool导出.Text = "导出列表"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(623, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "    3、这里的商品是不仅包含成品，而且包含原材料等。也就是一切通过供应商采购或者卖"& _
            "给客户的产品都是商品。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(12, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(515, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "    2、商品类别支持多级分类，要添加子类别，请在父类别上单击鼠标右键，选择添加子类别"& _
            "。"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool导出, Me.Tool转移类别, Me.ToolStripSeparator1, Me.Tool查找, Me.ToolStripSeparator2, Me.Tool打印, Me.ToolStripSeparator10, Me.ToolStripLabel1, Me.ToolSum})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(576, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'Tool转移类别
        '
        Me.Tool转移类别.Image = CType(resources.GetObject("Tool转移类别.Image"), System.Drawing.Image)
        Me.Tool转移类别.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool转移类别.Name = "Tool转移类别"
        Me.Tool转移类别.Size = New System.Drawing.Size(97, 22)
        Me.Tool转移类别.Text = "批量转移商品"
        Me.Tool转移类别.ToolTipText = "批量转移商品到其它类别"
        Me.Tool转移类别.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'Tool查找
        '
        Me.Tool查找.Image = CType(resources.GetObject("Tool查找.Image"), System.Drawing.Image)
        Me.Tool查找.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool查找.Name = "Tool查找"
        Me.Tool查找.Size = New System.Drawing.Size(73, 22)
        Me.Tool查找.Text = "查找商品"
        Me.Tool查找.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripLabel1.Text = "合计数量:"
        Me.ToolStripLabel1.Visible = False
        '
        'ToolSum
        '
        Me.ToolSum.ForeColor = System.Drawing.Color.Red
        Me.ToolSum.Name = "ToolSum"
        Me.ToolSum.Size = New System.Drawing.Size(11, 22)
        Me.ToolSum.Text = "0"
        Me.ToolSum.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(12, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(419, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "    1、请先添加商品类别，然后依次针对每个商品类别添加相应的商品信息。"
        '
        '批量转移商品MenuItem2
        '
        Me.批量转移商品MenuItem2.Image = CType(resources.GetObject("批量转移商品MenuItem2.Image"), System.Drawing.Image)
        Me.批量转移商品MenuItem2.Name = "批量转移商品MenuItem2"
        Me.批量转移商品MenuItem2.Size = New System.Drawing.Size(160, 22)
        Me.批量转移商品MenuItem2.Text = "批量转移商品(&B)"
        Me.批量转移商品MenuItem2.Visible = False
        '
        '转移当前商品MenuItem1
        '
        Me.转移当前商品MenuItem1.Image = CType(resources.GetObject("转移当前商品MenuItem1.Image"), System.Drawing.Image)
        Me.转移当前商品MenuItem1.Name = "转移当前商品MenuItem1"
        Me.转移当前商品MenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.转移当前商品MenuItem1.Text = "转移当前商品(&C)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.TxtCount)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(772, 74)
        Me.Panel2.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "提示："
        '
        '导出商品列表MenuItem1
        '
        Me.导出商品列表MenuItem1.Image = CType(resources.GetObject("导出商品列表MenuItem1.Image"), System.Drawing.Image)
        Me.导出商品列表MenuItem1.Name = "导出商品列表MenuItem1"
        Me.导出商品列表MenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.导出商品列表MenuItem1.Text = "导出商品列表(&I)"
        '
        '打印商品列表MenuItem1
        '
        Me.打印商品列表MenuItem1.Image = CType(resources.GetObject("打印商品列表MenuItem1.Image"), System.Drawing.Image)
        Me.打印商品列表MenuItem1.Name = "打印商品列表MenuItem1"
        Me.打印商品列表MenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.打印商品列表MenuItem1.Text = "打印商品列表(&P)"
        '
        'ContextMenuWare
        '
        Me.ContextMenuWare.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加商品MenuItem1, Me.修改商品MenuItem1, Me.删除商品MenuItem1, Me.查找商品MenuItem1, Me.查找商品FToolStripMenuItem, Me.ToolStripSeparator7, Me.转移当前商品MenuItem1, Me.批量转移商品MenuItem2, Me.ToolStripSeparator9, Me.导出商品列表MenuItem1, Me.打印商品列表MenuItem1})
        Me.ContextMenuWare.Name = "ContextMenu商品"
        Me.ContextMenuWare.Size = New System.Drawing.Size(161, 198)
        '
        '添加商品MenuItem1
        '
        Me.添加商品MenuItem1.Image = CType(resources.GetObject("添加商品MenuItem1.Image"), System.Drawing.Image)
        Me.添加商品MenuItem1.Name = "添加商品MenuItem1"
        Me.添加商品MenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.添加商品MenuItem1.Text = "添加商品(&A)"
        '
        '修改商品MenuItem1
        '
        Me.修改商品MenuItem1.Image = CType(resources.GetObject("修改商品MenuItem1.Image"), System.Drawing.Image)
        Me.修改商品MenuItem1.Name = "修改商品MenuItem1"
        Me.修改商品MenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.修改商品MenuItem1.Text = "修改商品(&E)"
        '
        '删除商品MenuItem1
        '
        Me.删除商品MenuItem1.Image = CType(resources.GetObject("删除商品MenuItem1.Image"), System.Drawing.Image)
        Me.删除商品MenuItem1.Name = "删除商品MenuItem1"
        Me.删除商品MenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.删除商品MenuItem1.Text = "删除商品(&D)"
        '
        '查找商品MenuItem1
        '
        Me.查找商品MenuItem1.Name = "查找商品MenuItem1"
        Me.查找商品MenuItem1.Size = New System.Drawing.Size(157, 6)
        Me.查找商品MenuItem1.Visible = False
        '
        '查找商品FToolStripMenuItem
        '
        Me.查找商品FToolStripMenuItem.Image = CType(resources.GetObject("查找商品FToolStripMenuItem.Image"), System.Drawing.Image)
        Me.查找商品FToolStripMenuItem.Name = "查找商品FToolStripMenuItem"
        Me.查找商品FToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.查找商品FToolStripMenuItem.Text = "查找商品(&F)"
        Me.查找商品FToolStripMenuItem.Visible = False
        '
        'FlexGrid
        '
        Me.FlexGrid.AllowEditing = False
        Me.FlexGrid.ColumnInfo = resources.GetString("FlexGrid.ColumnInfo")
        Me.FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGrid.ExtendLastCol = True
        Me.FlexGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FlexGrid.Location = New System.Drawing.Point(0, 25)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.Rows.Count = 1
        Me.FlexGrid.Rows.DefaultSize = 18
        Me.FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FlexGrid.ShowCursor = True
        Me.FlexGrid.Size = New System.Drawing.Size(576, 231)
        Me.FlexGrid.StyleInfo = resources.GetString("FlexGrid.StyleInfo")
        Me.FlexGrid.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.Image = CType(resources.GetObject("BtnAdd.Image"), System.Drawing.Image)
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(0, 0)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(67, 23)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "添加(&A)"
        Me.BtnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 256)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 133)
        Me.Panel1.TabIndex = 3
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 474.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 101)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(576, 32)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnAdd)
        Me.Panel3.Controls.Add(Me.BtnEdit)
        Me.Panel3.Controls.Add(Me.BtnDel)
        Me.Panel3.Controls.Add(Me.BtnMove)
        Me.Panel3.Controls.Add(Me.BtnSave)
        Me.Panel3.Controls.Add(Me.BtnCancel)
        Me.Panel3.Controls.Add(Me.BtnClose)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(54, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(468, 26)
        Me.Panel3.TabIndex = 0
        '
        'BtnEdit
        '
        Me.BtnEdit.Image = CType(resources.GetObject("BtnEdit.Image"), System.Drawing.Image)
        Me.BtnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnEdit.Location = New System.Drawing.Point(134, 0)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(67, 23)
        Me.BtnEdit.TabIndex = 2
        Me.BtnEdit.Text = "修改(&E)"
        Me.BtnEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnEdit.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Image = CType(resources.GetObject("BtnDel.Image"), System.Drawing.Image)
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(67, 0)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(67, 23)
        Me.BtnDel.TabIndex = 1
        Me.BtnDel.Text = "删除(&D)"
        Me.BtnDel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnMove
        '
        Me.BtnMove.Image = CType(resources.GetObject("BtnMove.Image"), System.Drawing.Image)
        Me.BtnMove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnMove.Location = New System.Drawing.Point(201, 0)
        Me.BtnMove.Name = "BtnMove"
        Me.BtnMove.Size = New System.Drawing.Size(67, 23)
        Me.BtnMove.TabIndex = 3
        Me.BtnMove.Text = "转移(&M)"
        Me.BtnMove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnMove.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.Image = CType(resources.GetObject("BtnSave.Image"), System.Drawing.Image)
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(268, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(67, 23)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.Text = "保存(&S)"
        Me.BtnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Image = CType(resources.GetObject("BtnCancel.Image"), System.Drawing.Image)
        Me.BtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCancel.Location = New System.Drawing.Point(335, 0)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(67, 23)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "取消(&C)"
        Me.BtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Image = CType(resources.GetObject("BtnClose.Image"), System.Drawing.Image)
        Me.BtnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClose.Location = New System.Drawing.Point(402, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(67, 23)
        Me.BtnClose.TabIndex = 6
        Me.BtnClose.Text = "关闭(&X)"
        Me.BtnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel8, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel9, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel10, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel11, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel12, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(576, 95)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.TxtMaterial)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 34)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(185, 25)
        Me.Panel4.TabIndex = 3
        '
        'TxtMaterial
        '
        Me.TxtMaterial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMaterial.Location = New System.Drawing.Point(62, 2)
        Me.TxtMaterial.Name = "TxtMaterial"
        Me.TxtMaterial.Size = New System.Drawing.Size(120, 21)
        Me.TxtMaterial.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "牌号(&J):"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TxtSpec)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(194, 34)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(186, 25)
        Me.Panel5.TabIndex = 4
        '
        'TxtSpec
        '
        Me.TxtSpec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtSpec.Location = New System.Drawing.Point(62, 2)
        Me.TxtSpec.Name = "TxtSpec"
        Me.TxtSpec.Size = New System.Drawing.Size(121, 21)
        Me.TxtSpec.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "规格(&G):"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "备注(&D):"
        '
        'TxtRemark
        '
        Me.TxtRemark.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRemark.Location = New System.Drawing.Point(62, 3)
        Me.TxtRemark.Name = "TxtRemark"
        Me.TxtRemark.Size = New System.Drawing.Size(315, 21)
        Me.TxtRemark.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TxtID)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(185, 25)
        Me.Panel6.TabIndex = 0
        '
        'TxtID
        '
        Me.TxtID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtID.Location = New System.Drawing.Point(62, 2)
        Me.TxtID.Name = "TxtID"
        Me.TxtID.Size = New System.Drawing.Size(120, 21)
        Me.TxtID.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "编号(&I):"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.TxtName)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Location = New System.Drawing.Point(194, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(186, 25)
        Me.Panel8.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 12)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "名称(&N):"
        '
        'TxtName
        '
        Me.TxtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtName.Location = New System.Drawing.Point(62, 2)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(121, 21)
        Me.TxtName.TabIndex = 1
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.TxtUnit)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(386, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(187, 25)
        Me.Panel9.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 12)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "单位(&U):"
        '
        'TxtUnit
        '
        Me.TxtUnit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtUnit.Location = New System.Drawing.Point(62, 2)
        Me.TxtUnit.Name = "TxtUnit"
        Me.TxtUnit.Size = New System.Drawing.Size(122, 21)
        Me.TxtUnit.TabIndex = 1
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.CboWareType)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(386, 34)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(187, 25)
        Me.Panel10.TabIndex = 5
        '
        'CboWareType
        '
        Me.CboWareType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboWareType.CatalogID = ""
        Me.CboWareType.Location = New System.Drawing.Point(62, 2)
        Me.CboWareType.Name = "CboWareType"
        Me.CboWareType.Size = New System.Drawing.Size(122, 21)
        Me.CboWareType.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "类别(&T):"
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.TxtPrice)
        Me.Panel11.Controls.Add(Me.Label14)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(3, 65)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(185, 27)
        Me.Panel11.TabIndex = 7
        '
        'TxtPrice
        '
        Me.TxtPrice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtPrice.Location = New System.Drawing.Point(62, 3)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Size = New System.Drawing.Size(120, 21)
        Me.TxtPrice.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "单价(&P):"
        '
        'Panel12
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel12, 2)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Controls.Add(Me.TxtRemark)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(194, 65)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(379, 27)
        Me.Panel12.TabIndex = 8
        '
        'TxtCount
        '
        Me.TxtCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtCount.Location = New System.Drawing.Point(752, 6)
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.Size = New System.Drawing.Size(10, 21)
        Me.TxtCount.TabIndex = 5
        Me.TxtCount.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(693, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "数量(&C):"
        Me.Label12.Visible = False
        '
        'Tool删除
        '
        Me.Tool删除.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool删除.Image = CType(resources.GetObject("Tool删除.Image"), System.Drawing.Image)
        Me.Tool删除.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool删除.Name = "Tool删除"
        Me.Tool删除.Size = New System.Drawing.Size(23, 22)
        Me.Tool删除.Text = "删除"
        '
        'Tool重命名
        '
        Me.Tool重命名.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool重命名.Image = CType(resources.GetObject("Tool重命名.Image"), System.Drawing.Image)
        Me.Tool重命名.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool重命名.Name = "Tool重命名"
        Me.Tool重命名.Size = New System.Drawing.Size(23, 22)
        Me.Tool重命名.Text = "重命名"
        '
        'TreeWareCatalog
        '
        Me.TreeWareCatalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeWareCatalog.ImageIndex = 0
        Me.TreeWareCatalog.ImageList = Me.ImageList1
        Me.TreeWareCatalog.ItemHeight = 19
        Me.TreeWareCatalog.Location = New System.Drawing.Point(0, 25)
        Me.TreeWareCatalog.Name = "TreeWareCatalog"
        Me.TreeWareCatalog.SelectedImageIndex = 0
        Me.TreeWareCatalog.Size = New System.Drawing.Size(182, 364)
        Me.TreeWareCatalog.TabIndex = 1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Drive.png")
        Me.ImageList1.Images.SetKeyName(1, "folder")
        Me.ImageList1.Images.SetKeyName(2, "openfolder.png")
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 74)
        Me.SplitContainerControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.SplitContainerControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.TreeWareCatalog)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ToolBarTree)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "商品类别"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.FlexGrid)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainerControl1.Panel2.ShowCaption = True
        Me.SplitContainerControl1.Panel2.Text = "商品信息"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(772, 412)
        Me.SplitContainerControl1.SplitterPosition = 186
        Me.SplitContainerControl1.TabIndex = 9
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'ToolBarTree
        '
        Me.ToolBarTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool添加, Me.ToolStripSeparator3, Me.Tool重命名, Me.Tool删除})
        Me.ToolBarTree.Location = New System.Drawing.Point(0, 0)
        Me.ToolBarTree.Name = "ToolBarTree"
        Me.ToolBarTree.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolBarTree.Size = New System.Drawing.Size(182, 25)
        Me.ToolBarTree.TabIndex = 0
        Me.ToolBarTree.Text = "ToolStrip1"
        '
        'Tool添加
        '
        Me.Tool添加.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool添加.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu添加子类别, Me.Menu添加兄弟类别})
        Me.Tool添加.Image = CType(resources.GetObject("Tool添加.Image"), System.Drawing.Image)
        Me.Tool添加.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool添加.Name = "Tool添加"
        Me.Tool添加.Size = New System.Drawing.Size(32, 22)
        Me.Tool添加.Text = "添加"
        '
        'Menu添加子类别
        '
        Me.Menu添加子类别.Name = "Menu添加子类别"
        Me.Menu添加子类别.Size = New System.Drawing.Size(160, 22)
        Me.Menu添加子类别.Text = "添加子类别(&C)"
        '
        'Menu添加兄弟类别
        '
        Me.Menu添加兄弟类别.Name = "Menu添加兄弟类别"
        Me.Menu添加兄弟类别.Size = New System.Drawing.Size(160, 22)
        Me.Menu添加兄弟类别.Text = "添加兄弟类别(&B)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "Excel文件|*.xls"
        '
        'FrmWare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 486)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FrmWare"
        Me.Text = "商品信息"
        Me.ContextMenuCatalog.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuWare.ResumeLayout(False)
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        Me.ToolBarTree.ResumeLayout(False)
        Me.ToolBarTree.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 添加兄弟类别 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 添加子类别 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool打印 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuCatalog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除类别 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重命名类别 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 查找MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 批量转移商品MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导出商品MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印商品MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool导出 As System.Windows.Forms.ToolStripButton
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Tool转移类别 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tool查找 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 批量转移商品MenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 转移当前商品MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 导出商品列表MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印商品列表MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuWare As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加商品MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 修改商品MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除商品MenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查找商品MenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 查找商品FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnMove As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TxtSpec As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtUnit As System.Windows.Forms.TextBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Tool删除 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool重命名 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeWareCatalog As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ToolBarTree As System.Windows.Forms.ToolStrip
    Friend WithEvents Tool添加 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Menu添加子类别 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu添加兄弟类别 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CboWareType As WareTypeComboBox
    Friend WithEvents TxtMaterial As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents TxtCount As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolSum As System.Windows.Forms.ToolStripLabel
End Class
