' Searches stored orders and shows them in two linked grids: FlexGrid lists the orders matching
' the filter, and FlexGridWare lists the detail lines of the order selected in FlexGrid. On load
' the supplier lookup is bound. BtnFind turns the ticked filters into a WHERE string, fills
' FlexGrid with one row per order plus a merged totals row, and then loads the details of the
' first order. Later selection changes reload the details and keep the totals row from being
' selected. Printing, report preview and editing all read the order ID from column 1 of the
' selected FlexGrid row.
Imports MELSALIN.Common
Imports MELSALIN.BLL
Imports MELSALIN.Model
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports C1.Win.C1FlexGrid

Public Class FrmFindWareInBack
    ''' <summary>
    ''' These BLL objects are created once per form and shared by every handler below.
    ''' </summary>
    Dim MyBllWareInBack As New MELSALIN.BLL.WareInBack
    Dim MyBllWareInBackDetail As New MELSALIN.BLL.WareInBackDetail
    Dim MyBllProvide As New MELSALIN.BLL.Provide

    Private Sub FrmFindWareInBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '供应商绑定
        Dim MyData As DataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        ' Sorting the view by name makes the drop-down list suppliers alphabetically.
        MyData.Sort = "ProvideName"
        With Me.CboProvide.Properties
            .Columns.Clear()
            .DataSource = MyData
            ' The ID column is given width 0 and the name column 150.
            .Columns.Add(New LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            ' EditValue therefore holds the ProvideID, which BuildSQLWhere puts into the supplier
            ' filter.
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            ' AutoFilter narrows the list as the user types, and the list pops up right away.
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click

        '生成查询的where语句
        Dim SQLWhere As String
        SQLWhere = Me.BuildSQLWhere

        Dim SumShouldMoney As Decimal = 0
        Dim SumFirstMoney As Decimal = 0


        Dim drv As DataRowView
        Dim Myline As String
        Try
            Dim Myview As DataView = MyBllWareInBack.GetList(SQLWhere).Tables(0).DefaultView

            '查询结构插入FlexGrid
            Me.FlexGrid.Rows.Count = 1


            Myline = ""
            For Each drv In Myview
                Myline = ""
                ' Each line starts with a tab, so AddItem leaves column 0 empty and puts OrderID
                ' in column 1, where RefreshWareDetail and the menu handlers read it.
                Myline = Myline & vbTab & String.Format("{0}", drv("OrderID").ToString.Trim)
                ' The supplier name is looked up with one GetModel call per order row.
                Myline = Myline & vbTab & String.Format("{0}", MyBllProvide.GetModel(drv("ProvideID").ToString.Trim).ProvideName.Trim)
                ' The flag is accepted as "1" or "True", so both numeric and Boolean text show as
                ' yes ("是"); anything else shows as no.
                Myline = Myline & vbTab & String.Format("{0}", IIf(drv("WhetherOver").ToString.Trim = "1" Or drv("WhetherOver").ToString.Trim.ToUpper = "TRUE", "是", "否"))
                Myline = Myline & vbTab & String.Format("{0}", drv("OrderMan").ToString.Trim)
                Myline = Myline & vbTab & String.Format("{0}", Format(drv("OrderDate"), "yyyy-MM-dd"))
                Myline = Myline & vbTab & String.Format("{0}", Format(drv("ShouldMoney"), "0.00"))
                Myline = Myline & vbTab & String.Format("{0}", Format(drv("FirstMoney"), "0.00"))
                Myline = Myline & vbTab & String.Format("{0}", drv("Remark").ToString.Trim)
                Me.FlexGrid.AddItem(Myline)

                '额外计算求和数据
                SumShouldMoney = SumShouldMoney + drv("ShouldMoney")
                SumFirstMoney = SumFirstMoney + drv("FirstMoney")
            Next

            '增加最后一行合计行
            Myline = ""
            ' The first five cells hold the same label so that they can merge into one wide cell.
            Myline = Myline & vbTab & String.Format("{0}", "合计")
            Myline = Myline & vbTab & String.Format("{0}", "合计")
            Myline = Myline & vbTab & String.Format("{0}", "合计")
            Myline = Myline & vbTab & String.Format("{0}", "合计")
            Myline = Myline & vbTab & String.Format("{0}", "合计")
            Myline = Myline & vbTab & String.Format("{0}", Format(SumShouldMoney, "0.00"))
            Myline = Myline & vbTab & String.Format("{0}", Format(SumFirstMoney, "0.00"))
            Myline = Myline & vbTab & String.Format("{0}", "")
            Me.FlexGrid.AddItem(Myline)

            '合并最后一行
            Me.FlexGrid.AllowMerging = AllowMergingEnum.RestrictCols
            ' Only the last row is allowed to merge, so equal values in data rows stay separate.
            Me.FlexGrid.Rows(Me.FlexGrid.Rows.Count - 1).AllowMerging = True
            Me.FlexGrid.Refresh()

        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try


        '查询结果明细表
        If Me.FlexGrid.Rows.Count > 2 Then
            Me.FlexGrid.Row = 1
            Me.RefreshWareDetail()
        Else
            Me.FlexGridWare.Rows.Count = 1
        End If
    End Sub

    Private Sub FlexGrid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles FlexGrid.AfterSelChange
        '禁止选中最后一行，最后一行一般为合计行
        If Me.FlexGrid.Rows.Count > 2 Then
            If Me.FlexGrid.Row = Me.FlexGrid.Rows.Count - 1 Then
                Me.FlexGrid.Row = Me.FlexGrid.Rows.Count - 2
            End If
        End If

        ' The detail grid is reloaded on every selection change, including the reassignment above.
        Me.RefreshWareDetail()
    End Sub

    Private Sub RefreshWareDetail()
        ' Row 0 is the header and the last row is always the totals row.
        If Me.FlexGrid.Row > 0 AndAlso Me.FlexGrid.Row < Me.FlexGrid.Rows.Count - 1 Then
            Dim OrderID As String
            OrderID = CType(Me.FlexGrid.Item(Me.FlexGrid.Row, 1), String)
            Dim SQLWhere As String
            ' Single quotes are doubled for the SQL literal, so O'1 becomes OrderID='O''1'.
            SQLWhere = "OrderID='" & Replace(OrderID, "'", "''") & "'"

            Try
                Dim Myview As DataView = MyBllWareInBackDetail.GetList(SQLWhere).Tables(0).DefaultView
                Dim drv As DataRowView
                Dim Myline As String

                '查询商品明细结构插入FlexGrid
                Me.FlexGridWare.Rows.Count = 1

                For Each drv In Myview
                    Myline = ""
                    Myline = Myline & vbTab & String.Format("{0}", drv("WareID").ToString.Trim)
                    Myline = Myline & vbTab & String.Format("{0}", drv("WareName").ToString.Trim)
                    Myline = Myline & vbTab & String.Format("{0}", drv("Unit").ToString.Trim)
                    Myline = Myline & vbTab & String.Format("{0}", drv("Material").ToString.Trim)
                    Myline = Myline & vbTab & String.Format("{0}", drv("Spec").ToString.Trim)
                    Myline = Myline & vbTab & String.Format("{0}", Format(drv("Price"), "0.00"))
                    Myline = Myline & vbTab & String.Format("{0}", drv("Amount").ToString.Trim)
                    Me.FlexGridWare.AddItem(Myline)
                Next
            Catch ex As Exception
                MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            End Try

            ' The first detail line is selected when the order has any lines.
            If Me.FlexGridWare.Rows.Count > 1 Then
                Me.FlexGridWare.Row = 1
            End If
        End If
    End Sub

    Private Function BuildSQLWhere() As String
        Dim WhereStr As String
        ' Because this condition is always true, each filter can be appended with "And" whatever
        ' filters came before it.
        WhereStr = "''=''"

        If Me.ChkID.Checked Then
            WhereStr = WhereStr & " And OrderID='" & Me.TxtID.Text.Trim.Replace("'", "''") & "'"
        End If

        If Me.ChkProvide.Checked Then
            ' When the supplier box is ticked but no supplier is chosen, no supplier condition is
            ' added.
            If Me.CboProvide.EditValue IsNot Nothing Then
                WhereStr = WhereStr & " And ProvideID='" & Me.CboProvide.EditValue.ToString.Trim.Replace("'", "''") & "'"
            End If
        End If

        If Me.ChkEventMan.Checked Then
            WhereStr = WhereStr & " And OrderMan='" & Me.TxtEventMan.Text.Trim.Replace("'", "''") & "'"
        End If

        If Me.ChkDate.Checked Then
            ' Both bounds are written as yyyy-MM-dd text and included in the range.
            WhereStr = WhereStr & "And OrderDate >='" & Format(Me.DateSmall.Value, "yyyy-MM-dd") & "' And " & _
            "OrderDate <='" & Format(Me.DateLarge.Value, "yyyy-MM-dd") & "'"
        End If

        ' CheckBox1 turns the status filter on; RadioYes picks WhetherOver=1, and otherwise the
        ' filter is WhetherOver=0.
        If Me.CheckBox1.Checked = True Then
            If Me.RadioYes.Checked = True Then
                WhereStr = WhereStr & "And WhetherOver=1"
            Else
                WhereStr = WhereStr & "And WhetherOver=0"
            End If
        End If

        BuildSQLWhere = WhereStr
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub BtnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintList.Click
        ' FitToPageWidth scales the grid so all its columns fit across one page.
        Me.FlexGrid.PrintGrid("采购退货单列表", PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintDetail.Click
        Me.FlexGridWare.PrintGrid("采购退货单明细", PrintGridFlags.FitToPageWidth)
    End Sub

    Private Sub BtnPrintCurOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintCurOrder.Click
        ' The preview opens only when a row is selected, its column 1 cell has a value and Exists
        ' accepts that text as an order ID.
        If Me.FlexGrid.Row > 0 AndAlso Me.FlexGrid.Item(Me.FlexGrid.Row, 1) IsNot Nothing AndAlso Me.MyBllWareInBack.Exists(Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim) Then
            Dim RptForm As New RptWareInOut
            RptForm.OrderID = Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim
            RptForm.OrderType = RptWareInOut.OrderTypeEnum.WareInBack

            RptForm.ShowPreview()
        End If
    End Sub

    Private Sub FlexGrid_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FlexGrid.MouseClick
        Dim flags As Integer = 0

        ' A right click counts only when the grid has rows beyond the header.
        If (e.Button = System.Windows.Forms.MouseButtons.Right AndAlso Me.FlexGrid.Rows.Count > 1) Then
            flags = 1
        End If

        ' In VB, True converts to -1, so 1 And -1 gives 1; a header row or a miss (MouseRow 0 or
        ' -1) gives False, so 1 And 0 gives 0 and no menu opens.
        If ((flags And Me.FlexGrid.MouseRow > 0) = 1) Then
            '选择FlexGrid右键指向的行
            Me.FlexGrid.Row = Me.FlexGrid.MouseRow
            Me.ContextMenuOrder.Show(Me.FlexGrid, e.X, e.Y)
        End If
    End Sub

    Private Sub 修改单据EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改单据EToolStripMenuItem.Click
        ' The menu acts on the selected row, whose order ID is read from column 1.
        Dim OrderID As String = Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim
        If Me.MyBllWareInBack.Exists(OrderID) Then
            Dim MyForm As New FrmWareInBack
            ' These flags open FrmWareInBack in edit mode on this order, as an MDI child of
            ' FrmMain.
            MyForm.isAdding = False
            MyForm.isEditing = True
            MyForm.isEditingID = OrderID
            MyForm.MdiParent = FrmMain
            MyForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' This opens the same report preview as BtnPrintCurOrder, for the row chosen by right click.
    ''' </summary>
    Private Sub 查看单据LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看单据LToolStripMenuItem.Click
        Dim OrderID As String = Me.FlexGrid.Item(Me.FlexGrid.Row, 1).ToString.Trim
        If Me.MyBllWareInBack.Exists(OrderID) Then
            Dim RptForm As New RptWareInOut
            RptForm.OrderID = OrderID
            RptForm.OrderType = RptWareInOut.OrderTypeEnum.WareInBack
            RptForm.ShowPreview()
        End If
    End Sub


End Class
