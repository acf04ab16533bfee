' Records a refund payment against a supplier's purchase return and keeps the supplier's payable
' balance in step with it. Load fills the supplier and payment-type pickers and, in edit mode,
' fills the form from an existing payment record. Picking a supplier shows its details and
' balance. Save validates the input, adjusts the supplier's ShouldPay by the entered amount, and
' then writes the payment record, with its number drawn from the WareInBackPayMaxID counter. The
' caller sets isEditing and isEditingID before the form loads.
Imports System.Data.SqlClient

Public Class FrmWareInBackPay
    Dim MyBllProvideMoney As New MELSALIN.BLL.ProvideMoney
    Dim MyBllProvide As New MELSALIN.BLL.Provide
    Dim MyBllParameter As New MELSALIN.BLL.Parameter
    ''' <summary>
    ''' Mode flags set by the caller; Load clears isAdding whenever isEditing is True, so only one
    ''' save branch runs.
    ''' </summary>
    Public isAdding As Boolean = True
    Public isEditing As Boolean = False
    ''' <summary>
    ''' Key of the payment record to load and update in edit mode; unused when adding.
    ''' </summary>
    Public isEditingID As String = ""

    Private Sub FrmWareInBackPayBack_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Proposes the next refund number from the parameter counter; edit mode overwrites it with
        ' the stored OrderID.
        TxtID.Text = MyBllParameter.GetMaxId("WareInBackPayMaxID")
        '加载供应商
        Dim DviewProvide As DataView = MyBllProvide.GetAllList.Tables(0).DefaultView
        DviewProvide.Sort = "ProvideName"
        With CboProvide.Properties
            .Columns.Clear()
            .DataSource = DviewProvide
            ' A width of 0 hides the ID column, so the user searches and sees supplier names only
            ' while EditValue holds the ID.
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideID", "供应商编号", 0))
            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ProvideName", "供应商名称", 150))
            .DisplayMember = "ProvideName"
            .ValueMember = "ProvideID"
            .PopupWidth = 230
            .ImmediatePopup = True
            .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        End With

        '加载结算方式
        RefreshPayType()

        ' Supplier and number are locked while editing because Save looks the record up by
        ' isEditingID and keeps its OrderID.
        If isEditing = True Then
            isAdding = False
            EditingFillInf()
            CboProvide.Enabled = False
            TxtID.Enabled = False
        End If
    End Sub

    Private Sub EditingFillInf()
        Dim model As MELSALIN.Model.ProvideMoney = MyBllProvideMoney.GetModel(isEditingID.Trim)
        With model
            ' Setting EditValue raises CboProvide_EditValueChanged, which fills the supplier
            ' labels for the loaded record.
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

    Private Sub CboProvide_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CboProvide.EditValueChanged
        ' Despite its name, this holds the selected supplier ID; an empty selection or an unknown
        ' ID blanks the detail labels.
        Dim OrderID As String = Convert.ToString(CboProvide.EditValue)
        If OrderID Is Nothing Then
            ClearText()
            Exit Sub
        End If
        If OrderID = "" Then
            ClearText()
            Exit Sub
        End If
        If MyBllProvide.Exists(OrderID) = False Then
            ClearText()
            Exit Sub
        End If

        Dim model As MELSALIN.Model.Provide = MyBllProvide.GetModel(OrderID)

        With model
            LblName.Text = .ProvideName.Trim
            LblLinkMan.Text = .LinkMan.Trim
            LblPhone.Text = .Phone.Trim
            LblFax.Text = .Fax.Trim
            LblMobile.Text = .Mobile.Trim
            LblAddress.Text = .Address.Trim
            LblRemark.Text = .Remark.Trim
            ' When the resource flag reads "True", the balance is computed from the supplier name
            ' through GetShouldPay instead of using the stored ShouldPay field.
            If My.Resources.BlnAccountConfusion = "True" Then
                LblShouldPayMoney.Text = Format(MyBllProvide.GetShouldPay(.ProvideName.Trim), "0.00")
            Else
                LblShouldPayMoney.Text = Format(.ShouldPay, "0.00")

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

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        If ValidateData() = False Then
            Exit Sub
        End If

        Dim MyBllProviderMoney As New MELSALIN.BLL.ProvideMoney
        Dim MyModelParameter As MELSALIN.Model.Parameter
        Dim MyModelProvider As New MELSALIN.Model.Provide
        Dim MyModelProvideMoney As New MELSALIN.Model.ProvideMoney
        Dim DouShouldPay As Decimal = 0
        ' The saved balance is kept so the add branch can roll the supplier back if writing the
        ' payment fails.
        MyModelProvider = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim)
        DouShouldPay = MyModelProvider.ShouldPay
        With MyModelProvider
            ' Val reads the leading numeric part and yields 0 for empty text; with ShouldPay 500
            ' and an entry of 120 the new balance is 620.
            .ShouldPay += Val(TxtPayMoney.Text)
        End With
        With MyModelProvideMoney
            .ID = MyBllProviderMoney.GetMaxID
            .OrderID = TxtID.Text.Trim
            .ProvideID = MyModelProvider.ProvideID.Trim
            .MoneyDate = DateEvent.Value.Date
            .PayMoneyMan = TxtPayMan.Text.Trim
            .ReceiptMoneyMan = TxtReceiptMan.Text.Trim
            .Money = Val(TxtPayMoney.Text)
            .PayType = CboPayType.Text.Trim
            .PayTicketID = TxtTicketID.Text.Trim
            ' Fixed order type for this kind of payment.
            .OrderType = 3
            .ParentOrderID = ""
            .Remark = TxtMemo.Text.Trim
            ' ComeAndGoShouldMoney snapshots the balance before this payment on add (500 in the
            ' example above); on edit it keeps the value stored on the existing record.
            If isAdding = True Then
                If My.Resources.BlnAccountConfusion = "True" Then
                    .ComeAndGoShouldMoney = Format(MyBllProvide.GetShouldPay(MyModelProvider.ProvideName.Trim), "0.00")
                Else
                    .ComeAndGoShouldMoney = DouShouldPay.ToString("0.00")

                End If
            Else
                .ComeAndGoShouldMoney = MyBllProviderMoney.GetModel(.OrderID).ComeAndGoShouldMoney

            End If
        End With

        MyModelParameter = MyBllParameter.GetModel
        With MyModelParameter
            ' Re-reads the counter just before saving, so the value stored after a successful add
            ' comes from GetMaxId rather than from TxtID.
            .WareInBackPayMaxID = MyBllParameter.GetMaxId("WareInBackPayMaxID")
        End With
        Try
            If isAdding = True Then
                '更新供应商的应付款金额
                MyBllProvide.Update(MyModelProvider)

                Try
                    MyBllProviderMoney.Add(MyModelProvideMoney)
                Catch
                    MyModelProvider.ShouldPay = DouShouldPay
                    MyBllProvide.Update(MyModelProvider)
                    Throw
                End Try
                MyBllParameter.Update(MyModelParameter)
            ElseIf isEditing = True Then
                ' Edit applies only the difference to the current balance: current 620, old amount
                ' 120, new amount 150 gives 620 + 30 = 650.
                Dim DouOldShouldPay As Decimal = MyBllProvide.GetModel(CboProvide.EditValue.ToString.Trim).ShouldPay
                Dim ModelProvideMoney As MELSALIN.Model.ProvideMoney = MyBllProviderMoney.GetModel(isEditingID.Trim)
                Dim DouOldMoney As Decimal = ModelProvideMoney.Money '用于计算MyModelProvider的ShouldPay
                With MyModelProvider
                    .ShouldPay = DouOldShouldPay + (Val(TxtPayMoney.Text) - DouOldMoney)
                End With
                MyBllProvide.Update(MyModelProvider)

                With MyModelProvideMoney
                    ' Keeps the existing record's key and number so Update overwrites that record
                    ' instead of creating a new one.
                    .OrderID = ModelProvideMoney.OrderID
                    .ID = ModelProvideMoney.ID
                End With
                MyBllProviderMoney.Update(MyModelProvideMoney)
            End If

            MsgBox("操作成功!", vbInformation, "成功")
            ' Printing and closing happen only after both writes succeed.
            If ChkPrintPayMoney.Checked = True Then
                Dim RptMoneyInOut As New RptMoneyInOut
                RptMoneyInOut.OrderID = MyModelProvideMoney.OrderID.Trim
                RptMoneyInOut.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInBackPay
                RptMoneyInOut.ShowPreview()
            End If
            Me.Close()
        Catch ex As Exception
            MsgBox("出错了！ 错误描述：" & ex.Message, vbCritical, "未知错误")
        End Try

    End Sub

    Private Function ValidateData() As Boolean
        ' Each early Exit Function returns the default False, so Save stops on the first failed
        ' check.
        Dim BlnPass As Boolean = False
        If CboProvide.EditValue Is Nothing OrElse CboProvide.EditValue.ToString.Trim = "" Then
            MsgBox("供应商名称不能为空，请首先选择供应商，如果供应商不存在，请新建供应商！", vbExclamation, "警告")
            CboProvide.SelectAll()
            Exit Function
        End If

        If TxtID.Text.Trim = "" Then
            MsgBox("采购退款单号不能为空，请输入采购退款单号！", vbExclamation, "警告")
            TxtID.SelectAll()
            TxtID.Focus()
            Exit Function
        End If

        If isAdding = True Then
            ' When adding with a number that already exists, the user can accept a fresh number
            ' from the counter or go back and edit it.
            If MyBllProvideMoney.Exists(TxtID.Text.Trim) = True Then
                If MsgBox("采购退款单号已经存在，要自动改变采购退款单号吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "询问") = MsgBoxResult.Yes Then
                    TxtID.Text = MyBllParameter.GetMaxId("WareInBackPayMaxID")
                Else
                    TxtID.SelectAll()
                    TxtID.Focus()
                    Exit Function
                End If
            End If
        End If

        BlnPass = True
        Return BlnPass
    End Function

    Private Sub TxtMoney_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPayMoney.KeyPress
        ' Lets through digits, the decimal point and Backspace (code 8); any other key is
        ' discarded.
        If Char.IsNumber(e.KeyChar) = False AndAlso e.KeyChar <> "." AndAlso Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub CboPayType_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CboPayType.ButtonClick
        ' The picker's buttons are told apart by caption: one reloads the list, the other opens
        ' FrmPayType and reloads only when that dialog returns OK.
        Select Case e.Button.Caption
            Case "刷新"
                RefreshPayType()
            Case "新建"
                If FrmPayType.ShowDialog = DialogResult.OK Then
                    RefreshPayType()
                End If
        End Select
    End Sub

    Private Sub RefreshPayType()
        Dim BllPayType As New MELSALIN.BLL.PayType
        Dim TablePayType As DataTable = BllPayType.GetAllList.Tables(0)
        With CboPayType.Properties
            ' Clearing first means repeated refreshes do not duplicate entries; the chosen text
            ' stays free text and is saved as typed.
            .Items.Clear()
            For Each r As DataRow In TablePayType.Rows
                .Items.Add(r("PayTypeName").ToString.Trim)
            Next
        End With

    End Sub
End Class
