' Maintains a two-level view of ware data: a category tree on one side and, for the selected
' category, a grid of wares whose current row feeds a set of edit controls. Loading builds the
' tree. Selecting a node refills the grid, where node "0" means every ware. Selecting a row copies
' its cells into the editors. Add and Edit set the IsAdding/IsEditing mode flags and unlock the
' editors while locking the grid and tree. Save validates through DataValidate, writes through the
' business layer, then patches the grid in place instead of reloading it. Category menu and
' toolbar commands add, rename and delete tree nodes and refresh CboWareType so its own tree stays
' in step.
Imports MELSALIN.Common

Public Class FrmWare
    '是否正在编辑?
    Private IsEditing As Boolean = False
    ''' <summary>
    ''' Add-mode flag; BtnAdd and BtnEdit always set it opposite to IsEditing, so at most one of the
    ''' two is True.
    ''' </summary>
    Private IsAdding As Boolean = False
    '正在编辑的商品的编号
    Private IsEditingID As String = ""
    Private MyBllWareCatalog As New MELSALIN.BLL.WareCatalog
    ''' <summary>
    ''' Reused for every category insert; each add fills all four of its fields before calling Add.
    ''' </summary>
    Private MyMdlWareCatalog As New MELSALIN.Model.WareCatalog
    Private MyBllWare As New MELSALIN.BLL.Ware
    '鼠标右键单击时，节点的节点
    Private MouseClickNode As TreeNode = Nothing

    ''' <summary>
    ''' The tree is filled first so a category can be picked; the editors start locked until Add or
    ''' Edit is pressed.
    ''' </summary>
    Private Sub FrmWare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillTreeArea()
        SetEditControlEnable(False)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for one category. "0" is the key of the root node and loads every ware.
    ''' Any other ID filters on Ware.CatalogID, with single quotes doubled so the value stays inside
    ''' the quoted literal; for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Sub FillFlexGrid(ByVal CatalogID As String)
        Dim DV As DataView
        If CatalogID = "0" Then
            DV = MyBllWare.GetAllList.Tables(0).DefaultView
        Else
            DV = MyBllWare.GetList("Ware.[CatalogID]='" & CatalogID.Replace("'", "''") & "'").Tables(0).DefaultView
        End If
        ' Each row is one tab-separated string with a leading tab, so grid column 0 stays empty.
        ' Columns 1 to 10 then hold ID, name, unit, material, spec, catalog ID, catalog path,
        ' price, stock and remark. Other methods read and write cells by these indexes.
        Dim StrText As String = ""
        ' Keeps only the header row (row 0), so data rows always start at index 1.
        FlexGrid.Rows.Count = 1
        For Each Drv As DataRowView In DV
            StrText = ""
            StrText &= vbTab & String.Format("{0}", Drv("WareID"))
            StrText &= vbTab & String.Format("{0}", Drv("WareName").ToString.Trim)
            StrText &= vbTab & String.Format("{0}", Drv("Unit").ToString.Trim)
            StrText &= vbTab & String.Format("{0}", Drv("Material").ToString.Trim)
            StrText &= vbTab & String.Format("{0}", Drv("Spec").ToString.Trim)
            StrText &= vbTab & String.Format("{0}", Drv("CatalogID").ToString.Trim)
            StrText &= vbTab & String.Format("{0}", MyBllWareCatalog.GetCatalogPath(Drv("CatalogID").ToString.Trim))
            ' Price and stock are shown with two decimals; for example 12.5 becomes "12.50".
            StrText &= vbTab & String.Format("{0}", Format(Drv("Price"), "0.00"))
            StrText &= vbTab & String.Format("{0}", Format(Drv("StockCount"), "0.00"))
            StrText &= vbTab & String.Format("{0}", Drv("Remark").ToString.Trim)
            FlexGrid.AddItem(StrText)
        Next
        ' When rows exist, the first one is made current and shown in the editors; an empty grid
        ' leaves the editors as they were.
        If FlexGrid.Rows.Count > 1 Then
            FlexGrid.Row = 1
            ShowTextFromFlexGrid()
        End If
        RefreshSumCount()
    End Sub

    ''' <summary>
    ''' Adds up the 数量 column over the data rows (1 to Count-1) and shows the total with two
    ''' decimals in ToolSum. It runs after every change to the grid's rows or values.
    ''' </summary>
    Private Sub RefreshSumCount()
        Dim SumCount As Decimal = 0
        For k As Integer = 1 To FlexGrid.Rows.Count - 1
            SumCount += Decimal.Parse(FlexGrid.Rows(k).Item("数量").ToString)
        Next
        ToolSum.Text = SumCount.ToString("0.00")
    End Sub

    ''' <summary>
    ''' DataValidate returns Nothing after it has already shown a message, so the save simply stops
    ''' there.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim MyModel As MELSALIN.Model.Ware
        MyModel = DataValidate()
        If MyModel Is Nothing Then Exit Sub
        Try
            ' A new ware is appended to the grid in the same column layout that FillFlexGrid uses,
            ' and becomes the current row, so no reload is needed.
            If IsAdding Then  '如果正在添加，则
                MyBllWare.Add(MyModel)
                Dim StrText As String = ""
                StrText &= vbTab & String.Format("{0}", MyModel.WareID.Trim)
                StrText &= vbTab & String.Format("{0}", MyModel.WareName.Trim)
                StrText &= vbTab & String.Format("{0}", MyModel.Unit.Trim)
                StrText &= vbTab & String.Format("{0}", MyModel.Material.Trim)
                StrText &= vbTab & String.Format("{0}", MyModel.Spec.Trim)
                StrText &= vbTab & String.Format("{0}", MyModel.CatalogID.Trim)
                StrText &= vbTab & String.Format("{0}", MyBllWareCatalog.GetCatalogPath(MyModel.CatalogID.ToString.Trim))
                StrText &= vbTab & String.Format("{0}", Format(MyModel.Price, "0.00"))
                StrText &= vbTab & String.Format("{0}", Format(MyModel.StockCount, "0.00"))
                StrText &= vbTab & String.Format("{0}", MyModel.Remark.Trim)
                FlexGrid.AddItem(StrText)
                FlexGrid.Row = FlexGrid.Rows.Count - 1
            ElseIf IsEditing Then
                MyBllWare.Update(MyModel)
                With FlexGrid.Rows(FlexGrid.Row)
                    .Item(1) = MyModel.WareID.Trim
                    .Item(2) = MyModel.WareName.Trim
                    .Item(3) = MyModel.Unit.Trim
                    .Item(4) = MyModel.Material.Trim
                    .Item(5) = MyModel.Spec.Trim
                    .Item(6) = MyModel.CatalogID.Trim
                    .Item(7) = MyBllWareCatalog.GetCatalogPath(MyModel.CatalogID.ToString.Trim)
                    .Item(8) = Format(MyModel.Price, "0.00")
                    .Item(9) = Format(MyModel.StockCount, "0.00")
                    .Item(10) = MyModel.Remark.ToString.Trim
                End With
            End If
            RefreshSumCount()
            MsgBox("操作成功！", MsgBoxStyle.Information, "成功")
        Catch Ex As Exception
            MsgBox("出错了！ 错误描述：" & Ex.Message, MsgBoxStyle.Critical, "未知错误")
            Return
        End Try
        SetEditControlEnable(False)
    End Sub

    ''' <summary>
    ''' Checks the form and builds the record to save, or returns Nothing after warning the user and
    ''' focusing the offending control. The order is ID present, ID unique, name present, then a
    ''' real category selected.
    ''' </summary>
    Private Function DataValidate() As MELSALIN.Model.Ware
        Try
            If TxtID.Text.Trim = "" Then
                MsgBox("商品编号不能为空！", MsgBoxStyle.Exclamation, "警告")
                TxtID.Focus()
                Return Nothing
            Else
                ' A duplicate check runs when adding, or when editing and the typed ID differs
                ' from IsEditingID. An unchanged ID during an edit would otherwise match its own
                ' record.
                If (IsEditing AndAlso IsEditingID.Trim <> TxtID.Text.Trim) Or IsAdding Then
                    If MyBllWare.Exists(TxtID.Text.Trim) Then
                        MsgBox("商品编号为""" & TxtID.Text.Trim & """已经存在，商品编号不能重复！", MsgBoxStyle.Exclamation, "警告")
                        TxtID.SelectAll()
                        Return Nothing
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox("出错了！ 错误描述：" & Ex.Message, MsgBoxStyle.Critical, "未知错误")
            Return Nothing
        End Try

        If TxtName.Text.Trim = "" Then
            MsgBox("商品名称不能为空！", MsgBoxStyle.Exclamation, "警告")
            TxtName.Focus()
            Return Nothing
        End If

        ' "0" is the root "all categories" node, so a ware must belong to an actual category under
        ' it.
        If CboWareType.CatalogID.Trim = "" Or CboWareType.CatalogID.Trim = "0" Then
            MsgBox("商品类别不能为空,请选择具体的商品类别！", MsgBoxStyle.Exclamation, "警告")
            CboWareType.Focus()
            Return Nothing
        End If

        Dim MyModel As New MELSALIN.Model.Ware
        ' When editing, the stored record is loaded first so any fields not on this form keep
        ' their saved values; only the fields below are overwritten.
        If IsAdding Then
        Else
            MyModel = MyBllWare.GetModel(IsEditingID)
        End If
        With MyModel
            .WareID = TxtID.Text.Trim
            .WareName = TxtName.Text.Trim
            .Unit = TxtUnit.Text.Trim
            .Material = TxtMaterial.Text.Trim
            .Spec = TxtSpec.Text.Trim
            .CatalogID = CboWareType.CatalogID.Trim
            ' Val reads the leading numeric part of the text and returns 0 for an empty box; for
            ' example "12.5" gives 12.5 and "1.2.3" gives 1.2.
            .Price = Val(TxtPrice.Text)
            .StockCount = Val(TxtCount.Text)
            .Remark = TxtRemark.Text.Trim
        End With
        Return MyModel
    End Function

    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        ' Row 0 is the header, so Row > 0 means a data row is current.
        If FlexGrid.Rows.Count > 0 AndAlso FlexGrid.Row > 0 Then
            Dim WareID As String = FlexGrid(FlexGrid.Row, 1).ToString.Trim
            If MsgBox("你真到要删除编号为""" & WareID & """的商品信息吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "确认") = MsgBoxResult.Yes Then
                Try
                    ' The grid row is removed only after the database delete succeeds. The editors
                    ' then show whichever row becomes current, and the total is recomputed.
                    MyBllWare.Delete(WareID)
                Catch Ex As Exception
                    MsgBox("出错了！ 错误描述：" & Ex.Message, MsgBoxStyle.Critical, "未知错误")
                    Return
                End Try
                FlexGrid.Rows.Remove(FlexGrid.Row)
                ShowTextFromFlexGrid()
                RefreshSumCount()
                MsgBox("删除成功！", MsgBoxStyle.Information, "成功")
            End If
        Else
            MsgBox("没有数据可以删除！", MsgBoxStyle.Exclamation, "警告")
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        On Error Resume Next
        ' Adding a ware needs at least one category, since DataValidate rejects an empty category
        ' or "0".
        Dim bllWareCatatog As New MELSALIN.BLL.WareCatalog
        If bllWareCatatog.GetAllList.Tables(0).Rows.Count <= 0 Then
            MsgBox("请先添加商品类别，然后再执行该操作！", MsgBoxStyle.Exclamation, "警告")
            Return
        End If
        SetEditControlEnable(True)
        ' Clears the text boxes but not CboWareType, so the category last shown or preselected by
        ' TreeWareCatalog_AfterSelect stays as the default.
        SetEditControlTextIsEmpty()
        IsAdding = True
        IsEditing = False
        TxtID.Focus()
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        On Error Resume Next
        ' Count <= 1 means only the header row is present.
        If FlexGrid.Rows.Count <= 1 Then
            MsgBox("没有数据可以修改！", MsgBoxStyle.Exclamation, "警告")
            Return
        End If
        SetEditControlEnable(True)
        IsAdding = False
        IsEditing = True
        ' Editing always applies to the grid's current row, whose ID in column 1 is kept for
        ' DataValidate.
        IsEditingID = FlexGrid(FlexGrid.Row, 1).ToString.Trim
        ' This must come after SetEditControlEnable(True), which has just enabled TxtID along with
        ' the other editors.
        TxtID.Enabled = False '商品ID不能修改
        TxtName.Focus()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        On Error Resume Next
        SetEditControlEnable(False)
        ' Reloads the editors from the current grid row, throwing away anything typed since Add or
        ' Edit.
        ShowTextFromFlexGrid()
        IsAdding = False
        IsEditing = False
    End Sub

    Private Sub FlexGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseDown
        ' Makes the row under the pointer current at column 1, which triggers AfterSelChange and
        ' refreshes the editors.
        FlexGrid.Select(FlexGrid.MouseRow, 1)
    End Sub

    Private Sub FlexGrid_AfterSelChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange
        ShowTextFromFlexGrid()
    End Sub

    ''' <summary>
    ''' Copies the current row's cells into the editors by column index. Column 7, the catalog path,
    ''' is skipped because CboWareType is set from the ID in column 6.
    ''' </summary>
    Private Sub ShowTextFromFlexGrid()
        On Error Resume Next
        If FlexGrid.Rows.Count > 0 AndAlso FlexGrid.Row > 0 Then
            TxtID.Text = FlexGrid(FlexGrid.Row, 1).ToString.Trim
            TxtName.Text = FlexGrid(FlexGrid.Row, 2).ToString.Trim()
            TxtUnit.Text = FlexGrid(FlexGrid.Row, 3).ToString.Trim()
            TxtMaterial.Text = FlexGrid(FlexGrid.Row, 4).ToString.Trim()
            TxtSpec.Text = FlexGrid(FlexGrid.Row, 5).ToString.Trim()
            CboWareType.CatalogID = FlexGrid(FlexGrid.Row, 6).ToString.Trim()
            TxtPrice.Text = Val(FlexGrid(FlexGrid.Row, 8).ToString.Trim())
            TxtCount.Text = Val(FlexGrid(FlexGrid.Row, 9).ToString.Trim())
            TxtRemark.Text = FlexGrid(FlexGrid.Row, 10).ToString.Trim
        End If
    End Sub

    ''' <summary>
    ''' Switches between browse mode (False) and edit mode (True). Editors and Save/Cancel are
    ''' enabled exactly when the grid, tree and row-changing commands are disabled, which keeps the
    ''' current row fixed while an add or edit is pending.
    ''' </summary>
    Private Sub SetEditControlEnable(ByVal Enable As Boolean)
        On Error Resume Next
        TxtID.Enabled = Enable
        TxtName.Enabled = Enable
        TxtUnit.Enabled = Enable
        TxtMaterial.Enabled = Enable
        TxtSpec.Enabled = Enable
        CboWareType.Enabled = Enable
        TxtPrice.Enabled = Enable
        TxtCount.Enabled = Enable
        TxtRemark.Enabled = Enable
        BtnSave.Enabled = Enable
        BtnCancel.Enabled = Enable
        BtnAdd.Enabled = Not Enable
        BtnEdit.Enabled = Not Enable
        BtnDel.Enabled = Not Enable
        BtnMove.Enabled = Not Enable
        Me.FlexGrid.Enabled = Not Enable
        Me.TreeWareCatalog.Enabled = Not Enable
        Me.ToolBarTree.Enabled = Not Enable
        Me.Tool转移类别.Enabled = Not Enable
        Me.Tool查找.Enabled = Not Enable
    End Sub

    Private Sub SetEditControlTextIsEmpty()
        On Error Resume Next
        TxtID.Text = ""
        TxtName.Text = ""
        TxtUnit.Text = ""
        TxtMaterial.Text = ""
        TxtSpec.Text = ""
        TxtPrice.Text = ""
        TxtCount.Text = ""
        TxtRemark.Text = ""
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        On Error Resume Next
        ' Save is enabled only while an add or edit is in progress, so it is used as the
        ' unsaved-changes signal.
        If BtnSave.Enabled Then
            If MsgBox("数据还没有保存，你真的确定不保存直接关闭吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提醒保存") = MsgBoxResult.No Then
                Return
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the category tree under a root keyed "0". Each node's key is its CatalogID, so
    ''' Nodes.Find can locate a parent by the ParentID value.
    ''' </summary>
    Private Sub FillTreeArea()
        Me.TreeWareCatalog.Nodes.Clear()
        Dim DV As DataView = MyBllWareCatalog.GetAllList.Tables(0).DefaultView
        Me.TreeWareCatalog.Nodes.Add("0", "所有类别", 0, 0)
        ' Rows are sorted by ParentID and then ShowOrder. A row is attached only if a node keyed
        ' with its ParentID already exists, so a parent must be processed before its children;
        ' rows whose parent is not found are skipped.
        DV.Sort = "ParentID,ShowOrder"
        For Each Drv As DataRowView In DV
            Dim TaN() As TreeNode = Me.TreeWareCatalog.Nodes.Find(StringPlus.Cstr(Drv("ParentID")), True)
            If TaN.Length > 0 Then '防止出现任何错误
                ' Image index 1 is used when the node is not selected and 2 when it is; the root
                ' uses 0 for both.
                Dim TreeNode As TreeNode = TaN(0).Nodes.Add(StringPlus.Cstr(Drv("CatalogID")), StringPlus.Cstr(Drv("CatalogName")), 1, 2)
            End If
        Next
        Me.TreeWareCatalog.Nodes(0).ExpandAll()
    End Sub

    ''' <summary>
    ''' When the chosen category has no wares, the editors are cleared and the combo is preset to
    ''' that category, so a following Add defaults to it.
    ''' </summary>
    Private Sub TreeWareCatalog_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeWareCatalog.AfterSelect
        FillFlexGrid(e.Node.Name)
        If FlexGrid.Rows.Count <= 1 Then
            SetEditControlTextIsEmpty()
            CboWareType.CatalogID = e.Node.Name.Trim
        End If
    End Sub

    Private Sub TreeWareCatalog_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeWareCatalog.NodeMouseClick
        ' Converts the click position to screen coordinates, because ContextMenuCatalog.Show is
        ' given screen coordinates here.
        Dim Point As Point = TreeWareCatalog.PointToScreen(New Point(e.X, e.Y))
        MouseClickNode = TreeWareCatalog.GetNodeAt(e.X, e.Y)
        ' Right-clicking selects the node and sets the context menu by node kind. The root only
        ' accepts children. A node with children cannot be deleted. A leaf allows every action.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If MouseClickNode IsNot Nothing Then
                TreeWareCatalog.SelectedNode = MouseClickNode
                If MouseClickNode.Name = "0" Then
                    ContextMenuCatalog.Items("添加子类别").Enabled = True
                    ContextMenuCatalog.Items("添加兄弟类别").Enabled = False
                    Me.Menu添加兄弟类别.Enabled = False
                    ContextMenuCatalog.Items("删除类别").Enabled = False
                    ContextMenuCatalog.Items("重命名类别").Enabled = False
                ElseIf MouseClickNode.Nodes.Count > 0 Then
                    ContextMenuCatalog.Items("添加子类别").Enabled = True
                    ContextMenuCatalog.Items("添加兄弟类别").Enabled = True
                    Me.Menu添加兄弟类别.Enabled = True
                    ContextMenuCatalog.Items("删除类别").Enabled = False
                    ContextMenuCatalog.Items("重命名类别").Enabled = True
                Else
                    ContextMenuCatalog.Items("添加子类别").Enabled = True
                    ContextMenuCatalog.Items("添加兄弟类别").Enabled = True
                    Me.Menu添加兄弟类别.Enabled = True
                    ContextMenuCatalog.Items("删除类别").Enabled = True
                    ContextMenuCatalog.Items("重命名类别").Enabled = True
                End If
                ContextMenuCatalog.Show(Point.X, Point.Y)
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            If MouseClickNode IsNot Nothing Then
                TreeWareCatalog.SelectedNode = MouseClickNode
                If MouseClickNode.Name = "0" Then
                    Me.Menu添加子类别.Enabled = True
                    Me.Menu添加兄弟类别.Enabled = False
                    Me.Tool重命名.Enabled = False
                    Me.Tool删除.Enabled = False
                ElseIf MouseClickNode.Nodes.Count > 0 Then
                    Me.Menu添加子类别.Enabled = True
                    Me.Menu添加兄弟类别.Enabled = True
                    Me.Tool重命名.Enabled = True
                    Me.Tool删除.Enabled = False
                Else
                    Me.Menu添加子类别.Enabled = True
                    Me.Menu添加兄弟类别.Enabled = True
                    Me.Tool重命名.Enabled = True
                    Me.Tool删除.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches context-menu items by name to the toolbar and menu handlers, so both routes share
    ''' one implementation.
    ''' </summary>
    Private Sub ContextMenu类别_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuCatalog.ItemClicked
        If TreeWareCatalog.SelectedNode IsNot Nothing Then
            Select Case e.ClickedItem.Name
                Case "添加子类别"
                    Menu添加子类别_Click(sender, New EventArgs)
                Case "添加兄弟类别"
                    Menu添加兄弟类别_Click(sender, New EventArgs)
                Case "删除类别"
                    Tool删除_Click(sender, New EventArgs)
                Case "重命名类别"
                    Tool重命名_Click(sender, New EventArgs)
            End Select
        End If
    End Sub

    Private Sub Menu添加子类别_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu添加子类别.Click
        ' An empty result, including one from the Cancel button, stops the add.
        Dim CatalogName As String = InputBox("请输入要添加类别的名称，然后单击""确定""", "类别名称")
        If CatalogName = "" Then Return
        With MyMdlWareCatalog
            ' The new category takes the ID from GetMaxID, with ShowOrder 0, under the selected
            ' node.
            .CatalogID = MyBllWareCatalog.GetMaxID
            .ShowOrder = 0
            .ParentID = TreeWareCatalog.SelectedNode.Name.Trim
            .CatalogName = CatalogName.Trim
        End With
        Try
            MyBllWareCatalog.Add(MyMdlWareCatalog)
            ' The tree node is added only after the database insert succeeds, keyed by the new ID
            ' so later Find and Name lookups work.
            Dim TNode As TreeNode = TreeWareCatalog.SelectedNode.Nodes.Add(MyMdlWareCatalog.CatalogID.Trim, MyMdlWareCatalog.CatalogName.Trim, 1, 2)
            ' CboWareType keeps its own category tree, so it is refreshed after every category
            ' change.
            CboWareType.RefreshTree()
            TreeWareCatalog.SelectedNode = TNode
        Catch Ex As Exception
            MsgBox("操作失败，原因描述:" & Ex.Message.Trim, MsgBoxStyle.Critical, "错误")
        End Try
    End Sub

    Private Sub Menu添加兄弟类别_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu添加兄弟类别.Click
        ' Root has no Parent.
        If TreeWareCatalog.SelectedNode.Parent Is Nothing Then Return
        Dim CatalogName As String = InputBox("请输入要添加类别的名称，然后单击""确定""", "类别名称")
        If CatalogName = "" Then Return
        With MyMdlWareCatalog
            ' Same as adding a child, except that the new category shares the selected node's
            ' parent.
            .CatalogID = MyBllWareCatalog.GetMaxID
            .ShowOrder = 0
            ' The root has no Parent, so nothing is added for it.
            .ParentID = TreeWareCatalog.SelectedNode.Parent.Name.Trim
            .CatalogName = CatalogName.Trim
        End With
        Try
            MyBllWareCatalog.Add(MyMdlWareCatalog)
            Dim TNode As TreeNode = TreeWareCatalog.SelectedNode.Parent.Nodes.Add(MyMdlWareCatalog.CatalogID.Trim, MyMdlWareCatalog.CatalogName.Trim, 1, 2)
            CboWareType.RefreshTree()
            TreeWareCatalog.SelectedNode = TNode
        Catch Ex As Exception
            MsgBox("操作失败，原因描述:" & Ex.Message.Trim, MsgBoxStyle.Critical, "错误")
        End Try
    End Sub

    Private Sub Tool重命名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool重命名.Click
        ' Label editing is turned on only for this rename; AfterLabelEdit turns it off again.
        TreeWareCatalog.LabelEdit = True
        TreeWareCatalog.SelectedNode.BeginEdit()
    End Sub

    Private Sub TreeWareCatalog_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeWareCatalog.AfterLabelEdit
        Try
            ' Label is Nothing when the user cancels the edit, in which case nothing is written.
            If Not e.Label Is Nothing Then
                ' The stored record is loaded and only its name is changed, so its parent and show
                ' order are kept.
                Dim MyModel As MELSALIN.Model.WareCatalog = MyBllWareCatalog.GetModel(e.Node.Name.Trim)
                MyModel.CatalogName = e.Label.Trim
                MyBllWareCatalog.Update(MyModel)
                CboWareType.RefreshTree()
            End If
        Catch Ex As Exception
            MsgBox("操作失败，原因描述:" & Ex.Message.Trim, MsgBoxStyle.Critical, "错误")
        End Try
        TreeWareCatalog.LabelEdit = False
    End Sub

    Private Sub Tool删除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool删除.Click
        ' Closes the context menu first so it is not left open behind the confirmation box.
        ContextMenuCatalog.Close()
        If MsgBox("你真的要删除该类别吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "确认") = MsgBoxResult.Yes Then
            Try
                ' The grid currently lists the selected category's wares, because selecting a node
                ' refills it, so more than the header row means the category is not empty.
                If FlexGrid.Rows.Count > 1 Then
                    MsgBox("删除失败,该类别下存在有商品信息，请先删除或转移该类别下的商品！", MsgBoxStyle.Exclamation, "失败")
                    Return
                End If
                ' A False result from Delete gets the same message as the non-empty check above.
                If MyBllWareCatalog.Delete(TreeWareCatalog.SelectedNode.Name.Trim) Then
                    ' Deleting is disabled for the root, so the selected node has a Parent here.
                    TreeWareCatalog.SelectedNode.Parent.Nodes.Remove(TreeWareCatalog.SelectedNode)
                    CboWareType.RefreshTree()
                Else
                    MsgBox("删除失败,该类别下存在有商品信息，请先删除或转移该类别下的商品！", MsgBoxStyle.Exclamation, "失败")
                    Return
                End If
            Catch Ex As Exception
                MsgBox("操作失败，原因描述:" & Ex.Message.Trim, MsgBoxStyle.Critical, "错误")
            End Try
        End If
    End Sub

    Private Sub TxtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrice.KeyPress
        ' Only digits, "." and Backspace (character code 8) get through. Any other key is replaced
        ' with a null character so it is not inserted.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    Private Sub Tool添加_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool添加.ButtonClick
        ' Clicking the main part of the split button opens its drop-down, so the button works only
        ' as a menu.
        Me.Tool添加.ShowDropDown()
    End Sub

    Private Sub BtnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMove.Click, 转移当前商品MenuItem1.Click
        ' Needs a current data row that has a ware ID in column 1.
        If FlexGrid.Rows.Count <= 1 OrElse FlexGrid.Row <= 0 OrElse FlexGrid(FlexGrid.Row, 1) Is Nothing Then Return
        Dim MyWareID As String = FlexGrid(FlexGrid.Row, 1).ToString.Trim
        ' The current category from column 6 is kept so that choosing the same category in the
        ' dialog does nothing.
        Dim MyCatalogID As String = FlexGrid(FlexGrid.Row, 6).ToString.Trim
        Dim Frm As New FrmMoveWare
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Frm.strCatalogID <> "" AndAlso Frm.strCatalogID <> MyCatalogID Then
                Try
                    ' Reloads the full record and changes only CatalogID, so the other fields are
                    ' written back unchanged.
                    Dim MyModel As MELSALIN.Model.Ware = MyBllWare.GetModel(MyWareID)
                    MyModel.CatalogID = Frm.strCatalogID
                    MyBllWare.Update(MyModel)
                    ' The all-wares view keeps the row with its new category; any other view no
                    ' longer lists the ware, so its row is dropped.
                    If TreeWareCatalog.SelectedNode IsNot Nothing AndAlso TreeWareCatalog.SelectedNode.Name = "0" Then
                        FlexGrid(FlexGrid.Row, 6) = MyModel.CatalogID.Trim
                        FlexGrid(FlexGrid.Row, 7) = MyBllWareCatalog.GetCatalogPath(MyModel.CatalogID.ToString.Trim)
                        ShowTextFromFlexGrid()
                    Else
                        FlexGrid.Rows.Remove(FlexGrid.Row)
                    End If
                    RefreshSumCount()
                    MsgBox("操作成功！", MsgBoxStyle.Information, "成功")
                Catch Ex As Exception
                    MsgBox("出错了！ 错误描述：" & Ex.Message, MsgBoxStyle.Critical, "未知错误")
                    Return
                End Try
            End If
        End If
    End Sub

    Private Sub Tool导出_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool导出.Click, 导出商品MenuItem.Click
        If Me.SaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim Path As String = Me.SaveFileDialog.FileName.Trim
            ' Saves the grid to the chosen file on a sheet named 商品信息; IncludeFixedCells also
            ' writes the header row.
            If Path <> "" Then
                Me.FlexGrid.SaveExcel(Path, "商品信息", C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
            End If
        End If
    End Sub

    Private Sub Tool打印_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool打印.Click, 打印商品MenuItem.Click
        ' Prints the grid at its actual size, with 商品信息 as the document name.
        Me.FlexGrid.PrintGrid("商品信息", C1.Win.C1FlexGrid.PrintGridFlags.ActualSize)
    End Sub
End Class
