' A form for entering or editing a sales return order. The user picks a customer and fills a grid
' of returned wares from the catalog list, from an ID typed into the toolbar box, or from a newly
' created ware, and the refund total updates after every change. On save it validates the input
' and adjusts the customer's receivable balance. It then writes the order header, its detail rows,
' a should-refund and an actual-refund money record, and the ID counters, and can also post a
' stock-in. Grid rows are built as tab-separated strings with a leading tab, so column 1 holds
' WareID, 2 name, 3 unit, 4 material, 5 spec, 6 amount, 7 price and 8 line total, while row 0 is
' the header.
Imports MELSALIN
Imports System.Threading
Imports C1.Win.C1FlexGrid
Public Class FrmWareOutBack
    Dim MyBllWareOutBack As New BLL.WareOutBack
    Dim MyBllCustomer As New BLL.Customer
    Dim MyBllParameter As New BLL.Parameter
    ''' <summary>
    ''' Mode flags set by the opener before Load. BtnSave_Click tests isAdding before isEditing, so
    ''' a caller that enables editing must also set isAdding to False, or the save takes the insert
    ''' path.
    ''' </summary>
    Public isAdding As Boolean = True
    Public isEditing As Boolean = False
    ''' <summary>
    ''' Key of the order being edited; it is used to load the header, its details and its two money
    ''' records.
    ''' </summary>
    Public isEditingID As String = ""

    ''' <summary>
    ''' Load order matters: the next order number is written first and then overwritten by
    ''' EditingFillInf in editing mode, and pay types are loaded before the edit fill sets the pay
    ''' type text.
    ''' </summary>
    Private Sub FrmWareOutBackBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyImageList As New ImageList
        ' The image list holds no images; its 1x18 size only makes the list view rows 18 pixels
        ' tall.
        MyImageList.ImageSize = New Size(1, 18)
        Me.ListViewWare.SmallImageList = MyImageList

        Me.TxtEventID.Text = MyBllParameter.GetMaxId("WareOutBackMaxID")

        ' Catalog "0" stands for all wares, so the list starts with the full catalog.
        Me.CboWareType.CatalogID = "0"
        FillListView("0")

        '客户
        Dim dv As DataView = MyBllCustomer.GetAllList().Tables(0).DefaultView
        ' Sorting the customer view by name gives the lookup popup alphabetical rows.
        dv.Sort = "CustomerName"

        With CboCustomer.Properties
            '清空已有的列 
            .Columns.Clear()

            '绑定数据源,使用你所需的 
            .DataSource = dv

            '添加需要显示的列 
            .Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerID", "客户编号", 0)))
            .Columns.Add((New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "客户名称", 150)))

            '显示的列 
            .DisplayMember = "CustomerName"

            '值所对应的列 
            .ValueMember = "CustomerID"

            '允许弹出下拉窗口的宽度
            .PopupWidth = 230
            ' With ImmediatePopup and AutoFilter, typing opens the popup and narrows it to
            ' matching rows as the user types.
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With

        RefreshPayType()
        ' Customer and order number are locked while editing because the save rewrites the records
        ' under that order ID and customer.
        If Me.isEditing Then
            EditingFillInf()
            Me.CboCustomer.Enabled = False
            Me.TxtEventID.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Fills the header fields from the stored order, then rebuilds the grid from its detail rows.
    ''' Setting CboCustomer.EditValue raises EditValueChanged, which fills the customer info labels
    ''' as a side effect.
    ''' </summary>
    Private Sub EditingFillInf()
        Dim OutBack As Model.WareOutBack = MyBllWareOutBack.GetModel(Me.isEditingID.Trim())
        With OutBack
            Me.CboCustomer.EditValue = .CustomerID.Trim
            Me.TxtEventID.Text = .OrderID.Trim
            Me.DateEvent.Value = .OrderDate
            Me.TxtEventMan.Text = .OrderMan.Trim
            Me.TxtShouldMoney.Text = .ShouldMoney
            Me.TxtFactMoney.Text = .FirstMoney
            Me.DateBack.Value = .MoneyDate
            Me.TxtPayMan.Text = .PayMoneyMan.Trim
            Me.TxtReceiptMan.Text = .ReceiptMoneyMan.Trim
            Me.CboPayType.Text = .PayType.Trim
            Me.TxtTicketID.Text = .PayTicketID.Trim
            Me.TxtEventRemark.Text = .Remark.Trim
            ' The two radio buttons mirror the single WhetherOver flag, so exactly one of them
            ' ends up checked.
            Me.RadioYes.Checked = .WhetherOver
            Me.RadioNo.Checked = Not .WhetherOver
        End With
        ' Single quotes in the ID are doubled so the value stays inside the SQL string literal of
        ' the filter.
        Dim dtBackDetial As DataTable = New BLL.WareOutBackDetail().GetList("OrderID='" & Me.isEditingID.Trim().Replace("'", "''") & "'").Tables(0)
        ' Setting Rows.Count to 1 drops all data rows and keeps only the header row.
        Me.FlexGridWare.Rows.Count = 1
        Dim row As DataRow
        For Each row In dtBackDetial.Rows
            Dim item As String
            item = ""

            ' The leading tab leaves column 0 empty, so the fields land in columns 1 to 8,
            ' matching the indexes used by the rest of the form.
            item += vbTab + String.Format("{0}", row("WareID").ToString.Trim)
            item += vbTab + String.Format("{0}", row("WareName").ToString.Trim)
            item += vbTab + String.Format("{0}", row("Unit").ToString.Trim)
            item += vbTab + String.Format("{0}", row("Material").ToString.Trim)
            item += vbTab + String.Format("{0}", row("Spec").ToString.Trim)
            item += vbTab + String.Format("{0}", row("Amount").ToString.Trim)
            item += vbTab + String.Format("{0}", Format(row("Price"), "0.00"))
            ' The line total is recomputed from the stored price and amount rather than read from
            ' the database; for example, price 2.5 and amount 4 give "10.00".
            item += vbTab + String.Format("{0}", Format(row("Price") * row("Amount"), "0.00"))

            Me.FlexGridWare.AddItem(item)
        Next
    End Sub

    ''' <summary>
    ''' CStr of an empty selection gives an empty string, which clears the labels. An ID that is no
    ''' longer in the customer table also clears them instead of failing in GetModel.
    ''' </summary>
    Private Sub CboCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCustomer.EditValueChanged
        Select Case CStr(Me.CboCustomer.EditValue)
            Case Is = "" : ClearText()
            Case Else
                If Not MyBllCustomer.Exists(Me.CboCustomer.EditValue.ToString) Then
                    ClearText()
                Else
                    Dim EditCustomer As Model.Customer = MyBllCustomer.GetModel(Me.CboCustomer.EditValue.ToString)
                    With EditCustomer
                        Me.LblName.Text = .CustomerName.Trim
                        Me.LblLinkMan.Text = .LinkMan.Trim
                        Me.LblPhone.Text = .Phone.Trim
                        Me.LblFax.Text = .Fax.Trim
                        Me.LblMobile.Text = .Mobile.Trim
                        Me.LblAddress.Text = .Address.Trim
                        Me.LblRemark.Text = .Remark.Trim
                        ' When the BlnAccountConfusion resource string is "True", the balance is
                        ' computed by customer name through GetShouldReceipt. Otherwise the stored
                        ' ShouldReceipt field is shown. The save uses the same switch for
                        ' ComeAndGoShouldMoney.
                        If My.Resources.BlnAccountConfusion = "True" Then
                            Me.LblShouldPayMoney.Text = Format(MyBllCustomer.GetShouldReceipt(.CustomerName.Trim), "0.00")
                        Else
                            Me.LblShouldPayMoney.Text = Format(.ShouldReceipt, "0.00")
                        End If
                    End With
                End If
        End Select
    End Sub

    Private Sub ClearText()
        Me.LblName.Text = ""
        Me.LblLinkMan.Text = ""
        Me.LblPhone.Text = ""
        Me.LblFax.Text = ""
        Me.LblMobile.Text = ""
        Me.LblAddress.Text = ""
        Me.LblRemark.Text = ""
        Me.LblShouldPayMoney.Text = ""
    End Sub

    '商品类别发生改变后重新填充ListView的值
    Private Sub CboWareType_CatalogIDChange(ByVal OldCatalogID As String, ByVal NewCatalogID As String) Handles CboWareType.CatalogIDChange
        FillListView(NewCatalogID)
    End Sub

    ''' <summary>
    ''' Reloads the ware list for one catalog, or for all wares when given "0". Any error during the
    ''' query or the fill is shown in a message box and ends the method, which can leave the list
    ''' partly filled.
    ''' </summary>
    Private Sub FillListView(ByVal CatelogID As String)
        On Error GoTo FillError
        Dim MyBllWare As New BLL.Ware
        Dim dt As DataTable
        If CatelogID = "0" Then
            dt = MyBllWare.GetAllList().Tables(0)
        Else
            ' Quotes in the catalog ID are doubled so the filter stays a valid SQL literal.
            dt = MyBllWare.GetList("Ware.[CatalogID] = '" & CatelogID.Replace("'", "''") & "'").Tables(0)
        End If

        Dim RowItem As DataRow
        Dim li As New ListViewItem

        Me.ListViewWare.Items.Clear()
        For Each RowItem In dt.Rows
            ' Dim Items(5) gives six elements. Element 0 becomes the item text and elements 1 to 5
            ' become the subitems that AddWareToFlexGridWare reads by index.
            Dim Items(5) As String
            Items(0) = RowItem("WareID").ToString.Trim
            Items(1) = RowItem("WareName").ToString.Trim
            Items(2) = RowItem("Unit").ToString.Trim
            Items(3) = RowItem("Material").ToString.Trim
            Items(4) = RowItem("Spec").ToString.Trim
            Items(5) = Format(RowItem("Price"), "0.00")
            li = New ListViewItem(Items, -1)
            Me.ListViewWare.Items.Add(li)
        Next
        Exit Sub
