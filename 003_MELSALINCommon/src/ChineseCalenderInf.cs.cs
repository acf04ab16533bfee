using System;

namespace MELSALIN.Common
{
	/// <summary>
	/// 农历日期计算类
	/// </summary>
	public static class ChineseCalenderInf
	{
		/// <summary>
		/// Index i pairs stem i % 10 with branch i % 12, so 0 gives 甲子 and 10 gives 甲戌. The pairs
		/// repeat after 60, the least common multiple of 10 and 12.
		/// </summary>
		static ChineseCalenderInf()
		{
			string S_1 = "甲乙丙丁戊已庚辛壬癸";
			string S_2 = "子丑寅卯辰巳午未申酉戌亥";
			m_str天干地支表 = new string[60];
			for (int i = 0; i < 60; i++)
			{
				m_str天干地支表[i] = S_1.Substring(i % 10, 1) + S_2.Substring(i % 12, 1);
			}
		}

		//---------------------------------------------------------------------
		//农历日历表，1900年至2011年
		private static string[] m_str农历日历表 = new string[]{
			"0100101101101080131",	//1900年
			"0100101011100000219",	//1901年
			"1010010101110000208",	//1902年
			"0101001001101050129",	//1903年
			"1101001001100000216",	//1904年
			"1101100101010000204",	//1905年
			"0110101010101040125",	//1906年
			"0101011010100000213",	//1907年
			"1001101011010000202",	//1908年
			"0100101011101020122",	//1909年
			"0100101011100000210",	//1910年
			"1010010011011060130",	//1911年
			"1010010011010000218",	//1912年
			"1101001001010000206",	//1913年
			"1101010101001050126",	//1914年
			"1011010101010000214",	//1915年
			"0101011010100000204",	//1916年
			"1001011011010020123",	//1917年
			"1001010110110000211",	//1918年
			"0100100110111070201",	//1919年
			"0100100110110000220",	//1920年
			"1010010010110000208",	//1921年
			"1011001001011050128",	//1922年
			"0110101001010000216",	//1923年
			"0110110101000000205",	//1924年
			"1010110110101040124",	//1925年
			"0010101101100000213",	//1926年
			"1001010101110000202",	//1927年
			"0100100101111020123",	//1928年
			"0100100101110000210",	//1929年
			"0110010010110060130",	//1930年
			"1101010010100000217",	//1931年
			"1110101001010000206",	//1932年
			"0110110101001050126",	//1933年
			"0101101011010000214",	//1934年
			"0010101101100000204",	//1935年
			"1001001101110030124",	//1936年
			"1001001011100000211",	//1937年
			"1100100101101070131",	//1938年
			"1100100101010000219",	//1939年
			"1101010010100000208",	//1940年
			"1101101001010060127",	//1941年
			"1011010101010000215",	//1942年
			"0101011010100000205",	//1943年
			"1010101011011040125",	//1944年
			"0010010111010000213",	//1945年
			"1001001011010000202",	//1946年
			"1100100101011020122",	//1947年
			"1010100101010000210",	//1948年
			"1011010010101070129",	//1949年
			"0110110010100000217",	//1950年
			"1011010101010000206",	//1951年
			"0101010110101050127",	//1952年
			"0100110110100000214",	//1953年
			"1010010110110000203",	//1954年
			"0101001010111030124",	//1955年
			"0101001010110000212",	//1956年
			"1010100101010080131",	//1957年
			"1110100101010000218",	//1958年
			"0110101010100000208",	//1959年
			"1010110101010060128",	//1960年
			"1010101101010000215",	//1961年
			"0100101101100000205",	//1962年
			"1010010101110040125",	//1963年
			"1010010101110000213",	//1964年
			"0101001001100000202",	//1965年
			"1110100100110030121",	//1966年
			"1101100101010000209",	//1967年
			"0101101010101070130",	//1968年
			"0101011010100000217",	//1969年
			"1001011011010000206",	//1970年
			"0100101011101050127",	//1971年
			"0100101011010000215",	//1972年
			"1010010011010000203",	//1973年
			"1101001001101040123",	//1974年
			"1101001001010000211",	//1975年
			"1101010100101080131",	//1976年
			"1011010101000000218",	//1977年
			"1011011010100000207",	//1978年
			"1001011011010060128",	//1979年
			"1001010110110000216",	//1980年
			"0100100110110000205",	//1981年
			"1010010010111040125",	//1982年
			"1010010010110000213",	//1983年
			"1011001001011100202",	//1984年
			"0110101001010000220",	//1985年
			"0110110101000000209",	//1986年
			"1010110110101060129",	//1987年
			"1010101101100000217",	//1988年
			"1001001101110000206",	//1989年
			"0100100101111050127",	//1990年
			"0100100101110000215",	//1991年
			"0110010010110000204",	//1992年
			"0110101001010030123",	//1993年
			"1110101001010000210",	//1994年
			"0110101100101080131",	//1995年
			"0101101011000000219",	//1996年
			"1010101101100000207",	//1997年
			"1001001101101050128",	//1998年
			"1001001011100000216",	//1999年
			"1100100101100000205",	//2000年
			"1101010010101040124",	//2001年
			"1101010010100000212",	//2002年
			"1101101001010000201",	//2003年
			"0101101010101020122",	//2004年
			"0101011010100000209",	//2005年
			"1010101011011070129",	//2006年
			"0010010111010000218",	//2007年
			"1001001011010000207",	//2008年
			"1100100101011050126",	//2009年
			"1010100101010000214",	//2010年
			"1011010010100000203",	//2011年
		};
		//一年的信息使用19个字符排列，0..12 按月序每一位的0或1表示农历该月天数（0：29天；1：30天），闰月紧跟在它所闰的月之后，无闰月时第12位为0；
		//13..14 农历年闰几月（0表示不闰月）；15..16 农历正月初一对应的公历月；17..18 对应的公历日
		private static string[] m_str天干地支表; //十天干和十二地支表
		/// <summary>
		/// The order matters because GetChineseAnimal indexes this string by (year - 4) % 12.
		/// </summary>
		private static string m_str属相表 = "鼠牛虎兔龙蛇马羊猴鸡狗猪"; //十二生肖代表十二个地支
		private static string m_str农历月表 = "正二三四五六七八九十寒腊";
		/// <summary>
		/// Every day name is exactly two characters, so day d starts at offset (d - 1) * 2; day 30
		/// reads offset 58.
		/// </summary>
		private static string m_str农历日表 = "初一初二初三初四初五初六初七初八初九初十十一十二十三十四十五十六十七十八十九二十廿一廿二廿三廿四廿五廿六廿七廿八廿九三十";
		/// <summary>
		/// Table rows are indexed by year minus the minimum year, so these bounds must match the
		/// first and last rows.
		/// </summary>
		private static int m_i最大公历年份 = 2011;
		private static int m_i最小公历年份 = 1900;
		//----------------------------------------------------------------------------------

