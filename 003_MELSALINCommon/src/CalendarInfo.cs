// 补齐：MELSALIN.Common.CalendarInfo（原工程中缺失，按 DateConvert.cs 的调用补写，以 System.Globalization.ChineseLunisolarCalendar 计算）
using System;
using System.Globalization;

namespace MELSALIN.Common
{
    /// <summary>
    /// 公历与农历日期（农历月份 1-12，闰月与其前一月同号）
    /// </summary>
    public class CalendarInfo
    {
        /// <summary>
        /// Tells the constructor whether year, month and day are a solar date or a lunar one.
        /// </summary>
        public enum SolarOrLunar { Solar, Lunar }

        /// <summary>
        /// One calendar is shared by all instances; it numbers a leap month as a month of its own,
        /// so a leap year has calendar months 1-13.
        /// </summary>
        private static readonly ChineseLunisolarCalendar cal = new ChineseLunisolarCalendar();

        public CalendarInfo(int year, int month, int day, SolarOrLunar kind)
        {
            if (kind == SolarOrLunar.Solar)
                SolarDate = new DateTime(year, month, day);
            else
            {
                // Lunar input uses 1-12, so months at or after the leap month move up one before
                // conversion; with leap 5 (the leap fourth), input 5 becomes calendar month 6.
                int leap = cal.GetLeapMonth(year);
                SolarDate = cal.ToDateTime(year, leap > 0 && month >= leap ? month + 1 : month, day, 0, 0, 0, 0);
            }
            // The lunar fields are recomputed from SolarDate for both kinds of input.
            LunarYear = cal.GetYear(SolarDate);
            int m = cal.GetMonth(SolarDate), leapMonth = cal.GetLeapMonth(LunarYear);
            // This reverses the shift: with leap 5, calendar month 6 gives 5, and the leap month 5
            // gives 4, the number of the month before it.
            LunarMonth = leapMonth > 0 && m >= leapMonth ? m - 1 : m;
            LunarDay = cal.GetDayOfMonth(SolarDate);
        }

        /// <summary>公历日期</summary>
        public DateTime SolarDate { get; private set; }
        /// <summary>农历年</summary>
        public int LunarYear { get; private set; }
        /// <summary>农历月</summary>
        public int LunarMonth { get; private set; }
        /// <summary>农历日</summary>
        public int LunarDay { get; private set; }
    }
}