FillError:
        MsgBox("出错了！ 错误描述：" & Err.Description, MsgBoxStyle.Critical, "未知错误")
    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseClick
        Dim MyCurListViewItem As ListViewItem
        MyCurListViewItem = CType(sender, ListView).GetItemAt(e.X, e.Y)
        ' The context menu opens only on a right-click that lands on an item, not on empty space
        ' in the list.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not MyCurListViewItem Is Nothing Then
            Me.ContextMenuListview.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    Private Sub ContextMenuFlexGridWare_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuFlexGridWare.Opening
        ' Row is below 1 when the header or no row is current, so deleting is disabled in those
        ' cases.
        If Me.FlexGridWare.Row < 1 Then
            Me.删除本行DToolStripMenuItem.Enabled = False
        Else
            Me.删除本行DToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Linear search of column 1 for a ware ID that returns the row index, or 0 when the ID is
    ''' absent; 0 works as "not found" because row 0 is the header. For example, with Count 3 and no
    ''' match, the loop ends with I = 3, which is not below 3, so the result is 0.
    ''' </summary>
    Private Function ExistWareRow(ByVal WareID As String)
        Dim I As Integer
        For I = 1 To Me.FlexGridWare.Rows.Count - 1
            If (Me.FlexGridWare.Item(I, 1)).ToString.Trim = WareID Then
                Exit For
            End If
        Next
        If I < Me.FlexGridWare.Rows.Count Then
            Return I
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Adding a ware already in the grid raises its amount by one instead of adding a second row,
    ''' and selects that row. A new ware gets a row with amount 1. Either way the order total is
    ''' recomputed.
    ''' </summary>
    Private Sub AddWareToFlexGridWare(ByRef CurListViewItem As ListViewItem)
        If Not CurListViewItem Is Nothing Then
            Dim WareID As String = CurListViewItem.Text.Trim
            Dim ExistRow As Integer = ExistWareRow(WareID)
            If ExistRow > 0 Then
                Me.FlexGridWare.Item(ExistRow, 6) = Val(Me.FlexGridWare.Item(ExistRow, 6).ToString) + 1
                ' Example: amount 2 becomes 3 at price 4.50, giving a line total of "13.50".
                Me.FlexGridWare.Item(ExistRow, 8) = Format(Val(Me.FlexGridWare.Item(ExistRow, 6).ToString) * Val(Me.FlexGridWare.Item(ExistRow, 7).ToString), "0.00")
                Me.FlexGridWare.Row = ExistRow
            Else
                Dim Item As String = ""
                Item += vbTab + String.Format("{0}", CurListViewItem.Text)
                Item += vbTab + String.Format("{0}", CurListViewItem.SubItems(1).Text)
                Item += vbTab + String.Format("{0}", CurListViewItem.SubItems(2).Text)
                Item += vbTab + String.Format("{0}", CurListViewItem.SubItems(3).Text)
                Item += vbTab + String.Format("{0}", CurListViewItem.SubItems(4).Text)
                Item += vbTab + String.Format("{0}", "1")
                Item += vbTab + String.Format("{0}", CurListViewItem.SubItems(5).Text)
                ' The price subitem fills both column 7 and column 8, because with amount 1 the
                ' line total equals the price.
                Item += vbTab + String.Format("{0}", CurListViewItem.SubItems(5).Text)
                Me.FlexGridWare.AddItem(Item)
                Me.FlexGridWare.Row = Me.FlexGridWare.Rows.Count - 1
            End If
            RefreshShouldMoney()
        End If
    End Sub

    Private Sub ToolTxtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolTxtID.KeyPress
        ' Only Enter (code 13) triggers the lookup, so typing an ID does not add partial matches.
        If Asc(e.KeyChar) = 13 Then
            Dim WareID As String = ToolTxtID.Text.Trim
            Dim MyBllWare As New BLL.Ware
            Dim mdlWare As New Model.Ware
            If WareID <> "" Then
                If MyBllWare.Exists(WareID) Then
                    mdlWare = MyBllWare.GetModel(WareID)
                    Dim ExistRow As Integer = ExistWareRow(mdlWare.WareID)
                    ' Uses the same increment-or-append rule as AddWareToFlexGridWare, but builds
                    ' the row from the ware model and leaves the current grid row unchanged.
                    If ExistRow > 0 Then
                        Me.FlexGridWare.Item(ExistRow, 6) = Val(Me.FlexGridWare.Item(ExistRow, 6).ToString) + 1
                        Me.FlexGridWare.Item(ExistRow, 8) = Format(Val(Me.FlexGridWare.Item(ExistRow, 6).ToString) * Val(Me.FlexGridWare.Item(ExistRow, 7).ToString), "0.00")
                    Else
                        Dim Item As String = ""
                        Item += vbTab + String.Format("{0}", mdlWare.WareID.Trim)
                        Item += vbTab + String.Format("{0}", mdlWare.WareName.Trim)
                        Item += vbTab + String.Format("{0}", mdlWare.Unit.Trim)
                        Item += vbTab + String.Format("{0}", mdlWare.Material.Trim)
                        Item += vbTab + String.Format("{0}", mdlWare.Spec.Trim)
                        Item += vbTab + String.Format("{0}", "1")
                        Item += vbTab + String.Format("{0}", Format(mdlWare.Price, "0.00"))
                        Item += vbTab + String.Format("{0}", Format(mdlWare.Price, "0.00"))
                        Me.FlexGridWare.AddItem(Item)
                    End If
                    RefreshShouldMoney()
                Else
                    MsgBox("你输入的商品编号不存在，请重新输入!", MsgBoxStyle.Exclamation, "提示")
                    ' An unknown ID is kept in the box and selected so the user can retype it
                    ' straight away.
                    ToolTxtID.SelectAll()
                End If
            End If
        End If
    End Sub

    Private Sub ListViewWare_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseDoubleClick
        Dim MyCurListViewItem As ListViewItem
        MyCurListViewItem = CType(sender, ListView).GetItemAt(e.X, e.Y)
        If Not MyCurListViewItem Is Nothing Then
            AddWareToFlexGridWare(MyCurListViewItem)
        End If
    End Sub


    ''' <summary>
    ''' The menu item and the toolbar button share this handler. Each selected ware goes through
    ''' AddWareToFlexGridWare, so wares already in the grid have their amount raised by one.
    ''' </summary>
    Private Sub Menu添加到_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu添加到.Click, ToolAdd.Click
        Dim MyCurrentItem As ListViewItem
        For Each MyCurrentItem In Me.ListViewWare.SelectedItems
            AddWareToFlexGridWare(MyCurrentItem)
        Next
    End Sub

    Private Sub 删除本行DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除本行DToolStripMenuItem.Click, Tool删除.Click
        If Me.FlexGridWare.Row > 0 Then
            ' Any open cell editor is committed before the current row is removed, so the edit is
            ' not applied to a row that no longer exists.
            Me.FlexGridWare.FinishEditing()
            Me.FlexGridWare.Rows.Remove(Me.FlexGridWare.Row)
            RefreshShouldMoney()
        End If
    End Sub

    Private Sub Men新建商品_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu新建商品.Click, Tool新建.Click
        Dim NewForm As New FrmNewWare
        ' A ware created in the dialog is always appended as a new row with amount 1 and its price
        ' as the line total.
        If NewForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Item As String = ""
            Item += vbTab + String.Format("{0}", NewForm.NewMdlWare.WareID.Trim)
            Item += vbTab + String.Format("{0}", NewForm.NewMdlWare.WareName.Trim)
            Item += vbTab + String.Format("{0}", NewForm.NewMdlWare.Unit.Trim)
            Item += vbTab + String.Format("{0}", NewForm.NewMdlWare.Material.Trim)
            Item += vbTab + String.Format("{0}", NewForm.NewMdlWare.Spec.Trim)
            Item += vbTab + String.Format("{0}", "1")
            Item += vbTab + String.Format("{0}", Format(NewForm.NewMdlWare.Price, "0.00"))
            Item += vbTab + String.Format("{0}", Format(NewForm.NewMdlWare.Price, "0.00"))
            Me.FlexGridWare.AddItem(Item)
            RefreshShouldMoney()
        End If
    End Sub

    Private Sub FlexGridWare_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        ' Moves the selection to column 1 of the row under the pointer, so Row reflects the
        ' clicked row for the delete, copy and context menu actions.
        Me.FlexGridWare.Select(Me.FlexGridWare.MouseRow, 1)
    End Sub

    Private Sub FlexGrid_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        Me.FlexGridWare.Select(Me.FlexGridWare.MouseRow, 1)
    End Sub

    ''' <summary>
    ''' Opens an editor on a single click, only for data rows and for columns after 3, and only when
    ''' both the grid and that column allow editing. Errors raised here are ignored.
    ''' </summary>
    Private Sub FlexGridWare_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseUp
        On Error Resume Next
        If (Me.FlexGridWare.MouseRow > 0) AndAlso (Me.FlexGridWare.MouseCol > 3 AndAlso Me.FlexGridWare.AllowEditing) Then
            Me.FlexGridWare.Col = Me.FlexGridWare.MouseCol
            If Me.FlexGridWare.Cols(Me.FlexGridWare.MouseCol).AllowEditing Then
                Me.FlexGridWare.StartEditing()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing column 8 works the price back from the line total, for example total 30 and amount 4
    ''' give price "7.50", and is skipped when the amount is 0. Editing any other column recomputes
    ''' the line total as amount times price.
    ''' </summary>
    Private Sub FlexGridWare_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles FlexGridWare.AfterEdit
        If e.Col = 8 Then
            If Val(Me.FlexGridWare.Item(e.Row, 6).ToString) <> 0 Then Me.FlexGridWare.Item(e.Row, 7) = Format(Val(Me.FlexGridWare.Item(e.Row, 8).ToString) / Val(Me.FlexGridWare.Item(e.Row, 6).ToString), "0.00")
        Else
            Me.FlexGridWare.Item(e.Row, 8) = Format(Val(Me.FlexGridWare.Item(e.Row, 6).ToString) * Val(Me.FlexGridWare.Item(e.Row, 7).ToString), "0.00")
        End If
        RefreshShouldMoney()
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If Not ValidateData() Then
            Exit Sub
        End If
        Dim BllWareOutBack As New BLL.WareOutBack
        Dim BllWareOutBackDetail As New BLL.WareOutBackDetail
        Dim BllmdlCustomerMoney As New BLL.CustomerMoney
        Dim MdlCustomer As New Model.Customer
        Dim MdlWareOutBack As New Model.WareOutBack
        Dim tblWareOutBackDetail As New Collection
        Dim MdlReceiptMoney As New Model.CustomerMoney
        Dim MdlPayMoney As New Model.CustomerMoney
        Dim ReSaveShouldMoney As Decimal = 0
        Dim MdlParameter As Model.Parameter

        ' The customer's receivable drops by the net refund still owed. For example, a balance of
        ' 1000 with 300 to refund and 100 refunded now becomes 1000 - (300 - 100) = 800.
        ' ReSaveShouldMoney keeps 1000 so the balance can be restored if a later insert fails.
        MdlCustomer = MyBllCustomer.GetModel(Me.CboCustomer.EditValue.ToString.Trim)
        With MdlCustomer
            ReSaveShouldMoney = .ShouldReceipt
            .ShouldReceipt = .ShouldReceipt - (Val(Me.TxtShouldMoney.Text) - Val(Me.TxtFactMoney.Text))
        End With

        With MdlWareOutBack
            .OrderID = Me.TxtEventID.Text.Trim
            .CustomerID = MdlCustomer.CustomerID.Trim
            .OrderDate = Me.DateEvent.Value.Date
            .OrderMan = Me.TxtEventMan.Text.Trim
            .ShouldMoney = Val(Me.TxtShouldMoney.Text.Trim)
            .FirstMoney = Val(Me.TxtFactMoney.Text.Trim)
            .MoneyDate = Me.DateBack.Value.Date
            .PayMoneyMan = Me.TxtPayMan.Text.Trim
            .ReceiptMoneyMan = Me.TxtReceiptMan.Text.Trim
            .PayType = Me.CboPayType.Text.Trim
            .PayTicketID = Me.TxtTicketID.Text.Trim
            .Remark = Me.TxtEventRemark.Text.Trim
            .WhetherOver = Me.RadioYes.Checked

            ' A new order stores the customer's balance from before this return. An edited order
            ' keeps the snapshot already stored with the order.
            If Me.isAdding Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(MyBllCustomer.GetShouldReceipt(MdlCustomer.CustomerName.Trim), "0.00")
                Else
                    .ComeAndGoShouldMoney = ReSaveShouldMoney.ToString("0.00")
                End If
            Else
                .ComeAndGoShouldMoney = BllWareOutBack.GetModel(.OrderID).ComeAndGoShouldMoney
            End If

        End With

        Dim MdlWareOutBackDetail As Model.WareOutBackDetail
        Dim iCounter As Integer = 0
        Dim tblDetail As New List(Of Model.WareOutBackDetail)
        ' Each detail ID is GetMaxId plus the row index; for example, 500 returned for row 3 gives
        ' 503. The collection is keyed by that ID, so a repeated ID makes Collection.Add throw.
        For iCounter = 1 To Me.FlexGridWare.Rows.Count - 1
            MdlWareOutBackDetail = New Model.WareOutBackDetail
            With MdlWareOutBackDetail
                .ID = (CLng(BllWareOutBackDetail.GetMaxId) + iCounter).ToString
                .OrderID = MdlWareOutBack.OrderID.Trim
                .WareID = (Me.FlexGridWare.Item(iCounter, 1)).ToString.Trim
                .WareName = (Me.FlexGridWare.Item(iCounter, 2)).ToString.Trim
                .Unit = (Me.FlexGridWare.Item(iCounter, 3)).ToString.Trim
                .Material = (Me.FlexGridWare.Item(iCounter, 4)).ToString.Trim
                .Spec = (Me.FlexGridWare.Item(iCounter, 5)).ToString.Trim
                .Amount = Val((Me.FlexGridWare.Item(iCounter, 6)).ToString.Trim)
                .Price = Val((Me.FlexGridWare.Item(iCounter, 7)).ToString.Trim)
            End With
            Thread.Sleep(10)
            tblWareOutBackDetail.Add(MdlWareOutBackDetail, MdlWareOutBackDetail.ID)
            tblDetail.Add(MdlWareOutBackDetail)
        Next

        ' The should-refund record (OrderType 2) carries the grid total under the return's own
        ' order number. The actual-refund record (OrderType 3) gets the next money ID and its own
        ' number from the "WareOutBackPayMaxID" counter. ParentOrderID links both records to the
        ' return.
        With MdlReceiptMoney
            .ID = BllmdlCustomerMoney.GetMaxID
            .OrderID = MdlWareOutBack.OrderID.Trim
            .CustomerID = MdlWareOutBack.CustomerID.Trim
            .MoneyDate = MdlWareOutBack.OrderDate
            .PayMoneyMan = ""
            .ReceiptMoneyMan = ""
            .Money = Val(Me.TxtShouldMoney.Text.Trim)
            .PayType = ""
            .PayTicketID = ""
            .OrderType = 2
            .ParentOrderID = MdlWareOutBack.OrderID.Trim
            .Remark = "销售退单""" & MdlWareOutBack.OrderID.Trim & """的应退款"
            .ComeAndGoShouldMoney = MdlWareOutBack.ComeAndGoShouldMoney
        End With
        With MdlPayMoney
            .ID = (CLng(BllmdlCustomerMoney.GetMaxID) + 1).ToString
            .OrderID = MyBllParameter.GetMaxId("WareOutBackPayMaxID").Trim
            .CustomerID = MdlWareOutBack.CustomerID.Trim
            .MoneyDate = MdlWareOutBack.MoneyDate
            .PayMoneyMan = Me.TxtPayMan.Text.Trim
            .ReceiptMoneyMan = Me.TxtReceiptMan.Text.Trim
            .Money = Val(Me.TxtFactMoney.Text.Trim)
            .PayType = Me.CboPayType.Text.Trim
            .PayTicketID = Me.TxtTicketID.Text.Trim
            .OrderType = 3
            .ParentOrderID = MdlWareOutBack.OrderID.Trim
            .Remark = "销售退单""" & MdlWareOutBack.OrderID.Trim & """的实退款"
            .ComeAndGoShouldMoney = MdlWareOutBack.ComeAndGoShouldMoney
        End With

        ' The counter values placed in the parameter record are written back only in the adding
        ' branch, after the order and money records are inserted.
        MdlParameter = MyBllParameter.GetModel
        With MdlParameter
            .WareOutBackMaxID = MyBllParameter.GetMaxId("WareOutBackMaxID")
            .WareOutBackPayMaxID = MdlPayMoney.OrderID.Trim
        End With
        Try
            ' The customer balance is written first. If any later insert fails, the inner catch
            ' restores the saved balance and rethrows, so the outer catch reports the error and
            ' the form stays open. The stock-in runs after this guarded block and is not covered
            ' by that restore.
            If Me.isAdding Then
                MyBllCustomer.Update(MdlCustomer)
                Try
                    BllWareOutBack.Add(MdlWareOutBack)
                    Dim ModelDetail As New Model.WareOutBackDetail
                    For Each ModelDetail In tblWareOutBackDetail
                        BllWareOutBackDetail.Add(ModelDetail)
                    Next
                    BllmdlCustomerMoney.Add(MdlReceiptMoney)
                    Thread.Sleep(2)
                    BllmdlCustomerMoney.Add(MdlPayMoney)
                    MyBllParameter.Update(MdlParameter)
                Catch
                    MdlCustomer.ShouldReceipt = ReSaveShouldMoney
                    MyBllCustomer.Update(MdlCustomer)
                    Throw
                End Try
                If MdlParameter.UseAutoStock Then
                    Dim StockWareIn As New BLL.StockWareIn
                    StockWareIn.Add(MdlWareOutBack, tblDetail)
                End If
            ElseIf Me.isEditing Then
                Dim OldWareOutBack As Model.WareOutBack = BllWareOutBack.GetModel(Me.isEditingID.Trim)
                Dim mdlShouldMoney As Model.CustomerMoney = BllmdlCustomerMoney.GetShouldReceiptModel(Me.isEditingID.Trim, True)
                Dim mdlFirstMoney As Model.CustomerMoney = BllmdlCustomerMoney.GetFirstReceiptModel(Me.isEditingID.Trim, True)

                ' When editing, the balance is re-based on the current stored value. Only the
                ' change in net refund against the old order is applied. For example, current 800,
                ' old 300 - 100 = 200, new 400 - 100 = 300 gives 800 - (300 - 200) = 700.
                Dim curMergeShouldMoney As Decimal = MyBllCustomer.GetModel(Me.CboCustomer.EditValue.ToString.Trim).ShouldReceipt
                Dim NewShouldMoney As Decimal = OldWareOutBack.ShouldMoney
                Dim NewFirstMoney As Decimal = OldWareOutBack.FirstMoney
                With MdlCustomer
                    .ShouldReceipt = curMergeShouldMoney - (Val(Me.TxtShouldMoney.Text) - Val(Me.TxtFactMoney.Text) - (NewShouldMoney - NewFirstMoney))
                End With

                MyBllCustomer.Update(MdlCustomer)
                BllWareOutBack.Update(MdlWareOutBack)

                Dim ModelDetail As New Model.WareOutBackDetail
                ' All old detail rows are deleted and the grid rows are inserted again, so removed
                ' or changed lines do not linger.
                BllWareOutBackDetail.DeleteOrder(MdlWareOutBack.OrderID.Trim)
                For Each ModelDetail In tblWareOutBackDetail
                    BllWareOutBackDetail.Add(ModelDetail)
                Next
                ' The existing money records' IDs and order numbers are reused, so the updates
                ' overwrite those two records instead of adding new ones.
                With MdlReceiptMoney
                    .OrderID = mdlShouldMoney.OrderID
                    .ID = mdlShouldMoney.ID
                End With
                With MdlPayMoney
                    .OrderID = mdlFirstMoney.OrderID
                    .ID = mdlFirstMoney.ID
                End With
                BllmdlCustomerMoney.Update(MdlReceiptMoney)
                BllmdlCustomerMoney.Update(MdlPayMoney)

                If MdlParameter.UseAutoStock Then
                    Dim InLibrary As New BLL.StockWareIn
                    InLibrary.Update(MdlWareOutBack, tblDetail)
                End If

            End If
            ' Print previews are opened only after a successful save. The refund voucher previews
            ' only when an actual refund above 0 was entered.
            MsgBox("操作成功!", MsgBoxStyle.Information, "成功")
            If Me.ChkPrintWareIn.Checked Then
                Dim report As New RptWareInOut
                report.OrderID = MdlWareOutBack.OrderID
                report.OrderType = RptWareInOut.OrderTypeEnum.WareOutBack
                report.ShowPreview()
            End If
            If Me.ChkPrintPayMoney.Checked Then
                If Val(Me.TxtFactMoney.Text) > 0 Then
                    Dim report As New RptMoneyInOut
                    report.OrderID = MdlPayMoney.OrderID.Trim
                    report.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutBackPay
                    report.ShowPreview()
                End If
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    ''' <summary>
    ''' Returns False unless all checks pass. It checks the customer, then the order number, then a
    ''' duplicate number (adding mode only), then that the grid has at least one ware row. Each
    ''' failure shows a message and puts the focus on the field at fault.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = False
        If (Me.CboCustomer.EditValue Is Nothing) OrElse (Me.CboCustomer.EditValue.ToString.Trim = "") Then
            MsgBox("客户名称不能为空，请首先选择客户，如果客户不存在，请新建客户！", MsgBoxStyle.Exclamation, "警告")
            Me.CboCustomer.SelectAll()
        ElseIf Me.TxtEventID.Text.Trim = "" Then
            MsgBox("退货单号不能为空，请输入退货单号！", MsgBoxStyle.Exclamation, "警告")
            Me.TxtEventID.SelectAll()
            Me.TxtEventID.Focus()
        Else
            If isAdding Then
                If Me.MyBllWareOutBack.Exists(Me.TxtEventID.Text.Trim) Then
                    ' Answering Yes replaces the number with a fresh one from the counter and goes
                    ' on to the grid check without checking that number again.
                    If MsgBox("退货单号已经存在，要自动改变退货单号吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "询问") = MsgBoxResult.Yes Then
                        Me.TxtEventID.Text = MyBllParameter.GetMaxId("WareOutBackMaxID")
                    Else
                        Me.TxtEventID.SelectAll()
                        Me.TxtEventID.Focus()
                        Exit Function
                    End If
                End If
            End If
            ' A Rows.Count of 1 means only the header row is present.
            If Me.FlexGridWare.Rows.Count <= 1 Then
                MsgBox("销售退货商品列表不能为空，请先在商品列表中添加商品！", MsgBoxStyle.Exclamation, "警告")
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Sums amount times price over all data rows into the should-refund box; for example, 2 × 3.00
    ''' + 1 × 4.50 gives "10.50". Val reads unparsable cells as 0.
    ''' </summary>
    Private Sub RefreshShouldMoney()
        Dim iCounter As Integer = 0
        Dim curShouldMoney As Decimal = 0

        For iCounter = 1 To Me.FlexGridWare.Rows.Count - 1
            curShouldMoney = curShouldMoney + Val((Me.FlexGridWare.Item(iCounter, 6)).ToString) * Val(Me.FlexGridWare.Item(iCounter, 7))
        Next

        Me.TxtShouldMoney.Text = Format(curShouldMoney, "0.00")
    End Sub

    '只允许输入数字、小数点和退格
    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFactMoney.KeyPress, TxtShouldMoney.KeyPress
        ' Keeps digits, the decimal point and backspace (code 8). Setting any other key to Chr(0)
        ' cancels that key.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    '新建收款方式，或者刷新
    Private Sub CboPayType_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        ' The two buttons are told apart by their captions. "New" reloads the pay types only when
        ' the dialog returns OK.
        Select Case e.Button.Caption
            Case Is = "刷新"
                RefreshPayType()
            Case Is = "新建"
                If FrmPayType.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RefreshPayType()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The pay type list is cleared before it is refilled, so repeated refreshes do not leave
    ''' duplicate entries.
    ''' </summary>
    Private Sub RefreshPayType()
        '收款方式
        Dim BllPayType As New BLL.PayType
        Dim dt As DataTable = BllPayType.GetAllList().Tables(0)
        Dim RowItem As DataRow
        With Me.CboPayType.Properties
            .Items.Clear()
            For Each RowItem In dt.Rows
                .Items.Add(RowItem("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Inserts a copy of the current row directly below it by copying every column value. The two
    ''' rows then share a WareID, and ExistWareRow will find the upper one first when that ware is
    ''' added again.
    ''' </summary>
    Private Sub ToolCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCopy.Click
        If Me.FlexGridWare.Row > 0 Then
            Dim rowNO As Integer = Me.FlexGridWare.Row
            Dim r As Row = FlexGridWare.Rows.Insert(rowNO + 1)
            Dim c As Column
            For Each c In FlexGridWare.Cols
                r(c.Index) = FlexGridWare.Rows(rowNO)(c.Index)
            Next
            RefreshShouldMoney()
        End If
    End Sub
End Class
