/*
 * Derives a registration code from a machine string. GetComputerID joins the disk serial and the
 * processor id read by HardWare. GetRegSn hashes a given string together with the shared RegSnGene
 * value through StringPlus.Md5Encrypt and cuts the hash into four dash-separated five-character
 * groups. RegSnGene is static state shared by all callers, so it must be set before GetRegSn, and
 * changing it changes every code produced.
 */
using System;

namespace MELSALIN.Common
{
    /*自己使用的注册加密算法，用的是一个标记的序列号，*/
    /// <summary>
    /// 该静态类完成了一些最简单的注册处理功能，是使用注册码算法的入口类
    /// </summary>
    public static class Register
    {
        /// <summary>
        /// 注册联动特征字符串
        /// </summary>
        private static string _regsngene;

        /// <summary>
        /// 获取或设置特征码基因，该码用于区分用户使用不同算法
        /// </summary>
        public static string RegSnGene
        {
            get { return Register._regsngene; }
            set { Register._regsngene = value; }
        }

        /// <summary>
        /// 获取机器的唯一编码
        /// </summary>
        /// <returns></returns>
        public static string GetComputerID()
        {
            // Both parts are upper-cased and letter O is changed to digit 0, so "o", "O" or "0" in
            // the same place all yield the same ID.
            return HardWare.GetHardDiskID().Trim().ToUpper().Replace("O", "0") + HardWare.GetCpuID().Trim().ToUpper().Replace("O", "0");
        }

        /// <summary>
        /// 依照计算机标识特征值生成注册号
        /// </summary>
        /// <param name="StrComputerSn">计算机特征字符串</param>
        /// <returns></returns>
        public static string GetRegSn(string StrComputerSn)
        {
            // An empty gene is replaced by a built-in default and stored, so later calls and the
            // RegSnGene getter see that default.
            if (_regsngene == "")
                _regsngene = "%$##@@$%^";
            string Snx, Sn;
            Snx = StringPlus.Md5Encrypt(StrComputerSn + _regsngene);
            Sn = "";
            for (int i = 1; i <= 4; i++) //序列号格式形如：01234-56789-ABCDE-F0123，长度正好是23
            {
                // The groups start at hash positions 1, 7, 13 and 19, from i + (i - 1) * 5,
                // skipping characters 0, 6, 12 and 18. This needs a hash at least 24 characters
                // long.
                Sn = Sn + Snx.Substring(i + (i - 1) * 5, 5) + "-";
            }
            // Four groups plus their dashes make 24 characters, and keeping 23 drops the trailing
            // dash.
            return Sn.Substring(0, 23);
        }


    }
}
