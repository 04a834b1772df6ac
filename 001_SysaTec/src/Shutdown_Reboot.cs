using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

namespace SysaTec
{
    /// <summary>
    /// Restarts or shuts down a remote Windows PC through the Windows shutdown API, which shows
    /// the message on the target for the given number of seconds first.
    /// </summary>
    internal static class Shutdown_Reboot
    {
        [DllImport("advapi32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern bool InitiateSystemShutdownEx(string lpMachineName, string lpMessage, uint dwTimeout, bool bForceAppsClosed, bool bRebootAfterShutdown, uint dwReason);

        // Major reason "other", flagged as planned.
        private const uint SHTDN_REASON_FLAG_PLANNED = 0x80000000;

        public static bool Remote_Shutdown(string The_Client, string The_Message, int The_Timeout, ref string Status_Txt)
        {
            return Shutdown(The_Client, The_Message, The_Timeout, false, ref Status_Txt);
        }

        public static bool Remote_Reboot(string The_Client, string The_Message, int The_Timeout, ref string Status_Txt)
        {
            return Shutdown(The_Client, The_Message, The_Timeout, true, ref Status_Txt);
        }

        /// <summary>
        /// Open programs are closed without asking. On failure Status_Txt carries the system's
        /// message, such as "The network path was not found" for a PC that is not there.
        /// </summary>
        private static bool Shutdown(string The_Client, string The_Message, int The_Timeout, bool Reboot, ref string Status_Txt)
        {
            try
            {
                if (InitiateSystemShutdownEx(@"\\" + The_Client, The_Message, (uint)The_Timeout, true, Reboot, SHTDN_REASON_FLAG_PLANNED))
                {
                    Status_Txt = "OK";
                    return true;
                }

                Status_Txt = new Win32Exception(Marshal.GetLastWin32Error()).Message;
            }
            catch (Exception ex)
            {
                Status_Txt = ex.Message;
            }

            return false;
        }
    }
}
