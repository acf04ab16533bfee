' Supplies Simplified Chinese text for the DevExpress editor controls by overriding the library's
' string lookup. The Localizer base class asks GetLocalizedString for each UI string by StringId.
' This class answers for a fixed set of ids covering the date editor, navigator hints, picture and
' text edit menus, tab header buttons and message box buttons. Any other id falls through to the
' base class, so it keeps its default text.
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Public Class ConvertDevExpressToChinese


    Inherits Localizer

    ''' <summary>
    ''' Maps each handled StringId to a literal through one Select Case with no shared state. Each
    ''' call is independent and returns immediately on a match. Duplicate texts such as the two copy
    ''' menus are written out separately per id.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As StringId) _
       As String
        Select Case id
            Case StringId.DateEditToday
                Return "今天"
            Case StringId.DateEditClear
                Return "清空"
            Case StringId.ImagePopupEmpty
                Return "(空的)"
            Case StringId.ImagePopupPicture
                Return "(图片)"
            Case StringId.InvalidValueText
                Return "无效的值"
            Case StringId.NavigatorAppendButtonHint
                Return "附加"
            Case StringId.NavigatorCancelEditButtonHint
                Return "取消编辑"
            Case StringId.NavigatorEditButtonHint
                Return "编辑"
            Case StringId.NavigatorEndEditButtonHint
                Return "结束编辑"
            Case StringId.NavigatorFirstButtonHint
                ' The "&F" marks F as the keyboard access key, and the parenthesized letter keeps
                ' that mnemonic visible beside the Chinese label. The same pattern is used by
                ' every "(&X)" entry below.
                Return "第一条(&F)"
            Case StringId.NavigatorLastButtonHint
                Return "最后一条(&L)"
            Case StringId.NavigatorNextButtonHint
                Return "下一条(&N)"
            Case StringId.NavigatorNextPageButtonHint
                Return "下一页"
            Case StringId.NavigatorPreviousButtonHint
                Return "上一条(&P)"
            Case StringId.NavigatorPreviousPageButtonHint
                Return "上一页"
            Case StringId.NavigatorRemoveButtonHint
                Return "删除(&D)"
            ' The control fills {0} and {1} through composite formatting, so both placeholders
            ' must stay for the navigator text to format correctly.
            Case StringId.NavigatorTextStringFormat
                Return "{0}/{1}条"
            Case StringId.OK
                Return "确定(&O)"
            Case StringId.PictureEditMenuCopy
                Return "复制(&C)"
            Case StringId.PictureEditMenuCut
                Return "剪切(&T)"
            Case StringId.PictureEditMenuDelete
                Return "删除(&D)"
            Case StringId.PictureEditMenuLoad
                Return "载入(&L)"
            Case StringId.PictureEditMenuPaste
                Return "粘贴(&P)"
            Case StringId.PictureEditMenuSave
                Return "保存(&S)"
            Case StringId.PictureEditOpenFileError
                Return "错误的图片文件格式"
            Case StringId.PictureEditOpenFileErrorCaption
                Return "打开失败"
            Case StringId.PictureEditOpenFileTitle
                Return "打开"
            ' Uses the standard file dialog filter syntax of alternating description|pattern
            ' pairs, giving three choices here; the element count must stay even.
            Case StringId.PictureEditSaveFileFilter
                Return "BMP (*.bmp)|*.bmp|GIF (*.gif)|*.gif|JPEG (*.jpg)|*.jpg"
            Case StringId.PictureEditSaveFileTitle
                Return "另存为"
            Case StringId.TabHeaderButtonClose
                Return "关闭(&C)"
            Case StringId.TabHeaderButtonNext
                Return "下一页(&N)"
            Case StringId.TabHeaderButtonPrev
                Return "上一页(&P)"

            Case StringId.TextEditMenuCopy
                Return "复制(&C)"
            Case StringId.TextEditMenuCut
                Return "剪切(&T)"
            Case StringId.TextEditMenuDelete
                Return "删除(&D)"
            Case StringId.TextEditMenuPaste
                Return "粘贴(&P)"
            Case StringId.TextEditMenuSelectAll
                Return "全选(&A)"
            Case StringId.TextEditMenuUndo
                Return "撤销(&U)"

            Case StringId.UnknownPictureFormat
                Return "未知的图片格式"
            Case StringId.XtraMessageBoxAbortButtonText
                Return "放弃(&A)"
            Case StringId.XtraMessageBoxCancelButtonText
                Return "取消(&C)"
            Case StringId.XtraMessageBoxIgnoreButtonText
                Return "忽略(&I)"
            Case StringId.XtraMessageBoxNoButtonText
                Return "否(&N)"
            Case StringId.XtraMessageBoxOkButtonText
                Return "确定(&O)"
            Case StringId.XtraMessageBoxRetryButtonText
                Return "重试(&R)"
            Case StringId.XtraMessageBoxYesButtonText
                Return "是(&Y)"
        End Select

        ' Reached for every id not listed above, so unlisted strings keep the base localizer's
        ' text instead of becoming empty.
        Return MyBase.GetLocalizedString(id)
    End Function

End Class
