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
        /// The main window as the program makes it, on a share with one client and no licence key.
        /// </summary>
        [Fact]
        public void Main_Window_Shows_The_Panel_Of_The_Chosen_Node_And_The_Share_Clients()
        {
            string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
            Directory.CreateDirectory(Path.Combine(Share, "Status", "PC01"));
            File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\n");
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "System.Ini"), "[Tasks]\r\n");
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "User_alice.Ini"), "[Tasks]\r\n");
            // The program reads its INI files from the folder it starts in; the test runner starts
            // elsewhere.
            Module1.System_Ini = Share + @"\Schedule\System.Ini";
            Module1.User_Ini = Share + @"\Schedule\User.Ini";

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
    }
}
