// 补齐：MELSALIN.Common.IP（原工程中缺失，按 NetWork.cs 的调用补写）
using System.Net.NetworkInformation;

namespace MELSALIN.Common
{
    /// <summary>
    /// IP 地址及其 Mac 地址（只能查到本机网卡的地址，查不到为空串）
    /// </summary>
    public class IP
    {
        /// <summary>
        /// The address text to look for; it is compared by exact string match.
        /// </summary>
        private readonly string _ip;

        public IP(string ip)
        {
            _ip = ip;
        }

        /// <summary>
        /// Mac 地址，如 00-11-22-33-44-55
        /// </summary>
        public string MacAddress
        {
            get
            {
                // Scans the unicast addresses of each local interface for a text match with _ip,
                // then writes that interface's hardware bytes as two-digit uppercase hex joined by
                // dashes.
                foreach (NetworkInterface ni in NetworkInterface.GetAllNetworkInterfaces())
                    foreach (UnicastIPAddressInformation ua in ni.GetIPProperties().UnicastAddresses)
                        if (ua.Address.ToString() == _ip)
                            return string.Join("-", System.Array.ConvertAll(ni.GetPhysicalAddress().GetAddressBytes(), b => b.ToString("X2")));
                // No local interface holds the address, so the result is empty; an address on
                // another machine ends up here.
                return "";
            }
        }
    }
}
