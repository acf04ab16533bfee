Imports System.Windows.Forms

Public Class DateConvertTests

    <Fact>
    Public Sub SolarToLunar_MonthAfterALeapMonth()
        ' 2023 年闰二月；公历 2023-04-20 是农历三月初一
        Assert.Equal("2023-03-01", New VBClass.DateConvert().公历2农历(#4/20/2023#))
    End Sub

    <Fact>
    Public Sub SolarToLunar_UnderADayFirstCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Saved so the Finally block can restore it and later tests on this thread keep their
        ' culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            ' Under en-GB dates read day first, yet the expected result is still year-month-day.
            Assert.Equal("2023-03-01", New VBClass.DateConvert().公历2农历(#4/20/2023#))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub LunarToSolar_NewYear()
        ' The date literal supplies lunar year 2024, month 1, day 1, and the expected result is
        ' its solar date.
        Assert.Equal("2024-02-10", New VBClass.DateConvert().农历2公历(#1/1/2024#))
    End Sub

    <Fact>
    Public Sub OutOfRangeYear_ShowsTheMessageAndReturnsEmpty()
        ' 超出 1901-2049 时弹出模式对话框；计时器在对话框的消息循环里把它关掉
        Dim closer As New Timer With {.Interval = 500}
        AddHandler closer.Tick, Sub()
                                    ' Copied into a list first, because closing a form removes it
                                    ' from OpenForms during the loop.
                                    For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        ' Blocks until the timer closes the dialog.
        Dim result As String = New VBClass.DateConvert().公历2农历(#1/1/2050#)
        closer.Stop()
        Assert.Equal("", result)
    End Sub

End Class
