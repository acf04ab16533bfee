/*
 * Formats values for String.Format through a custom provider. GetFormat returns this object when a
 * custom formatter is requested. Format first formats the argument normally, then replaces the
 * result for DateTime arguments with text built from ChineseCalendarHelper parts joined by 年 and
 * 月.
 */
using System;

namespace MELSALIN.Common
{
	/// <summary>
	/// 自定义格式化程序。
	/// </summary>
	internal class ChineseCalendarFormatter : IFormatProvider, ICustomFormatter
	{
		public object GetFormat(Type formatType)
		{
			if (formatType == typeof(ICustomFormatter))
			{
				return this;
			}

			// Any other format type falls back to the current thread's culture.
			return System.Threading.Thread.CurrentThread.CurrentCulture.GetFormat(formatType);
		}

		public string Format(string format, object arg, IFormatProvider formatProvider)
		{
			string sDate;
			IFormattable strDate = arg as IFormattable;

			if (strDate == null)
			{
				sDate = arg.ToString();
			}
			else
			{
				sDate = strDate.ToString(format, formatProvider);
			}

			// This is an exact type match, so for a DateTime the string built above is always
			// overwritten.
			if (arg.GetType() == typeof(DateTime))
			{
				DateTime dtDate = (DateTime)arg;

				switch (format)
				{
					case "D":
						sDate = string.Format("{0}年{1}月{2}",
							ChineseCalendarHelper.GetYear(dtDate),
							ChineseCalendarHelper.GetMonth(dtDate),
							ChineseCalendarHelper.GetDay(dtDate));
						break;
					case "d":
						// "d" differs from "D" only in leading with GetStemBranch instead of
						// GetYear.
						sDate = string.Format("{0}年{1}月{2}",
							ChineseCalendarHelper.GetStemBranch(dtDate),
							ChineseCalendarHelper.GetMonth(dtDate),
							ChineseCalendarHelper.GetDay(dtDate));
						break;
					case "M":
						sDate = string.Format("{0}月{1}",
							ChineseCalendarHelper.GetMonth(dtDate),
							ChineseCalendarHelper.GetDay(dtDate));
						break;
					case "Y":
						sDate = string.Format("{0}年{1}月",
							ChineseCalendarHelper.GetYear(dtDate),
							ChineseCalendarHelper.GetMonth(dtDate));
						break;
					// Any other format string, null included, gives the same output as "D".
					default:
						sDate = string.Format("{0}年{1}月{2}",
							ChineseCalendarHelper.GetYear(dtDate),
							ChineseCalendarHelper.GetMonth(dtDate),
							ChineseCalendarHelper.GetDay(dtDate));
						break;
				}
			}

			return sDate;
		}
	}
}
