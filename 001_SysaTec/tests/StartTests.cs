using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace SysaTec.Tests
{
    public class StartTests
    {
        /// <summary>
        /// A share with its System.Ini and no licence key. The program reads its INI files from the
        /// folder it starts in; the test runner starts elsewhere.
        /// </summary>
        private static string New_Share()
        {
            string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
            File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\n");
            Module1.System_Ini = Share + @"\Schedule\System.Ini";
            Module1.User_Ini = Share + @"\Schedule\User.Ini";
            return Share;
        }

        /// <summary>
        /// The main window as the program makes it, on a share with one client and no licence key.
        /// </summary>
        [Fact]
        public void Main_Window_Shows_The_Panel_Of_The_Chosen_Node_And_The_Share_Clients()
        {
            string Share = New_Share();
            Directory.CreateDirectory(Path.Combine(Share, "Status", "PC01"));
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "System.Ini"), "[Tasks]\r\n");
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "User_alice.Ini"), "[Tasks]\r\n");

            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Main.Show();
            Application.DoEvents();
            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Clients"].Nodes["Systems"];
            Application.DoEvents();

            Assert.True(Main.Systems_Panel.Visible);
            Assert.False(Main.Users_Panel.Visible);
            Assert.Equal(new[] { "PC01" }, Main.Systems_Panel.Clients_TreeView.Nodes.Cast<TreeNode>().Select(Node => Node.Text));
            Assert.Equal(new[] { "alice" }, Main.Users_Panel.Clients_TreeView.Nodes.Cast<TreeNode>().Select(Node => Node.Name));
            Assert.Equal("Active Clients: 1", Main.Active_Clients.Text);
            Assert.Equal(Preferences_Class.License_Types.DEMO, Main.Preferences_Panel.License_Type);
            Assert.Equal(30, Main.Preferences_Panel.License_Count);
            Assert.Equal("SOLMEREN-Deploy", Main.Text);

            foreach (TreeNode Node in Main.TreeView1.Nodes.Cast<TreeNode>().SelectMany(Group => Group.Nodes.Cast<TreeNode>()))
            {
                Main.TreeView1.SelectedNode = Node;
                Application.DoEvents();
                Assert.Equal(new[] { (Control)Node.Tag }, Main.SplitContainer1.Panel2.Controls.Cast<Control>().Where(Panel => Panel.Visible));
            }
            Main.Close();
        }

        /// <summary>
        /// Through the program's start: a click whose handler throws (the licence link, with no
        /// browser to open it) shows the unhandled-exception dialog; Ignore returns to the main window.
        /// </summary>
        [Fact]
        public void Start_Shows_The_Unhandled_Exception_Dialog_And_Goes_On_After_Ignore()
        {
            string Share = New_Share();
            // Windows that other tests left open could lie over the link.
            foreach (Form Left_Open in Application.OpenForms.Cast<Form>().ToList())
            {
                Left_Open.Close();
            }

            string Shown = null;
            bool Clicked = false, Main_Alive = false;
            var Clock = System.Diagnostics.Stopwatch.StartNew();
            var Timer = new Timer { Interval = 100 };
            Timer.Tick += (s, e) =>
            {
                var Main = Application.OpenForms.OfType<SOLMEREN_Deploy_Form>().FirstOrDefault(Form => Form.Visible);
                var Dialog = Application.OpenForms.OfType<ThreadExceptionDialog>().FirstOrDefault();
                if (Clock.Elapsed.TotalMinutes > 1)
                {
                    Timer.Stop();
                    Application.ExitThread();
                }
                else if (Dialog != null)
                {
                    Shown = string.Join("\n", Dialog.Controls.Cast<Control>().Select(Control => Control.Text));
                    Dialog.Controls.OfType<Button>().Single(Button => Button.DialogResult == DialogResult.Ignore).PerformClick();
                }
                else if (Main == null || Application.OpenForms.OfType<SplashScreen1>().Any(Splash => Splash.Visible))
                {
                    // The splash screen still shows.
                }
                else if (!Main.Preferences_Panel.Visible)
                {
                    Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Settings"].Nodes["Preferences"];
                }
                else if (!Clicked)
                {
                    Clicked = true;
                    var Link = Main.Preferences_Panel.Link_AcquireLicense;
                    Link.Tag = Path.Combine(Share, "no-such-browser");
                    // A mouse click on the link, through the X server as a user's click comes.
                    var At = Link.PointToScreen(new System.Drawing.Point(10, Link.Height / 2));
                    System.Diagnostics.Process.Start("xdotool", "mousemove " + At.X + " " + At.Y + " click 1");
                }
                else if (Shown != null)
                {
                    Main_Alive = true;
                    Timer.Stop();
                    Main.Close();
                }
            };
            Timer.Start();
            My.MyApplication.Main(new string[0]);

            Assert.Contains("Cannot find the specified file", Shown);
            Assert.True(Main_Alive);
        }
    }
}
