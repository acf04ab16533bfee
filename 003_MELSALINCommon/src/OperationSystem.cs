/*
 * Locks the Windows workstation through a P/Invoke call to User32 LockWorkStation; LockComputer
 * simply wraps that call.
 */
using System.Runtime.InteropServices;

namespace MELSALIN.Common
{
    /// <summary>
    /// 操作系統
    /// </summary>
    static public class OperationSystem
    {
        [DllImport("User32.dll")]
        private static extern void LockWorkStation();
        
        /// <summary>
        /// 鎖計算機
        /// </summary>
        static public void LockComputer()
        {
            LockWorkStation();
        }
    }
}
