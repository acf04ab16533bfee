' Records a payment to a supplier against purchase stock-in, either as a new entry or as an edit
' of an existing one. Load fills the supplier lookup and payment-type list, and in edit mode loads
' the stored record. Choosing a supplier shows its details and outstanding balance. Save validates
' the input, lowers the supplier's balance by the amount paid, writes the payment record, and in
' add mode also advances the stored numbering parameter.
Imports DevExpress.XtraEditors.Controls
Public Class FrmWareInPay
    Private MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney
    Private MyBllProvide As New MELSALIN.BLL.Provide
    Private MyBllParameter As New MELSALIN.BLL.Parameter
    ''' <summary>
    ''' Set by the caller before the form is shown; Load and BtnSave_Click read these to choose
    ''' between inserting a new payment and updating the record whose key is isEditingID.
    ''' </summary>
    Public isAdding As Boolean = True
    Public isEditing As Boolean = False
    Public isEditingID As String = ""

    Private Sub FrmWareInPayBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '得到单据号
        TxtID.Text = MyBllParameter.GetMaxId("WareInPayMaxID")
        '显示供应商
        Dim dv As DataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        dv.Sort = "ProvideName"
        With CboProvide.Properties
            .Columns.Clear()
            .DataSource = dv
            .Columns.Add(New LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = SearchMode.AutoComplete

        End With
        '显示付款类型
        Call RefreshPayType()


        ' Supplier and number are locked when editing because BtnSave_Click reuses the stored
        ' record's ID and OrderID and recomputes the balance for this same supplier.
        If isEditing Then
            EditingFillInf()
            CboProvide.Enabled = False
            TxtID.Enabled = False
        End If
    End Sub


    '修改时用
    Private Sub EditingFillInf()
        Dim ProMoneyEditing As MELSALIN.Model.ProvideMoney
        ProMoneyEditing = MyBllProvideMoney.GetModel(isEditingID.Trim)
        With ProMoneyEditing
            ' Setting EditValue raises CboProvide_EditValueChanged, which fills the supplier
            ' labels and balance as well.
            CboProvide.EditValue = .ProvideID.Trim
            TxtID.Text = .OrderID.Trim
            DateEvent.Value = .MoneyDate
            TxtPayMan.Text = .PayMoneyMan.Trim
            TxtReceiptMan.Text = .ReceiptMoneyMan.Trim
            TxtPayMoney.Text = .Money
            CboPayType.Text = .PayType.Trim
            TxtTicketID.Text = .PayTicketID.Trim
            TxtMemo.Text = .Remark.Trim

        End With

    End Sub
    '选择供应商
    Private Sub CboProvide_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboProvide.EditValueChanged
        Dim strID As String = Convert.ToString(CboProvide.EditValue)
        ' An empty selection or an ID missing from the supplier table clears the detail labels
        ' instead of loading a model.
        If strID Is Nothing OrElse strID = "" OrElse Not MyBllProvide.Exists(strID) Then
            Call Me.ClearText()
            Exit Sub
        End If
        Dim MyModel As MELSALIN.Model.Provide
        MyModel = MyBllProvide.GetModel(strID)
        With MyModel
            LblName.Text = .ProvideName.Trim
            LblLinkMan.Text = .LinkMan.Trim
            LblPhone.Text = .Phone.Trim
            LblFax.Text = .Fax.Trim
            LblMobile.Text = .Mobile.Trim
            LblAddress.Text = .Address.Trim
            LblRemark.Text = .Remark.Trim
            ' The flag is compared as text. When it is "True", the balance is computed by name
            ' through GetShouldPay; otherwise the ShouldPay field stored on the supplier row is
            ' shown.
            If My.Resources.BlnAccountConfusion = "True" Then
                LblShouldPayMoney.Text = Format(MyBllProvide.GetShouldPay(.ProvideName.Trim), "0.00")
            Else
                LblShouldPayMoney.Text = Format(.ShouldPay, "0.00")
            End If
        End With

    End Sub

    '清除控件信息
    Private Sub ClearText()
        LblName.Text = ""
        LblLinkMan.Text = ""
        LblPhone.Text = ""
        LblFax.Text = ""
        LblMobile.Text = ""
        LblAddress.Text = ""
        LblRemark.Text = ""
        LblShouldPayMoney.Text = ""
    End Sub
    '保存 
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        ' ValidateData may replace TxtID.Text with a fresh number before saving continues.
        If Not ValidateData() Then Exit Sub
        Dim MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney
        Dim MyModelParameter As MELSALIN.Model.Parameter
        Dim MyModelProvide As New MELSALIN.Model.Provide
        Dim MyModelProvideMoney As New MELSALIN.Model.ProvideMoney
        Dim PreMoney As Decimal = Decimal.Zero
        ' The supplier is re-read here so the balance change starts from the stored value, not
        ' from the label.
        MyModelProvide = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim)
        PreMoney = MyModelProvide.ShouldPay
        With MyModelProvide
            ' Val reads the leading number, so "120.5" gives 120.5 and an empty box gives 0; a
            ' balance of 500 becomes 379.5.
            .ShouldPay = .ShouldPay - Val(TxtPayMoney.Text)
        End With
        With MyModelProvideMoney
            .ID = MyBllProvideMoney.GetMaxID
            .OrderID = TxtID.Text.Trim
            .ProvideID = MyModelProvide.ProvideID.Trim
            .MoneyDate = DateEvent.Value.Date
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .Money = Val(TxtPayMoney.Text)
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .OrderType = 1
            .ParentOrderID = ""
            .Remark = TxtMemo.Text.Trim
            ' The payment keeps the supplier balance as it stood before this payment. An edit
            ' copies the value saved with the original record, found by OrderID, which cannot
            ' change because TxtID is locked.
            If isAdding Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(MyBllProvide.GetShouldPay(MyModelProvide.ProvideName.Trim), "0.00")
                Else
                    .ComeAndGoShouldMoney = PreMoney.ToString("0.00")
                End If
            Else
                .ComeAndGoShouldMoney = MyBllProvideMoney.GetModel(.OrderID).ComeAndGoShouldMoney
            End If
        End With

        MyModelParameter = MyBllParameter.GetModel
        With MyModelParameter
            ' The next-number parameter is fetched here but written only on the add path.
            .WareInPayMaxID = MyBllParameter.GetMaxId("WareInPayMaxID")
        End With
        Dim PreProvideMoney As MELSALIN.Model.ProvideMoney
        Dim PreShouldPay As Decimal
        Dim PreMoney2 As Decimal
        Try
            If isAdding Then
                MyBllProvide.Update(MyModelProvide)
                Try
                    MyBllProvideMoney.Add(MyModelProvideMoney)
                Catch
                    ' Puts back the balance read before the change, then rethrows so the outer
                    ' handler reports the error.
                    MyModelProvide.ShouldPay = PreMoney
                    MyBllProvide.Update(MyModelProvide)
                    Throw
                End Try
                ' The three writes run separately. If the payment record fails, the supplier balance
                ' is restored; a failure in the last write leaves the earlier ones saved.
                MyBllParameter.Update(MyModelParameter)
            ElseIf isEditing Then
                PreShouldPay = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim).ShouldPay
                PreProvideMoney = MyBllProvideMoney.GetModel(isEditingID.Trim)
                PreMoney2 = PreProvideMoney.Money
                ' Only the difference from the old amount is applied, replacing the value set
                ' earlier. Example: stored balance 400, old payment 100, new 150 gives 400 - (150
                ' - 100) = 350.
                MyModelProvide.ShouldPay = PreShouldPay - (Val(TxtPayMoney.Text) - PreMoney2)
                MyBllProvide.Update(MyModelProvide)
                With MyModelProvideMoney
                    ' Keeping the original ID and OrderID makes Update overwrite the existing
                    ' payment instead of creating a new one.
                    .OrderID = PreProvideMoney.OrderID
                    .ID = PreProvideMoney.ID
                End With
                MyBllProvideMoney.Update(MyModelProvideMoney)
            End If
            MsgBox("操作成功!", MsgBoxStyle.Information, "成功")
            If ChkPrintPayMoney.Checked Then

                ' The receipt report finds the saved payment by its order number and the WareInPay
                ' type.
                Dim rptTicket = New RptMoneyInOut
                rptTicket.OrderID = MyModelProvideMoney.OrderID.Trim
                rptTicket.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInPay
                rptTicket.ShowPreview()
            End If
            Me.Close()

        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try
    End Sub
    '数据验证
    Private Function ValidateData() As Boolean
        ' Each failed check leaves through Exit Function, which returns the default False.
        Dim Flag As Boolean = False
        If CboProvide.EditValue Is Nothing OrElse CboProvide.EditValue.ToString.Trim = "" Then
            MsgBox("供应商名称不能为空，请首先选择供应商，如果供应商不存在，请新建供应商！", MsgBoxStyle.Exclamation, "警告")
            CboProvide.SelectAll()
            Exit Function
        End If

        If TxtID.Text.Trim = "" Then
            MsgBox("采购付款单号不能为空，请输入采购付款单号！", MsgBoxStyle.Exclamation, "警告")
            TxtID.SelectAll()
            TxtID.Focus()
            Exit Function
        End If

        ' Only new payments are checked for a duplicate number. Answering Yes swaps in a fresh
        ' number and lets validation pass.
        If isAdding AndAlso MyBllProvideMoney.Exists(TxtID.Text.Trim) Then
            If MsgBox("采购付款单号已经存在，要自动改变采购付款单号吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "询问") = MsgBoxResult.Yes Then
                TxtID.Text = MyBllParameter.GetMaxId("WareInPayMaxID")
            Else
                TxtID.SelectAll()
                TxtID.Focus()
                Exit Function
            End If
        End If
        Flag = True
        Return Flag
    End Function
    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPayMoney.KeyPress

        ' Only digits, the decimal point and Backspace (code 8) get through; any other key is
        ' replaced with Chr(0) and is not entered.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = Chr(0)
        End If
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    '单击付款方式按钮
    Private Sub CboPayType_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        Dim btn As EditorButton = e.Button
        ' Buttons are told apart by their caption text, so renaming a button in the designer stops
        ' its branch from running.
        Select Case btn.Caption
            Case "刷新"          '刷新
                Call RefreshPayType()
            Case "新建"          '新建
                ' The list is reloaded only when the new-type dialog returns OK.
                If FrmPayType.ShowDialog() = DialogResult.OK Then
                    Call RefreshPayType()
                End If
        End Select
    End Sub
    '刷新付款方式
    Private Sub RefreshPayType()
        Dim MyBll As New MELSALIN.BLL.PayType
        Dim dt As DataTable = MyBll.GetAllList.Tables(0)
        With CboPayType.Properties
            ' Clearing first keeps repeated refreshes from adding duplicate entries; each row adds
            ' its trimmed PayTypeName.
            .Items.Clear()                      '清空cbo 
            Dim dr As DataRow
            For Each dr In dt.Rows
                .Items.Add(dr("PayTypeName").ToString.Trim)
            Next dr
        End With
    End Sub

End Class
