/*
 * Tests that drive the console's main window against a throwaway deploy share in the temp folder.
 * Open_Main builds the share's Schedule and Status folders for two clients, points Module1's
 * System_Ini and User_Ini globals at it, and shows the main form. Each test then clicks through
 * panels and dialogs and reads the stored results back from the INI files through Ini or Rules.
 * Answering closes message boxes that a click raises, and Open_Form and Page find forms that a
 * click opens. Module1's globals and the My.MyProject.Forms default instances are shared by all
 * tests, so each test sets them again through Open_Main and closes the main form in its finally
 * block.
 */
using System;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace SysaTec.Tests
{
    /// <summary>
    /// The deploy-share jobs from the main window, each on a share the test makes.
    /// </summary>
    public class ShareJobsTests
    {
        /// <summary>
        /// The share made by the last Open_Main call; Ini, Rules and the tests build their paths
        /// from it, so Open_Main must run first in every test.
        /// </summary>
        private string Share;

        /// <summary>
        /// A share with PC01 (user alice) and PC02, whose System.Ini holds these lines too.
        /// </summary>
        private SOLMEREN_Deploy_Form Open_Main(string System_Ini_Lines = "")
        {
            // A new GUID-named folder on each call, so two runs never read each other's files;
            // nothing here deletes it afterwards.
            Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
            foreach (string PC in new[] { "PC01", "PC02" })
            {
                // Each client gets a Status folder whose System.Ini holds only an empty [Tasks]
                // section, so it starts with no deployed task.
                Directory.CreateDirectory(Path.Combine(Share, "Status", PC));
                File.WriteAllText(Path.Combine(Share, "Status", PC, "System.Ini"), "[Tasks]\r\n");
            }
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "User_alice.Ini"), "[Tasks]\r\n");
            // The extra lines come after the product section, so a caller's text that begins with
            // "[Tasks]", like Alpha_Task, opens its own sections instead of adding keys to
            // Deploy-Product-Information.
            File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\n" + System_Ini_Lines);
            // These globals are set before the main form is fetched and shown, so what it reads
            // while showing comes from this share; User.Ini is not created here, and tests that
            // need it write it themselves.
            Module1.System_Ini = Share + @"\Schedule\System.Ini";
            Module1.User_Ini = Share + @"\Schedule\User.Ini";
            // This is the Visual Basic default instance; once a test closes and disposes it, the
            // next access makes a new one, so each test gets a fresh main window.
            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Main.Show();
            // Lets pending messages from Show run before the test reads or clicks controls.
            Application.DoEvents();
            return Main;
        }

        /// <summary>
        /// File is a backslash path appended to Share and defaults to the schedule's System.Ini; a
        /// missing key gives "", which the tests use to check that a key was removed.
        /// </summary>
        private string Ini(string Section, string Key, string File = @"\Schedule\System.Ini")
        {
            return Module1.Get_Ini(Section, Key, "", Share + File);
        }

        /// <summary>
        /// Answers every message box shown until disposed.
        /// </summary>
        internal static IDisposable Answering(DialogResult Result)
        {
            // A Windows Forms timer ticks on this UI thread only while messages are pumped, which
            // is the case while a modal message box runs its own loop; every 50 ms it answers
            // whatever boxes are open.
            var Timer = new Timer { Interval = 50 };
            Timer.Tick += (s, e) =>
            {
                // Boxes are matched by class name, since message boxes appear here as open forms
                // of class MessageBoxForm; ToList copies the list first because setting
                // DialogResult closes the box and changes OpenForms during the loop.
                foreach (Form Box in Application.OpenForms.Cast<Form>().Where(F => F.GetType().Name == "MessageBoxForm").ToList())
                {
                    Box.DialogResult = Result;
                }
            };
            Timer.Start();
            // Disposing the returned timer stops it, so a using block limits the answering to the
            // clicks inside it.
            return Timer;
        }

        private static T Open_Form<T>() where T : Form
        {
            // Lets the form that the preceding click opened come up before the newest open form of
            // that type is taken.
            Application.DoEvents();
            return Application.OpenForms.OfType<T>().Last();
        }

        /// <summary>
        /// An enabled task Alpha with counter 1000000, index 0 and no items, passed to Open_Main as
        /// extra System.Ini lines.
        /// </summary>
        private const string Alpha_Task = "[Tasks]\r\nAlpha=1000000\r\n[Alpha]\r\nDescription=A\r\nStatus=Enabled\r\nIndex=0\r\n";

        /// <summary>
        /// The task's rules as stored: "index_Include|Exclude_object=value", in key order.
        /// </summary>
        private string[] Rules(string Task)
        {
            // Get_Ini_Keys fills Keys with every key name in the task's section of System.Ini.
            var Keys = new StringCollection();
            Module1.Get_Ini_Keys(Task, ref Keys, "", Module1.System_Ini);
            // The "clude_" filter keeps both Include and Exclude rule keys and drops Description,
            // Status and the like; sorting is by string, so "100_..." comes before "50_...", as
            // the expected arrays in the tests show.
            return Keys.Cast<string>().Where(Key => Key.Contains("clude_")).Select(Key => Key + "=" + Ini(Task, Key)).OrderBy(Rule => Rule).ToArray();
        }

        private static string[] Grid_Rules(Assign_Class Panel)
        {
            // Rebuilds each grid row in the same form as Rules: cell 4 gives the index, cell 0
            // ALLOW or anything else gives Include or Exclude, cell 1 the object and cell 3 the
            // value; sorted the same way so the two arrays compare directly.
            return Panel.DGV.Rows.Cast<DataGridViewRow>().Select(Row => Row.Cells[4].Value + (Row.Cells[0].Value.ToString() == "ALLOW" ? "_Include_" : "_Exclude_") + Row.Cells[1].Value + "=" + Row.Cells[3].Value).OrderBy(Rule => Rule).ToArray();
        }

        [Fact]
        public void Assignments_Are_Added_Reordered_And_Removed_By_Rule_And_Directly()
        {
            var Main = Open_Main(Alpha_Task);
            try
            {
                var Direct = new Assign_Direct_Form();
                Direct.Target = new StringCollection { "PC01" };
                // Target_Type is given as 2 here and in every other use of this form in this file.
                Direct.Target_Type = 2;
                Direct.Show();
                Application.DoEvents();
                // Picking Alpha among the unassigned tasks and adding a deny stores an Exclude
                // rule at index 100 for PC01.
                Direct.Not_Assigned_ListView.Items.Cast<ListViewItem>().Single(Row => Row.Text == "Alpha").Selected = true;
                Direct.Assign_Deny_Add_Button.PerformClick();
                Assert.Equal(new[] { "100_Exclude_PC_ComputerName=PC01" }, Rules("Alpha"));
                Direct.Assigned_ListView.Items[0].Selected = true;
                // Allowing the now assigned row replaces its Exclude rule with an Include rule at
                // the same index 100 rather than adding a second rule.
                Direct.Assign_Allow_Add_Button.PerformClick();
                Assert.Equal(new[] { "100_Include_PC_ComputerName=PC01" }, Rules("Alpha"));
                Direct.Assigned_ListView.Items[0].Selected = true;
                // Removing the assigned row deletes its rule, so the task has no rules left.
                Direct.Assign_Remove_Button.PerformClick();
                Assert.Empty(Rules("Alpha"));
                Direct.Close();
                // A deny whose value sorts first goes halfway before the other deny, not onto it.
                Direct = new Assign_Direct_Form { Target = new StringCollection { "PC05", "PC01" }, Target_Type = 2 };
                Direct.Show();
                Application.DoEvents();
                Direct.Not_Assigned_ListView.Items.Cast<ListViewItem>().First(Row => Row.Text == "Alpha").Selected = true;
                Direct.Assign_Deny_Add_Button.PerformClick();
                // PC05 keeps index 100 and PC01, whose value sorts first, gets index 50, half of
                // it.
                Assert.Equal(new[] { "100_Exclude_PC_ComputerName=PC05", "50_Exclude_PC_ComputerName=PC01" }, Rules("Alpha"));
                Direct.Close();
                // A null value removes the key here: the asserts that follow count only the rules
                // the assignment panel adds.
                foreach (string Rule in Rules("Alpha"))
                    Save_Data.Put_Ini("Alpha", Rule.Split('=')[0], null, Module1.System_Ini);

                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes[2].Nodes["Assign_Systems"];
                var Panel = Main.Assign_System_Panel;
                // Schedule objects and the task list are loaded again before the task is picked,
                // so the panel sees Alpha and the PC_ComputerName object.
                Module1.Load_Schedule_Objects(true);
                Panel.Load_Assignments_Task();
                Panel.Task_Select.Text = "Alpha";
                // The allow for PC0* is added first and the deny for PC02 second; the stored
                // result gives the deny index 100 and the allow index 50.
                foreach (string Value in new[] { "PC0*", "PC02" })
                {
                    if (Value == "PC02")
                        Panel.Add_Deny_Click();
                    else
                        Panel.Add_Allow_Click();
                    Panel.Objects_ComboBox.Text = "PC_ComputerName";
                    Panel.Values_ComboBox.Text = Value;
                    Panel.ADD_Button.PerformClick();
                }
                Assert.Equal(new[] { "100_Exclude_PC_ComputerName=PC02", "50_Include_PC_ComputerName=PC0*" }, Rules("Alpha"));
                // Both the current cell and the selection are set on row 1, which the up button
                // acts on.
                Panel.DGV.CurrentCell = Panel.DGV[0, 1];
                Panel.DGV.Rows[1].Selected = true;
                Panel.Assign_Up_Button.PerformClick();
                // Moving up swaps the two rules' indexes, 100 and 50, and the grid shows the same
                // rules as the file.
                Assert.Equal(new[] { "100_Include_PC_ComputerName=PC0*", "50_Exclude_PC_ComputerName=PC02" }, Rules("Alpha"));
                Assert.Equal(Rules("Alpha"), Grid_Rules(Panel));
                Panel.DGV.Rows[0].Selected = true;
                Panel.Assign_Remove_Button.PerformClick();
                // The removed row held the Exclude rule; the remaining Include keeps index 100, so
                // removing a rule does not renumber the rest.
                Assert.Equal(new[] { "100_Include_PC_ComputerName=PC0*" }, Rules("Alpha"));
                Assert.Equal(Rules("Alpha"), Grid_Rules(Panel));

                // The first value of a bound list is picked as a click picks it.
                Panel.Add_Allow_Click();
                // Installed Task lists the share's tasks, and Alpha is the only one, so index 0
                // must give Alpha.
                Panel.Objects_ComboBox.Text = "Installed Task";
                Panel.Values_ComboBox.SelectedIndex = 0;
                Assert.Equal("Alpha", Panel.Values_ComboBox.Text);
                Assert.True(Panel.ADD_Button.Enabled);
            }
            finally
            {
                Main.Close();
            }
        }

        [Fact]
        public void Assignment_Objects_Are_Defined_Edited_And_Deleted_Once_Unused()
        {
            var Main = Open_Main(Alpha_Task);
            try
            {
                // The schedule object panel is reached through its node under the third top-level
                // tree node.
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes[2].Nodes["Schedule_Objects_Systems"];
                var Panel = Main.Schedule_Object_System_Panel;
                Main.Assign_System_Panel.Add_Allow_Click();
                // Adding opens the default instance of Schedule_Form, which OK then saves.
                Panel.Sch_Obj_Add.PerformClick();
                var Details = My.MyProject.Forms.Schedule_Form;
                Details.Sch_Name_TextBox.Text = "Office";
                Details.Sch_Type_ComboBox.Text = "Environment Variable";
                Details.Sch_Definition_Textbox.Text = "LOCATION";
                Details.Available_Values_TextBox.Lines = new[] { "HQ", "Branch" };
                Details.OK_Button.PerformClick();
                // One object is stored under three sections keyed by its name: its definition, its
                // type, and its available values joined with ";".
                Assert.Equal("LOCATION", Ini("Schedule_Translation", "Office"));
                Assert.Equal("Environment Variable", Ini("Schedule_Translation_Type", "Office"));
                Assert.Equal("HQ;Branch", Ini("Schedule_Translation_Available_Values", "Office"));
                Main.Assign_System_Panel.Add_Allow_Click();
                // After a fresh allow click, the new object is offered in the assignment panel's
                // object list.
                Assert.Contains("Office", Main.Assign_System_Panel.Objects_ComboBox.Items.Cast<string>());
                Main.Assign_System_Panel.Objects_ComboBox.Text = "Office";

                var Row = Panel.Schedule_Obj_ListView.Items.Cast<ListViewItem>().Single(Item => Item.Text == "Office");
                Row.Selected = true;
                // Details and Delete act on a row that is both selected and focused, so both are
                // set each time.
                Panel.Schedule_Obj_ListView.FocusedItem = Row;
                Panel.Sch_Obj_Details.PerformClick();
                Details = My.MyProject.Forms.Schedule_Form;
                Assert.Equal("LOCATION", Details.Sch_Definition_Textbox.Text);
                Details.Sch_Description_TextBox.Text = "Where the PC stands";
                Details.OK_Button.PerformClick();
                Assert.Equal("Where the PC stands", Ini("Schedule_Translation_Description", "Office"));

                // Alpha now has a rule at index 100 that uses Office with the value HQ.
                Save_Data.Save_Task_Assignment(true, "Alpha", "Office", "HQ", true, 100);
                Row = Panel.Schedule_Obj_ListView.Items.Cast<ListViewItem>().Single(Item => Item.Text == "Office");
                Row.Selected = true;
                Panel.Schedule_Obj_ListView.FocusedItem = Row;
                using (Answering(DialogResult.OK))
                {
                    Panel.Sch_Obj_Delete.PerformClick();
                }
                // While the rule uses Office, the delete is refused and its definition stays; the
                // OK answer only closes the message.
                Assert.Equal("LOCATION", Ini("Schedule_Translation", "Office"));
                Save_Data.Delete_Task_Assignment(true, "Alpha", "Office", "HQ", true, 100);
                // An object whose name only begins this one's does not keep it in use.
                Save_Data.Save_Task_Assignment(true, "Alpha", "Offices", "HQ", true, 200);
                using (Answering(DialogResult.OK))
                {
                    Panel.Sch_Obj_Delete.PerformClick();
                }
                // With only the Offices rule left, the delete goes through and the definition key
                // reads as "".
                Assert.Equal("", Ini("Schedule_Translation", "Office"));
                Assert.DoesNotContain("Office", Panel.Schedule_Obj_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
                Main.Assign_System_Panel.Add_Allow_Click();
                Assert.DoesNotContain("Office", Main.Assign_System_Panel.Objects_ComboBox.Items.Cast<string>());
                Main.Assign_System_Panel.Objects_ComboBox.Text = "Installed Task";
            }
            finally
            {
                Main.Close();
            }
        }

        private static TreeNode Client(Clients_Class Panel, string Name)
        {
            return Panel.Clients_TreeView.Nodes.Cast<TreeNode>().Single(Node => Node.Text.StartsWith(Name));
        }

        private static void Only_Checked(Clients_Class Panel, string Name)
        {
            foreach (TreeNode Node in Panel.Clients_TreeView.Nodes)
                Node.Checked = Node.Text.StartsWith(Name);
        }

        [Fact]
        public void Client_Actions_Redeploy_Copy_Paste_Blacklist_And_Show_The_Log()
        {
            // Alpha gets two items, numbered 1000001 and 1000002, and an Include rule for PC01 at
            // index 100.
            var Main = Open_Main(Alpha_Task + "_SubTask_Name_1000001=One\r\n_SubTask_Name_1000002=Two\r\n100_Include_PC_ComputerName=PC01\r\n");
            // PC01's status records Alpha at 1000001, so its first item counts as deployed and its
            // second as still to come.
            File.WriteAllText(Share + "/Status/PC01/System.Ini", "[Tasks]\r\nAlpha=1000001\r\n");
            File.WriteAllText(Share + "/Status/PC01/System.Log", "Alpha started\r\nAlpha done\r\n");
            File.WriteAllText(Share + "/Status/PC01/User_alice.Log", "alice logged on\r\n");
            try
            {
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Clients"].Nodes["Systems"];
                Application.DoEvents();
                var Panel = Main.Systems_Panel;
                Only_Checked(Panel, "PC01");
                // This answering timer stays on across the copy, paste, redeploy and blacklist
                // clicks and is stopped near the end of the test.
                var Answers = Answering(DialogResult.OK);
                Panel.Client_ToolStrip_Copy_Button.PerformClick();
                Only_Checked(Panel, "PC02");
                Panel.Client_ToolStrip_Paste_Button.PerformClick();
                // Pasting PC01's assignments onto PC02 adds an Include rule for PC02 at index 0
                // and leaves PC01's rule at 100.
                Assert.Equal(new[] { "0_Include_PC_ComputerName=PC02", "100_Include_PC_ComputerName=PC01" }, Rules("Alpha"));

                Only_Checked(Panel, "PC01");
                Panel.Client_ToolStrip_Redeploy_Button.PerformClick();
                var Redeploy = Open_Form<Redeploy_Form>();
                // The task list starts with an all-tasks entry; Alpha is picked only to check the
                // item states, then index 0 is chosen again before applying.
                Assert.StartsWith("*** ALL Tasks ***", Redeploy.Select_Task.Text);
                Redeploy.Select_Task.SelectedIndex = Redeploy.Select_Task.Items.IndexOf("Alpha");
                Assert.Equal(new[] { "Deploy OK   1/1", "Deploy Scheduled" }, Redeploy.Task_Items_ListView.Items.Cast<ListViewItem>().Select(Item => Item.SubItems[2].Text));
                Redeploy.Select_Task.SelectedIndex = 0;
                Redeploy.Task_Items_ListView.Items[0].Checked = true;
                Redeploy.Apply_Button.PerformClick();
                // Applying the checked row removes Alpha from PC01's status file, so the client
                // has no record of having deployed it.
                Assert.Equal("", Ini("Tasks", "Alpha", @"\Status\PC01\System.Ini"));

                Only_Checked(Panel, "PC02");
                // Blacklisting writes PC02 as True to the schedule's BlackList.Ini and turns its
                // tree node gray.
                Panel.Client_ToolStrip_Blacklist_Button.PerformClick();
                Assert.Equal("True", Ini("BlackList", "PC02", @"\Schedule\BlackList.Ini"));
                Assert.Equal(System.Drawing.Color.Gray, Client(Panel, "PC02").BackColor);
                // Clearing the cache before the refresh makes the gray color come from
                // BlackList.Ini on disk rather than from memory.
                Module1.BlackList_System_Ini_Cache = null;
                Main.Refresh_User();
                Assert.Equal(System.Drawing.Color.Gray, Client(Panel, "PC02").BackColor);

                Only_Checked(Panel, "PC01");
                Panel.Client_ToolStrip_Log_Button.PerformClick();
                Class_Client_Log Log = null;
                // Polls up to 100 times at 50 ms, about 5 seconds, for the log window and its two
                // lines; this thread pumps no messages while it waits, so the window fills itself,
                // and later reads of its lists go through Invoke.
                for (int i = 0; i < 100 && (Log == null || Log.System_Log_ListView.Items.Count < 2); i++)
                {
                    System.Threading.Thread.Sleep(50);
                    Log = Application.OpenForms.OfType<Class_Client_Log>().FirstOrDefault();
                }
                Assert.Equal(new[] { "Alpha started", "Alpha done" }, Log.System_Log_ListView.Items.Cast<ListViewItem>().Select(Line => Line.Text));
                // A line appended to the file appears as the third row, so the window keeps
                // following the log after it first loads it.
                File.AppendAllText(Share + "/Status/PC01/System.Log", "Beta started\r\n");
                for (int i = 0; i < 100 && Log.System_Log_ListView.Items.Count < 3; i++)
                    System.Threading.Thread.Sleep(50);
                Assert.Equal("Beta started", Log.System_Log_ListView.Items[2].Text);
                Assert.Equal(new[] { "alice logged on" }, Log.User_Log_ListView.Items.Cast<ListViewItem>().Select(Line => Line.Text));
                // A new user log for bob and a new line for alice both have to show up; each line
                // is read as its group header plus text, where the header reads "User: " and the
                // user name.
                File.WriteAllText(Share + "/Status/PC01/User_bob.Log", "bob logged on\r\n");
                File.AppendAllText(Share + "/Status/PC01/User_alice.Log", "alice logged off\r\n");
                // Invoke runs the read on the thread that owns the log window, and the lines are
                // sorted so the check does not depend on the order in which the files were read.
                Func<string[]> User_Lines = () => (string[])Log.Invoke((Func<string[]>)(() => Log.User_Log_ListView.Items.Cast<ListViewItem>().Select(Line => Line.Group.Header + ": " + Line.Text).OrderBy(Line => Line).ToArray()));
                for (int i = 0; i < 100 && User_Lines().Length < 3; i++)
                    System.Threading.Thread.Sleep(50);
                Assert.Equal(new[] { "User: alice: alice logged off", "User: alice: alice logged on", "User: bob: bob logged on" }, User_Lines());
                // The log window is also closed on its own thread through Invoke.
                Log.Invoke((Action)Log.Close);
                Answers.Dispose();
            }
            finally
            {
                Main.Close();
            }
        }

        /// <summary>
        /// Opens a settings page from its node under Preferences and returns its content control.
        /// </summary>
        private static T Page<T>(SOLMEREN_Deploy_Form Main, Global_Preferences.Content_Types Content) where T : Control
        {
            // The node under Preferences has the enum value's name as its key, and choosing it
            // opens the Global_Preferences default form on that page.
            Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Settings"].Nodes["Preferences"].Nodes[Content.ToString()];
            Application.DoEvents();
            // All is declared before it is assigned so the lambda can call itself; it walks every
            // control at any depth, and the first one of type T is returned.
            Func<Control, System.Collections.Generic.IEnumerable<Control>> All = null;
            All = Parent => Parent.Controls.Cast<Control>().SelectMany(Child => new[] { Child }.Concat(All(Child)));
            return All(My.MyProject.Forms.Global_Preferences).OfType<T>().First();
        }

        private static void Apply_And_Close()
        {
            // Apply saves the page, and Close disposes the default form, so the next Page call
            // opens a new form that must read the saved values back.
            My.MyProject.Forms.Global_Preferences.Apply_Button.PerformClick();
            My.MyProject.Forms.Global_Preferences.Close();
            Application.DoEvents();
        }

        /// <summary>
        /// What a client sends to an SMTP server on 127.0.0.1:25 that offers AUTH PLAIN and no
        /// STARTTLS, while Send runs.
        /// </summary>
        private static string Smtp_Session(Action Send)
        {
            // Listens on the loopback address at the standard SMTP port, which the mail settings
            // point to through the server 127.0.0.1.
            var Listener = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 25);
            Listener.Start();
            var Received = new System.Text.StringBuilder();
            var Server = new System.Threading.Thread(() =>
            {
                // The client may hang up at any step, or not come; what it sent until then is kept.
                try
                {
                    using (var Client = Listener.AcceptTcpClient())
                    using (var Reader = new StreamReader(Client.GetStream()))
                    using (var Writer = new StreamWriter(Client.GetStream()) { AutoFlush = true, NewLine = "\r\n" })
                    {
                        // The server greets first, as SMTP requires, and then answers one line at
                        // a time.
                        Writer.WriteLine("220 lab.example");
                        string Line;
                        while ((Line = Reader.ReadLine()) != null)
                        {
                            // The lock is needed because the caller reads Received on its own
                            // thread, possibly while this thread is still adding lines.
                            lock (Received) Received.AppendLine(Line);
                            // EHLO gets a two-line reply that offers only AUTH PLAIN, AUTH gets
                            // 235, DATA gets 354, QUIT gets 221 and ends the session, and every
                            // other line gets 250.
                            if (Line.StartsWith("EHLO")) Writer.WriteLine("250-lab.example\r\n250 AUTH PLAIN");
                            else if (Line.StartsWith("AUTH")) Writer.WriteLine("235 ok");
                            else if (Line == "DATA") Writer.WriteLine("354 go");
                            else if (Line == "QUIT") { Writer.WriteLine("221 bye"); break; }
                            else Writer.WriteLine("250 ok");
                        }
                    }
                }
                catch (Exception)
                {
                }
            });
            Server.Start();
            try
            {
                Send();
                // Waits at most 5 seconds for the session to end; Stop then frees the port, and an
                // AcceptTcpClient still waiting throws, which the catch above absorbs.
                Server.Join(5000);
            }
            finally
            {
                Listener.Stop();
            }
            lock (Received) return Received.ToString();
        }

        [Fact]
        public void Preferences_And_Each_Settings_Page_Save_And_Read_Back()
        {
            var Main = Open_Main();
            try
            {
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Settings"].Nodes["Preferences"];
                var Preferences = Main.Preferences_Panel;
                Preferences.Deploy_Domain_TextBox.Text = "lab.example";
                Preferences.License_Key_TextBox.Text = "NOT-A-KEY";
                // The license type shows Invalid as soon as the key text changes, before anything
                // is applied.
                Assert.Equal("Invalid", Preferences.License_Type_TextBox.Text);
                Preferences.License_Key_TextBox.Text = "DEMO";
                Preferences.Apply_Button.PerformClick();
                Assert.Equal("lab.example", Ini("Deploy-Product-Information", "Deploy_Domain"));
                Assert.Equal("DEMO", Ini("Deploy-Product-Information", "License_Key"));
                // A new Preferences_Class shows the saved domain, so it reads the value back from
                // System.Ini.
                Assert.Equal("lab.example", new Preferences_Class().Deploy_Domain_TextBox.Text);

                var Windows = Page<Maint_Window_Control>(Main, Global_Preferences.Content_Types.Windows);
                Windows.Grace_Count.Value = 3;
                Windows.All_DW_CheckBox.Checked = true;
                Windows.Monday_DW_CheckBox.CheckState = CheckState.Unchecked;
                // Unchecking one day after All clears All and Monday but leaves the other days
                // checked.
                Assert.Equal(new[] { CheckState.Unchecked, CheckState.Checked, CheckState.Unchecked }, new[] { Windows.Monday_DW_CheckBox.CheckState, Windows.Tuesday_DW_CheckBox.CheckState, Windows.All_DW_CheckBox.CheckState });
                // With Monday off, its start time can no longer be edited.
                Assert.False(Windows.Monday_DW_Start_Time.Enabled);
                Apply_And_Close();
                var Smtp = Page<SMTP_Control>(Main, Global_Preferences.Content_Types.SMTP);
                Smtp.SMTP_Server_TextBox.Text = "127.0.0.1";
                Smtp.SMTP_Logon_CheckBox.Checked = true;
                Smtp.SMTP_Username_TextBox.Text = "mailer";
                Smtp.SMTP_Password_TextBox.Text = "secret";
                Apply_And_Close();
                var Mail = Page<Mail_Control>(Main, Global_Preferences.Content_Types.eMail);
                Mail.Mail_On_Success_CheckBox.Checked = true;
                Mail.Success_From_TextBox.Text = "deploy@lab.example";
                Mail.Success_To_TextBox.Text = "admin@lab.example";
                Mail.Succes_Priority_High_RadioButton.Checked = true;
                using (Answering(DialogResult.OK))
                {
                    // The logon is switched on and the server offers AUTH PLAIN, yet the test
                    // expects the session to contain no AUTH command; the OK answer closes the box
                    // that reports the test mail.
                    Assert.DoesNotContain("AUTH", Smtp_Session(Mail.Mail_Test_Success_Button.PerformClick));
                }
                Apply_And_Close();
                Page<User_Exp_Control>(Main, Global_Preferences.Content_Types.User_Experience).Idle_Flashing_RadioButton.Checked = true;
                Apply_And_Close();
                Page<LDAP_Control>(Main, Global_Preferences.Content_Types.LDAP).LDAP_Computers_TextBox.Text = "OU=PCs,DC=lab";
                Apply_And_Close();
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Settings"].Nodes["DP"];
                Main.DP_Panel.DP_TextBox.Text = "https://dp.lab.example";
                Main.DP_Panel.Apply_Button.PerformClick();
                // The distribution point address goes to User.Ini, not to System.Ini.
                Assert.Equal("https://dp.lab.example", Ini("Deploy-Product-Information", "SOLMEREN-DP", @"\Schedule\User.Ini"));
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Settings"].Nodes["ScanProfile"];
                Main.ScanProfile_Panel.SW_Days.Value = 1;
                Main.ScanProfile_Panel.Apply_Button.PerformClick();
                // One day of software scan interval is stored in minutes: 1 × 1440 = 1440.
                Assert.Equal("1440", Ini("Inventory", "SW_Interval", @"\Schedule\System_Agent_Properties.Ini"));

                // Each page is opened again on a new preferences form and closed before the next
                // one, so every value comes from the saved files.
                Assert.Equal(3, Page<Maint_Window_Control>(Main, Global_Preferences.Content_Types.Windows).Grace_Count.Value);
                My.MyProject.Forms.Global_Preferences.Close();
                Assert.Equal("127.0.0.1", Page<SMTP_Control>(Main, Global_Preferences.Content_Types.SMTP).SMTP_Server_TextBox.Text);
                My.MyProject.Forms.Global_Preferences.Close();
                Mail = Page<Mail_Control>(Main, Global_Preferences.Content_Types.eMail);
                Assert.Equal("admin@lab.example", Mail.Success_To_TextBox.Text);
                Assert.True(Mail.Succes_Priority_High_RadioButton.Checked);
                My.MyProject.Forms.Global_Preferences.Close();
                Assert.True(Page<User_Exp_Control>(Main, Global_Preferences.Content_Types.User_Experience).Idle_Flashing_RadioButton.Checked);
                My.MyProject.Forms.Global_Preferences.Close();
                Assert.Equal("OU=PCs,DC=lab", Page<LDAP_Control>(Main, Global_Preferences.Content_Types.LDAP).LDAP_Computers_TextBox.Text);
                My.MyProject.Forms.Global_Preferences.Close();
                // The main window is still enabled after all the preference windows have opened
                // and closed.
                Assert.True(Main.Enabled);
            }
            finally
            {
                Main.Close();
            }
        }

        [Fact]
        public void A_Task_Is_Imported_From_A_Library_Laid_Out_As_The_Export_Leaves_It()
        {
            var Main = Open_Main();
            string Library = Path.Combine(Share, "Task-Library");
            // The library has the shape an export leaves: License.Ini lists FREE, FREE's
            // available_tasks.Ini lists Zipper as a system task, and Zipper's folder holds
            // Task.Zip.
            Directory.CreateDirectory(Path.Combine(Library, "FREE", "System", "Zipper"));
            File.WriteAllText(Path.Combine(Library, "License.Ini"), "[License]\r\nFREE=\r\n");
            File.WriteAllText(Path.Combine(Library, "FREE", "available_tasks.Ini"), "[Tasks]\r\nZipper=\r\n[Zipper]\r\nSystem_Task=True\r\n");
            using (var Zip = new Ionic.Zip.ZipFile())
            {
                // The zipped System.Ini numbers the single item 1000001 and refers to the share
                // through the %SOLMEREN-Deploy_Share% placeholder.
                Zip.AddEntry("System.Ini", System.Text.Encoding.ASCII.GetBytes("[Tasks]\r\nZipper=1000001\r\n[Zipper]\r\nDescription=Packer\r\n_SubTask_Name_1000001=Install\r\n_SubTask_Action_1000001=%SOLMEREN-Deploy_Share%\\Tasks\\System\\Zipper\\Install\\setup.cmd\r\n"));
                Zip.AddEntry("Install/setup.cmd", "echo installed\r\n");
                Zip.Save(Path.Combine(Library, "FREE", "System", "Zipper", "Task.Zip"));
            }
            // The process's Temp variable points at the share before the import runs.
            Environment.SetEnvironmentVariable("Temp", Share);
            try
            {
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Tasks"].Nodes["Tasks_System"];
                Main.Tasks_System_Panel.Task_Toolst_Import.PerformClick();
                var Import = My.MyProject.Forms.Import_Task_Form;
                Import.Library_TextBox.Text = Library;
                Import.Connect_Button.PerformClick();
                Import.Tasks_ListBox.SelectedItem = "Zipper";
                Import.Import_Button.PerformClick();
                Assert.Equal("1000001", Ini("Tasks", "Zipper"));
                // On import the placeholder is replaced by the share path, and the result is
                // stored in the schedule's System.Ini.
                Assert.Equal(Share + @"\Tasks\System\Zipper\Install\setup.cmd", Ini("Zipper", "_SubTask_Action_1000001"));
                Assert.True(File.Exists(Share + "/Tasks/System/Zipper/Install/setup.cmd"));
                // The item's setup file is unpacked under the share's Tasks folder, but the zip's
                // System.Ini is not left there as a file.
                Assert.False(File.Exists(Share + "/Tasks/System/Zipper/System.Ini"));
                Assert.Equal(new[] { "Zipper" }, Main.Tasks_System_Panel.Task_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
                Import.Close();
            }
            finally
            {
                Main.Close();
            }
        }

        [Fact]
        public void User_Paste_Finds_The_UserName_Rules_And_Targets_Lose_Their_Annotation()
        {
            var Main = Open_Main();
            // Beta has a single rule for the user alice at index 100.
            File.WriteAllText(Module1.User_Ini, "[Tasks]\r\nBeta=1000000\r\n[Beta]\r\n100_Include_UserName=alice\r\n");
            try
            {
                Main.Assign_User_Panel.Load_Assignments_Task();
                string Status = "";
                // Copy and paste run on the user side, chosen by false, and report through the
                // Status string.
                Clients.Client_Copy("alice", false, ref Status);
                Clients.Client_Paste("bob", false, ref Status);
                // The pasted rule for bob goes in at index 0.
                Assert.Equal("bob", Ini("Beta", "0_Include_UserName", @"\Schedule\User.Ini"));

                var Direct = new Assign_Direct_Form();
                Direct.Target = new StringCollection { "PC01 --> alice" };
                Direct.Target_Type = 2;
                Direct.Show();
                // For a target written as "PC01 --> alice", the window title names only the PC;
                // the text after the arrow is dropped.
                Assert.Equal("Assign Tasks to PC: PC01", Direct.Text);
                Direct.Close();
            }
            finally
            {
                Main.Close();
            }
        }

        [Fact]
        public void Tasks_Are_Made_With_Items_Ordered_Redeployed_Jumped_To_And_Deleted()
        {
            var Main = Open_Main();
            try
            {
                var Panel = Main.Tasks_System_Panel;
                Main.TreeView1.SelectedNode = Main.TreeView1.Nodes["Tasks"].Nodes["Tasks_System"];
                Task_Control Editor = null;
                foreach (string Name in new[] { "Alpha", "Beta" })
                {
                    // Each task is made through a new Task_Form in Add mode, and its single
                    // Task_Control does the save.
                    var Window = new Task_Form(true, Task_Form.Task_Action_Types.Add, "", Module1.System_Ini, "", Main);
                    Window.Show();
                    Editor = Window.Controls.OfType<Task_Control>().Single();
                    Editor.Task_Name_TextBox.Text = Name;
                    Editor.Description_TextBox.Text = Name + " task";
                    Assert.True(Editor.Save_Task());
                }
                var Again = new Task_Control(true, Task_Control.Task_Action_Types.Add, "", Main);
                Again.Task_Name_TextBox.Text = "Alpha";
                using (Answering(DialogResult.OK))
                {
                    // A second task named Alpha is refused; Save_Task returns false after a
                    // message box, which the answering timer closes.
                    Assert.False(Again.Save_Task());
                }
                // Editor is Beta's editor, the last one made in the loop.
                Editor.Item_Add_Button.PerformClick();
                var Details = My.MyProject.Forms.Task_Details_Form;
                Details.Item_Name_TextBox.Text = "Install";
                Details.Action_TextBox.Text = "setup.exe";
                Details.OK_Button.PerformClick();
                Assert.Equal("Install", Ini("Beta", "_SubTask_Name_1000001"));
                // Adding the first item numbers it 1000001 and sets Beta's task counter to that
                // number.
                Assert.Equal("1000001", Ini("Tasks", "Beta"));
                Assert.Equal(new[] { "Install" }, Editor.Task_Items_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
                Assert.True(Directory.Exists(Share + "/Tasks/System/Beta/Install"));
                // The task's maintenance window keys, with a grace count of 4, written directly to
                // Beta's task-level properties file.
                string Windows_Keys = "[Maintanance Windows]\r\nMaintanance Windows Set=True\r\nTuesday_Deploy_Start=01:00\r\nTuesday_Deploy_End=02:00\r\nFriday_WOL_Start=03:00\r\nFriday_WOL_End=04:00\r\nGrace_Count=4\r\n";
                File.WriteAllText(Share + "/Tasks/System/Beta/Agent_Properties.Ini", Windows_Keys);
                var Windows = new Task_Item_Preferences(Task_Item_Preferences.Content_Types.Windows, "Beta", "Install", Main);
                Windows.Show();
                var Item_Windows = Windows.TabPage1.Controls.OfType<Maint_Window_Control>().Single();
                // The item's window page says it inherits from the task and shows the task's grace
                // count.
                Assert.Equal("Maintanance Windows - Inherited from Task", Item_Windows.GroupBox3.Text);
                Assert.Equal(4, Item_Windows.Grace_Count.Value);
                Windows.Apply_Button.PerformClick();
                // Applying writes the item's own file: the task's keys followed by
                // Grace_Minutes=10 and WOL_Shutdown=False.
                Assert.Equal(Windows_Keys + "Grace_Minutes=10\r\nWOL_Shutdown=False\r\n", File.ReadAllText(Share + "/Tasks/System/Beta/Install/Agent_Properties.Ini"));
                Windows.Close();
                // Opened for a system task, the user tab lists the user tasks and saves its own page.
                File.WriteAllText(Module1.User_Ini, "[Tasks]\r\nGamma=1000000\r\n[Gamma]\r\nDescription=G\r\n");
                var User_Tasks = Main.Tasks_User_Panel.Task_ListView;
                // Load_Tasks with false fills the user task list from User.Ini, so Gamma can be
                // picked on the user tab.
                Module1.Load_Tasks(false, ref User_Tasks);
                var Mail_Settings = new Task_Preferences(Task_Preferences.Content_Types.eMail, "Beta", Main);
                Mail_Settings.Show();
                // Tab index 1 is the user tab, and the settings saved there are Gamma's.
                Mail_Settings.System_User_TabControl.SelectedIndex = 1;
                Mail_Settings.User_Select_Task.Text = "Gamma";
                var User_Mail = Mail_Settings.TabPage2.Controls.OfType<Mail_Control>().Single();
                User_Mail.Mail_On_Success_CheckBox.Checked = true;
                User_Mail.Success_To_TextBox.Text = "user@lab.example";
                Mail_Settings.Apply_Button.PerformClick();
                // Get_Task_Agent_Properties_Ini with false finds the properties file of the user
                // task, where the address is stored.
                Assert.Equal("user@lab.example", Module1.Get_Ini("eMail", "Success_To", "", Module1.Get_Task_Agent_Properties_Ini(false, "Gamma")));
                Mail_Settings.Close();
                var Smtp_Settings = new Task_Preferences(Task_Preferences.Content_Types.SMTP, "Beta", Main);
                Smtp_Settings.Show();
                // The SMTP settings page holds exactly one SMTP_Control on its first tab.
                Assert.Single(Smtp_Settings.TabPage1.Controls.OfType<SMTP_Control>());
                Smtp_Settings.Close();
                Editor.Close_Button.PerformClick();

                Assert.Equal(new[] { "Alpha", "Beta" }, Panel.Task_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
                Panel.Dep_Order_Sort_RadioButton.Checked = true;
                Panel.Task_ListView.Items[1].Selected = true;
                Panel.Task_ListView.FocusedItem = Panel.Task_ListView.Items[1];
                Panel.Task_Toolst_Up.PerformClick();
                // In dependency order, moving Beta up gives it index 0 and moves Alpha to index 1.
                Assert.Equal("0", Ini("Beta", "Index"));
                Assert.Equal("1", Ini("Alpha", "Index"));

                Panel.Task_Toolst_Redeploy.PerformClick();
                var Redeploy = Open_Form<Redeploy_Form>();
                Redeploy.Task_Items_ListView.Items[0].Checked = true;
                using (Answering(DialogResult.OK))
                {
                    Redeploy.Apply_Button.PerformClick();
                }
                // Redeploying the checked item gives it the next number, 1000002, and raises
                // Beta's counter to match, so clients treat it as a new item.
                Assert.Equal("Install", Ini("Beta", "_SubTask_Name_1000002"));
                Assert.Equal("1000002", Ini("Tasks", "Beta"));

                Panel.Task_Toolst_Assignments.PerformClick();
                // The assignments button jumps to the system assignment node with Beta already
                // chosen.
                Assert.Equal("Assign_Systems", Main.TreeView1.SelectedNode.Name);
                Assert.Equal("Beta", Main.Assign_System_Panel.Task_Select.Text);

                using (Answering(DialogResult.Yes))
                {
                    // Delete asks for confirmation, which the timer answers with Yes; the task is
                    // then removed from the [Tasks] section and from the list.
                    Panel.Task_Delete("Alpha");
                }
                Assert.Equal("", Ini("Tasks", "Alpha"));
                Assert.Equal(new[] { "Beta" }, Panel.Task_ListView.Items.Cast<ListViewItem>().Select(Item => Item.Text));
            }
            finally
            {
                Main.Close();
            }
        }
    }
}
