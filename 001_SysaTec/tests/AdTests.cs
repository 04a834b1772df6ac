/*
 * Starts an LDAP server from the repo's stubs/ldap/start.sh with a new data folder, and writes a
 * System.Ini whose LDAP settings point at it. It then opens the main window on the AD node and
 * checks the panel's tree and its four cache lists. The server is stopped in a finally block
 * through the pid file in that data folder.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace SysaTec.Tests
{
    /// <summary>
    /// The AD panel against Debian's slapd serving the sample directory
    /// (stubs/ldap) on 127.0.0.1:3891, pointed at by the console's LDAP settings.
    /// </summary>
    public class AdTests
    {
        private static string Nodes(TreeNode Node)
        {
            // Gives each direct child as Text/ImageIndex in tree order, for example "PC01/2
            // PC02/2".
            return string.Join(" ", Node.Nodes.Cast<TreeNode>().Select(Sub => Sub.Text + "/" + Sub.ImageIndex));
        }

        private static string Items(ListView Cache)
        {
            // Joins each item's sub item texts with '|' and sorts the rows, so the check does not
            // depend on the order in which the cache threads added them.
            return string.Join(" ", Cache.Items.Cast<ListViewItem>().Select(Item => string.Join("|", Item.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(Sub => Sub.Text))).OrderBy(Text => Text));
        }

        [Fact]
        public void AD_Panel_Lists_The_Sample_Directory_And_Fills_The_Caches()
        {
            string Repo = AppDomain.CurrentDomain.BaseDirectory;
            // Walks up from the test binary's folder until it finds the folder holding the LDAP
            // start script.
            while (!File.Exists(Path.Combine(Repo, "stubs", "ldap", "start.sh")))
            {
                Repo = Path.GetDirectoryName(Repo);
            }

            string Data = Path.Combine(Path.GetTempPath(), "SysaTec-ldap-" + Guid.NewGuid().ToString("N"));
            // Takes the data folder and port 3891 as arguments; the data folder is new on each
            // run, so the server starts from the sample data and its pid file can be found later.
            Process.Start("sh", Path.Combine(Repo, "stubs", "ldap", "start.sh") + " " + Data + " 3891").WaitForExit();
            try
            {
                string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
                Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
                string Root = "127.0.0.1:3891/DC=sample,DC=test";
                // LDAP_Computers points at the Workstations OU; users, groups and OUs all search
                // from the domain root.
                File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\nDeploy_Domain=sample.test\r\nLDAP_Computers=127.0.0.1:3891/OU=Workstations,DC=sample,DC=test\r\nLDAP_Users=" + Root + "\r\nLDAP_Groups=" + Root + "\r\nLDAP_OU=" + Root + "\r\n");
                // Set before the form is shown, so the AD panel reads this file.
                Module1.System_Ini = Share + @"\Schedule\System.Ini";
                Module1.User_Ini = Share + @"\Schedule\User.Ini";

                var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
                Main.Show();
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Clients"].Nodes["AD"];
                Application.DoEvents();
                TreeView Tree = Main.AD_Panel.Clients_TreeView;
                Assert.Equal("sample.test/9", string.Join(" ", Tree.Nodes.Cast<TreeNode>().Select(Node => Node.Text + "/" + Node.ImageIndex)));
                Assert.Equal("sample.test/0", Nodes(Tree.Nodes[0]));

                TreeNode Domain = Tree.Nodes[0].Nodes[0];
                Domain.Expand();
                // The image index marks the kind of entry: 5 for an OU, 4 for a group, 3 for a
                // user and 2 for a computer.
                Assert.Equal("Staff/5 Workstations/5", Nodes(Domain));
                Domain.Nodes[0].Expand();
                Assert.Equal("Sales/4 alice --> Alice Example/3", Nodes(Domain.Nodes[0]));
                Domain.Nodes[1].Expand();
                Assert.Equal("PC01/2 PC02/2", Nodes(Domain.Nodes[1]));

                // The caches load on their own threads when the panel is made.
                var Clock = Stopwatch.StartNew();
                // Keeps pumping messages for up to 20 seconds, until the computer and OU caches
                // each hold two items; the user and group caches are checked without a wait.
                while ((Main.AD_Panel.AD_Computer_Cache.Items.Count < 2 || Main.AD_Panel.AD_OU_Cache.Items.Count < 2) && Clock.Elapsed.TotalSeconds < 20)
                {
                    Application.DoEvents();
                }

                Assert.Equal("PC01|-515 PC02|-515", Items(Main.AD_Panel.AD_Computer_Cache));
                Assert.Equal("alice|-513|Alice Example", Items(Main.AD_Panel.AD_User_Cache));
                Assert.Equal("Sales", Items(Main.AD_Panel.AD_Group_Cache));
                Assert.Equal("ou=Staff,dc=sample,dc=test ou=Workstations,dc=sample,dc=test", Items(Main.AD_Panel.AD_OU_Cache));
                Main.Close();
            }
            finally
            {
                // Runs even when an assertion fails, so no server is left running on port 3891.
                Process.Start("sh", "-c \"kill $(cat " + Data + "/slapd.pid)\"").WaitForExit();
            }
        }
    }
}
