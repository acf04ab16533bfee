' A composite date-entry control. A masked ButtonEdit holds the date text, a DateEdit supplies the
' drop-down calendar, and a TextBox caption with a NumericUpDown switches between the solar and
' lunar captions. Picking a calendar date writes yyyy-MM-dd text back into the editor. Leaving the
' editor checks the text against the calendar that the caption names, reports errors through
' ErrorProvider, and on success passes the date to the DateEdit. The validation, key-press and
' calendar handlers all share the IsRightDate flag, which Text_IsRight exposes, and caption
' changes, text changes and key presses are raised again as events for the host.
Imports DevExpress

Public Enum CalendarType
    LunarCalendar = 0
    SolarCalendar = 1
End Enum
Public Class MyDatePicker
#Region "自定义属性"
    Private StrLunarCalendar_Caption As String = "农历"      '默认的农历标题
    Private StrSolarCalendar_Caption As String = "公历"    '默认的公历标题
    ''' <summary>
    ''' Set True by any key press or calendar pick and False only when validation fails, so it stays
    ''' False until one of those has run.
    ''' </summary>
    Private IsRightDate As Boolean   '输入值对错的属性
    Public Property Text_Date() As String '输入值
        Get
            Return ButtonEdit.Text
        End Get
        Set(ByVal value As String)
            ButtonEdit.Text = value
            ' The DateEdit is updated only when the value parses as a date; if that changes its
            ' value, DateEdit_DateTimeChanged rewrites the editor text as yyyy-MM-dd.
            If IsDate(value) Then
                DateEdit.DateTime = value
            End If
        End Set
    End Property
    Public Property LunarCalendar_Caption() As String
        Get
            Return StrLunarCalendar_Caption
        End Get
        Set(ByVal value As String)
            StrLunarCalendar_Caption = value
        End Set
    End Property
    Public Property SolarCalendar_Caption() As String
        Get
            Return StrSolarCalendar_Caption
        End Get
        Set(ByVal value As String)
            StrSolarCalendar_Caption = value
        End Set
    End Property
    Public Property Text_DateType() As CalendarType  '日期类型
        Get
            ' Any caption other than the lunar one, including an empty one, reads as
            ' SolarCalendar.
            Return IIf(TextBox.Text = StrLunarCalendar_Caption, CalendarType.LunarCalendar, CalendarType.SolarCalendar)
        End Get
        Set(ByVal value As CalendarType)
            ' Changing a caption property later does not refresh the TextBox until this setter
            ' runs again.
            TextBox.Text = IIf(value = CalendarType.LunarCalendar, StrLunarCalendar_Caption, StrSolarCalendar_Caption)
        End Set
    End Property
    Public ReadOnly Property Text_IsRight() As Boolean  '用户是否输入正确格式的日期
        Get
            Return IsRightDate
        End Get
    End Property
#End Region
#Region "自定义事件"
    Public Event MyCalendarTypeChange(ByVal sender As Object, ByVal e As System.EventArgs) '改变日期类型事件
    Public Event MyDateTextChange(ByVal sender As Object, ByVal e As System.EventArgs)  '文本框文本改变事件
    Public Event MyDateTextKeypress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) '文本框键盘响应事件
