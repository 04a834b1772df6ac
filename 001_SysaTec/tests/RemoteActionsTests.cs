using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;
using Xunit;

namespace SysaTec.Tests
{
    /// <summary>
    /// The remote client actions from the console's own classes to the call on the
    /// client, with "localhost" as the client. Its admin share \\localhost\C$ is, under Mono's
    /// path mapping, the folder /localhost/C$ of this machine.
    /// </summary>
    public class RemoteActionsTests : IDisposable
    {
        private const string Remote_Share = @"\\localhost\C$\Program Files\SOLMEREN-Deploy";
        private const string Remote_Temp = Remote_Share + @"\Temp";

        // The admin share (like the Wake-on-LAN port) is one for every test run on this machine: a
        // run holds this lock from before its test writes there until its cleanup is done, so that
        // no other run's cleanup removes the folder under it.
        private readonly FileStream Share_Lock = new FileStream(Path.Combine(Path.GetTempPath(), "SysaTec-localhost.lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite);
        private readonly string Created;

        public RemoteActionsTests()
        {
            for (var Clock = Stopwatch.StartNew(); ; System.Threading.Thread.Sleep(100))
            {
                try { Share_Lock.Lock(0, 1); break; }
                catch (IOException) when (Clock.Elapsed.TotalMinutes < 2) { }
            }
            // The topmost folder on the way to the share that the test will make.
            Created = new[] { @"\\localhost\", @"\\localhost\C$", @"\\localhost\C$\Program Files" }.FirstOrDefault(Folder => !Directory.Exists(Folder)) ?? Remote_Share;
        }

        public void Dispose()
        {
            try
            {
                if (Directory.Exists(Created))
                {
                    Directory.Delete(Created, true);
                }
            }
            finally
            {
                Share_Lock.Dispose();
            }
        }

        private static string New_Share()
        {
            string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Share, "Status", "localhost"));
            Directory.CreateDirectory(Path.Combine(Share, "Library"));
            File.WriteAllText(Path.Combine(Share, "Status", "localhost", "System.Log"), "");
            Module1.Deploy_Share_Gbl = Share;
            Module1.Deploy_Status_Dir_Gbl = Share + @"\Status";
            Module1.SQL_Data_OK = false;
            return Share;
        }

        private static string Wait_For(Func<string> Read, string Text, int Seconds = 20)
        {
            var Clock = Stopwatch.StartNew();
            while (!Read().Contains(Text) && Clock.Elapsed.TotalSeconds < Seconds)
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(50);
            }
            return Read();
        }

