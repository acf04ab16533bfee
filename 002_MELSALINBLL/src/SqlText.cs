/*
 * Helpers that turn user text into pieces of a where-clause. Escape and Quote both double single
 * quotes so the text can sit inside a quoted literal. Number re-renders numeric text in invariant
 * form. All three return null for null.
 */
using System;
using System.Globalization;

namespace MELSALIN.BLL
{
    /// <summary>
    /// 条件语句中的值处理
    /// </summary>
    internal static class SqlText
    {
        /// <summary>
        /// 转义单引号中的文本值
        /// </summary>
        internal static string Escape(string value)
        {
            return value == null ? value : value.Replace("'", "''");
        }

        /// <summary>
        /// 数值文本
        /// </summary>
        internal static string Number(string value)
        {
            // decimal.Parse reads the text with the current culture and throws FormatException on
            // non-numeric text. The invariant ToString then writes a period separator, so "12.5"
            // stays 12.5 in the clause.
            return value == null ? value : decimal.Parse(value).ToString(CultureInfo.InvariantCulture);
        }
        /// <summary>
        /// 转义字符串常量中的单引号
        /// </summary>
        internal static string Quote(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }
    }
}
