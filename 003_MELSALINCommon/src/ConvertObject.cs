// 补齐：MELSALIN.Common.ConvertObject（原工程中缺失，按 002、005、007、011 的调用补写）
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace MELSALIN.Common
{
    /// <summary>
    /// 数据库字段值的类型转换，null、DBNull 与空串取默认值
    /// </summary>
    public static class ConvertObject
    {
        /// <summary>
        /// Null, DBNull and any value whose text is empty all count as empty, so every getter
        /// returns its default instead of converting.
        /// </summary>
        private static bool IsNull(object obj)
        {
            return obj == null || obj is DBNull || obj.ToString() == "";
        }

        public static string GetString(object obj)
        {
            return IsNull(obj) ? "" : obj.ToString();
        }

        public static decimal GetDecimal(object obj)
        {
            // Non-empty values go through Convert.ToDecimal, which throws on text that does not
            // parse as a number.
            return IsNull(obj) ? 0 : Convert.ToDecimal(obj);
        }

        public static int GetInt(object obj)
        {
            return IsNull(obj) ? 0 : Convert.ToInt32(obj);
        }

        public static bool GetBool(object obj)
        {
            // Text must read True or False in any letter case; numeric values are true when
            // non-zero.
            return IsNull(obj) ? false : Convert.ToBoolean(obj);
        }

        /// <summary>
        /// 空值为 1900-01-01（与 SQL Server 空日期相同）
        /// </summary>
        public static DateTime GetDateTime(object obj)
        {
            // An empty value gives 1900-01-01 at midnight instead of DateTime.MinValue.
            return IsNull(obj) ? new DateTime(1900, 1, 1) : Convert.ToDateTime(obj);
        }

        /// <summary>
        /// tinyint 字段
        /// </summary>
        public static byte Getbyte(object obj)
        {
            // Values outside 0-255 make Convert.ToByte throw an OverflowException.
            return IsNull(obj) ? (byte)0 : Convert.ToByte(obj);
        }

        /// <summary>
        /// image 字段，空值为空数组
        /// </summary>
        public static byte[] GetByte(object obj)
        {
            // Anything that is not a byte array, null and DBNull included, gives an empty array
            // rather than null.
            return obj is byte[] ? (byte[])obj : new byte[0];
        }

        /// <summary>
        /// 图片转为字节（JPEG）
        /// </summary>
        public static byte[] GetByte(Image image)
        {
            using (MemoryStream ms = new MemoryStream())
            {
                // The image is re-encoded as JPEG whatever its source format was.
                image.Save(ms, ImageFormat.Jpeg);
                return ms.ToArray();
            }
        }

        /// <summary>
        /// 字节转为图片，空值为 null
        /// </summary>
        public static Image GetImage(byte[] bytes)
        {
            // The stream is not disposed here, because the returned image reads from it for as
            // long as it exists.
            return bytes == null || bytes.Length == 0 ? null : Image.FromStream(new MemoryStream(bytes));
        }
    }
}