        [Fact]
        public void Wake_On_Lan_Sends_The_Magic_Packet_To_The_Broadcast_Of_The_Inventory_Subnet()
        {
            string Share = New_Share();
            Directory.CreateDirectory(Path.Combine(Share, "Status", "PC01"));
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "Inventory.Ini"), "[Inventory]\r\nNet_MAC=00:14:D1:FF:FA:C3\r\nNet_IP=127.0.0.1\r\nNet_IP_Subnet=255.255.255.255\r\n");
            using (var Listener = new UdpClient(new IPEndPoint(IPAddress.Loopback, 9)))
            {
                Listener.Client.ReceiveTimeout = 5000;
                var Status = new Label();
                Assert.True(Clients.Initiate_Action(true, "PC01", Clients.Client_Actions.WOL, ref Status));
                IPEndPoint From = null;
                byte[] Packet = Listener.Receive(ref From);
                byte[] Mac = { 0x00, 0x14, 0xD1, 0xFF, 0xFA, 0xC3 };
                Assert.Equal(Enumerable.Repeat((byte)0xFF, 6).Concat(Enumerable.Repeat(Mac, 16).SelectMany(Bytes => Bytes)), Packet);
            }
        }

        /// <summary>
        /// The agent install stages the setup files and the worker on the client's admin share
        /// and installs the worker there as a service with the setup command; the service call
        /// (Windows only) fails here and the log says so.
        /// </summary>
        [Fact]
        public void Agent_Install_Stages_On_The_Admin_Share_And_Calls_The_Service_Manager()
        {
            string Share = New_Share();
            string Setup = Path.Combine(Share, "Tasks", "System", "SOLMEREN-Deploy Agent", "Setup");
            Directory.CreateDirectory(Setup);
            File.WriteAllText(Path.Combine(Setup, "SOLMEREN-Agent Install.Bat"), "@echo off\r\n");
            File.WriteAllText(Path.Combine(Setup, "SOLMEREN-Deploy Agent.Msi"), "");
            Module1.Agent_Install_Bat = Share + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Install.Bat";
            Module1.Agent_MSI = Share + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Deploy Agent.Msi";
            var Status = new Label();
            Assert.True(Clients.Initiate_Action(true, "localhost", Clients.Client_Actions.Agent_Install, ref Status));
            Assert.Equal("Remote action starting", Status.Text);

            string Log = Wait_For(() => File.ReadAllText(Path.Combine(Share, "Status", "localhost", "System.Log")), "Start Error");
            Assert.Contains("Ping OK", Log);
            Assert.Contains("Starting ... \"C:\\Program Files\\SOLMEREN-Deploy\\Temp\\SOLMEREN-Agent Install.Bat\" \"" + Share + "\"", Log);
            Assert.Contains("Start Error advapi32.dll", Log);
            Assert.True(File.Exists(Remote_Temp + @"\SOLMEREN-Agent Install.Bat"));
            Assert.True(File.Exists(@"\\localhost\C$\Program Files\SOLMEREN-Deploy\Library\SOLMERENWorker.exe"));
        }

        /// <summary>
        /// The remote command window copies the library's batch to the client, logs the header,
        /// and (WMI being out of reach here) shows the failed start; the run log written on the
        /// client then ends the run through the watcher.
        /// </summary>
        [Fact]
        public void Remote_Command_Copies_The_Batch_Starts_Through_Wmi_And_Follows_The_Run_Log()
        {
            string Share = New_Share();
            File.WriteAllText(Path.Combine(Share, "Library", "SOLMEREN-RemoteCommand.Bat"), "@echo off\r\n");
            var Window = new Class_Remote_Command();
            Window.The_Target = "localhost";
            Window.Show();
            Window.Command_TextBox.Text = "ipconfig /all";
            Window.Start_Button.PerformClick();

            Assert.True(File.Exists(Remote_Temp + @"\SOLMEREN-RemoteCommand.Bat"));
            Assert.StartsWith("Remote Status: ", Window.Status_Label.Text);
            Assert.True(Window.Start_Button.Enabled);
            Func<string> System_Log = () => File.ReadAllText(Path.Combine(Share, "Status", "localhost", "System.Log"));
            Assert.Contains("    Command     : ipconfig /all", System_Log());

            // The command's output is appended to the run log on the client.
            string Run_Log = Remote_Temp + @"\" + Window.The_Log;
            File.WriteAllText(Run_Log, "");
            Wait_For(() => "", "(a while)", 2);
            File.AppendAllText(Run_Log, "Windows IP Configuration\r\nRemote Command Return Status 0\r\n");
            Assert.Contains("Remote Command Return Status 0", Wait_For(System_Log, "Remote Command Finish"));
            Window.Close();
            Assert.False(File.Exists(Remote_Temp + @"\" + Window.The_Log));
        }

        /// <summary>
        /// The uninstall window builds the Windows Installer command from the product code; its
        /// log watcher ends the run at the return status and closing removes the run log.
        /// </summary>
        [Fact]
        public void Remote_Uninstall_Builds_The_Msi_Command_And_Ends_At_The_Return_Status()
        {
            string Share = New_Share();
            File.WriteAllText(Path.Combine(Share, "Library", "SOLMEREN-RemoteCommand.Bat"), "@echo off\r\n");
            var Window = new Class_Remote_Uninstall { The_Target = "localhost", The_Product = "Editor", The_ProductCode = "{11111111-2222-3333-4444-555555555555}" };
            Window.Show();
            Assert.Equal("MsiExec.Exe /X {11111111-2222-3333-4444-555555555555} /QN REBOOT=ReallySuppress", Window.SOLMEREN_Command_TextBox.Text);
            Window.Start_Button.PerformClick();
            Assert.StartsWith("Remote Status: ", Window.Status_Label.Text);

            string Run_Log = Remote_Temp + @"\" + typeof(Class_Remote_Uninstall).GetField("The_Log", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(Window);
            File.WriteAllText(Run_Log, "");
            Wait_For(() => "", "(a while)", 2);
            File.AppendAllText(Run_Log, "Remote Command Return Status 1603\r\n");
            Func<string> System_Log = () => File.ReadAllText(Path.Combine(Share, "Status", "localhost", "System.Log"));
            Assert.Contains("Remote Command Return Status 1603", Wait_For(System_Log, "Remote Uninstall Finish"));
            Window.Close();
            Assert.False(File.Exists(Run_Log));
        }
    }
}
