<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WareTypeComboBox
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WareTypeComboBox))
        Me.PopupContainerControl1 = New DevExpress.XtraEditors.PopupContainerControl
        Me.TreeWareCatalog = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.HYCombox = New DevExpress.XtraEditors.PopupContainerEdit
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerControl1.SuspendLayout()
        CType(Me.HYCombox.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopupContainerControl1
        '
        Me.PopupContainerControl1.Controls.Add(Me.TreeWareCatalog)
        Me.PopupContainerControl1.Location = New System.Drawing.Point(3, 27)
        Me.PopupContainerControl1.Name = "PopupContainerControl1"
        Me.PopupContainerControl1.Size = New System.Drawing.Size(188, 243)
        Me.PopupContainerControl1.TabIndex = 0
        '
        'TreeWareCatalog
        '
        Me.TreeWareCatalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeWareCatalog.ImageIndex = 0
        Me.TreeWareCatalog.ImageList = Me.ImageList1
        Me.TreeWareCatalog.Location = New System.Drawing.Point(0, 0)
        Me.TreeWareCatalog.Name = "TreeWareCatalog"
        Me.TreeWareCatalog.SelectedImageIndex = 0
        Me.TreeWareCatalog.Size = New System.Drawing.Size(188, 243)
        Me.TreeWareCatalog.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Drive.png")
        Me.ImageList1.Images.SetKeyName(1, "folder")
        Me.ImageList1.Images.SetKeyName(2, "openfolder.png")
        '
        'HYCombox
        '
        Me.HYCombox.Dock = System.Windows.Forms.DockStyle.Top
        Me.HYCombox.EditValue = ""
        Me.HYCombox.Location = New System.Drawing.Point(0, 0)
        Me.HYCombox.Name = "HYCombox"
        Me.HYCombox.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-7, DevExpress.XtraEditors.Controls.ButtonPredefines)), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "刷新", -1, True, True, False, DevExpress.Utils.HorzAlignment.Center, CType(resources.GetObject("HYCombox.Properties.Buttons"), System.Drawing.Image))})
        Me.HYCombox.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.HYCombox.Properties.LookAndFeel.UseWindowsXPTheme = True
        Me.HYCombox.Properties.PopupControl = Me.PopupContainerControl1
        Me.HYCombox.Size = New System.Drawing.Size(134, 21)
        Me.HYCombox.TabIndex = 1
        '
        'WareTypeComboBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.HYCombox)
        Me.Controls.Add(Me.PopupContainerControl1)
        Me.Name = "WareTypeComboBox"
        Me.Size = New System.Drawing.Size(134, 21)
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControl1.ResumeLayout(False)
        CType(Me.HYCombox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents PopupContainerControl1 As DevExpress.XtraEditors.PopupContainerControl
    Private WithEvents HYCombox As DevExpress.XtraEditors.PopupContainerEdit
    Private WithEvents TreeWareCatalog As System.Windows.Forms.TreeView
    Private WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
