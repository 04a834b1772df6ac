/*
 * Provides a window that schedules task items to be redeployed to a set of target systems or
 * users, with a toolbar of per-target client actions. A caller sets Target first, which normalizes
 * the target strings in place, and then Target_Type, which chooses system or user mode and enables
 * the toolbar. Load then sets Redeploy_Mode from the number of targets and calls Buttons_Check,
 * which picks the ini file and refills the task and user lists. Choosing a task fills
 * Task_Items_ListView with that task's items and how many targets already have each one; checking
 * a row checks it and every later row. Apply records the redeployment through Save_Data, either
 * once for all assigned systems or once per target, shows a summary and closes. Is_System,
 * The_Targets, The_Task, The_Ini and Redeploy_Mode are shared by all handlers, and radio, user and
 * task selection events re-enter Buttons_Check and Load_Tasks.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    
    public class Redeploy_Form : Form
    {
        /// <summary>
        /// Subscribes the form-level events, gives every shared field its starting value, and only
        /// then builds the controls.
        /// </summary>
        public Redeploy_Form()
        {
            FormClosing += new System.Windows.Forms.FormClosingEventHandler(Redeploy_Form_FormClosing);
            Load += new System.EventHandler(Redeploy_Form_Load);
            // Shown is handled by Assign_Direct_Form_Shown, which brings this window to the front
            // and gives it focus.
            Shown += new System.EventHandler(Assign_Direct_Form_Shown);
            // These fields must be set before InitializeComponent. Setting
            // System_RadioButton.Checked there raises CheckedChanged, and its handler calls
            // Buttons_Check, which reads The_Targets and loads tasks. Is_System starts true to
            // match that radio button.
            Is_System = true;
            The_Target_Type = "";
            // An empty collection rather than null, so Buttons_Check, Load_Tasks and every toolbar
            // loop see a count of zero when no Target is set.
            The_Targets = new System.Collections.Specialized.StringCollection();
            The_Task = "";
            The_Ini = "";
            // Stays Global_Mode until Load recomputes it from the number of targets.
            Redeploy_Mode = Redeploy_Modes.Global_Mode;
            InitializeComponent();
        }

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The components container holds the ToolTip, so disposing the container releases it.
            // base.Dispose runs in finally, so the form is released even if that step throws.
            try
            {
                if (disposing && components != null)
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
            this.components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Redeploy_Form));
            ToolTip = new ToolTip(components);
            Panel1 = new Panel();
            Target_ListView = new ListView();
            Client_ToolStrip = new ToolStrip();
            Client_ToolStrip_Agent_Install_Button = new ToolStripButton();
            Client_ToolStrip_Agent_Delete_Button = new ToolStripButton();
            Client_ToolStrip_Agent_Restart_Button = new ToolStripButton();
            Client_ToolStrip_Blacklist_Button = new ToolStripButton();
            Client_ToolStrip_User_Affinity_Button = new ToolStripButton();
            Client_ToolStrip_Remote_Tool_Button = new ToolStripDropDownButton();
            System_Client_Remote_Control_Button = new ToolStripMenuItem();
            System_Client_MS_Remote_Desktop_Button = new ToolStripMenuItem();
            ToolStripSeparator23 = new ToolStripSeparator();
            System_Client_Admin_Share_Button = new ToolStripMenuItem();
            System_Client_Registry_Button = new ToolStripMenuItem();
            System_Client_Computer_Management_Button = new ToolStripMenuItem();
            System_Client_Computer_Remote_Command_Button = new ToolStripMenuItem();
            ToolStripSeparator28 = new ToolStripSeparator();
            System_Client_WOL_Button = new ToolStripMenuItem();
            System_Client_Restart_Button = new ToolStripMenuItem();
            System_Client_Shutdown_Button = new ToolStripMenuItem();
            ToolStripSeparator27 = new ToolStripSeparator();
            Client_ToolStrip_Assign_Direct_Button = new ToolStripButton();
            Client_ToolStrip_Redeploy_Button = new ToolStripButton();
            Client_ToolStrip_Copy_Button = new ToolStripButton();
            Client_ToolStrip_Paste_Button = new ToolStripButton();
            ToolStripSeparator24 = new ToolStripSeparator();
            Client_ToolStrip_Log_Button = new ToolStripButton();
            Client_ToolStrip_Inventory_Button = new ToolStripButton();
            Exit_Button = new Button();
            Apply_Button = new Button();
            Status_Label = new Label();
            GroupBox3 = new GroupBox();
            Task_Items_ListView = new ListView();
            Subtask_Name = new ColumnHeader();
            Description = new ColumnHeader();
            Client_Status = new ColumnHeader();
            Contribution_Value = new ColumnHeader();
            GroupBox1 = new GroupBox();
            Select_User = new ComboBox();
            System_RadioButton = new RadioButton();
            User_RadioButton = new RadioButton();
            Select_Task = new ComboBox();
            Targets_Label = new Label();
            Panel1.SuspendLayout();
            Client_ToolStrip.SuspendLayout();
            GroupBox3.SuspendLayout();
            GroupBox1.SuspendLayout();
            SuspendLayout();
            // 
            // Panel1
            // 
            Panel1.Controls.Add(Target_ListView);
            Panel1.Controls.Add(Client_ToolStrip);
            Panel1.Controls.Add(Exit_Button);
            Panel1.Controls.Add(Apply_Button);
            Panel1.Controls.Add(Status_Label);
            Panel1.Controls.Add(GroupBox3);
            Panel1.Controls.Add(GroupBox1);
            Panel1.Controls.Add(Targets_Label);
            Panel1.Dock = DockStyle.Fill;
            Panel1.Location = new Point(0, 0);
            Panel1.Name = "Panel1";
            Panel1.Size = new Size(575, 411);
            Panel1.TabIndex = 31;
            // 
            // Target_ListView
            // 
            Target_ListView.Activation = ItemActivation.OneClick;
            Target_ListView.Alignment = ListViewAlignment.Left;
            Target_ListView.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Target_ListView.AutoArrange = false;
            Target_ListView.BackColor = SystemColors.GradientActiveCaption;
            Target_ListView.BorderStyle = BorderStyle.None;
            Target_ListView.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Underline, GraphicsUnit.Point, 0);
            Target_ListView.HeaderStyle = ColumnHeaderStyle.None;
            Target_ListView.HotTracking = true;
            Target_ListView.HoverSelection = true;
            Target_ListView.Location = new Point(60, 8);
            Target_ListView.MultiSelect = false;
            Target_ListView.Name = "Target_ListView";
            Target_ListView.ShowGroups = false;
            Target_ListView.Size = new Size(502, 35);
            Target_ListView.Sorting = SortOrder.Ascending;
            Target_ListView.TabIndex = 139;
            Target_ListView.UseCompatibleStateImageBehavior = false;
            Target_ListView.View = View.List;
            // 
            // Client_ToolStrip
            // 
            Client_ToolStrip.AllowMerge = false;
            Client_ToolStrip.BackColor = Color.Transparent;
            Client_ToolStrip.Dock = DockStyle.None;
            Client_ToolStrip.GripMargin = new Padding(0);
            Client_ToolStrip.GripStyle = ToolStripGripStyle.Hidden;
            Client_ToolStrip.ImageScalingSize = new Size(22, 22);
            Client_ToolStrip.Items.AddRange(new ToolStripItem[] { Client_ToolStrip_Agent_Install_Button, Client_ToolStrip_Agent_Delete_Button, Client_ToolStrip_Agent_Restart_Button, Client_ToolStrip_Blacklist_Button, Client_ToolStrip_User_Affinity_Button, Client_ToolStrip_Remote_Tool_Button, ToolStripSeparator27, Client_ToolStrip_Assign_Direct_Button, Client_ToolStrip_Redeploy_Button, Client_ToolStrip_Copy_Button, Client_ToolStrip_Paste_Button, ToolStripSeparator24, Client_ToolStrip_Log_Button, Client_ToolStrip_Inventory_Button });
            Client_ToolStrip.Location = new Point(20, 52);
            Client_ToolStrip.Name = "Client_ToolStrip";
            Client_ToolStrip.Padding = new Padding(0);
            Client_ToolStrip.Size = new Size(309, 29);
            Client_ToolStrip.Stretch = true;
            Client_ToolStrip.TabIndex = 146;
            Client_ToolStrip.Tag = "Client Tools";
            Client_ToolStrip.Text = "Client Tools";
            // 
            // Client_ToolStrip_Agent_Install_Button
            // 
            Client_ToolStrip_Agent_Install_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Agent_Install_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Agent_Install_Button.Image");
            Client_ToolStrip_Agent_Install_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Agent_Install_Button.Name = "Client_ToolStrip_Agent_Install_Button";
            Client_ToolStrip_Agent_Install_Button.Size = new Size(26, 26);
            Client_ToolStrip_Agent_Install_Button.Tag = "Install Remote Agent ...";
            Client_ToolStrip_Agent_Install_Button.Text = "ToolStripButton13";
            Client_ToolStrip_Agent_Install_Button.ToolTipText = "Install Remote Agent ...";
            // 
            // Client_ToolStrip_Agent_Delete_Button
            // 
            Client_ToolStrip_Agent_Delete_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Agent_Delete_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Agent_Delete_Button.Image");
            Client_ToolStrip_Agent_Delete_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Agent_Delete_Button.Name = "Client_ToolStrip_Agent_Delete_Button";
            Client_ToolStrip_Agent_Delete_Button.Size = new Size(26, 26);
            Client_ToolStrip_Agent_Delete_Button.Tag = "Uninstall Remote Agent";
            Client_ToolStrip_Agent_Delete_Button.Text = "ToolStripButton14";
            Client_ToolStrip_Agent_Delete_Button.ToolTipText = "Uninstall Remote Agent";
            // 
            // Client_ToolStrip_Agent_Restart_Button
            // 
            Client_ToolStrip_Agent_Restart_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Agent_Restart_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Agent_Restart_Button.Image");
            Client_ToolStrip_Agent_Restart_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Agent_Restart_Button.Name = "Client_ToolStrip_Agent_Restart_Button";
            Client_ToolStrip_Agent_Restart_Button.Size = new Size(26, 26);
            Client_ToolStrip_Agent_Restart_Button.Tag = "Restart Remote Agent";
            Client_ToolStrip_Agent_Restart_Button.Text = "ToolStripButton15";
            Client_ToolStrip_Agent_Restart_Button.ToolTipText = "Restart Remote Agent";
            // 
            // Client_ToolStrip_Blacklist_Button
            // 
            Client_ToolStrip_Blacklist_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Blacklist_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Blacklist_Button.Image");
            Client_ToolStrip_Blacklist_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Blacklist_Button.Name = "Client_ToolStrip_Blacklist_Button";
            Client_ToolStrip_Blacklist_Button.Size = new Size(26, 26);
            Client_ToolStrip_Blacklist_Button.Text = "ToolStripButton3";
            Client_ToolStrip_Blacklist_Button.ToolTipText = "Toggle client blacklist status";
            Client_ToolStrip_Blacklist_Button.Visible = false;
            // 
            // Client_ToolStrip_User_Affinity_Button
            // 
            Client_ToolStrip_User_Affinity_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_User_Affinity_Button.Image = global::SysaTec.My.Resources.Resources.users__2_;
            Client_ToolStrip_User_Affinity_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_User_Affinity_Button.Name = "Client_ToolStrip_User_Affinity_Button";
            Client_ToolStrip_User_Affinity_Button.Size = new Size(26, 26);
            Client_ToolStrip_User_Affinity_Button.Text = "Set User Affinity . . .";
            // 
            // Client_ToolStrip_Remote_Tool_Button
            // 
            Client_ToolStrip_Remote_Tool_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Remote_Tool_Button.DropDownItems.AddRange(new ToolStripItem[] { System_Client_Remote_Control_Button, System_Client_MS_Remote_Desktop_Button, ToolStripSeparator23, System_Client_Admin_Share_Button, System_Client_Registry_Button, System_Client_Computer_Management_Button, System_Client_Computer_Remote_Command_Button, ToolStripSeparator28, System_Client_WOL_Button, System_Client_Restart_Button, System_Client_Shutdown_Button });
            Client_ToolStrip_Remote_Tool_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Remote_Tool_Button.Image");
            Client_ToolStrip_Remote_Tool_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Remote_Tool_Button.Name = "Client_ToolStrip_Remote_Tool_Button";
            Client_ToolStrip_Remote_Tool_Button.Size = new Size(35, 26);
            Client_ToolStrip_Remote_Tool_Button.Text = "Remote Tools . . .";
            // 
            // System_Client_Remote_Control_Button
            // 
            System_Client_Remote_Control_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Remote_Control_Button.Image");
            System_Client_Remote_Control_Button.Name = "System_Client_Remote_Control_Button";
            System_Client_Remote_Control_Button.Size = new Size(196, 22);
            System_Client_Remote_Control_Button.Text = "VNC Remote Control";
            // 
            // System_Client_MS_Remote_Desktop_Button
            // 
            System_Client_MS_Remote_Desktop_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_MS_Remote_Desktop_Button.Image");
            System_Client_MS_Remote_Desktop_Button.Name = "System_Client_MS_Remote_Desktop_Button";
            System_Client_MS_Remote_Desktop_Button.Size = new Size(196, 22);
            System_Client_MS_Remote_Desktop_Button.Text = "MS Remote Desktop";
            // 
            // ToolStripSeparator23
            // 
            ToolStripSeparator23.Name = "ToolStripSeparator23";
            ToolStripSeparator23.Size = new Size(193, 6);
            // 
            // System_Client_Admin_Share_Button
            // 
            System_Client_Admin_Share_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Admin_Share_Button.Image");
            System_Client_Admin_Share_Button.Name = "System_Client_Admin_Share_Button";
            System_Client_Admin_Share_Button.Size = new Size(196, 22);
            System_Client_Admin_Share_Button.Text = "Admin Share C$";
            // 
            // System_Client_Registry_Button
            // 
            System_Client_Registry_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Registry_Button.Image");
            System_Client_Registry_Button.Name = "System_Client_Registry_Button";
            System_Client_Registry_Button.Size = new Size(196, 22);
            System_Client_Registry_Button.Text = "Registry";
            // 
            // System_Client_Computer_Management_Button
            // 
            System_Client_Computer_Management_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Computer_Management_Button.Image");
            System_Client_Computer_Management_Button.Name = "System_Client_Computer_Management_Button";
            System_Client_Computer_Management_Button.Size = new Size(196, 22);
            System_Client_Computer_Management_Button.Text = "Computer Mangement";
            // 
            // System_Client_Computer_Remote_Command_Button
            // 
            System_Client_Computer_Remote_Command_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Computer_Remote_Command_Button.Image");
            System_Client_Computer_Remote_Command_Button.Name = "System_Client_Computer_Remote_Command_Button";
            System_Client_Computer_Remote_Command_Button.Size = new Size(196, 22);
            System_Client_Computer_Remote_Command_Button.Text = "Remote Command . . .";
            // 
            // ToolStripSeparator28
            // 
            ToolStripSeparator28.Name = "ToolStripSeparator28";
            ToolStripSeparator28.Size = new Size(193, 6);
            // 
            // System_Client_WOL_Button
            // 
            System_Client_WOL_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_WOL_Button.Image");
            System_Client_WOL_Button.Name = "System_Client_WOL_Button";
            System_Client_WOL_Button.Size = new Size(196, 22);
            System_Client_WOL_Button.Text = "Wake On Lan";
            // 
            // System_Client_Restart_Button
            // 
            System_Client_Restart_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Restart_Button.Image");
            System_Client_Restart_Button.Name = "System_Client_Restart_Button";
            System_Client_Restart_Button.Size = new Size(196, 22);
            System_Client_Restart_Button.Text = "Restart . . . ";
            // 
            // System_Client_Shutdown_Button
            // 
            System_Client_Shutdown_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Shutdown_Button.Image");
            System_Client_Shutdown_Button.Name = "System_Client_Shutdown_Button";
            System_Client_Shutdown_Button.Size = new Size(196, 22);
            System_Client_Shutdown_Button.Text = "Shutdown . . .";
            // 
            // ToolStripSeparator27
            // 
            ToolStripSeparator27.Name = "ToolStripSeparator27";
            ToolStripSeparator27.Size = new Size(6, 29);
            // 
            // Client_ToolStrip_Assign_Direct_Button
            // 
            Client_ToolStrip_Assign_Direct_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Assign_Direct_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Assign_Direct_Button.Image");
            Client_ToolStrip_Assign_Direct_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Assign_Direct_Button.Name = "Client_ToolStrip_Assign_Direct_Button";
            Client_ToolStrip_Assign_Direct_Button.Size = new Size(26, 26);
            Client_ToolStrip_Assign_Direct_Button.Text = "Assign Task to . . .";
            Client_ToolStrip_Assign_Direct_Button.ToolTipText = "Assign Task to . . .";
            // 
            // Client_ToolStrip_Redeploy_Button
            // 
            Client_ToolStrip_Redeploy_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Redeploy_Button.Enabled = false;
            Client_ToolStrip_Redeploy_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Redeploy_Button.Image");
            Client_ToolStrip_Redeploy_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Redeploy_Button.Name = "Client_ToolStrip_Redeploy_Button";
            Client_ToolStrip_Redeploy_Button.Size = new Size(26, 26);
            Client_ToolStrip_Redeploy_Button.Tag = "Redeploy Task to . . .";
            Client_ToolStrip_Redeploy_Button.Text = "ToolStripButton16";
            Client_ToolStrip_Redeploy_Button.ToolTipText = "Redeploy Task to . . .";
            // 
            // Client_ToolStrip_Copy_Button
            // 
            Client_ToolStrip_Copy_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Copy_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Copy_Button.Image");
            Client_ToolStrip_Copy_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Copy_Button.Name = "Client_ToolStrip_Copy_Button";
            Client_ToolStrip_Copy_Button.Size = new Size(26, 26);
            Client_ToolStrip_Copy_Button.Tag = "Copy Task Assignments";
            Client_ToolStrip_Copy_Button.Text = "Copy Task Assignments";
            Client_ToolStrip_Copy_Button.ToolTipText = "Copy Task Assignments";
            // 
            // Client_ToolStrip_Paste_Button
            // 
            Client_ToolStrip_Paste_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Paste_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Paste_Button.Image");
            Client_ToolStrip_Paste_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Paste_Button.Name = "Client_ToolStrip_Paste_Button";
            Client_ToolStrip_Paste_Button.Size = new Size(26, 26);
            Client_ToolStrip_Paste_Button.Tag = "Paste Task Assignments";
            Client_ToolStrip_Paste_Button.Text = "Paste Task Assignments";
            Client_ToolStrip_Paste_Button.ToolTipText = "Paste Task Assignments";
            // 
            // ToolStripSeparator24
            // 
            ToolStripSeparator24.Name = "ToolStripSeparator24";
            ToolStripSeparator24.Size = new Size(6, 29);
            // 
            // Client_ToolStrip_Log_Button
            // 
            Client_ToolStrip_Log_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Log_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Log_Button.Image");
            Client_ToolStrip_Log_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Log_Button.Name = "Client_ToolStrip_Log_Button";
            Client_ToolStrip_Log_Button.Size = new Size(26, 26);
            Client_ToolStrip_Log_Button.Tag = "View RealTime Log ...";
            Client_ToolStrip_Log_Button.ToolTipText = "View RealTime Log ...";
            // 
            // Client_ToolStrip_Inventory_Button
            // 
            Client_ToolStrip_Inventory_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Inventory_Button.Image = global::SysaTec.My.Resources.Resources.info;
            Client_ToolStrip_Inventory_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Inventory_Button.Name = "Client_ToolStrip_Inventory_Button";
            Client_ToolStrip_Inventory_Button.Size = new Size(26, 26);
            Client_ToolStrip_Inventory_Button.Text = "Inventory";
            // 
            // Exit_Button
            // 
            Exit_Button.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Exit_Button.Location = new Point(489, 54);
            Exit_Button.Name = "Exit_Button";
            Exit_Button.Size = new Size(75, 23);
            Exit_Button.TabIndex = 145;
            Exit_Button.Text = "Exit";
            Exit_Button.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            Apply_Button.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            Apply_Button.Location = new Point(408, 54);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new Size(75, 23);
            Apply_Button.TabIndex = 144;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Status_Label.AutoSize = true;
            Status_Label.Location = new Point(12, 396);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(0, 13);
            Status_Label.TabIndex = 30;
            Status_Label.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // GroupBox3
            // 
            GroupBox3.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            GroupBox3.Controls.Add(Task_Items_ListView);
            GroupBox3.Location = new Point(12, 191);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new Size(552, 208);
            GroupBox3.TabIndex = 29;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "Select Task Item(s) - to redeploy";
            // 
            // Task_Items_ListView
            // 
            Task_Items_ListView.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            Task_Items_ListView.CausesValidation = false;
            Task_Items_ListView.CheckBoxes = true;
            Task_Items_ListView.Columns.AddRange(new ColumnHeader[] { Subtask_Name, Description, Client_Status, Contribution_Value });
            Task_Items_ListView.FullRowSelect = true;
            Task_Items_ListView.HeaderStyle = ColumnHeaderStyle.Nonclickable;
            Task_Items_ListView.HideSelection = false;
            Task_Items_ListView.Location = new Point(8, 17);
            Task_Items_ListView.MultiSelect = false;
            Task_Items_ListView.Name = "Task_Items_ListView";
            Task_Items_ListView.ShowGroups = false;
            Task_Items_ListView.Size = new Size(538, 185);
            Task_Items_ListView.TabIndex = 3;
            Task_Items_ListView.UseCompatibleStateImageBehavior = false;
            Task_Items_ListView.View = View.Details;
            // 
            // Subtask_Name
            // 
            Subtask_Name.Tag = "Task Item Name";
            Subtask_Name.Text = "Name";
            Subtask_Name.Width = 200;
            // 
            // Description
            // 
            Description.Tag = "Task Item Description";
            Description.Text = "Description";
            Description.Width = 200;
            // 
            // Client_Status
            // 
            Client_Status.Tag = "Task Item Client Status";
            Client_Status.Text = "Client Status";
            Client_Status.Width = 100;
            // 
            // Contribution_Value
            // 
            Contribution_Value.Text = "Contribution Value";
            Contribution_Value.Width = 20;
            // 
            // GroupBox1
            // 
            GroupBox1.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            GroupBox1.Controls.Add(Select_User);
            GroupBox1.Controls.Add(System_RadioButton);
            GroupBox1.Controls.Add(User_RadioButton);
            GroupBox1.Controls.Add(Select_Task);
            GroupBox1.Location = new Point(12, 84);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new Size(552, 101);
            GroupBox1.TabIndex = 26;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "Select Task";
            // 
            // Select_User
            // 
            Select_User.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Select_User.FormattingEnabled = true;
            Select_User.Location = new Point(180, 26);
            Select_User.Name = "Select_User";
            Select_User.Size = new Size(364, 21);
            Select_User.Sorted = true;
            Select_User.TabIndex = 26;
            // 
            // System_RadioButton
            // 
            System_RadioButton.AutoSize = true;
            System_RadioButton.Checked = true;
            System_RadioButton.Location = new Point(8, 27);
            System_RadioButton.Name = "System_RadioButton";
            System_RadioButton.Size = new Size(86, 17);
            System_RadioButton.TabIndex = 1;
            System_RadioButton.TabStop = true;
            System_RadioButton.Text = "System Task";
            System_RadioButton.UseVisualStyleBackColor = true;
            // 
            // User_RadioButton
            // 
            User_RadioButton.AutoSize = true;
            User_RadioButton.Location = new Point(100, 27);
            User_RadioButton.Name = "User_RadioButton";
            User_RadioButton.Size = new Size(74, 17);
            User_RadioButton.TabIndex = 0;
            User_RadioButton.Text = "User Task";
            User_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Select_Task
            // 
            Select_Task.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Select_Task.FormattingEnabled = true;
            Select_Task.Location = new Point(8, 53);
            Select_Task.Name = "Select_Task";
            Select_Task.Size = new Size(537, 21);
            Select_Task.Sorted = true;
            Select_Task.TabIndex = 2;
            // 
            // Targets_Label
            // 
            Targets_Label.BackColor = SystemColors.GradientActiveCaption;
            Targets_Label.ImageAlign = ContentAlignment.MiddleLeft;
            Targets_Label.Location = new Point(8, 8);
            Targets_Label.Name = "Targets_Label";
            Targets_Label.Size = new Size(558, 35);
            Targets_Label.TabIndex = 147;
            Targets_Label.Text = "Target(s)";
            // 
            // Redeploy_Form
            // 
            BackColor = SystemColors.ControlLightLight;
            CancelButton = Exit_Button;
            ClientSize = new Size(575, 411);
            Controls.Add(Panel1);
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            IsMdiContainer = true;
            Name = "Redeploy_Form";
            Text = "SOLMEREN-Deploy    Redeploy Task";
            Panel1.ResumeLayout(false);
            Panel1.PerformLayout();
            Client_ToolStrip.ResumeLayout(false);
            Client_ToolStrip.PerformLayout();
            GroupBox3.ResumeLayout(false);
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            ResumeLayout(false);
        }

        private ToolTip _ToolTip;

        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            // MethodImplOptions.Synchronized makes each of these setters lock on the form instance
            // while it swaps the stored control.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private Panel _Panel1;

        internal virtual Panel Panel1
        {
            get
            {
                return _Panel1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel1 = value;
            }
        }

        /// <summary>
        /// Backing field for the label that Clients.Initiate_Action reports into; Load_Tasks blanks
        /// its text.
        /// </summary>
        private Label _Status_Label;

        internal virtual Label Status_Label
        {
            get
            {
                return _Status_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Status_Label = value;
            }
        }

        private RadioButton _System_RadioButton;

        internal virtual RadioButton System_RadioButton
        {
            get
            {
                return _System_RadioButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Every event-bearing control property follows this pattern. The handler is
                // detached from the control being replaced and attached to the new one, so the
                // assignment in InitializeComponent is what wires the event, and reassigning never
                // subscribes twice.
                EventHandler value_CheckedChanged = System_RadioButton_CheckedChanged;
                if (_System_RadioButton != null)
                {
                    _System_RadioButton.CheckedChanged -= value_CheckedChanged;
                }

                _System_RadioButton = value;
                if (_System_RadioButton != null)
                {
                    _System_RadioButton.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private RadioButton _User_RadioButton;

        internal virtual RadioButton User_RadioButton
        {
            get
            {
                return _User_RadioButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // User_RadioButton_CheckedChanged runs on both the checked and the unchecked
                // transition but acts only on the checked one.
                EventHandler value_CheckedChanged = User_RadioButton_CheckedChanged;
                if (_User_RadioButton != null)
                {
                    _User_RadioButton.CheckedChanged -= value_CheckedChanged;
                }

                _User_RadioButton = value;
                if (_User_RadioButton != null)
                {
                    _User_RadioButton.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private GroupBox _GroupBox3;

        internal virtual GroupBox GroupBox3
        {
            get
            {
                return _GroupBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox3 = value;
            }
        }

        private ListView _Task_Items_ListView;

        internal virtual ListView Task_Items_ListView
        {
            get
            {
                return _Task_Items_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Two handlers are attached. ItemCheck enforces the rule that checked rows form a
                // run to the end of the list, and Resize re-splits the column widths.
                ItemCheckEventHandler value_ItemCheck = Task_Items_ListView_ItemCheck;
                EventHandler value_Resize = Task_Items_ListView_Resize;
                if (_Task_Items_ListView != null)
                {
                    _Task_Items_ListView.ItemCheck -= value_ItemCheck;
                    _Task_Items_ListView.Resize -= value_Resize;
                }

                _Task_Items_ListView = value;
                if (_Task_Items_ListView != null)
                {
                    _Task_Items_ListView.ItemCheck += value_ItemCheck;
                    _Task_Items_ListView.Resize += value_Resize;
                }
            }
        }

        private ColumnHeader _Subtask_Name;

        internal virtual ColumnHeader Subtask_Name
        {
            get
            {
                return _Subtask_Name;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Subtask_Name = value;
            }
        }

        private ColumnHeader _Description;

        internal virtual ColumnHeader Description
        {
            get
            {
                return _Description;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Description = value;
            }
        }

        private ColumnHeader _Client_Status;

        internal virtual ColumnHeader Client_Status
        {
            get
            {
                return _Client_Status;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Client_Status = value;
            }
        }

        private ColumnHeader _Contribution_Value;

        internal virtual ColumnHeader Contribution_Value
        {
            get
            {
                return _Contribution_Value;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Contribution_Value = value;
            }
        }

        private GroupBox _GroupBox1;

        internal virtual GroupBox GroupBox1
        {
            get
            {
                return _GroupBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox1 = value;
            }
        }

        private ComboBox _Select_Task;

        internal virtual ComboBox Select_Task
        {
            get
            {
                return _Select_Task;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Both selection events are wired. SelectedIndexChanged records the task name, and
                // SelectedValueChanged rebuilds the task item rows; setting SelectedIndex in
                // Load_Tasks raises both.
                EventHandler value_SelectedIndexChanged = Select_Task_SelectedIndexChanged;
                EventHandler value_SelectedValueChanged = Select_Task_SelectedValueChanged;
                if (_Select_Task != null)
                {
                    _Select_Task.SelectedIndexChanged -= value_SelectedIndexChanged;
                    _Select_Task.SelectedValueChanged -= value_SelectedValueChanged;
                }

                _Select_Task = value;
                if (_Select_Task != null)
                {
                    _Select_Task.SelectedIndexChanged += value_SelectedIndexChanged;
                    _Select_Task.SelectedValueChanged += value_SelectedValueChanged;
                }
            }
        }

        private Button _Exit_Button;

        internal virtual Button Exit_Button
        {
            get
            {
                return _Exit_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Exit_Button is also the form's CancelButton, so pressing Esc runs this Click
                // handler as well.
                EventHandler value_Click = Exit_Button_Click;
                if (_Exit_Button != null)
                {
                    _Exit_Button.Click -= value_Click;
                }

                _Exit_Button = value;
                if (_Exit_Button != null)
                {
                    _Exit_Button.Click += value_Click;
                }
            }
        }

        private Button _Apply_Button;

        internal virtual Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Apply_Button_Click is the only place where the redeployment is recorded.
                EventHandler value_Click = Apply_Button_Click;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click -= value_Click;
                }

                _Apply_Button = value;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click += value_Click;
                }
            }
        }

        private ToolStrip _Client_ToolStrip;

        internal virtual ToolStrip Client_ToolStrip
        {
            get
            {
                return _Client_ToolStrip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Client_ToolStrip = value;
            }
        }

        private ToolStripButton _Client_ToolStrip_Agent_Install_Button;

        internal virtual ToolStripButton Client_ToolStrip_Agent_Install_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Install_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The toolbar handlers wired from here on each act on every entry of The_Targets,
                // one entry at a time.
                EventHandler value_Click = Client_ToolStrip_Agent_Install_Button_Click;
                if (_Client_ToolStrip_Agent_Install_Button != null)
                {
                    _Client_ToolStrip_Agent_Install_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Agent_Install_Button = value;
                if (_Client_ToolStrip_Agent_Install_Button != null)
                {
                    _Client_ToolStrip_Agent_Install_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Agent_Delete_Button;

        internal virtual ToolStripButton Client_ToolStrip_Agent_Delete_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Delete_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Agent_Delete_Button_Click;
                if (_Client_ToolStrip_Agent_Delete_Button != null)
                {
                    _Client_ToolStrip_Agent_Delete_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Agent_Delete_Button = value;
                if (_Client_ToolStrip_Agent_Delete_Button != null)
                {
                    _Client_ToolStrip_Agent_Delete_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Agent_Restart_Button;

        internal virtual ToolStripButton Client_ToolStrip_Agent_Restart_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Agent_Restart_Button_Click;
                if (_Client_ToolStrip_Agent_Restart_Button != null)
                {
                    _Client_ToolStrip_Agent_Restart_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Agent_Restart_Button = value;
                if (_Client_ToolStrip_Agent_Restart_Button != null)
                {
                    _Client_ToolStrip_Agent_Restart_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Blacklist_Button;

        internal virtual ToolStripButton Client_ToolStrip_Blacklist_Button
        {
            get
            {
                return _Client_ToolStrip_Blacklist_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // No click handler is attached to this button, and InitializeComponent makes it
                // invisible.
                _Client_ToolStrip_Blacklist_Button = value;
            }
        }

        private ToolStripButton _Client_ToolStrip_User_Affinity_Button;

        internal virtual ToolStripButton Client_ToolStrip_User_Affinity_Button
        {
            get
            {
                return _Client_ToolStrip_User_Affinity_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_User_Affinity_Button_Click;
                if (_Client_ToolStrip_User_Affinity_Button != null)
                {
                    _Client_ToolStrip_User_Affinity_Button.Click -= value_Click;
                }

                _Client_ToolStrip_User_Affinity_Button = value;
                if (_Client_ToolStrip_User_Affinity_Button != null)
                {
                    _Client_ToolStrip_User_Affinity_Button.Click += value_Click;
                }
            }
        }

        private ToolStripDropDownButton _Client_ToolStrip_Remote_Tool_Button;

        internal virtual ToolStripDropDownButton Client_ToolStrip_Remote_Tool_Button
        {
            get
            {
                return _Client_ToolStrip_Remote_Tool_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The drop-down button has no handler of its own; the menu items below carry the
                // remote actions.
                _Client_ToolStrip_Remote_Tool_Button = value;
            }
        }

        private ToolStripMenuItem _System_Client_Remote_Control_Button;

        internal virtual ToolStripMenuItem System_Client_Remote_Control_Button
        {
            get
            {
                return _System_Client_Remote_Control_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Remote_Control_Button_Click;
                if (_System_Client_Remote_Control_Button != null)
                {
                    _System_Client_Remote_Control_Button.Click -= value_Click;
                }

                _System_Client_Remote_Control_Button = value;
                if (_System_Client_Remote_Control_Button != null)
                {
                    _System_Client_Remote_Control_Button.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _System_Client_MS_Remote_Desktop_Button;

        internal virtual ToolStripMenuItem System_Client_MS_Remote_Desktop_Button
        {
            get
            {
                return _System_Client_MS_Remote_Desktop_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_MS_Remote_Desktop_Button_Click;
                if (_System_Client_MS_Remote_Desktop_Button != null)
                {
                    _System_Client_MS_Remote_Desktop_Button.Click -= value_Click;
                }

                _System_Client_MS_Remote_Desktop_Button = value;
                if (_System_Client_MS_Remote_Desktop_Button != null)
                {
                    _System_Client_MS_Remote_Desktop_Button.Click += value_Click;
                }
            }
        }

        private ToolStripSeparator _ToolStripSeparator23;

        internal virtual ToolStripSeparator ToolStripSeparator23
        {
            get
            {
                return _ToolStripSeparator23;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator23 = value;
            }
        }

        private ToolStripMenuItem _System_Client_Admin_Share_Button;

        internal virtual ToolStripMenuItem System_Client_Admin_Share_Button
        {
            get
            {
                return _System_Client_Admin_Share_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Admin_Share_Button_Click;
                if (_System_Client_Admin_Share_Button != null)
                {
                    _System_Client_Admin_Share_Button.Click -= value_Click;
                }

                _System_Client_Admin_Share_Button = value;
                if (_System_Client_Admin_Share_Button != null)
                {
                    _System_Client_Admin_Share_Button.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Registry_Button;

        internal virtual ToolStripMenuItem System_Client_Registry_Button
        {
            get
            {
                return _System_Client_Registry_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Registry_Button_Click;
                if (_System_Client_Registry_Button != null)
                {
                    _System_Client_Registry_Button.Click -= value_Click;
                }

                _System_Client_Registry_Button = value;
                if (_System_Client_Registry_Button != null)
                {
                    _System_Client_Registry_Button.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Computer_Management_Button;

        internal virtual ToolStripMenuItem System_Client_Computer_Management_Button
        {
            get
            {
                return _System_Client_Computer_Management_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Computer_Management_Button_Click;
                if (_System_Client_Computer_Management_Button != null)
                {
                    _System_Client_Computer_Management_Button.Click -= value_Click;
                }

                _System_Client_Computer_Management_Button = value;
                if (_System_Client_Computer_Management_Button != null)
                {
                    _System_Client_Computer_Management_Button.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Computer_Remote_Command_Button;

        internal virtual ToolStripMenuItem System_Client_Computer_Remote_Command_Button
        {
            get
            {
                return _System_Client_Computer_Remote_Command_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Computer_Remote_Command_Button_Click;
                if (_System_Client_Computer_Remote_Command_Button != null)
                {
                    _System_Client_Computer_Remote_Command_Button.Click -= value_Click;
                }

                _System_Client_Computer_Remote_Command_Button = value;
                if (_System_Client_Computer_Remote_Command_Button != null)
                {
                    _System_Client_Computer_Remote_Command_Button.Click += value_Click;
                }
            }
        }

        private ToolStripSeparator _ToolStripSeparator28;

        internal virtual ToolStripSeparator ToolStripSeparator28
        {
            get
            {
                return _ToolStripSeparator28;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator28 = value;
            }
        }

        private ToolStripMenuItem _System_Client_WOL_Button;

        internal virtual ToolStripMenuItem System_Client_WOL_Button
        {
            get
            {
                return _System_Client_WOL_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_WOL_Button_Click;
                if (_System_Client_WOL_Button != null)
                {
                    _System_Client_WOL_Button.Click -= value_Click;
                }

                _System_Client_WOL_Button = value;
                if (_System_Client_WOL_Button != null)
                {
                    _System_Client_WOL_Button.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Restart_Button;

        internal virtual ToolStripMenuItem System_Client_Restart_Button
        {
            get
            {
                return _System_Client_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Restart_Button_Click;
                if (_System_Client_Restart_Button != null)
                {
                    _System_Client_Restart_Button.Click -= value_Click;
                }

                _System_Client_Restart_Button = value;
                if (_System_Client_Restart_Button != null)
                {
                    _System_Client_Restart_Button.Click += value_Click;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Shutdown_Button;

        internal virtual ToolStripMenuItem System_Client_Shutdown_Button
        {
            get
            {
                return _System_Client_Shutdown_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Client_Shutdown_Button_Click;
                if (_System_Client_Shutdown_Button != null)
                {
                    _System_Client_Shutdown_Button.Click -= value_Click;
                }

                _System_Client_Shutdown_Button = value;
                if (_System_Client_Shutdown_Button != null)
                {
                    _System_Client_Shutdown_Button.Click += value_Click;
                }
            }
        }

        private ToolStripSeparator _ToolStripSeparator27;

        internal virtual ToolStripSeparator ToolStripSeparator27
        {
            get
            {
                return _ToolStripSeparator27;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator27 = value;
            }
        }

        private ToolStripButton _Client_ToolStrip_Assign_Direct_Button;

        internal virtual ToolStripButton Client_ToolStrip_Assign_Direct_Button
        {
            get
            {
                return _Client_ToolStrip_Assign_Direct_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Assign_Direct_Button_Click;
                if (_Client_ToolStrip_Assign_Direct_Button != null)
                {
                    _Client_ToolStrip_Assign_Direct_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Assign_Direct_Button = value;
                if (_Client_ToolStrip_Assign_Direct_Button != null)
                {
                    _Client_ToolStrip_Assign_Direct_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Redeploy_Button;

        internal virtual ToolStripButton Client_ToolStrip_Redeploy_Button
        {
            get
            {
                return _Client_ToolStrip_Redeploy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Redeploy_Button_Click;
                if (_Client_ToolStrip_Redeploy_Button != null)
                {
                    _Client_ToolStrip_Redeploy_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Redeploy_Button = value;
                if (_Client_ToolStrip_Redeploy_Button != null)
                {
                    _Client_ToolStrip_Redeploy_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Copy_Button;

        internal virtual ToolStripButton Client_ToolStrip_Copy_Button
        {
            get
            {
                return _Client_ToolStrip_Copy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Copy_Button_Click;
                if (_Client_ToolStrip_Copy_Button != null)
                {
                    _Client_ToolStrip_Copy_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Copy_Button = value;
                if (_Client_ToolStrip_Copy_Button != null)
                {
                    _Client_ToolStrip_Copy_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Paste_Button;

        internal virtual ToolStripButton Client_ToolStrip_Paste_Button
        {
            get
            {
                return _Client_ToolStrip_Paste_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Paste_Button_Click;
                if (_Client_ToolStrip_Paste_Button != null)
                {
                    _Client_ToolStrip_Paste_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Paste_Button = value;
                if (_Client_ToolStrip_Paste_Button != null)
                {
                    _Client_ToolStrip_Paste_Button.Click += value_Click;
                }
            }
        }

        private ToolStripSeparator _ToolStripSeparator24;

        internal virtual ToolStripSeparator ToolStripSeparator24
        {
            get
            {
                return _ToolStripSeparator24;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator24 = value;
            }
        }

        private ToolStripButton _Client_ToolStrip_Log_Button;

        internal virtual ToolStripButton Client_ToolStrip_Log_Button
        {
            get
            {
                return _Client_ToolStrip_Log_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Log_Button_Click;
                if (_Client_ToolStrip_Log_Button != null)
                {
                    _Client_ToolStrip_Log_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Log_Button = value;
                if (_Client_ToolStrip_Log_Button != null)
                {
                    _Client_ToolStrip_Log_Button.Click += value_Click;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Inventory_Button;

        internal virtual ToolStripButton Client_ToolStrip_Inventory_Button
        {
            get
            {
                return _Client_ToolStrip_Inventory_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Client_ToolStrip_Inventory_Button_Click;
                if (_Client_ToolStrip_Inventory_Button != null)
                {
                    _Client_ToolStrip_Inventory_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Inventory_Button = value;
                if (_Client_ToolStrip_Inventory_Button != null)
                {
                    _Client_ToolStrip_Inventory_Button.Click += value_Click;
                }
            }
        }

        private Label _Targets_Label;

        internal virtual Label Targets_Label
        {
            get
            {
                return _Targets_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Targets_Label = value;
            }
        }

        private ListView _Target_ListView;

        internal virtual ListView Target_ListView
        {
            get
            {
                return _Target_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The handler is attached to Click, not SelectedIndexChanged, so it runs on each
                // click on the target list and then reads the current selection.
                EventHandler value_SelectedIndexChanged = Target_ListView_SelectedIndexChanged;
                if (_Target_ListView != null)
                {
                    _Target_ListView.Click -= value_SelectedIndexChanged;
                }

                _Target_ListView = value;
                if (_Target_ListView != null)
                {
                    _Target_ListView.Click += value_SelectedIndexChanged;
                }
            }
        }

        private ComboBox _Select_User;

        internal virtual ComboBox Select_User
        {
            get
            {
                return _Select_User;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Choosing a user stores the name in Select_User.Tag and reloads the tasks for
                // that user.
                EventHandler value_SelectedIndexChanged = Select_User_SelectedIndexChanged;
                if (_Select_User != null)
                {
                    _Select_User.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _Select_User = value;
                if (_Select_User != null)
                {
                    _Select_User.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        /// <summary>
        /// True while system tasks are shown. It follows the radio buttons and decides between
        /// system and user ini files in Buttons_Check and Load_Tasks.
        /// </summary>
        private bool Is_System;
        /// <summary>
        /// Holds "PC_ComputerName" or "UserName" once Target_Type has set it, and is otherwise
        /// empty. Target_Type derives Is_System from it, and the inventory and list-click handlers
        /// branch on it.
        /// </summary>
        private string The_Target_Type;
        /// <summary>
        /// Target strings after the Target setter has normalized them. The count chooses the
        /// redeploy mode, the window title and the suffix of the user entries.
        /// </summary>
        private System.Collections.Specialized.StringCollection The_Targets;

        /// <summary>
        /// The last chosen task name, which Load_Tasks reselects when it refills Select_Task.
        /// </summary>
        private string The_Task;
        // Selected Task name

        private string The_Ini;
        // Settings's ini file

        private enum Redeploy_Modes
        {
            /// <summary>
            /// Load maps zero targets to Global_Mode, one to Single_Mode and more to Multi_Mode.
            /// Load_Tasks and Apply only tell Global_Mode apart from the other two.
            /// </summary>
            Global_Mode = 0,
            // Redeploy all Taks/Subtasks
            Single_Mode = 1,
            // Redeploy one subtask
            Multi_Mode = 2
        }

        private Redeploy_Modes Redeploy_Mode;

        /// <summary>
        /// Keeps the caller's collection itself, not a copy, and rewrites its entries in place, so
        /// the caller sees the normalized strings afterwards. value must not be null, because Count
        /// is read at once.
        /// </summary>
        public System.Collections.Specialized.StringCollection Target
        {
            set
            {
                The_Targets = value;
                for (int i = 0; i < The_Targets.Count; i++)
                {
                    {
                        var withBlock = The_Targets[i];
                        // Drops everything from the first "-->" and trims spaces, e.g. "PC01 -->
                        // note" becomes "PC01".
                        if (withBlock.IndexOf("-->") != -1)
                        {
                            withBlock = withBlock.Substring(0, withBlock.IndexOf("-->")).Trim(' ');
                        }

                        if (withBlock.IndexOf("/CN=") != -1)
                        {
                            // Keeps the text between the first "/CN=" and any second one, split
                            // without regard to case, and prefixes it with "CN=", e.g. "x/CN=PC01"
                            // becomes "CN=PC01".
                            withBlock = "CN=" + Strings.Split(withBlock, "/CN=", -1, Constants.vbTextCompare)[1];
                        }

                        // This runs after the CN step, so a path with both markers keeps only the
                        // OU part: "x/CN=a/OU=b" becomes "CN=a/OU=b" and then "OU=b".
                        if (withBlock.IndexOf("/OU=") != -1)
                        {
                            withBlock = "OU=" + Strings.Split(withBlock, "/OU=", -1, Constants.vbTextCompare)[1];
                        }
                        // Written back into the shared collection. A normalized entry contains
                        // neither marker, so a second pass over it leaves it unchanged.
                        The_Targets[i] = withBlock;
                    }
                }
            }
        }

        /// <summary>
        /// Preselects a task. Load_Tasks selects The_Task when the refilled list contains it, and
        /// otherwise selects the first entry.
        /// </summary>
        public string Task_Name
        {
            get
            {
                return The_Task;
            }

            set
            {
                The_Task = value;
            }
        }

        /// <summary>
        /// Counter used only by ShowNewForm to number its child windows.
        /// </summary>
        private int m_ChildFormNumber;

        /// <summary>
        /// Maps a numeric target kind to The_Target_Type, the toolbar state and the system or user
        /// mode. Set it after Target: for a user kind, the radio button change at the end runs
        /// Buttons_Check, which reads The_Targets.
        /// </summary>
        public int Target_Type
        {
            set
            {
                // Every toolbar button starts disabled; only kind 2 turns any of them back on.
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
                switch (value)
                {
                    // Kinds 0, 1 and 4 to 9 leave The_Target_Type as it was. On a new form that is
                    // empty, so these kinds end in user mode.
                    case 0:
                        {
                            // Any
                            break;
                        }

                    case 1:
                        {
                            break;
                        }

                    case 2:
                        {
                            // ADCompClass
                            The_Target_Type = "PC_ComputerName";
                            // Kind 2 calls Ensure_Schedule_Object_Exist once with true and once
                            // with false.
                            Module1.Ensure_Schedule_Object_Exist(true, The_Target_Type);
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            // Every button is enabled except the Redeploy button, which stays
                            // disabled.
                            Client_ToolStrip_Agent_Install_Button.Enabled = true;
                            Client_ToolStrip_Agent_Delete_Button.Enabled = true;
                            Client_ToolStrip_Agent_Restart_Button.Enabled = true;
                            Client_ToolStrip_Blacklist_Button.Enabled = true;
                            Client_ToolStrip_User_Affinity_Button.Enabled = true;
                            Client_ToolStrip_Remote_Tool_Button.Enabled = true;
                            Client_ToolStrip_Assign_Direct_Button.Enabled = true;
                            Client_ToolStrip_Copy_Button.Enabled = true;
                            Client_ToolStrip_Paste_Button.Enabled = true;
                            Client_ToolStrip_Log_Button.Enabled = true;
                            Client_ToolStrip_Inventory_Button.Enabled = true;
                            break;
                        }

                    // Kinds 3 and 10 to 15 select user targets. They call
                    // Ensure_Schedule_Object_Exist only with false and leave the toolbar disabled.
                    case 3:
                    case 10:
                    case 11:
                    case 12:
                    case 13:
                    case 14:
                    case 15:
                        {
                            // ADUserClass
                            The_Target_Type = "UserName";
                            Module1.Ensure_Schedule_Object_Exist(false, The_Target_Type);
                            break;
                        }

                    case 4:
                        {
                            // ADOUClass
                            break;
                        }

                    case 5:
                        {
                            // ADGroupClass
                            break;
                        }

                    case 6:
                        {
                            // WNetNameClass
                            break;
                        }

                    case 7:
                        {
                            // WNetOUClass
                            break;
                        }

                    case 8:
                        {
                            // WNetGroupClass
                            break;
                        }

                    case 9:
                        {
                            // WNetUserClass (All Users)
                            break;
                        }
                }

                // A case-insensitive match, so only "PC_ComputerName" means system mode. On a new
                // form with kind 2, System_RadioButton is already checked and no event fires. For
                // any other kind, User_RadioButton changes to checked and its handler runs
                // Buttons_Check.
                Is_System = Operators.CompareString(The_Target_Type, "PC_ComputerName", true) == 0;
                System_RadioButton.Checked = Is_System;
                User_RadioButton.Checked = !Is_System;
            }
        }

        /// <summary>
        /// Opens an empty MDI child of this form titled with the counter after incrementing it: the
        /// first call gives "Window 1", the next "Window 2".
        /// </summary>
        private void ShowNewForm(object sender, System.EventArgs e)
        {
            var ChildForm = new Form();
            ChildForm.MdiParent = this;
            ChildForm.Text = "Window " + Conversions.ToString(m_ChildFormNumber += 1);
            ChildForm.Show();
        }

        /// <summary>
        /// Re-enables the main deploy form as this window closes. Any exception there is recorded
        /// in and then cleared from the VB Err state and is otherwise ignored, so closing goes on.
        /// </summary>
        private void Redeploy_Form_FormClosing(Object sender, FormClosingEventArgs e)
        {
            try
            {
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = true;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Sets the redeploy mode from the final target list, sizes the item columns and runs
        /// Buttons_Check, which fills the task and user lists for that mode.
        /// </summary>
        private void Redeploy_Form_Load(System.Object sender, System.EventArgs e)
        {
            // Apply stays disabled until a task item row is checked.
            Apply_Button.Enabled = false;
            // Target_ListView sorts these entries ascending as they are added.
            foreach (string x in The_Targets)
                Target_ListView.Items.Add(x);
            switch (The_Targets.Count)
            {
                // No targets means the redeploy applies to every assigned system. The label gets
                // that note and is raised above the target list it overlaps.
                case 0:
                    {
                        Redeploy_Mode = Redeploy_Modes.Global_Mode;
                        Targets_Label.Text = Targets_Label.Text + "        All assigned Systems";
                        Targets_Label.BringToFront();
                        break;
                    }

                case 1:
                    {
                        // One target and several targets behave the same in Load_Tasks and Apply;
                        // only the titles and labels differ.
                        Redeploy_Mode = Redeploy_Modes.Single_Mode;
                        break;
                    }

                default:
                    {
                        Redeploy_Mode = Redeploy_Modes.Multi_Mode;
                        break;
                    }
            }

            // Columns 0 and 1 share the width left after the 100-pixel status column, e.g. a
            // 538-pixel list gives (538 - 100) / 2 = 219 each. Column 3 holds the item number used
            // for sorting and by Apply, and width 0 hides it.
            Task_Items_ListView.Columns[0].Width = System.Convert.ToInt32(Math.Round((Task_Items_ListView.Width - 100) / 2d));
            Task_Items_ListView.Columns[1].Width = System.Convert.ToInt32(Math.Round((Task_Items_ListView.Width - 100) / 2d));
            Task_Items_ListView.Columns[2].Width = 100;
            Task_Items_ListView.Columns[3].Width = 0;
            // Runs after Redeploy_Mode is set, so this reload uses the right mode even if earlier
            // CheckedChanged calls loaded tasks in Global_Mode.
            Buttons_Check();
            Visible = true;
        }

        // Load tasks
        private bool Load_Tasks()
        {
            // Sets wait cursors on this form and the main form, then calls Refresh and DoEvents so
            // the cursors show before the ini reads block the UI thread.
            Cursor = Cursors.WaitCursor;
            SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
            Refresh();
            Application.DoEvents();
            // Both lists are emptied; Task_Items_ListView stays empty until a task selection fills
            // it.
            Select_Task.Items.Clear();
            Select_Task.Text = "";
            Task_Items_ListView.Items.Clear();
            // A scratch ListView used only to receive the full task list from Module1.Load_Tasks
            // for the current system or user scope.
            var L_View = new ListView();
            Module1.Load_Tasks(Is_System, ref L_View);
            switch (Redeploy_Mode)
            {
                // With no targets, every known task is offered.
                case Redeploy_Modes.Global_Mode:
                    {
                        foreach (ListViewItem X_Item in L_View.Items)
                            Select_Task.Items.Add(X_Item.Text);
                        break;
                    }

                default:
                    {
                        // With targets, an entry for all tasks is added first, followed only by
                        // tasks listed in section "Tasks" of some target's ini.
                        Select_Task.Items.Add("*** ALL Tasks ***  Redeploy ALL tasks");
                        foreach (string Target in The_Targets)
                        {
                            string The_File;
                            var Task_Keys = new System.Collections.Specialized.StringCollection();
                            if (Is_System)
                            {
                                // System mode reads each target's system ini by target name alone.
                                The_File = Module1.Get_Client_System_Ini(Target);
                            }
                            else
                            {
                                // User mode picks the user ini by Select_User.Tag, the name part
                                // of the chosen user entry set by
                                // Select_User_SelectedIndexChanged.
                                The_File = Module1.Get_Client_User_Ini(Target, Conversions.ToString(Select_User.Tag));
                            }

                            Module1.Get_Ini_Keys("Tasks", ref Task_Keys, "", The_File);
                            foreach (string X_Task in Task_Keys)
                            {
                                // FindItemWithText matches an item whose text begins with the key,
                                // so a key is kept if some known task name starts with it. IndexOf
                                // keeps each name only once across targets.
                                if (L_View.FindItemWithText(X_Task) != null)
                                {
                                    if (Select_Task.Items.IndexOf(X_Task) == -1)
                                        Select_Task.Items.Add(X_Task);
                                }
                            }
                        }

                        break;
                    }
            }

            if (Select_Task.Items.Count > 0)
            {
                // Selecting raises Select_Task's selection events, which record The_Task and
                // rebuild the item rows. The previous task is kept when present; otherwise the
                // first entry in the box's sorted order is chosen.
                if (Select_Task.Items.IndexOf(The_Task) != -1)
                {
                    Select_Task.SelectedIndex = Select_Task.Items.IndexOf(The_Task);
                }
                else
                {
                    Select_Task.SelectedIndex = 0;
                }
            }

            // Cursors are restored and the status text is blanked only after the lists are filled.
            Cursor = Cursors.Default;
            SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
            Status_Label.Text = "";
            // Always returns false, and both callers in this class ignore the result.
            return default;
        }

        // Load users
        private bool Load_Users()
        {
            // Fills Select_User only in user mode. In system mode the list is left empty and its
            // text blank.
            string TriggerTag = "";
            Select_User.Items.Clear();
            Select_User.Text = "";
            if (!Is_System) // LocalUser
            {
                Cursor = Cursors.WaitCursor;
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
                Refresh();
                Application.DoEvents();
                // Every entry carries the same suffix naming the scope. With three targets it is "
                // @ 3 selected Systems", so the first entry reads "All Users  @ 3 selected
                // Systems".
                switch (The_Targets.Count)
                {
                    case 0:
                        {
                            TriggerTag = "  @ All Systems";
                            Select_User.Items.Add("All Users" + TriggerTag);
                            break;
                        }

                    case 1:
                        {
                            // With a single target the suffix names it, e.g. "  @ PC01".
                            TriggerTag = "  @ " + The_Targets[0];
                            Select_User.Items.Add("All Users" + TriggerTag);
                            break;
                        }

                    default:
                        {
                            TriggerTag = "  @ " + The_Targets.Count + " selected Systems";
                            Select_User.Items.Add("All Users" + TriggerTag);
                            break;
                        }
                }

                // Users from all targets are merged. A name returned for two targets is added
                // twice, because no duplicate check is made.
                foreach (string The_System in The_Targets)
                {
                    foreach (string User_Name in Module1.Get_All_Users_Comp(The_System))
                        Select_User.Items.Add(User_Name + TriggerTag);
                }

                if (Select_User.Items.Count > 0)
                {
                    // Selecting raises SelectedIndexChanged, which stores the user name in Tag,
                    // reloads the tasks and opens the task drop-down. Select_User is sorted, so
                    // index 0 is the first name in sorted order and need not be the "All Users"
                    // entry.
                    Select_User.SelectedIndex = 0;
                }

                Cursor = Cursors.Default;
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
            }

            // Always returns false.
            return default;
        }

        // Form shown
        private void Assign_Direct_Form_Shown(System.Object sender, System.EventArgs e)
        {
            BringToFront();
            Focus();
        }

        // Task Changed
        private void Select_Task_SelectedIndexChanged(System.Object sender, System.EventArgs e)
        {
            // Keeps The_Task in step with the box so a later Load_Tasks can reselect it.
            The_Task = Select_Task.Text;
        }

        // Task Changed - and not by a selecteditemchanged (mouse select)
        private void Select_Task_SelectedValueChanged(System.Object sender, System.EventArgs e)
        {
            // Rebuilds the item rows for the chosen task. Old checks vanish with the old rows, so
            // Apply is disabled until a new row is checked.
            var Items = new System.Collections.Specialized.StringCollection();
            string The_File = "";
            ListViewItem XItem;
            int IDeploy;
            Apply_Button.Enabled = false;
            Task_Items_ListView.Items.Clear();
            // The all-tasks entry gets a single placeholder row whose hidden index column is "0".
            if (Select_Task.Text.StartsWith("*** ALL Tasks ***  Redeploy ALL tasks")) // all tasks
            {
                XItem = new ListViewItem("ALL Task items");
                XItem.SubItems.Add("ALL Task items");
                XItem.SubItems.Add("Any");
                XItem.SubItems.Add("0");
                Task_Items_ListView.Items.Add(XItem);
                return;
            }

            // pas normal!! c'est un redeploy general a execution logique
            foreach (string X_TaskItem in Module1.Get_All_Task_Items(The_Ini, Select_Task.Text))
            {
                // The item number is the text after the last underscore, e.g. "..._3" gives "3".
                // It selects keys such as "_SubTask_Name_3" in the task's section of The_Ini,
                // which Buttons_Check set.
                string index = X_TaskItem.Substring(X_TaskItem.LastIndexOf("_") + 1);
                // A missing name key shows "Error"; a missing description shows an empty cell.
                XItem = new ListViewItem(Module1.Get_Ini(Select_Task.Text, "_SubTask_Name_" + index, "Error", The_Ini));
                XItem.SubItems.Add(Module1.Get_Ini(Select_Task.Text, "_SubTask_Description_" + index, "", The_Ini));
                IDeploy = 0;
                foreach (string Target in The_Targets)
                {
                    The_File = Module1.Get_Client_System_Ini(Target);
                    // A target counts when the number stored for this task under "Tasks" in its
                    // system ini is at least the item number. Val reads the leading number, and a
                    // missing value reads as "0". E.g. a stored "5" counts for items 1 to 5.
                    if (Conversion.Val(Module1.Get_Ini("Tasks", Select_Task.Text, "0", The_File)) >= Conversion.Val(index))
                        IDeploy = IDeploy + 1;
                }

                if (IDeploy != 0)
                {
                    // E.g. two of three targets at or past the item shows "Deploy OK   2/3". With
                    // no targets the count stays 0, so every row shows "Deploy Scheduled".
                    XItem.SubItems.Add("Deploy OK   " + IDeploy + "/" + The_Targets.Count);
                }
                else
                {
                    XItem.SubItems.Add("Deploy Scheduled");
                }

                // The hidden fourth column carries the item number that sorting and Apply read.
                XItem.SubItems.Add(index);
                Task_Items_ListView.Items.Add(XItem);
            }

            // Rows are ordered by column 3, the item number, so row order follows item order for
            // the checked-run rule and for Apply.
            var MyListViewSorter = new ListViewColumnSorter();
            MyListViewSorter.SortColumn = 3;
            MyListViewSorter.Order = SortOrder.Ascending;
            Task_Items_ListView.ListViewItemSorter = MyListViewSorter;
            Task_Items_ListView.Sort();
        }

        // item checked and checkbox activated
        private void Task_Items_ListView_ItemCheck(System.Object sender, ItemCheckEventArgs e)
        {
            // Makes the checked rows a run from the clicked row to the end. ItemCheck fires before
            // the state changes, so Checked still holds the old value. Checking row 2 of 4 leaves
            // rows 2 to 4 checked and row 1 unchecked; unchecking any row clears them all.
            bool Cocher = false;
            // Apply is enabled when the row is being checked, and disabled when it is being
            // cleared, since that clears every row.
            Apply_Button.Enabled = !Task_Items_ListView.Items[e.Index].Checked;
            // Detached while other rows change, because each Checked change raises ItemCheck again
            // and would re-enter this handler.
            Task_Items_ListView.ItemCheck -= Task_Items_ListView_ItemCheck;
            foreach (var Z_Item in Task_Items_ListView.Items)
            {
                // The late-bound "index" and "checked" resolve at run time to ListViewItem.Index
                // and Checked. Cocher is false for the rows before the clicked one, and from the
                // clicked row on it holds that row's new state.
                if (Operators.ConditionalCompareObjectEqual(NewLateBinding.LateGet(Z_Item, null, "index", new object[] {}, null, null, null), e.Index, true))
                {
                    Cocher = !Task_Items_ListView.Items[e.Index].Checked;
                    // On est sur l'item selectionné
                }

                NewLateBinding.LateSet(Z_Item, null, "checked", new object[] { Cocher }, null, null);
            }

            // Reattached for the next click. The framework then applies the clicked row's new
            // value, which matches what was set above.
            Task_Items_ListView.ItemCheck += Task_Items_ListView_ItemCheck;
        }

        // View resized
        private void Task_Items_ListView_Resize(object sender, System.EventArgs e)
        {
            // Uses the same split as Load: the two text columns share the width minus 100, the
            // status column is 100 and the index column stays hidden at 0.
            Task_Items_ListView.Columns[0].Width = System.Convert.ToInt32(Math.Round((Task_Items_ListView.Width - 100) / 2d));
            Task_Items_ListView.Columns[1].Width = System.Convert.ToInt32(Math.Round((Task_Items_ListView.Width - 100) / 2d));
            Task_Items_ListView.Columns[2].Width = 100;
            Task_Items_ListView.Columns[3].Width = 0;
        }

        // Apply button
        private void Apply_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Collects the checked range, records the redeployment through Save_Data for the
            // current mode, shows a summary and closes.
            string The_User_Flag = "";
            string First_Checked_Index = null;
            string Last_Unchecked_Index = null;
            string The_User = null;
            foreach (ListViewItem X_Item in Task_Items_ListView.Items)
            {
                if (X_Item.Checked)
                {
                    // CompareString treats null as an empty string, so this holds until the first
                    // checked row is seen, and that row's item number is kept.
                    if (Operators.CompareString(First_Checked_Index, null, true) == 0)
                    {
                        First_Checked_Index = X_Item.SubItems[3].Text;
                    }

                    // Only the displayed status changes; the window closes right after without
                    // reloading rows.
                    X_Item.SubItems[2].Text = "Redeploy Scheduled";
                }
                else
                {
                    // Keeps overwriting, so it ends as the index of the last unchecked row. That
                    // row sits just above the first checked one: with rows 1 to 4 and rows 3 and 4
                    // checked, First_Checked_Index is "3" and Last_Unchecked_Index is "2".
                    Last_Unchecked_Index = X_Item.SubItems[3].Text;
                }
            }

            // With no checked row the start index is "0". The all-tasks placeholder row carries
            // "0" as well.
            if (Operators.CompareString(First_Checked_Index, null, true) == 0)
            {
                First_Checked_Index = "0";
            }

            if (Operators.CompareString(Last_Unchecked_Index, null, true) == 0)
            {
                Last_Unchecked_Index = "0";
            }

            // The user name is the text before "@", e.g. "All Users  @ All Systems" gives "All
            // Users". In system mode the box is empty and the name is "".
            if (Select_User.Text.IndexOf("@") != -1)
            {
                The_User = Select_User.Text.Substring(0, Select_User.Text.IndexOf("@")).Trim();
            }
            else
            {
                The_User = "";
            }

            switch (Redeploy_Mode)
            {
                // With no targets, one call covers all assigned systems and passes the first
                // checked item number; the user name is not passed.
                case Redeploy_Modes.Global_Mode:
                    {
                        // Global redeploy
                        Save_Data.Redeploy_Task_From_Value(Is_System, Select_Task.Text, First_Checked_Index);
                        break;
                    }

                default:
                    {
                        foreach (string Target in The_Targets)
                        {
                            // For each target, the all-tasks entry records every task. Otherwise
                            // only the chosen task is recorded, with the item number from
                            // Last_Unchecked_Index.
                            if (Select_Task.Text.StartsWith("*** ALL Tasks ***"))
                            {
                                // All Tasks
                                Save_Data.Save_All_Task_Redeployment(Is_System, Target, The_User);
                            }
                            else
                            {
                                // One Task
                                Save_Data.Save_Task_Items_Redeployment(Is_System, Target, The_User, Select_Task.Text, Last_Unchecked_Index);
                            }
                        }

                        break;
                    }
            }

            // The summary names all systems when there are no targets, and otherwise lists each
            // target.
            if (The_Targets.Count == 0)
            {
                The_User_Flag = "Task  " + ControlChars.Tab + ":" + ControlChars.Tab + Select_Task.Text + Constants.vbCr + "System" + ControlChars.Tab + ":" + ControlChars.Tab + "All Systems";
            }
            else
            {
                The_User_Flag = "Task  " + ControlChars.Tab + ":" + ControlChars.Tab + Select_Task.Text + Constants.vbCr + "System" + ControlChars.Tab + ":";
                int j = 0;
                foreach (string Target in The_Targets)
                {
                    if (j == 0)
                    {
                        The_User_Flag = The_User_Flag + ControlChars.Tab + Target;
                    }
                    else
                    {
                        // Targets after the first go on new lines indented with tabs, so they line
                        // up under the first.
                        The_User_Flag = The_User_Flag + "\r\n\t " + ControlChars.Tab + Target;
                    }

                    j = j + 1;
                }
            }

            // The closing line tells when the redeployment takes effect; user mode also shows the
            // chosen user name.
            if (Is_System)
            {
                The_User_Flag = The_User_Flag + Constants.vbCr + Constants.vbCr + "System Task Items will be redeployed to the system(s) at next agent start";
            }
            else
            {
                The_User_Flag = The_User_Flag + Constants.vbCr + "User  " + ControlChars.Tab + ":" + ControlChars.Tab + The_User + Constants.vbCr + Constants.vbCr + "User Task Items will be redeployed to the system(s)/user(s) the next time user log on";
            }

            // Apply is disabled before the message box, and Close runs once the box is dismissed.
            Apply_Button.Enabled = false;
            Interaction.MsgBox(The_User_Flag, MsgBoxStyle.Information, null);
            Close();
        }

        // Is system check changed
        private void System_RadioButton_CheckedChanged(object sender, System.EventArgs e)
        {
            // Acts only when this button becomes checked. The other button's unchecked transition
            // is ignored, so one switch runs Buttons_Check once.
            if (System_RadioButton.Checked)
            {
                Is_System = true;
                Buttons_Check();
            }
        }

        // Is user check changed
        private void User_RadioButton_CheckedChanged(object sender, System.EventArgs e)
        {
            if (User_RadioButton.Checked)
            {
                Is_System = false;
                Buttons_Check();
            }
        }

        /// <summary>
        /// Applies the current Is_System: sets The_Ini, the window title and whether the user box
        /// is usable, then reloads tasks and users.
        /// </summary>
        private void Buttons_Check()
        {
            if (Is_System)
            {
                // The_Ini is set before Load_Tasks, because selecting a task there rebuilds the
                // item rows from The_Ini.
                The_Ini = Module1.System_Ini;
                Select_User.Enabled = false;
                switch (The_Targets.Count)
                {
                    case 0:
                        {
                            Text = "Redeploy Task to all assigned Systems";
                            break;
                        }

                    case 1:
                        {
                            Text = "Redeploy Task to System: " + The_Targets[0];
                            break;
                        }

                    default:
                        {
                            // E.g. three targets give "Redeploy Task to 3 Systems: ".
                            Text = "Redeploy Task to " + The_Targets.Count + " Systems: ";
                            break;
                        }
                }
            }
            else
            {
                // User mode reads items from the user ini and lets a user be chosen.
                The_Ini = Module1.User_Ini;
                Select_User.Enabled = true;
                switch (The_Targets.Count)
                {
                    case 0:
                        {
                            Text = "Redeploy Task to all assigned Users";
                            break;
                        }

                    case 1:
                        {
                            Text = "Redeploy Task to User: " + The_Targets[0];
                            break;
                        }

                    default:
                        {
                            Text = "Redeploy Task to " + The_Targets.Count + " Users: ";
                            break;
                        }
                }
            }

            // Load_Tasks runs before Load_Users. In user mode Load_Users then selects a user,
            // which runs Load_Tasks again with that user's tag.
            Load_Tasks();
            Load_Users();
            // In system mode the user box is hidden as well as disabled.
            Select_User.Visible = !Is_System;
        }

        // Exit button
        private void Exit_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Closing raises FormClosing, which re-enables the main form.
            Close();
        }

        // install button
        private void Client_ToolStrip_Agent_Install_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Asks Clients.Initiate_Action to install the agent on each target in turn.
            // Status_Label is a property and cannot be passed by ref, so a local copy is passed
            // and whatever label comes back is stored again.
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Agent_Install, ref The_Label);
                Status_Label = The_Label;
            }
        }

        // Delete button
        private void Client_ToolStrip_Agent_Delete_Button_Click(System.Object sender, System.EventArgs e)
        {
            // The same loop, sending Agent_Uninstall; nothing happens when there are no targets.
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Agent_Uninstall, ref The_Label);
                Status_Label = The_Label;
            }
        }

        // Restart button
        private void Client_ToolStrip_Agent_Restart_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Sends Agent_Restart for each target, with the same label round trip.
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Agent_Restart, ref The_Label);
                Status_Label = The_Label;
            }
        }

        // Affinitty
        private void Client_ToolStrip_User_Affinity_Button_Click(System.Object sender, System.EventArgs e)
        {
            // Sends Toggle_Affinity for each target.
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Toggle_Affinity, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Remote_Control for each target from the menu item labelled VNC Remote Control.
        /// </summary>
        private void System_Client_Remote_Control_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Remote_Control, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Remote_Desktop for each target.
        /// </summary>
        private void System_Client_MS_Remote_Desktop_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Remote_Desktop, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Admin_Share for each target.
        /// </summary>
        private void System_Client_Admin_Share_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Admin_Share, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Registry for each target.
        /// </summary>
        private void System_Client_Registry_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Registry, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends MMC for each target from the Computer Management item.
        /// </summary>
        private void System_Client_Computer_Management_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.MMC, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Remote_Command for each target.
        /// </summary>
        private void System_Client_Computer_Remote_Command_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Remote_Command, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends WOL for each target from the Wake On Lan item.
        /// </summary>
        private void System_Client_WOL_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.WOL, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Reboot for each target.
        /// </summary>
        private void System_Client_Restart_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Reboot, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Shutdown for each target.
        /// </summary>
        private void System_Client_Shutdown_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Shutdown, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Opens an Assign_Direct_Form for the same targets with kind 2. It receives this form's
        /// collection itself, so both windows share one StringCollection.
        /// </summary>
        private void Client_ToolStrip_Assign_Direct_Button_Click(System.Object sender, System.EventArgs e)
        {
            var Deploymnets_Form = new Assign_Direct_Form();
            Deploymnets_Form.Target = The_Targets;
            Deploymnets_Form.Target_Type = 2;
            Deploymnets_Form.Show();
        }

        /// <summary>
        /// Opens another Redeploy_Form on the same collection with kind 2. Its Target setter
        /// rewrites the entries in place, but entries already normalized stay as they are.
        /// </summary>
        private void Client_ToolStrip_Redeploy_Button_Click(System.Object sender, System.EventArgs e)
        {
            var New_Redeploy_Form = new Redeploy_Form();
            New_Redeploy_Form.Target = The_Targets;
            New_Redeploy_Form.Target_Type = 2;
            New_Redeploy_Form.Show();
        }

        /// <summary>
        /// Sends Copy for each target.
        /// </summary>
        private void Client_ToolStrip_Copy_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Copy, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Paste for each target.
        /// </summary>
        private void Client_ToolStrip_Paste_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Paste, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Sends Log for each target.
        /// </summary>
        private void Client_ToolStrip_Log_Button_Click(System.Object sender, System.EventArgs e)
        {
            foreach (string The_Target in The_Targets)
            {
                var The_Label = Status_Label;
                Clients.Initiate_Action(true, The_Target, Clients.Client_Actions.Log, ref The_Label);
                Status_Label = The_Label;
            }
        }

        /// <summary>
        /// Only computer targets act, with one inventory window per target and the button set taken
        /// from the user settings. For every other target kind the branches are empty and the click
        /// does nothing.
        /// </summary>
        private void Client_ToolStrip_Inventory_Button_Click(System.Object sender, System.EventArgs e)
        {
            {
                var withBlock = The_Target_Type;
                if (Operators.CompareString(withBlock, "Domain Name", true) == 0)
                {
                }
                else if (Operators.CompareString(withBlock, "Domain Organizational Unit", true) == 0)
                {
                }
                else if (Operators.CompareString(withBlock, "Domain Group", true) == 0)
                {
                }
                else if (Operators.CompareString(withBlock, "PC_ComputerName", true) == 0)
                {
                    foreach (string The_Target in The_Targets)
                        new Class_Inventory(The_Target, (Class_Inventory.Button_Types)SysaTec.Module1.User_Settings.Systems_Inventory_Button).Show();
                }
                else if (Operators.CompareString(withBlock, "UserName", true) == 0)
                {
                }
                else if (Operators.CompareString(withBlock, "Domain OU (User)", true) == 0)
                {
                }
                else if (Operators.CompareString(withBlock, "Domain Group", true) == 0)
                {
                }
            }
        }

        private void Target_ListView_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Runs on Click and acts only when an item is selected.
            if (Target_ListView.SelectedItems.Count > 0)
            {
                {
                    var withBlock = The_Target_Type;
                    if (Operators.CompareString(withBlock, "Domain Name", true) == 0)
                    {
                    }
                    else if (Operators.CompareString(withBlock, "Domain Organizational Unit", true) == 0)
                    {
                    }
                    else if (Operators.CompareString(withBlock, "Domain Group", true) == 0)
                    {
                    }
                    else if (Operators.CompareString(withBlock, "PC_ComputerName", true) == 0)
                    {
                        // For a computer target, opens an inventory window for the clicked entry's
                        // text.
                        new Class_Inventory(Target_ListView.SelectedItems[0].Text, (Class_Inventory.Button_Types)SysaTec.Module1.User_Settings.Systems_Inventory_Button).Show();
                    }
                    else if (Operators.CompareString(withBlock, "UserName", true) == 0)
                    {
                        // For a user target, runs DO_User_Info on a new thread. The_Client is set
                        // before Start, so the thread sees it.
                        var C_Action = new Clients.Client_Actions_Class();
                        var The_Process = new System.Threading.Thread(C_Action.DO_User_Info);
                        C_Action.The_Client = Target_ListView.SelectedItems[0].Text;
                        // The apartment state can only be set before the thread starts, so it is
                        // set here, before Start.
                        The_Process.TrySetApartmentState(System.Threading.ApartmentState.STA);
                        // As a background thread, it does not keep the process alive when the
                        // application exits.
                        The_Process.IsBackground = true;
                        The_Process.Start();
                    }
                    else if (Operators.CompareString(withBlock, "Domain OU (User)", true) == 0)
                    {
                    }
                    else if (Operators.CompareString(withBlock, "Domain Group", true) == 0)
                    {
                    }
                }
            }
        }

        private void Select_User_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Tag gets the text before '@', trimmed, e.g. "All Users  @ PC01" gives "All Users".
            // Load_Tasks reads it to pick each target's user ini.
            Select_User.Tag = Select_User.Text.Split('@')[0].Trim();
            Load_Tasks();
            // Opens the refreshed task list so a task can be picked at once.
            Select_Task.DroppedDown = true;
        }
    }
}
