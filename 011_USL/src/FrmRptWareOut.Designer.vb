<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmRptWareOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRptWareOut))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LblTitle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblSumMoney = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.BtnFind = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateSmall = New System.Windows.Forms.DateTimePicker
        Me.DateLarge = New System.Windows.Forms.DateTimePicker
        Me.BtnPrint = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.FlexGridWare = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.FlexGridWare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblTitle, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(690, 38)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("楷体_GB2312", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(288, 13)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(114, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "销售统计表"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.LblSumMoney)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.BtnFind)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateSmall)
        Me.GroupBox1.Controls.Add(Me.DateLarge)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(666, 44)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "日期"
        '
        'LblSumMoney
        '
        Me.LblSumMoney.AutoSize = True
        Me.LblSumMoney.ForeColor = System.Drawing.Color.Red
        Me.LblSumMoney.Location = New System.Drawing.Point(570, 19)
        Me.LblSumMoney.Name = "LblSumMoney"
        Me.LblSumMoney.Size = New System.Drawing.Size(23, 12)
        Me.LblSumMoney.TabIndex = 11
        Me.LblSumMoney.Text = "0元"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(507, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "合计金额："
        '
        'BtnFind
        '
        Me.BtnFind.Location = New System.Drawing.Point(291, 14)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(75, 23)
        Me.BtnFind.TabIndex = 9
        Me.BtnFind.Text = "统计"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "起至日期:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(175, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "至"
        '
        'DateSmall
        '
        Me.DateSmall.CustomFormat = "yyyy-MM-dd"
        Me.DateSmall.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateSmall.Location = New System.Drawing.Point(82, 14)
        Me.DateSmall.Name = "DateSmall"
        Me.DateSmall.Size = New System.Drawing.Size(87, 21)
        Me.DateSmall.TabIndex = 6
        '
        'DateLarge
        '
        Me.DateLarge.CustomFormat = "yyyy-MM-dd"
        Me.DateLarge.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateLarge.Location = New System.Drawing.Point(197, 14)
        Me.DateLarge.Name = "DateLarge"
        Me.DateLarge.Size = New System.Drawing.Size(88, 21)
        Me.DateLarge.TabIndex = 7
        '
        'BtnPrint
        '
        Me.BtnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnPrint.Location = New System.Drawing.Point(29, 450)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(75, 23)
        Me.BtnPrint.TabIndex = 8
        Me.BtnPrint.Text = "打印(&P)"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.Location = New System.Drawing.Point(584, 450)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 23)
        Me.BtnClose.TabIndex = 9
        Me.BtnClose.Text = "关闭(&X)"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'FlexGridWare
        '
        Me.FlexGridWare.AllowEditing = False
        Me.FlexGridWare.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictCols
        Me.FlexGridWare.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.FlexGridWare.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlexGridWare.ColumnInfo = resources.GetString("FlexGridWare.ColumnInfo")
        Me.FlexGridWare.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.FlexGridWare.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.FlexGridWare.Location = New System.Drawing.Point(12, 94)
        Me.FlexGridWare.Name = "FlexGridWare"
        Me.FlexGridWare.Rows.Count = 1
        Me.FlexGridWare.Rows.DefaultSize = 23
        Me.FlexGridWare.Rows.MinSize = 30
        Me.FlexGridWare.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.FlexGridWare.ShowCursor = True
        Me.FlexGridWare.Size = New System.Drawing.Size(666, 350)
        Me.FlexGridWare.StyleInfo = resources.GetString("FlexGridWare.StyleInfo")
        Me.FlexGridWare.TabIndex = 10
        '
        'FrmRptWareOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 490)
        Me.Controls.Add(Me.FlexGridWare)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FrmRptWareOut"
        Me.Text = "销售统计表"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.FlexGridWare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateSmall As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLarge As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblSumMoney As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents FlexGridWare As C1.Win.C1FlexGrid.C1FlexGrid
End Class
