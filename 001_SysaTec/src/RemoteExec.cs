using System;
using System.Management;
using System.Threading;
using System.Windows.Forms;

namespace SysaTec
{
    /// <summary>
    /// Runs a command line on a remote Windows PC through WMI (Win32_Process.Create in
    /// \\target\root\cimv2) under the current account, and waits for that process to end.
    /// </summary>
    public class RemoteExec
    {
        public RemoteExec()
        {
        }

        /// <summary>
        /// The_Command runs through cmd.exe, so redirections in it work. Timeout is in seconds;
        /// -1 waits until the remote process ends. While waiting, the bar (when given) steps once
        /// a second and the window keeps painting. Interactive shows the command's window on the
        /// target. Throws when the target cannot be reached or the process does not start.
        /// </summary>
        public static uint Execute(string The_Command, string The_Target, int Timeout, bool Interactive, ref ProgressBar The_Bar)
        {
            var Scope = new ManagementScope(@"\\" + The_Target + @"\root\cimv2");
            Scope.Connect();
            using (var Startup_Class = new ManagementClass(Scope, new ManagementPath("Win32_ProcessStartup"), null))
            using (var Process_Class = new ManagementClass(Scope, new ManagementPath("Win32_Process"), null))
            {
                ManagementObject Startup = Startup_Class.CreateInstance();
                // SW_SHOWNORMAL or SW_HIDE
                Startup["ShowWindow"] = Interactive ? 1 : 0;
                ManagementBaseObject Create_In = Process_Class.GetMethodParameters("Create");
                // cmd strips the outer quotes again, so a command that starts with a quoted path
                // keeps its own quotes.
                Create_In["CommandLine"] = "cmd.exe /c \"" + The_Command + "\"";
                Create_In["ProcessStartupInformation"] = Startup;
                ManagementBaseObject Create_Out = Process_Class.InvokeMethod("Create", Create_In, null);
                uint Result = Convert.ToUInt32(Create_Out["ReturnValue"]);
                if (Result != 0)
                {
                    throw new ApplicationException("Remote process not started on " + The_Target + " (Win32_Process.Create returned " + Result + ")");
                }

                var Running = new ManagementObjectSearcher(Scope, new ObjectQuery("SELECT ProcessId FROM Win32_Process WHERE ProcessId = " + Convert.ToUInt32(Create_Out["ProcessId"])));
                int Seconds = 0;
                while ((Timeout < 0 || Seconds < Timeout) && Running.Get().Count > 0)
                {
                    Thread.Sleep(1000);
                    Seconds += 1;
                    if (The_Bar != null && The_Bar.Value < The_Bar.Maximum)
                    {
                        The_Bar.PerformStep();
                    }

                    Application.DoEvents();
                }

                return Result;
            }
        }
    }
}
