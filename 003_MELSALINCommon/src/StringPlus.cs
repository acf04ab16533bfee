// 补齐：MELSALIN.Common.StringPlus（原工程中缺失，按 002、003、005、007、011 的调用补写）
using System;
using System.Security.Cryptography;
using System.Text;

namespace MELSALIN.Common
{
    /// <summary>
    /// 字符串处理
    /// </summary>
    public static class StringPlus
    {
        /// <summary>
        /// MD5 加密（UTF-8 字节，32 位大写十六进制）
        /// </summary>
        public static string Md5Encrypt(string str)
        {
            // Hashes the UTF-8 bytes of str; the 16 hash bytes are written as two uppercase hex
            // digits each, giving 32 characters.
            using (MD5 md5 = MD5.Create())
            {
                byte[] hash = md5.ComputeHash(Encoding.UTF8.GetBytes(str));
                StringBuilder sb = new StringBuilder();
                foreach (byte b in hash)
                    sb.Append(b.ToString("X2"));
                return sb.ToString();
            }
        }

        /// <summary>
        /// 由任意长度的密钥得到 DES 的 8 字节密钥（取密钥 MD5 的前 8 字节）
        /// </summary>
        private static DESCryptoServiceProvider CreateDes(string key)
        {
            // Only the first 8 of the 16 MD5 bytes of the key are used, so keys of any length map
            // to a DES key.
            byte[] k = new byte[8];
            using (MD5 md5 = MD5.Create())
                Array.Copy(md5.ComputeHash(Encoding.UTF8.GetBytes(key)), k, 8);
            DESCryptoServiceProvider des = new DESCryptoServiceProvider();
            des.Key = k;
            // The same bytes also serve as the IV, so the same key and text always give the same
            // ciphertext.
            des.IV = k;
            return des;
        }

        /// <summary>
        /// DES 加密，结果为 Base64 文本
        /// </summary>
        public static string DesEncrypt(string str, string key)
        {
            // The whole UTF-8 text is encrypted in one TransformFinalBlock call, and the result is
            // Base64 text.
            byte[] data = Encoding.UTF8.GetBytes(str);
            using (DESCryptoServiceProvider des = CreateDes(key))
                return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(data, 0, data.Length));
        }

        /// <summary>
        /// DES 解密（DesEncrypt 的逆运算）
        /// </summary>
        public static string DesDecrypt(string str, string key)
        {
            // str must be Base64 made by DesEncrypt with the same key; otherwise decoding or the
            // padding check throws.
            byte[] data = Convert.FromBase64String(str);
            using (DESCryptoServiceProvider des = CreateDes(key))
                return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(data, 0, data.Length));
        }

        /// <summary>
        /// 转为字符串，null 与 DBNull 为空串
        /// </summary>
        public static string Cstr(object obj)
        {
            // Delegates to ConvertObject.GetString, so empty text, null and DBNull all give an
            // empty string.
            return ConvertObject.GetString(obj);
        }

        /// <summary>
        /// 金额转为中文大写，如 壹佰贰拾叁元肆角伍分、壹仟零伍元整
        /// </summary>
        public static string ConvertMoneyToUpper(decimal money)
        {
            const string digits = "零壹贰叁肆伍陆柒捌玖";
            string[] units = { "", "拾", "佰", "仟" };
            string[] bigUnits = { "", "万", "亿", "万" };
            StringBuilder sb = new StringBuilder();
            // A negative amount gets 负 in front and is then handled as positive.
            if (money < 0)
            {
                sb.Append("负");
                money = -money;
            }
            // Rounds to whole cents, half away from zero (1.005 becomes 101 cents), then splits
            // this into the yuan text s, jiao and fen.
            long cents = (long)Math.Round(money * 100, MidpointRounding.AwayFromZero);
            string s = (cents / 100).ToString();
            int jiao = (int)(cents / 10 % 10), fen = (int)(cents % 10);
            // Remembers skipped zero digits so that a single 零 is written before the next non-zero
            // digit.
            bool zero = false;
            if (cents / 100 > 0)
            {
                // Trace of 1005: 1 at pos 3 gives 壹仟; the two zeros set zero; 5 at pos 0 gives 零伍,
                // so the result is 壹仟零伍元. For 120000, 2 at pos 4 closes a non-zero group and adds
                // 万, giving 壹拾贰万元.
                for (int i = 0; i < s.Length; i++)
                {
                    // pos counts places from the units digit; pos % 4 picks 拾, 佰 or 仟 inside a
                    // four-digit group.
                    int d = s[i] - '0', pos = s.Length - 1 - i;
                    if (d == 0)
                        zero = true;
                    else
                    {
                        if (zero) sb.Append('零');
                        zero = false;
                        sb.Append(digits[d]).Append(units[pos % 4]);
                    }
                    //万、亿位：本节四位不全为零时写出
                    if (pos % 4 == 0 && pos > 0 && s.Substring(Math.Max(0, i - 3), Math.Min(4, i + 1)).Trim('0') != "")
                        sb.Append(bigUnits[pos / 4 % 4]);
                }
                // 元 is written only when there is a whole-yuan part, so 0.5 starts directly with
                // 伍角.
                sb.Append("元");
            }
            // With no jiao or fen the text ends with 整, and a zero total gives 零元整.
            if (jiao == 0 && fen == 0)
                return (cents == 0 ? "零元" : sb.ToString()) + "整";
            // A whole part with no jiao but some fen gets 零 in between: 1.05 gives 壹元零伍分.
            if (jiao > 0)
                sb.Append(digits[jiao]).Append("角");
            else if (cents / 100 > 0)
                sb.Append("零");
            // With no fen the text ends with 整: 1.20 gives 壹元贰角整.
            if (fen > 0)
                sb.Append(digits[fen]).Append("分");
            else
                sb.Append("整");
            return sb.ToString();
        }
    }
}
