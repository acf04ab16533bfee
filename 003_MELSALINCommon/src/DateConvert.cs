/*
 * Converts dates between the solar and lunar calendars. It splits a yyyy-MM-dd string or a
 * DateTime into year, month and day and hands them to CalendarInfo, with a flag saying which
 * calendar the input is in. CalendarInfo's solar date or lunar fields are then formatted back into
 * a dash-separated string.
 */
using System;

namespace MELSALIN.Common
{
    #region 日期转换
    /// <summary>
    /// 公历与农历之间的日期转换
    /// </summary>
    public static class DateConvert
    {
        /// <summary>
        /// 农历转公历
        /// </summary>
        /// <param name="strDate">要转换的日期</param>
        /// <returns></returns>
        public static string 农历2公历(string strDate)
        {
            //分解出年月日：
            int year = int.Parse(strDate.Substring(0, 4));
            // Fixed character positions are read, so month and day must be two digits with exactly
            // one separator between fields. A one-digit month makes Substring or int.Parse throw,
            // and this overload does not catch it.
            int month = int.Parse(strDate.Substring(5, 2));
            int day = int.Parse(strDate.Substring(8, 2));

            CalendarInfo c = new CalendarInfo(year, month, day, CalendarInfo.SolarOrLunar.Lunar);

            return c.SolarDate.ToString("yyyy-MM-dd");
        }

        /// <summary>
        /// 公历转农历（只可转1949-10-01 到2051-02-10）
        /// </summary>
        /// <param name="strDate"></param>
        /// <returns></returns>
        public static string 公历2农历(string strDate)
        {
            //分解出年月日：
            int year = int.Parse(strDate.Substring(0, 4));
            int month = int.Parse(strDate.Substring(5, 2));
            int day = int.Parse(strDate.Substring(8, 2));

            CalendarInfo c = new CalendarInfo(year, month, day, CalendarInfo.SolarOrLunar.Solar);

            // The lunar year is printed as is, while month and day are left-padded to two digits;
            // for example, month 3 and day 7 become 03 and 07.
            return string.Format("{0}-{1}-{2}", c.LunarYear, c.LunarMonth.ToString().PadLeft(2, '0'), c.LunarDay.ToString().PadLeft(2, '0'));
        }
        public static string 公历2农历(DateTime date)
        {
            //分解出年月日：
            int year = date.Year;
            int month = date.Month;
            int day = date.Day;

            CalendarInfo c;
            string str;
            // Unlike the string overloads, this one catches any conversion failure and returns the
            // placeholder ____-__-__ instead of throwing.
            try
            {
                c = new CalendarInfo(year, month, day, CalendarInfo.SolarOrLunar.Solar);
                str = string.Format("{0}-{1}-{2}", c.LunarYear, c.LunarMonth.ToString().PadLeft(2, '0'), c.LunarDay.ToString().PadLeft(2, '0'));
            }
            catch
            {
                str = "____-__-__";
            }
            return str;
        }
    }
    #endregion
}
