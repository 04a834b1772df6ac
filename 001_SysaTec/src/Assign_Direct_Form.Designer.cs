using System;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;

namespace SysaTec {
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Assign_Direct_Form : System.Windows.Forms.Form
    {
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try {
                if (disposing && this.components != null) {
                    this.components.Dispose();
                }
            }
            finally {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolTip")]
        private System.Windows.Forms.ToolTip _ToolTip;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Exit_Button")]
        private System.Windows.Forms.Button _Exit_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox2")]
        private System.Windows.Forms.GroupBox _GroupBox2;
        [System.Runtime.CompilerServices.AccessedThroughProperty("GroupBox3")]
        private System.Windows.Forms.GroupBox _GroupBox3;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_RadioButton")]
        private System.Windows.Forms.RadioButton _System_RadioButton;
        [System.Runtime.CompilerServices.AccessedThroughProperty("User_RadioButton")]
        private System.Windows.Forms.RadioButton _User_RadioButton;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Not_Assigned_ListView")]
        private System.Windows.Forms.ListView _Not_Assigned_ListView;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Assigned_ListView")]
        private System.Windows.Forms.ListView _Assigned_ListView;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Assign_Remove_Button")]
        private System.Windows.Forms.Button _Assign_Remove_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Assign_Allow_Add_Button")]
        private System.Windows.Forms.Button _Assign_Allow_Add_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Assign_Deny_Add_Button")]
        private System.Windows.Forms.Button _Assign_Deny_Add_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ColumnHeader3")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader3;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ColumnHeader1")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader1;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ColumnHeader2")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader2;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_ContextMenu")]
        private System.Windows.Forms.ContextMenuStrip _Task_ContextMenu;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_Context_Add")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Add;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_Context_Import")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Import;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_Context_Edit")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Edit;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_Context_Delete")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Delete;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_Context_Redeploy")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Redeploy;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Task_Context_Assign")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Assign;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator11")]
        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator11;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Panel1")]
        private System.Windows.Forms.Panel _Panel1;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip")]
        private System.Windows.Forms.ToolStrip _Client_ToolStrip;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Agent_Install_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Agent_Install_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Agent_Delete_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Agent_Delete_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Agent_Restart_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Agent_Restart_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Blacklist_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Blacklist_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_User_Affinity_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_User_Affinity_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Remote_Tool_Button")]
        private System.Windows.Forms.ToolStripDropDownButton _Client_ToolStrip_Remote_Tool_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Remote_Control_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Remote_Control_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_MS_Remote_Desktop_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_MS_Remote_Desktop_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator23")]
        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator23;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Admin_Share_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Admin_Share_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Registry_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Registry_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Computer_Management_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Computer_Management_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Computer_Remote_Command_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Computer_Remote_Command_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator28")]
        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator28;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_WOL_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_WOL_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Restart_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Restart_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Shutdown_Button")]
        private System.Windows.Forms.ToolStripMenuItem _System_Client_Shutdown_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator27")]
        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator27;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Assign_Direct_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Assign_Direct_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Redeploy_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Redeploy_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Copy_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Copy_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Paste_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Paste_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator24")]
        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator24;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Log_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Log_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Inventory_Button")]
        private System.Windows.Forms.ToolStripButton _Client_ToolStrip_Inventory_Button;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Target_ListView")]
        private System.Windows.Forms.ListView _Target_ListView;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Label1")]
        private System.Windows.Forms.Label _Label1;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_ProgressBar")]
        private System.Windows.Forms.ProgressBar _Clients_ProgressBar;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Status_Label")]
        private System.Windows.Forms.Label _Status_Label;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Assign_Direct_Form));
            this.ToolTip = new System.Windows.Forms.ToolTip(this.components);
            this.Assign_Deny_Add_Button = new System.Windows.Forms.Button();
            this.Assign_Remove_Button = new System.Windows.Forms.Button();
            this.Assign_Allow_Add_Button = new System.Windows.Forms.Button();
            this.Exit_Button = new System.Windows.Forms.Button();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.System_RadioButton = new System.Windows.Forms.RadioButton();
            this.User_RadioButton = new System.Windows.Forms.RadioButton();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.Not_Assigned_ListView = new System.Windows.Forms.ListView();
            this.ColumnHeader3 = (System.Windows.Forms.ColumnHeader)new System.Windows.Forms.ColumnHeader();
            this.Task_ContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.Task_Context_Add = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Import = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Edit = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Delete = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Assign = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Redeploy = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator11 = new System.Windows.Forms.ToolStripSeparator();
            this.Assigned_ListView = new System.Windows.Forms.ListView();
            this.ColumnHeader1 = (System.Windows.Forms.ColumnHeader)new System.Windows.Forms.ColumnHeader();
            this.ColumnHeader2 = (System.Windows.Forms.ColumnHeader)new System.Windows.Forms.ColumnHeader();
            this.Panel1 = new System.Windows.Forms.Panel();
            this.Target_ListView = new System.Windows.Forms.ListView();
            this.Status_Label = new System.Windows.Forms.Label();
            this.Clients_ProgressBar = new System.Windows.Forms.ProgressBar();
            this.Client_ToolStrip = new System.Windows.Forms.ToolStrip();
            this.Client_ToolStrip_Agent_Install_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Agent_Delete_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Agent_Restart_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Blacklist_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_User_Affinity_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Remote_Tool_Button = new System.Windows.Forms.ToolStripDropDownButton();
            this.System_Client_Remote_Control_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.System_Client_MS_Remote_Desktop_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator23 = new System.Windows.Forms.ToolStripSeparator();
            this.System_Client_Admin_Share_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.System_Client_Registry_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.System_Client_Computer_Management_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.System_Client_Computer_Remote_Command_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator28 = new System.Windows.Forms.ToolStripSeparator();
            this.System_Client_WOL_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.System_Client_Restart_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.System_Client_Shutdown_Button = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator27 = new System.Windows.Forms.ToolStripSeparator();
            this.Client_ToolStrip_Assign_Direct_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Redeploy_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Copy_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Paste_Button = new System.Windows.Forms.ToolStripButton();
            this.ToolStripSeparator24 = new System.Windows.Forms.ToolStripSeparator();
            this.Client_ToolStrip_Log_Button = new System.Windows.Forms.ToolStripButton();
            this.Client_ToolStrip_Inventory_Button = new System.Windows.Forms.ToolStripButton();
            this.Label1 = new System.Windows.Forms.Label();
            this.GroupBox2.SuspendLayout();
            this.GroupBox3.SuspendLayout();
            this.Task_ContextMenu.SuspendLayout();
            this.Panel1.SuspendLayout();
            this.Client_ToolStrip.SuspendLayout();
            this.SuspendLayout();
            //
            //Assign_Deny_Add_Button
            //
            this.Assign_Deny_Add_Button.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.Assign_Deny_Add_Button.Image = My.Resources.Resources.Arrow_Left_Red;
            this.Assign_Deny_Add_Button.Location = new System.Drawing.Point(264, 80);
            this.Assign_Deny_Add_Button.Name = "Assign_Deny_Add_Button";
            this.Assign_Deny_Add_Button.Size = new System.Drawing.Size(21, 21);
            this.Assign_Deny_Add_Button.TabIndex = 21;
            this.Assign_Deny_Add_Button.Tag = "Add Deny Assignment";
            this.ToolTip.SetToolTip(this.Assign_Deny_Add_Button, "Add \"Deny\" Assignment");
            this.Assign_Deny_Add_Button.UseVisualStyleBackColor = true;
            //
            //Assign_Remove_Button
            //
            this.Assign_Remove_Button.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.Assign_Remove_Button.Image = My.Resources.Resources.Arrow_Right_Green;
            this.Assign_Remove_Button.Location = new System.Drawing.Point(264, 149);
            this.Assign_Remove_Button.Margin = new System.Windows.Forms.Padding(0);
            this.Assign_Remove_Button.Name = "Assign_Remove_Button";
            this.Assign_Remove_Button.Size = new System.Drawing.Size(21, 21);
            this.Assign_Remove_Button.TabIndex = 20;
            this.Assign_Remove_Button.Tag = "Remove Assignment";
            this.ToolTip.SetToolTip(this.Assign_Remove_Button, "Remove Selected Assignment(s)");
            this.Assign_Remove_Button.UseVisualStyleBackColor = true;
            //
            //Assign_Allow_Add_Button
            //
            this.Assign_Allow_Add_Button.Anchor = System.Windows.Forms.AnchorStyles.Top;
            this.Assign_Allow_Add_Button.Image = My.Resources.Resources.Arrow_Left_Green;
            this.Assign_Allow_Add_Button.Location = new System.Drawing.Point(264, 53);
            this.Assign_Allow_Add_Button.Name = "Assign_Allow_Add_Button";
            this.Assign_Allow_Add_Button.Size = new System.Drawing.Size(21, 21);
            this.Assign_Allow_Add_Button.TabIndex = 19;
            this.Assign_Allow_Add_Button.Tag = "Add Allow Assignment";
            this.ToolTip.SetToolTip(this.Assign_Allow_Add_Button, "Add \"Allow\" Assignment");
            this.Assign_Allow_Add_Button.UseVisualStyleBackColor = true;
            //
            //Exit_Button
            //
            this.Exit_Button.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Exit_Button.Location = new System.Drawing.Point(491, 56);
            this.Exit_Button.Name = "Exit_Button";
            this.Exit_Button.Size = new System.Drawing.Size(75, 23);
            this.Exit_Button.TabIndex = 4;
            this.Exit_Button.Text = "Exit";
            this.Exit_Button.UseVisualStyleBackColor = true;
            //
            //GroupBox2
            //
            this.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.GroupBox2.Controls.Add(this.System_RadioButton);
            this.GroupBox2.Controls.Add(this.User_RadioButton);
            this.GroupBox2.Location = new System.Drawing.Point(12, 82);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(554, 51);
            this.GroupBox2.TabIndex = 28;
            this.GroupBox2.TabStop = false;
            //
            //System_RadioButton
            //
            this.System_RadioButton.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.System_RadioButton.AutoSize = true;
            this.System_RadioButton.Checked = true;
            this.System_RadioButton.Location = new System.Drawing.Point(167, 19);
            this.System_RadioButton.Name = "System_RadioButton";
            this.System_RadioButton.Size = new System.Drawing.Size(91, 17);
            this.System_RadioButton.TabIndex = 1;
            this.System_RadioButton.TabStop = true;
            this.System_RadioButton.Text = "System Tasks";
            this.System_RadioButton.UseVisualStyleBackColor = true;
            //
            //User_RadioButton
            //
            this.User_RadioButton.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.User_RadioButton.AutoSize = true;
            this.User_RadioButton.Location = new System.Drawing.Point(296, 19);
            this.User_RadioButton.Name = "User_RadioButton";
            this.User_RadioButton.Size = new System.Drawing.Size(79, 17);
            this.User_RadioButton.TabIndex = 0;
            this.User_RadioButton.Text = "User Tasks";
            this.User_RadioButton.UseVisualStyleBackColor = true;
            //
            //GroupBox3
            //
            this.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.GroupBox3.Controls.Add(this.Assign_Deny_Add_Button);
            this.GroupBox3.Controls.Add(this.Assign_Remove_Button);
            this.GroupBox3.Controls.Add(this.Assign_Allow_Add_Button);
            this.GroupBox3.Controls.Add(this.Not_Assigned_ListView);
            this.GroupBox3.Controls.Add(this.Assigned_ListView);
            this.GroupBox3.Location = new System.Drawing.Point(12, 139);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(551, 364);
            this.GroupBox3.TabIndex = 29;
            this.GroupBox3.TabStop = false;
            //
            //Not_Assigned_ListView
            //
            this.Not_Assigned_ListView.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom;
            this.Not_Assigned_ListView.AutoArrange = false;
            this.Not_Assigned_ListView.CheckBoxes = true;
            this.Not_Assigned_ListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { this.ColumnHeader3 });
            this.Not_Assigned_ListView.ContextMenuStrip = this.Task_ContextMenu;
            this.Not_Assigned_ListView.FullRowSelect = true;
            this.Not_Assigned_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.Not_Assigned_ListView.HideSelection = false;
            this.Not_Assigned_ListView.LabelWrap = false;
            this.Not_Assigned_ListView.Location = new System.Drawing.Point(290, 12);
            this.Not_Assigned_ListView.Name = "Not_Assigned_ListView";
            this.Not_Assigned_ListView.ShowGroups = false;
            this.Not_Assigned_ListView.Size = new System.Drawing.Size(261, 350);
            this.Not_Assigned_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.Not_Assigned_ListView.TabIndex = 4;
            this.Not_Assigned_ListView.UseCompatibleStateImageBehavior = false;
            this.Not_Assigned_ListView.View = System.Windows.Forms.View.Details;
            //
            //ColumnHeader3
            //
            this.ColumnHeader3.Text = "All System Tasks";
            this.ColumnHeader3.Width = 251;
            //
            //Task_ContextMenu
            //
            this.Task_ContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.Task_Context_Add, 
				this.Task_Context_Import, this.Task_Context_Edit, this.Task_Context_Delete, this.Task_Context_Assign, 
				this.Task_Context_Redeploy, this.ToolStripSeparator11 });
            this.Task_ContextMenu.Name = "Clients_MenuStrip";
            this.Task_ContextMenu.Size = new System.Drawing.Size(187, 142);
            //
            //Task_Context_Add
            //
            this.Task_Context_Add.Image = My.Resources.Resources.Add_Transparant;
            this.Task_Context_Add.Name = "Task_Context_Add";
            this.Task_Context_Add.Size = new System.Drawing.Size(186, 22);
            this.Task_Context_Add.Text = "Add Task . . .";
            //
            //Task_Context_Import
            //
            this.Task_Context_Import.Image = My.Resources.Resources.Import;
            this.Task_Context_Import.Name = "Task_Context_Import";
            this.Task_Context_Import.Size = new System.Drawing.Size(186, 22);
            this.Task_Context_Import.Tag = "Import System Task from tasklibrary.example";
            this.Task_Context_Import.Text = "Import Task . . .";
            this.Task_Context_Import.Visible = false;
            //
            //Task_Context_Edit
            //
            this.Task_Context_Edit.Image = My.Resources.Resources.Tools;
            this.Task_Context_Edit.Name = "Task_Context_Edit";
            this.Task_Context_Edit.Size = new System.Drawing.Size(186, 22);
            this.Task_Context_Edit.Text = "Edit Task . . .";
            //
            //Task_Context_Delete
            //
            this.Task_Context_Delete.Image = My.Resources.Resources.Delete_Transparant;
            this.Task_Context_Delete.Name = "Task_Context_Delete";
            this.Task_Context_Delete.Size = new System.Drawing.Size(186, 22);
            this.Task_Context_Delete.Text = "Delete Task . . .";
            //
            //Task_Context_Assign
            //
            this.Task_Context_Assign.Image = My.Resources.Resources.Assign;
            this.Task_Context_Assign.Name = "Task_Context_Assign";
            this.Task_Context_Assign.Size = new System.Drawing.Size(186, 22);
            this.Task_Context_Assign.Text = "Task Assignments . . .";
            //
            //Task_Context_Redeploy
            //
            this.Task_Context_Redeploy.Image = My.Resources.Resources.Redo_Transparant;
            this.Task_Context_Redeploy.Name = "Task_Context_Redeploy";
            this.Task_Context_Redeploy.Size = new System.Drawing.Size(186, 22);
            this.Task_Context_Redeploy.Tag = "Redeploy task to assigned computers  . . . ";
            this.Task_Context_Redeploy.Text = "Redeploy Task . . .";
            this.Task_Context_Redeploy.ToolTipText = "Redeploy task  to assigned computers . . .";
            //
            //ToolStripSeparator11
            //
            this.ToolStripSeparator11.Name = "ToolStripSeparator11";
            this.ToolStripSeparator11.Size = new System.Drawing.Size(183, 6);
            //
            //Assigned_ListView
            //
            this.Assigned_ListView.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.Assigned_ListView.CheckBoxes = true;
            this.Assigned_ListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { this.ColumnHeader1, this.ColumnHeader2 });
            this.Assigned_ListView.ContextMenuStrip = this.Task_ContextMenu;
            this.Assigned_ListView.FullRowSelect = true;
            this.Assigned_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.Assigned_ListView.HideSelection = false;
            this.Assigned_ListView.Location = new System.Drawing.Point(6, 12);
            this.Assigned_ListView.Name = "Assigned_ListView";
            this.Assigned_ListView.Size = new System.Drawing.Size(255, 350);
            this.Assigned_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.Assigned_ListView.TabIndex = 1;
            this.Assigned_ListView.UseCompatibleStateImageBehavior = false;
            this.Assigned_ListView.View = System.Windows.Forms.View.Details;
            //
            //ColumnHeader1
            //
            this.ColumnHeader1.Text = "Assigned tasks";
            this.ColumnHeader1.Width = 165;
            //
            //ColumnHeader2
            //
            this.ColumnHeader2.Text = "Assigned to";
            this.ColumnHeader2.Width = 86;
            //
            //Panel1
            //
            this.Panel1.Controls.Add(this.Target_ListView);
            this.Panel1.Controls.Add(this.Status_Label);
            this.Panel1.Controls.Add(this.Clients_ProgressBar);
            this.Panel1.Controls.Add(this.Client_ToolStrip);
            this.Panel1.Controls.Add(this.Exit_Button);
            this.Panel1.Controls.Add(this.GroupBox2);
            this.Panel1.Controls.Add(this.Label1);
            this.Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Panel1.Location = new System.Drawing.Point(0, 0);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(575, 528);
            this.Panel1.TabIndex = 31;
            //
            //Target_ListView
            //
            this.Target_ListView.Activation = System.Windows.Forms.ItemActivation.OneClick;
            this.Target_ListView.Alignment = System.Windows.Forms.ListViewAlignment.Left;
            this.Target_ListView.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.Target_ListView.AutoArrange = false;
            this.Target_ListView.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.Target_ListView.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.Target_ListView.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, Conversions.ToByte(0));
            this.Target_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None;
            this.Target_ListView.HotTracking = true;
            this.Target_ListView.HoverSelection = true;
            this.Target_ListView.Location = new System.Drawing.Point(64, 8);
            this.Target_ListView.MultiSelect = false;
            this.Target_ListView.Name = "Target_ListView";
            this.Target_ListView.ShowGroups = false;
            this.Target_ListView.Size = new System.Drawing.Size(502, 35);
            this.Target_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.Target_ListView.TabIndex = 138;
            this.Target_ListView.UseCompatibleStateImageBehavior = false;
            this.Target_ListView.View = System.Windows.Forms.View.List;
            //
            //Status_Label
            //
            this.Status_Label.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.Status_Label.AutoSize = true;
            this.Status_Label.Location = new System.Drawing.Point(10, 509);
            this.Status_Label.Name = "Status_Label";
            this.Status_Label.Size = new System.Drawing.Size(72, 13);
            this.Status_Label.TabIndex = 140;
            this.Status_Label.Text = "Fetching data";
            this.Status_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            //Clients_ProgressBar
            //
            this.Clients_ProgressBar.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.Clients_ProgressBar.Location = new System.Drawing.Point(88, 511);
            this.Clients_ProgressBar.Name = "Clients_ProgressBar";
            this.Clients_ProgressBar.Size = new System.Drawing.Size(475, 10);
            this.Clients_ProgressBar.Step = 1;
            this.Clients_ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
            this.Clients_ProgressBar.TabIndex = 102;
            this.Clients_ProgressBar.Visible = false;
            //
            //Client_ToolStrip
            //
            this.Client_ToolStrip.AllowMerge = false;
            this.Client_ToolStrip.BackColor = System.Drawing.Color.Transparent;
            this.Client_ToolStrip.Dock = System.Windows.Forms.DockStyle.None;
            this.Client_ToolStrip.GripMargin = new System.Windows.Forms.Padding(0);
            this.Client_ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.Client_ToolStrip.ImageScalingSize = new System.Drawing.Size(22, 22);
            this.Client_ToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.Client_ToolStrip_Agent_Install_Button, this.Client_ToolStrip_Agent_Delete_Button, 
				this.Client_ToolStrip_Agent_Restart_Button, this.Client_ToolStrip_Blacklist_Button, this.Client_ToolStrip_User_Affinity_Button, 
				this.Client_ToolStrip_Remote_Tool_Button, this.ToolStripSeparator27, this.Client_ToolStrip_Assign_Direct_Button, 
				this.Client_ToolStrip_Redeploy_Button, this.Client_ToolStrip_Copy_Button, this.Client_ToolStrip_Paste_Button, 
				this.ToolStripSeparator24, this.Client_ToolStrip_Log_Button, this.Client_ToolStrip_Inventory_Button });
            this.Client_ToolStrip.Location = new System.Drawing.Point(10, 51);
            this.Client_ToolStrip.Name = "Client_ToolStrip";
            this.Client_ToolStrip.Padding = new System.Windows.Forms.Padding(0);
            this.Client_ToolStrip.Size = new System.Drawing.Size(309, 29);
            this.Client_ToolStrip.Stretch = true;
            this.Client_ToolStrip.TabIndex = 137;
            this.Client_ToolStrip.Tag = "Client Tools";
            this.Client_ToolStrip.Text = "Client Tools";
            //
            //Client_ToolStrip_Agent_Install_Button
            //
            this.Client_ToolStrip_Agent_Install_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Agent_Install_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Agent_Install_Button.Image");
            this.Client_ToolStrip_Agent_Install_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Agent_Install_Button.Name = "Client_ToolStrip_Agent_Install_Button";
            this.Client_ToolStrip_Agent_Install_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Agent_Install_Button.Tag = "Install Remote Agent ...";
            this.Client_ToolStrip_Agent_Install_Button.Text = "ToolStripButton13";
            this.Client_ToolStrip_Agent_Install_Button.ToolTipText = "Install Remote Agent ...";
            //
            //Client_ToolStrip_Agent_Delete_Button
            //
            this.Client_ToolStrip_Agent_Delete_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Agent_Delete_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Agent_Delete_Button.Image");
            this.Client_ToolStrip_Agent_Delete_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Agent_Delete_Button.Name = "Client_ToolStrip_Agent_Delete_Button";
            this.Client_ToolStrip_Agent_Delete_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Agent_Delete_Button.Tag = "Uninstall Remote Agent";
            this.Client_ToolStrip_Agent_Delete_Button.Text = "ToolStripButton14";
            this.Client_ToolStrip_Agent_Delete_Button.ToolTipText = "Uninstall Remote Agent";
            //
            //Client_ToolStrip_Agent_Restart_Button
            //
            this.Client_ToolStrip_Agent_Restart_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Agent_Restart_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Agent_Restart_Button.Image");
            this.Client_ToolStrip_Agent_Restart_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Agent_Restart_Button.Name = "Client_ToolStrip_Agent_Restart_Button";
            this.Client_ToolStrip_Agent_Restart_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Agent_Restart_Button.Tag = "Restart Remote Agent";
            this.Client_ToolStrip_Agent_Restart_Button.Text = "ToolStripButton15";
            this.Client_ToolStrip_Agent_Restart_Button.ToolTipText = "Restart Remote Agent";
            //
            //Client_ToolStrip_Blacklist_Button
            //
            this.Client_ToolStrip_Blacklist_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Blacklist_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Blacklist_Button.Image");
            this.Client_ToolStrip_Blacklist_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Blacklist_Button.Name = "Client_ToolStrip_Blacklist_Button";
            this.Client_ToolStrip_Blacklist_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Blacklist_Button.Text = "ToolStripButton3";
            this.Client_ToolStrip_Blacklist_Button.ToolTipText = "Toggle client blacklist status";
            this.Client_ToolStrip_Blacklist_Button.Visible = false;
            //
            //Client_ToolStrip_User_Affinity_Button
            //
            this.Client_ToolStrip_User_Affinity_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_User_Affinity_Button.Image = My.Resources.Resources.users__2_;
            this.Client_ToolStrip_User_Affinity_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_User_Affinity_Button.Name = "Client_ToolStrip_User_Affinity_Button";
            this.Client_ToolStrip_User_Affinity_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_User_Affinity_Button.Text = "Set User Affinity . . .";
            //
            //Client_ToolStrip_Remote_Tool_Button
            //
            this.Client_ToolStrip_Remote_Tool_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Remote_Tool_Button.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] { this.System_Client_Remote_Control_Button, 
				this.System_Client_MS_Remote_Desktop_Button, this.ToolStripSeparator23, this.System_Client_Admin_Share_Button, this.System_Client_Registry_Button, 
				this.System_Client_Computer_Management_Button, this.System_Client_Computer_Remote_Command_Button, this.ToolStripSeparator28, 
				this.System_Client_WOL_Button, this.System_Client_Restart_Button, this.System_Client_Shutdown_Button });
            this.Client_ToolStrip_Remote_Tool_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Remote_Tool_Button.Image");
            this.Client_ToolStrip_Remote_Tool_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Remote_Tool_Button.Name = "Client_ToolStrip_Remote_Tool_Button";
            this.Client_ToolStrip_Remote_Tool_Button.Size = new System.Drawing.Size(35, 26);
            this.Client_ToolStrip_Remote_Tool_Button.Text = "Remote Tools . . .";
            //
            //System_Client_Remote_Control_Button
            //
            this.System_Client_Remote_Control_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Remote_Control_Button.Image");
            this.System_Client_Remote_Control_Button.Name = "System_Client_Remote_Control_Button";
            this.System_Client_Remote_Control_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Remote_Control_Button.Text = "VNC Remote Control";
            //
            //System_Client_MS_Remote_Desktop_Button
            //
            this.System_Client_MS_Remote_Desktop_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_MS_Remote_Desktop_Button.Image");
            this.System_Client_MS_Remote_Desktop_Button.Name = "System_Client_MS_Remote_Desktop_Button";
            this.System_Client_MS_Remote_Desktop_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_MS_Remote_Desktop_Button.Text = "MS Remote Desktop";
            //
            //ToolStripSeparator23
            //
            this.ToolStripSeparator23.Name = "ToolStripSeparator23";
            this.ToolStripSeparator23.Size = new System.Drawing.Size(193, 6);
            //
            //System_Client_Admin_Share_Button
            //
            this.System_Client_Admin_Share_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Admin_Share_Button.Image");
            this.System_Client_Admin_Share_Button.Name = "System_Client_Admin_Share_Button";
            this.System_Client_Admin_Share_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Admin_Share_Button.Text = "Admin Share C$";
            //
            //System_Client_Registry_Button
            //
            this.System_Client_Registry_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Registry_Button.Image");
            this.System_Client_Registry_Button.Name = "System_Client_Registry_Button";
            this.System_Client_Registry_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Registry_Button.Text = "Registry";
            //
            //System_Client_Computer_Management_Button
            //
            this.System_Client_Computer_Management_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Computer_Management_Button.Image");
            this.System_Client_Computer_Management_Button.Name = "System_Client_Computer_Management_Button";
            this.System_Client_Computer_Management_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Computer_Management_Button.Text = "Computer Mangement";
            //
            //System_Client_Computer_Remote_Command_Button
            //
            this.System_Client_Computer_Remote_Command_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Computer_Remote_Command_Button.Image");
            this.System_Client_Computer_Remote_Command_Button.Name = "System_Client_Computer_Remote_Command_Button";
            this.System_Client_Computer_Remote_Command_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Computer_Remote_Command_Button.Text = "Remote Command . . .";
            //
            //ToolStripSeparator28
            //
            this.ToolStripSeparator28.Name = "ToolStripSeparator28";
            this.ToolStripSeparator28.Size = new System.Drawing.Size(193, 6);
            //
            //System_Client_WOL_Button
            //
            this.System_Client_WOL_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_WOL_Button.Image");
            this.System_Client_WOL_Button.Name = "System_Client_WOL_Button";
            this.System_Client_WOL_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_WOL_Button.Text = "Wake On Lan";
            //
            //System_Client_Restart_Button
            //
            this.System_Client_Restart_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Restart_Button.Image");
            this.System_Client_Restart_Button.Name = "System_Client_Restart_Button";
            this.System_Client_Restart_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Restart_Button.Text = "Restart . . . ";
            //
            //System_Client_Shutdown_Button
            //
            this.System_Client_Shutdown_Button.Image = (System.Drawing.Image)resources.GetObject("System_Client_Shutdown_Button.Image");
            this.System_Client_Shutdown_Button.Name = "System_Client_Shutdown_Button";
            this.System_Client_Shutdown_Button.Size = new System.Drawing.Size(196, 22);
            this.System_Client_Shutdown_Button.Text = "Shutdown . . .";
            //
            //ToolStripSeparator27
            //
            this.ToolStripSeparator27.Name = "ToolStripSeparator27";
            this.ToolStripSeparator27.Size = new System.Drawing.Size(6, 29);
            //
            //Client_ToolStrip_Assign_Direct_Button
            //
            this.Client_ToolStrip_Assign_Direct_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Assign_Direct_Button.Enabled = false;
            this.Client_ToolStrip_Assign_Direct_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Assign_Direct_Button.Image");
            this.Client_ToolStrip_Assign_Direct_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Assign_Direct_Button.Name = "Client_ToolStrip_Assign_Direct_Button";
            this.Client_ToolStrip_Assign_Direct_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Assign_Direct_Button.Text = "Assign Task to . . .";
            this.Client_ToolStrip_Assign_Direct_Button.ToolTipText = "Assign Task To . . .";
            //
            //Client_ToolStrip_Redeploy_Button
            //
            this.Client_ToolStrip_Redeploy_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Redeploy_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Redeploy_Button.Image");
            this.Client_ToolStrip_Redeploy_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Redeploy_Button.Name = "Client_ToolStrip_Redeploy_Button";
            this.Client_ToolStrip_Redeploy_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Redeploy_Button.Tag = "Redeploy Task to . . .";
            this.Client_ToolStrip_Redeploy_Button.Text = "ToolStripButton16";
            this.Client_ToolStrip_Redeploy_Button.ToolTipText = "Redeploy Task to . . .";
            //
            //Client_ToolStrip_Copy_Button
            //
            this.Client_ToolStrip_Copy_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Copy_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Copy_Button.Image");
            this.Client_ToolStrip_Copy_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Copy_Button.Name = "Client_ToolStrip_Copy_Button";
            this.Client_ToolStrip_Copy_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Copy_Button.Tag = "Copy Task Assignments";
            this.Client_ToolStrip_Copy_Button.Text = "Copy Task Assignments";
            this.Client_ToolStrip_Copy_Button.ToolTipText = "Copy Task Assignments";
            //
            //Client_ToolStrip_Paste_Button
            //
            this.Client_ToolStrip_Paste_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Paste_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Paste_Button.Image");
            this.Client_ToolStrip_Paste_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Paste_Button.Name = "Client_ToolStrip_Paste_Button";
            this.Client_ToolStrip_Paste_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Paste_Button.Tag = "Paste Task Assignments";
            this.Client_ToolStrip_Paste_Button.Text = "Paste Task Assignments";
            this.Client_ToolStrip_Paste_Button.ToolTipText = "Paste Task Assignments";
            //
            //ToolStripSeparator24
            //
            this.ToolStripSeparator24.Name = "ToolStripSeparator24";
            this.ToolStripSeparator24.Size = new System.Drawing.Size(6, 29);
            //
            //Client_ToolStrip_Log_Button
            //
            this.Client_ToolStrip_Log_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Log_Button.Image = (System.Drawing.Image)resources.GetObject("Client_ToolStrip_Log_Button.Image");
            this.Client_ToolStrip_Log_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Log_Button.Name = "Client_ToolStrip_Log_Button";
            this.Client_ToolStrip_Log_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Log_Button.Tag = "View RealTime Log ...";
            this.Client_ToolStrip_Log_Button.ToolTipText = "View RealTime Log ...";
            //
            //Client_ToolStrip_Inventory_Button
            //
            this.Client_ToolStrip_Inventory_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.Client_ToolStrip_Inventory_Button.Image = My.Resources.Resources.info;
            this.Client_ToolStrip_Inventory_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.Client_ToolStrip_Inventory_Button.Name = "Client_ToolStrip_Inventory_Button";
            this.Client_ToolStrip_Inventory_Button.Size = new System.Drawing.Size(26, 26);
            this.Client_ToolStrip_Inventory_Button.Text = "Inventory";
            //
            //Label1
            //
            this.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.Label1.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.Label1.Location = new System.Drawing.Point(8, 8);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(558, 35);
            this.Label1.TabIndex = 139;
            this.Label1.Text = "Target(s)";
            //
            //Assign_Direct_Form
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.CancelButton = this.Exit_Button;
            this.ClientSize = new System.Drawing.Size(575, 528);
            this.Controls.Add(this.GroupBox3);
            this.Controls.Add(this.Panel1);
            this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            this.IsMdiContainer = true;
            this.Name = "Assign_Direct_Form";
            this.Text = "SOLMEREN-Deploy    Direct Assignments";
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.GroupBox3.ResumeLayout(false);
            this.Task_ContextMenu.ResumeLayout(false);
            this.Panel1.ResumeLayout(false);
            this.Panel1.PerformLayout();
            this.Client_ToolStrip.ResumeLayout(false);
            this.Client_ToolStrip.PerformLayout();
            this.ResumeLayout(false);
        }

        internal virtual System.Windows.Forms.ToolTip ToolTip
        {
            get { return _ToolTip; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ToolTip = value; }
        }
        internal virtual System.Windows.Forms.Button Exit_Button
        {
            get { return _Exit_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Cancel_Button_Click;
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

        internal virtual System.Windows.Forms.GroupBox GroupBox2
        {
            get { return _GroupBox2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox2 = value; }
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox3
        {
            get { return _GroupBox3; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _GroupBox3 = value; }
        }


        internal virtual System.Windows.Forms.RadioButton System_RadioButton
        {
            get { return _System_RadioButton; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_CheckedChanged = this.System_RadioButton_CheckedChanged;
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
        internal virtual System.Windows.Forms.RadioButton User_RadioButton
        {
            get { return _User_RadioButton; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _User_RadioButton = value; }
        }

        internal virtual System.Windows.Forms.ListView Not_Assigned_ListView
        {
            get { return _Not_Assigned_ListView; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Not_Assigned_ListView = value; }
        }
        internal virtual System.Windows.Forms.ListView Assigned_ListView
        {
            get { return _Assigned_ListView; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Assigned_ListView = value; }
        }
        internal virtual System.Windows.Forms.Button Assign_Remove_Button
        {
            get { return _Assign_Remove_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Assign_Remove_Button_Click;
                if (_Assign_Remove_Button != null)
                {
                    _Assign_Remove_Button.Click -= value_Click;
                }

                _Assign_Remove_Button = value;
                if (_Assign_Remove_Button != null)
                {
                    _Assign_Remove_Button.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Assign_Allow_Add_Button
        {
            get { return _Assign_Allow_Add_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Assign_Allow_Add_Button_Click;
                if (_Assign_Allow_Add_Button != null)
                {
                    _Assign_Allow_Add_Button.Click -= value_Click;
                }

                _Assign_Allow_Add_Button = value;
                if (_Assign_Allow_Add_Button != null)
                {
                    _Assign_Allow_Add_Button.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Assign_Deny_Add_Button
        {
            get { return _Assign_Deny_Add_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Assign_Deny_Add_Button_Click;
                if (_Assign_Deny_Add_Button != null)
                {
                    _Assign_Deny_Add_Button.Click -= value_Click;
                }

                _Assign_Deny_Add_Button = value;
                if (_Assign_Deny_Add_Button != null)
                {
                    _Assign_Deny_Add_Button.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader3
        {
            get { return _ColumnHeader3; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ColumnHeader3 = value; }
        }
        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader1
        {
            get { return _ColumnHeader1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ColumnHeader1 = value; }
        }

        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader2
        {
            get { return _ColumnHeader2; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ColumnHeader2 = value; }
        }

        internal virtual System.Windows.Forms.ContextMenuStrip Task_ContextMenu
        {
            get { return _Task_ContextMenu; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Task_ContextMenu = value; }
        }
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Add
        {
            get { return _Task_Context_Add; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Task_Context_Add_Click;
                if (_Task_Context_Add != null)
                {
                    _Task_Context_Add.Click -= value_Click;
                }

                _Task_Context_Add = value;
                if (_Task_Context_Add != null)
                {
                    _Task_Context_Add.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Import
        {
            get { return _Task_Context_Import; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Task_Context_Import = value; }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Edit
        {
            get { return _Task_Context_Edit; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Task_Context_Edit_Click;
                if (_Task_Context_Edit != null)
                {
                    _Task_Context_Edit.Click -= value_Click;
                }

                _Task_Context_Edit = value;
                if (_Task_Context_Edit != null)
                {
                    _Task_Context_Edit.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Delete
        {
            get { return _Task_Context_Delete; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Task_Context_Delete = value; }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Redeploy
        {
            get { return _Task_Context_Redeploy; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Task_Context_Redeploy_Click;
                if (_Task_Context_Redeploy != null)
                {
                    _Task_Context_Redeploy.Click -= value_Click;
                }

                _Task_Context_Redeploy = value;
                if (_Task_Context_Redeploy != null)
                {
                    _Task_Context_Redeploy.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Assign
        {
            get { return _Task_Context_Assign; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Task_Context_Assign_Click;
                if (_Task_Context_Assign != null)
                {
                    _Task_Context_Assign.Click -= value_Click;
                }

                _Task_Context_Assign = value;
                if (_Task_Context_Assign != null)
                {
                    _Task_Context_Assign.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator11
        {
            get { return _ToolStripSeparator11; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ToolStripSeparator11 = value; }
        }

        internal virtual System.Windows.Forms.Panel Panel1
        {
            get { return _Panel1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Panel1 = value; }
        }
        internal virtual System.Windows.Forms.ToolStrip Client_ToolStrip
        {
            get { return _Client_ToolStrip; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Client_ToolStrip = value; }
        }

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Agent_Install_Button
        {
            get { return _Client_ToolStrip_Agent_Install_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Agent_Install_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Agent_Delete_Button
        {
            get { return _Client_ToolStrip_Agent_Delete_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Agent_Delete_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Agent_Restart_Button
        {
            get { return _Client_ToolStrip_Agent_Restart_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Agent_Restart_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Blacklist_Button
        {
            get { return _Client_ToolStrip_Blacklist_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Client_ToolStrip_Blacklist_Button = value; }
        }

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_User_Affinity_Button
        {
            get { return _Client_ToolStrip_User_Affinity_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_User_Affinity_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripDropDownButton Client_ToolStrip_Remote_Tool_Button
        {
            get { return _Client_ToolStrip_Remote_Tool_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Client_ToolStrip_Remote_Tool_Button = value; }
        }
        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Remote_Control_Button
        {
            get { return _System_Client_Remote_Control_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Remote_Control_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_MS_Remote_Desktop_Button
        {
            get { return _System_Client_MS_Remote_Desktop_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_MS_Remote_Desktop_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator23
        {
            get { return _ToolStripSeparator23; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ToolStripSeparator23 = value; }
        }
        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Admin_Share_Button
        {
            get { return _System_Client_Admin_Share_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Admin_Share_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Registry_Button
        {
            get { return _System_Client_Registry_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Registry_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Computer_Management_Button
        {
            get { return _System_Client_Computer_Management_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Computer_Management_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Computer_Remote_Command_Button
        {
            get { return _System_Client_Computer_Remote_Command_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Computer_Remote_Command_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator28
        {
            get { return _ToolStripSeparator28; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ToolStripSeparator28 = value; }
        }
        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_WOL_Button
        {
            get { return _System_Client_WOL_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_WOL_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Restart_Button
        {
            get { return _System_Client_Restart_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Restart_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Client_Shutdown_Button
        {
            get { return _System_Client_Shutdown_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.System_Client_Shutdown_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator27
        {
            get { return _ToolStripSeparator27; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ToolStripSeparator27 = value; }
        }
        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Assign_Direct_Button
        {
            get { return _Client_ToolStrip_Assign_Direct_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Assign_Direct_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Redeploy_Button
        {
            get { return _Client_ToolStrip_Redeploy_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Redeploy_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Copy_Button
        {
            get { return _Client_ToolStrip_Copy_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Copy_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Paste_Button
        {
            get { return _Client_ToolStrip_Paste_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Paste_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator24
        {
            get { return _ToolStripSeparator24; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _ToolStripSeparator24 = value; }
        }
        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Log_Button
        {
            get { return _Client_ToolStrip_Log_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Log_Button_Click;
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

        internal virtual System.Windows.Forms.ToolStripButton Client_ToolStrip_Inventory_Button
        {
            get { return _Client_ToolStrip_Inventory_Button; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Client_ToolStrip_Inventory_Button_Click;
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

        internal virtual System.Windows.Forms.ListView Target_ListView
        {
            get { return _Target_ListView; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set {
                System.EventHandler value_Click = this.Target_ListView_Click;
                if (_Target_ListView != null)
                {
                    _Target_ListView.Click -= value_Click;
                }

                _Target_ListView = value;
                if (_Target_ListView != null)
                {
                    _Target_ListView.Click += value_Click;
                }
            }
        }
        internal virtual System.Windows.Forms.Label Label1
        {
            get { return _Label1; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Label1 = value; }
        }
        internal virtual System.Windows.Forms.ProgressBar Clients_ProgressBar
        {
            get { return _Clients_ProgressBar; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Clients_ProgressBar = value; }
        }
        internal virtual System.Windows.Forms.Label Status_Label
        {
            get { return _Status_Label; }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set { _Status_Label = value; }
        }
    }
}
