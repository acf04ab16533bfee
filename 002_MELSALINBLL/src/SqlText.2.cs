namespace MELSALIN.BLL
{
    /// <summary>
    /// 条件字符串辅助
    /// </summary>
    internal static class SqlText
    {
        /// <summary>
        /// 转义字符串常量中的单引号
        /// </summary>
        internal static string Quote(string value)
        {
            // Null passes through as null; otherwise each single quote is doubled so the value
            // stays inside one quoted string literal.
            return value == null ? null : value.Replace("'", "''");
        }
    }
}