		/// <summary>
		/// 通过公历日期获得农历日期
		/// </summary>
		/// <param name="Date">公历日期</param>
		/// <returns></returns>
		public static string GetChineseCalender(DateTime Date)
		{
			int i公历年 = Date.Year;
			int i公历月 = Date.Month;
			int i公历日 = Date.Day;

			if (i公历年 < m_i最小公历年份 || i公历年 > m_i最大公历年份)
			{
				return "无效公历年份";
			}

			int i农历年 = i公历年;
			// Characters 15..18 hold the Gregorian month and day of lunar New Year; a row ending
			// in 0131 gives month 1, day 31.
			int i农历年1月1日对应的公历月 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(15, 2));
			int i农历年1月1日对应的公历日 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(17, 2));

			// A date before that day still belongs to the previous lunar year, so that year's row
			// is used instead.
			if (i公历月 < i农历年1月1日对应的公历月 || (i公历月 == i农历年1月1日对应的公历月 && i公历日 < i农历年1月1日对应的公历日))
			{
				i农历年--;
				if (i农历年 < m_i最小公历年份)
				{
					return "无效公历年份";
				}
				i农历年1月1日对应的公历月 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(15, 2));
				i农历年1月1日对应的公历日 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(17, 2));
			}

			DateTime dt当前公历日期;
			DateTime dt农历年对应的公历日期;
			TimeSpan ts两者相差天数;
			//----------------------------------
			dt当前公历日期 = new DateTime(i公历年, i公历月, i公历日);
			dt农历年对应的公历日期 = new DateTime(i农历年, i农历年1月1日对应的公历月, i农历年1月1日对应的公历日);
			ts两者相差天数 = dt当前公历日期 - dt农历年对应的公历日期;

			int i两者相差天数 = ts两者相差天数.Days;
			int i农历月;
			int i农历日;
			bool b是否本年的闰月 = false;
			//---------------计算农历月和农历日----------------------------

			i农历月 = 1;
			i农历日 = 1;
			int i本年闰月 = System.Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(13, 2));
			// This walks forward one day at a time from New Year's day. A month ends when the day
			// count reaches 30 plus its bit, so a 0 bit gives 29 days and a 1 bit gives 30.
			for (int i = 0; i < i两者相差天数; i++)
			{
				i农历日++;
				// When the month numbered by characters 13..14 ends, the flag is set and the month
				// number is kept. The next run of days is then the leap month. The bits run in
				// calendar order, so the leap month and every month after it read one bit further on.
				if (i农历日 ==
					(30 + System.Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(i农历月 - 1 + (i本年闰月 > 0 && (b是否本年的闰月 || i农历月 > i本年闰月) ? 1 : 0), 1))))
				{
					//如果到了本月最大一天 或者 到了闰月的最大值
					if (!b是否本年的闰月 &&
						i农历月 == System.Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(13, 2)))
					{
						//下月是闰月
						b是否本年的闰月 = true;
					}
					else
					{
						b是否本年的闰月 = false;
						i农历月++;
					}
					// The day restarts at 1 whether the next month is a leap month or an ordinary
					// one.
					i农历日 = 1;
				}
			}
			//------------------好了，我们已经计算出当前的农历月和日----------------

			string StrDay = m_str农历日表.Substring((i农历日 - 1) * 2, 2);
			string StrMonth = m_str农历月表.Substring(i农历月 - 1, 1);
			// Base 10 makes the year print as plain digits, with no separator before the month and
			// day names.
			string StrYear = System.Convert.ToString(i农历年, 10);

			return StrYear + StrMonth + StrDay;
		}

		/// <summary>
		///传入公历获得生肖
		/// </summary>
		/// <param name="i公历年"></param>
		/// <param name="i公历月"></param>
		/// <param name="i公历日"></param>
		/// <returns></returns>
		public static string GetChineseAnimal(int i公历年, int i公历月, int i公历日)
		{
			if (i公历年 < m_i最小公历年份 || i公历年 > m_i最大公历年份)
			{
				return "无效公历年份";
			}

			int i农历年 = i公历年;
			int i农历年1月1日对应的公历月 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(15, 2));
			int i农历年1月1日对应的公历日 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(17, 2));
			//-----------------------------------------------
			if (i公历月 < i农历年1月1日对应的公历月 || (i公历月 == i农历年1月1日对应的公历月 && i公历日 < i农历年1月1日对应的公历日))
			{
				i农历年--;
			}
			// For 1900 this gives (1900 - 4) % 12 = 0, the first entry 鼠.
			int i12生肖位 = (i农历年 - 4) % 12;
			return m_str属相表.Substring(i12生肖位, 1);
		}

		/// <summary>
		/// 传入公历日期得到生肖
		/// </summary>
		/// <param name="iDate公历"></param>
		/// <returns></returns>
		public static string GetChineseAnimal(DateTime iDate公历)
		{
			int i公历年 = iDate公历.Year;
			int i公历月 = iDate公历.Month;
			int i公历日 = iDate公历.Day;

			if (i公历年 < m_i最小公历年份 || i公历年 > m_i最大公历年份)
			{
				return "无效公历年份";
			}

			int i农历年 = i公历年;
			int i农历年1月1日对应的公历月 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(15, 2));
			int i农历年1月1日对应的公历日 = Convert.ToInt32(m_str农历日历表[i农历年 - m_i最小公历年份].Substring(17, 2));

			if (i公历月 < i农历年1月1日对应的公历月 || (i公历月 == i农历年1月1日对应的公历月 && i公历日 < i农历年1月1日对应的公历日))
			{
				i农历年--;
			}
			int i12生肖位 = (i农历年 - 4) % 12;
			return m_str属相表.Substring(i12生肖位, 1);
		}

		/// <summary>
		/// 根据农历年求生肖
		/// </summary>
		/// <param name="i农历年"></param>
		/// <returns></returns>
		public static string GetChineseAnimal(int i农历年)
		{
			// The caller passes the lunar year directly, so there is no table lookup and no New
			// Year adjustment here.
			int i12生肖位 = (i农历年 - 4) % 12;
			return m_str属相表.Substring(i12生肖位, 1);
		}
	}
}
