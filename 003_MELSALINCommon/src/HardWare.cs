/*
 * Reads machine identity values through WMI: the processor id, the first physical media serial,
 * the BIOS serial and the MAC of the first matching network adapter. It also reads the local IPv4
 * address from DNS. Each WMI method takes only the first object returned and turns any exception
 * into an empty string. When its query returns no objects, the hard disk method returns an empty
 * string and the other WMI methods return null. GetInnerIP has no catch.
 */
using System;
using System.Management;      //管理对象要用到这个引用名称空间
using System.Net;                   //获取主机IP地址名称

using System.Text.RegularExpressions;
namespace MELSALIN.Common
{
    /// <summary>
    /// 常用操作静态类
    /// </summary>
    public static class HardWare
    {
        #region 获取硬件信息

        #region  获取CUP序列号

        /// <summary>
        /// 获取CUP序列号
        /// </summary>
        /// <returns></returns>
        public static string GetCpuID()
        {
            try
            {
                //用于查询一些如系统信息的管理对象
                ManagementClass cimobject1 = new ManagementClass("Win32_Processor");
                ManagementObjectCollection moc1 = cimobject1.GetInstances();
                string cpuID = null;
                foreach (ManagementObject mo in moc1)
                {
                    // A null ProcessorId makes ToString throw, and the catch turns that into an
                    // empty string.
                    cpuID = mo.Properties["ProcessorId"].Value.ToString();
                    //只取一个
                    break;
                }

                return cpuID;
            }
            catch
            {
                return "";
            }
        }

        #endregion

        #region  获取硬盘ID

        /// <summary>
        /// 获取硬盘ID
        /// </summary>
        /// <returns></returns>
        public static string GetHardDiskID()
        {
            try
            {
                //用于查询一些如系统信息的管理对象
                ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia");
                string physicalMedia = "";
                foreach (ManagementObject mo in searcher.Get())
                {
                    // The serial is trimmed of surrounding spaces. A null SerialNumber makes
                    // ToString throw, which is returned as an empty string.
                    physicalMedia = mo["SerialNumber"].ToString().Trim();
                    //只取一个
                    break;
                }
                return physicalMedia;
            }
            catch
            {
                return "";
            }
        }

        #endregion


        #region 获取BIOS标签

        /// <summary>
        /// 获取BIOS标签
        /// </summary>
        /// <returns></returns>
        public static string GetBIOSNumber()
        {
            try
            {
                //用于查询一些如系统信息的管理对象
                ManagementObjectSearcher searcher = new ManagementObjectSearcher("Select SerialNumber From Win32_BIOS");
                string serialNumber = null;
                foreach (ManagementObject mo in searcher.Get())
                {
                    // With no instance the result stays null. An instance with a null serial makes
                    // ToString throw, which is caught and returned as an empty string.
                    serialNumber = mo["SerialNumber"].ToString();
                    //只取一个
                    break;
                }
                return serialNumber;
            }
            catch
            {
                return "";
            }
        }

        #endregion


        #region 获取本机内网IP

        /// <summary>
        /// 内网IP用"^[0-9]+"验证
        /// </summary>
        /// <returns></returns>
        public static string GetInnerIP()
        {
            // Resolving the host's own name can throw, and that exception reaches the caller.
            IPHostEntry ipentry = Dns.GetHostEntry(Dns.GetHostName());
            IPAddress[] ips = ipentry.AddressList;
            foreach (IPAddress ip in ips)
            {
                string adder = ip.ToString();
                // Only IPv4 addresses are considered, and they always start with a digit. The
                // first match in the resolver's list wins.
                if (ip.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork && Regex.Match(adder, "^[0-9]+", RegexOptions.IgnoreCase).Success)
                {
                    return adder;
                }
            }
            // This is the result when the host has no IPv4 address.
            return "";
        }

        #endregion

        #region 获取MAC地址

        /// <summary>
        /// 获取MAC地址
        /// </summary>
        /// <returns></returns>
        public static string GetMACAddress()
        {
            try
            {
                //用于查询一些如系统信息的管理对象
                ManagementObjectSearcher searcher = new ManagementObjectSearcher("SELECT MACAddress FROM Win32_NetworkAdapter WHERE ((MACAddress Is Not NULL) AND (Manufacturer <> 'Microsoft'))");
                string physicalMedia = null;
                foreach (ManagementObject mo in searcher.Get())
                {
                    physicalMedia = mo["MACAddress"].ToString();
                    //只取一个
                    break;
                }
                return physicalMedia;
            }
            catch
            {
                return "";
            }
        }
        #endregion
        #endregion
    }
}
