' Drives a purchase-in (采购单) form that either creates a new purchase order or edits an existing
' one chosen through isEditingID. Wares picked from a category list, typed by ID or made in a
' new-ware dialog land in a grid whose columns 1 to 8 hold ID, name, unit, material, spec,
' quantity, price and money. RefreshShouldMoney recomputes the order total into TxtShouldMoney
' after every grid change. On save, the supplier, order header, detail rows and the should-pay and
' actual-pay money records are built from the form and written through the BLL objects. Stock is
' also posted when the parameter UseAutoStock is set.
Imports MELSALIN
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Threading
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class FrmWareIn

#Region "公共变量"
    ''' <summary>
    ''' Form-wide business objects, created once with the form and reused by load, validation and
    ''' save.
    ''' </summary>
    Private MyBllWareIn As BLL.WareIn = New BLL.WareIn                      '采购单业务层
    Private MyBllProvide As BLL.Provide = New BLL.Provide                   '供应商业务层
    Private MyBllParameter As BLL.Parameter = New BLL.Parameter             '系统参数业务层
    ''' <summary>
    ''' Set only by the 新建 button on CboProvide; when True, saving adds a supplier built from the
    ''' text boxes instead of updating the selected one.
    ''' </summary>
    Private IsNewProvide As Boolean = False                         '是否新建供应商

    ''' <summary>
    ''' 进行添加或编辑的是否是添加操作
    ''' </summary>
    ''' <remarks></remarks>
    Public isAdding As Boolean = True
    ''' <summary>
    ''' 进行添加或编辑的是否是编辑操作
    ''' </summary>
    ''' <remarks></remarks>
    Public isEditing As Boolean = False
    ''' <summary>
    ''' 进行添加或编辑的采购单号
    ''' </summary>
    ''' <remarks></remarks>
    Public isEditingID As String = ""
#End Region

