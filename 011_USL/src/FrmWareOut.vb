''' <summary>
''' Lets a user build or change a sales order: pick or create a customer, collect wares into a grid,
''' and save the order together with its money records and the customer's balance. Load fills the
''' lookups and the ware list, and in edit mode EditingFillInf loads the stored order into the
''' controls. Wares reach FlexGridWare through double-click, the context menu, the ID box or the
''' new-ware dialog. Each of these, and every grid edit, delete or copy, ends with
''' RefreshShouldMoney so TxtShouldMoney keeps matching the grid. BtnSave_Click runs ValidateData
''' first, then builds all models, then writes them through the BLL classes in one Try block. The
''' isAdding and isEditing flags are set by the caller before the form loads and choose which write
''' path runs.
''' </summary>
Public Class FrmWareOut
    Dim MyBllWareOut As New MELSALIN.BLL.WareOut
    Dim MyBllCustomer As New MELSALIN.BLL.Customer
    Dim MyBllParameter As New MELSALIN.BLL.Parameter
    ''' <summary>
    ''' Set only by the customer lookup's "新建" button; once true, saving inserts a new customer from
    ''' the text boxes instead of updating the one picked in CboCustomer.
    ''' </summary>
    Dim IsNewCustomer As Boolean = False
    Public isAdding As Boolean = True   'true表示是添加新的销售单
    Public isEditing As Boolean = False   'true表示是修改已有销售单
    Public isEditingID As String = ""
    Private Sub FrmWareOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An image list 18 pixels high, used as SmallImageList, gives the ware list rows that
        ' height; the 1-pixel width keeps the unused icon space narrow.
        Dim imageList1 As New System.Windows.Forms.ImageList
        imageList1.ImageSize = New System.Drawing.Size(1, 18)
        Me.ListViewWare.SmallImageList = imageList1

        ' Proposes the next order number from the parameter table; ValidateData may replace it if
        ' the number is already taken when saving.
        Me.TxtEventID.Text = MyBllParameter.GetMaxId("WareOutMaxID")
        ' Catalog "0" is the all-wares case in FillListView, so the list starts unfiltered.
        Me.CboWareType.CatalogID = "0"
        FillListView("0")
        '下面填充收款人信息
        Me.TxtReceiptMan.Items.Clear()
        Dim mydataTable As DataTable = New MELSALIN.BLL.CustomerMoney().GetReceiptMoneyManList.Tables(0)
        For Each dr As DataRow In mydataTable.Rows
            ' Blank payee names are skipped so the drop-down holds only real entries.
            If dr("ReceiptMoneyMan").ToString.Trim <> "" Then
                Me.TxtReceiptMan.Items.Add(dr("ReceiptMoneyMan").ToString.Trim)
            End If
        Next
        Dim mydataView As DataView = MyBllCustomer.GetAllList().Tables(0).DefaultView
        mydataView.Sort = "CustomerName"
        With Me.CboCustomer.Properties
            .Columns.Clear()
            .DataSource = mydataView
            ' Width 0 keeps the ID column out of the pop-up; the ID is still the ValueMember that
            ' ends up in EditValue.
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerID", "客户编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "客户名称", 150))
            .DisplayMember = "CustomerName"
            .ValueMember = "CustomerID"
            .PopupWidth = 230
            .ImmediatePopup = True
            ' AutoFilter narrows the pop-up as the user types a customer name.
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
        RefreshPayType()
        RefreshEventMan()
        ' Edit mode runs after the lookups are filled, so the stored pay type, order man and
        ' customer can be shown in controls that already hold their lists; the customer and order
        ' number are then locked because saving updates by the order ID.
        If isEditing Then
            EditingFillInf()
            Me.CboCustomer.Enabled = False
            Me.TxtEventID.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Copies a stored order and its detail rows into the form. The grid is cut back to its header
    ''' row first, then one row is added per detail record in the same column order used everywhere
    ''' else: 1 ware ID, 2 name, 3 unit, 4 material, 5 spec, 6 quantity, 7 price, 8 line total.
    ''' TxtShouldMoney shows the stored amount rather than a sum of the rows.
    ''' </summary>
    Private Sub EditingFillInf()
        Dim mydataRow As DataRow
        Dim mydataTable As DataTable
        Dim mdlWareOut As MELSALIN.Model.WareOut = MyBllWareOut.GetModel(isEditingID.Trim)
        With mdlWareOut
            Me.CboCustomer.EditValue = .CustomerID.Trim
            Me.TxtEventID.Text = .OrderID.Trim
            Me.DateEvent.Value = .OrderDate
            Me.TxtEventMan.Text = .OrderMan.Trim
            Me.TxtShouldMoney.Text = .ShouldMoney
            Me.TxtFactMoney.Text = .FirstMoney
            Me.DateReceipt.Value = .MoneyDate
            Me.TxtPayMan.Text = .PayMoneyMan.Trim
            Me.TxtReceiptMan.Text = .ReceiptMoneyMan.Trim
            Me.CboPayType.Text = .PayType.Trim
            Me.TxtTicketID.Text = .PayTicketID.Trim
            Me.TxtEventRemark.Text = .Remark.Trim
            Me.RadioYes.Checked = .WhetherOver
            Me.RadioNo.Checked = Not .WhetherOver
        End With
        ' Quotes in the order ID are doubled because the ID is placed inside a quoted filter
        ' string.
        mydataTable = New MELSALIN.BLL.WareOutDetail().GetList("OrderID='" + Me.isEditingID.Trim.Replace("'", "''") + "'").Tables(0)
        Dim StrItem As String
        Me.FlexGridWare.Rows.Count = 1
        For Each mydataRow In mydataTable.Rows
            ' Each row string starts with a tab, so column 0 (the fixed column) stays empty and
            ' the data fills columns 1 to 8.
            StrItem = ""
            StrItem = StrItem & vbTab & String.Format("{0}", mydataRow("WareID").ToString.Trim) '0
            StrItem = StrItem & vbTab & String.Format("{0}", mydataRow("WareName").ToString.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", mydataRow("Unit").ToString.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", mydataRow("Material").ToString.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", mydataRow("Spec").ToString.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", mydataRow("Amount").ToString.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", Format(mydataRow("Price"), "0.00"))
            ' The line total is rebuilt from price times quantity, e.g. price 2.50 and amount 4
            ' give "10.00".
            StrItem = StrItem & vbTab & String.Format("{0}", Format(mydataRow("Price") * mydataRow("Amount"), "0.00"))
            Me.FlexGridWare.AddItem(StrItem) '添加一行
        Next
    End Sub
    '当点击新建客户链接按钮时
    Private Sub CboCustomer_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboCustomer.ButtonClick
        ' Only the "新建" button switches to new-customer mode; the lookup is cleared and disabled
        ' so its EditValueChanged handler cannot refill the fields the user is typing into.
        If e.Button.Caption = "新建" Then
            IsNewCustomer = True
            ClearText()
            EnableText()
            Me.CboCustomer.Text = ""
            Me.CboCustomer.Enabled = False
            Me.TxtName.Focus()
        End If
    End Sub
    '当客户列表选择值改变时
    Private Sub CboCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCustomer.EditValueChanged
        Dim CustomerID As String = Nothing
        If Me.CboCustomer.EditValue IsNot Nothing Then CustomerID = Me.CboCustomer.EditValue.ToString
        ' An empty value or an ID that is not in the customer table clears the detail boxes
        ' instead of failing on GetModel.
        If CustomerID Is Nothing OrElse CustomerID = "" OrElse Not Me.MyBllCustomer.Exists(CustomerID) Then
            ClearText()
            Exit Sub
        End If
        Dim mdlCustomer As MELSALIN.Model.Customer = Me.MyBllCustomer.GetModel(CustomerID)
        With mdlCustomer
            Me.TxtName.Text = .CustomerName.Trim
            Me.TxtLinkMan.Text = .LinkMan.Trim
            Me.TxtPhone.Text = .Phone.Trim
            Me.TxtFax.Text = .Fax.Trim
            Me.TxtMobile.Text = .Mobile.Trim
            Me.TxtAddress.Text = .Address.Trim
            Me.TxtRemark.Text = .Remark.Trim
        End With

    End Sub
    '清空文本
    Private Sub ClearText()
        Me.TxtName.Text = ""
        Me.TxtLinkMan.Text = ""
        Me.TxtPhone.Text = ""
        Me.TxtFax.Text = ""
        Me.TxtMobile.Text = ""
        Me.TxtAddress.Text = ""
        Me.TxtRemark.Text = ""
    End Sub
    Private Sub EnableText()
        Me.TxtName.Enabled = True
        Me.TxtLinkMan.Enabled = True
        Me.TxtPhone.Enabled = True
        Me.TxtFax.Enabled = True
        Me.TxtMobile.Enabled = True
        Me.TxtAddress.Enabled = True
        Me.TxtRemark.Enabled = True
    End Sub
    '商品类别改变的时候
    Private Sub CboWareType_CatalogIDChange(ByVal OldCatalogID As String, ByVal NewCatalogID As String) Handles CboWareType.CatalogIDChange
        ' The catalog control passes both IDs; only the new one matters for refilling the list.
        FillListView(NewCatalogID)
    End Sub
    '填充所选类别下的商品列表视图
    Private Sub FillListView(ByVal CatelogID As String)
        On Error GoTo FillError
        Dim MyBllWare As New MELSALIN.BLL.Ware
        Dim dr As DataRow
        Dim mydataTable As DataTable
        If CatelogID = "0" Then
            mydataTable = MyBllWare.GetAllList().Tables(0)
        Else
            ' The catalog ID is quoted inside the filter text, so quotes in it are doubled.
            mydataTable = MyBllWare.GetList("Ware.[CatalogID] = '" + CatelogID.Replace("'", "''") + "'").Tables(0)
        End If
        Dim MyWareItem As New ListViewItem
        Me.ListViewWare.Items.Clear()
        For Each dr In mydataTable.Rows
            Dim wareItem(5) As String
            wareItem(0) = dr("WareID").ToString.Trim
            wareItem(1) = dr("WareName").ToString.Trim
            wareItem(2) = dr("Unit").ToString.Trim
            wareItem(3) = dr("Material").ToString.Trim
            wareItem(4) = dr("Spec").ToString.Trim
            ' The price is stored as text with two decimals and is copied into the grid as it
            ' stands.
            wareItem(5) = Format(dr("Price"), "0.00")
            MyWareItem = New ListViewItem(wareItem, -1)
            Me.ListViewWare.Items.Add(MyWareItem)
        Next
        Exit Sub
FillError:
        MsgBox("出错了！ 错误描述：" & Err.Description, MsgBoxStyle.Critical, "未知错误")
    End Sub
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseClick
        Dim lv As ListView = CType(sender, ListView)
        Dim item As ListViewItem = lv.GetItemAt(e.X, e.Y)
        ' The menu opens only for a right-click on an actual item; MousePosition gives screen
        ' coordinates, which Show expects.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not item Is Nothing Then
            Me.ContextMenuListview.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    '当ContextMenuFlexGridWare菜单打开的时候，进行判断，如果没有记录就不允许删除,并且弹出菜单的只能是已添加列表的
    Private Sub ContextMenuFlexGridWare_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuFlexGridWare.Opening
        ' Row 0 is the header, so deleting is offered only when a data row is selected.
        If Me.FlexGridWare.Row < 1 Then
            Me.删除本行DToolStripMenuItem.Enabled = False
        Else
            Me.删除本行DToolStripMenuItem.Enabled = True
        End If
    End Sub
    '当ListVIew双击时，直接添加到当前选择的行
    Private Sub ListViewWare_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseDoubleClick
        Dim lv As ListView = CType(sender, ListView)
        Dim item As ListViewItem = lv.GetItemAt(e.X, e.Y)
        If Not item Is Nothing Then
            ' A double-click on empty space returns no item and adds nothing.
            AddWareToFlexGridWare(item)
        End If
    End Sub
    '添加到可订购商品
    Private Sub Menu添加到_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolAdd.Click, Menu添加到.Click
        ' Every selected ware is added in turn, so selecting several adds or increments several
        ' rows at once.
        For Each item As ListViewItem In ListViewWare.SelectedItems
            AddWareToFlexGridWare(item)
        Next
    End Sub
    '判断已有列表中是否存在编号为WareID的商品，如果存在，返回其所在行，不存在返回0
    Private Function ExistWareRow(ByVal WareID As String)
        Dim i As Integer
        For i = 1 To Me.FlexGridWare.Rows.Count - 1
            If Me.FlexGridWare.Item(i, 1).ToString.Trim = WareID Then
                Exit For
            End If
        Next
        If i < Me.FlexGridWare.Rows.Count Then
            Return i
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Adds one list item to the grid, or bumps the quantity of the row that already holds the same
    ''' ware ID. It then selects that row and recomputes the order total.
    ''' </summary>
    Private Sub AddWareToFlexGridWare(ByRef CurListViewItem As ListViewItem)
        If Not CurListViewItem Is Nothing Then
            Dim WareID As String = CurListViewItem.Text.Trim
            Dim WareRow As Integer = ExistWareRow(WareID)
            If WareRow > 0 Then
                ' A repeated ware raises the quantity by one instead of adding a second row.
                ' Column 8 becomes quantity × price, and the order total comes from RefreshShouldMoney.
                Me.FlexGridWare.Item(WareRow, 6) = Val(Me.FlexGridWare.Item(WareRow, 6).ToString) + 1
                Me.FlexGridWare.Item(WareRow, 8) = Format(Val(Me.FlexGridWare.Item(WareRow, 6).ToString) * Val(Me.FlexGridWare.Item(WareRow, 7).ToString), "0.00")
                Me.FlexGridWare.Row = WareRow
            Else
                Dim StrItem As String
                StrItem = ""
                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.Text) '0
                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.SubItems(1).Text)
                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.SubItems(2).Text)
                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.SubItems(3).Text)
                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.SubItems(4).Text)
                ' A new row starts at quantity 1, so its line total equals the unit price and the
                ' price text is written twice.
                StrItem = StrItem & vbTab & String.Format("{0}", "1")
                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.SubItems(5).Text)

                StrItem = StrItem & vbTab & String.Format("{0}", CurListViewItem.SubItems(5).Text)
                Me.FlexGridWare.AddItem(StrItem) '添加一行
                Me.FlexGridWare.Row = Me.FlexGridWare.Rows.Count - 1
            End If
            '刷新应付金额
            RefreshShouldMoney()
        End If
    End Sub
    '当在商品编号输入框输入商品编号按回车时
    Private Sub ToolTxtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolTxtID.KeyPress
        ' Only Enter (code 13) triggers a lookup; other keys are left for normal typing.
        If Asc(e.KeyChar) <> 13 Then
            Exit Sub
        End If
        Dim WareID As String = ToolTxtID.Text.Trim
        Dim MyBllWare As New MELSALIN.BLL.Ware
        Dim MyMdlWare As New MELSALIN.Model.Ware
        If WareID = "" Then Exit Sub
        ' An unknown ID warns and selects the typed text so the next entry replaces it.
        If Not MyBllWare.Exists(WareID) Then
            MsgBox("你输入的商品编号不存在，请重新输入!", MsgBoxStyle.Exclamation, "提示")
            Me.ToolTxtID.SelectAll()
            Exit Sub
        End If
        MyMdlWare = MyBllWare.GetModel(WareID)
        ' The same merge rule as AddWareToFlexGridWare is used, but here the price comes from the
        ' ware record instead of the list, and the grid selection is not moved.
        Dim WareRow As Integer = ExistWareRow(MyMdlWare.WareID)
        If WareRow > 0 Then
            Me.FlexGridWare.Item(WareRow, 6) = Val(Me.FlexGridWare.Item(WareRow, 6).ToString) + 1
            Me.FlexGridWare.Item(WareRow, 8) = Format(Val(Me.FlexGridWare.Item(WareRow, 6).ToString) * Val(Me.FlexGridWare.Item(WareRow, 7).ToString), "0.00")
        Else
            Dim StrItem As String
            StrItem = ""
            StrItem = StrItem & vbTab & String.Format("{0}", MyMdlWare.WareID.Trim) '0
            StrItem = StrItem & vbTab & String.Format("{0}", MyMdlWare.WareName.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", MyMdlWare.Unit.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", MyMdlWare.Material.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", MyMdlWare.Spec.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", "1")
            StrItem = StrItem & vbTab & String.Format("{0}", Format(MyMdlWare.Price, "0.00"))
            StrItem = StrItem & vbTab & String.Format("{0}", Format(MyMdlWare.Price, "0.00"))

            Me.FlexGridWare.AddItem(StrItem) '添加一行
        End If
        '刷新应付金额
        RefreshShouldMoney()
    End Sub
    '删除本行
    Private Sub 删除本行DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool删除.Click, 删除本行DToolStripMenuItem.Click
        If Me.FlexGridWare.Row > 0 Then
            ' Ends any cell edit in progress before its row disappears.
            Me.FlexGridWare.FinishEditing()
            Me.FlexGridWare.Rows.Remove(Me.FlexGridWare.Row)
            '刷新应付金额
            RefreshShouldMoney()
        End If
    End Sub
    '新建商品
    Private Sub Men新建商品_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool新建.Click, Menu新建商品.Click
        Dim MyFrmNewWare As New FrmNewWare
        ' Only a confirmed dialog adds a row; the new ware is appended with quantity 1 without
        ' checking for an existing row.
        If MyFrmNewWare.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim StrItem As String
            StrItem = ""
            StrItem = StrItem & vbTab & String.Format("{0}", MyFrmNewWare.NewMdlWare.WareID.Trim) '0
            StrItem = StrItem & vbTab & String.Format("{0}", MyFrmNewWare.NewMdlWare.WareName.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", MyFrmNewWare.NewMdlWare.Unit.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", MyFrmNewWare.NewMdlWare.Material.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", MyFrmNewWare.NewMdlWare.Spec.Trim)
            StrItem = StrItem & vbTab & String.Format("{0}", "1")
            StrItem = StrItem & vbTab & String.Format("{0}", Format(MyFrmNewWare.NewMdlWare.Price, "0.00"))
            StrItem = StrItem & vbTab & String.Format("{0}", Format(MyFrmNewWare.NewMdlWare.Price, "0.00"))

            Me.FlexGridWare.AddItem(StrItem) '添加一行
            RefreshShouldMoney()
        End If
    End Sub
    '当FlexGridWare鼠标点击时,选择整行
    Private Sub FlexGridWare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        ' Selects the row under the mouse starting at column 1, so row-based actions such as
        ' delete and copy act on the clicked row.
        Me.FlexGridWare.Select(Me.FlexGridWare.MouseRow, 1)
    End Sub
    ''' <summary>
    ''' Also handles FlexGridWare.MouseDown and makes the same selection as the handler above.
    ''' </summary>
    Private Sub FlexGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        Me.FlexGridWare.Select(Me.FlexGridWare.MouseRow, 1)
    End Sub
    '当FlexGridWare鼠标抬起的时候
    Private Sub FlexGridWare_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseUp
        ' Errors here, such as MouseRow being -1 outside the cells, are ignored.
        On Error Resume Next
        ' Editing starts with one click only on data rows and columns 4 to 8 (material onward),
        ' and only where both the grid and that column allow it.
        If Me.FlexGridWare.MouseRow > 0 AndAlso Me.FlexGridWare.MouseCol > 3 Then
            If Me.FlexGridWare.AllowEditing Then
                Me.FlexGridWare.Col = Me.FlexGridWare.MouseCol
                If Me.FlexGridWare.Cols(Me.FlexGridWare.MouseCol).AllowEditing Then
                    Me.FlexGridWare.StartEditing()
                End If
            End If
        End If
    End Sub
    '当表格的数量或某一行的单价改变的时候改变金额
    Private Sub FlexGridWare_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles FlexGridWare.AfterEdit
        If e.Col = 8 Then '编辑总金额列
            If Val(Me.FlexGridWare.Item(e.Row, 6).ToString) <> 0 Then Me.FlexGridWare.Item(e.Row, 7) = Format(Val(Me.FlexGridWare.Item(e.Row, 8).ToString) / Val(Me.FlexGridWare.Item(e.Row, 6).ToString), "0.000000")
        Else '编辑数量或单价列
            Me.FlexGridWare.Item(e.Row, 8) = Format(Val(Me.FlexGridWare.Item(e.Row, 6).ToString) * Val(Me.FlexGridWare.Item(e.Row, 7).ToString), "0.00")
        End If
        '刷新应付金额
        RefreshShouldMoney()
    End Sub
    '保存
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Nothing is built or written unless the customer, the order number and at least one grid
        ' row pass validation.
        If Not ValidateData() Then
            Exit Sub
        End If
        Dim MyBllWareOut As New MELSALIN.BLL.WareOut
        Dim MyBllWareOutDetail As New MELSALIN.BLL.WareOutDetail
        Dim MyBllCustomerMoney As New MELSALIN.BLL.CustomerMoney
        ' The name check runs for both modes but is used only for a new customer, where a
        ' duplicate name stops the save.
        Dim IsExistsName As Boolean = Me.MyBllCustomer.ExistsName(Me.TxtName.Text.Trim)
        Dim MdlCustomer As New MELSALIN.Model.Customer
        ' Holds the existing customer's balance from before this order, or 0 for a new customer;
        ' it is used for the order's ComeAndGoShouldMoney and to restore the balance if an insert
        ' fails.
        Dim CustomerShouldReceipt As Decimal = 0
        If Me.IsNewCustomer Then
            If IsExistsName = True Then
                MsgBox("保存失败，客户名称已经存在，客户名称不能重复！", MsgBoxStyle.Exclamation, "警告")
                Me.TxtName.Focus()
                Exit Sub
            End If

            With MdlCustomer
                .CustomerID = Me.MyBllCustomer.GetMaxId
                .CustomerName = Me.TxtName.Text.Trim
                .LinkMan = Me.TxtLinkMan.Text.Trim
                .Phone = Me.TxtPhone.Text.Trim
                .Fax = Me.TxtFax.Text.Trim
                .Mobile = Me.TxtMobile.Text.Trim
                .Address = Me.TxtAddress.Text
                .Remark = Me.TxtRemark.Text
                ' A new customer starts owing this order's amount minus the amount paid now, e.g.
                ' 100 due and 30 paid gives 70.
                .ShouldReceipt = Val(Me.TxtShouldMoney.Text.Trim) - Val(Me.TxtFactMoney.Text.Trim)
            End With
        Else
            MdlCustomer = Me.MyBllCustomer.GetModel(Me.CboCustomer.EditValue.ToString.Trim)
            CustomerShouldReceipt = MdlCustomer.ShouldReceipt
            With MdlCustomer
                ' An existing customer's balance grows by the same unpaid part, e.g. 500 + (100 −
                ' 30) = 570. In edit mode this value is replaced again before writing.
                .ShouldReceipt += Val(Me.TxtShouldMoney.Text.Trim) - Val(Me.TxtFactMoney.Text.Trim)
            End With
        End If
        Dim MdlWareOut As New MELSALIN.Model.WareOut
        With MdlWareOut
            .OrderID = Me.TxtEventID.Text.Trim
            .CustomerID = MdlCustomer.CustomerID.Trim
            .OrderDate = Me.DateEvent.Value.Date
            .OrderMan = Me.TxtEventMan.Text.Trim
            .ShouldMoney = Val(Me.TxtShouldMoney.Text.Trim)
            .FirstMoney = Val(Me.TxtFactMoney.Text.Trim)
            .MoneyDate = Me.DateReceipt.Value.Date
            .PayMoneyMan = Me.TxtPayMan.Text.Trim
            .ReceiptMoneyMan = Me.TxtReceiptMan.Text.Trim
            .PayType = Me.CboPayType.Text.Trim
            .PayTicketID = Me.TxtTicketID.Text.Trim
            .Remark = Me.TxtEventRemark.Text.Trim
            .WhetherOver = Me.RadioYes.Checked
            ' ComeAndGoShouldMoney records the customer's balance before this order. With the
            ' BlnAccountConfusion resource set to "True" it is read from the customer table by
            ' name; otherwise the value kept above is used. An edited order keeps its stored
            ' value.
            If Me.isAdding Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(Me.MyBllCustomer.GetShouldReceipt(MdlCustomer.CustomerName.Trim), "0.00")
                Else
                    .ComeAndGoShouldMoney = CustomerShouldReceipt.ToString("0.00")
                End If
            Else
                .ComeAndGoShouldMoney = MyBllWareOut.GetModel(.OrderID).ComeAndGoShouldMoney
            End If
        End With
        Dim i As Integer = 0
        Dim mydetail As MELSALIN.Model.WareOutDetail
        Dim MyCollectionDetail As New Collection
        Dim MyListDetail As New List(Of MELSALIN.Model.WareOutDetail) '这里要用list，用collection的话更新库存数量会搞混
        '订单详情
        For i = 1 To Me.FlexGridWare.Rows.Count - 1
            mydetail = New MELSALIN.Model.WareOutDetail
            With mydetail
                ' Detail IDs are the current maximum plus the row number, so rows in one save get
                ' distinct IDs, e.g. max 120 gives 121, 122, 123.
                .ID = CStr(CLng( _
                        MyBllWareOutDetail.GetMaxId) + i)
                .OrderID = MdlWareOut.OrderID.Trim
                .WareID = Me.FlexGridWare.Item(i, 1).ToString.Trim
                .WareName = Me.FlexGridWare.Item(i, 2).ToString.Trim
                .Unit = Me.FlexGridWare.Item(i, 3).ToString.Trim
                .Material = Me.FlexGridWare.Item(i, 4).ToString.Trim
                .Spec = Me.FlexGridWare.Item(i, 5).ToString.Trim
                .Amount = Val(Me.FlexGridWare.Item(i, 6).ToString.Trim)
                .Price = Val(Me.FlexGridWare.Item(i, 7).ToString.Trim)
            End With
            System.Threading.Thread.Sleep(10)
            ' The ID is the Collection key, and a repeated key would throw; the distinct IDs above
            ' keep each key unique.
            MyCollectionDetail.Add(mydetail, mydetail.ID)
            MyListDetail.Add(mydetail)
        Next
        '往来款
        Dim ShouldReceipt As New MELSALIN.Model.CustomerMoney
        With ShouldReceipt
            .ID = MyBllCustomerMoney.GetMaxID
            .OrderID = MdlWareOut.OrderID.Trim
            .CustomerID = MdlWareOut.CustomerID.Trim
            .MoneyDate = MdlWareOut.OrderDate
            .PayMoneyMan = ""
            .ReceiptMoneyMan = ""
            .Money = Val(Me.TxtShouldMoney.Text.Trim)
            .PayType = ""
            .PayTicketID = ""
            .OrderType = MELSALIN.Common.EnumData.EnumCustomerMoneyOrderType.销售应收款
            .ParentOrderID = MdlWareOut.OrderID.Trim
            .Remark = "销售订单""" + MdlWareOut.OrderID.Trim + """的应付款"
            .ComeAndGoShouldMoney = MdlWareOut.ComeAndGoShouldMoney
        End With
        ' The received-payment record takes the next ID after the receivable and its own number
        ' from the payment sequence, and links back to the order through ParentOrderID.
        Dim FirstReceipt As New MELSALIN.Model.CustomerMoney
        With FirstReceipt
            .ID = CStr(CLng(MyBllCustomerMoney.GetMaxID) + 1)
            .OrderID = MyBllParameter.GetMaxId("WareOutPayMaxID").Trim
            .CustomerID = MdlWareOut.CustomerID.Trim
            .MoneyDate = MdlWareOut.MoneyDate
            .PayMoneyMan = ""
            .ReceiptMoneyMan = Me.TxtReceiptMan.Text.Trim
            .Money = Val(Me.TxtFactMoney.Text.Trim)
            .PayType = Me.CboPayType.Text.Trim
            .PayTicketID = Me.TxtTicketID.Text.Trim
            .OrderType = MELSALIN.Common.EnumData.EnumCustomerMoneyOrderType.销售实收款
            .ParentOrderID = MdlWareOut.OrderID.Trim
            .Remark = "销售订单""" + MdlWareOut.OrderID.Trim + """的实付款"
            .ComeAndGoShouldMoney = MdlWareOut.ComeAndGoShouldMoney
        End With
        '更新参数表最大订单号
        Dim MyMdlParameter As MELSALIN.Model.Parameter = Me.MyBllParameter.GetModel()
        With MyMdlParameter
            .WareOutMaxID = Me.MyBllParameter.GetMaxId("WareOutMaxID")
            .WareOutPayMaxID = FirstReceipt.OrderID.Trim
        End With
        '入库
        Try
            ' Each BLL call writes on its own. If one throws, the catch shows the message and the
            ' form stays open. Calls already made are not undone here, except that a new order
            ' puts the customer's balance back.
            If Me.isAdding Then
                ' The customer is written before the order so the order's CustomerID refers to an
                ' existing or updated record.
                If Me.IsNewCustomer Then
                    Me.MyBllCustomer.Add(MdlCustomer)
                Else
                    Me.MyBllCustomer.Update(MdlCustomer)
                End If
                Try
                    MyBllWareOut.Add(MdlWareOut)
                    Dim MyDetailInMyCollectionDetail As New MELSALIN.Model.WareOutDetail
                    For Each MyDetailInMyCollectionDetail In MyCollectionDetail
                        MyBllWareOutDetail.Add(MyDetailInMyCollectionDetail)
                    Next
                    MyBllCustomerMoney.Add(ShouldReceipt)
                    MyBllCustomerMoney.Add(FirstReceipt)
                    Me.MyBllParameter.Update(MyMdlParameter)
                Catch
                    ' If any insert after the customer write fails, the balance kept in
                    ' CustomerShouldReceipt is written back and the error is rethrown to the outer
                    ' Catch. Rows already inserted before the failure stay in place.
                    MdlCustomer.ShouldReceipt = CustomerShouldReceipt
                    Me.MyBllCustomer.Update(MdlCustomer)
                    Throw
                End Try
                '下面更新库存表
                If MyMdlParameter.UseAutoStock Then
                    Dim MyBllStockWareOut As New MELSALIN.BLL.StockWareOut()
                    MyBllStockWareOut.Add(MdlWareOut, MyListDetail)
                End If
                '下面开始修改
            ElseIf Me.isEditing Then
                '取得已经修改之前的单子信息
                Dim OldWareOut As MELSALIN.Model.WareOut = MyBllWareOut.GetModel(Me.isEditingID.Trim)
                ' The old receivable and payment records are fetched so the rewritten ones can
                ' reuse their IDs and order numbers.
                Dim OldShouldReceipt As MELSALIN.Model.CustomerMoney = MyBllCustomerMoney.GetShouldReceiptModel(Me.isEditingID.Trim, False)
                Dim OldFirsetReceipt As MELSALIN.Model.CustomerMoney = MyBllCustomerMoney.GetFirstReceiptModel(Me.isEditingID.Trim, False)
                '获得修改之前客户的应收款，并更新
                Dim OldCustomerShouldReceipt As Decimal = Me.MyBllCustomer.GetModel(Me.CboCustomer.EditValue.ToString.Trim).ShouldReceipt
                Dim OldShouldMoney As Decimal = OldWareOut.ShouldMoney
                Dim OldFirstMoney As Decimal = OldWareOut.FirstMoney
                '销售单修改
                With MdlCustomer
                    ' The old order's unpaid part is removed and the new unpaid part added. E.g.
                    ' balance 500, old 100/30 (70 unpaid), new 150/30 (120 unpaid): 500 + 120 − 70
                    ' = 550. The value is read fresh from the customer table, so the earlier += on
                    ' MdlCustomer has no effect here.
                    .ShouldReceipt = OldCustomerShouldReceipt + (Val(Me.TxtShouldMoney.Text) - Val(Me.TxtFactMoney.Text) - (OldShouldMoney - OldFirstMoney))
                End With
                Me.MyBllCustomer.Update(MdlCustomer)
                MyBllWareOut.Update(MdlWareOut)
                Dim TmpWareOutDetail As New MELSALIN.Model.WareOutDetail
                '销售单详情修改
                MyBllWareOutDetail.DeleteOrder(MdlWareOut.OrderID.Trim)
                For Each TmpWareOutDetail In MyCollectionDetail
                    MyBllWareOutDetail.Add(TmpWareOutDetail)
                Next
                ' Reusing the stored IDs makes Update replace the existing money records instead
                ' of adding new ones.
                ShouldReceipt.OrderID = OldShouldReceipt.OrderID
                ShouldReceipt.ID = OldShouldReceipt.ID
                FirstReceipt.OrderID = OldFirsetReceipt.OrderID
                FirstReceipt.ID = OldFirsetReceipt.ID

                MyBllCustomerMoney.Update(ShouldReceipt)
                MyBllCustomerMoney.Update(FirstReceipt)

                '下面更新库存表
                If MyMdlParameter.UseAutoStock Then
                    Dim MyBllStockWareIn As New MELSALIN.BLL.StockWareOut()
                    MyBllStockWareIn.Update(MdlWareOut, MyListDetail)
                End If
            End If
            MsgBox("操作成功!", MsgBoxStyle.Information, "成功")
            ' Printing happens only after every write has succeeded; each report opens as a
            ' preview.
            If Me.ChkPrintWareOut.Checked Then
                Dim rpt As New RptWareInOut
                rpt.OrderID = MdlWareOut.OrderID.Trim
                rpt.OrderType = RptWareInOut.OrderTypeEnum.WareOut
                rpt.ShowPreview()
            End If
            ' A receipt prints only when something was actually paid.
            If Me.ChkPrintReceipt.Checked AndAlso Val(Me.TxtFactMoney.Text) > 0 Then
                Dim rpt As New RptMoneyInOut
                rpt.OrderID = FirstReceipt.OrderID.Trim
                rpt.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutPay
                rpt.ShowPreview()
            End If

            Me.Close()
        Catch ex As Exception
            ' Any write failure ends here; the form stays open so the user can correct the data
            ' and save again.
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try

    End Sub
    '验证客户名称、订购数量等。
    Private Function ValidateData() As Boolean
        ValidateData = False
        If Me.IsNewCustomer Then
            If Me.TxtName.Text.Trim = "" Then
                MsgBox("客户名称不能为空，请输入客户名称！", MsgBoxStyle.Exclamation, "警告")
                Me.TxtName.SelectAll()
                Exit Function
            End If
        Else
            If Me.CboCustomer.EditValue Is Nothing OrElse Me.CboCustomer.EditValue.ToString.Trim = "" Then
                MsgBox("客户名称不能为空，请首先选择客户，如果客户不存在，请新建客户！", MsgBoxStyle.Exclamation, "警告")
                Me.CboCustomer.SelectAll()
                Exit Function
            End If
        End If
        If Me.TxtEventID.Text.Trim = "" Then
            MsgBox("销售单号不能为空，请输入销售单号！", MsgBoxStyle.Exclamation, "警告")
            Me.TxtEventID.SelectAll()
            Me.TxtEventID.Focus()
            Exit Function
        End If
        '判断销售单号是否已经存在
        If Me.isAdding Then '添加销售单必须做的事情
            If MyBllWareOut.Exists(Me.TxtEventID.Text.Trim) Then
                If MsgBox("销售单号已经存在，要自动改变销售单号吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "询问") = MsgBoxResult.Yes Then
                    Me.TxtEventID.Text = MyBllParameter.GetMaxId("WareOutMaxID")
                Else
                    Me.TxtEventID.SelectAll()
                    Me.TxtEventID.Focus()
                    Exit Function
                End If
            End If
        End If
        ' One row means only the header, so no wares have been added.
        If Me.FlexGridWare.Rows.Count <= 1 Then
            MsgBox("销售商品列表不能为空，请先在商品列表中添加商品！", MsgBoxStyle.Exclamation, "警告")
            Exit Function
        End If
        Return True
    End Function
    '刷新销售总金额
    Private Sub RefreshShouldMoney()
        Dim i As Integer = 0
        Dim ShouldMoney As Decimal = 0
        For i = 1 To Me.FlexGridWare.Rows.Count - 1
            ShouldMoney += Val(Me.FlexGridWare.Item(i, 6).ToString) * Val(Me.FlexGridWare.Item(i, 7))
        Next
        Me.TxtShouldMoney.Text = Format(ShouldMoney, "0.00")
    End Sub
    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtShouldMoney.KeyPress, TxtFactMoney.KeyPress
        ' Digits, "." and Backspace (code 8) pass; any other key becomes ChrW(0) and is discarded.
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (e.KeyChar <> ".") AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub CboPayType_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        ' "刷新" reloads the pay types; "新建" opens the pay-type form and reloads only if it closes
        ' with OK.
        Dim ButtonCaption As String = e.Button.Caption
        Select Case ButtonCaption
            Case "刷新"
                RefreshPayType()
            Case "新建"
                If My.Forms.FrmPayType.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    RefreshPayType()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Replaces every pay-type entry with the names now in the table, so repeated refreshes never
    ''' stack duplicates.
    ''' </summary>
    Private Sub RefreshPayType()
        Dim MyBllPayType As New MELSALIN.BLL.PayType
        Dim mydatarow As DataRow
        Dim mydataTable As DataTable = MyBllPayType.GetAllList.Tables(0)
        Dim myItems As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = Me.CboPayType.Properties
        myItems.Items.Clear()
        For Each mydatarow In mydataTable.Rows
            myItems.Items.Add(mydatarow("PayTypeName").ToString.Trim)
        Next
        myItems = Nothing
    End Sub


    Private Sub TxtEventMan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles TxtEventMan.ButtonClick
        ' Same pattern as the pay-type button: refresh, or add through FrmWareOutMan and then
        ' refresh.
        Dim ButtonCaption As String = e.Button.Caption
        Select Case ButtonCaption
            Case "刷新"
                RefreshEventMan()
            Case "新建"
                If My.Forms.FrmWareOutMan.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    RefreshEventMan()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Replaces the order-man drop-down items with the names now in the table.
    ''' </summary>
    Private Sub RefreshEventMan()
        Dim MyBllWareOutMan As New MELSALIN.BLL.WareOutMan
        Dim mydatarow As DataRow
        Dim mydataTable As DataTable = MyBllWareOutMan.GetAllList.Tables(0)
        Dim myItems As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = Me.TxtEventMan.Properties
        myItems.Items.Clear()
        For Each mydatarow In mydataTable.Rows
            myItems.Items.Add(mydatarow("ManName").ToString.Trim)
        Next
        myItems = Nothing
    End Sub

    '复制本行到下一行
    Private Sub ToolCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCopy.Click
        ' Only data rows can be copied. The copy is inserted just below and takes every column,
        ' including quantity and price, so the order total rises by that line.
        If Me.FlexGridWare.Row > 0 Then
            Dim inputRow As Integer = Me.FlexGridWare.Row
            Dim newRow As C1.Win.C1FlexGrid.Row = Me.FlexGridWare.Rows.Insert(inputRow + 1)
            ' set new row's values
            Dim column As C1.Win.C1FlexGrid.Column
            ' The loop covers column 0 too, so the new row matches the source cell for cell. Later
            ' ID lookups through ExistWareRow stop at the first of the two matching rows.
            For Each column In Me.FlexGridWare.Cols
                newRow(column.Index) = Me.FlexGridWare.Rows(inputRow).Item(column.Index)
            Next
            '刷新应付金额
            RefreshShouldMoney()
        End If
    End Sub
End Class
