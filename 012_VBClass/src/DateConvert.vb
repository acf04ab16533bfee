''' <summary>
''' Converts between Chinese lunar dates and Gregorian dates, using two per-year tables indexed by
''' year minus 1900. Each public method reads year, month and day from its Date argument and checks
''' the year. It then calls a private routine that runs init and writes both the lunar and Gregorian
''' fields. Lunar to Gregorian sums year, month and leap-month lengths and adds the total to 30
''' January 1900. Gregorian to lunar subtracts those same lengths from the day count since that
''' date. The leap-month flag stays in a field and is not part of the returned string.
''' </summary>
Public Class DateConvert

    ''' <summary>
    ''' Gregorian year, month and day: the result of 农历2公历, or the copied input of 公历2农历.
    ''' </summary>
    Private mvarsYear As Integer, mvarsMonth As Integer, mvarsDay As Integer
    Private mvarlYear As Integer, mvarlMonth As Integer, mvarlDay As Integer
    ''' <summary>
    ''' True when mvarlMonth is the leap month inserted after the regular month of that number.
    ''' </summary>
    Private mvarIsLeap As Boolean

    ''' <summary>
    ''' One packed value per year from 1900. The low four bits give the leap month number, with 0
    ''' meaning none. Bit 16 gives the leap month's length. Bits 15 down to 4 mark months 1 to 12 as
    ''' 30 days when set, and 29 days otherwise.
    ''' </summary>
    Private LunarInfo(150) As Integer
    ''' <summary>
    ''' Lunar days per year from 1900, leap month included.
    ''' </summary>
    Private LunarYearDays(150) As Integer
    Private mvarDate As Date
    Private BitPower(31) As Integer


    Public Function 农历2公历(ByVal GLDate As Date) As String
        '把输入的农历日期转换成公历
        Dim y, m, d As Int16
        y = Year(GLDate)
        m = Month(GLDate)
        d = Day(GLDate)
        ' The tables end at 2049. After the message box an empty string is returned.
        If y > 2049 Or y < 1901 Then
            MsgBox("对不起，不能运算，年份必须在1901-2049之间！", MsgBoxStyle.Exclamation, "错误")
            Return ""
        End If
        ' The Date's parts are read as a lunar date. LeapFlag is not passed, so a month equal to
        ' the leap month counts as the regular one.
        Call lInitDate(y, m, d)
        ' Right("00" & ...) pads to two digits, so 3 becomes 03.
        Return mvarsYear.ToString.Trim & "-" & Right("00" & mvarsMonth.ToString.Trim, 2) & "-" & Right("00" & mvarsDay.ToString.Trim, 2)

    End Function

    Public Function 公历2农历(ByVal GLDate As Date) As String
        '把输入的公历日期转换成农历
        Dim y, m, d As Int16
        y = Year(GLDate)
        m = Month(GLDate)
        d = Day(GLDate)
        If y > 2049 Or y < 1901 Then
            MsgBox("对不起，不能运算，年份必须在1901-2049之间！", MsgBoxStyle.Exclamation, "错误")
            Return ""
        End If
        Call sInitDate(y, m, d)
        Return mvarlYear.ToString.Trim & "-" & Right("00" & mvarlMonth.ToString.Trim, 2) & "-" & Right("00" & mvarlDay.ToString.Trim, 2)

    End Function

    Private Sub lInitDate(ByVal Y As Integer, ByVal m As Integer, ByVal d As Integer, Optional ByRef LeapFlag As Boolean = False)
        Dim nCounter As Integer
        Dim nTotalDays, nTemp As Integer
        Dim nLeapMonth As Integer
        init()
        mvarlYear = Y
        mvarlMonth = m
        mvarlDay = d
        nTotalDays = 0
        For nCounter = 1900 To Y - 1
            nTemp = (LunarYearDays(nCounter - 1900))
            nTotalDays = nTotalDays + nTemp
        Next
        '获取闰月所处的月份号
        nLeapMonth = leapMonth(Y)
        If m <> nLeapMonth Then
            mvarIsLeap = False
        Else
            mvarIsLeap = LeapFlag
        End If
        ' With no leap month, or a month before it, only regular months 1 to m-1 precede day d.
        If m < nLeapMonth Or nLeapMonth = 0 Then '闰月之前
            For nCounter = 1 To m - 1
                nTemp = lMonthDays(Y, nCounter)
                nTotalDays = nTotalDays + (nTemp)
            Next
        ElseIf Not mvarIsLeap Then  '闰月之后
            For nCounter = 1 To m - 1
                nTemp = lMonthDays(Y, nCounter)
                nTotalDays = nTotalDays + nTemp
            Next
            ' Example: with leap month 4 and m = 6, months 1 to 5 plus the leap fourth month are
            ' counted.
            If m > nLeapMonth Then
                nTemp = leapDays(Y)
                nTotalDays = nTotalDays + nTemp
            End If
        Else  '闰月
            ' The leap month follows its regular month m, so months 1 to m are summed.
            For nCounter = 1 To m
                nTemp = lMonthDays(Y, nCounter)
                nTotalDays = nTotalDays + nTemp
            Next
        End If
        ' d is one-based, so lunar 1900-01-01 adds 1 and lands on 31 January 1900.
        nTotalDays = nTotalDays + d
        mvarDate = DateAdd(DateInterval.Day, nTotalDays, #1/30/1900#)
        mvarsYear = Year(mvarDate)
        mvarsMonth = Month(mvarDate)
        mvarsDay = Day(mvarDate)

    End Sub

    Private Sub sInitDate(ByVal Y As Integer, ByVal m As Integer, ByVal d As Integer)

        Dim nCounter As Integer
        Dim nTotalDays, nTemp As Integer
        Dim GLDate As Date, nLeapMonth As Integer
        init()
        GLDate = DateSerial(Y, m, d)
        mvarsYear = Y
        mvarsMonth = m
        mvarsDay = d
        nLeapMonth = 0
        nTemp = 0
        ' This must use the same 1/30/1900 epoch (the day before lunar 1900-01-01) that lInitDate adds its count to, so the two
        ' conversions stay inverses.
        nTotalDays = GLDate.ToOADate - (#1/30/1900#).ToOADate
        For nCounter = 1900 To 2049
            nTemp = lYearDays(nCounter)
            nTotalDays = nTotalDays - nTemp
            ' Stops at the year that holds the day. Adding that year's length back leaves a
            ' one-based day of the year. Example: 31 January 1900 gives 1, and 1 - 384 < 1, so the
            ' count returns to 1 in 1900.
            If nTotalDays < 1 Then Exit For
        Next
        nTotalDays = nTotalDays + nTemp
        mvarlYear = nCounter
        nLeapMonth = leapMonth(nCounter)
        mvarIsLeap = False
        For nCounter = 1 To 12
            ' Right after the leap month's regular counterpart, the leap month itself is counted.
            ' nCounter is stepped back so it reports the leap month's number with mvarIsLeap set.
            ' Next then returns to the following regular month through the Else branch. With leap
            ' month 4 the order is 1, 2, 3, 4, leap 4, 5.
            If nLeapMonth > 0 And nCounter = nLeapMonth + 1 And Not mvarIsLeap Then
                mvarIsLeap = True
                nCounter = nCounter - 1
                nTemp = leapDays(mvarlYear)
            Else
                mvarIsLeap = False
                nTemp = lMonthDays(mvarlYear, nCounter)
            End If
            nTotalDays = nTotalDays - nTemp
            ' Here the day falls in this month, and adding nTemp back gives its day, from 1 to the
            ' month's length.
            If nTotalDays <= 0 Then Exit For
        Next
        nTotalDays = nTotalDays + nTemp
        mvarlMonth = nCounter
        mvarlDay = nTotalDays

    End Sub
    ''' <summary>
    ''' A bit outside 0–31 gives False.
    ''' </summary>
    Private Function mvarBitTest32(ByRef Number As Integer, ByRef Bit As Integer) As Boolean
        If Bit < 0 Or Bit > 31 Then
            mvarBitTest32 = False
        Else
            If (Number And BitPower(Bit)) Then
                mvarBitTest32 = True
            Else
                mvarBitTest32 = False
            End If
        End If
    End Function

    Private Function lMonthDays(ByVal Y As Integer, ByVal m As Integer) As Integer
        ' Month m sits at bit 16 - m. The mask clears bit 16, which holds the leap month length.
        If mvarBitTest32(LunarInfo(Y - 1900) And &H1000FFFF, 16 - m) Then
            lMonthDays = 30
        Else
            lMonthDays = 29
        End If

    End Function
    '中国阴历所谓闰月 即在 0 - 12 之间插入一个月
    Private Function leapDays(ByRef Y As Integer) As Integer

        ' 0 when there is no leap month.
        If (leapMonth(Y)) Then
            If (LunarInfo(Y - 1900) And &H10000) Then
                leapDays = 30
            Else
                leapDays = 29
            End If
        Else
            leapDays = 0
        End If

    End Function

    Private Function lYearDays(ByVal Y As Integer) As Integer
        Return LunarYearDays(Y - 1900)
    End Function

    Private Function leapMonth(ByRef Y As Integer) As Integer

        Dim tmpLeap As Integer
        tmpLeap = LunarInfo(Y - 1900) And &HF

        If tmpLeap > 12 Then
        End If

        leapMonth = tmpLeap
    End Function

    ''' <summary>
    ''' Both conversions call this first, so the tables are filled before any lookup.
    ''' </summary>
    Private Sub init()

        Dim tmpD As Object
        Dim tmpA() As Object = {1067992, 1067744, 1090928, 1070293, 1102432, 1104208, 1140052, 1070752,
                1088208, 1070546, 1067744, 1090998, 1090768, 1102416, 1167957, 1094976,
                1103520, 1093026, 1086896, 1132919, 1067376, 1090736, 1094837, 1075792,
                1076544, 1157972, 1059680, 1086832, 1069810, 1067376, 1074534, 1103008,
                1108560, 1076885, 1071824, 1059680, 1148643, 1086176, 1165527, 1100112,
                1103008, 1169574, 1094992, 1070752, 1156532, 1058256, 1086160, 1102514,
                1091920, 1094999, 1076384, 1094992, 1135445, 1068448, 1091024, 1131891,
                1069776, 1092008, 1108304, 1075872, 1093286, 1092432, 1067872, 1092324,
                1090928, 1069664, 1110627, 1104208, 1071959, 1070752, 1087184, 1068501,
                1067728, 1090768, 1103060, 1102416, 1103192, 1094976, 1095072, 1152422,
                1086896, 1067440, 1091956, 1090736, 1094266, 1075792, 1076544, 1093446,
                1092448, 1086832, 1067765, 1067376, 1074352, 1078435, 1108560, 1076056,
                1070528, 1092448, 1087189, 1086176, 1100128, 1104212, 1103008, 1104464,
                1078610, 1070752, 1092535, 1058256, 1086160, 1100469, 1091920, 1094816,
                1096356, 1092944, 1070553, 1067936, 1090992, 1134966, 1069744, 1091888,
                1079636, 1075872, 1092944, 1071954, 1067872, 1091302, 1090784, 1102432,
                1108581, 1103152, 1071776, 1078947, 1087184, 1067991, 1067728, 1090768,
                1167542, 1102416, 1103136, 1105221, 1095072, 1070800, 1070514, 1067440,
                1090935, 1090736, 1092176, 1159765, 1076512, 1093024
        }

        tmpD = tmpA
        For i As Integer = 0 To 149
            LunarInfo(i) = tmpD(i)
        Next

        Dim tmpB() As Object = {384, 354, 355, 383, 354, 355, 384, 354, 355, 384, 354, 384, 354, 354, 384, 354, 355, 384, 355,
                384, 354, 354, 384, 354, 354, 385, 354, 355, 384, 354, 383, 354, 355, 384, 355, 354,
                384, 354, 384, 354, 354, 384, 355, 354, 385, 354, 354, 384, 354, 384, 354, 355, 384,
                354, 355, 384, 354, 383, 355, 354, 384, 355, 354, 384, 355, 353, 384, 355, 384, 354,
                355, 384, 354, 354, 384, 354, 384, 354, 355, 384, 355, 354, 384, 354, 384, 354, 354,
                384, 355, 355, 384, 354, 354, 383, 355, 384, 354, 355, 384, 354, 354, 384, 354, 355,
                384, 354, 385, 354, 354, 384, 354, 354, 384, 355, 384, 354, 355, 384, 354, 354, 384,
                354, 355, 384, 354, 384, 354, 354, 384, 355, 354, 384, 355, 384, 354, 354, 384, 354,
                354, 384, 355, 355, 384, 354, 384, 354, 354, 384, 354, 355}

        tmpD = tmpB
        For i As Integer = 0 To 149
            LunarYearDays(i) = tmpD(i)
        Next

        For i As Integer = 0 To 30
            BitPower(i) = Math.Pow(2, i)
        Next
        ' 2^31 does not fit a signed Integer, so the hex literal sets the top bit as the negative
        ' minimum.
        BitPower(31) = &H80000000


    End Sub

End Class
