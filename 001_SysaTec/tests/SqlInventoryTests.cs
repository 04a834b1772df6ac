using System;
using System.Data;
using System.Data.SqlClient;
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
    /// The SQL Server stand-in (stubs/sqlserver) on this machine: the one at SQLSTUB_PORT when the
    /// run sets it, else one started on a free port with a new database file.
    /// </summary>
    public sealed class SqlStandIn : IDisposable
    {
        public readonly string Instance;
        private readonly Process Server;

        public SqlStandIn()
        {
            string Port = Environment.GetEnvironmentVariable("SQLSTUB_PORT");
            if (string.IsNullOrEmpty(Port))
            {
                var Listener = new TcpListener(IPAddress.Loopback, 0);
                Listener.Start();
                Port = ((IPEndPoint)Listener.LocalEndpoint).Port.ToString();
                Listener.Stop();
                string Dir = AppDomain.CurrentDomain.BaseDirectory;
                while (!File.Exists(Path.Combine(Dir, "stubs", "sqlserver", "tds_sqlite.py")))
                {
                    Dir = Path.GetDirectoryName(Dir);
                }
                string Db = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N") + ".db");
                Server = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(Dir, "stubs", "sqlserver", "tds_sqlite.py") + "\" --port " + Port + " --db \"" + Db + "\"")
                    { UseShellExecute = false, RedirectStandardOutput = true });
                Server.StandardOutput.ReadLine();
            }
            Instance = "127.0.0.1," + Port;
        }

        public void Dispose()
        {
            if (Server != null)
            {
                Server.Kill();
                Server.WaitForExit();
            }
        }
    }

    public class SqlInventoryTests : IClassFixture<SqlStandIn>
    {
        private readonly SqlStandIn SQL;

        public SqlInventoryTests(SqlStandIn SQL)
        {
            this.SQL = SQL;
        }

        /// <summary>
        /// A new share whose System.Ini the console reads, as StartTests makes it.
        /// </summary>
        private static string New_Share()
        {
            string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
            Directory.CreateDirectory(Path.Combine(Share, "Status"));
            File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\n");
            Module1.System_Ini = Share + @"\Schedule\System.Ini";
            Module1.User_Ini = Share + @"\Schedule\User.Ini";
            return Share;
        }

        internal static void Fill_SQL_Page(SQL_Control Page, string Instance)
        {
            Page.SQL_Instance_TextBox.Text = Instance;
            Page.SQL_DB_TextBox.Text = "SOLMEREN-Deploy";
            Page.SQL_Authentication_RadioButton.Checked = true;
            Page.SQL_UserName_TextBox.Text = "deploy";
            Page.SQL_Password_TextBox.Text = "s3cret";
        }

        /// <summary>
        /// A share whose SQL settings point at the stand-in, saved by the SQL page.
        /// </summary>
        private string Connected_Share()
        {
            string Share = New_Share();
            var Page = new SQL_Control();
            Fill_SQL_Page(Page, SQL.Instance);
            Assert.True(Page.Save_Data());
            Assert.StartsWith("SQL database OK", Page.DB_Status);
            return Share;
        }

        internal static object Scalar(string Text, params object[] Name_Value)
        {
            using (var Connection = new SqlConnection(Module1.cn.ConnectionString))
            using (var Command = new SqlCommand(Text, Connection))
            {
                for (int i = 0; i < Name_Value.Length; i += 2)
                {
                    Command.Parameters.AddWithValue((string)Name_Value[i], Name_Value[i + 1]);
                }
                Connection.Open();
                return Command.ExecuteScalar();
            }
        }

        private static int New_System(string Name, string Location)
        {
            return Convert.ToInt32(Scalar("INSERT INTO Systems (SystemName, Location, Last_ScanTime) VALUES (@Name, @Location, CURRENT_TIMESTAMP); SELECT Systems_ID FROM Systems WHERE SystemName = @Name",
                "@Name", Name, "@Location", Location));
        }

        /// <summary>
        /// Global_Preferences → SQL saves the settings (password encrypted), the schema is
        /// created and the console reads SQL_Data_OK; a second check finds every table there.
        /// </summary>
        [Fact]
        public void SQL_Page_Saves_The_Settings_And_Creates_The_Schema()
        {
            New_Share();
            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Main.Show();
            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Settings"].Nodes["Preferences"].Nodes["SQL"];
            Application.DoEvents();
            var Preferences = My.MyProject.Forms.Global_Preferences;
            var Page = Preferences.Controls.OfType<SQL_Control>().Single();
            Fill_SQL_Page(Page, SQL.Instance);
            Preferences.Apply_Button.PerformClick();

            Assert.True(Module1.SQL_Data_OK);
            Assert.StartsWith("SQL database OK", Page.Status_Label.Text);
            string Stored = Module1.Get_Ini("Deploy-Product-Information", "SQL_Password", "", Module1.System_Ini);
            Assert.NotEqual("s3cret", Stored);
            Assert.Equal("s3cret", Module1.SQL_Password);
            Assert.Equal("SQL", Module1.Get_Ini("Deploy-Product-Information", "SQL_Authentication", "", Module1.System_Ini));
            Assert.Equal("8.2.5", Scalar("SELECT DBVersion FROM Metadata"));
            Assert.Equal(0, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM HW_NetworkAdapters")));
            Preferences.Close();

            var Again = new SQL_Control();
            Again.DB_Ensure_Update();
            Assert.Equal("SQL database OK", Again.DB_Status);
            Assert.Equal(1, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM Metadata")));
            Main.Dispose();
        }

        /// <summary>
        /// With SQL set, the Systems and Users trees come from the database, each system
        /// with its users and each user with its systems; a ticked user offers Set User Affinity.
        /// </summary>
        [Fact]
        public void Systems_And_Users_Trees_Load_From_SQL()
        {
            Connected_Share();
            string PC = "PC-" + Guid.NewGuid().ToString("N").Substring(0, 8), User = "u" + Guid.NewGuid().ToString("N").Substring(0, 8);
            int Systems_ID = New_System(PC, "Lab");
            int Users_ID = Convert.ToInt32(Scalar("INSERT INTO Users (UserName, DomainName) VALUES (@User, 'CORP'); SELECT Users_ID FROM Users WHERE UserName = @User", "@User", User));
            Scalar("INSERT INTO Systems_Users (Systems_ID, Users_ID, Affinity_Code, Affinity_Time) VALUES (@S, @U, '1', CURRENT_TIMESTAMP)", "@S", Systems_ID, "@U", Users_ID);

            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            new Module1.oLoad_Clients { Force_Load = true }.Load_Clients();

            TreeNode System_Node = Main.Systems_Panel.Clients_TreeView.Nodes[PC];
            Assert.Equal(User, System_Node.Nodes.Cast<TreeNode>().Single().Name);
            Assert.Equal(10, System_Node.Nodes[0].ImageIndex);
            Assert.Equal(PC, Main.Users_Panel.Clients_TreeView.Nodes[User].Nodes.Cast<TreeNode>().Single().Name);
            Main.Users_Panel.Clients_TreeView.Nodes[User].Checked = true;
            Main.Users_Panel.Clients_Buttons_Check();
            Assert.True(Main.Users_Panel.Client_ToolStrip_User_Affinity_Button.Enabled);   // Users › user › Set User Affinity
            Main.Dispose();
        }

        /// <summary>
        /// The Inventory → Systems grid loads, a row edited there is saved (UpdateAll) and
        /// read back by Refresh, and Find selects it. The rules under the save: a new row gets its
        /// key from the database; a row changed meanwhile by someone else is not overwritten. The
        /// row holds an empty text, as the agent writes them, and Save takes the value typed into
        /// the box that still has the caret.
        /// </summary>
        [Fact]
        public void System_Inventory_Loads_Saves_And_Finds()
        {
            Connected_Share();
            string PC = "PC-" + Guid.NewGuid().ToString("N").Substring(0, 8);
            int Systems_ID = New_System(PC, "");
            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Main.Show();
            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Inventory"].Nodes["Client_Type_Inventory_Systems"];
            Application.DoEvents();
            var Panel = Main.Inventory_Systems_Panel;

            DataRow Row = Panel.Asset_Dataset.Systems.FindBySystems_ID(Systems_ID);
            Row["Memo"] = "new screen";
            Panel.SystemsBindingSource.Position = Panel.SystemsBindingSource.Find("Systems_ID", Systems_ID);
            Panel.LocationTextBox.Select();
            Panel.LocationTextBox.Text = "Office 2";
            using (ShareJobsTests.Answering(DialogResult.OK))
            {
                Panel.ToolStripButton27.PerformClick();
            }
            Assert.Equal("Data Saved", Panel.Status_Label.Text);
            Panel.ToolStrip_Refresh_Button.PerformClick();
            Assert.Equal("Office 2", Panel.Asset_Dataset.Systems.FindBySystems_ID(Systems_ID)["Location"]);
            Assert.Equal("new screen", Scalar("SELECT Memo FROM Systems WHERE Systems_ID = @ID", "@ID", Systems_ID));
            Panel.Systems_Find_ToolStripTextBox.Text = "office 2";
            Assert.Equal(Systems_ID, ((DataRowView)Panel.The_DataGridView.CurrentRow.DataBoundItem)["Systems_ID"]);

            var Data = new Asset_Dataset();
            Main.SystemsTableAdapter.Fill(Data.Systems);
            DataRow Added = Data.Systems.NewRow();
            Added["SystemName"] = PC + "-NEW";
            Added["Blacklist"] = false;
            Data.Systems.Rows.Add(Added);
            Assert.Equal(1, Main.TableAdapterManager.UpdateAll(Data));
            Assert.Equal(PC + "-NEW", Scalar("SELECT SystemName FROM Systems WHERE Systems_ID = @ID", "@ID", (int)Added["Systems_ID"]));

            Scalar("UPDATE Systems SET Location = 'Basement' WHERE Systems_ID = @ID", "@ID", Systems_ID);
            Data.Systems.FindBySystems_ID(Systems_ID)["Location"] = "Office 3";
            Assert.Throws<DBConcurrencyException>(() => Main.TableAdapterManager.UpdateAll(Data));
            Assert.Equal("Basement", Scalar("SELECT Location FROM Systems WHERE Systems_ID = @ID", "@ID", Systems_ID));
            Assert.True(Data.HasChanges());
            Main.Dispose();
        }
    }
}
