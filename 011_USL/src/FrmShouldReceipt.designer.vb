<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShouldReceipt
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShouldReceipt))
        Me.ToolPrintHistory = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolImportHistory = New System.Windows.Forms.ToolStripButton
        Me.RadioPart = New System.Windows.Forms.RadioButton
        Me.BtnClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateLarge = New System.Windows.Forms.DateTimePicker
        Me.DateSmall = New System.Windows.Forms.DateTimePicker
        Me.RadioDate = New System.Windows.Forms.RadioButton
        Me.RadioAll = New System.Windows.Forms.RadioButton
        Me.ToolDetailHistory = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolImportObject = New System.Windows.Forms.ToolStripButton
        Me.ToolPrintObject = New System.Windows.Forms.ToolStripButton
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.FlexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.FlexGridHistory = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlexGridHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolPrintHistory
        '
        Me.ToolPrintHistory.Image = CType(resources.GetObject("ToolPrintHistory.Image"), System.Drawing.Image)
        Me.ToolPrintHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrintHistory.Name = "ToolPrintHistory"
        Me.ToolPrintHistory.Size = New System.Drawing.Size(49, 19)
        Me.ToolPrintHistory.Text = "打印"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 22)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 22)
        '
        'ToolImportHistory
        '
        Me.ToolImportHistory.Image = CType(resources.GetObject("ToolImportHistory.Image"), System.Drawing.Image)
        Me.ToolImportHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImportHistory.Name = "ToolImportHistory"
        Me.ToolImportHistory.Size = New System.Drawing.Size(49, 19)
        Me.ToolImportHistory.Text = "导出"
        '
        'RadioPart
        '
        Me.RadioPart.AutoSize = True
        Me.RadioPart.Checked = True
        Me.RadioPart.Location = New System.Drawing.Point(3, 3)
        Me.RadioPart.Name = "RadioPart"
        Me.RadioPart.Size = New System.Drawing.Size(71, 16)
        Me.RadioPart.TabIndex = 0
        Me.RadioPart.TabStop = True
        Me.RadioPart.Text = "显示最近"
        Me.RadioPart.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnClose.Location = New System.Drawing.Point(651, 463)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(68, 23)
        Me.BtnClose.TabIndex = 61
        Me.BtnClose.Text = "关闭(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DateLarge)
        Me.Panel1.Controls.Add(Me.DateSmall)
        Me.Panel1.Controls.Add(Me.RadioDate)
        Me.Panel1.Controls.Add(Me.RadioAll)
        Me.Panel1.Controls.Add(Me.RadioPart)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(193, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(512, 22)
        Me.Panel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(329, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "至"
        '
        'DateLarge
        '
        Me.DateLarge.CustomFormat = "yyyy-MM-dd"
        Me.DateLarge.Enabled = False
        Me.DateLarge.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateLarge.Location = New System.Drawing.Point(346, 0)
        Me.DateLarge.Name = "DateLarge"
        Me.DateLarge.Size = New System.Drawing.Size(83, 21)
        Me.DateLarge.TabIndex = 8
        '
        'DateSmall
        '
        Me.DateSmall.CustomFormat = "yyyy-MM-dd"
        Me.DateSmall.Enabled = False
        Me.DateSmall.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateSmall.Location = New System.Drawing.Point(246, 0)
        Me.DateSmall.Name = "DateSmall"
        Me.DateSmall.Size = New System.Drawing.Size(83, 21)
        Me.DateSmall.TabIndex = 7
        '
        'RadioDate
        '
        Me.RadioDate.AutoSize = True
        Me.RadioDate.Location = New System.Drawing.Point(157, 3)
        Me.RadioDate.Name = "RadioDate"
        Me.RadioDate.Size = New System.Drawing.Size(83, 16)
        Me.RadioDate.TabIndex = 6
        Me.RadioDate.Text = "时间段查询"
        Me.RadioDate.UseVisualStyleBackColor = True
        '
        'RadioAll
        '
        Me.RadioAll.AutoSize = True
        Me.RadioAll.Location = New System.Drawing.Point(80, 3)
        Me.RadioAll.Name = "RadioAll"
        Me.RadioAll.Size = New System.Drawing.Size(71, 16)
        Me.RadioAll.TabIndex = 1
        Me.RadioAll.Text = "显示全部"
        Me.RadioAll.UseVisualStyleBackColor = True
        '
        'ToolDetailHistory
        '
        Me.ToolDetailHistory.Image = CType(resources.GetObject("ToolDetailHistory.Image"), System.Drawing.Image)
        Me.ToolDetailHistory.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolDetailHistory.Name = "ToolDetailHistory"
        Me.ToolDetailHistory.Size = New System.Drawing.Size(73, 19)
        Me.ToolDetailHistory.Text = "单据详细"
        Me.ToolDetailHistory.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolImportObject, Me.ToolPrintObject})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(705, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolImportObject
        '
        Me.ToolImportObject.Image = CType(resources.GetObject("ToolImportObject.Image"), System.Drawing.Image)
        Me.ToolImportObject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImportObject.Name = "ToolImportObject"
        Me.ToolImportObject.Size = New System.Drawing.Size(49, 22)
        Me.ToolImportObject.Text = "导出"
        '
        'ToolPrintObject
        '
        Me.ToolPrintObject.Image = CType(resources.GetObject("ToolPrintObject.Image"), System.Drawing.Image)
        Me.ToolPrintObject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolPrintObject.Name = "ToolPrintObject"
        Me.ToolPrintObject.Size = New System.Drawing.Size(49, 22)
        Me.ToolPrintObject.Text = "打印"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainerControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.SplitContainerControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.FlexGrid)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainerControl1.Panel1.ShowCaption = True
        Me.SplitContainerControl1.Panel1.Text = "应收列表"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.FlexGridHistory)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainerControl1.Panel2.ShowCaption = True
        Me.SplitContainerControl1.Panel2.Text = "应收实收单"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(709, 445)
        Me.SplitContainerControl1.SplitterPosition = 277
        Me.SplitContainerControl1.TabIndex = 60
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'FlexGrid
        '
        Me.FlexGrid.AllowEditing = False
        Me.FlexGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.FlexGrid.ColumnInfo = resources.GetString("FlexGrid.ColumnInfo")
        Me.FlexGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGrid.ExtendLastCol = True
        Me.FlexGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FlexGrid.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.FlexGrid.Location = New System.Drawing.Point(0, 25)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.Rows.Count = 1
        Me.FlexGrid.Rows.DefaultSize = 23
        Me.FlexGrid.Rows.MinSize = 30
        Me.FlexGrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FlexGrid.ShowCursor = True
        Me.FlexGrid.Size = New System.Drawing.Size(705, 229)
        Me.FlexGrid.StyleInfo = resources.GetString("FlexGrid.StyleInfo")
        Me.FlexGrid.TabIndex = 13
        '
        'FlexGridHistory
        '
        Me.FlexGridHistory.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        Me.FlexGridHistory.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.FlexGridHistory.ColumnInfo = resources.GetString("FlexGridHistory.ColumnInfo")
        Me.FlexGridHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlexGridHistory.ExtendLastCol = True
        Me.FlexGridHistory.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FlexGridHistory.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.FlexGridHistory.Location = New System.Drawing.Point(0, 22)
        Me.FlexGridHistory.Name = "FlexGridHistory"
        Me.FlexGridHistory.Rows.Count = 1
        Me.FlexGridHistory.Rows.DefaultSize = 23
        Me.FlexGridHistory.Rows.MinSize = 30
        Me.FlexGridHistory.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FlexGridHistory.ShowCursor = True
        Me.FlexGridHistory.Size = New System.Drawing.Size(705, 117)
        Me.FlexGridHistory.StyleInfo = resources.GetString("FlexGridHistory.StyleInfo")
        Me.FlexGridHistory.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 193.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(705, 22)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.CanOverflow = False
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolDetailHistory, Me.ToolStripSeparator2, Me.ToolImportHistory, Me.ToolPrintHistory, Me.ToolStripSeparator3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(193, 22)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'SaveFileDialog
        '
        Me.SaveFileDialog.Filter = "Excel文件|*.xls"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnRefresh.Location = New System.Drawing.Point(14, 463)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(68, 23)
        Me.BtnRefresh.TabIndex = 62
        Me.BtnRefresh.Text = "刷新(&R)"
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'FrmShouldReceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 493)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "FrmShouldReceipt"
        Me.Text = "应收报表"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlexGridHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolPrintHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolImportHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadioPart As System.Windows.Forms.RadioButton
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RadioAll As System.Windows.Forms.RadioButton
    Friend WithEvents ToolDetailHistory As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolImportObject As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolPrintObject As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents FlexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Private WithEvents FlexGridHistory As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateLarge As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateSmall As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioDate As System.Windows.Forms.RadioButton
End Class
