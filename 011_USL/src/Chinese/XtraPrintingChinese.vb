' Supplies Simplified Chinese text for the DevExpress print preview by overriding the two members
' of PreviewLocalizer that the library queries. GetLocalizedString receives a PreviewStringId and
' returns a fixed Chinese or mixed-language string for each id it recognises. Any other id falls
' through to the base localizer. There is no state: each call is a pure lookup, so one instance
' can answer every request the preview makes.
Imports DevExpress.XtraPrinting.Localization

Namespace Chinese
''' <summary>
''' Takes effect only where an instance is installed as the preview's localizer; constructing it
''' alone changes nothing on screen.
''' </summary>
Public Class XtraPrintingChinese
    Inherits PreviewLocalizer
    ''' <summary>
    ''' Returns the display name of the language this localizer provides, not a culture code.
    ''' </summary>
    Public Overrides ReadOnly Property Language() As String
        Get
            Return "简体中文"
        End Get
    End Property

    ''' <summary>
    ''' Ids with no Case below return the base localizer's default text.
    ''' </summary>
    Public Overrides Function GetLocalizedString(ByVal id As DevExpress.XtraPrinting.Localization.PreviewStringId) As String
        ' Each arm matches an id by its underlying integer, converted with CType, rather than by
        ' enum member name. If the library's enum numbering changed, these strings would attach to
        ' different ids. No number appears in two arms. Because Select Case takes the first
        ' matching arm, a second arm for an existing number would never be reached.
        Select Case id
            Case CType(0, PreviewStringId)
                Return "取消"
            Case CType(1, PreviewStringId)
                Return "确定"
            Case CType(3, PreviewStringId)
                Return "应用"
            Case CType(2, PreviewStringId)
                Return "帮助"
            Case CType(195, PreviewStringId)
                ' The text stays in Latin letters. Whatever string an arm returns is shown exactly
                ' as written, so mixed Chinese and English here is deliberate data, not a
                ' formatting step.
                Return "Email"
            Case CType(127, PreviewStringId)
                Return "底边距"
            Case CType(124, PreviewStringId)
                Return "英寸"
            Case CType(128, PreviewStringId)
                Return "左边距"
            Case CType(125, PreviewStringId)
                Return "毫米"
            Case CType(129, PreviewStringId)
                Return "右边距"
            Case CType(126, PreviewStringId)
                Return "上边距"
            Case CType(183, PreviewStringId)
                Return "背景色"
            Case CType(172, PreviewStringId)
                Return "背景"
            Case CType(58, PreviewStringId)
                ' These document-type names, and the "格式" names further down, are separate ids.
                ' Editing one label does not change its counterpart, so a wording change may need
                ' to be made in both places.
                Return "CSV文档"
            Case CType(178, PreviewStringId)
                Return "关闭"
            Case CType(176, PreviewStringId)
                Return "导出"
            Case CType(170, PreviewStringId)
                Return "文件"
            Case CType(56, PreviewStringId)
                Return "图像文档"
            Case CType(66, PreviewStringId)
                Return "Html文档"
            Case CType(60, PreviewStringId)
                Return "Mht文档"
            Case CType(53, PreviewStringId)
                Return "查看方式"
            Case CType(173, PreviewStringId)
                Return "页面设置"
            Case CType(52, PreviewStringId)
                Return "PDF文档"
            Case CType(174, PreviewStringId)
                Return "打印设置"
            Case CType(175, PreviewStringId)
                Return "直接打印"
            Case CType(64, PreviewStringId)
                Return "Rtf文档"
            Case CType(177, PreviewStringId)
                ' The same text is returned again for a different id further down. The two arms
                ' are independent and must be edited together to stay consistent.
                Return "另存并 Email"
            Case CType(55, PreviewStringId)
                Return "Txt文档"
            Case CType(171, PreviewStringId)
                Return "查看"
            Case CType(181, PreviewStringId)
                Return "连续查看"
            Case CType(182, PreviewStringId)
                Return "单页查看"
            Case CType(180, PreviewStringId)
                Return "状态栏"
            Case CType(179, PreviewStringId)
                Return "工具栏"
            Case CType(184, PreviewStringId)
                Return "水印"
            Case CType(62, PreviewStringId)
                Return "Xls文档"
            Case CType(185, PreviewStringId)
                Return "页面宽度"
            Case CType(186, PreviewStringId)
                Return "文档宽度"
            Case CType(101, PreviewStringId)
                Return "页"
            Case CType(103, PreviewStringId)
                Return "创建文档..."
            Case CType(108, PreviewStringId)
                Return "警告!"
            Case CType(102, PreviewStringId)
                Return "空文档"
            Case CType(111, PreviewStringId)
                Return "字体大小不能设置0或者负数"
            Case CType(110, PreviewStringId)
                Return "页面范围不正确"
            Case CType(105, PreviewStringId)
                Return "系统中没有安装打印机"
            Case CType(112, PreviewStringId)
                Return "字体不支持"
            Case CType(109, PreviewStringId)
                ' Some message strings end in a question; the text is returned unchanged and any
                ' yes/no handling lies with the caller.
                Return "页边据设置有误，部分内容在可打印区域之外，继续吗？"
            Case CType(104, PreviewStringId)
                Return "不能获取网络打印机"
            Case CType(107, PreviewStringId)
                Return "打印机不支持选择的页面大小，继续吗？"
            Case CType(106, PreviewStringId)
                Return "打印机名称不正确，请检查打印机设置"
            Case CType(191, PreviewStringId)
                ' Bracketed strings are returned verbatim, with the brackets included, so the
                ' brackets are part of the displayed text.
                Return "[打印日期]"
            Case CType(189, PreviewStringId)
                Return "[Page #]"
            Case CType(190, PreviewStringId)
                Return "[Page # of Pages #]"
            Case CType(192, PreviewStringId)
                Return "[打印时间]"
            Case CType(193, PreviewStringId)
                Return "用户名"
            Case CType(5, PreviewStringId)
                Return "打印预览"
            Case CType(68, PreviewStringId)
                Return "BMP 格式"
            Case CType(165, PreviewStringId)
                Return "Csv 格式"
            Case CType(169, PreviewStringId)
                Return "Htm 格式"
            Case CType(72, PreviewStringId)
                Return "Jpg 格式"
            Case CType(166, PreviewStringId)
                Return "Mht 格式"
            Case CType(163, PreviewStringId)
                Return "Pdf 格式"
            Case CType(74, PreviewStringId)
                Return "Png 格式"
            Case CType(168, PreviewStringId)
                Return "Rtf 格式"
            Case CType(76, PreviewStringId)
                Return "Tif 格式"
            Case CType(164, PreviewStringId)
                Return "Txt 格式"
            Case CType(80, PreviewStringId)
                Return "Wmf 格式"
            Case CType(167, PreviewStringId)
                Return "Xls 格式"
            Case CType(162, PreviewStringId)
                Return "另存为"
            Case CType(82, PreviewStringId)
                Return "当前页:"
            Case CType(86, PreviewStringId)
                ' The braces are composite-format placeholders. A caller formatting this with,
                ' say, 3 and 10 gets "3 of 10", so a translation must keep both {0} and {1}.
                Return "{0} of {1}"
            Case CType(84, PreviewStringId)
                Return "无"
            Case CType(81, PreviewStringId)
                Return "总共页数:"
            Case CType(83, PreviewStringId)
                Return "缩放倍数:"
            ' The text "页" is returned for two different ids. Several other words, such as "背景",
            ' "水印", "缩放", "工具栏" and "状态栏", are also shared by more than one id.
            Case CType(131, PreviewStringId)
                Return "页"
            Case CType(35, PreviewStringId)
                Return "背景"
            Case CType(37, PreviewStringId)
                Return "关闭预览窗口"
            Case CType(7, PreviewStringId)
                Return "自定义"
            Case CType(39, PreviewStringId)
                Return "页眉页脚"
            Case CType(43, PreviewStringId)
                Return "导出文档"
            Case CType(25, PreviewStringId)
                Return "第一页"
            Case CType(41, PreviewStringId)
                Return "拖动工具"
            Case CType(31, PreviewStringId)
                Return "最后一页"
            Case CType(15, PreviewStringId)
                Return "放大镜工具"
            Case CType(47, PreviewStringId)
                Return "文档地图"
            Case CType(33, PreviewStringId)
                Return "显示多页"
            Case CType(29, PreviewStringId)
                Return "下一页"
            Case CType(13, PreviewStringId)
                Return "页面设置"
            Case CType(27, PreviewStringId)
                Return "前一页"
            Case CType(9, PreviewStringId)
                Return "打印设置"
            Case CType(11, PreviewStringId)
                Return "直接打印"
            Case CType(23, PreviewStringId)
                Return "查找"
            Case CType(45, PreviewStringId)
                Return "另存并 Email"
            Case CType(49, PreviewStringId)
                Return "水印"
            Case CType(21, PreviewStringId)
                Return "缩放"
            Case CType(17, PreviewStringId)
                Return "放大"
            Case CType(19, PreviewStringId)
                Return "缩小"
            Case CType(149, PreviewStringId)
                Return "右倾斜"
            Case CType(150, PreviewStringId)
                Return "左倾斜"
            Case CType(147, PreviewStringId)
                Return "水平"
            Case CType(148, PreviewStringId)
                Return "垂直"
            Case CType(155, PreviewStringId)
                Return "居中"
            Case CType(154, PreviewStringId)
                Return "左"
            Case CType(156, PreviewStringId)
                Return "右"
            Case CType(134, PreviewStringId)
                Return "裁剪"
            Case CType(133, PreviewStringId)
                Return "拉伸"
            Case CType(135, PreviewStringId)
                Return "缩放"
            Case CType(159, PreviewStringId)
                Return "全部页面"
            Case CType(160, PreviewStringId)
                Return "第几页:"
            Case CType(132, PreviewStringId)
                Return "选择图片"
            Case CType(152, PreviewStringId)
                Return "中间"
            Case CType(153, PreviewStringId)
                Return "顶部"
            Case CType(136, PreviewStringId)
                Return "快速"
            Case CType(137, PreviewStringId)
                Return "机密"
            Case CType(138, PreviewStringId)
                Return "复制"
            Case CType(139, PreviewStringId)
                Return "不能复制"
            Case CType(140, PreviewStringId)
                Return "水印"
            Case CType(158, PreviewStringId)
                Return "置后"
            Case CType(157, PreviewStringId)
                Return "置前"
            Case CType(198, PreviewStringId)
                Return "状态栏"
            Case CType(196, PreviewStringId)
                Return "工具栏"
        End Select
        ' Reached only when no arm matched, because every arm returns immediately.
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
End Namespace
