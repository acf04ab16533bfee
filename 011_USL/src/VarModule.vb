' Maps a document number to the window that edits it or the report that prints it, using its first
' two letters as the document type. EditOrder and PrintOrder share the same prefix table: CK, CT,
' XK and XT are goods documents, CF and CB are checked through ProvideMoney, and XF and XB through
' CustomerMoney. Each branch asks the matching BLL class whether the number exists before opening
' anything. Both return True only when a window or preview was actually opened. The module-level
' values declared above are read by other parts of the program.
Imports MELSALIN.BLL
''' <summary>
''' Members are Public inside a Module, so any form can call them without an instance or qualifier.
''' </summary>
Module VarModule
    '常量定义
    '-----系统加密密钥
    Public Public_Reg_GENG As Object = "REG_KEY_PLACEHOLDER"
    '-----试用天数
    Public Public_Try_Days As Object = 30
    '-----非注册用户每天使用次数限制
    Public Public_NoReg_UseTimes_EveryDay As Object = 30
    '-----程序关闭时是否锁机
    Public WhetherLockCompurter As Object = False


    '关于对话框中的内容
    Public StrAboutMsg As String = "感谢你对示例商贸有限公司的支持,公司联系方式：" & Chr(10) _
                                        & "    -> 地址：  示例市示例路1号" & Chr(10) _
                                        & "    -> 电话：  000-00000000" & Chr(10) _
                                        & "    -> 传真：  000-00000001" & Chr(10) _
                                        & "    -> QQ：    10000001、10000002 " & Chr(10) & Chr(10) _
                                        & "欢迎来电咨询。" & Chr(10)
    ''' <summary>
    ''' Returns False without any message for an unknown prefix or a number the BLL cannot find.
    ''' Only an empty number gets a warning box, so callers must report the other failures
    ''' themselves.
    ''' </summary>
    Public Function EditOrder(ByVal strOrderID As String) As Boolean
        ' VB string equality treats Nothing as equal to "", so a Nothing argument also shows this
        ' warning instead of failing later in Left.
        If strOrderID = "" Then
            MsgBox("单据编号不能为空，请输入单据编号！", MsgBoxStyle.Exclamation, "警告")
            Return False
        End If

        ' Left tolerates short input, so "C" gives "C", which falls through to Case Else and
        ' returns False. For example, "ck0012" becomes "ck", and ToUpper turns it into "CK" so the
        ' goods-in branch matches.
        Dim strID As String = Left(strOrderID, 2)
        strID = strID.ToUpper
        Select Case strID
            Case "CK"
                Dim bllwj As New WareIn
                ' Checks that the number exists before building the form, so the form is never
                ' opened on a missing record.
                If bllwj.Exists(strOrderID) Then
                    Dim winwj As New FrmWareIn
                    ' The mode flags and the number are set before Show, so they are in place when
                    ' the form opens. The form edits this existing number rather than starting a
                    ' new one.
                    winwj.isAdding = False
                    winwj.isEditing = True
                    winwj.isEditingID = strOrderID
                    ' The goods forms open as non-modal MDI children of FrmMain, so EditOrder
                    ' returns True immediately while the form stays open.
                    winwj.MdiParent = FrmMain
                    winwj.Show()
                Else
                    Return False
                End If
            Case "CT"
                Dim bllwj As New WareInBack
                If bllwj.Exists(strOrderID) Then
                    Dim winwj As New FrmWareInBack
                    winwj.isAdding = False
                    winwj.isEditing = True
                    winwj.isEditingID = strOrderID
                    winwj.MdiParent = FrmMain
                    winwj.Show()
                Else
                    Return False
                End If
            Case "XK"
                Dim bllwj As New WareOut
                If bllwj.Exists(strOrderID) Then
                    Dim winwj As New FrmWareOut
                    winwj.isAdding = False
                    winwj.isEditing = True
                    winwj.isEditingID = strOrderID
                    winwj.MdiParent = FrmMain
                    winwj.Show()
                Else
                    Return False
                End If
            Case "XT"
                Dim bllwj As New WareOutBack
                If bllwj.Exists(strOrderID) Then
                    Dim winwj As New FrmWareOutBack
                    winwj.isAdding = False
                    winwj.isEditing = True
                    winwj.isEditingID = strOrderID
                    winwj.MdiParent = FrmMain
                    winwj.Show()
                Else
                    Return False
                End If
            ' A payment record may belong to a goods document. When ParentOrderID is filled in,
            ' the user is sent to that goods document instead of a standalone payment window.
            Case "CF"
                Dim bllcf As New ProvideMoney
                If bllcf.Exists(strOrderID) Then
                    Dim strParentOrderID As String = bllcf.GetModel(strOrderID).ParentOrderID
                    ' An empty parent means this is a standalone payment. Its dialog opens with
                    ' ShowDialog, which is modal and has no MDI parent, so EditOrder returns only
                    ' after the dialog closes.
                    If strParentOrderID = "" Then
                        Dim winCfPay As New FrmWareInPay
                        winCfPay.isAdding = False
                        winCfPay.isEditing = True
                        winCfPay.isEditingID = strOrderID
                        winCfPay.ShowDialog()
                    Else
                        Dim winwj As New FrmWareIn
                        winwj.isAdding = False
                        winwj.isEditing = True
                        ' The form is keyed by the parent number, not by the payment number that
                        ' was typed in. For example, if CF001 has parent CK005, the CK005 goods
                        ' form opens.
                        winwj.isEditingID = strParentOrderID
                        winwj.MdiParent = FrmMain
                        winwj.Show()
                    End If
                Else
                    Return False
                End If

            ' Same rule as CF, but an empty parent opens the goods-in return payment dialog and a
            ' filled parent opens the goods-in return form.
            Case "CB"
                Dim bllcf As New ProvideMoney
                If bllcf.Exists(strOrderID) Then
                    Dim strParentOrderID As String = bllcf.GetModel(strOrderID).ParentOrderID
                    If strParentOrderID = "" Then
                        Dim winCfPay As New FrmWareInBackPay
                        winCfPay.isAdding = False
                        winCfPay.isEditing = True
                        winCfPay.isEditingID = strOrderID
                        winCfPay.ShowDialog()
                    Else
                        Dim winwj As New FrmWareInBack
                        winwj.isAdding = False
                        winwj.isEditing = True
                        winwj.isEditingID = strParentOrderID
                        winwj.MdiParent = FrmMain
                        winwj.Show()
                    End If
                Else
                    Return False
                End If
            ' Same pattern, but the lookup goes through CustomerMoney and leads to the goods-out
            ' payment dialog or the goods-out form.
            Case "XF"
                Dim bllcf As New CustomerMoney
                If bllcf.Exists(strOrderID) Then
                    Dim strParentOrderID As String = bllcf.GetModel(strOrderID).ParentOrderID
                    If strParentOrderID = "" Then
                        Dim winCfPay As New FrmWareOutPay
                        winCfPay.isAdding = False
                        winCfPay.isEditing = True
                        winCfPay.isEditingID = strOrderID
                        winCfPay.ShowDialog()
                    Else
                        Dim winwj As New FrmWareOut
                        winwj.isAdding = False
                        winwj.isEditing = True
                        winwj.isEditingID = strParentOrderID
                        winwj.MdiParent = FrmMain
                        winwj.Show()
                    End If
                Else
                    Return False
                End If
            ' Uses CustomerMoney like XF, but leads to the goods-out return payment dialog or the
            ' goods-out return form.
            Case "XB"
                Dim bllcf As New CustomerMoney
                If bllcf.Exists(strOrderID) Then
                    Dim strParentOrderID As String = bllcf.GetModel(strOrderID).ParentOrderID
                    If strParentOrderID = "" Then
                        Dim winCfPay As New FrmWareOutBackPay
                        winCfPay.isAdding = False
                        winCfPay.isEditing = True
                        winCfPay.isEditingID = strOrderID
                        winCfPay.ShowDialog()
                    Else
                        Dim winwj As New FrmWareOutBack
                        winwj.isAdding = False
                        winwj.isEditing = True
                        winwj.isEditingID = strParentOrderID
                        winwj.MdiParent = FrmMain
                        winwj.Show()
                    End If
                Else
                    Return False
                End If
            ' Prefixes outside the eight known codes are rejected without a message.
            Case Else
                Return False
        End Select
        ' Reached only after a branch has opened a form or dialog, because every failure path has
        ' already returned False.
        Return True
    End Function

    ''' <summary>
    ''' Uses the same empty check, prefix table and existence checks as EditOrder, but opens a
    ''' report preview instead of an editing window. The return value follows the same rules.
    ''' </summary>
    Public Function PrintOrder(ByVal strOrderID As String) As Boolean
        If strOrderID = "" Then
            MsgBox("单据编号不能为空，请输入单据编号！", MsgBoxStyle.Exclamation, "警告")
            Return False
        End If

        ' Same two-letter, case-insensitive prefix rule as EditOrder, so both functions accept the
        ' same numbers.
        Dim strID As String = Left(strOrderID, 2)
        strID = strID.ToUpper
        Select Case strID
            Case "CK"
                Dim bllwj As New WareIn
                If bllwj.Exists(strOrderID) Then
                    ' All four goods prefixes share one report class. OrderType picks which kind
                    ' of document it loads for OrderID.
                    Dim rptwj As New RptWareInOut
                    rptwj.OrderID = strOrderID
                    ' Both properties are set before ShowPreview, so the preview is built for this
                    ' number and type.
                    rptwj.OrderType = RptWareInOut.OrderTypeEnum.WareIn
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            Case "CT"
                Dim bllwj As New WareInBack
                If bllwj.Exists(strOrderID) Then
                    Dim rptwj As New RptWareInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptWareInOut.OrderTypeEnum.WareInBack
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            Case "XK"
                Dim bllwj As New WareOut
                If bllwj.Exists(strOrderID) Then
                    Dim rptwj As New RptWareInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptWareInOut.OrderTypeEnum.WareOut
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            Case "XT"
                Dim bllwj As New WareOutBack
                If bllwj.Exists(strOrderID) Then
                    Dim rptwj As New RptWareInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptWareInOut.OrderTypeEnum.WareOutBack
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            ' Unlike EditOrder, payment numbers always print their own payment report, even when a
            ' parent document exists.
            Case "CF"
                Dim bllwj As New ProvideMoney
                If bllwj.Exists(strOrderID) Then
                    ' The four payment prefixes share RptMoneyInOut. The enum value tells it which
                    ' payment kind OrderID belongs to.
                    Dim rptwj As New RptMoneyInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInPay
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            Case "CB"
                Dim bllwj As New ProvideMoney
                If bllwj.Exists(strOrderID) Then
                    Dim strParentID As String = bllwj.GetModel(strOrderID).ParentOrderID
                    Dim rptwj As New RptMoneyInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareInBackPay
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            Case "XF"
                Dim bllwj As New CustomerMoney
                If bllwj.Exists(strOrderID) Then
                    Dim rptwj As New RptMoneyInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutPay
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            ' Looked up through CustomerMoney like XF, but printed as a goods-out return payment.
            Case "XB"
                Dim bllwj As New CustomerMoney
                If bllwj.Exists(strOrderID) Then
                    Dim rptwj As New RptMoneyInOut
                    rptwj.OrderID = strOrderID
                    rptwj.OrderType = RptMoneyInOut.OrderPayTypeEnum.WareOutBackPay
                    rptwj.ShowPreview()
                Else
                    Return False
                End If
            ' Unknown prefixes print nothing and return False silently.
            Case Else
                Return False
        End Select
        ' True means a preview was shown. It does not mean the document was printed.
        Return True
    End Function

End Module
