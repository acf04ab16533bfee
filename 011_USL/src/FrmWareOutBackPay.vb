' Records a customer money entry of order type 3 and raises the selected customer's ShouldReceipt
' balance by the entered amount, or, when editing, by the change from the stored amount. Load
' fills the number from a parameter counter and builds the customer and pay-type lists. In edit
' mode, Load also fills the fields from the stored record and locks the customer and number. Save
' validates the input and updates the customer before adding the record, restoring the balance if
' the add fails. It then advances the counter and can preview a report.
Imports MELSALIN.BLL
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Public Class FrmWareOutBackPay
    Private MyBllCustomerMoney As New CustomerMoney
    Private MyBllCustomer As New Customer
    Private MyBllParameter As New Parameter

    ''' <summary>
    ''' The caller sets these before showing the form. Save takes the add branch whenever isAdding
    ''' is True, even if isEditing is also True. isEditingID is the key passed to
    ''' CustomerMoney.GetModel.
    ''' </summary>
    Public isAdding As Boolean = True
    Public isEditing As Boolean = False
    Public isEditingID As String = ""

    Private Sub FrmWareOutBackPayBack_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The number is read from the counter named WareOutBackPayMaxID. A number that already
        ' exists is handled later in ValidateData.
        TxtID.Text = MyBllParameter.GetMaxId("WareOutBackPayMaxID")

        Dim table1 As DataView
        table1 = MyBllCustomer.GetAllList.Tables(0).DefaultView
        ' Because ValueMember is CustomerID, EditValue holds the ID, which is what Exists and
        ' GetModel receive elsewhere.
        table1.Sort = "CustomerName"
        With CboCustomer.Properties
            .Columns.Clear()
            .DataSource = table1
            .Columns.Add(New LookUpColumnInfo("CustomerID", "客户编号", 0))
            .Columns.Add(New LookUpColumnInfo("CustomerName", "客户名称", 150))
            .DisplayMember = "CustomerName"
            .ValueMember = "CustomerID"

            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = SearchMode.AutoFilter
        End With

        RefreshPayType()

        ' Setting CboCustomer.EditValue inside EditingFillInf raises EditValueChanged, which fills
        ' the customer labels. The customer and number are then locked because the edit save keeps
        ' the stored OrderID and ID.
        If isEditing Then
            EditingFillInf()

            CboCustomer.Enabled = False
            TxtID.Enabled = False

        End If

    End Sub

#Region "结算方式ButtonEdit"

    Private Sub CboPayType_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        ' Dispatches on the button caption text, so the captions in the designer must match these
        ' strings exactly.
        Select Case e.Button.Caption
            Case "刷新"
                RefreshPayType()

            Case "新建"
                If FrmPayType.ShowDialog = Windows.Forms.DialogResult.OK Then
                    RefreshPayType()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the pay-type list as trimmed names only. The combo text is saved exactly as shown
    ''' or typed.
    ''' </summary>
    Private Sub RefreshPayType()
        Dim bllPayType As New MELSALIN.BLL.PayType
        Dim table As DataTable = bllPayType.GetAllList.Tables(0)

        With CboPayType.Properties
            .Items.Clear()

            For Each row As DataRow In table.Rows
                .Items.Add(row("PayTypeName").ToString.Trim)
            Next

        End With
    End Sub
    ''' <summary>
    ''' Loads the stored record by isEditingID. The Money value reaches the text box through
    ''' implicit conversion.
    ''' </summary>
    Private Sub EditingFillInf()
        With MyBllCustomerMoney.GetModel(isEditingID.Trim)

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
#End Region

#Region "客户下拉列表的改变"

    Private Sub CboCustomer_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboCustomer.EditValueChanged
        Dim blCustomerName As String
        ' Despite the variable name, this holds the customer ID. An empty or unknown ID clears the
        ' labels instead of loading them.
        blCustomerName = Convert.ToString(CboCustomer.EditValue)
        If blCustomerName = Nothing Or blCustomerName = "" Then
            ClearText()
            Exit Sub
        End If
        If Not MyBllCustomer.Exists(blCustomerName) Then
            ClearText()
            Exit Sub
        End If
        With MyBllCustomer.GetModel(blCustomerName)
            LblName.Text = .CustomerName.Trim
            LblLinkMan.Text = .LinkMan.Trim
            LblPhone.Text = .Phone.Trim
            LblFax.Text = .Fax.Trim
            LblMobile.Text = .Mobile.Trim
            LblAddress.Text = .Address.Trim
            LblRemark.Text = .Remark.Trim
            ' When the resource flag is the string "True", the balance is recomputed from the
            ' customer name. Otherwise the stored ShouldReceipt is used. Either way it is shown
            ' with two decimals, so 1234.5 becomes "1234.50".
            If My.Resources.BlnAccountConfusion = "True" Then
                LblShouldPayMoney.Text = Format(MyBllCustomer.GetShouldReceipt(.CustomerName.Trim), "0.00")

            Else
                LblShouldPayMoney.Text = Format(.ShouldReceipt, "0.00")
            End If
        End With
    End Sub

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
#End Region

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If ValidateData() = False Then Exit Sub
        Dim bllCustomerMoney As New MELSALIN.BLL.CustomerMoney
        Dim MyCustomerModel As New MELSALIN.Model.Customer
        Dim MyCustomerMoneyModel As New MELSALIN.Model.CustomerMoney
        Dim MyParameterModel As MELSALIN.Model.Parameter
        Dim OldMoney As Decimal = 0

        MyCustomerModel = MyBllCustomer.GetModel(CboCustomer.EditValue.ToString.Trim)
        ' OldMoney keeps the balance from before this save. It is used both to roll back a failed
        ' add and as the recorded running balance.
        OldMoney = MyCustomerModel.ShouldReceipt

        With MyCustomerModel
            ' Val reads the leading numeric part and gives 0 for empty text. For example, a
            ' balance of 500 with "120.5" entered becomes 620.5.
            .ShouldReceipt = .ShouldReceipt + Val(TxtPayMoney.Text)
        End With
        With MyCustomerMoneyModel
            ' In edit mode this ID is later replaced by the stored record's ID.
            .ID = bllCustomerMoney.GetMaxID
            .OrderID = TxtID.Text.Trim
            .CustomerID = MyCustomerModel.CustomerID.Trim
            .MoneyDate = DateEvent.Value.Date
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .Money = Val(TxtPayMoney.Text)
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            .OrderType = 3
            .ParentOrderID = ""
            .Remark = TxtMemo.Text.Trim

            ' ComeAndGoShouldMoney stores the balance before this entry. When editing, the value
            ' already stored for this OrderID is kept unchanged.
            If isAdding Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(MyBllCustomer.GetShouldReceipt(MyCustomerModel.CustomerName.Trim), "0.00")

                Else
                    .ComeAndGoShouldMoney = OldMoney.ToString("0.00")
                End If
            Else
                .ComeAndGoShouldMoney = bllCustomerMoney.GetModel(.OrderID).ComeAndGoShouldMoney

            End If
        End With

        MyParameterModel = MyBllParameter.GetModel

        With MyParameterModel
            ' The counter is reread here but saved only in the add branch, after the record was
            ' added.
            .WareOutBackPayMaxID = MyBllParameter.GetMaxId("WareOutBackPayMaxID")

            Try
                If isAdding Then

                    ' The customer is updated before the record is added. If Add throws, the
                    ' balance is set back to OldMoney, and the rethrow lets the outer handler show
                    ' the error and skip the counter update.
                    MyBllCustomer.Update(MyCustomerModel)

                    Try
                        bllCustomerMoney.Add(MyCustomerMoneyModel)
                    Catch
                        MyCustomerModel.ShouldReceipt = OldMoney
                        MyBllCustomer.Update(MyCustomerModel)
                        Throw
                    End Try

                    MyBllParameter.Update(MyParameterModel)

                ElseIf isEditing Then
                    ' Editing applies only the difference to the customer's current balance. For
                    ' example, with a balance of 620, a stored amount of 120 and a new amount of
                    ' 150, the balance becomes 650.
                    Dim CurrentShouldReceipt As Decimal
                    CurrentShouldReceipt = MyBllCustomer.GetModel(CboCustomer.EditValue.ToString.Trim).ShouldReceipt

                    Dim MyCustomerMoneyModel_old As MELSALIN.Model.CustomerMoney
                    MyCustomerMoneyModel_old = bllCustomerMoney.GetModel(isEditingID.Trim)
                    Dim OldTicketMoney As Decimal = MyCustomerMoneyModel_old.Money

                    With MyCustomerModel
                        .ShouldReceipt = CurrentShouldReceipt + (Val(TxtPayMoney.Text) - OldTicketMoney)
                    End With

                    MyBllCustomer.Update(MyCustomerModel)

                    With MyCustomerMoneyModel
                        .OrderID = MyCustomerMoneyModel_old.OrderID
                        .ID = MyCustomerMoneyModel_old.ID
                    End With

                    bllCustomerMoney.Update(MyCustomerMoneyModel)

                End If


                MsgBox("操作成功!", MsgBoxStyle.Information, "成功")

                ' The report is looked up by the saved OrderID, so it runs only after the data has
                ' been written.
                If ChkPrintPayMoney.Checked Then
                    Dim rpt As New RptMoneyInOut
                    rpt.OrderID = MyCustomerMoneyModel.OrderID.Trim
                    rpt.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutBackPay
                    rpt.ShowPreview()
                End If

                Me.Close()

            Catch ex As Exception
                MsgBox("出错了！ 错误描述：" & ex.Message, MsgBoxStyle.Critical, "未知错误")
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Returns False at the first failed check. When adding, a number that already exists can be
    ''' replaced with the next counter value if the user agrees. That new number is accepted without
    ''' being checked again.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = False
        If CboCustomer.EditValue Is Nothing OrElse CboCustomer.EditValue.ToString.Trim = "" Then
            MsgBox("客户名称不能为空，请首先选择客户，如果客户不存在，请新建客户！", MsgBoxStyle.Exclamation, "警告")
            CboCustomer.SelectAll()
            Exit Function
        End If
        If TxtID.Text.Trim = "" Then
            MsgBox("销售退款单号不能为空，请输入销售退款单号！", MsgBoxStyle.Exclamation, "警告")
            TxtID.SelectAll()
            TxtID.Focus()
            Exit Function
        End If
        If isAdding Then
            If MyBllCustomerMoney.Exists(TxtID.Text.Trim) Then
                If MsgBox("销售退款单号已经存在，要自动改变销售退款单号吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "询问") = MsgBoxResult.Yes Then
                    TxtID.Text = MyBllParameter.GetMaxId("WareOutBackPayMaxID")
                Else
                    TxtID.SelectAll()
                    TxtID.Focus()
                    Exit Function
                End If
            End If
        End If
        Return True
    End Function
    Private Sub TxtMoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPayMoney.KeyPress
        ' Allows digits, the dot and backspace (code 8). Setting the character to Chr(0) discards
        ' any other key.
        If Not (Char.IsNumber(e.KeyChar) OrElse e.KeyChar = "." OrElse Asc(e.KeyChar) = 8) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub

End Class
