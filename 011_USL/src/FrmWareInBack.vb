' Lets the user build and save a purchase-return order: a header with supplier, order number,
' dates, people, money and payment type, plus a grid of returned goods. Goods come from a catalog
' list view filtered by the category picker, from an ID typed into a toolbar box, or from a
' new-goods dialog. Each of these grid-changing paths ends by recomputing the total in
' TxtShouldMoney from quantity times price. The form is in adding mode by default; setting
' isEditing and isEditingID before it loads makes it load the stored order and lock the supplier
' and order number. Saving validates first, then writes the supplier's payable, the header, the
' detail rows, two supplier money records, the ID counters and, optionally, stock-out records
' through the BLL classes.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports MELSALIN
Public Class FrmWareInBack
    ''' <summary>
    ''' Form-wide business objects. Inside BtnSave_Click, a local variable of the same name hides
    ''' MyBllWareInBack.
    ''' </summary>
    Dim MyBllWareInBack As New BLL.WareInBack
    Dim MyBllProvide As New BLL.Provide
    Dim MyBllParameter As New BLL.Parameter
    ''' <summary>
    ''' Mode flags read at load and save. isAdding selects the insert path in BtnSave_Click and the
    ''' duplicate-number check in ValidateData, and isEditing selects the load-and-update path.
    ''' isEditingID is the order number to load, trimmed before use. The flags are independent
    ''' fields, and Save tests isAdding first.
    ''' </summary>
    Public isAdding As Boolean = True
    Public isEditing As Boolean = False
    Public isEditingID As String = ""

    Private Sub FrmWareInBackBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A small image list one pixel wide and 18 high makes the list view's detail rows 18
        ' pixels tall without showing a visible icon.
        Dim mil As New ImageList()
        mil.ImageSize = New Size(1, 18)
        ListViewWare.SmallImageList = mil
        '初始化并填充窗体内容
        TxtEventID.Text = MyBllParameter.GetMaxId("WareInBackMaxID")
        ' Catalog "0" means all goods, which matches the FillListView call below.
        CboWareType.CatalogID = "0"
        FillListView("0")

        '填充cboProvide
        Dim ProvideView As DataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        ProvideView.Sort = "ProvideName"
        With CboProvide.Properties
            .Columns.Clear()
            .DataSource = ProvideView
            .Columns.Add(New LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True '立刻弹出
            .SearchMode = SearchMode.AutoFilter '输入字符自动
        End With

        RefreshPayType()

        ' Editing mode locks the supplier and order number, because the save path updates the
        ' stored header, details and money records under that number and supplier.
        If Me.isEditing Then
            EditingFillInf()
            CboProvide.Enabled = False
            TxtEventID.Enabled = False
        End If

    End Sub

    Private Sub EditingFillInf()
        Dim Mdl As MELSALIN.Model.WareInBack = MyBllWareInBack.GetModel(Me.isEditingID.Trim)
        '供应商
        CboProvide.EditValue = Mdl.ProvideID.Trim
        TxtEventID.Text = Mdl.OrderID.Trim
        DateEvent.Value = Mdl.OrderDate
        TxtEventMan.Text = Mdl.OrderMan.Trim
        TxtShouldMoney.Text = Mdl.ShouldMoney
        TxtFactMoney.Text = Mdl.FirstMoney
        DateBack.Value = Mdl.MoneyDate
        TxtPayMan.Text = Mdl.PayMoneyMan.Trim
        TxtReceiptMan.Text = Mdl.ReceiptMoneyMan.Trim
        CboPayType.Text = Mdl.PayType.Trim
        TxtTicketID.Text = Mdl.PayTicketID.Trim
        TxtEventRemark.Text = Mdl.Remark.Trim

        ' The two radio buttons mirror WhetherOver, so exactly one of them is checked.
        RadioYes.Checked = Mdl.WhetherOver
        RadioNo.Checked = Not Mdl.WhetherOver

        ' Single quotes in the ID are doubled before it goes into the filter text.
        Dim Dt As DataTable = (New BLL.WareInBackDetail).GetList("OrderID='" & Me.isEditingID.Trim.Replace("'", "''") & "'").Tables(0)

        ' A count of 1 keeps only the header row (row 0) and drops any lines shown before.
        FlexGridWare.Rows.Count = 1
        Dim str As String
        For Each ThisDr As DataRow In Dt.Rows
            ' Each grid line is a tab-separated string whose first field is empty, so the values
            ' land in columns 1 to 8: ID, name, unit, material, spec, quantity, price and line
            ' total. The line total is computed here as Price × Amount, not read from storage. For
            ' example, 2.50 × 4 gives "10.00".
            str = ""
            str = str & vbTab & String.Format("{0}", ThisDr("WareID").ToString.Trim) '商品编号
            str = str & vbTab & String.Format("{0}", ThisDr("WareName").ToString.Trim) '商品名称
            str = str & vbTab & String.Format("{0}", ThisDr("Unit").ToString.Trim) '单位
            str = str & vbTab & String.Format("{0}", ThisDr("Material").ToString.Trim) '牌号
            str = str & vbTab & String.Format("{0}", ThisDr("Spec").ToString.Trim) '规格
            str = str & vbTab & String.Format("{0}", ThisDr("Amount").ToString.Trim) '数量
            str = str & vbTab & String.Format("{0}", Format(ThisDr("Price"), "0.00")) '单价
            str = str & vbTab & String.Format("{0}", Format(ThisDr("Price") * ThisDr("Amount"), "0.00")) '金额
            FlexGridWare.AddItem(str)
        Next
    End Sub
    Private Sub CboProvide_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboProvide.EditValueChanged
        ' A null EditValue leaves strID as Nothing and falls through to ClearText. An ID that
        ' Exists rejects does the same.
        Dim strID As String = If(CboProvide.EditValue IsNot Nothing, CboProvide.EditValue.ToString, Nothing)
        If strID IsNot Nothing Then
            ' An empty or unknown supplier clears the labels.
            If strID = "" Then GoTo NoSuchProvide
            If MyBllProvide.Exists(strID) Then
                Dim Mdl As MELSALIN.Model.Provide = MyBllProvide.GetModel(strID)
                '供应商
                With Mdl
                    LblName.Text = .ProvideName.Trim
                    LblLinkMan.Text = .LinkMan.Trim
                    LblPhone.Text = .Phone.Trim
                    LblFax.Text = .Fax.Trim
                    LblMobile.Text = .Mobile.Trim
                    LblAddress.Text = .Address.Trim
                    LblRemark.Text = .Remark.Trim
                    ' When the resource BlnAccountConfusion is the text "True", the payable shown
                    ' is computed by GetShouldPay from the supplier's name; otherwise the stored
                    ' ShouldPay field is shown. BtnSave_Click uses the same switch for
                    ' ComeAndGoShouldMoney.
                    If My.Resources.BlnAccountConfusion = "True" Then
                        LblShouldPayMoney.Text = Format(MyBllProvide.GetShouldPay(.ProvideName.Trim), "0.00")
                    Else
                        LblShouldPayMoney.Text = Format(.ShouldPay, "0.00")
                    End If
                End With
                ' Leaving here skips the NoSuchProvide label, which would otherwise clear the
                ' labels just filled.
                Exit Sub
            End If
        End If
NoSuchProvide:
        ClearText()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Blanks every supplier label, including the payable, so nothing from a previously chosen
    ''' supplier remains.
    ''' </summary>
    Private Sub ClearText()
        '供应商
        LblName.Text = ""
        LblLinkMan.Text = ""
        LblPhone.Text = ""
        LblFax.Text = ""
        LblMobile.Text = ""
        LblAddress.Text = ""
        LblRemark.Text = ""
        LblShouldPayMoney.Text = ""
    End Sub
    Private Sub CboWareType_CatalogIDChange(ByVal OldCatalogID As String, ByVal NewCatalogID As String) Handles CboWareType.CatalogIDChange
        FillListView(NewCatalogID)
    End Sub
    ''' <summary>
    ''' Refills the goods list view for one category. "0" loads every ware; any other ID filters on
    ''' Ware.[CatalogID], with single quotes doubled. Each item holds ID, name, unit, material, spec
    ''' and price (two decimals), in the order AddWareToFlexGridWare reads them back by subitem
    ''' index. An error jumps to the FillError message box and leaves the list as far as it got.
    ''' </summary>
    Private Sub FillListView(ByVal CatelogID As String)
        On Error GoTo FillError
        Dim Lvi As ListViewItem
        Dim Dr As DataRow
        Dim WareTable As DataTable
        Dim MyWareBll As New BLL.Ware
        If CatelogID = "0" Then
            WareTable = MyWareBll.GetAllList.Tables(0)
        Else
            WareTable = MyWareBll.GetList("Ware.[CatalogID] = '" & CatelogID.Replace("'", "''") & "'").Tables(0)
        End If

        ' Six slots, indexes 0 to 5, one per list column. The same array is refilled for every
        ' row.
        Dim lvs(5) As String
        Lvi = New ListViewItem
        ListViewWare.Items.Clear()
        For Each Dr In WareTable.Rows
            lvs(0) = Dr("WareID").ToString.Trim
            lvs(1) = Dr("WareName").ToString.Trim
            lvs(2) = Dr("Unit").ToString.Trim
            lvs(3) = Dr("Material").ToString.Trim
            lvs(4) = Dr("Spec").ToString.Trim
            lvs(5) = Format(Dr("Price"), "0.00")
            Lvi = New ListViewItem(lvs, -1)
            ListViewWare.Items.Add(Lvi)
        Next
        Exit Sub
FillError:
        MsgBox("出错了！ 错误描述：" & Err.Description, MsgBoxStyle.Critical, "未知错误")
    End Sub
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseClick
        Dim Lvi As ListViewItem
        ' The context menu opens at the cursor only for a right click that lands on an item, not
        ' on empty space.
        Lvi = CType(sender, ListView).GetItemAt(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Lvi IsNot Nothing Then
                ContextMenuListview.Show(MousePosition.X, MousePosition.Y)
            End If
        End If
    End Sub
    Private Sub ContextMenuFlexGridWare_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuFlexGridWare.Opening
        ' Row 0 is the header, so deleting is offered only when a data row (index 1 or more) is
        ' current.
        If FlexGridWare.Row < 1 Then
            删除本行DToolStripMenuItem.Enabled = False
        Else
            删除本行DToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the first data row whose column 1 holds WareID, or 0 when none does. A match exits
    ''' the loop with i at that row; with no match the loop runs out and i equals Rows.Count. For
    ''' example, with a header plus two lines (Rows.Count 3), a match on row 2 returns 2, and no
    ''' match leaves i at 3 and returns 0.
    ''' </summary>
    Private Function ExistWareRow(ByVal WareID As String)
        Dim i As Integer
        For i = 1 To FlexGridWare.Rows.Count - 1
            If FlexGridWare(i, 1).ToString.Trim = WareID Then Exit For
        Next

        If i < FlexGridWare.Rows.Count Then
            Return i
        Else
            Return 0
        End If

    End Function
    ''' <summary>
    ''' Reads the list view item's subitems 1 to 5 in the order FillListView wrote them. The row it
    ''' touches is made current, so delete and copy act on it next.
    ''' </summary>
    Private Sub AddWareToFlexGridWare(ByRef CurListViewItem As ListViewItem)
        If CurListViewItem Is Nothing Then Exit Sub
        Dim TmpID As String = CurListViewItem.Text.Trim
        Dim Row As Integer = ExistWareRow(TmpID)
        ' An item already in the grid gets its quantity raised by one instead of a second row. The
        ' amount column becomes quantity × price, and the total is refreshed.
        If Row > 0 Then
            '已经有这行
            FlexGridWare(Row, 6) = Val(FlexGridWare(Row, 6).ToString) + 1
            ' For example, quantity 2 becoming 3 at a price of 4.50 sets the line total to
            ' "13.50".
            FlexGridWare(Row, 8) = Format(Val(FlexGridWare(Row, 6).ToString) * Val(FlexGridWare(Row, 7).ToString), "0.00")
            FlexGridWare.Row = Row
        Else
            Dim str As String
            ' A new line starts at quantity 1, so price and line total both take the item's price
            ' text. Selecting the last row then makes the new line current.
            str = "" '空一个字段
            str = str & vbTab & String.Format("{0}", CurListViewItem.Text) '商品编号
            str = str & vbTab & String.Format("{0}", CurListViewItem.SubItems(1).Text) '商品名称
            str = str & vbTab & String.Format("{0}", CurListViewItem.SubItems(2).Text) '单位
            str = str & vbTab & String.Format("{0}", CurListViewItem.SubItems(3).Text) '牌号
            str = str & vbTab & String.Format("{0}", CurListViewItem.SubItems(4).Text) '规格
            str = str & vbTab & String.Format("{0}", "1") '数量
            str = str & vbTab & String.Format("{0}", CurListViewItem.SubItems(5).Text) '单价
            str = str & vbTab & String.Format("{0}", CurListViewItem.SubItems(5).Text) '金额
            FlexGridWare.AddItem(str)
            FlexGridWare.Row = FlexGridWare.Rows.Count - 1
        End If
        '刷新应收款
        RefreshShouldMoney()
    End Sub
    Private Sub ToolTxtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolTxtID.KeyPress
        ' Key code 13 is Enter; other keys pass through untouched. An empty box is ignored, and an
        ' unknown ID shows a message with the text selected for retyping.
        If Asc(e.KeyChar) = 13 Then
            Dim strID As String = ToolTxtID.Text.Trim
            Dim MyBllWare As New BLL.Ware
            Dim MyMdlWare As New MELSALIN.Model.Ware
            If strID = "" Then
                Exit Sub
            ElseIf Not MyBllWare.Exists(strID) Then
                MsgBox("你输入的商品编号不存在，请重新输入!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                ToolTxtID.SelectAll()
                Exit Sub
            Else
                MyMdlWare = MyBllWare.GetModel(strID)
                Dim Row As Integer = ExistWareRow(MyMdlWare.WareID)
                ' Uses the same merge rule as AddWareToFlexGridWare. An existing line gains one in
                ' quantity; otherwise a new line at quantity 1 is built from the stored ware, with
                ' the price formatted to two decimals. Unlike the list-view path, the current row
                ' is left where it was.
                If Row > 0 Then
                    '已经有这行
                    FlexGridWare(Row, 6) = Val(FlexGridWare(Row, 6).ToString) + 1
                    FlexGridWare(Row, 8) = Format(Val(FlexGridWare(Row, 6).ToString) * Val(FlexGridWare(Row, 7).ToString), "0.00")
                Else
                    Dim str As String
                    str = "" '空一个字段
                    str = str & vbTab & String.Format("{0}", MyMdlWare.WareID.Trim) '商品编号
                    str = str & vbTab & String.Format("{0}", MyMdlWare.WareName.Trim) '商品名称
                    str = str & vbTab & String.Format("{0}", MyMdlWare.Unit.Trim) '单位
                    str = str & vbTab & String.Format("{0}", MyMdlWare.Material.Trim) '牌号
                    str = str & vbTab & String.Format("{0}", MyMdlWare.Spec.Trim) '规格
                    str = str & vbTab & String.Format("{0}", "1") '数量
                    str = str & vbTab & String.Format("{0}", Format(MyMdlWare.Price, "0.00")) '单价
                    str = str & vbTab & String.Format("{0}", Format(MyMdlWare.Price, "0.00")) '金额
                    FlexGridWare.AddItem(str)
                End If
                RefreshShouldMoney()
            End If
        End If
    End Sub
    Private Sub ListViewWare_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseDoubleClick
        Dim Lvi As ListViewItem
        Lvi = CType(sender, ListView).GetItemAt(e.X, e.Y)
        If Lvi IsNot Nothing Then
            AddWareToFlexGridWare(Lvi)
        End If
    End Sub
    Private Sub Menu添加到_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu添加到.Click, ToolAdd.Click
        Dim Lvi As ListViewItem
        ' Each selected item goes through AddWareToFlexGridWare, which recomputes the total after
        ' every item.
        For Each Lvi In ListViewWare.SelectedItems
            AddWareToFlexGridWare(Lvi)
        Next
    End Sub
    Private Sub 删除本行DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除本行DToolStripMenuItem.Click, Tool删除.Click
        ' FinishEditing commits any open cell editor before the row is removed. The total is then
        ' recomputed without that row.
        If FlexGridWare.Row > 0 Then
            FlexGridWare.FinishEditing()
            FlexGridWare.Rows.Remove(FlexGridWare.Row)
            '刷新应付款
            RefreshShouldMoney()
        End If
    End Sub
    Private Sub Men新建商品_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu新建商品.Click, Tool新建.Click
        ' A ware created in the dialog is appended as a new line at quantity 1 with its price. No
        ' check for an existing line is made here.
        Dim Frm As New FrmNewWare
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim str As String
            str = "" '空一个字段
            str = str & vbTab & String.Format("{0}", Frm.NewMdlWare.WareID.Trim) '商品编号
            str = str & vbTab & String.Format("{0}", Frm.NewMdlWare.WareName.Trim) '商品名称
            str = str & vbTab & String.Format("{0}", Frm.NewMdlWare.Unit.Trim) '单位
            str = str & vbTab & String.Format("{0}", Frm.NewMdlWare.Material.Trim) '牌号
            str = str & vbTab & String.Format("{0}", Frm.NewMdlWare.Spec.Trim) '规格
            str = str & vbTab & String.Format("{0}", "1") '数量
            str = str & vbTab & String.Format("{0}", Format(Frm.NewMdlWare.Price, "0.00")) '单价
            str = str & vbTab & String.Format("{0}", Format(Frm.NewMdlWare.Price, "0.00")) '金额
            FlexGridWare.AddItem(str)
            RefreshShouldMoney()
        End If
    End Sub
    Private Sub FlexGridWare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        ' Clicking selects the row under the mouse at column 1, so Row follows the clicked line
        ' for delete and copy. This handler and the next one both run on the same MouseDown event.
        FlexGridWare.Select(FlexGridWare.MouseRow, 1)
    End Sub
    Private Sub FlexGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        FlexGridWare.Select(FlexGridWare.MouseRow, 1)
    End Sub
    Private Sub FlexGridWare_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseUp
        On Error Resume Next
        With FlexGridWare
            ' Editing starts on mouse up only for data rows and for columns after 3 (material
            ' onward), and only when both the grid and that column allow editing. On Error Resume
            ' Next makes any failure in this handler silent.
            If .MouseRow > 0 AndAlso .MouseCol > 3 AndAlso .AllowEditing Then
                '当前单元格
                .Col = .MouseCol
                '可编辑判断,只有指定单元格才可编辑内容
                If .Cols(.MouseCol).AllowEditing Then
                    '开始编辑
                    .StartEditing()
                End If
            End If
        End With
    End Sub
    Private Sub FlexGridWare_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles FlexGridWare.AfterEdit
        ' Editing the line total (column 8) back-computes the price as total ÷ quantity; for
        ' example, 10 ÷ 3 gives "3.33". This is skipped when the quantity is 0, which avoids
        ' dividing by zero. Editing any other column recomputes the total as quantity × price; for
        ' example, 3 × 2.50 gives "7.50".
        If e.Col = 8 Then
            If Val(FlexGridWare(e.Row, 6).ToString) <> 0 Then FlexGridWare(e.Row, 7) = Format(Val(FlexGridWare(e.Row, 8).ToString) / Val(FlexGridWare(e.Row, 6).ToString), "0.00")
        Else
            FlexGridWare(e.Row, 8) = Format(Val(FlexGridWare(e.Row, 6).ToString) * Val(FlexGridWare(e.Row, 7).ToString), "0.00")
        End If
        '刷新应付款
        RefreshShouldMoney()
    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Nothing is written unless ValidateData passes, and validation may also replace the order
        ' number with a fresh one.
        If Not ValidateData() Then Exit Sub
        Dim MyBllWareInBack As New BLL.WareInBack
        Dim MyBllWareInBackDetail As New BLL.WareInBackDetail
        Dim MyBllProvideMoney As New BLL.ProvideMoney
        Dim MyMdlParameter As MELSALIN.Model.Parameter
        Dim MyMdlProvide As New MELSALIN.Model.Provide
        Dim MyMdlWareInBackDetail As MELSALIN.Model.WareInBackDetail
        Dim MyMdlWareInBack As New MELSALIN.Model.WareInBack
        Dim MyCollectionWareInBackDetail As New Collection
        Dim MyNewProvideMoneyPay As New MELSALIN.Model.ProvideMoney
        Dim MyNewProvideMoneyReceipt As New MELSALIN.Model.ProvideMoney

        Dim TmpDecShouldMoney As Decimal = 0
        ' The supplier record is read fresh. Its payable before this order is kept in
        ' TmpDecShouldMoney, both for the ComeAndGo snapshot and for the rollback in the adding
        ' path.
        MyMdlProvide = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim)

        With MyMdlProvide
            TmpDecShouldMoney = .ShouldPay
            ' The payable drops by what is still outstanding on this return: the amount to refund
            ' minus the amount actually refunded. For example, with a payable of 1000, 300 to
            ' refund and 100 refunded: 1000 − (300 − 100) = 800. In editing mode this value is
            ' replaced further down.
            .ShouldPay = .ShouldPay - (Val(TxtShouldMoney.Text) - Val(TxtFactMoney.Text))
        End With

        With MyMdlWareInBack
            .OrderID = TxtEventID.Text.Trim
            .ProvideID = MyMdlProvide.ProvideID.Trim
            .OrderDate = DateEvent.Value.Date
            .OrderMan = TxtEventMan.Text.Trim
            .ShouldMoney = Val(TxtShouldMoney.Text.Trim)
            .FirstMoney = Val(TxtFactMoney.Text.Trim)
            .MoneyDate = DateBack.Value.Date
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .Remark = TxtEventRemark.Text.Trim
            .WhetherOver = RadioYes.Checked

            ' ComeAndGoShouldMoney records the supplier's payable as it stood before this order.
            ' For a new order, it is the name-based GetShouldPay when BlnAccountConfusion is
            ' "True", and otherwise the pre-order ShouldPay. An edited order keeps the value
            ' already stored on its header.
            If Me.isAdding Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(MyBllProvide.GetShouldPay(MyMdlProvide.ProvideName.Trim), "0.00")
                Else
                    .ComeAndGoShouldMoney = TmpDecShouldMoney.ToString("0.00")
                End If
            Else
                .ComeAndGoShouldMoney = MyBllWareInBack.GetModel(.OrderID).ComeAndGoShouldMoney
            End If
        End With

        Dim i As Integer = 0
        Dim ListMyMdlWareInBackDetail As New List(Of MELSALIN.Model.WareInBackDetail)
        ' Builds one detail per data row, starting at 1 to skip the header. IDs are GetMaxId plus
        ' the row number; if GetMaxId returns 57, three rows get 58, 59 and 60. The Collection is
        ' keyed by this ID, so a repeated key makes Add throw. Only quantity and price are stored,
        ' not the line-total column.
        For i = 1 To FlexGridWare.Rows.Count - 1
            MyMdlWareInBackDetail = New MELSALIN.Model.WareInBackDetail
            With MyMdlWareInBackDetail
                .ID = (CLng(MyBllWareInBackDetail.GetMaxId) + i).ToString
                .OrderID = MyMdlWareInBack.OrderID.Trim
                .WareID = FlexGridWare(i, 1).ToString.Trim
                .WareName = FlexGridWare(i, 2).ToString.Trim
                .Unit = FlexGridWare(i, 3).ToString.Trim
                .Material = FlexGridWare(i, 4).ToString.Trim
                .Spec = FlexGridWare(i, 5).ToString.Trim
                .Amount = Val(FlexGridWare(i, 6).ToString.Trim)
                .Price = Val(FlexGridWare(i, 7).ToString.Trim)
            End With
            Threading.Thread.Sleep(10) '保证唯一
            MyCollectionWareInBackDetail.Add(MyMdlWareInBackDetail, MyMdlWareInBackDetail.ID)
            ListMyMdlWareInBackDetail.Add(MyMdlWareInBackDetail)
        Next

        ' The first money record (type 2) books the full amount to refund, dated on the order
        ' date, under the return's own order number.
        With MyNewProvideMoneyPay
            .ID = MyBllProvideMoney.GetMaxID
            .OrderID = MyMdlWareInBack.OrderID.Trim
            .ProvideID = MyMdlWareInBack.ProvideID.Trim
            .MoneyDate = MyMdlWareInBack.OrderDate
            .PayMoneyMan = ""
            .ReceiptMoneyMan = ""
            .Money = Val(TxtShouldMoney.Text.Trim)
            .PayType = ""
            .PayTicketID = ""
            .OrderType = 2 '采购退单应退款
            .ParentOrderID = MyMdlWareInBack.OrderID.Trim
            .Remark = "采购退单" & """" & MyMdlWareInBack.OrderID.Trim & """" & "的应退款"
            .ComeAndGoShouldMoney = MyMdlWareInBack.ComeAndGoShouldMoney
        End With

        ' The second money record (type 3) books what was actually refunded, with the payment
        ' details. Its ID is one above the first record's, and its own order number comes from the
        ' WareInBackPayMaxID counter.
        With MyNewProvideMoneyReceipt
            .ID = (CLng(MyBllProvideMoney.GetMaxID) + 1).ToString
            .OrderID = MyBllParameter.GetMaxId("WareInBackPayMaxID").Trim
            .ProvideID = MyMdlWareInBack.ProvideID.Trim
            .MoneyDate = MyMdlWareInBack.MoneyDate
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .Money = Val(TxtFactMoney.Text.Trim)
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .OrderType = 3 '采购退单退款
            .ParentOrderID = MyMdlWareInBack.OrderID.Trim
            .Remark = "采购退单" & """" & MyMdlWareInBack.OrderID.Trim & """" & "的实退款"
            .ComeAndGoShouldMoney = MyMdlWareInBack.ComeAndGoShouldMoney
        End With

        ' The parameter counters are advanced to the next return number and to the refund number
        ' just used. Only the adding path saves them.
        MyMdlParameter = MyBllParameter.GetModel
        With MyMdlParameter
            .WareInBackMaxID = MyBllParameter.GetMaxId("WareInBackMaxID")
            .WareInBackPayMaxID = MyNewProvideMoneyReceipt.OrderID.Trim
        End With

        Try
            Dim MyMdlWareIn As MELSALIN.Model.WareInBack
            Dim MyMdlWareInDetail As MELSALIN.Model.WareInBackDetail
            Dim ExistedShouldMoneyMdl As MELSALIN.Model.ProvideMoney '已经存在的应付和实付
            Dim ExistedFirstMoneyMdl As MELSALIN.Model.ProvideMoney '已经存在的应付和实付
            Dim OldProvideShouldPay, WareInBackShouldMoney, WareInBackFirstMoney As Decimal

            ' Provider, header, details, money records, parameters and stock are saved one call at
            ' a time, so a failure part way leaves the earlier calls in place. Only a new order's
            ' change to the supplier's payable is put back.
            If Me.isAdding Then
                '在新表单中添加表头，更新供货商对象应付
                MyBllProvide.Update(MyMdlProvide)
                Try
                    MyBllWareInBack.Add(MyMdlWareInBack)
                    '在新表单中添加表体
                    MyMdlWareInDetail = New MELSALIN.Model.WareInBackDetail
                    For Each MyMdlWareInDetail In MyCollectionWareInBackDetail
                        MyBllWareInBackDetail.Add(MyMdlWareInDetail)
                    Next
                    MyBllProvideMoney.Add(MyNewProvideMoneyPay)
                    Threading.Thread.Sleep(2) '保证唯一
                    MyBllProvideMoney.Add(MyNewProvideMoneyReceipt)
                    '更新参数（最大单据ID）
                    MyBllParameter.Update(MyMdlParameter)
                Catch
                    ' Puts back the payable read before this order. Throw passes the original
                    ' exception on to the outer message box, and the form stays open.
                    MyMdlProvide.ShouldPay = TmpDecShouldMoney
                    MyBllProvide.Update(MyMdlProvide)
                    Throw
                End Try
                '如果自动出库,更新库存
                If MyMdlParameter.UseAutoStock Then
                    ' When automatic stock is enabled in the parameters, stock-out is recorded
                    ' from the header and the list copy of the details, after every other write
                    ' has succeeded.
                    Dim T As New BLL.StockWareOut
                    'MyMdlWareInBack用于出入库流水记录
                    T.Add(MyMdlWareInBack, ListMyMdlWareInBackDetail)
                End If

            ElseIf Me.isEditing Then
                ' The stored header supplies the old refund and refunded amounts. The two existing
                ' money records are looked up by order number so their IDs and numbers can be
                ' reused.
                MyMdlWareIn = MyBllWareInBack.GetModel(Me.isEditingID.Trim)

                ExistedShouldMoneyMdl = MyBllProvideMoney.GetShouldPayModel(Me.isEditingID.Trim, True)    '原有采购应退款
                ExistedFirstMoneyMdl = MyBllProvideMoney.GetFirstPayModel(Me.isEditingID.Trim, True)    '原有采购实退款

                '刷新供应商信息
                OldProvideShouldPay = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim).ShouldPay
                WareInBackShouldMoney = MyMdlWareIn.ShouldMoney
                WareInBackFirstMoney = MyMdlWareIn.FirstMoney

                ' The payable changes only by the difference in the outstanding amount. For
                ' example, take an old order with 300 to refund and 100 refunded (200
                ' outstanding), a supplier payable now at 800, and new values of 350 and 100 (250
                ' outstanding): 800 − (250 − 200) = 750. This overwrites the earlier figure, which
                ' ignored the old order.
                MyMdlProvide.ShouldPay = OldProvideShouldPay - (Val(TxtShouldMoney.Text) - Val(TxtFactMoney.Text) - (WareInBackShouldMoney - WareInBackFirstMoney))
                '更新供应商信息，并修改供应商付款金额
                MyBllProvide.Update(MyMdlProvide)

                '更新采购退单的主表，先更新在修改子表
                MyBllWareInBack.Update(MyMdlWareInBack)
                '删除采购退单的原子表信息
                '然后添加新的采购退单的子表信息
                Dim TmpMdlDetail As New MELSALIN.Model.WareInBackDetail
                ' All old detail rows of the order are deleted and the rebuilt set is added, so
                ' lines removed from the grid also disappear from storage.
                MyBllWareInBackDetail.DeleteOrder(MyMdlWareInBack.OrderID.Trim)
                For Each TmpMdlDetail In MyCollectionWareInBackDetail
                    MyBllWareInBackDetail.Add(TmpMdlDetail)
                Next

                '更新采购退单产生的ProvideMoney记录
                '刷新新的应付和实付对象
                With MyNewProvideMoneyPay
                    ' Reusing the existing records' IDs and order numbers makes the two Update
                    ' calls overwrite the original refund records rather than add new ones.
                    .OrderID = ExistedShouldMoneyMdl.OrderID
                    .ID = ExistedShouldMoneyMdl.ID
                End With
                With MyNewProvideMoneyReceipt
                    .OrderID = ExistedFirstMoneyMdl.OrderID
                    .ID = ExistedFirstMoneyMdl.ID
                End With
                MyBllProvideMoney.Update(MyNewProvideMoneyPay)
                MyBllProvideMoney.Update(MyNewProvideMoneyReceipt)

                '如果自动出库,更新库存
                If MyMdlParameter.UseAutoStock Then
                    ' When automatic stock is on, stock is updated from the new details. The
                    ' parameter counters are not saved when editing.
                    Dim T As New BLL.StockWareOut
                    T.Update(MyMdlWareInBack, ListMyMdlWareInBackDetail)
                End If

            End If
            MsgBox("操作成功!", MsgBoxStyle.Information, "成功")
            ' Report previews are optional and run only after success. The refund slip prints only
            ' when a positive amount was actually refunded, and it uses the refund record's own
            ' number.
            If ChkPrintWareIn.Checked Then
                Dim MyReport As New RptWareInOut
                MyReport.OrderID = MyMdlWareInBack.OrderID.Trim
                MyReport.OrderType = RptWareInOut.OrderTypeEnum.WareInBack
                MyReport.ShowPreview()
            End If
            If ChkPrintPayMoney.Checked AndAlso Val(TxtFactMoney.Text) > 0 Then
                Dim MyReport As New RptMoneyInOut
                MyReport.OrderID = MyNewProvideMoneyReceipt.OrderID.Trim
                MyReport.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInBackPay
                MyReport.ShowPreview()
            End If
            Me.Close()
        Catch ex As Exception
            ' Any failure lands here, including the rethrow from the adding path. The form stays
            ' open, so the user can retry or cancel.
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub
    ''' <summary>
    ''' Checks, in order, that a supplier is chosen, that an order number is entered, that a new
    ''' order's number is unused (offering a fresh one from the counter), and that the grid has at
    ''' least one data row. Each failure shows a message and returns False; only the last branch
    ''' sets True.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim BlnReturn As Boolean = False
        If CboProvide.EditValue Is Nothing OrElse CboProvide.EditValue.ToString.Trim = "" Then
            MsgBox("供应商名称不能为空，请首先选择供应商，如果供应商不存在，请新建供应商！", MsgBoxStyle.Exclamation, "警告")
            CboProvide.SelectAll()
        ElseIf TxtEventID.Text.Trim = "" Then
            MsgBox("退货单号不能为空，请输入退货单号！", MsgBoxStyle.Exclamation, "警告")
            TxtEventID.SelectAll()
            TxtEventID.Focus()
        Else
            If Me.isAdding AndAlso MyBllWareInBack.Exists(TxtEventID.Text.Trim) Then
                If MsgBox("退货单号已经存在，要自动改变退货单号吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "询问") = MsgBoxResult.Yes Then
                    TxtEventID.Text = MyBllParameter.GetMaxId("WareInBackMaxID")
                Else
                    TxtEventID.SelectAll()
                    TxtEventID.Focus()
                    Return BlnReturn
                End If
            End If
            If FlexGridWare.Rows.Count <= 1 Then
                MsgBox("采购退货商品列表不能为空，请先在商品列表中添加商品！", MsgBoxStyle.Exclamation, "警告")
            Else
                BlnReturn = True
            End If
        End If
        Return BlnReturn
    End Function

    ''' <summary>
    ''' Sums quantity × price over all data rows and does not read the line-total column. For
    ''' example, a line whose total was typed as 10 for quantity 3 holds a price of 3.33, so it adds
    ''' 9.99.
    ''' </summary>
    Private Sub RefreshShouldMoney()
        Dim i As Integer = 0
        Dim TmpDecShouldMoney As Decimal = 0
        For i = 1 To FlexGridWare.Rows.Count - 1
            TmpDecShouldMoney += Val(FlexGridWare(i, 6).ToString) * Val(FlexGridWare(i, 7))
        Next
        TxtShouldMoney.Text = Format(TmpDecShouldMoney, "0.00")
    End Sub
    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtShouldMoney.KeyPress, TxtFactMoney.KeyPress
        ' Only digits, a decimal point and Backspace (code 8) reach the two money boxes. The
        ' character of any other key is replaced before the box sees it. Pasted text does not pass
        ' through KeyPress.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub CboPayType_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        Dim strButtonCaption As String = e.Button.Caption
        ' The pay-type box's buttons are told apart by caption. "刷新" reloads the list, and "新建"
        ' opens the pay-type dialog and reloads only when the dialog returns OK.
        Select Case strButtonCaption
            Case "刷新"
                RefreshPayType()
            Case "新建"
                If FrmPayType.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RefreshPayType()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The list holds plain pay-type names, and the save path stores CboPayType.Text rather than an
    ''' ID.
    ''' </summary>
    Private Sub RefreshPayType()
        Dim MyPayTypeBll As New BLL.PayType
        Dim PayTypeTable As DataTable = MyPayTypeBll.GetAllList.Tables(0)
        With Me.CboPayType.Properties
            .Items.Clear()
            Dim Dr As DataRow
            For Each Dr In PayTypeTable.Rows
                .Items.Add(Dr("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub

    '单元格复制
    Private Sub ToolCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCopy.Click
        ' Copies the current line into a new row inserted directly below it, every column
        ' including the ID, so the grid then holds two lines for one ware. When that ware is added
        ' again, ExistWareRow finds the upper line.
        If FlexGridWare.Row > 0 Then
            Dim r As Integer
            Dim newRow As C1.Win.C1FlexGrid.Row
            Dim c As C1.Win.C1FlexGrid.Column
            r = FlexGridWare.Row
            newRow = FlexGridWare.Rows.Insert(r + 1)
            For Each c In FlexGridWare.Cols
                newRow(c.Index) = FlexGridWare.Rows(r)(c.Index)
            Next
            '刷新应付款
            RefreshShouldMoney()
        End If
    End Sub

End Class
