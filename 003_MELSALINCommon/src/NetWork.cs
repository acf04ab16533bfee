/*
 * Resolves a host name or address through DNS and checks reachability with a ping. The MAC lookup
 * first resolves the address, then hands it to an IP object and returns that object's MacAddress.
 */
using System.Net;
using System.Net.NetworkInformation;
namespace MELSALIN.Common
{
    public static class NetWork
    {
        /// <summary>
        /// 根据域名或IP地址得到IP 如NetWork.GetHostIPAddress("www.cnblogs.com")即可获取到
        /// </summary>
        /// <param name="NameOrIPAddress"></param>
        /// <returns></returns>
        public static string GetHostIPAddress(string NameOrIPAddress)
        {
            // Only the first address DNS returns is used, so a host with several addresses always
            // yields whichever comes first.
            string IP_String = Dns.GetHostAddresses(NameOrIPAddress)[0].ToString();
            return IP_String;
        }

        /// <summary>
        /// 根据域名或IP地址获得Mac地址
        /// </summary>
        /// <param name="NameOrIPAddress"></param>
        /// <returns></returns>
        public static string GetHostMacAddress(string NameOrIPAddress)
        {
            IP currentIP = new IP(GetHostIPAddress(NameOrIPAddress));
            return currentIP.MacAddress;
        }

        /// <summary>
        /// 测试网络是否通畅
        /// </summary>
        /// <param name="IPOrHostName"></param>
        /// <returns></returns>
        public static bool PingPass(string IPOrHostName)
        {
            Ping PingClass = new Ping();
            try
            {
                // Any exception from Send, such as an unresolvable name, is swallowed and reported
                // as false. Any status other than Success, such as a timeout, is also false.
                if (PingClass.Send(IPOrHostName).Status == IPStatus.Success)
                    return true;
                else
                    return false;
            }
            catch
            {
                return false;
            }
        }
    }
}
