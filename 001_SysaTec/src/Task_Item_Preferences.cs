/*
 * Hosts a pair of task-item settings controls, one on a system tab and one on a user tab, and lets
 * the user pick a task and task item before saving or deleting that item's settings. Load chooses
 * the captions and the control type from The_Content, positions the form beside a visible main
 * form, disables the calling form and fills the task list. Choosing a task rebuilds the task-item
 * list from the ini data, and choosing an item pushes both tabs' selections into both controls and
 * reloads them. Flag_System_Task is the shared state that decides which tab's control Apply and
 * Delete act on; TabControl_Load sets it from the selected tab. Closing the form re-enables the
 * calling form.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    public partial class Task_Item_Preferences : Form
    {
        // Constructors


        public Task_Item_Preferences(Content_Types Content, string Task, string Task_Item, System.Windows.Forms.Form Form)
        {
            // Load and FormClosing are hooked here, before InitializeComponent, so the handlers
            // are in place before the form is shown; the control handlers are wired by the
            // designer property setters.
            Load += User_Info_Class_Load;
            FormClosing += Task_Item_User_Exp_FormClosing;

            // Initialise Local working variables
            Flag_System_Task = true;
            The_Task = null;
            The_Task_Item = null;

            // Initialise
            The_Content = Content;
            // This task and task item are the preselected values, and the lists below keep them
            // even when the main form no longer lists them.
            The_Task = Task;
            The_Task_Item = Task_Item;
            // Load may replace this with whichever main form is visible; it is disabled during
            // Load and re-enabled on close.
            The_CallingForm = Form;

            // Required for Windows Form Designer support
            InitializeComponent();
        }

        // Local working variables

        public bool Flag_System_Task;          // If false then USER Ini must be passed
        /// <summary>
        /// Picks the captions and control type in Load; the switch there has cases for eMail,
        /// User_Experience and Windows.
        /// </summary>
        private Content_Types The_Content;
        private string The_Task;
        private string The_Task_Item;
        private System.Windows.Forms.Form The_CallingForm;
        /// <summary>
        /// Both content objects are typed as object, so every member access below is late-bound
        /// through NewLateBinding and is resolved by name only at run time; a missing member throws
        /// MissingMemberException.
        /// </summary>
        private object System_Info_Content;
        private object User_Info_Content;
        public enum Content_Types
        {
            SMTP = 0,
            eMail = 1,
            User_Experience = 2,
            Windows = 3
        }



        // 
        // INITIALISE FORM
        // 

        private void User_Info_Class_Load(object sender, EventArgs e)
        {
            // Delete stays disabled until a selected item reports Data_Exist or a save succeeds.
            Delete_Button.Enabled = false;

            switch (The_Content)
            {
                case Content_Types.eMail:
                    {
                        Text = "SOLMEREN-Deploy    eMail setup";
                        Header_Label.Text = "eMail settings";
                        SubHeader_Label.Text = "Define when clients must send notification eMails" + Constants.vbCr + " ";
                        // Two separate instances are created so the system tab and the user tab
                        // each keep their own control and data.
                        System_Info_Content = new Mail_Control();
                        User_Info_Content = new Mail_Control();
                        break;
                    }

                case Content_Types.User_Experience:
                    {
                        Text = "SOLMEREN-Deploy    End User Experience";
                        Header_Label.Text = "End User Experience";
                        SubHeader_Label.Text = "What the end user will see when SOLMEREN-Deploy is idle, or during deployments" + Constants.vbCr + "Control behaveure of the taskbar icon";
                        System_Info_Content = new User_Exp_Control();
                        User_Info_Content = new User_Exp_Control();
                        break;
                    }

                case Content_Types.Windows:
                    {
                        Text = "SOLMEREN-Deploy    Maintanance Windows";
                        Header_Label.Text = "Maintanance Windows";
                        SubHeader_Label.Text = "ReScans are repeated in the maintanance windows defined here";
                        System_Info_Content = new Maint_Window_Control();
                        User_Info_Content = new Maint_Window_Control();
                        break;
                    }
            }


            // Position
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
                The_CallingForm = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            // Checked after the main form, so when both forms are visible, Task_Details_Form is
            // the one used for position and disabling.
            if (My.MyProject.Forms.Task_Details_Form.Visible)
                The_CallingForm = My.MyProject.Forms.Task_Details_Form;
            // Checked arithmetic, so an overflowing Top throws OverflowException instead of
            // wrapping.
            Top = checked(The_CallingForm.Top + 30);
            Left = The_CallingForm.Left;

            // The tab height is the system control's height plus 40 plus both group box heights;
            // with the designer's 55 px boxes and a control 200 px high, that gives 200+40+55+55 =
            // 350. The user tab uses the same size.
            System_User_TabControl.Height = Conversions.ToInteger(Operators.AddObject(Operators.AddObject(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] {}, null, null, null), 40), System_Task_GroupBox.Height), System_Task_Item_GroupBox.Height));
            // The form height adds 215 instead of 40, which leaves room for the header and
            // buttons; with the same numbers it is 200+215+110 = 525.
            Height = Conversions.ToInteger(Operators.AddObject(Operators.AddObject(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] {}, null, null, null), 215), System_Task_GroupBox.Height), System_Task_Item_GroupBox.Height));
            // Keeps the calling form from being used while this form is open;
            // Task_Item_User_Exp_FormClosing undoes it.
            The_CallingForm.Enabled = false;

            NewLateBinding.LateSet(System_Info_Content, null, "Parent", new object[] { TabPage1 }, null, null);
            NewLateBinding.LateSet(System_Info_Content, null, "Left", new object[] { System_Task_Item_GroupBox.Left }, null, null);
            // Places the control 3 px below the Task Item group box; with the designer values that
            // is 60+55+3 = 118.
            NewLateBinding.LateSet(System_Info_Content, null, "Top", new object[] { checked(System_Task_Item_GroupBox.Top + System_Task_Item_GroupBox.Height + 3) }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Parent", new object[] { TabPage2 }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Left", new object[] { User_Task_Item_GroupBox.Left }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Top", new object[] { checked(User_Task_Item_GroupBox.Top + User_Task_Item_GroupBox.Height + 3) }, null, null);

            // Load DEFAULT
            if (Flag_System_Task)
            {
                System_User_TabControl.SelectTab(0);
                System_Select_Task.Text = The_Task;
                System_Select_Task_Item.Text = The_Task_Item;
                NewLateBinding.LateCall(System_Info_Content, null, "Select", new object[] {}, null, null, null, true);
            }
            else
            {
                System_User_TabControl.SelectTab(1);
                User_Select_Task.Text = The_Task;
                User_Select_Task_Item.Text = The_Task_Item;
                NewLateBinding.LateCall(User_Info_Content, null, "Select", new object[] {}, null, null, null, true);
            }
            // TabControl_Load recomputes Flag_System_Task from the selected tab and rebuilds the
            // lists.
            TabControl_Load();
        }



        // 
        // LOAD MAIN LISTS
        // 

        public void TabControl_Load()
        {
            // Clear
            System_Select_Task.Items.Clear();
            // Both tabs' combos and both controls are cleared and disabled; only the active tab is
            // refilled below.
            System_Select_Task_Item.Items.Clear();
            System_Select_Task.Enabled = false;
            System_Select_Task_Item.Enabled = false;
            User_Select_Task.Items.Clear();
            User_Select_Task_Item.Items.Clear();
            User_Select_Task.Enabled = false;
            User_Select_Task_Item.Enabled = false;
            // The controls stay disabled until a task item is chosen and
            // Select_Task_Item_SelectedvalueChanged enables them.
            NewLateBinding.LateSet(System_Info_Content, null, "Enabled", new object[] { false }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Enabled", new object[] { false }, null, null);
            // Tab index 0 means system tasks; any other index is treated as user tasks.
            Flag_System_Task = System_User_TabControl.SelectedIndex == 0;
            if (Flag_System_Task)
            {

                // Populate task selection
                foreach (ListViewItem Item in My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView.Items)
                    System_Select_Task.Items.Add(Item.Text);

                // Always display this data even if the task has been deleted
                if (System_Select_Task.Items.IndexOf(The_Task) == -1)
                    System_Select_Task.Items.Add(The_Task);

                // Enable
                if (System_Select_Task.Items.Count > 0)
                    System_Select_Task.Enabled = true;

                // Select current
                if (System_Select_Task.Items.IndexOf(The_Task) != -1)
                {
                    // Selecting an item in the drop-down raises SelectedValueChanged, which runs
                    // Select_Task_SelectedValueChanged to fill the task-item list.
                    System_Select_Task.Text = The_Task;
                }
                else if (System_Select_Task.Items.Count > 0)
                    System_Select_Task.SelectedIndex = 0;

            }
            else
            {

                // Populate task selection
                foreach (ListViewItem Item in My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel.Task_ListView.Items)
                    User_Select_Task.Items.Add(Item.Text);

                // Always display this data even if the task has been deleted
                if (User_Select_Task.Items.IndexOf(The_Task) == -1)
                    User_Select_Task.Items.Add(The_Task);

                // Enable
                if (User_Select_Task.Items.Count > 0)
                    User_Select_Task.Enabled = true;

                // Select current
                if (User_Select_Task.Items.IndexOf(The_Task) != -1)
                {
                    // As on the system tab, this selection triggers the task-item refill.
                    User_Select_Task.Text = The_Task;
                }
                else if (User_Select_Task.Items.Count > 0)
                    User_Select_Task.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Each tab switch rebuilds the lists for the newly active tab.
        /// </summary>
        private void System_User_TabControl_SelectedIndexChanged(object sender, EventArgs e)
        {
            TabControl_Load();
        }

        /// <summary>
        /// Both task combos route here, and the active tab is decided by Flag_System_Task rather
        /// than by the sender.
        /// </summary>
        private void Select_Task_SelectedValueChanged()
        {
            // Clear List Classes
            Task_Items_ListView.Items.Clear();
            System_Select_Task_Item.Enabled = false;
            System_Select_Task_Item.Items.Clear();
            User_Select_Task_Item.Enabled = false;
            User_Select_Task_Item.Items.Clear();
            NewLateBinding.LateSet(System_Info_Content, null, "Enabled", new object[] { false }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Enabled", new object[] { false }, null, null);

            // Populate new list
            string Ini_Name;
            // Picks the ini file for the active tab, reselects that tab and calls Select on its
            // control.
            if (Flag_System_Task)
            {
                System_User_TabControl.SelectTab(0);
                Ini_Name = Module1.System_Ini;
                NewLateBinding.LateCall(System_Info_Content, null, "Select", new object[] {}, null, null, null, true);
            }
            else
            {
                System_User_TabControl.SelectTab(1);
                Ini_Name = Module1.User_Ini;
                NewLateBinding.LateCall(User_Info_Content, null, "Select", new object[] {}, null, null, null, true);
            }
            // The task name comes from the active tab's combo; each returned full name yields one
            // list entry.
            foreach (string Full_Name in Module1.Get_All_Task_Items(Ini_Name, Flag_System_Task ? System_Select_Task.Text : User_Select_Task.Text))
            {
                // The item id is the text after the last underscore, so "Task_Item_7" gives "7"; a
                // name with no underscore gives LastIndexOf of -1, so the whole string is kept.
                string Item_Name = Full_Name.Substring(checked(Full_Name.LastIndexOf("_") + 1));
                var Task_ListView_Item = new ListViewItem(Item_Name);
                if (Flag_System_Task)
                {
                    // The display name is read from the "_SubTask_Name_" key for this id, with
                    // "Error" as the default.
                    Task_ListView_Item.SubItems.Add(Module1.Get_Ini(System_Select_Task.Text, "_SubTask_Name_" + Item_Name, "Error", Ini_Name));
                }
                else
                {
                    Task_ListView_Item.SubItems.Add(Module1.Get_Ini(User_Select_Task.Text, "_SubTask_Name_" + Item_Name, "Error", Ini_Name));
                }
                Task_Items_ListView.Items.Add(Task_ListView_Item);
            }
            // Ensure the list is alphabetical
            Task_Items_ListView.Visible = true;
            // The hidden ListView sorts ascending on its first column, which holds the id text, so
            // ids compare as strings: "10" comes before "2".
            Task_Items_ListView.Sort();
            Task_Items_ListView.Visible = false;
            foreach (ListViewItem Item in Task_Items_ListView.Items)
            {
                if (Flag_System_Task)
                {
                    // SubItems[1] is the display name, added in the loop above, so the combo lists
                    // names in id order.
                    System_Select_Task_Item.Items.Add(Item.SubItems[1].Text);
                }
                else
                {
                    User_Select_Task_Item.Items.Add(Item.SubItems[1].Text);
                }
            }
            // Always ensure that we have at least displayed the last settings
            if (Flag_System_Task)
            {
                // The saved item is only re-added when the current task matches the passed-in
                // task; ToUpper plus the ignore-case flag makes the match case-insensitive.
                if (Operators.CompareString(System_Select_Task.Text.ToUpper(), The_Task.ToUpper(), true) == 0 && System_Select_Task_Item.Items.IndexOf(The_Task_Item) == -1)
                    System_Select_Task_Item.Items.Add(The_Task_Item);
            }
            else if (Operators.CompareString(User_Select_Task.Text.ToUpper(), The_Task.ToUpper(), true) == 0 && User_Select_Task_Item.Items.IndexOf(The_Task_Item) == -1)
                User_Select_Task_Item.Items.Add(The_Task_Item);
            // Enable the list
            if (System_Select_Task_Item.Items.Count > 0)
                System_Select_Task_Item.Enabled = true;
            // Both checks run whatever the tab; the inactive tab's list was cleared above, so it
            // stays disabled.
            if (User_Select_Task_Item.Items.Count > 0)
                User_Select_Task_Item.Enabled = true;

            // Set the selected task item ui
            if (System_Select_Task_Item.Items.IndexOf(The_Task_Item) != -1)
            {
                // Selecting the item raises the item handler, which loads the control data for it.
                System_Select_Task_Item.Text = The_Task_Item;
            }
            else if (System_Select_Task_Item.Items.Count > 0)
                System_Select_Task_Item.SelectedIndex = 0;

            // The inactive tab's list is empty, so neither branch changes it.
            if (User_Select_Task_Item.Items.IndexOf(The_Task_Item) != -1)
            {
                User_Select_Task_Item.Text = The_Task_Item;
            }
            else if (User_Select_Task_Item.Items.Count > 0)
                User_Select_Task_Item.SelectedIndex = 0;
        }

        /// <summary>
        /// Both item combos route here. Both controls get their tab's task and item, are reloaded
        /// and enabled, whatever tab is active.
        /// </summary>
        private void Select_Task_Item_SelectedvalueChanged()
        {
            NewLateBinding.LateSet(System_Info_Content, null, "Flag_System_Task", new object[] { true }, null, null);
            NewLateBinding.LateSet(System_Info_Content, null, "The_Task", new object[] { System_Select_Task.Text }, null, null);
            NewLateBinding.LateSet(System_Info_Content, null, "The_Task_Item", new object[] { System_Select_Task_Item.Text }, null, null);
            // The_System and The_User are set to null on each control before Load_Data runs.
            NewLateBinding.LateSet(System_Info_Content, null, "The_System", new object[] { null }, null, null);
            NewLateBinding.LateSet(System_Info_Content, null, "The_User", new object[] { null }, null, null);
            NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] {}, null, null, null, true);
            NewLateBinding.LateSet(System_Info_Content, null, "Enabled", new object[] { true }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Flag_System_Task", new object[] { false }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "The_Task", new object[] { User_Select_Task.Text }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "The_Task_Item", new object[] { User_Select_Task_Item.Text }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "The_System", new object[] { null }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "The_User", new object[] { null }, null, null);
            NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] {}, null, null, null, true);
            NewLateBinding.LateSet(User_Info_Content, null, "Enabled", new object[] { true }, null, null);
            if (Flag_System_Task)
            {
                // Delete is enabled only if the active tab's control reports Data_Exist after
                // loading.
                Delete_Button.Enabled = Conversions.ToBoolean(NewLateBinding.LateGet(System_Info_Content, null, "Data_Exist", new object[] {}, null, null, null));
            }
            else
            {
                Delete_Button.Enabled = Conversions.ToBoolean(NewLateBinding.LateGet(User_Info_Content, null, "Data_Exist", new object[] {}, null, null, null));
            }
        }

        private void Exit_Button_Click(object sender, EventArgs e)
        {
            // Closing raises FormClosing, which re-enables the calling form; this button is also
            // the CancelButton, so Escape does the same.
            Close();
        }

        /// <summary>
        /// Saving is allowed only when the license type is not STD; otherwise the License form is
        /// shown and nothing is saved.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            // Save detail in ini
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type != Preferences_Class.License_Types.STD)
            {
                if (Flag_System_Task)
                {
                    // Save_Data's late-bound result is negated with Operators.NotObject; on false,
                    // the message names the target ini and the method returns, leaving Delete as
                    // it was.
                    if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(System_Info_Content, null, "Save_Data", new object[] {}, null, null, null))))
                    {
                        Interaction.MsgBox("Error saving user experience data to: " + Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, System_Select_Task.Text, System_Select_Task_Item.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                        return;
                    }

                    // After a successful save there is data to delete, so Delete is enabled and
                    // the control is reloaded from the saved data.
                    Delete_Button.Enabled = true;
                    NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] {}, null, null, null, true);
                }
                else
                {
                    // Same as the system branch, but it uses the user control and the user combos.
                    if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(User_Info_Content, null, "Save_Data", new object[] {}, null, null, null))))
                    {
                        Interaction.MsgBox("Error saving user experience data to: " + Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, User_Select_Task.Text, User_Select_Task_Item.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                        return;
                    }

                    Delete_Button.Enabled = true;
                    NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] {}, null, null, null, true);
                }
            }
            else
            {
                // Shown instead of saving for the STD license type.
                My.MyProject.Forms.License.Visible = true;
            }
        }

        private void Delete_Button_Click(object sender, EventArgs e)
        {
            // Acts only on the control of the active tab, chosen by Flag_System_Task.
            if (Flag_System_Task)
            {
                // Delete settings
                if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(System_Info_Content, null, "Delete", new object[] {}, null, null, null))))
                {
                    // A false result from Delete shows the ini path and returns, leaving Delete
                    // enabled.
                    Interaction.MsgBox("Error deleting user mail data from: " + Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, System_Select_Task.Text, System_Select_Task_Item.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                    return;
                }

                // Reload data
                NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] {}, null, null, null, true);
                // Once the settings are removed and reloaded there is nothing left to delete, so
                // the button is disabled.
                Delete_Button.Enabled = false;
            }
            else
            {
                // Delete settings
                if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(User_Info_Content, null, "Delete", new object[] {}, null, null, null))))
                {
                    // Same as the system branch, but it uses the user combos to build the ini path
                    // in the message.
                    Interaction.MsgBox("Error deleting user mail data from: " + Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, User_Select_Task.Text, User_Select_Task_Item.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                    return;
                }

                // Reload data
                NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] {}, null, null, null, true);
                // Disabled again after a successful delete on the user tab.
                Delete_Button.Enabled = false;
            }
        }

        private void Task_Item_User_Exp_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Runs on every close, including Exit and Escape, so the form disabled in Load is
            // always re-enabled.
            The_CallingForm.Enabled = true;
        }

        private void System_Select_Task_Item_SelectedValueChanged(object sender, EventArgs e)
        {
            // The system item combo shares its handler with the user item combo.
            Select_Task_Item_SelectedvalueChanged();
        }

        private void System_Select_Task_SelectedValueChanged(object sender, EventArgs e)
        {
            // The system task combo shares its refill logic with the user task combo.
            Select_Task_SelectedValueChanged();
        }

        private void User_Select_Task_Item_SelectedValueChanged(object sender, EventArgs e)
        {
            // The user item combo routes to the same shared method as the system item combo.
            Select_Task_Item_SelectedvalueChanged();
        }

        private void User_Select_Task_SelectedValueChanged(object sender, EventArgs e)
        {
            // The user task combo routes to the same shared refill as the system task combo.
            Select_Task_SelectedValueChanged();
        }
    }
}
