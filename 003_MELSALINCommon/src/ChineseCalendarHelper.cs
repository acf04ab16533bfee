// 补齐：MELSALIN.Common.ChineseCalendarHelper（原工程中缺失，按 ChineseCalendarFormatter.cs.cs 的调用补写）
using System;
using System.Globalization;

namespace MELSALIN.Common
{
    /// <summary>
    /// 农历年、月、日及干支的中文文字
    /// </summary>
    internal static class ChineseCalendarHelper
    {
        private static readonly ChineseLunisolarCalendar cal = new ChineseLunisolarCalendar();
        /// <summary>
        /// Chinese digits 0-9, indexed by numeric value.
        /// </summary>
        private const string Num = "〇一二三四五六七八九";

        /// <summary>农历年，如 二〇二四</summary>
        public static string GetYear(DateTime date)
        {
            string s = "";
            // Each decimal digit of the lunar year is looked up in Num, so 2024 becomes 二〇二四.
            foreach (char c in cal.GetYear(date).ToString())
                s += Num[c - '0'];
            return s;
        }

        /// <summary>农历月，如 正、闰四、腊</summary>
        public static string GetMonth(DateTime date)
        {
            string[] names = { "正", "二", "三", "四", "五", "六", "七", "八", "九", "十", "冬", "腊" };
            // m counts the leap month separately (1-13), and leap is its calendar index, or 0 in a
            // year with no leap month.
            int m = cal.GetMonth(date), leap = cal.GetLeapMonth(cal.GetYear(date));
            // From the leap month on, names shift back one, and the leap month itself gets 闰: with
            // leap 5, m 5 gives 闰四 and m 6 gives 五.
            if (leap > 0 && m >= leap)
                return (m == leap ? "闰" : "") + names[m - 2];
            return names[m - 1];
        }

        /// <summary>农历日，如 初一、十五、廿三</summary>
        public static string GetDay(DateTime date)
        {
            int d = cal.GetDayOfMonth(date);
            // Multiples of ten are handled first, because d % 10 - 1 would be -1 for them.
            if (d == 10) return "初十";
            if (d == 20) return "二十";
            if (d == 30) return "三十";
            // The tens digit chooses 初, 十 or 廿, and the unit comes from Num without 〇: 1 gives 初一,
            // 15 gives 十五, 23 gives 廿三.
            return "初十廿"[d / 10] + Num.Substring(1)[d % 10 - 1].ToString();
        }

        /// <summary>干支年，如 甲辰</summary>
        public static string GetStemBranch(DateTime date)
        {
            // Stem and branch numbers are 1-based, hence the -1 when indexing the two character
            // lists.
            int n = cal.GetSexagenaryYear(date);
            return "甲乙丙丁戊己庚辛壬癸"[cal.GetCelestialStem(n) - 1].ToString() + "子丑寅卯辰巳午未申酉戌亥"[cal.GetTerrestrialBranch(n) - 1];
        }
    }
}
