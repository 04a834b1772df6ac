/*
 * Dialog that edits per-task settings on two tabs, one for system tasks and one for user tasks,
 * hosting one content control per tab of the kind chosen by Content_Types. The constructor stores
 * the content kind, the task name and the calling form. The Load handler builds both content
 * controls, sizes the dialog, disables the calling form, picks the starting tab and fills the task
 * list through TabControl_Load. Picking a task passes its name to the active tab's content control
 * and reloads it, while Apply and Delete call Save_Data or Delete on that control and then reload
 * it. Every call into a content control is late-bound by member name, so those controls must
 * expose Select, Load_Data, Save_Data, Delete, Data_Exist and the task properties, or the call
 * fails at run time.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace SysaTec
{
    [DesignerGenerated()]
    public class Task_Preferences : Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes base.Dispose run even if disposing the component container
            // throws.
            try
            {
                // The container is only disposed on an explicit Dispose call, not from a
                // finalizer, and only if InitializeComponent has created it.
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(Task_Preferences));
            SubHeader_Label = new Label();
            Header_Label = new Label();
            ToolTip = new ToolTip(components);
            Exit_Button = new Button();
            Exit_Button.Click += new EventHandler(Exit_Button_Click);
            Apply_Button = new Button();
            Apply_Button.Click += new EventHandler(Apply_Button_Click);
            Delete_Button = new Button();
            Delete_Button.Click += new EventHandler(Delete_Button_Click);
            System_User_TabControl = new TabControl();
            System_User_TabControl.SelectedIndexChanged += new EventHandler(System_User_TabControl_SelectedIndexChanged);
            TabPage1 = new TabPage();
            System_Task_GroupBox = new GroupBox();
            System_Select_Task = new ComboBox();
            System_Select_Task.SelectedValueChanged += new EventHandler(Select_Task_SelectedValueChanged);
            TabPage2 = new TabPage();
            User_Task_GroupBox = new GroupBox();
            User_Select_Task = new ComboBox();
            User_Select_Task.SelectedValueChanged += new EventHandler(Select_Task_SelectedValueChanged);
            System_User_TabControl.SuspendLayout();
            TabPage1.SuspendLayout();
            System_Task_GroupBox.SuspendLayout();
            TabPage2.SuspendLayout();
            User_Task_GroupBox.SuspendLayout();
            SuspendLayout();
            // 
            // SubHeader_Label
            // 
            SubHeader_Label.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            SubHeader_Label.FlatStyle = FlatStyle.Flat;
            SubHeader_Label.Location = new Point(12, 37);
            SubHeader_Label.Name = "SubHeader_Label";
            SubHeader_Label.Size = new Size(567, 26);
            SubHeader_Label.TabIndex = 52;
            SubHeader_Label.Text = "What the end user will see when SOLMEREN-Deploy is idle or working" + "\r\n" + "Control behaveure of the taskbar icon and balloon";
            // 
            // Header_Label
            // 
            Header_Label.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Header_Label.BackColor = SystemColors.GradientActiveCaption;
            Header_Label.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Header_Label.Location = new Point(12, 2);
            Header_Label.Name = "Header_Label";
            Header_Label.Size = new Size(567, 25);
            Header_Label.TabIndex = 51;
            Header_Label.Text = "End User Experience";
            Header_Label.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Exit_Button
            // 
            Exit_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Exit_Button.DialogResult = DialogResult.Cancel;
            Exit_Button.Location = new Point(504, 464);
            Exit_Button.Name = "Exit_Button";
            Exit_Button.Size = new Size(75, 23);
            Exit_Button.TabIndex = 102;
            Exit_Button.Text = "Exit";
            Exit_Button.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            Apply_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Apply_Button.Location = new Point(423, 464);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new Size(75, 23);
            Apply_Button.TabIndex = 101;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Delete_Button
            // 
            Delete_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Delete_Button.Enabled = false;
            Delete_Button.Location = new Point(342, 464);
            Delete_Button.Name = "Delete_Button";
            Delete_Button.Size = new Size(75, 23);
            Delete_Button.TabIndex = 100;
            Delete_Button.Text = "Delete";
            Delete_Button.UseVisualStyleBackColor = true;
            // 
            // System_User_TabControl
            // 
            System_User_TabControl.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            System_User_TabControl.Controls.Add(TabPage1);
            System_User_TabControl.Controls.Add(TabPage2);
            System_User_TabControl.Location = new Point(12, 77);
            System_User_TabControl.Name = "System_User_TabControl";
            System_User_TabControl.SelectedIndex = 0;
            System_User_TabControl.Size = new Size(567, 380);
            System_User_TabControl.TabIndex = 107;
            // 
            // TabPage1
            // 
            TabPage1.BackColor = SystemColors.Control;
            TabPage1.Controls.Add(System_Task_GroupBox);
            TabPage1.Location = new Point(4, 22);
            TabPage1.Name = "TabPage1";
            TabPage1.Padding = new Padding(3);
            TabPage1.Size = new Size(559, 354);
            TabPage1.TabIndex = 0;
            TabPage1.Text = "System Tasks";
            // 
            // System_Task_GroupBox
            // 
            System_Task_GroupBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            System_Task_GroupBox.BackColor = Color.White;
            System_Task_GroupBox.Controls.Add(System_Select_Task);
            System_Task_GroupBox.Location = new Point(3, 6);
            System_Task_GroupBox.Name = "System_Task_GroupBox";
            System_Task_GroupBox.Size = new Size(553, 55);
            System_Task_GroupBox.TabIndex = 59;
            System_Task_GroupBox.TabStop = false;
            System_Task_GroupBox.Text = "Task";
            // 
            // System_Select_Task
            // 
            System_Select_Task.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            System_Select_Task.DropDownStyle = ComboBoxStyle.DropDownList;
            System_Select_Task.FormattingEnabled = true;
            System_Select_Task.Location = new Point(7, 19);
            System_Select_Task.Name = "System_Select_Task";
            System_Select_Task.Size = new Size(534, 21);
            System_Select_Task.Sorted = true;
            System_Select_Task.TabIndex = 2;
            // 
            // TabPage2
            // 
            TabPage2.BackColor = SystemColors.Control;
            TabPage2.Controls.Add(User_Task_GroupBox);
            TabPage2.Location = new Point(4, 22);
            TabPage2.Name = "TabPage2";
            TabPage2.Padding = new Padding(3);
            TabPage2.Size = new Size(559, 354);
            TabPage2.TabIndex = 1;
            TabPage2.Text = "User Tasks";
            // 
            // User_Task_GroupBox
            // 
            User_Task_GroupBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            User_Task_GroupBox.BackColor = Color.White;
            User_Task_GroupBox.Controls.Add(User_Select_Task);
            User_Task_GroupBox.Location = new Point(3, 6);
            User_Task_GroupBox.Name = "User_Task_GroupBox";
            User_Task_GroupBox.Size = new Size(553, 55);
            User_Task_GroupBox.TabIndex = 59;
            User_Task_GroupBox.TabStop = false;
            User_Task_GroupBox.Text = "Task";
            // 
            // User_Select_Task
            // 
            User_Select_Task.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            User_Select_Task.DropDownStyle = ComboBoxStyle.DropDownList;
            User_Select_Task.FormattingEnabled = true;
            User_Select_Task.Location = new Point(7, 19);
            User_Select_Task.Name = "User_Select_Task";
            User_Select_Task.Size = new Size(534, 21);
            User_Select_Task.Sorted = true;
            User_Select_Task.TabIndex = 2;
            // 
            // Task_Preferences
            // 
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = Exit_Button;
            ClientSize = new Size(591, 490);
            Controls.Add(System_User_TabControl);
            Controls.Add(Delete_Button);
            Controls.Add(SubHeader_Label);
            Controls.Add(Header_Label);
            Controls.Add(Exit_Button);
            Controls.Add(Apply_Button);
            Icon = (Icon)resources.GetObject("$this.Icon");
            Name = "Task_Preferences";
            Text = "SOLMEREN-Deploy    End User Experience";
            System_User_TabControl.ResumeLayout(false);
            TabPage1.ResumeLayout(false);
            System_Task_GroupBox.ResumeLayout(false);
            TabPage2.ResumeLayout(false);
            User_Task_GroupBox.ResumeLayout(false);
            ResumeLayout(false);
        }

        internal virtual Label SubHeader_Label { get; set; }

        internal virtual Label Header_Label { get; set; }

        /// <summary>
        /// The tooltip is created with the components container, so Dispose releases it along with
        /// the container.
        /// </summary>
        internal virtual ToolTip ToolTip { get; set; }

        internal virtual Button Exit_Button { get; set; }

        internal virtual Button Apply_Button { get; set; }

        internal virtual Button Delete_Button { get; set; }

        internal virtual TabControl System_User_TabControl { get; set; }

        internal virtual TabPage TabPage1 { get; set; }

        internal virtual TabPage TabPage2 { get; set; }

        internal virtual GroupBox System_Task_GroupBox { get; set; }

        internal virtual ComboBox System_Select_Task { get; set; }

        internal virtual GroupBox User_Task_GroupBox { get; set; }

        internal virtual ComboBox User_Select_Task { get; set; }
        /// <summary>
        /// True opens the dialog on the system-task tab and false on the user-task tab; the handlers
        /// then act on the tab shown. It defaults to true.
        /// </summary>
        public bool Flag_System_Task = true;
        /// <summary>
        /// Selects which content control type the Load handler builds and which title and header
        /// texts it shows.
        /// </summary>
        private Content_Types The_Content;
        /// <summary>
        /// Declared as object, so every member used on it is resolved by name at run time. This
        /// instance sits on TabPage1, the system-task tab.
        /// </summary>
        private object System_Info_Content;
        /// <summary>
        /// Second instance of the same control type, placed on TabPage2 for the user-task tab.
        /// </summary>
        private object User_Info_Content;
        /// <summary>
        /// Task name to preselect; TabControl_Load adds it to the list if no task view contains it.
        /// </summary>
        private string The_Task = null;
        /// <summary>
        /// Disabled while this dialog is open and enabled again in FormClosed; the Load handler may
        /// swap it for the main form.
        /// </summary>
        private Form The_CallingForm;



        /// <summary>
        /// The handlers are attached before InitializeComponent, but Load only fires when the form
        /// is shown, so these fields are set by the time it runs.
        /// </summary>
        public Task_Preferences(Content_Types Content, string Task, Form CallingForm)
        {
            Load += new EventHandler(User_Info_Class_Load);
            FormClosed += new FormClosedEventHandler(Task_User_Exp_FormClosed);
            The_CallingForm = CallingForm;
            The_Content = Content;
            The_Task = Task;
            InitializeComponent();
        }

        /// <summary>
        /// The underlying values 0 to 3 match the cases in the Load handler's switch.
        /// </summary>
        public enum Content_Types
        {
            SMTP = 0,
            eMail = 1,
            User_Experience = 2,
            Windows = 3
        }

        /// <summary>
        /// Exit is also the CancelButton, so pressing Esc takes the same path; the FormClosed
        /// handler then enables the calling form again.
        /// </summary>
        private void Exit_Button_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Saving is only allowed when the main form's license type is not STD; with STD the
        /// license form is shown and nothing is saved.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type != Preferences_Class.License_Types.STD)
            {
                // Index 0 is the system-task tab, so its content control and combo box are used.
                if (System_User_TabControl.SelectedIndex == 0)
                {
                    // Save_Data's result is negated and converted to a Boolean, so a false result
                    // shows the error with the ini path that Module1 builds for the selected
                    // system task.
                    if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(System_Info_Content, null, "Save_Data", new object[] { }, null, null, null))))
                    {
                        Interaction.MsgBox("Error saving eMail settings to: " + Module1.Get_Task_Agent_Properties_Ini(true, System_Select_Task.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                    }
                    else
                    {
                        // After a successful save there is stored data, so Delete becomes usable,
                        // and Load_Data redisplays what was written.
                        Delete_Button.Enabled = true;
                        NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                    }
                }
                else if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(User_Info_Content, null, "Save_Data", new object[] { }, null, null, null))))
                {
                    Interaction.MsgBox("Error saving eMail settings to: " + Module1.Get_Task_Agent_Properties_Ini(false, User_Select_Task.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                }
                else
                {
                    Delete_Button.Enabled = true;
                    NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                }
            }
            else
            {
                My.MyProject.Forms.License.Visible = true;
            }
        }

        /// <summary>
        /// Unlike Apply, this handler has no license check. It acts on whichever tab is selected.
        /// </summary>
        private void Delete_Button_Click(object sender, EventArgs e)
        {
            if (System_User_TabControl.SelectedIndex == 0)
            {
                if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(System_Info_Content, null, "Delete", new object[] { }, null, null, null))))
                {
                    Interaction.MsgBox("Error deleting system-task data from: " + Module1.Get_Task_Agent_Properties_Ini(true, System_Select_Task.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                }
                else
                {
                    // The control is reloaded before Delete is disabled, because no stored data
                    // remains for this task.
                    NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                    Delete_Button.Enabled = false;
                }
            }
            else if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(User_Info_Content, null, "Delete", new object[] { }, null, null, null))))
            {
                Interaction.MsgBox("Error deleting user-task data from: " + Module1.Get_Task_Agent_Properties_Ini(false, User_Select_Task.Text), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
            }
            else
            {
                NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                Delete_Button.Enabled = false;
            }
        }

        /// <summary>
        /// Runs once when the dialog is shown and prepares both tabs before the user can act.
        /// </summary>
        private void User_Info_Class_Load(object sender, EventArgs e)
        {
            Delete_Button.Enabled = false;
            // Each case sets the window title and header texts and creates two controls of the
            // same type.
            switch (The_Content)
            {
                case Content_Types.SMTP:
                    {
                        Text = "SOLMEREN-Deploy    SMTP Properties";
                        Header_Label.Text = "SMTP Properties";
                        // The embedded carriage returns split the sub-header into separate lines
                        // of the label.
                        SubHeader_Label.Text = "\rMail server properties\rDefiens how notification mails are to be send from clients";
                        System_Info_Content = new SMTP_Control();
                        User_Info_Content = new SMTP_Control();
                        break;
                    }

                case Content_Types.eMail:
                    {
                        Text = "SOLMEREN-Deploy    eMail setup";
                        Header_Label.Text = "eMail settings";
                        SubHeader_Label.Text = "Define when clients must send notification eMails" + "\r " + "";
                        // Each tab gets its own instance, because a control has only one Parent.
                        System_Info_Content = new Mail_Control();
                        User_Info_Content = new Mail_Control();
                        break;
                    }

                case Content_Types.User_Experience:
                    {
                        Text = "SOLMEREN-Deploy    End User Experience";
                        Header_Label.Text = "End User Experience";
                        SubHeader_Label.Text = "What the end user will see when SOLMEREN-Deploy is idle, or during deployments" + "\r" + "Control behaveure of the taskbar icon";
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
            // When the main form is visible it replaces the passed calling form, both for placing
            // this dialog and for being disabled.
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
            {
                The_CallingForm = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            }
            // The dialog opens 30 pixels below the calling form at the same left edge; checked
            // arithmetic throws on overflow instead of wrapping.
            Top = checked(The_CallingForm.Top + 30);
            Left = The_CallingForm.Left;
            // Only the system control's height is used for both tabs. Example: with a height of
            // 300 and the 55-pixel group box, the tab control gets 300+35+55=390 and the form
            // 300+210+55=565, leaving room for the headers and buttons.
            System_User_TabControl.Height = Conversions.ToInteger(Operators.AddObject(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] { }, null, null, null), 35), System_Task_GroupBox.Height));
            Height = Conversions.ToInteger(Operators.AddObject(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] { }, null, null, null), 210), System_Task_GroupBox.Height));
            // Disabling the caller makes this dialog behave like a modal one without ShowDialog.
            The_CallingForm.Enabled = false;
            // Flag_System_Task is read here, so a caller has to set it before showing the form.
            if (Flag_System_Task == true)
            {
                System_User_TabControl.SelectTab(0);
                // The combo box is still empty at this point; TabControl_Load sets the selection
                // again after filling the list.
                System_Select_Task.Text = The_Task;
                NewLateBinding.LateCall(System_Info_Content, null, "Select", new object[] { }, null, null, null, true);
            }
            else
            {
                System_User_TabControl.SelectTab(1);
                User_Select_Task.Text = The_Task;
                NewLateBinding.LateCall(User_Info_Content, null, "Select", new object[] { }, null, null, null, true);
            }

            // Each content control is placed on its tab at the group box's left, 3 pixels below
            // it. Example: 6+55+3 puts the top at 64.
            NewLateBinding.LateSet(System_Info_Content, null, "Parent", new object[] { TabPage1 }, null, null);
            NewLateBinding.LateSet(System_Info_Content, null, "Left", new object[] { System_Task_GroupBox.Left }, null, null);
            NewLateBinding.LateSet(System_Info_Content, null, "Top", new object[] { checked(System_Task_GroupBox.Top + System_Task_GroupBox.Height + 3) }, null, null);

            NewLateBinding.LateSet(User_Info_Content, null, "Parent", new object[] { TabPage2 }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Left", new object[] { User_Task_GroupBox.Left }, null, null);
            NewLateBinding.LateSet(User_Info_Content, null, "Top", new object[] { checked(User_Task_GroupBox.Top + User_Task_GroupBox.Height + 3) }, null, null);
            // Fills the task list for the tab now shown, which in turn loads data for the selected
            // task.
            TabControl_Load();
        }
        /// <summary>
        /// Rebuilds the task list of the active tab from the main form's matching task list view.
        /// It also runs on every tab change.
        /// </summary>
        public void TabControl_Load()
        {
            ComboBox Select_Task = System_User_TabControl.SelectedIndex == 0 ? System_Select_Task : User_Select_Task;
            // The list is cleared and disabled, so it stays unusable if nothing can be added.
            Select_Task.Items.Clear();
            Select_Task.Enabled = false;
            NewLateBinding.LateSet(User_Info_Content, null, "Enabled", new object[] { false }, null, null);

            if (System_User_TabControl.SelectedIndex == 0)
            {
                foreach (ListViewItem Task_Item in My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView.Items)
                    Select_Task.Items.Add(Task_Item.Text);
            }
            else
            {
                foreach (ListViewItem Task_Item in My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel.Task_ListView.Items)
                    Select_Task.Items.Add(Task_Item.Text);
            }

            // Adding the passed task when no view lists it keeps it selectable.
            if (Select_Task.Items.IndexOf(The_Task) == -1)
                Select_Task.Items.Add(The_Task);

            if (Select_Task.Items.Count > 0)
                Select_Task.Enabled = true;

            // The preselected task wins; otherwise the first entry is chosen, which comes first
            // alphabetically because the list is sorted. Changing the selection raises
            // SelectedValueChanged, which loads the data.
            if (Select_Task.Items.IndexOf(The_Task) != -1)
                Select_Task.Text = The_Task;
            else if (Select_Task.Items.Count > 0)
                Select_Task.SelectedIndex = 0;
        }

        /// <summary>
        /// Each switch of tab refills that tab's list from scratch.
        /// </summary>
        private void System_User_TabControl_SelectedIndexChanged(object sender, EventArgs e)
        {
            TabControl_Load();
        }

        /// <summary>
        /// Both combo boxes share this handler, and it picks its target by the active tab rather
        /// than by sender.
        /// </summary>
        private void Select_Task_SelectedValueChanged(object sender, EventArgs e)
        {
            if (System_User_TabControl.SelectedIndex == 0)
            {
                // Inside this branch the comparison is always true, and in the other branch it is
                // false. The cached item and system references are cleared so that Load_Data works
                // from the new task name.
                NewLateBinding.LateSet(System_Info_Content, null, "Flag_System_Task", new object[] { System_User_TabControl.SelectedIndex == 0 }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_Task", new object[] { System_Select_Task.Text }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_Task_Item", new object[] { null }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_System", new object[] { null }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_System", new object[] { null }, null, null);
                NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                NewLateBinding.LateSet(System_Info_Content, null, "Enabled", new object[] { true }, null, null);
            }
            else
            {
                NewLateBinding.LateSet(User_Info_Content, null, "Flag_System_Task", new object[] { System_User_TabControl.SelectedIndex == 0 }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_Task", new object[] { User_Select_Task.Text }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_Task_Item", new object[] { null }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_System", new object[] { null }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_User", new object[] { null }, null, null);
                NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                NewLateBinding.LateSet(User_Info_Content, null, "Enabled", new object[] { true }, null, null);
            }

            // Delete is only enabled when the active content control reports stored data for the
            // chosen task.
            if (System_User_TabControl.SelectedIndex == 0)
                Delete_Button.Enabled = Conversions.ToBoolean(NewLateBinding.LateGet(System_Info_Content, null, "Data_Exist", new object[] { }, null, null, null));
            else
                Delete_Button.Enabled = Conversions.ToBoolean(NewLateBinding.LateGet(User_Info_Content, null, "Data_Exist", new object[] { }, null, null, null));
        }

        /// <summary>
        /// Runs however the dialog closes, so the calling form is always enabled again.
        /// </summary>
        private void Task_User_Exp_FormClosed(object sender, FormClosedEventArgs e)
        {
            The_CallingForm.Enabled = true;
        }
    }
}
