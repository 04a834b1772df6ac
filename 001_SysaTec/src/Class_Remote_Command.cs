using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// Runs a command line on one client, as Class_Remote_Uninstall runs an uninstall: the
    /// library's SOLMEREN-RemoteCommand.Bat is copied to the client's Temp folder on its admin
    /// share, the command runs there through it with its output appended to a run log in that
    /// folder, and the log is shown here as it grows. The return status line ends the run and
    /// goes to the client's System.Log.
    /// </summary>
    public class Class_Remote_Command : Form
    {
        public string The_Target;

        private readonly List<string> The_Logs = new List<string>();
        internal string The_Log;

        internal Label Header_Label = new Label { Dock = DockStyle.Top, Height = 40, TextAlign = ContentAlignment.MiddleCenter };
        internal TextBox Command_TextBox = new TextBox { Location = new Point(12, 52), Width = 560 };
        internal NumericUpDown TimeOut_Pick = new NumericUpDown { Location = new Point(12, 82), Width = 80, Maximum = 10000 };
        internal ProgressBar ProgressBar = new ProgressBar { Location = new Point(100, 82), Width = 372, Step = 1, Visible = false };
        internal Button Start_Button = new Button { Location = new Point(482, 80), Width = 90, Text = "Start", Enabled = false };
        internal RichTextBox Log_RichTextBox = new RichTextBox { Location = new Point(12, 112), Size = new Size(560, 270), ReadOnly = true };
        internal Label Status_Label = new Label { Location = new Point(12, 392), Width = 460 };
        internal Button OK_Button = new Button { Location = new Point(482, 388), Width = 90, Text = "OK" };
        internal FileSystemWatcher Log_FileSystemWatcher = new FileSystemWatcher { NotifyFilter = NotifyFilters.LastWrite };

        public Class_Remote_Command()
        {
            Text = "Remote Command";
            ClientSize = new Size(584, 420);
            Controls.AddRange(new Control[] { Command_TextBox, TimeOut_Pick, ProgressBar, Start_Button, Log_RichTextBox, Status_Label, OK_Button, Header_Label });
            Log_FileSystemWatcher.SynchronizingObject = this;
            Load += Class_Remote_Command_Load;
            FormClosing += Class_Remote_Command_FormClosing;
            Command_TextBox.TextChanged += (sender, e) => Start_Button.Enabled = Command_TextBox.Text.Length > 0;
            TimeOut_Pick.ValueChanged += TimeOut_Pick_ValueChanged;
            Start_Button.Click += Start_Button_Click;
            OK_Button.Click += (sender, e) => Close();
            Log_FileSystemWatcher.Changed += Log_FileSystemWatcher_Changed;
            Log_RichTextBox.TextChanged += Log_RichTextBox_TextChanged;
        }

        /// <summary>
        /// The client's Temp folder as reached through its admin share.
        /// </summary>
        private string Get_RemoteLogDir()
        {
            return Module1.Remote_Deploy_Share(The_Target) + @"\Temp";
        }

        private void Class_Remote_Command_Load(object sender, EventArgs e)
        {
            // Start stays available for an offline client; the ping only changes the header.
            Header_Label.Text = "Remote command - Client: " + The_Target + (Conversions.ToBoolean(Remote_Subs.PingTest(The_Target)) ? "        Target is online" : "        Target is OFFLINE !");
        }

        private void TimeOut_Pick_ValueChanged(object sender, EventArgs e)
        {
            // 0 waits with no limit, so there is no progress to show.
            ProgressBar.Value = 0;
            ProgressBar.Maximum = Convert.ToInt32(TimeOut_Pick.Value);
            ProgressBar.Visible = TimeOut_Pick.Value > 0;
        }

        private void Start_Button_Click(object sender, EventArgs e)
        {
            try
            {
                Start_Button.Enabled = false;
                The_Log = "Remote " + DateAndTime.Today.Day + "." + DateAndTime.Today.Month + "." + DateAndTime.Today.Year + ". " + DateAndTime.TimeOfDay.Minute + "." + DateAndTime.TimeOfDay.Second + ".Log";
                The_Logs.Add(Get_RemoteLogDir() + @"\" + The_Log);
                Directory.CreateDirectory(Get_RemoteLogDir() + @"\");
                if (!Module1.FileOrDirExists(Get_RemoteLogDir()))
                {
                    throw new ApplicationException("Error creating directory: " + Get_RemoteLogDir());
                }

                File.Copy(Module1.Deploy_Share_Gbl + @"\Library\SOLMEREN-RemoteCommand.Bat", Get_RemoteLogDir() + @"\SOLMEREN-RemoteCommand.Bat", true);
                Save_Data.Write_Log(The_Target, "-----------------------------------------------");
                Save_Data.Write_Log(The_Target, "Remote Command ");
                Save_Data.Write_Log(The_Target, "    Time        : " + DateAndTime.Now);
                Save_Data.Write_Log(The_Target, "    From PC     : " + Interaction.Environ("ComputerName"));
                Save_Data.Write_Log(The_Target, "    From User   : " + Interaction.Environ("UserName"));
                Save_Data.Write_Log(The_Target, "    Command     : " + Command_TextBox.Text);
                // The batch and the log are named by their path on the client, where the command runs.
                string Command = "\"" + Module1.Local_Deploy_Share + "\\Temp\\SOLMEREN-RemoteCommand.Bat\" " + Command_TextBox.Text + " >>\"" + Module1.Local_Deploy_Share + "\\Temp\\" + The_Log + "\" 2>>&1";
                Log_RichTextBox.Clear();
                // Off first, so that turning it on watches this run's log (Mono does not move a
                // running watch).
                Log_FileSystemWatcher.EnableRaisingEvents = false;
                Log_FileSystemWatcher.Path = Get_RemoteLogDir();
                Log_FileSystemWatcher.Filter = The_Log;
                Log_FileSystemWatcher.EnableRaisingEvents = true;
                Status_Label.Text = "Remote command starting ";
                Refresh();
                // 0 waits with no limit and no progress bar; any other value is whole seconds.
                ProgressBar The_Bar = TimeOut_Pick.Value == 0 ? null : ProgressBar;
                RemoteExec.Execute(Command, The_Target, TimeOut_Pick.Value == 0 ? -1 : Convert.ToInt32(TimeOut_Pick.Value), false, ref The_Bar);
                Status_Label.Text = "Remote command started OK";
            }
            catch (Exception ex)
            {
                Status_Label.Text = "Remote Status: " + ex.Message;
                Start_Button.Enabled = true;
            }
        }

        /// <summary>
        /// The command still holds the log open, so it is read with sharing; a read that fails
        /// waits for the next write.
        /// </summary>
        private void Log_FileSystemWatcher_Changed(object sender, FileSystemEventArgs e)
        {
            try
            {
                using (var Reader = new StreamReader(new FileStream(Get_RemoteLogDir() + @"\" + The_Log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)))
                {
                    Log_RichTextBox.Text = Reader.ReadToEnd();
                }
            }
            catch (IOException ex)
            {
            }
        }

        private void Log_RichTextBox_TextChanged(object sender, EventArgs e)
        {
            // The batch ends its output with this line.
            if (Log_RichTextBox.Text.Contains("Remote Command Return Status "))
            {
                Log_FileSystemWatcher.EnableRaisingEvents = false;
                Start_Button.Enabled = true;
                Status_Label.Text = "Remote command finished";
                Save_Data.Write_Log(The_Target, "Remote Command Finish");
                Save_Data.Write_Log(The_Target, "    Time        : " + DateAndTime.Now);
                Save_Data.Write_Log(The_Target, Log_RichTextBox.Text.Replace("\0", ""));
                Save_Data.Write_Log(The_Target, "-----------------------------------------------");
            }
        }

        private void Class_Remote_Command_FormClosing(object sender, FormClosingEventArgs e)
        {
            Log_FileSystemWatcher.EnableRaisingEvents = false;
            foreach (string The_File in The_Logs)
            {
                try
                {
                    File.Delete(The_File);
                }
                catch (Exception ex)
                {
                }
            }
        }
    }
}
