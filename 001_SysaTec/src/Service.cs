using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

namespace SysaTec
{
    /// <summary>
    /// Service control on a remote Windows PC through its service control manager: SC runs a
    /// command there as the worker service, SC_StartType changes the start type of a service.
    /// </summary>
    internal static class Service
    {
        /// <summary>
        /// SC_StartType gives the value to the service as its start type: CONTINUE (3) is the
        /// start type "manual", INTERROGATE (4) is "disabled".
        /// </summary>
        public enum SERVICE_CONTROL
        {
            CONTINUE = 3,
            INTERROGATE = 4
        }

        private const string Worker_Service = "SOLMERENWorker";
        private const uint SC_MANAGER_ALL_ACCESS = 0xF003F;
        private const uint SERVICE_ALL_ACCESS = 0xF01FF;
        private const uint SERVICE_WIN32_OWN_PROCESS = 0x10;
        private const uint SERVICE_DEMAND_START = 3;
        private const uint SERVICE_ERROR_NORMAL = 1;
        private const uint SERVICE_NO_CHANGE = 0xFFFFFFFF;

        [DllImport("advapi32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern IntPtr OpenSCManager(string lpMachineName, string lpDatabaseName, uint dwDesiredAccess);

        [DllImport("advapi32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern IntPtr OpenService(IntPtr hSCManager, string lpServiceName, uint dwDesiredAccess);

        [DllImport("advapi32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern IntPtr CreateService(IntPtr hSCManager, string lpServiceName, string lpDisplayName, uint dwDesiredAccess, uint dwServiceType, uint dwStartType, uint dwErrorControl, string lpBinaryPathName, string lpLoadOrderGroup, IntPtr lpdwTagId, string lpDependencies, string lpServiceStartName, string lpPassword);

        [DllImport("advapi32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern bool ChangeServiceConfig(IntPtr hService, uint dwServiceType, uint dwStartType, uint dwErrorControl, string lpBinaryPathName, string lpLoadOrderGroup, IntPtr lpdwTagId, string lpDependencies, string lpServiceStartName, string lpPassword, string lpDisplayName);

        [DllImport("advapi32.dll", CharSet = CharSet.Unicode, SetLastError = true)]
        private static extern bool StartService(IntPtr hService, int dwNumServiceArgs, string[] lpServiceArgVectors);

        [DllImport("advapi32.dll", SetLastError = true)]
        private static extern bool CloseServiceHandle(IntPtr hSCObject);

        /// <summary>
        /// Installs The_Command (the worker's path and its arguments) as the worker service of
        /// The_Target, or points the existing one at it, and starts it. Returns "Success", else
        /// the step that failed with the system's message.
        /// </summary>
        public static string SC(string The_Target, string The_Command)
        {
            IntPtr Manager = OpenSCManager(@"\\" + The_Target, null, SC_MANAGER_ALL_ACCESS);
            if (Manager == IntPtr.Zero)
            {
                return "Service manager: " + new Win32Exception(Marshal.GetLastWin32Error()).Message;
            }

            try
            {
                IntPtr Worker = OpenService(Manager, Worker_Service, SERVICE_ALL_ACCESS);
                if (Worker == IntPtr.Zero)
                {
                    Worker = CreateService(Manager, Worker_Service, Worker_Service, SERVICE_ALL_ACCESS, SERVICE_WIN32_OWN_PROCESS, SERVICE_DEMAND_START, SERVICE_ERROR_NORMAL, The_Command, null, IntPtr.Zero, null, null, null);
                    if (Worker == IntPtr.Zero)
                    {
                        return "Create service: " + new Win32Exception(Marshal.GetLastWin32Error()).Message;
                    }
                }
                else if (!ChangeServiceConfig(Worker, SERVICE_NO_CHANGE, SERVICE_DEMAND_START, SERVICE_NO_CHANGE, The_Command, null, IntPtr.Zero, null, null, null, null))
                {
                    string Error = new Win32Exception(Marshal.GetLastWin32Error()).Message;
                    CloseServiceHandle(Worker);
                    return "Change service: " + Error;
                }

                string Result = StartService(Worker, 0, null) ? "Success" : "Start service: " + new Win32Exception(Marshal.GetLastWin32Error()).Message;
                CloseServiceHandle(Worker);
                return Result;
            }
            finally
            {
                CloseServiceHandle(Manager);
            }
        }

        /// <summary>
        /// Throws with the system's message when the service manager, the service or the change
        /// fails.
        /// </summary>
        public static void SC_StartType(string Machine, string The_Service, SERVICE_CONTROL Start_Type)
        {
            IntPtr Manager = OpenSCManager(@"\\" + Machine, null, SC_MANAGER_ALL_ACCESS);
            if (Manager == IntPtr.Zero)
            {
                throw new Win32Exception(Marshal.GetLastWin32Error());
            }

            IntPtr The_Handle = OpenService(Manager, The_Service, SERVICE_ALL_ACCESS);
            bool Changed = The_Handle != IntPtr.Zero && ChangeServiceConfig(The_Handle, SERVICE_NO_CHANGE, (uint)Start_Type, SERVICE_NO_CHANGE, null, null, IntPtr.Zero, null, null, null, null);
            int Error = Marshal.GetLastWin32Error();
            if (The_Handle != IntPtr.Zero)
            {
                CloseServiceHandle(The_Handle);
            }

            CloseServiceHandle(Manager);
            if (!Changed)
            {
                throw new Win32Exception(Error);
            }
        }
    }
}
