' Records a customer payment against outbound sales, either as a new entry or as an edit of an
' existing one. The caller sets isAdding, isEditing and isEditingID before the form loads. On load
' the form fills the customer lookup, pay types and receipt-person list; in edit mode it then
' copies the stored record into the controls. Picking a customer shows their details and balance.
' Saving validates the input, lowers the customer's ShouldReceipt by the amount, and writes the
' CustomerMoney record; on edit it applies only the change from the stored amount.
Imports System.Math

Public Class FrmWareOutPay
    Dim MyBllCustomerMoney As New MELSALIN.BLL.CustomerMoney()
    Dim MyBllCustomer As New MELSALIN.BLL.Customer()
    Dim MyBllParameter As New MELSALIN.BLL.Parameter()
    ''' <summary>
    ''' Read in Load, so the caller must set these flags before the form is shown; isEditingID is
    ''' the key passed to CustomerMoney.GetModel when editing.
    ''' </summary>
    Public isAdding As Boolean = True
    Public isEditing As Boolean = False
    Public isEditingID As String = ""

    Private Sub FrmWareOutPayBack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Proposes the next number from the "WareOutPayMaxID" parameter; in edit mode
        ' EditingFillInf later overwrites it with the stored OrderID.
        TxtID.Text = MyBllParameter.GetMaxId("WareOutPayMaxID")

        ' Sorting the view lists customers by name. Because ValueMember is CustomerID, EditValue
        ' holds the ID, not the displayed name.
        Dim dv As DataView = MyBllCustomer.GetAllList.Tables(0).DefaultView
        dv.Sort = "CustomerName"

        With CboCustomer.Properties
            .Columns.Clear()
            .DataSource = dv
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerID", "客户编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CustomerName", "客户名称", 150))
            .DisplayMember = "CustomerName"
            .ValueMember = "CustomerID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With

        Call RefreshPayType()

        Dim dr As DataRow
        Dim dt As DataTable

        TxtReceiptMan.Items.Clear()
        dt = MyBllCustomerMoney.GetReceiptMoneyManList.Tables(0)

        For Each dr In dt.Rows
            ' Blank receipt-person names are skipped, so the dropdown offers only non-empty
            ' entries.
            If dr.Item("ReceiptMoneyMan").ToString.Trim <> "" Then
                TxtReceiptMan.Items.Add(dr.Item("ReceiptMoneyMan").ToString.Trim)
            End If
        Next

        ' Locking the customer and number in edit mode ensures the balance adjustment in
        ' BtnSave_Click hits the same customer and record that were loaded.
        If isEditing Then
            EditingFillInf()
            '禁止修改客户名称
            CboCustomer.Enabled = False
            TxtID.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' 修改时，填充信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EditingFillInf()
        Dim modelCustomerMoney As MELSALIN.Model.CustomerMoney = MyBllCustomerMoney.GetModel(isEditingID.Trim)

        With modelCustomerMoney
            CboCustomer.EditValue = .CustomerID.Trim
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

    ''' <summary>
    ''' 选择客户时,显示客户的详细信息
    ''' </summary>
    ''' <param name="sender"></param><param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CboCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboCustomer.EditValueChanged
        Dim strCustomer As String = Nothing
        ' EditValue is Nothing when no customer is chosen. Empty or unknown IDs clear the detail
        ' labels instead of loading a model.
        If CboCustomer.EditValue IsNot Nothing Then strCustomer = CboCustomer.EditValue.ToString
        If strCustomer Is Nothing OrElse strCustomer = "" OrElse Not MyBllCustomer.Exists(strCustomer) Then
            Call ClearText()
            Exit Sub
        End If

        Dim modelCustomer As MELSALIN.Model.Customer = MyBllCustomer.GetModel(strCustomer)

        With modelCustomer
            LblName.Text = .CustomerName.Trim
            LblLinkMan.Text = .LinkMan.Trim
            LblPhone.Text = .Phone.Trim
            LblFax.Text = .Fax.Trim
            LblMobile.Text = .Mobile.Trim
            LblAddress.Text = .Address.Trim
            LblRemark.Text = .Remark.Trim
            ' When the resource string is "True", the owed amount is computed from the customer
            ' name through GetShouldReceipt; otherwise the stored ShouldReceipt field is shown.
            If My.Resources.BlnAccountConfusion = "True" Then
                LblShouldPayMoney.Text = Format(MyBllCustomer.GetShouldReceipt(.CustomerName.Trim), "0.00")
            Else
                LblShouldPayMoney.Text = Format(.ShouldReceipt, "0.00")
            End If
        End With
    End Sub

    ''' <summary>
    ''' 清空文本
    ''' </summary>
    ''' <remarks></remarks>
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

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If Not ValidateData() Then
            Exit Sub
        End If

        ' This local shadows the form-level field of the same name, so every CustomerMoney call in
        ' this method uses the new instance.
        Dim MyBllCustomerMoney As New MELSALIN.BLL.CustomerMoney
        Dim ModelCustomer As New MELSALIN.Model.Customer
        Dim ModelCustomerMoney As New MELSALIN.Model.CustomerMoney
        Dim ModelParameter As MELSALIN.Model.Parameter
        Dim OriginalShould As Decimal

        OriginalShould = 0

        '客户表客户当前欠款余额更新
        ModelCustomer = MyBllCustomer.GetModel(CboCustomer.EditValue.ToString.Trim)

        ' Keeps the balance from before this payment, both as the rollback value and as the
        ' snapshot. Example: owed 500, entered 200, so ShouldReceipt becomes 300; Val returns 0
        ' for empty text.
        OriginalShould = (ModelCustomer.ShouldReceipt)
        With ModelCustomer
            .ShouldReceipt -= Val(TxtPayMoney.Text)
        End With

        With ModelCustomerMoney
            .ID = MyBllCustomerMoney.GetMaxID()
            .OrderID = TxtID.Text.Trim
            .CustomerID = ModelCustomer.CustomerID.Trim
            .MoneyDate = DateEvent.Value.Date
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .Money = Val(TxtPayMoney.Text)
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .OrderType = 1
            .ParentOrderID = ""
            .Remark = TxtMemo.Text.Trim
            ' On add, ComeAndGoShouldMoney records the balance before this payment. On edit, it
            ' keeps the value already stored for this OrderID, so editing never moves the
            ' snapshot.
            If isAdding = True Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(MyBllCustomer.GetShouldReceipt(ModelCustomer.CustomerName.Trim), "0.00")
                Else
                    .ComeAndGoShouldMoney = OriginalShould.ToString("0.00")
                End If

            Else
                .ComeAndGoShouldMoney = MyBllCustomerMoney.GetModel(.OrderID).ComeAndGoShouldMoney
            End If


        End With

        ModelParameter = MyBllParameter.GetModel ' 获得参数列表
        ' The parameter is written back only on the add path, after the money record is saved.
        ModelParameter.WareOutPayMaxID = MyBllParameter.GetMaxId("WareOutPayMaxID") ' 获得参数表的最大id


        Dim tmmodel As MELSALIN.Model.CustomerMoney
        Dim OriginalShouldMoney As Decimal
        Dim OriginalMoney As Decimal

        Try
            If isAdding = True Then
                ' The customer balance is updated first. If adding the money record fails, the
                ' balance is restored to OriginalShould and the exception is rethrown to the outer
                ' handler, which shows the message and leaves the form open.
                MyBllCustomer.Update(ModelCustomer)
                Try
                    MyBllCustomerMoney.Add(ModelCustomerMoney)
                Catch
                    ModelCustomer.ShouldReceipt = OriginalShould
                    MyBllCustomer.Update(ModelCustomer)
                    Throw
                End Try
                MyBllParameter.Update(ModelParameter)
            ElseIf isEditing = True Then
                ' Edit mode re-reads the current balance and applies only the difference,
                ' replacing the value set above. Example: balance 300 after an original 200
                ' payment, edited to 250, gives 300 - (250 - 200) = 250.
                OriginalShouldMoney = (MyBllCustomer.GetModel(CboCustomer.EditValue.ToString.Trim).ShouldReceipt)
                tmmodel = MyBllCustomerMoney.GetModel(isEditingID.Trim)
                OriginalMoney = tmmodel.Money
                With ModelCustomer
                    .ShouldReceipt = OriginalShouldMoney - (Val(TxtPayMoney.Text) - OriginalMoney)
                End With
                MyBllCustomer.Update(ModelCustomer)
                ' Reusing the stored ID and OrderID makes Update target the existing row rather
                ' than the new ID from GetMaxID.
                With ModelCustomerMoney
                    .OrderID = tmmodel.OrderID
                    .ID = tmmodel.ID
                End With
                MyBllCustomerMoney.Update(ModelCustomerMoney)
            End If

            MsgBox("操作成功!", MsgBoxStyle.Information, "成功")
            ' The printout is looked up by the saved OrderID, so it runs only after the save
            ' succeeds.
            If ChkPrintPayMoney.Checked Then
                Dim PrintPayMoney As New RptMoneyInOut
                '得到信息，打印
                PrintPayMoney.OrderID = ModelCustomerMoney.OrderID.Trim
                PrintPayMoney.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutPay
                PrintPayMoney.ShowPreview()
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
        End Try

    End Sub

    ''' <summary>
    ''' 首先验证客户号和座机号是否为空，然后验证此客户在数据库里是否存在
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ValidateData() As Boolean
        Dim blnResult As Boolean = False

        ' Returns False without saving when no customer is chosen or the number is blank.
        If CboCustomer.EditValue Is Nothing OrElse CboCustomer.EditValue.ToString.Trim = "" Then
            MsgBox("客户名称不能为空，请首先选择客户，如果客户不存在，请新建客户！", MsgBoxStyle.Exclamation, "警告")
            CboCustomer.SelectAll()
            Exit Function
        ElseIf TxtID.Text.Trim = "" Then
            MsgBox("销售收款单号不能为空，请输入销售收款单号！", MsgBoxStyle.Exclamation, "警告")
            TxtID.SelectAll()
            TxtID.Focus()
            Exit Function
        End If

        ' The duplicate check runs only when adding. Answering Yes replaces the number and lets
        ' the save continue with it; No keeps the number and stops the save.
        If isAdding AndAlso MyBllCustomerMoney.Exists(TxtID.Text.Trim) Then
            If MsgBox("销售收款单号已经存在，要自动改变销售收款单号吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "询问") = MsgBoxResult.Yes Then
                TxtID.Text = MyBllParameter.GetMaxId("WareOutPayMaxID")
            Else
                TxtID.SelectAll()
                TxtID.Focus()
                Exit Function
            End If
        End If

        blnResult = True

        Return blnResult
    End Function

    ''' <summary>
    ''' 只允许输入数字以及小数点
    ''' </summary>
    ''' <param name="sender"></param><param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPayMoney.KeyPress
        ' Allows digits, the decimal point and backspace (code 8); any other key becomes Chr(0)
        ' and is discarded. Several points can still be typed, and Val then reads only up to the
        ' second one.
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub CboPayType_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        Dim strCaption As String = e.Button.Caption
        ' The button's caption picks the action. "新建" opens the FrmPayType dialog and reloads the
        ' list only when it returns OK.
        Select Case strCaption
            Case "刷新"
                Call RefreshPayType()
            Case "新建"
                If FrmPayType.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Call RefreshPayType()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 刷新结算方式列表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshPayType()

        Dim dr As DataRow
        Dim dt As DataTable
        Dim MyBllPayType As New MELSALIN.BLL.PayType
        dt = MyBllPayType.GetAllList.Tables(0)

        With CboPayType.Properties
            ' Items are cleared before the refill, so repeated refreshes do not duplicate entries.
            .Items.Clear()
            For Each dr In dt.Rows
                .Items.Add(dr("PayTypeName").ToString.Trim)
            Next
        End With
    End Sub
  
End Class
