''' <summary>
''' 日期控件：在窗体上填入日期，离开输入框时校验；Text_IsRight 反映校验结果。
''' </summary>
Public Class MyDatePickerTests

    ''' <summary>
    ''' Shows a real form that holds the picker and a button placed below it (Top 40). The button
    ''' goes back through ByRef so callers can move focus away, and DoEvents lets the form handle
    ''' its pending messages before use.
    ''' </summary>
    Private Shared Function ShowPicker(ByRef other As Button) As Global.MyDatePicker.MyDatePicker
        Dim frm As New Form
        Dim picker As New Global.MyDatePicker.MyDatePicker
        other = New Button With {.Top = 40}
        frm.Controls.Add(picker)
        frm.Controls.Add(other)
        frm.Show()
        Application.DoEvents()
        Return picker
    End Function

    ''' <summary>在输入框里填入日期，再把焦点移走（触发校验）。</summary>
    Private Shared Sub EnterDate(ByVal picker As Global.MyDatePicker.MyDatePicker, ByVal other As Button, ByVal text As String)
        ' Focusing the inner ButtonEdit first makes the later move to the other button a real
        ' leave of the date box; each DoEvents lets the queued focus events run before the next
        ' step.
        picker.Controls("ButtonEdit").Focus()
        Application.DoEvents()
        picker.Text_Date = text
        other.Focus()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub TypedDateIsAcceptedAndWrongOneIsFlagged()
        Dim other As Button = Nothing
        Dim picker = ShowPicker(other)
        picker.Text_DateType = Global.MyDatePicker.CalendarType.SolarCalendar

        EnterDate(picker, other, "2023-05-06")
        Assert.Equal("2023-05-06", picker.Text_Date)
        Assert.True(picker.Text_IsRight)

        ' In the solar calendar, 2023-02-30 is rejected because February has no 30th day.
        EnterDate(picker, other, "2023-02-30")
        Assert.False(picker.Text_IsRight)
        picker.FindForm().Close()
    End Sub

    <Fact>
    Public Sub SwitchingDateTypeReadsTheShownDateInTheOtherCalendar()
        Dim other As Button = Nothing
        Dim picker = ShowPicker(other)
        picker.Text_DateType = Global.MyDatePicker.CalendarType.SolarCalendar
        EnterDate(picker, other, "2023-02-30")
        Assert.False(picker.Text_IsRight)

        ' 农历2023年二月有30天
        picker.Text_DateType = Global.MyDatePicker.CalendarType.LunarCalendar
        ' Feeds the same shown text back in, so the check runs again under the lunar calendar.
        EnterDate(picker, other, picker.Text_Date)
        Assert.True(picker.Text_IsRight)
        picker.FindForm().Close()
    End Sub

    <Fact>
    Public Sub CustomCaptionsStillCheckTheDate()
        Dim other As Button = Nothing
        Dim picker = ShowPicker(other)
        ' Only the captions change here; the check on 2023-02-30 must give the same result as with
        ' the default captions.
        picker.SolarCalendar_Caption = "阳历"
        picker.LunarCalendar_Caption = "阴历"
        picker.Text_DateType = Global.MyDatePicker.CalendarType.SolarCalendar
        EnterDate(picker, other, "2023-02-30")
        Assert.False(picker.Text_IsRight)
        picker.FindForm().Close()
    End Sub

    <Fact>
    Public Sub LunarDateWithPlaceholdersIsCheckedAsItIsStored()
        Dim other As Button = Nothing
        Dim picker = ShowPicker(other)
        picker.Text_DateType = Global.MyDatePicker.CalendarType.LunarCalendar
        ' 占位符补零后是 2023-10-30，而农历2023年第10个月（九月）只有29天
        EnterDate(picker, other, "2023-1_-3_")
        Assert.False(picker.Text_IsRight)
        picker.FindForm().Close()
    End Sub

    <Fact>
    Public Sub KeysTypedInTheDateBoxReachMyDateTextKeypress()
        Dim other As Button = Nothing
        Dim picker = ShowPicker(other)
        Dim typed As String = ""
        AddHandler picker.MyDateTextKeypress, Sub(s As Object, e As KeyPressEventArgs) typed &= e.KeyChar
        ' 输入框收到一次按键，和用户在框里键入时一样
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(picker.Controls("ButtonEdit"), New Object() {New KeyPressEventArgs("2"c)})
        Assert.Equal("2", typed)
        picker.FindForm().Close()
    End Sub
End Class
