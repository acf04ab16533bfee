// 补齐：MELSALIN.Common.Global、MELSALIN.Common.ServerParameter、MELSALIN.Common.EnumData（原工程中缺失，按 002、005、011 的调用补写）
using System;
using MELSALIN.DBUtility;

namespace MELSALIN.Common
{
    /// <summary>
    /// 全局方法
    /// </summary>
    public static class Global
    {
        /// <summary>
        /// 数据库服务器时间，格式 yyyyMMddHHmmssfff（17 位）
        /// </summary>
        public static string GetServerDateTimeString()
        {
            // The time comes from the database server's getdate() rather than the local clock; two
            // calls within the same millisecond return the same 17 characters.
            return ((DateTime)DbHelperSQL.GetSingle("select getdate()")).ToString("yyyyMMddHHmmssfff");
        }
    }

    /// <summary>
    /// 服务器参数
    /// </summary>
    public class ServerParameter
    {
        public string GetServerDateTimeString()
        {
            // Instance wrapper that returns exactly what Global gives.
            return Global.GetServerDateTimeString();
        }
    }

    /// <summary>
    /// 枚举
    /// </summary>
    public static class EnumData
    {
        /// <summary>
        /// 往来款类型（CustomerMoney.OrderType）
        /// </summary>
        public enum EnumCustomerMoneyOrderType
        {
            /// <summary>
            /// The explicit values 0 and 1 are the numbers matched against OrderType, so they must
            /// keep these values.
            /// </summary>
            销售应收款 = 0,
            销售实收款 = 1
        }
    }
}