#End Region
    Private Sub NumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown.ValueChanged
        ' Either spin direction flips the caption, so the numeric value itself is never used.
        TextBox.Text = IIf(TextBox.Text = StrLunarCalendar_Caption, StrSolarCalendar_Caption, StrLunarCalendar_Caption)
        ButtonEdit.Focus()
        RaiseEvent MyCalendarTypeChange(sender, e)  '触发改变日期类型事件
    End Sub
    Private Sub ButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ButtonEdit.ButtonClick
        DateEdit.ShowPopup()
    End Sub
    Private Sub DateEdit_DateTimeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateEdit.DateTimeChanged
        Dim DefaultValue As String = "0001-01-01"
        ' A calendar value of 0001-01-01 is shown as an empty editor rather than as that date.
        If Format(DateEdit.DateTime, "yyyy-MM-dd") = DefaultValue Then
            ButtonEdit.Text = ""
        Else
            ButtonEdit.Text = Format(DateEdit.DateTime, "yyyy-MM-dd")
        End If
        ErrorProvider.Clear()  '清除错误框
        IsRightDate = True  '日期格式正确
    End Sub
    Private Sub MyDatePicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ChineseLocalizer As DevExpress.XtraEditors.Controls.Localizer = New ConvertDevExpressToChinese
        ' Localizer.Active is shared, so this localizer applies to every DevExpress editor in the
        ' process, not only this control.
        DevExpress.XtraEditors.Controls.Localizer.Active = ChineseLocalizer
        ' The same layout is recomputed in MyDatePicker_SizeChanged whenever the control is
        ' resized.
        ButtonEdit.Width = Me.Width - 18
        DateEdit.Width = Me.Width - 18
        NumericUpDown.Left = ButtonEdit.Width - 31
        TextBox.Left = ButtonEdit.Width - 57
        SolarCalendar_Caption = StrSolarCalendar_Caption
        LunarCalendar_Caption = StrLunarCalendar_Caption
    End Sub
    Private Sub ButtonEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ButtonEdit.KeyPress
        ' Any keystroke clears the error and marks the input correct until the next validation.
        ErrorProvider.Clear()
        IsRightDate = True
    End Sub
    Private Sub ButtonEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.TextChanged
        RaiseEvent MyDateTextChange(sender, e)    '触发文本框文本改变事件
    End Sub
    Private Sub ButtonEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ButtonEdit.Validating
        ' A mask with no digits entered counts as valid, and the DateEdit keeps its previous
        ' value.
        If ButtonEdit.Text = "____-__-__" Then
            IsRightDate = True
            Exit Sub
        End If
        ' On failure the typed text is kept and e.Cancel is not set, so focus can still leave the
        ' editor.
        If Not IsTrueDate(ButtonEdit.Text, TextBox.Text) Then
            IsRightDate = False
            Exit Sub
        End If
        IsRightDate = True
        ErrorProvider.Clear()
        ' For example, the lunar entry "202_-01-15" passes as year 2020 and is stored as
        ' "2020-01-15"; the lunar digits go to the DateEdit unconverted.
        ButtonEdit.Text = ButtonEdit.Text.Replace("_", "0") '文本框的不完全日期转换为完全的日期
        If IsDate(ButtonEdit.Text) Then
            DateEdit.DateTime = ButtonEdit.Text
        End If

    End Sub
    ''' <summary>
    ''' Matches the configured captions (SolarCalendar_Caption, LunarCalendar_Caption).
    ''' </summary>
    Private Function IsTrueDate(ByVal StrDate As String, ByVal StrDateType As String) As Boolean  '判断输入的St为某类型日期是否为真实的日期
        Dim YearOfChinese, MonthOfChinese, DayOfChinese, MaxDay As Integer
        Dim Cal As New Globalization.ChineseLunisolarCalendar
        Try
            ' A caption that matches neither case skips the Select and returns True.
            Select Case StrDateType
                Case StrSolarCalendar_Caption
                    If IsDate(StrDate) Then
                        Return True
                    Else
                        ErrorProvider.SetError(ButtonEdit, "不存在的日期：""公历" & StrDate & """！")
                        Return False
                    End If
                Case StrLunarCalendar_Caption
                    ' Field positions follow the yyyy-MM-dd mask: year in chars 1-4, month in 6-7,
                    ' day in 9-10. Placeholders are read as the zeros that validation then stores.
                    StrDate = StrDate.Replace("_", "0")
                    ' Val reads leading digits only, so a non-numeric field becomes 0.
                    YearOfChinese = Val(Mid(StrDate, 1, 4))
                    MonthOfChinese = Val(Mid(StrDate, 6, 2))
                    DayOfChinese = Val(Mid(StrDate, 9, 2))

                    ' Years outside the ChineseLunisolarCalendar's supported range are rejected
                    ' before GetDaysInMonth is called.
                    If Cal.MaxSupportedDateTime.Year < YearOfChinese Or Cal.MinSupportedDateTime.Year > YearOfChinese Then
                        ErrorProvider.SetError(ButtonEdit, "请输入大于""" & Cal.MinSupportedDateTime.Year.ToString & """小于""" & Cal.MaxSupportedDateTime.Year & """年份的日期！")
                        Return False
                    End If
                    ' GetDaysInMonth throws for a month such as 0, or 13 in a year without a leap
                    ' month; the Catch reports that as a generic error and returns False.
                    MaxDay = Cal.GetDaysInMonth(YearOfChinese, MonthOfChinese)
                    If DayOfChinese < 1 Or DayOfChinese > MaxDay Then
                        ErrorProvider.SetError(ButtonEdit, "不存在的日期：""农历" & StrDate & """！")
                        Return False
                    End If
            End Select
            Return True
        Catch ex As Exception
            ErrorProvider.SetError(ButtonEdit, "不正确的日期！")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' This also handles ButtonEdit.KeyPress, so a key in the editor runs both this handler and
    ''' ButtonEdit_KeyPress.
    ''' </summary>
    Private Sub DateEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateEdit.KeyPress, ButtonEdit.KeyPress
        RaiseEvent MyDateTextKeypress(sender, e)
    End Sub
    ''' <summary>
    ''' Keeps the editor and calendar widths tied to the control width and moves the toggle and
    ''' caption with the editor's width.
    ''' </summary>
    Private Sub MyDatePicker_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ButtonEdit.Width = Me.Width - 18
        DateEdit.Width = Me.Width - 18
        NumericUpDown.Left = ButtonEdit.Width - 31
        TextBox.Left = ButtonEdit.Width - 55
        SolarCalendar_Caption = StrSolarCalendar_Caption
        LunarCalendar_Caption = StrLunarCalendar_Caption
    End Sub
End Class
