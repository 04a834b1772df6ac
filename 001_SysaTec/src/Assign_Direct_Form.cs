/*
 * Shows and edits the direct task assignments of a set of targets: computers, users, groups, a
 * domain or an OU. A caller sets Target, which normalizes the names in place, then Target_Type,
 * which maps a numeric code to the type string used in the ini data and switches toolbar buttons.
 * Load titles the window and lists the targets, and Shown calls Load_Tasks, which lists every
 * system or user task and the stored assignments matching the targets. The Allow, Deny and Remove
 * buttons delete matching ini keys and pass changes to the main form's assignment panels, and the
 * toolbar runs client actions once per target.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.DirectoryServices;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Management;
using System.Runtime.CompilerServices;
using System.Security.Principal;
using System.Threading;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec {
    public partial class Assign_Direct_Form : System.Windows.Forms.Form
    {

	    /// <summary>
	    /// Runs on every close, whether from the Exit button (which calls Close) or from the window
	    /// frame, and sets the main form reached through My.MyProject.Forms back to Enabled.
	    /// </summary>
	    private void Direct_Assign_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            // Only Enabled is restored here; the main form's position and focus are left as they
            // are.
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = true;
        }

        /// <summary>
        /// True only when the target type is PC_ComputerName, as set at the end of the Target_Type
        /// setter; the constructor starts it at true. It is passed as the first argument of the
        /// user affinity action, where every other toolbar action passes a literal true.
        /// </summary>
        private bool Is_System;

        /// <summary>
        /// The normalized target names that every list, title and client action works on. It is
        /// null until Target is assigned, which the radio button handler checks before reloading.
        /// </summary>
        private StringCollection The_Targets;


        /// <summary>
        /// The type string, such as "PC_ComputerName" or "UserName", that is compared with the type
        /// column of stored assignments and appended to "_INCLUDE_" or "_EXCLUDE_" to find ini
        /// keys. It stays empty until Target_Type maps a code that sets it.
        /// </summary>
        private string The_Target_Type;

        /// <summary>
        /// Ini file passed to Module1.Get_All_Task_Assignments when loading. It is set to the
        /// system or user ini by the radio button handler and by the Add and Edit context menu
        /// handlers, and starts empty from the constructor.
        /// </summary>
        private string The_Ini;
        private int m_ChildFormNumber;

        /// <summary>
        /// Write-only; the setter keeps a reference to the caller's collection and rewrites its
        /// entries in place, so the caller sees the normalized names too. A null value fails on
        /// Count.
        /// </summary>
        public StringCollection Target
        {
            set
            {
                The_Targets = value;
                for (int i = 0; i < The_Targets.Count; i++)
                {
                    string theTarget = The_Targets[i];
                    // Drops everything from the first "-->" onward and trims spaces, so "PC01 -->
                    // Office" becomes "PC01".
                    if (theTarget.IndexOf("-->") != -1)
                    {
                        theTarget = theTarget.Substring(0, theTarget.IndexOf("-->")).Trim(new char[] { ' ' });
                    }
                    // Split is case-insensitive here (CompareMethod.Text) and element [1] is the
                    // text between the first and any second "/CN=". For example
                    // "host/CN=Bob,OU=Staff" becomes "CN=Bob,OU=Staff".
                    if (theTarget.IndexOf("/CN=") != -1)
                    {
                        theTarget = "CN=" + Strings.Split(theTarget, "/CN=", -1, Microsoft.VisualBasic.CompareMethod.Text)[1];
                    }
                    // Runs after the CN step on its result, so a name holding both markers ends
                    // with the OU part: "x/CN=a/OU=b" becomes "CN=a/OU=b" and then "OU=b".
                    if (theTarget.IndexOf("/OU=") != -1)
                    {
                        theTarget = "OU=" + Strings.Split(theTarget, "/OU=", -1, Microsoft.VisualBasic.CompareMethod.Text)[1];
                    }
                    The_Targets[i] = theTarget;
                }
            }
        }

        /// <summary>
        /// Write-only. Every toolbar button is disabled first so each type starts from the same
        /// state, then the switch sets The_Target_Type, asks Module1 to make sure a schedule object
        /// exists for that type, and re-enables the buttons that fit the type.
        /// </summary>
        public int Target_Type
        {
            set
            {
                Client_ToolStrip_Agent_Install_Button.Enabled = false;
                Client_ToolStrip_Agent_Delete_Button.Enabled = false;
                Client_ToolStrip_Agent_Restart_Button.Enabled = false;
                Client_ToolStrip_Blacklist_Button.Enabled = false;
                Client_ToolStrip_User_Affinity_Button.Enabled = false;
                Client_ToolStrip_Remote_Tool_Button.Enabled = false;
                Client_ToolStrip_Assign_Direct_Button.Enabled = false;
                Client_ToolStrip_Redeploy_Button.Enabled = false;
                Client_ToolStrip_Copy_Button.Enabled = false;
                Client_ToolStrip_Paste_Button.Enabled = false;
                Client_ToolStrip_Log_Button.Enabled = false;
                Client_ToolStrip_Inventory_Button.Enabled = false;

                // Codes map to type strings: 0 domain, 1 OU, 2 computer, 3 and 10 to 15 user, 4
                // and 6 group. Codes 5, 7, 8 and 9 set nothing.
                switch (value)       // Target_Type
                {
                    case 0:
                        {
                            // Domain
                            The_Target_Type = "Domain Name";
                            // Called with both flag values for this type; only the user codes and
                            // code 6 call it with false alone.
                            Module1.Ensure_Schedule_Object_Exist(true, The_Target_Type);
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            break;
                        }

                    case 1: // OU
                        {
                            The_Target_Type = "Domain Organizational Unit";
                            Module1.Ensure_Schedule_Object_Exist(true, The_Target_Type);
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            break;
                        }

                    // Computer targets get every client button back except
                    // Client_ToolStrip_Assign_Direct_Button, which stays disabled.
                    case 2:
                        {
                            // Machine
                            The_Target_Type = "PC_ComputerName";
                            Module1.Ensure_Schedule_Object_Exist(true, The_Target_Type);
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            Client_ToolStrip_Agent_Install_Button.Enabled = true;
                            Client_ToolStrip_Agent_Delete_Button.Enabled = true;
                            Client_ToolStrip_Agent_Restart_Button.Enabled = true;
                            Client_ToolStrip_Blacklist_Button.Enabled = true;
                            Client_ToolStrip_User_Affinity_Button.Enabled = true;
                            Client_ToolStrip_Remote_Tool_Button.Enabled = true;
                            Client_ToolStrip_Redeploy_Button.Enabled = true;
                            Client_ToolStrip_Copy_Button.Enabled = true;
                            Client_ToolStrip_Paste_Button.Enabled = true;
                            Client_ToolStrip_Log_Button.Enabled = true;
                            Client_ToolStrip_Inventory_Button.Enabled = true;
                            break;
                        }

                    // User targets get the blacklist, affinity, redeploy, copy, paste, log and
                    // inventory buttons, but not the agent or remote tool buttons, which act on
                    // machines.
                    case 3:
                    case 10:
                    case 11:
                    case 12:
                    case 13:
                    case 14:
                    case 15:
                        {
                            // User
                            The_Target_Type = "UserName";
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            Client_ToolStrip_Blacklist_Button.Enabled = true;
                            Client_ToolStrip_User_Affinity_Button.Enabled = true;
                            Client_ToolStrip_Redeploy_Button.Enabled = true;
                            Client_ToolStrip_Copy_Button.Enabled = true;
                            Client_ToolStrip_Paste_Button.Enabled = true;
                            Client_ToolStrip_Log_Button.Enabled = true;
                            Client_ToolStrip_Inventory_Button.Enabled = true;
                            break;
                        }

                    case 4:
                        {
                            // Group
                            The_Target_Type = "Domain Group";
                            Module1.Ensure_Schedule_Object_Exist(true, The_Target_Type);
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            break;
                        }

                    // Codes 5, 7, 8 and 9 leave The_Target_Type as it was, empty on a new form, so
                    // every button stays disabled and Is_System ends false.
                    case 5:
                        {
                            // Local Group
                            break;
                        }

                    // Same type string as code 4, but the schedule object is ensured only for the
                    // false flag.
                    case 6:
                        {
                            // Group
                            The_Target_Type = "Domain Group";
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            break;
                        }

                    case 7:
                        {
                            // Org Unit
                            break;
                        }

                    case 8:
                        {
                            // Org Unit
                            break;
                        }

                    case 9:
                        {
                            // Local Group (User)
                            break;
                        }
                }
                // Setting User_RadioButton.Checked to true unchecks System_RadioButton in the same
                // group box, which raises System_RadioButton_CheckedChanged; that switches The_Ini
                // to the user ini and reloads the lists if Target was already set. Setting it to
                // false changes nothing, so System stays checked.
                Is_System = The_Target_Type.Equals("PC_ComputerName", StringComparison.OrdinalIgnoreCase);
                User_RadioButton.Checked = The_Target_Type.Equals("UserName", StringComparison.OrdinalIgnoreCase);
            }
        }
        /// <summary>
        /// Turns a target into the value stored in assignment data. For group types the name is
        /// resolved as an account in the domain from the main form's preferences and returned as a
        /// SID string; every other type returns the input unchanged.
        /// </summary>
        private string Get_Load_Query_Value(string Target)
        {
            string Load_Query_Value;
            Load_Query_Value = Target;
            if (The_Target_Type.Equals("Domain Group", StringComparison.OrdinalIgnoreCase) | The_Target_Type.Equals("Domain Group", StringComparison.OrdinalIgnoreCase))
            {
                try
                {
                    // NTAccount(domain, name).Translate gives the group's SecurityIdentifier, and
                    // ToString yields its SID text, which is what group assignments hold in their
                    // value column.
                    Load_Query_Value = new NTAccount(My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain, Load_Query_Value).Translate(typeof(SecurityIdentifier)).ToString();
                }
                catch (Exception)
                {
                    Interaction.MsgBox("Error translating group to SID" + Constants.vbCrLf + "Group: " + Load_Query_Value, Microsoft.VisualBasic.MsgBoxStyle.OkOnly);
                    // On a translation failure the user sees a message box and the string "False"
                    // is returned, so the caller's match test compares the assignment value
                    // against "False".
                    return Conversions.ToString(false);
                }
            }
            return Load_Query_Value;
        }


        /// <summary>
        /// Fills both task lists from scratch. Which task set is loaded is decided by
        /// User_RadioButton, and the method ends by restoring the cursors, hiding the progress bar
        /// and returning false.
        /// </summary>
        private bool Load_Tasks(bool System)
        {
            // Scratch list view that Module1.Load_Tasks fills by reference; its items are cloned
            // out below.
            ListView Task_ListView = new ListView();
            this.Cursor = Cursors.WaitCursor;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
            // Refresh and DoEvents let the wait cursor and the cleared lists paint before the long
            // load starts.
            this.Refresh();
            Application.DoEvents();
            // Both lists are cleared so that a reload after a radio button switch replaces the
            // rows rather than appending to them.
            Not_Assigned_ListView.Items.Clear();
            Assigned_ListView.Items.Clear();
            if (User_RadioButton.Checked)
            {
                Module1.Load_Tasks(false, ref Task_ListView);
            }
            else
            {
                Module1.Load_Tasks(true, ref Task_ListView);
            }

            foreach (ListViewItem Task_Node in Task_ListView.Items)
            {
                var Node = new ListViewItem();
                // Each item is cloned because a ListViewItem can belong to only one ListView, and
                // adding an item still owned by Task_ListView would throw. The clone is reached by
                // late binding on the method name.
                Node = (ListViewItem)NewLateBinding.LateGet(Task_Node, null, "clone", new object[] { }, null, null, null);
                Not_Assigned_ListView.Items.Add(Node);
            }
            // List Assignments ---------------------------------

            // For each added task, assing all types of objects
            Clients_ProgressBar.Maximum = Not_Assigned_ListView.Items.Count;
            // The bar's maximum is the task count and each task adds one step, so with 40 tasks it
            // reaches 40 after the last task; with no tasks the loop below never runs.
            Clients_ProgressBar.Value = 0;
            Clients_ProgressBar.BringToFront();
            Clients_ProgressBar.Visible = true;
            Status_Label.Text = "Fetching data ";
            foreach (ListViewItem Task_Node in Not_Assigned_ListView.Items)
            {
                // DoEvents each task keeps the window painting and the progress bar moving while
                // assignments are read.
                Application.DoEvents();
                Clients_ProgressBar.Value += 1;
                // Each stored assignment of the task is tested against each target, so the work
                // grows with assignments times targets. Subitem 2 holds the assignment type and
                // subitem 3 its value.
                foreach (ListViewItem Node in Module1.Get_All_Task_Assignments(The_Ini, Task_Node.Text).Items)
                {
                    foreach (string Target in The_Targets)
                    {
                        // The row is built before the test and only added when the type and value
                        // match; it inherits the assignment's back color, which later marks it as
                        // allow or deny.
                        var Assigned_Node = new ListViewItem(Task_Node.Text);
                        Assigned_Node.BackColor = Node.BackColor;
                        // Type and value are upper-cased first, and Get_Load_Query_Value runs for
                        // every assignment and target pair, so a group target is resolved to a SID
                        // again on each test.
                        if (Node.SubItems[2].Text.ToUpper().Equals(The_Target_Type.ToUpper(), StringComparison.OrdinalIgnoreCase) & Module1.Match_Str(Node.SubItems[3].Text.ToUpper(), Get_Load_Query_Value(Target.ToUpper())))
                        {
                            // Do translation from group to domain
                            string The_SID;
                            if (Node.SubItems[2].Text.Equals("Domain Group", StringComparison.OrdinalIgnoreCase) | Node.SubItems[2].Text.Equals("Domain Group", StringComparison.OrdinalIgnoreCase))
                            {
                                The_SID = Node.SubItems[3].Text;
                                try
                                {
                                    The_SID = new SecurityIdentifier(The_SID).Translate(typeof(NTAccount)).ToString();
                                    if (The_SID.IndexOf(@"\") > 0)
                                    {
                                        The_SID = Strings.Split(The_SID, @"\", -1, Microsoft.VisualBasic.CompareMethod.Text)[1];
                                    }

                                    // A parameterless DirectoryEntry binds to the current domain's
                                    // default root, so the search covers that domain. The using
                                    // blocks dispose the entry, searcher, result set and each
                                    // found entry.
                                    using (var Root = new DirectoryEntry())
                                    using (var searcher = new DirectorySearcher(Root))
                                    {
                                        searcher.Filter = "(cn=" + The_SID + ")";
                                        using (SearchResultCollection Results = searcher.FindAll())
                                        {
                                            foreach (SearchResult Search_Result in Results)
                                            {
                                                using (DirectoryEntry Entry = Search_Result.GetDirectoryEntry())
                                                {
                                                    // When several objects share the cn, each overwrites
                                                    // The_SID, so the last result's path is shown.
                                                    The_SID = Entry.Path.Remove(0, "LDAP://".Length);
                                                }
                                            }
                                        }
                                    }
                                }
                                catch (Exception ex)
                                {
                                    // After a failure the row is still added below, showing
                                    // whatever The_SID held at that step: the raw SID, the
                                    // translated name or the stripped name.
                                    Interaction.MsgBox("Error loading task assignment" + Constants.vbCrLf + "Task: " + Task_Node.Text + Constants.vbCrLf + "Assignment: " + The_SID + Constants.vbCrLf + "Error Msg.: " + ex.Message, Microsoft.VisualBasic.MsgBoxStyle.OkOnly);
                                }
                                Assigned_Node.SubItems.Add(The_SID);
                            }
                            else
                            {
                                Assigned_Node.SubItems.Add(Node.SubItems[3].Text);
                            }
                            // One row is added per matching target, so a task assigned to two
                            // listed targets shows two rows.
                            Assigned_ListView.Items.Add(Assigned_Node);
                        }
                    }
                }

                // Sort list of Assigned Nodes
                var ColumnSorter = new ListViewColumnSorter();
                // Runs once per task, after that task's rows are added. The rows are sorted by the
                // "Assigned to" column and then by task name, and the sorter is detached after
                // each pass so the last Sort uses the list's own ascending order by item text.
                ColumnSorter.SortColumn = 1;
                ColumnSorter.Order = SortOrder.Ascending;      // Ascending;
                Assigned_ListView.Sorting = SortOrder.Ascending;        // Ascending;
                Assigned_ListView.ListViewItemSorter = ColumnSorter;
                ColumnSorter.Binary_Sort = false;
                Assigned_ListView.Sort();             // Sort together
                Assigned_ListView.ListViewItemSorter = null;
                ColumnSorter.SortColumn = 0;
                ColumnSorter.Order = SortOrder.Ascending;      // Ascending;
                Assigned_ListView.Sorting = SortOrder.Ascending;        // Ascending;
                Assigned_ListView.ListViewItemSorter = ColumnSorter;
                ColumnSorter.Binary_Sort = false;
                Assigned_ListView.Sort();
                Assigned_ListView.ListViewItemSorter = null;
                Assigned_ListView.Sort();
                Not_Assigned_ListView.Sort();
                // Removes a row when the next row has the same task, the same assigned-to text
                // (ignoring case) and the same back color. It depends on the sort above putting
                // identical rows next to each other: two green rows ("Office", "PC01") in a row
                // leave only one.
                bool Not_Finished = true;
                while (Not_Finished)
                {
                    Not_Finished = false;
                    foreach (ListViewItem Node in Assigned_ListView.Items)
                    {
                        // Filter identical duplicates
                        if (Node.Index < Assigned_ListView.Items.Count - 1 && Assigned_ListView.Items[Node.Index + 1].Text.Equals(Node.Text, StringComparison.OrdinalIgnoreCase) & Assigned_ListView.Items[Node.Index + 1].SubItems[1].Text.Equals(Node.SubItems[1].Text, StringComparison.OrdinalIgnoreCase) & Assigned_ListView.Items[Node.Index + 1].BackColor == Node.BackColor)
                        {
                            Assigned_ListView.Items.RemoveAt(Node.Index);
                        }
                    }
                }
            }
            // The progress bar is hidden and the status text cleared only here, after every task
            // has been processed.
            this.Cursor = Cursors.Default;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
            Clients_ProgressBar.Visible = false;
            Status_Label.Text = "";
            return false;
        }

        /// <summary>
        /// Adds an allow or deny row for the task once per target and drops any earlier row for the
        /// same task and target, whatever its color. It also deletes the matching include or
        /// exclude ini keys and hands the new assignment to the main form's system or user
        /// assignment panel. It writes no new ini entry itself.
        /// </summary>
        private bool Add_Direct_Assignment(bool Add_Allow, ListViewItem Task_Node)
        {
            // Clears the source row's check box so that row no longer counts as checked on the
            // next Allow or Deny click; a row that is still selected still counts.
            Task_Node.Checked = false;
            StringEnumerator target = The_Targets.GetEnumerator();
            while (target.MoveNext())
            {
                string Target = target.Current;
                // The clone keeps the task name as its text, and subitem 1 is overwritten with the
                // target, so the task row needs at least two subitems.
                var New_Node = (ListViewItem)Task_Node.Clone();
                New_Node.SubItems[1].Text = Target;
                if (Add_Allow)
                {
                    // LightGreen marks allow and LightPink marks deny; Assign_Remove_Button_Click
                    // reads only whether the row color equals LightGreen to choose between include
                    // and exclude keys.
                    New_Node.BackColor = Color.LightGreen;
                    New_Node.SubItems[1].BackColor = Color.LightGreen;
                }
                else
                {
                    New_Node.BackColor = Color.LightPink;
                    New_Node.SubItems[1].BackColor = Color.LightPink;
                }
                foreach (ListViewItem Node in Assigned_ListView.Items)
                {
                    // Matching on task and target alone means that switching a target from allow
                    // to deny replaces the old row instead of leaving both.
                    if (Node.Text.Equals(New_Node.Text, StringComparison.OrdinalIgnoreCase) & Node.SubItems[1].Text.Equals(New_Node.SubItems[1].Text, StringComparison.OrdinalIgnoreCase))
                    {
                        // Remove all similar file-entries
                        string The_Ini;
                        // This local shadows the The_Ini field and is taken from the radio button,
                        // so it always points at the ini of the task set being shown.
                        if (System_RadioButton.Checked)
                        {
                            The_Ini = Module1.System_Ini;
                        }
                        else
                        {
                            The_Ini = Module1.User_Ini;
                        }
                        StringCollection Ini_Keys = new StringCollection();
                        Module1.Get_Ini_Keys(Node.Text, ref Ini_Keys, "", The_Ini);
                        StringEnumerator en = Ini_Keys.GetEnumerator();
                        while (en.MoveNext())
                        {
                            string Ini_Key = en.Current;
                            // A key counts when its name ends with "_INCLUDE_" or "_EXCLUDE_" plus
                            // the upper-cased type and its value equals the row's target, both
                            // compared in upper case. With type PC_ComputerName and target PC01, a
                            // key ending "_INCLUDE_PC_COMPUTERNAME" whose value is "pc01" is
                            // removed.
                            if ((Ini_Key.ToUpper().EndsWith("_INCLUDE_" + The_Target_Type.ToUpper()) | Ini_Key.ToUpper().EndsWith("_EXCLUDE_" + The_Target_Type.ToUpper())) && Module1.Get_Ini(Node.Text, Ini_Key, "", The_Ini).ToUpper().Equals(Node.SubItems[1].Text.ToUpper(), StringComparison.OrdinalIgnoreCase))
                            {
                                // Found it, then remove it
                                Save_Data.Put_Ini(Node.Text, Ini_Key, null, The_Ini);
                            }
                        }
                        Node.Remove();
                    }
                }
                // The panel call gets the allow flag, task name, target type and the unmodified
                // target from The_Targets.
                Assigned_ListView.Items.Add(New_Node);
                if (System_RadioButton.Checked)
                {
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Add_Direct_Assignment(Add_Allow, New_Node.Text, The_Target_Type, Target);
                }
                else
                {
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Add_Direct_Assignment(Add_Allow, New_Node.Text, The_Target_Type, Target);
                }
            }
            // Sorts both lists so the new row falls into place; the task stays in
            // Not_Assigned_ListView and can be assigned again.
            Assigned_ListView.Sort();
            Not_Assigned_ListView.Sort();
            return true;
        }

        /// <summary>
        /// Closing raises FormClosing, which re-enables the main form.
        /// </summary>
        private void Cancel_Button_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Places the window 30 pixels below the main form's top when that form is visible, titles
        /// it by target type and lists the targets. Domain, OU and group titles read
        /// The_Targets[0], so Target must hold at least one entry before the form loads.
        /// </summary>
        private void Assign_Direct_form_Load(System.Object sender, System.EventArgs e)
        {
            Status_Label.Text = "";
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
            {
                this.Top = My.MyProject.Forms.SOLMEREN_Deploy_Form.Top + 30;
                this.Left = My.MyProject.Forms.SOLMEREN_Deploy_Form.Left;
            }
            // Setup the forms display
            switch (The_Target_Type ?? "")
            {
                // An empty or unmatched type matches no case and keeps the designer title.
                case var case1 when case1.Equals("Domain Name", StringComparison.OrdinalIgnoreCase):
                    {
                        // Domain
                        this.Text = "Assign Tasks to Domain: " + The_Targets[0];
                        break;
                    }

                case var case2 when case2.Equals("Domain Organizational Unit", StringComparison.OrdinalIgnoreCase):
                    {
                        // OU
                        this.Text = "Assign Tasks to Machine OU: " + The_Targets[0];
                        break;
                    }

                case var case3 when case3.Equals("Domain Group", StringComparison.OrdinalIgnoreCase):
                    {
                        // Domain
                        this.Text = "Assign Tasks to Windows Group:(Machine) " + The_Targets[0];
                        break;
                    }

                case var case4 when case4.Equals("Domain Group", StringComparison.OrdinalIgnoreCase):
                    {
                        // Domain
                        this.Text = "Assign Tasks to Windows Group (User): " + The_Targets[0];
                        break;
                    }
                // Computer and user titles name the single target or show only the count, such as
                // "Assign Tasks to 3 PC's: ".
                case var case5 when case5.Equals("PC_ComputerName", StringComparison.OrdinalIgnoreCase):
                    {
                        // Machine
                        if (The_Targets.Count == 1)
                        {
                            this.Text = "Assign Tasks to PC: " + The_Targets[0];
                        }
                        else
                        {
                            this.Text = "Assign Tasks to " + The_Targets.Count + " PC's: ";
                        }

                        break;
                    }

                case var case6 when case6.Equals("UserName", StringComparison.OrdinalIgnoreCase):
                    {
                        // User
                        if (The_Targets.Count == 1)
                        {
                            this.Text = "Assign Tasks to User: " + The_Targets[0];
                        }
                        else
                        {
                            this.Text = "Assign Tasks to " + The_Targets.Count + " Users: ";
                        }

                        break;
                    }
            }
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                // List Target
                string Target_Name = en.Current;
                Target_ListView.Items.Add(Target_Name);
            }
            // Making the form visible during Load lets it paint before Shown starts the slow task
            // load.
            this.Visible = true;
        }

        /// <summary>
        /// Loading in Shown rather than Load lets the window appear first, so the progress bar and
        /// status label are on screen while Load_Tasks runs.
        /// </summary>
        private void Assign_Direct_Form_Shown(System.Object sender, System.EventArgs e)
        {
            this.BringToFront();
            this.Focus();
            this.Refresh();
            Load_Tasks(System_RadioButton.Checked);
        }

        /// <summary>
        /// A task row counts when it is checked or selected. The loop variable is typed object
        /// because the item collection enumerates untyped, hence the late-bound Checked, Selected
        /// and Text reads.
        /// </summary>
        private void Assign_Allow_Add_Button_Click(System.Object sender, System.EventArgs e)
        {
            string Item_Text = "";
            this.Cursor = Cursors.WaitCursor;
            // Add Assignment
            foreach (var Node in Not_Assigned_ListView.Items)
            {
                if (Conversions.ToBoolean(Operators.OrObject(NewLateBinding.LateGet(Node, null, "checked", new object[] { }, null, null, null), NewLateBinding.LateGet(Node, null, "selected", new object[] { }, null, null, null))))
                {
                    Add_Direct_Assignment(true, (ListViewItem)Node);
                    Item_Text = Conversions.ToString(NewLateBinding.LateGet(Node, null, "text", new object[] { }, null, null, null));
                }
            }
            // Item_Text holds the last task added; FindItemWithText returns the first row whose
            // text begins with it, and the list scrolls to that row.
            if (Assigned_ListView.FindItemWithText(Item_Text) != null)
            {
                Assigned_ListView.EnsureVisible(Assigned_ListView.FindItemWithText(Item_Text).Index);
            }
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Same flow as the Allow handler but with false, so new rows are LightPink and sent to the
        /// panel as deny.
        /// </summary>
        private void Assign_Deny_Add_Button_Click(System.Object sender, System.EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            string Item_Text = "";
            // Add Un-Assignment
            foreach (var Node in Not_Assigned_ListView.Items)
            {
                if (Conversions.ToBoolean(Operators.OrObject(NewLateBinding.LateGet(Node, null, "checked", new object[] { }, null, null, null), NewLateBinding.LateGet(Node, null, "selected", new object[] { }, null, null, null))))
                {
                    Add_Direct_Assignment(false, (ListViewItem)Node);
                    Item_Text = Conversions.ToString(NewLateBinding.LateGet(Node, null, "text", new object[] { }, null, null, null));
                }
            }
            if (Assigned_ListView.FindItemWithText(Item_Text) != null)
            {
                Assigned_ListView.EnsureVisible(Assigned_ListView.FindItemWithText(Item_Text).Index);
            }
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Removes each checked or selected assigned row and deletes the ini keys behind it. Rows
        /// are read by late binding because the loop variable is typed object.
        /// </summary>
        private void Assign_Remove_Button_Click(System.Object sender, System.EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            string The_Ini;
            if (System_RadioButton.Checked)
            {
                The_Ini = Module1.System_Ini;
            }
            else
            {
                The_Ini = Module1.User_Ini;
            }
            // Remove Assignment
            foreach (var Node in Assigned_ListView.Items)
            {
                if (Conversions.ToBoolean(Operators.OrObject(NewLateBinding.LateGet(Node, null, "checked", new object[] { }, null, null, null), NewLateBinding.LateGet(Node, null, "selected", new object[] { }, null, null, null))))
                {
                    // Determine if Deny or Allow
                    string Flag = "";
                    // A LightGreen row maps to an include key and any other color to an exclude
                    // key. For type UserName a green row removes keys ending "_INCLUDE_UserName"
                    // whose value equals the row's target, compared in upper case.
                    System.Drawing.Color Row_Color = (System.Drawing.Color)NewLateBinding.LateGet(Node, null, "BackColor", new object[] { }, null, null, null);
                    var Allow_Color = System.Drawing.Color.LightGreen;
                    if (Row_Color == Allow_Color)
                    {
                        Flag = "_INCLUDE_" + The_Target_Type;
                    }
                    else
                    {
                        Flag = "_EXCLUDE_" + The_Target_Type;
                    }
                    // Remove all similar file-entries
                    StringCollection Ini_Keys = new StringCollection();
                    Module1.Get_Ini_Keys(Conversions.ToString(NewLateBinding.LateGet(Node, null, "Text", new object[] { }, null, null, null)), ref Ini_Keys, "", The_Ini);
                    StringEnumerator en = Ini_Keys.GetEnumerator();
                    while (en.MoveNext())
                    {
                        string Ini_Key = en.Current;
                        // The value comparison runs with text comparison set to true, on both
                        // sides upper-cased first.
                        if (Ini_Key.ToUpper().EndsWith(Flag.ToUpper()) && Operators.ConditionalCompareObjectEqual(Module1.Get_Ini(Conversions.ToString(NewLateBinding.LateGet(Node, null, "Text", new object[] { }, null, null, null)), Ini_Key, "", The_Ini).ToUpper(), NewLateBinding.LateGet(NewLateBinding.LateGet(NewLateBinding.LateGet(Node, null, "subitems", new object[] { 1 }, null, null, null), null, "text", new object[] { }, null, null, null), null, "toupper", new object[] { }, null, null, null), true))
                        {
                            // Found it, then remove it
                            Save_Data.Put_Ini(Conversions.ToString(NewLateBinding.LateGet(Node, null, "Text", new object[] { }, null, null, null)), Ini_Key, null, The_Ini);
                            // This will cause the list to update
                            if (System_RadioButton.Checked)
                            {
                                // The main form's panel reloads its assignment list after each
                                // deleted key, so one row with two matching keys triggers two
                                // reloads.
                                My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Assignments_Task();
                            }
                            else
                            {
                                My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Assignments_Task();
                            }
                        }
                    }
                    // The row is removed even when no ini key matched.
                    NewLateBinding.LateCall(Node, null, "remove", new object[] { }, null, null, null, true);
                }
            }
            this.Cursor = Cursors.Default;
        }


        /// <summary>
        /// Fires both when System_RadioButton is checked and when it is unchecked by a click on
        /// User. It points The_Ini at the matching ini, sets the global Module1.Flag_System_Task
        /// read by Task_Context_Assign_Click, renames the task column and reloads.
        /// </summary>
        private void System_RadioButton_CheckedChanged(System.Object sender, System.EventArgs e)
        {
            if (System_RadioButton.Checked)
            {
                this.The_Ini = Module1.System_Ini;
                Module1.Flag_System_Task = true;
                if (Not_Assigned_ListView.Columns.Count > 0)
                {
                    Not_Assigned_ListView.Columns[0].Text = "All System Tasks";
                }
            }
            else
            {
                this.The_Ini = Module1.User_Ini;
                Module1.Flag_System_Task = false;
                if (Not_Assigned_ListView.Columns.Count > 0)
                {
                    Not_Assigned_ListView.Columns[0].Text = "All User Tasks";
                }
            }
            // The_Targets is null until Target is assigned, so a radio change before then does not
            // load.
            if (The_Targets is object)
            {
                Load_Tasks(System_RadioButton.Checked);
            }        // Reload
        }

        /// <summary>
        /// Assign_Allow_Add_Button is anchored only to Top, so when GroupBox3 widens the button
        /// moves by half the growth and both lists widen with it.
        /// </summary>
        private void Assign_Direct_form_Resize(object sender, System.EventArgs e)
        {
            // Set dimensions of Assigned_ListView and Not_Assigned_ListView relative
            // to the position of Assign_Allow_Add_Button, then size the columns.
            Assigned_ListView.Width = this.Assign_Allow_Add_Button.Location.X - Assigned_ListView.Location.X - 3;
            // With the designer layout the button sits at X 264 and the list at X 6, giving a
            // width of 255. Column 0 is then round(255 / 3 * 2 - 21) = 149, column 1 is 255 - 149
            // - 21 = 85, and the single column on the right is 255 - 21 = 234.
            Not_Assigned_ListView.Width = Assigned_ListView.Width;
            Assigned_ListView.Columns[0].Width = (int)Math.Round(Assigned_ListView.Width / 3d * 2d - 21.0d);
            Assigned_ListView.Columns[1].Width = Assigned_ListView.Width - Assigned_ListView.Columns[0].Width - 21;
            Not_Assigned_ListView.Columns[0].Width = Not_Assigned_ListView.Width - 21;
        }

        /// <summary>
        /// Uses the assigned list if it has focus, otherwise the task list, and needs a focused
        /// item there, as FocusedItem.Text is read. It opens Task_Form non-modally in Add mode for
        /// the system or user ini and the task's production location.
        /// </summary>
        private void Task_Context_Add_Click(System.Object sender, System.EventArgs e)
        {
            ListView Task_Node;
            if (Assigned_ListView.Focused)
            {
                Task_Node = Assigned_ListView;
            }
            else
            {
                Task_Node = Not_Assigned_ListView;
            }
            Form F;
            if (System_RadioButton.Checked)
            {
                this.The_Ini = Module1.System_Ini;
                F = new Task_Form(true, Task_Form.Task_Action_Types.Add, Task_Node.FocusedItem.Text, Module1.System_Ini, Module1.Get_Task_Production_Location(System_RadioButton.Checked, Task_Node.FocusedItem.Text), this);
            }
            else
            {
                this.The_Ini = Module1.User_Ini;
                F = new Task_Form(false, Task_Form.Task_Action_Types.Add, Task_Node.FocusedItem.Text, Module1.User_Ini, Module1.Get_Task_Production_Location(System_RadioButton.Checked, Task_Node.FocusedItem.Text), this);
            }
            F.Visible = true;
            F.Select();
        }

        /// <summary>
        /// Same choice of list and ini as Add, but opens Task_Form in Modify mode and passes the
        /// The_Ini field just assigned.
        /// </summary>
        private void Task_Context_Edit_Click(System.Object sender, System.EventArgs e)
        {
            ListView Task_Node;
            if (Assigned_ListView.Focused)
            {
                Task_Node = Assigned_ListView;
            }
            else
            {
                Task_Node = Not_Assigned_ListView;
            }
            Form F;
            if (System_RadioButton.Checked)
            {
                this.The_Ini = Module1.System_Ini;
                F = new Task_Form(true, Task_Form.Task_Action_Types.Modify, Task_Node.FocusedItem.Text, The_Ini, Module1.Get_Task_Production_Location(System_RadioButton.Checked, Task_Node.FocusedItem.Text), this);
            }
            else
            {
                this.The_Ini = Module1.User_Ini;
                F = new Task_Form(false, Task_Form.Task_Action_Types.Modify, Task_Node.FocusedItem.Text, The_Ini, Module1.Get_Task_Production_Location(System_RadioButton.Checked, Task_Node.FocusedItem.Text), this);
            }
            F.Visible = true;
            F.Select();
        }

        /// <summary>
        /// Passes the targets and type 2 for system tasks or 3 for user tasks, the same codes this
        /// form's Target_Type maps to PC_ComputerName and UserName. It needs a selected row, as
        /// SelectedItems[0] is read.
        /// </summary>
        private void Task_Context_Redeploy_Click(System.Object sender, System.EventArgs e)
        {
            Redeploy_Form redeploy_Form = new Redeploy_Form();
            ListView Task_Node;
            if (Assigned_ListView.Focused)
            {
                Task_Node = Assigned_ListView;
            }
            else
            {
                Task_Node = Not_Assigned_ListView;
            }
            if (System_RadioButton.Checked)
            {
                redeploy_Form.Target = The_Targets;
                redeploy_Form.Target_Type = 2;
                redeploy_Form.Task_Name = Task_Node.SelectedItems[0].Text;
            }
            else
            {
                redeploy_Form.Target = The_Targets;
                redeploy_Form.Target_Type = 3;
                redeploy_Form.Task_Name = Task_Node.SelectedItems[0].Text;
            }
            redeploy_Form.Visible = true;
            redeploy_Form.Focus();
        }

        /// <summary>
        /// Copies the selected task name into both assignment panels' task selectors and selects
        /// the main form's tree node for system or user assignments. It then moves the main form 40
        /// pixels right and down from this window, enables it and brings it forward.
        /// </summary>
        private void Task_Context_Assign_Click(System.Object sender, System.EventArgs e)
        {
            ListView Task_Node;
            if (Assigned_ListView.Focused)
            {
                Task_Node = Assigned_ListView;
            }
            else
            {
                Task_Node = Not_Assigned_ListView;
            }
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = Task_Node.SelectedItems[0].Text;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = Task_Node.SelectedItems[0].Text;
            // Module1.Flag_System_Task is the global set by System_RadioButton_CheckedChanged, so
            // it follows this form's radio buttons unless other code has changed it.
            if (Module1.Flag_System_Task)
            {
                My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.SelectedNode = My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Nodes[2].Nodes["Assign_Systems"];
            }
            else
            {
                My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.SelectedNode = My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Nodes[2].Nodes["Assign_Users"];
            }
            My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Focus();
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Top = this.Top + 40;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Left = this.Left + 40;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = true;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.BringToFront();
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Focus();
        }

        /// <summary>
        /// Event handlers are attached before InitializeComponent, and the defaults leave
        /// The_Target_Type and The_Ini empty until Target_Type and the radio handler set them.
        /// </summary>
        public Assign_Direct_Form()
        {
            this.FormClosing += Direct_Assign_FormClosing;
            this.Load += Assign_Direct_form_Load;
            this.Shown += Assign_Direct_Form_Shown;
            this.Resize += Assign_Direct_form_Resize;
            this.Is_System = true;
            this.The_Target_Type = "";
            this.The_Ini = "";
            // This call is required by the designer.
            this.InitializeComponent();
        }


        #region Client_Tool_Event_Handlers

        // Client_Tool_Event_Handlers 
        private void Client_ToolStrip_Agent_Install_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Agent_Install_Button.Click                     
            StringEnumerator en = The_Targets.GetEnumerator();
            // Each toolbar handler runs its client action once per target, in collection order.
            // Status_Label is a property, so it is copied into a local for the ref parameter and
            // the local is written back afterwards.
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Agent_Install, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void Client_ToolStrip_Agent_Delete_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Agent_Delete_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Agent_Uninstall, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void Client_ToolStrip_Agent_Restart_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Agent_Restart_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Agent_Restart, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void Client_ToolStrip_User_Affinity_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_User_Affinity_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                // Is_System is passed here instead of true, so for user targets the affinity
                // action receives false.
                Clients.Initiate_Action(Is_System, Target, Clients.Client_Actions.Toggle_Affinity, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Remote_Control_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_Remote_Control_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Remote_Control, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_MS_Remote_Desktop_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_MS_Remote_Desktop_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Remote_Desktop, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Admin_Share_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_Admin_Share_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Admin_Share, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Registry_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_Registry_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Registry, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Computer_Management_Button_Click(System.Object sender, System.EventArgs e)
        {
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.MMC, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Computer_Remote_Command_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_Computer_Remote_Command_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Remote_Command, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_WOL_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_WOL_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.WOL, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Restart_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_Restart_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Reboot, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void System_Client_Shutdown_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles System_Client_Shutdown_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Shutdown, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        /// <summary>
        /// Opens a second direct assignment window for the same collection as computer targets; its
        /// Target setter normalizes the shared entries again.
        /// </summary>
        private void Client_ToolStrip_Assign_Direct_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Assign_Direct_Button.Click
            var Direct_Assign_Window = new Assign_Direct_Form();
            Direct_Assign_Window.Target = The_Targets;
            Direct_Assign_Window.Target_Type = 2;
            Direct_Assign_Window.Show();
        }

        /// <summary>
        /// Opens Redeploy_Form non-modally for every target with type code 2.
        /// </summary>
        private void Client_ToolStrip_Redeploy_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Redeploy_Button.Click
            var Redeploy_Assignment_Window = new Redeploy_Form();
            Redeploy_Assignment_Window.Target = The_Targets;
            Redeploy_Assignment_Window.Target_Type = 2;
            Redeploy_Assignment_Window.Show();
        }

        private void Client_ToolStrip_Copy_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Copy_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Copy, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void Client_ToolStrip_Paste_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Paste_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Paste, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        private void Client_ToolStrip_Log_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Log_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                Label The_Status_Label = Status_Label;
                Clients.Initiate_Action(true, Target, Clients.Client_Actions.Log, ref The_Status_Label);
                Status_Label = The_Status_Label;
            }
        }

        /// <summary>
        /// For each target, computer types open a Class_Inventory window using the button type from
        /// user settings. User types start a background thread running DO_User_Info, and the other
        /// types do nothing.
        /// </summary>
        private void Client_ToolStrip_Inventory_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Handles Client_ToolStrip_Inventory_Button.Click
            StringEnumerator en = The_Targets.GetEnumerator();
            while (en.MoveNext())
            {
                string Target = en.Current;
                switch (The_Target_Type ?? "")
                {
                    case var @case when(((@case.Equals("Domain Name", StringComparison.OrdinalIgnoreCase) || @case.Equals("Domain Organizational Unit", StringComparison.OrdinalIgnoreCase)) || @case.Equals("Domain Group", StringComparison.OrdinalIgnoreCase))):
                        {
                            // Unsupported for now
                            break;
                        }

                    case var case1 when case1.Equals("PC_ComputerName", StringComparison.OrdinalIgnoreCase):
                        {
                            // Machine
                            new Class_Inventory(Target, (Class_Inventory.Button_Types)Module1.User_Settings.Systems_Inventory_Button).Show();
                            break;
                        }

                    case var case2 when case2.Equals("UserName", StringComparison.OrdinalIgnoreCase):
                        {
                            // User
                            Clients.Client_Actions_Class Client_Actions = new Clients.Client_Actions_Class();
                            var Client_Thread = new Thread(Client_Actions.DO_User_Info);
                            // The_Client must be set before Start, since the thread reads the
                            // Client_Actions_Class instance it was built from.
                            Client_Actions.The_Client = Target;
                            {
                                var withBlock = Client_Thread;
                                // IsBackground means a running query does not keep the process
                                // alive once the main window closes.
                                withBlock.TrySetApartmentState(ApartmentState.STA);
                                // Must be STAThread for WMI Queries                     
                                withBlock.IsBackground = true;
                                withBlock.Start();
                            }
                            break;
                        }

                    case var case3 when case3.Equals("Domain OU (User)", StringComparison.OrdinalIgnoreCase):
                        {
                            // Unsupported for now
                            break;
                        }

                    case var case4 when case4.Equals("Domain Group", StringComparison.OrdinalIgnoreCase):
                        {
                            // Unsupported for now
                            break;
                        }
                }
            }
        }

        #endregion

        /// <summary>
        /// Same type dispatch as the inventory button, but only for the clicked target.
        /// HoverSelection selects items under the mouse, and the count check skips clicks that
        /// leave nothing selected.
        /// </summary>
        private void Target_ListView_Click(object sender, System.EventArgs e)
        {
            // Handles Target_ListView.Click
            if (Target_ListView.SelectedItems.Count > 0)
            {
                switch (The_Target_Type ?? "")
                {
                    case var @case when(((@case.Equals("Domain Name", StringComparison.OrdinalIgnoreCase) || @case.Equals("Domain Organizational Unit", StringComparison.OrdinalIgnoreCase)) || @case.Equals("Domain Group", StringComparison.OrdinalIgnoreCase))):
                        {
                            // Unsupported for now
                            break;
                        }

                    case var case1 when case1.Equals("PC_ComputerName", StringComparison.OrdinalIgnoreCase):
                        {
                            // Machine
                            new Class_Inventory(Target_ListView.SelectedItems[0].Text, (Class_Inventory.Button_Types)Module1.User_Settings.Systems_Inventory_Button).Show();
                            break;
                        }

                    case var case2 when case2.Equals("UserName", StringComparison.OrdinalIgnoreCase):
                        {
                            // User
                            Clients.Client_Actions_Class Client_Actions = new Clients.Client_Actions_Class();
                            var Client_Thread = new Thread(Client_Actions.DO_User_Info);
                            Client_Actions.The_Client = Target_ListView.SelectedItems[0].Text;
                            {
                                var withBlock = Client_Thread;
                                withBlock.TrySetApartmentState(ApartmentState.STA);
                                // Must be STAThread for WMI Queries                     
                                withBlock.IsBackground = true;
                                withBlock.Start();
                            }
                            break;
                        }

                    case var case3 when case3.Equals("Domain OU (User)", StringComparison.OrdinalIgnoreCase):
                        {
                            // Unsupported for now
                            break;
                        }

                    case var case4 when case4.Equals("Domain Group", StringComparison.OrdinalIgnoreCase):
                        {
                            // Unsupported for now
                            break;
                        }
                }
            }
        }
    }
}
