/*
 * Runs remote administration actions against a named machine: installing, uninstalling or
 * restarting an agent, collecting inventory, and opening remote tools (a VNC viewer, Remote
 * Desktop, a registry editor, the C$ admin share and Computer Management). Agent and inventory
 * actions go through GoDo, which starts a background thread running GoDo_Worker. The worker pings
 * the target, prepares Temp and Library folders on the deploy share for that target, copies the
 * action's files, writes the embedded SOLMERENWorker.exe and its config beside them, and hands a
 * command line to Service.SC. The worker reports only through Module1.Log, so the Remote_*
 * wrappers return as soon as the thread starts. The remote-tool methods run synchronously, may
 * first start a Windows service on the target, and report through a ref status string and a bool
 * result.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// Every member is static; the StandardModule attribute lets Visual Basic callers use these
    /// members without naming the class.
    /// </summary>
    [StandardModule]
    internal sealed class Remote_Subs
    {

        /// <summary>
        /// Carries one request from GoDo to GoDo_Worker through Thread.Start's single object
        /// argument. Because it is a struct, it is boxed there and the worker unboxes its own copy,
        /// so the worker's rewriting of The_Command is never seen by GoDo's caller.
        /// </summary>
        public struct GoDo_Parameters
        {
            /// <summary>
            /// Machine name or address; it is passed to PingTest, Module1.Remote_Deploy_Share,
            /// Module1.Log and Service.SC.
            /// </summary>
            public string The_Target;
            public Remote_Action_Types The_Action;
            /// <summary>
            /// For COMMAND it is used as given; every other action replaces it in the worker, so
            /// the empty string passed by the wrappers has no effect for them.
            /// </summary>
            public string The_Command;
        }

        /// <summary>
        /// Selects the branch of GoDo_Worker's switch. INSTALL and UNINSTALL copy a batch file plus
        /// Module1.Agent_MSI to the Temp folder, and RESTART copies only its batch file. COMMAND
        /// copies nothing, and the three INVENTORY values copy the Library\Inventory folder and
        /// differ only in the switches passed to SOLMEREN-Inventory.Bat.
        /// </summary>
        public enum Remote_Action_Types
        {
            INSTALL,
            UNINSTALL,
            RESTART,
            COMMAND,
            INVENTORY,
            INVENTORY_HW_SW,
            INVENTORY_SYSTEMAFFINITY
        }

        /// <summary>
        /// Returns as soon as the thread has started, so the outcome is known only from Module1.Log
        /// entries. Each call makes a new thread, so several targets or actions can run at the same
        /// time.
        /// </summary>
        public static void GoDo(string The_Target, string The_Command, Remote_Action_Types The_Action)
        {
            var Params = default(GoDo_Parameters);
            Params.The_Action = The_Action;
            Params.The_Target = The_Target;
            Params.The_Command = The_Command;
            // GoDo_Worker takes an object parameter so that it fits the parameterized thread start
            // used here.
            var T = new System.Threading.Thread(GoDo_Worker);
            // A background thread does not keep the process alive, so an action still in progress
            // at shutdown ends with the process.
            T.IsBackground = true;
            // The apartment state has to be set before Start. TrySetApartmentState returns false
            // rather than throwing, and that result is ignored here.
            T.TrySetApartmentState(System.Threading.ApartmentState.STA);
            T.Start(Params);
        }

        /// <summary>
        /// Runs one action in fixed stages: ping, create Temp, create Library, action-specific
        /// copies that also build The_Command, write the worker exe, write its config, then start
        /// through Service.SC. A failing stage logs a line and returns, so a later stage runs only
        /// when every earlier one got through.
        /// </summary>
        private static void GoDo_Worker(object Parameters)
        {
            var Params = (GoDo_Parameters)Parameters;
            string Tmp = "Starting " + Params.The_Action.ToString();
            // Files are written through the Remote_Deploy_Share paths, but the commands built
            // below name them through the Local_Deploy_Share paths. Both forms must reach the same
            // folder for the command to find what was copied.
            string Windows_Deploy_Temp_Folder = Module1.Remote_Deploy_Share(Conversions.ToString(Params.The_Target)) + @"\Temp";
            string Local_Deploy_Temp_Folder = Module1.Local_Deploy_Share + @"\Temp";
            string Windows_Deploy_Library_Folder = Module1.Remote_Deploy_Share(Conversions.ToString(Params.The_Target)) + @"\Library";
            string Local_Deploy_Library_Folder = Module1.Local_Deploy_Share + @"\Library";
            // Holds the latest status text; each stage overwrites it before logging.
            string Results = Conversions.ToString("Ping testing " + Params.The_Target);
            bool Ping_Ok = false;

            try
            {
                // Makes up to five attempts (I = 0 to 4) with no pause between them. PingTest
                // waits at most 1500 ms each time, so an unreachable target costs about 7.5 s
                // before "Ping Failed" is logged.
                var loopTo = 4;
                for (int I = 0; I <= loopTo; I++)
                {
                    // PingTest returns a boxed bool, which is why the result is converted here.
                    Ping_Ok = Conversions.ToBoolean(PingTest(Conversions.ToString(Params.The_Target)));
                    if (Ping_Ok)
                    {
                        break;
                    }
                }

                if (Ping_Ok)
                {
                    Results = "Ping OK";
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                }
                else
                {
                    Results = "Ping Failed";
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                    // Returning here ends the worker before anything is written to the share.
                    return;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Results = "Ping Failed: " + ex.Message;
                Module1.Log(Conversions.ToString(Params.The_Target), Results);
                ProjectData.ClearProjectError();
                return;
            }

            try
            {
                // CreateDirectory also creates missing parent folders and does nothing if the
                // folder already exists. The Module1.FileOrDirExists check after it decides
                // whether the worker goes on.
                System.IO.Directory.CreateDirectory(Windows_Deploy_Temp_Folder);
                if (!Module1.FileOrDirExists(Windows_Deploy_Temp_Folder + @"\"))
                {
                    Results = "Error creating directory: " + Windows_Deploy_Temp_Folder;
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                    return;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Results = "Directory Create Error " + '\r' + '\n' + Windows_Deploy_Temp_Folder + '\r' + '\n' + ex.Message;
                Module1.Log(Conversions.ToString(Params.The_Target), Results);
                ProjectData.ClearProjectError();
                return;
            }

            try
            {
                // SOLMERENWorker.exe and its config are written into the Library folder for every
                // action, so this folder is created even for actions that copy nothing else into
                // it.
                System.IO.Directory.CreateDirectory(Windows_Deploy_Library_Folder + @"\");
                if (!Module1.FileOrDirExists(Windows_Deploy_Library_Folder + @"\"))
                {
                    Results = "Error creating directory: " + Windows_Deploy_Library_Folder;
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                    return;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Results = "Error creating directory: " + Windows_Deploy_Library_Folder + '\r' + '\n' + ex.Message;
                Module1.Log(Conversions.ToString(Params.The_Target), Results);
                ProjectData.ClearProjectError();
                return;
            }

            // Every case except COMMAND sets Params.The_Command. There is no default, so a value
            // outside the listed cases also keeps the command as passed. In each case Tmp is set
            // to describe the step about to run, and the catch logs Tmp plus the exception
            // message.
            switch (Params.The_Action)
            {
                case Remote_Action_Types.UNINSTALL:
                    {
                        try
                        {
                            Tmp = @"File Copy Error " + '\r' + '\n' + @"From: " + Module1.Agent_Uninstall_Bat + '\r' + '\n' + "To: " + Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Uninstall_Bat);
                            System.IO.File.Copy(Module1.Agent_Uninstall_Bat, Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Uninstall_Bat), true);
                            // Overwrite

                            System.IO.File.Copy(Module1.Agent_MSI, Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_MSI), true);
                            // Overwrite
                            Params.The_Command = "\"\"\"" + Local_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Uninstall_Bat) + "\"\"\" \"\"\"" + Module1.Deploy_Share_Gbl + "\"\"\"";
                            // This break leaves the switch from inside the try, skipping the
                            // catch. Execution continues at the worker-write stage.
                            break;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Module1.Log(Conversions.ToString(Params.The_Target), Tmp + '\r' + '\n' + ex.Message);
                            ProjectData.ClearProjectError();
                            return;
                        }
                    }

                case Remote_Action_Types.INSTALL:
                    {
                        try
                        {
                            // The Temp folder already exists from the earlier stage, so this
                            // CreateDirectory changes nothing unless the folder was removed in
                            // between.
                            Tmp = "Directory Create Error " + '\r' + '\n' + Windows_Deploy_Temp_Folder;
                            System.IO.Directory.CreateDirectory(Windows_Deploy_Temp_Folder);
                            Tmp = @"File Copy Error " + '\r' + '\n' + @"From: " + Module1.Agent_Install_Bat + '\r' + '\n' + "To: " + Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Install_Bat);
                            System.IO.File.Copy(Module1.Agent_Install_Bat, Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Install_Bat), true);
                            // Overwrite

                            System.IO.File.Copy(Module1.Agent_MSI, Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_MSI), true);
                            // Overwrite
                            Params.The_Command = "\"\"\"" + Local_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Install_Bat) + "\"\"\" \"\"\"" + Module1.Deploy_Share_Gbl + "\"\"\"";
                            break;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Module1.Log(Conversions.ToString(Params.The_Target), Tmp + '\r' + '\n' + ex.Message);
                            ProjectData.ClearProjectError();
                            return;
                        }
                    }

                // Follows the same pattern as INSTALL, but only Agent_Restart_Bat is copied and no
                // MSI.
                case Remote_Action_Types.RESTART:
                    {
                        try
                        {
                            Tmp = "Directory Create Error " + '\r' + '\n' + Windows_Deploy_Temp_Folder;
                            System.IO.Directory.CreateDirectory(Windows_Deploy_Temp_Folder);
                            Tmp = @"File Copy Error " + '\r' + '\n' + @"From: " + Module1.Agent_Restart_Bat + '\r' + '\n' + "To: " + Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Restart_Bat);
                            System.IO.File.Copy(Module1.Agent_Restart_Bat, Windows_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Restart_Bat), true);
                            // Overwrite
                            Params.The_Command = "\"\"\"" + Local_Deploy_Temp_Folder + @"\" + Module1.ParseFileName(Module1.Agent_Restart_Bat) + "\"\"\" \"\"\"" + Module1.Deploy_Share_Gbl + "\"\"\"";
                            break;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Module1.Log(Conversions.ToString(Params.The_Target), Tmp + '\r' + '\n' + ex.Message);
                            ProjectData.ClearProjectError();
                            return;
                        }
                    }

                // Runs Params.The_Command exactly as GoDo received it, and copies nothing besides
                // the worker files. None of the wrappers in this file pass COMMAND.
                case Remote_Action_Types.COMMAND:
                    {
                        break;
                    }

                // Copies the whole Library\Inventory folder from Module1.Deploy_Share_Gbl into the
                // target's Library folder, overwriting files of the same name. It then runs
                // SOLMEREN-Inventory.Bat from there with the widest set of switches.
                case Remote_Action_Types.INVENTORY:
                    {
                        try
                        {
                            string Inventory_Library_Folder;
                            Inventory_Library_Folder = Module1.Deploy_Share_Gbl + @"\Library\Inventory";
                            Tmp = "Directory Create Error " + '\r' + '\n' + Windows_Deploy_Library_Folder;
                            System.IO.Directory.CreateDirectory(Windows_Deploy_Library_Folder);
                            Tmp = @"Directory Copy Error " + '\r' + '\n' + @"From: " + Inventory_Library_Folder + '\r' + '\n' + "To: " + Windows_Deploy_Library_Folder + @"\Inventory\";
                            My.MyProject.Computer.FileSystem.CopyDirectory(Inventory_Library_Folder, Windows_Deploy_Library_Folder + @"\Inventory", true);
                            // Quoting example: with Local_Deploy_Library_Folder D:\Deploy\Library
                            // and Deploy_Share_Gbl \\srv\Deploy, the command becomes
                            // """D:\Deploy\Library\Inventory\SOLMEREN-Inventory.Bat"""
                            // """\\srv\Deploy""" /HW /SW /SYSTEMAFFINITY /TASKS /SCHEDULE /WSUS.
                            Params.The_Command = "\"\"\"" + Local_Deploy_Library_Folder + @"\Inventory\SOLMEREN-Inventory.Bat" + "\"\"\" \"\"\"" + Module1.Deploy_Share_Gbl + "\"\"\"" + @" /HW /SW /SYSTEMAFFINITY /TASKS /SCHEDULE /WSUS";
                            break;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Module1.Log(Conversions.ToString(Params.The_Target), Tmp + '\r' + '\n' + ex.Message);
                            ProjectData.ClearProjectError();
                            return;
                        }
                    }

                // Makes the same folder copy as INVENTORY; only the switches differ, here /HW /SW
                // /SCHEDULE.
                case Remote_Action_Types.INVENTORY_HW_SW:
                    {
                        try
                        {
                            string Inventory_Library_Folder;
                            Inventory_Library_Folder = Module1.Deploy_Share_Gbl + @"\Library\Inventory";
                            Tmp = "Directory Create Error " + '\r' + '\n' + Windows_Deploy_Library_Folder;
                            System.IO.Directory.CreateDirectory(Windows_Deploy_Library_Folder);
                            Tmp = @"Directory Copy Error " + '\r' + '\n' + @"From: " + Inventory_Library_Folder + '\r' + '\n' + "To: " + Windows_Deploy_Library_Folder + @"\Inventory\";
                            My.MyProject.Computer.FileSystem.CopyDirectory(Inventory_Library_Folder, Windows_Deploy_Library_Folder + @"\Inventory", true);
                            Params.The_Command = "\"\"\"" + Local_Deploy_Library_Folder + @"\Inventory\SOLMEREN-Inventory.Bat" + "\"\"\" \"\"\"" + Module1.Deploy_Share_Gbl + "\"\"\"" + @" /HW /SW /SCHEDULE";
                            break;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Module1.Log(Conversions.ToString(Params.The_Target), Tmp + '\r' + '\n' + ex.Message);
                            ProjectData.ClearProjectError();
                            return;
                        }
                    }

                // Makes the same folder copy again, this time passing only /SYSTEMAFFINITY.
                case Remote_Action_Types.INVENTORY_SYSTEMAFFINITY:
                    {
                        try
                        {
                            string Inventory_Library_Folder;
                            Inventory_Library_Folder = Module1.Deploy_Share_Gbl + @"\Library\Inventory";
                            Tmp = "Directory Create Error " + '\r' + '\n' + Windows_Deploy_Library_Folder;
                            System.IO.Directory.CreateDirectory(Windows_Deploy_Library_Folder);
                            Tmp = @"Directory Copy Error " + '\r' + '\n' + @"From: " + Inventory_Library_Folder + '\r' + '\n' + "To: " + Windows_Deploy_Library_Folder + @"\Inventory\";
                            My.MyProject.Computer.FileSystem.CopyDirectory(Inventory_Library_Folder, Windows_Deploy_Library_Folder + @"\Inventory", true);
                            Params.The_Command = "\"\"\"" + Local_Deploy_Library_Folder + @"\Inventory\SOLMEREN-Inventory.Bat" + "\"\"\" \"\"\"" + Module1.Deploy_Share_Gbl + "\"\"\"" + @" /SYSTEMAFFINITY";
                            break;
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Module1.Log(Conversions.ToString(Params.The_Target), Tmp + '\r' + '\n' + ex.Message);
                            ProjectData.ClearProjectError();
                            return;
                        }
                    }
            }

            // End Condition

            // Start SOLMERENWorker
            var AE_Msi = new System.IO.MemoryStream();
            // The resource names must match the embedded names exactly, including the SysaTec.
            // prefix. The same worker and config are written for every action.
            System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("SysaTec.SOLMERENWorker.exe").CopyTo(AE_Msi);
            // ToArray copies the whole buffered stream, so the complete worker image is in memory
            // before any write is tried.
            byte[] AE_Byte = AE_Msi.ToArray();
            // The config is buffered the same way. It is written beside the exe as
            // SOLMERENWorker.exe.config, the file name .NET looks for as that exe's application
            // configuration.
            var AE_Msi_Cfg = new System.IO.MemoryStream();
            System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("SysaTec.SOLMERENWorker.exe.config").CopyTo(AE_Msi_Cfg);
            byte[] AE_Cfg_Byte = AE_Msi_Cfg.ToArray();
            try
            {
                try
                {
                    // A failed write is swallowed here and the existence check below decides. So a
                    // SOLMERENWorker.exe left by an earlier run lets the action continue with that
                    // file.
                    My.MyProject.Computer.FileSystem.WriteAllBytes(Windows_Deploy_Library_Folder + @"\SOLMERENWorker.exe", AE_Byte, false);
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }

                // Only whether the file exists is checked, not its size or content.
                if (!Module1.FileOrDirExists(Windows_Deploy_Library_Folder + @"\SOLMERENWorker.exe"))
                {
                    Results = "Error copy SOLMERENWorker.Exe to: " + Windows_Deploy_Library_Folder;
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                    return;
                }
            }
            catch (Exception ex)
            {
                // Reached only if the existence check or the logging throws, because the write's
                // own exceptions are caught by the inner try.
                ProjectData.SetProjectError(ex);
                Results = "Error copy SOLMERENWorker.exe to: " + Windows_Deploy_Library_Folder + " " + "Message: " + ex.Message;
                Module1.Log(Conversions.ToString(Params.The_Target), Results);
                ProjectData.ClearProjectError();
                return;
            }

            try
            {
                try
                {
                    // Follows the same pattern as the exe: append false replaces any existing
                    // config, a failed write is swallowed, and the existence check below decides.
                    My.MyProject.Computer.FileSystem.WriteAllBytes(Windows_Deploy_Library_Folder + @"\SOLMERENWorker.exe.config", AE_Cfg_Byte, false);
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }

                if (!Module1.FileOrDirExists(Windows_Deploy_Library_Folder + @"\SOLMERENWorker.exe.config"))
                {
                    Results = "Error copy SOLMERENWorker.exe.config to: " + Windows_Deploy_Library_Folder;
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                    return;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Results = "Error copy SOLMERENWorker.exe.config to: " + Windows_Deploy_Library_Folder + " " + "Message: " + ex.Message;
                Module1.Log(Conversions.ToString(Params.The_Target), Results);
                ProjectData.ClearProjectError();
                return;
            }

            // End Condition
            try
            {
                Results = Conversions.ToString("Starting ... " + Params.The_Command);
                // The log shows the command with each triple quote, then each remaining pair,
                // reduced to a single quote; for example """D:\x\a.bat""" logs as "D:\x\a.bat".
                // The command passed on is not changed.
                Module1.Log(Conversions.ToString(Params.The_Target), Results.Replace("\"\"\"", "\"").Replace("\"\"", "\""));
                // Service.SC receives the target and one command line: the worker path under
                // Local_Deploy_Library_Folder in one pair of double quotes, a space, then
                // The_Command. For example: "D:\Deploy\Library\SOLMERENWorker.exe" followed by the
                // triple-quoted batch path and share.
                Results = Service.SC(Conversions.ToString(Params.The_Target), Conversions.ToString('\"' + Local_Deploy_Library_Folder + @"\SOLMERENWorker.exe" + '\"' + ' ' + Params.The_Command));
                // StartsWith here is case- and culture-sensitive. Any result that does not begin
                // with "Success" counts as a failure and is logged in full after "Start Error: ".
                if (Results.StartsWith("Success"))
                {
                    Results = "Started OK";
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                }
                else
                {
                    Results = "Start Error: " + Results;
                    Module1.Log(Conversions.ToString(Params.The_Target), Results);
                    return;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Results = "Start Error " + ex.Message;
                Module1.Log(Conversions.ToString(Params.The_Target), Results);
                ProjectData.ClearProjectError();
                return;
            }

            // End SOLMERENWorker

            System.Threading.Thread.CurrentThread.Abort();
        }
        /// <summary>
        /// Makes sure the uvnc_service service on Machine is running, then launches
        /// Module1.Remote_Control_Command against that machine on port 5900. It returns false with
        /// the exception message if either stage throws; otherwise it returns true, with Status_Txt
        /// set to "OK" or a viewer-missing message.
        /// </summary>
        public static bool Remote_Client_Control(string Machine, ref string Status_Txt)
        {
            try
            {
                // Service
                string sMachineName, sServiceName;
                sMachineName = Machine;
                sServiceName = "uvnc_service";
                var scToTest = new System.ServiceProcess.ServiceController();
                scToTest.MachineName = sMachineName;
                scToTest.ServiceName = sServiceName;
                // Refresh reads the current status from the target, since ServiceController
                // otherwise returns cached values.
                scToTest.Refresh();
                // Only a Stopped service is started; running, paused or pending states go straight
                // to the viewer launch.
                if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                {
                    // Start
                    var TimeDuration = TimeSpan.FromMilliseconds(60000d);
                    Status_Txt = "Starting Ultra VNC Service on " + Machine;
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Refresh();
                    scToTest.Start();
                    // WaitForStatus throws System.ServiceProcess.TimeoutException if the service
                    // is not Running within 60 s (60000 ms). The outer catch turns that into a
                    // false return carrying its message.
                    scToTest.WaitForStatus(System.ServiceProcess.ServiceControllerStatus.Running, TimeDuration);
                    if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                    {
                        Status_Txt = "Error starting Ultra VNC Service on " + Machine;
                        My.MyProject.Forms.SOLMEREN_Deploy_Form.Refresh();
                    }
                    else
                    {
                        Status_Txt = "Ultra VNC Service OK on, " + Machine + " Starting VNC Viewer";
                        My.MyProject.Forms.SOLMEREN_Deploy_Form.Refresh();
                        // Waits 4 s after a fresh start before launching the viewer; a service
                        // that was already running skips this pause.
                        System.Threading.Thread.Sleep(4000);
                    }
                    // Delay
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }

            try
            {
                var P = new System.Diagnostics.Process();
                P.StartInfo.FileName = Conversions.ToString(Module1.Remote_Control_Command);
                P.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden;
                // The arguments are the machine and the port, each in double quotes: for machine
                // PC01 the line is "PC01" "5900".
                P.StartInfo.Arguments = '\"' + Machine + '\"' + @" " + '\"' + "5900" + '\"';
                P.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden;
                P.StartInfo.CreateNoWindow = true;
                P.Start();
                Status_Txt = "OK";
                // After one second, an exit code of 1 is taken to mean the viewer is missing. A
                // viewer that is still running, or one that exited with any other code, leaves
                // Status_Txt as "OK". Every path that reaches here returns true.
                System.Threading.Thread.Sleep(1000);
                if (P.HasExited && P.ExitCode == 1)
                {
                    Status_Txt = "Ultra VNC Viewer not found on you PC - Install Ultra VNC Viewer";
                }

                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Uses the same start-then-launch pattern for the TermService service, then opens mstsc
        /// with /V:Machine. The pause after a fresh start is 5 s here.
        /// </summary>
        public static bool Remote_Client_Desktop(string Machine, ref string Status_Txt)
        {
            try
            {
                // Service
                string sMachineName, sServiceName;
                sMachineName = Machine;
                sServiceName = "TermService";
                var scToTest = new System.ServiceProcess.ServiceController();
                scToTest.MachineName = sMachineName;
                scToTest.ServiceName = sServiceName;
                scToTest.Refresh();
                if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                {
                    // Start
                    Status_Txt = "Starting Remote Desktop Service on " + Machine;
                    var TimeDuration = TimeSpan.FromMilliseconds(60000d);
                    scToTest.Start();
                    scToTest.WaitForStatus(System.ServiceProcess.ServiceControllerStatus.Running, TimeDuration);
                    if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                    {
                        Status_Txt = "Error starting Remote Desktop Service on " + Machine;
                    }
                    else
                    {
                        Status_Txt = "Remote Desktop Service OK on " + Machine;
                        System.Threading.Thread.Sleep(5000);
                    }
                    // Delay
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }

            try
            {
                // Mstsc.Exe is located through the normal search path. Only a failure to start the
                // process is reported, not a failed connection.
                System.Diagnostics.Process.Start(@"Mstsc.Exe", @"/V:" + Machine);
                Status_Txt = "OK";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Makes sure RemoteRegistry on Machine can run, then opens a registry editor. When Machine
        /// names this computer, regedit is started directly; otherwise a program read from the ini
        /// file is started with Module1.RegEdit and the machine as arguments.
        /// </summary>
        public static bool Remote_Client_Registry_461(string Machine, ref string Status_Txt)
        {
            try
            {
                // Service
                string sMachineName, sServiceName;
                sMachineName = Machine;
                sServiceName = "RemoteRegistry";
                var scToTest = new System.ServiceProcess.ServiceController();
                scToTest.MachineName = sMachineName;
                scToTest.ServiceName = sServiceName;
                scToTest.Refresh();
                // The start type is read once before any change, so the check after the start
                // attempt acts on the original mode even after Service.SC_StartType has run.
                var ServiceStartMode = scToTest.StartType;
                if (ServiceStartMode == System.ServiceProcess.ServiceStartMode.Disabled)
                {
                    // Only a Disabled service gets these calls: Service.SC_StartType with CONTINUE
                    // before the start attempt and with INTERROGATE after it. A service that is
                    // not Disabled skips both.
                    Service.SC_StartType(Machine, sServiceName, Service.SERVICE_CONTROL.CONTINUE);
                }

                // This status is the one read by Refresh above, before SC_StartType ran.
                if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                {
                    // Start
                    Status_Txt = "Starting Remote Registry Service on " + Machine;
                    var TimeDuration = TimeSpan.FromMilliseconds(60000d);
                    scToTest.Start();
                    scToTest.WaitForStatus(System.ServiceProcess.ServiceControllerStatus.Running, TimeDuration);
                    if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                    {
                        Status_Txt = "Error starting Remote Registry Service on " + Machine;
                    }
                    else
                    {
                        Status_Txt = "Remote Registry Service OK on " + Machine;
                    }
                }

                if (ServiceStartMode == System.ServiceProcess.ServiceStartMode.Disabled)
                {
                    Service.SC_StartType(Machine, sServiceName, Service.SERVICE_CONTROL.INTERROGATE);
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }

            try
            {
                var P = new System.Diagnostics.Process();
                // The comparison ignores case, so "pc01" matches a host name "PC01". Only the bare
                // host name from Dns.GetHostName matches; an IP address or fully qualified name of
                // this computer takes the remote branch.
                if (Operators.CompareString(Machine.ToUpper(), System.Net.Dns.GetHostName().ToUpper(), true) == 0)
                {
                    P.StartInfo.FileName = Environment.GetEnvironmentVariable("WINDIR") + @"\REGEDIT.exe";
                    P.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal;
                }
                else
                {
                    // The program path is read from Module1.System_Ini, section
                    // Deploy-Product-Information, key Max_Concurrent_Program, with an empty
                    // default. An empty path makes Process.Start throw, so the method returns
                    // false.
                    P.StartInfo.FileName = Module1.Get_Ini("Deploy-Product-Information", "Max_Concurrent_Program", "", Module1.System_Ini);
                    // For machine PC01 and a RegEdit value R, the arguments are "1"
                    // "SOLMEREN-Registry" "1" "R" PC01; the machine name itself is not quoted.
                    P.StartInfo.Arguments = Conversions.ToString("\"1\" \"SOLMEREN-Registry\" \"1\" \"" + Module1.RegEdit + "\"" + " " + Machine);
                    P.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden;
                }

                P.StartInfo.CreateNoWindow = true;
                P.Start();
                Status_Txt = "OK";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // The message is appended to the existing Status_Txt, so a service status line set
                // above is kept in front of it.
                Status_Txt = Status_Txt + ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Works like Remote_Client_Registry_461 but calls Start without checking the current
        /// status or start type. ServiceController.Start throws InvalidOperationException when the
        /// service cannot be started, including when it is already running. That case returns false
        /// with its message, and no editor is opened.
        /// </summary>
        public static bool Remote_Client_Registry_OLD(string Machine, ref string Status_Txt)
        {
            try
            {
                // Service
                string sMachineName, sServiceName;
                sMachineName = Machine;
                sServiceName = "RemoteRegistry";
                var scToTest = new System.ServiceProcess.ServiceController();
                scToTest.MachineName = sMachineName;
                scToTest.ServiceName = sServiceName;
                scToTest.Refresh();
                Status_Txt = "Starting Remote Registry Service on " + Machine;
                var TimeDuration = TimeSpan.FromMilliseconds(60000d);
                scToTest.Start();
                scToTest.WaitForStatus(System.ServiceProcess.ServiceControllerStatus.Running, TimeDuration);
                if (scToTest.Status == System.ServiceProcess.ServiceControllerStatus.Stopped)
                {
                    Status_Txt = "Error starting Remote Registry Service on " + Machine;
                }
                else
                {
                    Status_Txt = "Remote Registry Service OK on " + Machine;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }

            try
            {
                var P = new System.Diagnostics.Process();
                // Uses the same local-or-remote choice and the same ini-driven launcher as
                // Remote_Client_Registry_461.
                if (Operators.CompareString(Machine.ToUpper(), System.Net.Dns.GetHostName().ToUpper(), true) == 0)
                {
                    P.StartInfo.FileName = Environment.GetEnvironmentVariable("WINDIR") + @"\REGEDIT.exe";
                    P.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal;
                }
                else
                {
                    P.StartInfo.FileName = Module1.Get_Ini("Deploy-Product-Information", "Max_Concurrent_Program", "", Module1.System_Ini);
                    P.StartInfo.Arguments = Conversions.ToString("\"1\" \"SOLMEREN-Registry\" \"1\" \"" + Module1.RegEdit + "\"" + " " + Machine);
                    P.StartInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden;
                }

                P.StartInfo.CreateNoWindow = true;
                P.Start();
                Status_Txt = "OK";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + ex.Message;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Opens \\Machine\C$ in Explorer. A true result means only that explorer.exe started; an
        /// unreachable share or denied access is not detected here.
        /// </summary>
        public static bool Remote_Admin_Share(string Machine, ref string Status_Txt)
        {
            // Clears any earlier error so that Information.Err() in the catch reflects only this
            // call.
            ProjectData.ClearProjectError();

            try
            {
                System.Diagnostics.Process.Start(@"explorer.exe", @"\\" + Machine + @"\C$");
                Status_Txt = @"Success opening \\" + Machine + @"\C$" + "  ";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // After SetProjectError(ex), Err().Description holds the message of ex.
                Status_Txt = @"Error opening \\" + Machine + @"\C$" + "  " + '\r' + '\n' + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Opens Computer Management for Machine through mmc.exe with /a compmgmt.msc /computer=. A
        /// failure appends the error description to the existing Status_Txt instead of replacing
        /// it.
        /// </summary>
        public static bool Remote_Client_MMC(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                System.Diagnostics.Process.Start(@"mmc.exe", @"/a compmgmt.msc /computer=" + Machine);
                Status_Txt = "OK";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Starts an INSTALL through GoDo. A true result and "Remote action starting" mean only
        /// that the worker thread was started; the install result appears later in Module1.Log.
        /// </summary>
        public static bool Remote_Agent_Install(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                GoDo(Machine, "", Remote_Action_Types.INSTALL);
                Status_Txt = "Remote action starting";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Works like Remote_Agent_Install for the INVENTORY action, which passes every switch to
        /// the inventory batch.
        /// </summary>
        public static bool Remote_Inventory(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                GoDo(Machine, "", Remote_Action_Types.INVENTORY);
                Status_Txt = "Remote action starting";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Works like Remote_Agent_Install for INVENTORY_HW_SW, which runs the inventory batch with
        /// /HW /SW /SCHEDULE.
        /// </summary>
        public static bool Remote_Inventory_HW_SW(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                GoDo(Machine, "", Remote_Action_Types.INVENTORY_HW_SW);
                Status_Txt = "Remote action starting";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Works like Remote_Agent_Install for INVENTORY_SYSTEMAFFINITY, which runs the inventory
        /// batch with /SYSTEMAFFINITY only.
        /// </summary>
        public static bool Remote_Inventory_SystemAffinity(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                GoDo(Machine, "", Remote_Action_Types.INVENTORY_SYSTEMAFFINITY);
                Status_Txt = "Remote action starting";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Works like Remote_Agent_Install for UNINSTALL, which copies the uninstall batch and the
        /// MSI before starting the worker.
        /// </summary>
        public static bool Remote_Agent_UnInstall(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                GoDo(Machine, "", Remote_Action_Types.UNINSTALL);
                Status_Txt = "Remote action starting";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Works like Remote_Agent_Install for RESTART, which copies only the restart batch.
        /// </summary>
        public static bool Remote_Agent_Restart(string Machine, ref string Status_Txt)
        {
            ProjectData.ClearProjectError();

            try
            {
                GoDo(Machine, "", Remote_Action_Types.RESTART);
                Status_Txt = "Remote action starting";
                return true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Status_Txt = Status_Txt + Information.Err().Description;
                ProjectData.ClearProjectError();
                return false;
            }
        }
        /// <summary>
        /// Sends one ICMP echo with a 1500 ms timeout. Any reply status other than Success, and any
        /// exception such as a name that cannot be resolved, gives false. The result is a boxed
        /// bool, so callers convert it.
        /// </summary>
        public static object PingTest(string Machine)
        {
            ProjectData.ClearProjectError();

            try
            {
                var P = new System.Net.NetworkInformation.Ping();
                var PI = new System.Net.NetworkInformation.PingOptions();
                int TimeOut;
                TimeOut = 1500;
                var Reply = P.Send(Machine, TimeOut);
                if (Reply.Status == System.Net.NetworkInformation.IPStatus.Success)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
                return false;
            }
        }
    }
}
