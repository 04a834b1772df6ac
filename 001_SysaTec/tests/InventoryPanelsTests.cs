using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;
using static SysaTec.Tests.SqlInventoryTests;

// The tests share the main window and Module1's settings, so they run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SysaTec.Tests
{
    public class InventoryPanelsTests : IClassFixture<SqlStandIn>, IDisposable
    {
        private readonly SqlStandIn SQL;

        public InventoryPanelsTests(SqlStandIn SQL)
        {
            this.SQL = SQL;
        }

        /// <summary>
        /// No main window outlives a test: one left open is finalized after the X connection
        /// has gone and stops the run.
        /// </summary>
        public void Dispose()
        {
            Restart_Main();
        }

        /// <summary>
        /// A share whose SQL settings, saved by the SQL page, point at the stand-in.
        /// </summary>
        private void Connected_Share()
        {
            Share_With_Inventory();
            var Page = new SQL_Control();
            Fill_SQL_Page(Page, SQL.Instance);
            Assert.True(Page.Save_Data());
        }

        private static string New_Name(string Prefix)
        {
            return Prefix + Guid.NewGuid().ToString("N").Substring(0, 8);
        }

        /// <summary>
        /// A system as the agent's /HW scan leaves it, with its id.
        /// </summary>
        private static int New_System(string Name)
        {
            return Convert.ToInt32(Scalar("INSERT INTO Systems (SystemName, Location, OperatingSystem, OSVersion, OSReleaseID, Last_ScanTime) VALUES (@Name, 'Lab', 'Windows 10 Pro', '10.0.19045', @Name, CURRENT_TIMESTAMP); "
                + "SELECT Systems_ID FROM Systems WHERE SystemName = @Name", "@Name", Name));
        }

        /// <summary>
        /// Shows the main window's inventory node and returns its panel, loaded or refreshed.
        /// </summary>
        private static T Show_Panel<T>(string Node) where T : Control
        {
            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Main.Show();
            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Inventory"].Nodes[Node];
            Application.DoEvents();
            return (T)Main.TreeView1.SelectedNode.Tag;
        }

        /// <summary>
        /// The console as it starts with SQL set: a new main window, whose panels read the
        /// database when they are first shown.
        /// </summary>
        private static void Restart_Main()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Dispose();
        }

        private static string[] Column(DataGridView Grid, string Name)
        {
            var Bound = Grid.Columns.Cast<DataGridViewColumn>().First(Cell => Cell.DataPropertyName == Name || Cell.Name == Name);
            return Grid.Rows.Cast<DataGridViewRow>().Where(Row => !Row.IsNewRow).Select(Row => Convert.ToString(Row.Cells[Bound.Index].Value)).ToArray();
        }

        /// <summary>
        /// A share whose status folder holds what the agent leaves for PC01 and user alice.
        /// </summary>
        private static string Share_With_Inventory()
        {
            string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            string Inventory = Path.Combine(Share, "Status", "PC01", "Inventory");
            Directory.CreateDirectory(Path.Combine(Inventory, "HardWare"));
            Directory.CreateDirectory(Path.Combine(Inventory, "SoftWare"));
            File.WriteAllText(Path.Combine(Inventory, "HardWare", "Processor.Html"), "<html>\r\n<head>\r\n<title>Processor</title>\r\n</head>\r\n<body>\r\n<H2><center>Processor</H2>\r\n<table border=\"1\">\r\n<tr><td width=\"35%\">Name</td><td>Test CPU &amp; Co</td></tr>\r\n</table>\r\n<br />\r\n");
            File.WriteAllText(Path.Combine(Inventory, "SoftWare", "SW_Inventory.Ini"), "; Software \r\n[Editor]\r\nDisplayName=Editor\r\nDisplayVersion=2.1\r\n[U_1]\r\nParentName=Editor\r\nDisplayName=Editor Fix\r\n");
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "User_alice.Ini"), "[Tasks]\r\n");
            Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
            File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\n");
            Module1.System_Ini = Share + @"\Schedule\System.Ini";
            Module1.User_Ini = Share + @"\Schedule\User.Ini";
            Module1.Deploy_Share_Gbl = Share;
            Module1.Deploy_Status_Dir_Gbl = Share + @"\Status";
            return Share;
        }

        private static string[] Rows(ListView List)
        {
            return List.Items.Cast<ListViewItem>().Select(Item => string.Join("|", Item.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(Sub => Sub.Text))).ToArray();
        }

        /// <summary>
        /// The per-system inventory window opens on the view of its button type, shows the
        /// agent's page rows, switches to the software list and keeps that choice; the user info
        /// window lists the systems the user was seen on.
        /// </summary>
        [Fact]
        public void Inventory_Window_Shows_The_Agent_Pages_And_The_User_Window_Its_Systems()
        {
            Share_With_Inventory();
            var Window = new Class_Inventory("PC01", Class_Inventory.Button_Types.Processor);
            Window.Show();
            var View = Window.Panel1.Controls.OfType<System_InventoryControl>().Single();
            Assert.Equal(new[] { "Processor", "Name|Test CPU & Co", "" }, Rows(View.Info_ListView));

            ((Button)View.Button_Panel.Controls["Software_Button"]).PerformClick();
            Assert.Equal(new[] { "Editor|2.1||||", "Editor Fix|||||Editor" }, Rows(View.Info_ListView));
            Assert.Equal((int)Class_Inventory.Button_Types.Software, Module1.User_Settings.Systems_Inventory_Button);
            ((Button)View.Button_Panel.Controls["Battery_Button"]).PerformClick();
            Assert.Equal(new[] { "No Data Available" }, Rows(View.Info_ListView));
            Window.Dispose();

            var User_Window = new User_Info_Form("alice");
            User_Window.Show();
            Application.DoEvents();
            var User_View = User_Window.Controls.OfType<User_InventoryControl>().Single();
            Assert.StartsWith("Systems|PC01", Rows(User_View.Info_ListView).Last());
            User_Window.Close();
        }

        /// <summary>
        /// Software and tasks: software per system and systems per product, each with its
        /// delete; the results of a task per system.
        /// </summary>
        [Fact]
        public void Software_And_Task_Grids_Show_Rows_And_Delete()
        {
            Connected_Share();
            string PC = New_Name("PC-"), Product = New_Name("Editor "), Task = New_Name("Task ");
            int Systems_ID = New_System(PC);
            object Software_ID = Scalar("INSERT INTO Software (DisplayName, DisplayVersion, IsUpdate, IsSystemComponent) VALUES (@P, '2.1', '0', '0'); SELECT Software_ID FROM Software WHERE DisplayName = @P", "@P", Product);
            Scalar("INSERT INTO Systems_Software (Systems_ID, Software_ID, Active) VALUES (@S, @W, '1')", "@S", Systems_ID, "@W", Software_ID);
            object Tasks_ID = Scalar("INSERT INTO Tasks (Name, Description) VALUES (@T, 'test'); SELECT Tasks_ID FROM Tasks WHERE Name = @T", "@T", Task);
            Scalar("INSERT INTO Systems_TaskActions (Systems_ID, Tasks_ID, ItemName, Action, ExitCode, StartTime, EndTime) VALUES (@S, @T, 'Setup', 'Install', '0', '2024-01-01 10:00:00', '2024-01-01 10:05:00')", "@S", Systems_ID, "@T", Tasks_ID);
            Restart_Main();
            var Timer = ShareJobsTests.Answering(DialogResult.OK);

            var By_System = Show_Panel<Inventory_Systems_Software_Class>("Client_Type_Inventory_Systems_SW");
            By_System.Inventory_Select_System_ComboBox.SelectedValue = Systems_ID;
            Assert.Equal(new[] { Product }, Column(By_System.The_DataGridView, "DisplayName"));

            var By_Product = Show_Panel<Inventory_Software_Systems_Class>("Client_Type_Inventory_SW_Systems");
            By_Product.Inventory_Select_SW_ComboBox.SelectedValue = Product;
            Assert.Equal(new[] { PC }, Column(By_Product.The_DataGridView, "SystemName"));

            var By_Task = Show_Panel<Inventory_Tasks_Systems_Class>("Client_Type_Inventory_TasksSys");
            By_Task.Tasks_Systems_ComboBox.SelectedIndex = By_Task.Tasks_Systems_ComboBox.FindStringExact(Task);
            Assert.Equal(new[] { "Install" }, Column(By_Task.The_DataGridView, "Action"));
            Assert.Equal("00:05:00", Column(By_Task.The_DataGridView, "TaskDurationTime").Single());

            Show_Panel<Control>("Client_Type_Inventory_Systems_SW");
            By_System.Delete_Button.PerformClick();
            Assert.Equal(0, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM Systems_Software WHERE Systems_ID = @S", "@S", Systems_ID)));
            // The products view deletes the product, and an update of the same name stays.
            Scalar("INSERT INTO Software (DisplayName, DisplayVersion, IsUpdate, IsSystemComponent) VALUES (@P, '2.2', '1', '0')", "@P", Product);
            Show_Panel<Control>("Client_Type_Inventory_SW_Systems");
            By_Product.Delete_Button.PerformClick();
            Assert.True(Convert.ToBoolean(Scalar("SELECT IsUpdate FROM Software WHERE DisplayName = @P", "@P", Product)));
            Timer.Dispose();
        }

        /// <summary>
        /// Input through the X server, as a user's comes (xdotool), then the events it raises.
        /// </summary>
        private static void X_Input(string Args)
        {
            System.Diagnostics.Process.Start("xdotool", Args).WaitForExit();
            for (int i = 0; i < 50; i++)
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(10);
            }
        }

        private static void X_Click(Control Target, System.Drawing.Rectangle Area)
        {
            var At = Target.PointToScreen(new System.Drawing.Point(Area.X + Area.Width / 2, Area.Y + Area.Height / 2));
            X_Input("mousemove " + At.X + " " + At.Y + " click 1");
        }

        /// <summary>
        /// The asset tables: two manufacturers (Add new on an empty list, then on a list with
        /// rows) and a vendor (Add new beside another) are typed into their boxes and saved. Through
        /// the X server, a vendor and two cost centres are typed into the grid's new-row line after
        /// a click, the second centre after the first's Save; a manufacturer and a third centre
        /// after Down from the last row; a click into the line and out again, or into it and Save,
        /// adds none; after the third centre's Save, a manufacturer after one click. After the Save,
        /// after a refresh and after a restart each grid shows every row of its table (a purchase as
        /// the agent writes it) and adds none. Filled to ten, each list takes an 11th row typed into
        /// the line and a 12th after Add new, both buttons clicked where they stood on the short list.
        /// </summary>
        [Fact]
        public void Asset_Grids_Save_New_Rows()
        {
            Connected_Share();
            string Name = New_Name("Maker ");
            Scalar("DELETE FROM Manufacturers; DELETE FROM CostCenters; DELETE FROM Vendors; INSERT INTO Vendors (VendorName) VALUES (@N)", "@N", Name + "a");
            Restart_Main();
            var Makers = Show_Panel<Inventory_Manufacturers_Class>("Manufacturers");
            var Maker_Places = new[] { Makers.ToolStripButton4.Bounds, Makers.ToolStripButton39.Bounds };
            foreach (string Maker in new[] { Name, Name + "b" })
            {
                Makers.ToolStripButton4.PerformClick();
                Makers.Manufacturer_NameTextBox.Select();
                Makers.Manufacturer_NameTextBox.Text = Maker;
                Makers.ToolStripButton39.PerformClick();
            }
            X_Click(Makers.The_DataGridView, Makers.The_DataGridView.GetCellDisplayRectangle(0, Makers.The_DataGridView.NewRowIndex - 1, false));
            X_Input("key Down");
            X_Input("type \"" + Name + "c\"");
            Makers.ToolStripButton39.PerformClick();
            var Vendors = Show_Panel<Inventory_Vendors_Class>("Vendors");
            var Vendor_Places = new[] { Vendors.BindingNavigatorAddNewItem.Bounds, Vendors.ToolStripButton3.Bounds };
            Vendors.BindingNavigatorAddNewItem.PerformClick();
            Vendors.VendorNameTextBox.Select();
            Vendors.VendorNameTextBox.Text = Name;
            Vendors.ToolStripButton3.PerformClick();
            X_Click(Vendors.The_DataGridView, Vendors.The_DataGridView.GetCellDisplayRectangle(0, Vendors.The_DataGridView.NewRowIndex, false));
            X_Input("type \"" + Name + "c\"");
            Vendors.ToolStripButton3.PerformClick();
            var Centers = Show_Panel<Inventory_CostCenters_Class>("CostCenters");
            var Lines = Centers.The_DataGridView;
            foreach (string Center in new[] { Name, Name + "b" })
            {
                X_Click(Lines, Lines.GetCellDisplayRectangle(1, Lines.NewRowIndex, false));
                X_Input("type \"" + Center + "\"");
                X_Click(Centers.Save_Button, Centers.Save_Button.ClientRectangle);
            }
            foreach (bool Row_Above in new[] { true, false })
            {
                X_Click(Lines, Lines.GetCellDisplayRectangle(1, Lines.NewRowIndex, false));
                if (Row_Above) X_Click(Lines, Lines.GetCellDisplayRectangle(1, 0, false));
                X_Click(Centers.Save_Button, Centers.Save_Button.ClientRectangle);
            }
            X_Click(Lines, Lines.GetCellDisplayRectangle(1, Lines.NewRowIndex - 1, false));
            X_Input("key Down");
            X_Input("type \"" + Name + "c\"");
            X_Click(Centers.Save_Button, Centers.Save_Button.ClientRectangle);
            Show_Panel<Inventory_Manufacturers_Class>("Manufacturers");
            X_Click(Makers.The_DataGridView, Makers.The_DataGridView.GetCellDisplayRectangle(0, Makers.The_DataGridView.NewRowIndex, false));
            X_Input("type \"" + Name + "d\"");
            Makers.ToolStripButton39.PerformClick();
            Scalar("INSERT INTO Purchases (Date, Purchaser, Units) VALUES (CURRENT_TIMESTAMP, @N, 1)", "@N", Name);

            Assert.Equal("Data Saved", Centers.Status_Label.Text);
            Assert.Equal(new[] { Name, Name + "b", Name + "c" }, Column(Lines, "CenterName"));
            Assert.Equal(3, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM CostCenters")));
            Assert.Equal(3, Convert.ToInt32(Scalar("SELECT COUNT(*) FROM CostCenters WHERE CenterName IN (@N, @M, @O)", "@N", Name, "@M", Name + "b", "@O", Name + "c")));
            for (int Refreshed = 0; Refreshed < 2; Refreshed++)
            {
                Assert.Equal(new[] { Name, Name + "b", Name + "c", Name + "d" }, Column(Makers.The_DataGridView, "Manufacturer_Name"));
                Assert.Equal(new[] { Name + "a", Name, Name + "c" }, Column(Vendors.The_DataGridView, "VendorName"));
                Makers.ToolStripButton9.PerformClick();
                Vendors.ToolStripButton10.PerformClick();
            }
            foreach (string Table in new[] { "Manufacturers (Manufacturer_Name)", "Vendors (VendorName)" })
            {
                while (Convert.ToInt32(Scalar("SELECT COUNT(*) FROM " + Table.Split(' ')[0])) < 10) Scalar("INSERT INTO " + Table + " VALUES (@N)", "@N", New_Name("Row "));
            }
            Restart_Main();
            Makers = Show_Panel<Inventory_Manufacturers_Class>("Manufacturers");
            Add_11th_And_12th(Makers.The_DataGridView, Makers.Manufacturers_BindingNavigator, Maker_Places, Makers.Manufacturer_NameTextBox, Name);
            Vendors = Show_Panel<Inventory_Vendors_Class>("Vendors");
            Add_11th_And_12th(Vendors.The_DataGridView, Vendors.BindingNavigator1, Vendor_Places, Vendors.VendorNameTextBox, Name);
            Assert.Equal("12 12", Scalar("SELECT COUNT(*) FROM Manufacturers") + " " + Scalar("SELECT COUNT(*) FROM Vendors"));
            Restart_Main();
            foreach (var Shown in new[] { new[] { "Manufacturers", "Manufacturer_Name", Name + "11", Name + "12" }, new[] { "Vendors", "VendorName", Name + "11", Name + "12" }, new[] { "CostCenters", "CenterName" }, new[] { "Purchases", "Purchaser" } })
            {
                var Grid = (DataGridView)Show_Panel<Control>(Shown[0]).Controls.Find("The_DataGridView", true).Single();
                Assert.Equal(Convert.ToInt32(Scalar("SELECT COUNT(*) FROM " + Shown[0])), Column(Grid, Shown[1]).Length);
                foreach (string Row in Shown.Skip(2).Concat(new[] { Name })) Assert.Contains(Row, Column(Grid, Shown[1]));
            }
            // The database goes away after the start has found it; the start's handler takes the error.
            Restart_Main();
            Show_Panel<Control>("Vendors");
            string Connected = My.MySettings.Default.ConnectionString1;
            My.MySettings.Default.RunTimeConnectionString = "server=127.0.0.1,1;Connect Timeout=2;User ID=deploy;Password=x";
            Exception Error = null;
            System.Threading.ThreadExceptionEventHandler Handler = (Sender, e) => Error = e.Exception;
            Application.ThreadException += Handler;
            // The start's own handler, once a test has run the start, shows its dialog; Ignore goes on.
            var Ignore = new Timer { Interval = 50 };
            Ignore.Tick += (Sender, e) =>
            {
                foreach (var Dialog in Application.OpenForms.OfType<ThreadExceptionDialog>().ToList()) Dialog.DialogResult = DialogResult.Ignore;
            };
            Ignore.Start();
            try
            {
                var Node = My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Nodes["Inventory"].Nodes["Manufacturers"];
                Node.TreeView.SelectedNode = Node;
                Application.DoEvents();
                Assert.NotNull(Error);
                Assert.True(((Control)Node.Tag).Enabled);
            }
            finally
            {
                Ignore.Dispose();
                Application.ThreadException -= Handler;
                My.MySettings.Default.RunTimeConnectionString = Connected;
            }
        }

        /// <summary>
        /// An 11th row typed into the grid's new-row line and a 12th after Add new, Add new and Save
        /// clicked at Places, where they stood on the navigator before.
        /// </summary>
        private static void Add_11th_And_12th(DataGridView Grid, ToolStrip Navigator, System.Drawing.Rectangle[] Places, TextBox Name_Box, string Name)
        {
            X_Click(Grid, Grid.GetCellDisplayRectangle(0, Grid.NewRowIndex, false));
            X_Input("type \"" + Name + "11\"");
            X_Click(Navigator, Places[1]);
            X_Click(Navigator, Places[0]);
            Name_Box.Select();
            Name_Box.Text = Name + "12";
            X_Click(Navigator, Places[1]);
        }

        /// <summary>
        /// The update views (by title and source, by KB, missing), the Windows builds and
        /// the tasks of a system, over rows as the agent's /WSUS and /TASKS scans write them; with
        /// no KB article chosen, the updates without one are not listed.
        /// </summary>
        [Fact]
        public void Update_Build_And_System_Task_Views_Show_The_Agent_Rows()
        {
            Connected_Share();
            string PC = New_Name("PC-"), Title = New_Name("Security Update "), KB = New_Name("KB"), Task = New_Name("Task ");
            int Systems_ID = New_System(PC);
            object WU_ID = Scalar("INSERT INTO WU (Update_ID, Revision, Title, Category, KBArticles) VALUES (@T, 1, @T, 'Security Updates', @KB); SELECT WU_ID FROM WU WHERE Title = @T", "@T", Title, "@KB", KB);
            Scalar("INSERT INTO Systems_WU (Systems_ID, WU_ID, IsInstalled, IsManagedServer, IsWindowsUpdate) VALUES (@S, @W, 'False', '1', '0')", "@S", Systems_ID, "@W", WU_ID);
            Scalar("INSERT INTO WU (Update_ID, Revision, Title, KBArticles) VALUES (@T, 1, @T, ''); INSERT INTO Systems_WU (Systems_ID, WU_ID, IsInstalled) SELECT @S, WU_ID, 'False' FROM WU WHERE Title = @T",
                "@T", New_Name("Definition Update "), "@S", Systems_ID);
            object Tasks_ID = Scalar("INSERT INTO Tasks (Name, Description) VALUES (@T, 'test'); SELECT Tasks_ID FROM Tasks WHERE Name = @T", "@T", Task);
            Scalar("INSERT INTO Systems_TaskActions (Systems_ID, Tasks_ID, ItemName, Action, ExitCode, StartTime, EndTime) VALUES (@S, @T, 'Setup', 'Install', '0', '2024-01-01 10:00:00', '2024-01-01 10:01:00')", "@S", Systems_ID, "@T", Tasks_ID);
            Restart_Main();

            var By_Title = Show_Panel<Inventory_Updates_Title_Class>("Client_Type_Inventory_UpdSys");
            By_Title.Select_ComboBox.SelectedItem = Title;
            Assert.Equal(new[] { PC }, Column(By_Title.The_DataGridView, "SystemName"));
            By_Title.UpdSys_MS_RadioButton.Checked = true;
            Assert.Empty(Column(By_Title.The_DataGridView, "SystemName"));
            By_Title.UpdSys_Managed_RadioButton.Checked = true;
            Assert.Equal(new[] { PC }, Column(By_Title.The_DataGridView, "SystemName"));

            var By_KB = Show_Panel<Inventory_Updates_KB_Class>("Client_Type_Inventory_UpdKB");
            By_KB.Select_ComboBox.SelectedItem = KB;
            Assert.Equal(new[] { Title }, Column(By_KB.The_DataGridView, "Title"));
            By_KB.Select_ComboBox.SelectedIndex = -1;
            Assert.Empty(Column(By_KB.The_DataGridView, "Title"));
            var Missing = Show_Panel<Updates_Missing>("Client_Type_Inventory_UpdMIS");
            Assert.Contains(PC + " " + Title, Missing.Asset_Dataset.WU_Sys.Select(Row => Row["SystemName"] + " " + Row["Title"]));
            Assert.Equal("Client_Type_Inventory_UpdMIS", Module1.Flag_Client_Type);

            var Builds = Show_Panel<Inventory_Windows_10_Build_Versions_Class>("Client_Type_Inventory_Windows_Versions");
            Builds.Select_ComboBox.SelectedItem = "10.0.19045 " + PC + "   (1)";
            Assert.Equal(new[] { PC }, Column(Builds.The_DataGridView, "SystemName"));
            var Tasks = Show_Panel<Inventory_Systems_Tasks_Class>("Client_Type_Inventory_SysTasks");
            Tasks.Select_ComboBox.SelectedItem = PC;
            Assert.Equal(new[] { Task }, Column(Tasks.The_DataGridView, "TaskName"));
        }

        /// <summary>
        /// With SQL: User_Affinity_Form gives a user affinity for a system, lists it when
        /// reopened from either side and takes it away again; the update-report filter saves what
        /// its boxes show.
        /// </summary>
        [Fact]
        public void Affinity_And_Update_Filter_Are_Saved()
        {
            Connected_Share();
            string PC = New_Name("PC-"), User = New_Name("u");
            New_System(PC);
            string Links = "SELECT COUNT(*) FROM Systems_Users JOIN Users ON Users.Users_ID = Systems_Users.Users_ID WHERE Users.UserName = @U AND Affinity_Code = '1'";
            Func<string, bool, User_Affinity_Form> Open = (Target, Is_System) =>
            {
                var Opened = new User_Affinity_Form { Target = Target, Target_Is_System = Is_System };
                Opened.Show();
                Application.DoEvents();
                return Opened;
            };
            var Form = Open(PC, true);
            Form.No_Affinity_ListView.Items.Add(User).Selected = true;
            Form.Assign_Allow_Add_Button.PerformClick();
            Assert.Equal(1, Convert.ToInt32(Scalar(Links, "@U", User)));
            Form.Close();
            var From_User = Open(User, false);
            Assert.Equal(new[] { PC }, From_User.Affinity_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
            From_User.Close();
            Form = Open(PC, true);
            Assert.Equal(new[] { User }, Form.Affinity_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
            Form.Affinity_ListView.Items[0].Selected = true;
            Form.Assign_Remove_Button.PerformClick();
            Assert.Equal(0, Convert.ToInt32(Scalar(Links, "@U", User)));
            Assert.Empty(Form.Affinity_ListView.Items);
            Form.Close();

            // As a new database holds it, also when the runner runs this class a second time.
            Scalar("UPDATE Metadata SET Update_Type = 1, Update_Source = 3, Update_Age = 30");
            var Filter = new Update_Control_Class();
            Filter.Update_Type_Drivers_CheckBox.Checked = true;
            Filter.Update_Source_WSUS_CheckBox.Checked = false;
            Filter.Oldest_TrackBar.Value = 100;
            Filter.Apply_Button.PerformClick();
            Assert.Equal("Data save OK", Filter.Status_Label.Text);
            var Again = new Update_Control_Class();
            Assert.Equal("DataFilter used:    Update Type: Software, Drivers   Update Source: MS Update   Data max age: Forever", Again.DataSet_Text);
            Again.Update_Type_SoftWare_CheckBox.Checked = false;
            Again.Update_Source_WSUS_CheckBox.Checked = true;
            Again.Update_Source_MS_CheckBox.Checked = false;
            Again.Apply_Button.PerformClick();
            var Drivers_From_WSUS = new Update_Control_Class();
            Assert.Equal(new[] { false, true, false, true }, new[] { Drivers_From_WSUS.Update_Type_SoftWare_CheckBox.Checked, Drivers_From_WSUS.Update_Type_Drivers_CheckBox.Checked, Drivers_From_WSUS.Update_Source_MS_CheckBox.Checked, Drivers_From_WSUS.Update_Source_WSUS_CheckBox.Checked });
        }
    }
}
