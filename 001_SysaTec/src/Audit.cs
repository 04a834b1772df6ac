/*
 * Appends tab-separated audit records to a file, but only when the deployment domain set in the
 * preferences panel matches one fixed value. Each public entry point checks that condition on the
 * calling thread. It then starts a lowest-priority thread that calls Do_Audit, so the caller does
 * not wait on file I/O. The Assign and Task entry points pass the task name and system flag to
 * that thread through small holder objects.
 */
using System;
using System.IO;
using System.Threading;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using SysaTec.My;

namespace SysaTec
{
    internal static class Audit
    {
        private static bool Will_Audit()
        {
            // ToUpper and the text-compare flag both make the match case-insensitive, so a
            // lowercase domain still matches.
            return Operators.CompareString(MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain.ToUpper(), "NONAMExxxx.COM", true) == 0;
        }

        private static void Do_Audit(string What, string Data1 = "", string Data2 = "", string Data3 = "", string Data4 = "")
        {
            try
            {
                // The header row is written only when the file is missing, and both writers open
                // in append mode, so existing records are kept.
                if (Module1.FileOrDirExists(Module1.Audit_File) == false)
                {
                    StreamWriter tsOut = MyProject.Computer.FileSystem.OpenTextFileWriter(Module1.Audit_File, true);
                    tsOut.WriteLine("Event\tData1\tData2\tData3\tData4\tUserName\tTime UTC\tTime Local");
                    tsOut.Close();
                }

                StreamWriter ts = MyProject.Computer.FileSystem.OpenTextFileWriter(Module1.Audit_File, true);
                // Each row has eight columns that line up with the header. Unused Data fields stay
                // empty, so a "Program Start" row has four empty fields before the user name.
                ts.WriteLine(What + "\t" + Data1 + "\t" + Data2 + "\t" + Data3 + "\t" + Data4 + "\t" + Environment.UserName + "\t" + DateAndTime.Now.ToUniversalTime().ToString("yyyy-MM-dd HH:mm:ss") + "\t" + DateAndTime.Now.ToString("yyyy-MM-dd HH:mm:ss"));
                ts.Close();
            }
            catch (Exception ex)
            {
                // Any failure to write is swallowed, so the record is dropped silently and the
                // caller is never told.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        private static void Log_Program_Start_Worker()
        {
            Do_Audit("Program Start");
        }

        public static void Log_Program_Start()
        {
            if (Will_Audit()) { 
                // IsBackground is left at false, so the process can stay alive until the write
                // finishes, including after Log_Program_Stop.
                Thread oThread = new Thread(Log_Program_Start_Worker);
                oThread.Priority = ThreadPriority.Lowest;
                oThread.Start();
            }
        }

        private static void Log_Program_Stop_Worker()
        {
            Do_Audit("Program Stop");
        }

        public static void Log_Program_Stop()
        {
            if (Will_Audit()) { 
                Thread oThread = new Thread(Log_Program_Stop_Worker);
                oThread.Priority = ThreadPriority.Lowest;
                oThread.Start();
            }
        }

        public static void Audit_Assign(bool Is_system, string TaskName)
        {
            if (Will_Audit()) { 
                // ThreadStart takes no arguments, so a fresh holder per call carries the values,
                // and concurrent calls never share fields.
                Audit_Assign_Class a = new Audit_Assign_Class();
                a.Is_System = Is_system;
                a.TaskName = TaskName;
                Thread oThread = new Thread(a.Audit_Worker);
                oThread.Priority = ThreadPriority.Lowest;
                oThread.Start();
            }
        }

        public static void Audit_Task(bool Is_system, string TaskName)
        {
            if (Will_Audit()) { 
                Audit_Task_Class a = new Audit_Task_Class();
                a.Is_System = Is_system;
                a.TaskName = TaskName;
                Thread oThread = new Thread(a.Audit_Worker);
                oThread.Priority = ThreadPriority.Lowest;
                oThread.Start();
            }
        }

        private class Audit_Assign_Class
        {
            public bool Is_System;
            public string TaskName;

            public void Audit_Worker()
            {
                // The flag chooses the "System" or "User" event name, and TaskName goes in Data1.
                if (Is_System)
                {
                    Do_Audit("System Assign", TaskName);
                }
                else
                {
                    Do_Audit("User Assign", TaskName);
                }
            }
        }

        private class Audit_Task_Class
        {
            public bool Is_System;
            public string TaskName;

            public void Audit_Worker()
            {
                if (Is_System)
                {
                    Do_Audit("System Task", TaskName);
                }
                else
                {
                    Do_Audit("User Task", TaskName);
                }
            }
        }
    }
}