#Region "窗体初始化"
    Private Sub FrmWareIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An image list 1 pixel wide and 18 pixels tall sets the ListView row height to 18 pixels
        ' without showing any icon.
        Dim MyImageList As New ImageList
        MyImageList.ImageSize = New Size(1, 18)
        ListViewWare.SmallImageList = MyImageList
        ' Proposes the next order number; ValidateData may replace it if that number is already
        ' taken when adding.
        TxtEventID.Text = MyBllParameter.GetMaxId("WareInMaxID")  '获取采购单号
        CboWareType.CatalogID = "0"                      '初始化商品类别，并显示所有商品到上面部分
        ' Catalog "0" is the value FillListView treats as "all wares", so the list starts
        ' unfiltered.
        FillListView("0")                                '初始化添加商品部分的下面部分
        ' Suppliers are sorted by name so the lookup popup lists them alphabetically while
        ' ProvideID stays the stored value.
        Dim MyDataView As DataView = MyBllProvide.GetAllList().Tables(0).DefaultView    '定义默认视图
        MyDataView.Sort = "ProvideName"
        With CboProvide.Properties
            .Columns.Clear()
            .DataSource = MyDataView                                              '设定数据源
            ' The ID column has width 0, so the popup effectively shows only the name.
            .Columns.Add(New LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = SearchMode.AutoFilter
        End With
        RefreshPayType()
        RefreshEventMan()
        ' Runs after the supplier lookup and the pay-type and buyer lists are filled, so the
        ' stored supplier ID and texts have something to match; supplier and order number are then
        ' locked because save in edit mode reads them back unchanged.
        If isEditing Then
            EditingFillInf()
            CboProvide.Enabled = False
            TxtEventID.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 如果是正在编辑的采购单，则显示要编辑的数据
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EditingFillInf()
        ' Loads the stored header; setting CboProvide.EditValue raises EditValueChanged, which
        ' fills the supplier detail boxes.
        Dim model As Model.WareIn = MyBllWareIn.GetModel(isEditingID.Trim())
        With model
            CboProvide.EditValue = .ProvideID.Trim
            TxtEventID.Text = .OrderID.Trim
            DateEvent.Value = .OrderDate
            TxtEventMan.Text = .OrderMan.Trim
            TxtShouldMoney.Text = .ShouldMoney
            TxtFactMoney.Text = .FirstMoney
            DatePay.Value = .MoneyDate
            TxtPayMan.Text = .PayMoneyMan.Trim
            TxtReceiptMan.Text = .ReceiptMoneyMan.Trim
            CboPayType.Text = .PayType.Trim
            TxtTicketID.Text = .PayTicketID.Trim
            TxtEventRemark.Text = .Remark.Trim
            RadioYes.Checked = .WhetherOver
            RadioNo.Checked = (Not .WhetherOver)
        End With
        ' Single quotes in the order ID are doubled before the ID goes into the filter text.
        Dim dtDetail As DataTable = (New BLL.WareInDetail).GetList("OrderID='" & Replace(isEditingID.Trim, "'", "''") & "'").Tables(0)
        ' Count 1 keeps only header row 0, dropping any rows left over before the stored detail
        ' lines are loaded.
        FlexGridWare.Rows.Count = 1
        For Each dr As DataRow In dtDetail.Rows
            Dim str As String = ""
            ' Each line begins with a tab, leaving column 0 empty so the eight fields land in
            ' columns 1 to 8.
            str &= Chr(9) & String.Format("{0}", dr("WareID").ToString().Trim()) '商品编号
            str &= Chr(9) & String.Format("{0}", dr("WareName").ToString().Trim()) '商品名称
            str &= Chr(9) & String.Format("{0}", dr("Unit").ToString().Trim()) '单位
            str &= Chr(9) & String.Format("{0}", dr("Material").ToString().Trim()) '牌号
            str &= Chr(9) & String.Format("{0}", dr("Spec").ToString().Trim()) '规格
            str &= Chr(9) & String.Format("{0}", dr("Amount").ToString().Trim()) '数量
            str &= Chr(9) & String.Format("{0}", Format(dr("Price"), "0.00")) '单价
            ' Money is recomputed as price times amount rather than read from storage, e.g. price
            ' 2.5 and amount 4 give "10.00".
            str &= Chr(9) & String.Format("{0}", Format(dr("Price") * dr("Amount"), "0.00")) '金额
            FlexGridWare.AddItem(str)
        Next
    End Sub
#End Region

#Region "供应商信息"
    ''' <summary>
    ''' 当单击新建按钮时触发
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CboProvide_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboProvide.ButtonClick
        ' Only the button captioned 新建 switches to new-supplier mode; other buttons on the lookup
        ' do nothing here.
        If e.Button.Caption = "新建" Then
            IsNewProvide = True
            ClearText()
            EnableText()
            CboProvide.Text = ""
            ' The lookup is cleared and disabled so the typed supplier fields, not a selection,
            ' are what BtnSave uses.
            CboProvide.Enabled = False
            TxtName.Focus()
        End If
    End Sub

    Private Sub CboProvide_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboProvide.EditValueChanged
        Dim strProvideId As String = ""
        ' A null EditValue is treated like an empty ID, which clears the supplier boxes below.
        If CboProvide.EditValue IsNot Nothing Then strProvideId = CboProvide.EditValue.ToString()
        ' Exists is checked before GetModel so an ID that no longer matches a supplier clears the
        ' boxes instead of loading a model.
        If strProvideId <> "" AndAlso MyBllProvide.Exists(strProvideId) Then
            Dim model As Model.Provide = MyBllProvide.GetModel(strProvideId)
            With model
                TxtName.Text = .ProvideName.Trim
                TxtLinkMan.Text = .LinkMan.Trim
                TxtPhone.Text = .Phone.Trim
                TxtFax.Text = .Fax.Trim
                TxtMobile.Text = .Mobile.Trim
                TxtAddress.Text = .Address.Trim
                TxtRemark.Text = .Remark.Trim
            End With
        Else
            ' Reached both when nothing is selected and when the selected ID is not found.
            ClearText()
        End If
    End Sub

    Private Sub ClearText()
        TxtName.Text = ""
        TxtLinkMan.Text = ""
        TxtPhone.Text = ""
        TxtFax.Text = ""
        TxtMobile.Text = ""
        TxtAddress.Text = ""
        TxtRemark.Text = ""
    End Sub

    Private Sub EnableText()
        TxtName.Enabled = True
        TxtLinkMan.Enabled = True
        TxtPhone.Enabled = True
        TxtFax.Enabled = True
        TxtMobile.Enabled = True
        TxtAddress.Enabled = True
        TxtRemark.Enabled = True
    End Sub
#End Region

#Region "商品类别"
    ''' <summary>
    ''' 当选择商品类别后重载ListView里面的数据
    ''' </summary>
    ''' <param name="OldCatalogID"></param>
    ''' <param name="NewCatalogID"></param>
    ''' <remarks></remarks>
    Private Sub CboWareType_CatalogIDChange(ByVal OldCatalogID As String, ByVal NewCatalogID As String) Handles CboWareType.CatalogIDChange
        FillListView(NewCatalogID)
    End Sub

    ''' <summary>
    ''' Fills the upper ware list with six columns (ID, name, unit, material, spec, price) that
    ''' AddWareToFlexGridWare later reads by sub-item index 0 to 5.
    ''' </summary>
    Private Sub FillListView(ByVal CatelogID As String)
        On Error GoTo FillError
        Dim MyBllWare As New BLL.Ware
        Dim MyDominWare As DataTable
        ' "0" means every ware; any other value filters on Ware.[CatalogID], with single quotes
        ' doubled in the filter text.
        If CatelogID = "0" Then
            MyDominWare = MyBllWare.GetAllList().Tables(0)
        Else
            MyDominWare = MyBllWare.GetList("Ware.[CatalogID] = '" & Replace(CatelogID, "'", "''") & "'").Tables(0)
        End If
        Dim ms As ListViewItem = New ListViewItem

        ListViewWare.Items.Clear()
        For Each row As DataRow In MyDominWare.Rows
            ' Dim str(5) gives six elements, indexes 0 to 5, one per list column.
            Dim str(5) As String
            str(0) = row("WareID").ToString().Trim()
            str(1) = row("WareName").ToString().Trim()
            str(2) = row("Unit").ToString().Trim()
            str(3) = row("Material").ToString().Trim()
            str(4) = row("Spec").ToString().Trim()
            ' Price is stored as text with two decimals, e.g. 3 becomes "3.00", and is copied as
            ' text into the grid.
            str(5) = Format(row("Price"), "0.00")
            ms = New ListViewItem(str)
            ListViewWare.Items.Add(ms)
        Next
        Exit Sub
' Any failure while querying or filling shows the error text and leaves the list in whatever state
' it reached.
FillError:
        MsgBox("出错了！ 错误描述：" & Err.Description, MsgBoxStyle.Critical, "未知错误")
    End Sub
#End Region

#Region "listview"
    ''' <summary>
    ''' listview中右键
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseClick
        ' The menu only opens when the right click lands on an item; clicks on empty space are
        ' ignored.
        Dim Mylvi As ListViewItem = DirectCast(sender, System.Windows.Forms.ListView).GetItemAt(e.X, e.Y)
        If e.Button = MouseButtons.Right AndAlso Not Mylvi Is Nothing Then
            ContextMenuListview.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' 查看flexGrid中是否已经存在指定商品，返回该商品行数，如果没有，返回0
    ''' </summary>
    ''' <param name="WareID">要查找的商品编号</param>
    ''' <returns>如果有，返回商品所在行数，如果没有，返回0</returns>
    ''' <remarks></remarks>
    Private Function ExistWareRow(ByVal WareID As String)
        ' Row 0 is the header, so the search starts at row 1 and compares the trimmed ID in column
        ' 1.
        Dim i As Integer
        For i = 1 To FlexGridWare.Rows.Count - 1
            If FlexGridWare(i, 1).ToString().Trim = WareID Then Exit For
        Next
        ' If no row matches, the For loop leaves i one past the last row, e.g. 3 data rows (Count
        ' 4) end with i = 4, so 0 is returned; a match at row 2 exits with i = 2.
        If i < FlexGridWare.Rows.Count Then
            Return i
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' 把一个商品添加到已添加商品列表中
    ''' </summary>
    ''' <param name="CurListViewItem">要添加的商品</param>
    ''' <remarks></remarks>
    Private Sub AddWareToFlexGridWare(ByRef CurListViewItem As ListViewItem)
        ' A null item is ignored, so callers may pass GetItemAt results directly.
        If Not CurListViewItem Is Nothing Then
            Dim WareID As String = CurListViewItem.Text.Trim
            Dim RowIndex As Integer = ExistWareRow(WareID)
            ' An already listed ware is never added twice; its quantity goes up by one instead.
            If RowIndex > 0 Then
                '如果灵务已存在，增加数量并重算金额
                FlexGridWare(RowIndex, 6) = Val(FlexGridWare(RowIndex, 6).ToString()) + 1
                ' Money is quantity times price, e.g. quantity 3 and price 2.50 give "7.50".
                FlexGridWare(RowIndex, 8) = Format(Val(FlexGridWare(RowIndex, 6).ToString()) * Val(FlexGridWare(RowIndex, 7).ToString()), "0.00")
                ' Moves the grid's current row to the affected line so it is the one highlighted.
                FlexGridWare.Row = RowIndex
            Else
                ' A new line starts at quantity 1, so the money column is just the list price.
                Dim str1 As String = ""
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.Text) '商品编号
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.SubItems(1).Text) '商品名称
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.SubItems(2).Text) '单位
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.SubItems(3).Text) '牌号
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.SubItems(4).Text) '规格
                str1 &= Chr(9) & String.Format("{0}", "1")  '数量
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.SubItems(5).Text) '单价
                str1 &= Chr(9) & String.Format("{0}", CurListViewItem.SubItems(5).Text) '金额
                FlexGridWare.AddItem(str1)
                ' The newly added last row becomes current, which the delete and copy commands
                ' then act on.
                FlexGridWare.Row = FlexGridWare.Rows.Count - 1
            End If
            ' Every path that changes quantities or rows ends with this, keeping TxtShouldMoney
            ' equal to the grid total.
            RefreshShouldMoney()
        End If
    End Sub

    ''' <summary>
    ''' 添加商品入库列表，回车可以添加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ToolTxtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolTxtID.KeyPress
        ' Only the Enter key (code 13) triggers a lookup; other keys type normally.
        If Asc(e.KeyChar) = 13 Then
            Dim WareID As String = ToolTxtID.Text.Trim
            Dim MybllWare As New BLL.Ware
            Dim MyModelWare As New Model.Ware
            If WareID <> "" Then
                ' The ware is looked up in the database, so any existing ID works, not only ones
                ' shown in the current category.
                If MybllWare.Exists(WareID) Then
                    MyModelWare = MybllWare.GetModel(WareID)
                    Dim RowIndex As Integer = ExistWareRow(MyModelWare.WareID)
                    ' Same merge rule as AddWareToFlexGridWare: an ID already in the grid gets its
                    ' quantity raised by one instead of a new row.
                    If RowIndex > 0 Then
                        '如果灵务已存在，增加数量并重算金额
                        FlexGridWare(RowIndex, 6) = Val(FlexGridWare(RowIndex, 6).ToString()) + 1
                        FlexGridWare(RowIndex, 8) = Format(Val(FlexGridWare(RowIndex, 6).ToString()) * Val(FlexGridWare(RowIndex, 7).ToString()), "0.00")
                    Else
                        Dim str1 As String = ""
                        str1 &= Chr(9) & String.Format("{0}", MyModelWare.WareID.Trim)       '商品编号
                        str1 &= Chr(9) & String.Format("{0}", MyModelWare.WareName.Trim)  '商品名称
                        str1 &= Chr(9) & String.Format("{0}", MyModelWare.Unit.Trim)      '单位
                        str1 &= Chr(9) & String.Format("{0}", MyModelWare.Material.Trim)      '牌号
                        str1 &= Chr(9) & String.Format("{0}", MyModelWare.Spec.Trim)      '规格
                        str1 &= Chr(9) & String.Format("{0}", "1")      '数量
                        str1 &= Chr(9) & String.Format("{0}", Format(MyModelWare.Price, "0.00"))        '单价
                        str1 &= Chr(9) & String.Format("{0}", Format(MyModelWare.Price, "0.00"))        '金额
                        FlexGridWare.AddItem(str1)     '添加单行商品
                    End If
                    RefreshShouldMoney()
                Else
                    ' The text is selected so the next keystrokes replace the wrong ID.
                    MsgBox("你输入的商品编号不存在，请重新输入!", MsgBoxStyle.Exclamation, "提示")
                    ToolTxtID.SelectAll()
                End If
            End If
        End If
    End Sub

    Private Sub ListViewWare_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListViewWare.MouseDoubleClick
        ' Double-clicking an item adds it (or raises its quantity) the same way as the context
        ' menu.
        Dim Mylvi As ListViewItem = DirectCast(sender, ListView).GetItemAt(e.X, e.Y)
        If Not Mylvi Is Nothing Then
            AddWareToFlexGridWare(Mylvi)
        End If
    End Sub

    ''' <summary>
    ''' 如果是单击右键菜单里面的添加，可以一次添加多个商品
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Menu添加到_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu添加到.Click, ToolAdd.Click
        ' Handles both the menu entry and the toolbar button; each selected item goes through the
        ' same merge-or-add rule.
        Dim MyLVI As ListViewItem
        For Each MyLVI In ListViewWare.SelectedItems
            AddWareToFlexGridWare(MyLVI)
        Next
    End Sub
#End Region

#Region "FlexGridWare"
    ''' <summary>
    ''' 右键菜单打开的时候只有数据行大于0时才可用
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ContextMenuFlexGridWare_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuFlexGridWare.Opening
        ' Row is below 1 when the header or nothing is current, so there is no data row to delete.
        If FlexGridWare.Row < 1 Then
            删除本行DToolStripMenuItem.Enabled = False
        Else
            删除本行DToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub 删除本行DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除本行DToolStripMenuItem.Click, Tool删除.Click
        ' Same guard as the menu's Opening check, because the toolbar button reaches this handler
        ' without that check.
        If FlexGridWare.Row > 0 Then
            ' Any open cell editor is committed before the row is removed, then the total is
            ' recomputed without that row.
            FlexGridWare.FinishEditing()
            FlexGridWare.Rows.Remove(FlexGridWare.Row) '删除行
            RefreshShouldMoney()
        End If
    End Sub

    ''' <summary>
    ''' 打开新建商品窗体
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Men新建商品_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu新建商品.Click, Tool新建.Click
        ' A row is added only when the dialog returns OK; its NewMdlWare supplies the fields, with
        ' quantity 1 and money equal to price.
        Dim MyNewWareForm As New FrmNewWare()
        If MyNewWareForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '把新建的商品添加到采购列表
            Dim str1 As String = ""
            str1 &= Chr(9) & String.Format("{0}", MyNewWareForm.NewMdlWare.WareID.Trim)
            str1 &= Chr(9) & String.Format("{0}", MyNewWareForm.NewMdlWare.WareName.Trim)
            str1 &= Chr(9) & String.Format("{0}", MyNewWareForm.NewMdlWare.Unit.Trim)
            str1 &= Chr(9) & String.Format("{0}", MyNewWareForm.NewMdlWare.Material.Trim)
            str1 &= Chr(9) & String.Format("{0}", MyNewWareForm.NewMdlWare.Spec.Trim)
            str1 &= Chr(9) & String.Format("{0}", "1")
            str1 &= Chr(9) & String.Format("{0}", Format(MyNewWareForm.NewMdlWare.Price, "0.00"))
            str1 &= Chr(9) & String.Format("{0}", Format(MyNewWareForm.NewMdlWare.Price, "0.00"))
            FlexGridWare.AddItem(str1)
            RefreshShouldMoney()
        End If
    End Sub

    Private Sub FlexGridWare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        ' Pressing the mouse makes the row under it current, at column 1.
        FlexGridWare.Select(FlexGridWare.MouseRow, 1)
    End Sub

    Private Sub FlexGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseDown
        FlexGridWare.Select(FlexGridWare.MouseRow, 1)
    End Sub

    ''' <summary>
    ''' 鼠标点击单元格时开始编辑
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FlexGridWare_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGridWare.MouseUp
        On Error Resume Next
        ' Only data rows and columns after 3 (spec, quantity, price, money) start an editor, and
        ' only when both the grid and that column allow editing; On Error Resume Next swallows any
        ' failure here.
        If FlexGridWare.MouseRow > 0 AndAlso FlexGridWare.MouseCol > 3 AndAlso FlexGridWare.AllowEditing Then
            FlexGridWare.Col = FlexGridWare.MouseCol
            If FlexGridWare.Cols(FlexGridWare.MouseCol).AllowEditing Then
                FlexGridWare.StartEditing()      '允许编辑 
            End If
        End If
    End Sub

    ''' <summary>
    ''' 只有在数量、单价、折扣发生变化时才会触发本事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FlexGridWare_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles FlexGridWare.AfterEdit
        ' Editing money (column 8) derives the price from it; editing any other column
        ' recalculates money from quantity and price.
        If e.Col = 8 Then
            ' Price = money / quantity, e.g. money 10 and quantity 4 give "2.50"; when quantity is
            ' 0 the price is left unchanged to avoid dividing by zero.
            If Val(FlexGridWare(e.Row, 6).ToString()) <> 0 Then FlexGridWare(e.Row, 7) = Format(Val(FlexGridWare(e.Row, 8).ToString()) / Val(FlexGridWare(e.Row, 6).ToString()), "0.00")
        Else
            ' Money = quantity × price, e.g. 3 × 2.50 gives "7.50".
            FlexGridWare(e.Row, 8) = Format(Val(FlexGridWare(e.Row, 6).ToString()) * Val(FlexGridWare(e.Row, 7).ToString()), "0.00")
        End If
        RefreshShouldMoney()
    End Sub

    ''' <summary>
    ''' 保存
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' Nothing is read or written unless supplier, order number and at least one grid row pass
        ' the checks.
        If Not ValidateData() Then
            Exit Sub
        End If
        Dim MybllWareInSave As New BLL.WareIn
        Dim MybllWareInDetail As New BLL.WareInDetail
        Dim MybllProvideMoney As New BLL.ProvideMoney
        Dim MymdlParameter As Model.Parameter                                    '系统参数
        Dim MymdlProvide As New Model.Provide                                    '供应商
        Dim MymdlWareIn As New Model.WareIn                                     '入库主单
        Dim MymdlWareInDetailCollection As New Collection                      '入库详细单集合
        Dim MymdlWareInDetail As Model.WareInDetail                                        '入库详细单
        Dim MymdlPayShould As New Model.ProvideMoney                                 '应付款
        Dim MymdlPayFact As New Model.ProvideMoney                                    '实付款
        ' Checked by name up front so a new supplier whose name already exists can be rejected
        ' before any write.
        Dim IsExistForProvideName As Boolean = MyBllProvide.ExistsName(TxtName.Text.Trim)  '记录供应商是否存在
        ''#####################################################################################
        ''控制变量，是否有软件控制帐税分离，
        '如果有软件控制帐税分离，则公式为（应付款=上期的应付款+每次采购的应付款，

        '那么，修改此采购单的金额或者删除时， 如果本月（这是过去时，是数据输入当月，如果修改的是过去月的内容，那么，

        '判断的时间依据是数据添加当月）已经有了实际付款记录，则不能修改或删除
        ''如果是软件实际控制帐钱账物，则公式为（应爱付款=总进货-退货总金额-付款总额）
        '如果没有软件控制帐税分离，那么是采购单保存后，跟供应商的应付款应该增加，但是付款单保存后不需要增加应付款，

        '但是付款单保存后的付钱金额应该计入采购单的实付金额
        ''#####################################################################################

        Dim ShouldPay As Decimal = 0

        ' ShouldPay stays 0 for a new supplier and holds the supplier's previous payable
        ' otherwise; it is used for the rollback below and as ComeAndGoShouldMoney when adding.
        If IsNewProvide Then
            '如果是添加供应商，首先判断供应商单位名称是否已存在
            If IsExistForProvideName Then
                MsgBox("保存失败，供应商名称已经存在，供应商名称不能重复！", MsgBoxStyle.Exclamation, "警告")
                TxtName.Focus()
                Exit Sub
            Else
                With MymdlProvide
                    .ProvideID = MyBllProvide.GetMaxId()
                    .ProvideName = TxtName.Text.Trim
                    .LinkMan = TxtLinkMan.Text.Trim
                    .Phone = TxtPhone.Text.Trim
                    .Fax = TxtFax.Text.Trim
                    .Mobile = TxtMobile.Text.Trim
                    .Address = TxtAddress.Text
                    .Remark = TxtRemark.Text
                    ' A new supplier starts owing the order total less the amount paid now, e.g.
                    ' 1200 − 200 = 800.
                    .ShouldPay = Val(TxtShouldMoney.Text) - Val(TxtFactMoney.Text)
                End With
            End If
        Else
            ' The selected supplier's payable grows by this order's unpaid part, e.g. previous 500
            ' plus (1200 − 200) gives 1500; in edit mode this value is replaced further down.
            MymdlProvide = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim)
            ShouldPay = MymdlProvide.ShouldPay                   '此供应商以前的应付款是多少
            With MymdlProvide
                .ShouldPay += (Val(TxtShouldMoney.Text) - Val(TxtFactMoney.Text))         '供应商的应付款，如果是首次付款，那么这个公司的应付款应该为采购金额-实付金额
            End With
        End If

        With MymdlWareIn
            .OrderID = TxtEventID.Text.Trim
            .ProvideID = MymdlProvide.ProvideID.Trim
            .OrderDate = DateEvent.Value.Date
            .OrderMan = TxtEventMan.Text.Trim
            .ShouldMoney = Val(TxtShouldMoney.Text.Trim)
            .FirstMoney = Val(TxtFactMoney.Text.Trim)
            .MoneyDate = DatePay.Value.Date
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .Remark = TxtEventRemark.Text.Trim
            .WhetherOver = RadioYes.Checked
            ' When adding, the "previous payable" stored with the order depends on the resource
            ' string BlnAccountConfusion being exactly "True".
            If isAdding Then
                '如果是软件控制的帐税分离则有一个上期应爱付款（不包含本月新增的应该付款），如果软硬件不相互控制，则没有
                If My.Resources.BlnAccountConfusion = "True" Then
                    '如果是软硬件帐税相互控制
                    .ComeAndGoShouldMoney = Format(MyBllProvide.GetShouldPay(MymdlProvide.ProvideName.Trim), "0.00")
                Else
                    '如果未采用软硬件帐税相互控制，则保存上期应爱付款
                    .ComeAndGoShouldMoney = ShouldPay.ToString("0.00")
                End If
            Else
                ' When editing, the previous payable recorded when the order was first saved is
                ' kept unchanged.
                .ComeAndGoShouldMoney = MybllWareInSave.GetModel(.OrderID).ComeAndGoShouldMoney
            End If
        End With

        Dim MymdsModelAdd As New List(Of Model.WareInDetail)
        Dim IntRowIndex As Integer = 0
        ' Every grid data row becomes one detail model; the same objects go into both the keyed
        ' Collection and the list passed to the stock object.
        For IntRowIndex = 1 To FlexGridWare.Rows.Count - 1      '更新入库单详细单
            MymdlWareInDetail = New Model.WareInDetail
            With MymdlWareInDetail
                ' Each detail ID is the value GetMaxId returns on that pass plus the row index,
                ' e.g. 100 on the pass for row 2 gives "102".
                .ID = (CLng(MybllWareInDetail.GetMaxId) + IntRowIndex).ToString
                .OrderID = MymdlWareIn.OrderID.Trim
                .WareID = FlexGridWare(IntRowIndex, 1).ToString().Trim
                .WareName = FlexGridWare(IntRowIndex, 2).ToString().Trim
                .Unit = FlexGridWare(IntRowIndex, 3).ToString().Trim
                .Material = FlexGridWare(IntRowIndex, 4).ToString().Trim
                .Spec = FlexGridWare(IntRowIndex, 5).ToString().Trim
                .Amount = Val(FlexGridWare(IntRowIndex, 6).ToString().Trim)
                .Price = Val(FlexGridWare(IntRowIndex, 7).ToString().Trim)
            End With
            Threading.Thread.Sleep(10)                   '延迟避免产生同样的ID
            ' The Collection is keyed by detail ID, so two rows ending up with the same ID would
            ' make Add throw before anything is saved.
            MymdlWareInDetailCollection.Add(MymdlWareInDetail, MymdlWareInDetail.ID, Nothing, Nothing)
            MymdsModelAdd.Add(MymdlWareInDetail)
        Next

        With MymdlPayShould                        '更新应付款
            ' The should-pay record (OrderType 0) carries the full order total dated on the order
            ' date; the actual-pay record (OrderType 1) carries the amount paid now.
            .ID = MybllProvideMoney.GetMaxID
            .OrderID = MymdlWareIn.OrderID.Trim
            .ProvideID = MymdlWareIn.ProvideID.Trim
            .MoneyDate = MymdlWareIn.OrderDate                   '应付款的日期为采购单的日期
            .PayMoneyMan = ""
            .ReceiptMoneyMan = ""
            .Money = Val(TxtShouldMoney.Text.Trim)
            .PayType = ""
            .PayTicketID = ""
            .OrderType = 0
            .ParentOrderID = MymdlWareIn.OrderID.Trim               '采购单号
            .Remark = "采购订单""" & MymdlWareIn.OrderID.Trim & """的应付款"
            .ComeAndGoShouldMoney = MymdlWareIn.ComeAndGoShouldMoney
        End With

        With MymdlPayFact                '更新实付款
            ' One more than GetMaxID, so that when both calls return the same value the two money
            ' records still get distinct IDs.
            .ID = (CLng(MybllProvideMoney.GetMaxID) + 1).ToString
            ' The actual-pay record gets its own order number, which is also written back as
            ' WareInPayMaxID.
            .OrderID = MyBllParameter.GetMaxId("WareInPayMaxID").Trim
            .ProvideID = MymdlWareIn.ProvideID.Trim
            .MoneyDate = MymdlWareIn.MoneyDate
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .Money = Val(TxtFactMoney.Text.Trim)
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .OrderType = 1
            .ParentOrderID = MymdlWareIn.OrderID.Trim
            .Remark = "采购订单""" & MymdlWareIn.OrderID.Trim & """的实付款"
            .ComeAndGoShouldMoney = MymdlWareIn.ComeAndGoShouldMoney
        End With

        ' The parameter record is only written in the adding branch; in edit mode these values are
        ' built but not saved.
        MymdlParameter = MyBllParameter.GetModel                      '更新采购单号和实付款单号
        With MymdlParameter
            .WareInMaxID = MyBllParameter.GetMaxId("WareInMaxID")
            .WareInPayMaxID = MymdlPayFact.OrderID.Trim
        End With

        ' Any exception from the writes below is shown in a message box and the form stays open.
        Try
            If isAdding Then      '添加时插入记录
                If IsNewProvide Then                              '更新供应商
                    MyBllProvide.Add(MymdlProvide)
                Else
                    MyBllProvide.Update(MymdlProvide)
                End If
                ' If adding the order, details, money records or parameters fails, the supplier's
                ' payable is set back to its value before this save and the error is re-thrown to
                ' the outer handler.
                Try
                    MybllWareInSave.Add(MymdlWareIn)                         '添加入库主单
                    Dim MymdlWareInDetailAdd As New Model.WareInDetail
                    For Each MymdlWareInDetailAdd In MymdlWareInDetailCollection     '添加入库单详细单
                        MybllWareInDetail.Add(MymdlWareInDetailAdd)
                    Next
                    MybllProvideMoney.Add(MymdlPayShould)
                    MybllProvideMoney.Add(MymdlPayFact)
                    MyBllParameter.Update(MymdlParameter)                           '更新采购单号和实付款单号
                Catch
                    ' For a new supplier ShouldPay is 0, so the just-added supplier is updated to
                    ' owe nothing.
                    MymdlProvide.ShouldPay = ShouldPay
                    MyBllProvide.Update(MymdlProvide)
                    Throw
                End Try

                ' Stock is posted only after the order and its details have been written without
                ' error.
                If MymdlParameter.UseAutoStock Then               '是否更新灵务库存
                    Dim MybllStockWareIn As New BLL.StockWareIn
                    MybllStockWareIn.Add(MymdlWareIn, MymdsModelAdd)
                End If

            ElseIf isEditing Then                                             '更新时更新记录
                ' The stored order and its two money records are read before anything is
                ' overwritten, because the old totals are needed for the payable adjustment.
                Dim MymdlWareInCurrent As Model.WareIn = MybllWareInSave.GetModel(isEditingID.Trim)
                Dim MymdlPayPreShould As Model.ProvideMoney = MybllProvideMoney.GetShouldPayModel(isEditingID.Trim, False)
                Dim MymdlPayPreFact As Model.ProvideMoney = MybllProvideMoney.GetFirstPayModel(isEditingID.Trim, False)

                ' The payable is read fresh from the database rather than from MymdlProvide, which
                ' already had this order's amounts added once above.
                Dim PreShould As Decimal = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim).ShouldPay '原来的应付款
                Dim PreWareMoney As Decimal = MymdlWareInCurrent.ShouldMoney  '原来的商品金额
                Dim PreFirstMoney As Decimal = MymdlWareInCurrent.FirstMoney  '原来的实付款
                With MymdlProvide
                    ' Removes the old order's unpaid part and adds the new one, e.g. payable 1500,
                    ' old 1200/200, new 1000/200: 1500 + 800 − 1000 = 1300.
                    .ShouldPay = PreShould + (Val(TxtShouldMoney.Text) - Val(TxtFactMoney.Text) - (PreWareMoney - PreFirstMoney))
                End With

                MyBllProvide.Update(MymdlProvide)                               '更新供应商信息
                MybllWareInSave.Update(MymdlWareIn)                             '更新入库主单
                Dim MymdlWareInDetailUpdate As New Model.WareInDetail
                ' Old detail lines are deleted and all current grid rows re-added, so removed grid
                ' rows disappear from the order.
                MybllWareInDetail.DeleteOrder(MymdlWareIn.OrderID.Trim)
                For Each MymdlWareInDetailUpdate In MymdlWareInDetailCollection         '更新入库单详细单
                    MybllWareInDetail.Add(MymdlWareInDetailUpdate)
                Next

                ' The rebuilt money records take the IDs and order numbers of the existing ones so
                ' Update overwrites them instead of creating new ones.
                With MymdlPayShould
                    .OrderID = MymdlPayPreShould.OrderID
                    .ID = MymdlPayPreShould.ID
                End With
                With MymdlPayFact
                    .OrderID = MymdlPayPreFact.OrderID
                    .ID = MymdlPayPreFact.ID
                End With
                MybllProvideMoney.Update(MymdlPayShould)               '更新应付款
                MybllProvideMoney.Update(MymdlPayFact)                '更新实付款

                ' The stock update receives the full new detail list for this order.
                If MymdlParameter.UseAutoStock Then               '是否更新灵务库存
                    Dim MybllStockWareIn As New BLL.StockWareIn
                    MybllStockWareIn.Update(MymdlWareIn, MymdsModelAdd)
                End If

            End If


            MsgBox("操作成功!", MsgBoxStyle.Information, "成功")
            ' Reports are shown only after every write has succeeded; the pay slip is printed only
            ' when something was actually paid.
            If ChkPrintWareIn.Checked Then   '打印采购单
                Dim rpt As New RptWareInOut
                rpt.OrderID = MymdlWareIn.OrderID.Trim
                rpt.OrderType = RptWareInOut.OrderTypeEnum.WareIn
                rpt.ShowPreview()
            End If
            If ChkPrintPayMoney.Checked AndAlso Val(TxtFactMoney.Text) > 0 Then     '打印付款单
                Dim rpt As New RptMoneyInOut
                rpt.OrderID = MymdlPayFact.OrderID.Trim
                rpt.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInPay
                rpt.ShowPreview()
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub

    ''' <summary>
    ''' 保存前的数据验证
    ''' </summary>
    ''' <returns>返回是否验证通过</returns>
    ''' <remarks></remarks>
    Private Function ValidateData() As Boolean
        ' The result stays False unless every check below passes and the final Return True is
        ' reached.
        ValidateData = False
        If IsNewProvide Then
            If TxtName.Text.Trim = "" Then
                MsgBox("供应商名称不能为空，请输入供应商名称！", MsgBoxStyle.Exclamation, "警告")
                TxtName.SelectAll()
                Exit Function
            End If
        Else
            If CboProvide.EditValue Is Nothing OrElse CboProvide.EditValue.ToString.Trim = "" Then
                MsgBox("供应商名称不能为空，请首先选择供应商，如果供应商不存在，请新建供应商！", MsgBoxStyle.Exclamation, "警告")
                CboProvide.SelectAll()
                Exit Function
            End If
        End If
        If TxtEventID.Text.Trim = "" Then
            MsgBox("采购单号不能为空，请输入采购单号！", MsgBoxStyle.Exclamation, "警告")
            TxtEventID.SelectAll()
            TxtEventID.Focus()
            Exit Function
        End If
        ' For a new order only, a taken number can be swapped for a freshly generated one;
        ' answering No leaves the user on the number field and stops the save.
        If isAdding AndAlso MyBllWareIn.Exists(TxtEventID.Text.Trim) Then   '如果是添加时
            If MsgBox("采购单号已经存在，要自动改变采购单号吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "询问") = MsgBoxResult.Yes Then
                TxtEventID.Text = MyBllParameter.GetMaxId("WareInMaxID")
            Else
                TxtEventID.SelectAll()
                TxtEventID.Focus()
                Exit Function
            End If
        End If
        ' Count 1 means only the header row exists, i.e. no wares.
        If FlexGridWare.Rows.Count <= 1 Then
            MsgBox("采购商品列表不能为空，请先在商品列表中添加商品！", MsgBoxStyle.Exclamation, "警告")
            Exit Function
        End If
        Return True
    End Function

    ''' <summary>
    ''' 计算总金额
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshShouldMoney()
        Dim intRow As Integer = 0
        Dim decMoney As Decimal = 0
        ' The total sums quantity × price per row rather than the money column, e.g. rows 2 × 3.00
        ' and 1 × 4.50 give "10.50".
        For intRow = 1 To FlexGridWare.Rows.Count - 1
            decMoney += Val(FlexGridWare(intRow, 6).ToString()) * Val(FlexGridWare(intRow, 7))
        Next
        TxtShouldMoney.Text = Format(decMoney, "0.00")
    End Sub

    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtShouldMoney.KeyPress, TxtFactMoney.KeyPress
        ' Only digits, "." and Backspace (code 8) get through; any other key is replaced by
        ' ChrW(0) so it inserts nothing.
        If Not Char.IsNumber(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
#End Region

#Region "结算方式和采购人"
    ''' <summary>
    ''' 结算方式
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CboPayType_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        Dim strTitle As String
        strTitle = e.Button.Caption
        Select Case strTitle
            Case "刷新"
                RefreshPayType()
            Case "新建"
                ' The pay-type list is reloaded only if the new-pay-type dialog returns OK.
                If My.Forms.FrmPayType.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    RefreshPayType()
                End If
        End Select
    End Sub

    Private Sub RefreshPayType()
        Dim MybllPayType As New BLL.PayType                         '支付方式业务层
        Dim MydtPayType As DataTable = MybllPayType.GetAllList().Tables(0)
        With CboPayType.Properties
            ' The list is cleared first so repeated refreshes do not duplicate names.
            .Items.Clear()
            For Each dr As DataRow In MydtPayType.Rows
                .Items.Add(dr("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub

    Private Sub TxtEventMan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles TxtEventMan.ButtonClick
        Dim strTitle As String
        strTitle = e.Button.Caption
        Select Case strTitle
            Case "刷新"
                RefreshEventMan()
            Case "新建"
                If My.Forms.FrmWareInMan.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    RefreshEventMan()
                End If
        End Select
    End Sub

    Private Sub RefreshEventMan()
        Dim MybllWareInMan As New BLL.WareInMan                         '采购人业务层
        Dim MydtWareInMan As DataTable = MybllWareInMan.GetAllList().Tables(0)
        With TxtEventMan.Properties
            .Items.Clear()
            For Each dr As DataRow In MydtWareInMan.Rows
                .Items.Add(dr("ManName").ToString.Trim)
            Next
        End With
    End Sub

    Private Sub ToolCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolCopy.Click
        If FlexGridWare.Row > 0 Then
            Dim CuRCol As Integer = FlexGridWare.Row
            ' The copy is inserted directly below the current row.
            Dim r As C1.Win.C1FlexGrid.Row = FlexGridWare.Rows.Insert(CuRCol + 1)
            For Each c As C1.Win.C1FlexGrid.Column In FlexGridWare.Cols
                ' Every column, including column 0, is copied, so the copy has the same ware,
                ' quantity and price and the total grows by that row's amount.
                r(c.Index) = FlexGridWare.Rows(CuRCol).Item(c.Index)
            Next
            RefreshShouldMoney()
        End If
    End Sub
#End Region

End Class
