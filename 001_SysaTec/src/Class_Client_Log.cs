/*
 * Shows a live view of one client's deployment logs and offers toolbar commands for that same
 * client. The caller sets The_Client before the form is shown. Load then points two
 * FileSystemWatchers at the client's folder under Module1.Deploy_Status_Dir_Gbl and calls both
 * change handlers once, so the logs' current contents appear at once. New System.Log lines are
 * appended to one ListView, while a write to any file in the folder rebuilds a second ListView
 * that groups each User_*.log file's lines under its user. A System/User radio pair chooses which
 * of the two overlapping lists is visible, and every toolbar or Remote Tools item passes
 * The_Client and one Clients.Client_Actions value to Clients.Initiate_Action.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// Form whose controls are built in InitializeComponent; every control that raises a handled
    /// event sits behind a property whose setter moves the handler from the old instance to the new
    /// one, so the designer's assignments are what wire the events.
    /// </summary>
    [DesignerGenerated()]
    public class Class_Client_Log : System.Windows.Forms.Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally lets the base Form disposal run even if disposing the component
            // container throws.
            try
            {
                // components holds the ToolTip, which was created with it; on the finalizer path
                // (disposing false) only the base disposal runs.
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
            var ListViewGroup2 = new ListViewGroup("User Log Information", HorizontalAlignment.Left);
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Class_Client_Log));
            Cancel_Button = new Button();
            User_Log_ListView = new ListView();
            ColumnHeader1 = new ColumnHeader();
            System_Log_ListView = new ListView();
            ColumnHeader2 = new ColumnHeader();
            ToolTip = new ToolTip(components);
            Top_Label = new Label();
            User_FileSystemWatcher = new System.IO.FileSystemWatcher();
            System_FileSystemWatcher = new System.IO.FileSystemWatcher();
            Client_ToolStrip = new ToolStrip();
            Client_ToolStrip_Agent_Install_Button = new ToolStripButton();
            Client_ToolStrip_Agent_Delete_Button = new ToolStripButton();
            Client_ToolStrip_Agent_Restart_Button = new ToolStripButton();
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
            Panel1 = new Panel();
            Status_Label = new Label();
            GroupBox2 = new GroupBox();
            System_RadioButton = new RadioButton();
            User_RadioButton = new RadioButton();
            ((System.ComponentModel.ISupportInitialize)User_FileSystemWatcher).BeginInit();
            ((System.ComponentModel.ISupportInitialize)System_FileSystemWatcher).BeginInit();
            Client_ToolStrip.SuspendLayout();
            Panel1.SuspendLayout();
            GroupBox2.SuspendLayout();
            SuspendLayout();
            // 
            // Cancel_Button
            // 
            Cancel_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            Cancel_Button.DialogResult = DialogResult.Cancel;
            Cancel_Button.Location = new Point(588, 452);
            Cancel_Button.Name = "Cancel_Button";
            Cancel_Button.Size = new Size(75, 23);
            Cancel_Button.TabIndex = 19;
            Cancel_Button.Text = "Exit";
            Cancel_Button.UseVisualStyleBackColor = true;
            // 
            // User_Log_ListView
            // 
            User_Log_ListView.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
            User_Log_ListView.Columns.AddRange(new ColumnHeader[] { ColumnHeader1 });
            User_Log_ListView.FullRowSelect = true;
            ListViewGroup2.Header = "User Log Information";
            ListViewGroup2.Name = "ListViewGroup1";
            User_Log_ListView.Groups.AddRange(new ListViewGroup[] { ListViewGroup2 });
            User_Log_ListView.Location = new Point(9, 132);
            User_Log_ListView.Name = "User_Log_ListView";
            User_Log_ListView.Size = new Size(654, 315);
            User_Log_ListView.TabIndex = 11;
            User_Log_ListView.UseCompatibleStateImageBehavior = false;
            User_Log_ListView.View = View.Details;
            // 
            // ColumnHeader1
            // 
            ColumnHeader1.Text = "";
            ColumnHeader1.Width = 625;
            // 
            // System_Log_ListView
            // 
            System_Log_ListView.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
            System_Log_ListView.Columns.AddRange(new ColumnHeader[] { ColumnHeader2 });
            System_Log_ListView.FullRowSelect = true;
            System_Log_ListView.Location = new Point(9, 132);
            System_Log_ListView.Name = "System_Log_ListView";
            System_Log_ListView.Size = new Size(654, 315);
            System_Log_ListView.TabIndex = 2;
            System_Log_ListView.UseCompatibleStateImageBehavior = false;
            System_Log_ListView.View = View.Details;
            // 
            // ColumnHeader2
            // 
            ColumnHeader2.Text = "";
            ColumnHeader2.Width = 625;
            // 
            // Top_Label
            // 
            Top_Label.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            Top_Label.BackColor = SystemColors.GradientActiveCaption;
            Top_Label.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            Top_Label.Location = new Point(9, 9);
            Top_Label.Name = "Top_Label";
            Top_Label.Size = new Size(654, 25);
            Top_Label.TabIndex = 22;
            Top_Label.Text = "Client Log";
            Top_Label.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // User_FileSystemWatcher
            // 
            User_FileSystemWatcher.EnableRaisingEvents = true;
            User_FileSystemWatcher.NotifyFilter = System.IO.NotifyFilters.LastWrite;
            User_FileSystemWatcher.SynchronizingObject = this;
            // 
            // System_FileSystemWatcher
            // 
            System_FileSystemWatcher.EnableRaisingEvents = true;
            System_FileSystemWatcher.Filter = "System.Log";
            System_FileSystemWatcher.NotifyFilter = System.IO.NotifyFilters.LastWrite;
            System_FileSystemWatcher.SynchronizingObject = this;
            // 
            // Client_ToolStrip
            // 
            Client_ToolStrip.AllowMerge = false;
            Client_ToolStrip.BackColor = Color.White;
            Client_ToolStrip.Dock = DockStyle.None;
            Client_ToolStrip.GripMargin = new Padding(0);
            Client_ToolStrip.GripStyle = ToolStripGripStyle.Hidden;
            Client_ToolStrip.ImageScalingSize = new Size(22, 22);
            Client_ToolStrip.Items.AddRange(new ToolStripItem[] { Client_ToolStrip_Agent_Install_Button, Client_ToolStrip_Agent_Delete_Button, Client_ToolStrip_Agent_Restart_Button, Client_ToolStrip_User_Affinity_Button, Client_ToolStrip_Remote_Tool_Button, ToolStripSeparator27, Client_ToolStrip_Assign_Direct_Button, Client_ToolStrip_Redeploy_Button, Client_ToolStrip_Copy_Button, Client_ToolStrip_Paste_Button, ToolStripSeparator24, Client_ToolStrip_Log_Button, Client_ToolStrip_Inventory_Button });
            Client_ToolStrip.Location = new Point(10, 40);
            Client_ToolStrip.Name = "Client_ToolStrip";
            Client_ToolStrip.Padding = new Padding(0);
            Client_ToolStrip.Size = new Size(309, 29);
            Client_ToolStrip.Stretch = true;
            Client_ToolStrip.TabIndex = 136;
            Client_ToolStrip.Tag = "Client Tools";
            Client_ToolStrip.Text = "Client Tools";
            // 
            // Client_ToolStrip_Agent_Install_Button
            // 
            Client_ToolStrip_Agent_Install_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Agent_Install_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Install;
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
            Client_ToolStrip_Agent_Delete_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Uninstall;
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
            Client_ToolStrip_Agent_Restart_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Restart;
            Client_ToolStrip_Agent_Restart_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Agent_Restart_Button.Name = "Client_ToolStrip_Agent_Restart_Button";
            Client_ToolStrip_Agent_Restart_Button.Size = new Size(26, 26);
            Client_ToolStrip_Agent_Restart_Button.Tag = "Restart Remote Agent";
            Client_ToolStrip_Agent_Restart_Button.Text = "ToolStripButton15";
            Client_ToolStrip_Agent_Restart_Button.ToolTipText = "Restart Remote Agent";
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
            Client_ToolStrip_Remote_Tool_Button.Image = (Image)resources.GetObject("Client_ToolStrip_Remote_Tool_Button.Image");
            Client_ToolStrip_Remote_Tool_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Remote_Tool_Button.Name = "Client_ToolStrip_Remote_Tool_Button";
            Client_ToolStrip_Remote_Tool_Button.Size = new Size(35, 26);
            Client_ToolStrip_Remote_Tool_Button.Text = "Remote Tools . . .";
            // 
            // System_Client_Remote_Control_Button
            // 
            System_Client_Remote_Control_Button.Image = (Image)resources.GetObject("System_Client_Remote_Control_Button.Image");
            System_Client_Remote_Control_Button.Name = "System_Client_Remote_Control_Button";
            System_Client_Remote_Control_Button.Size = new Size(196, 22);
            System_Client_Remote_Control_Button.Text = "VNC Remote Control";
            // 
            // System_Client_MS_Remote_Desktop_Button
            // 
            System_Client_MS_Remote_Desktop_Button.Image = (Image)resources.GetObject("System_Client_MS_Remote_Desktop_Button.Image");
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
            System_Client_Admin_Share_Button.Image = (Image)resources.GetObject("System_Client_Admin_Share_Button.Image");
            System_Client_Admin_Share_Button.Name = "System_Client_Admin_Share_Button";
            System_Client_Admin_Share_Button.Size = new Size(196, 22);
            System_Client_Admin_Share_Button.Text = "Admin Share C$";
            // 
            // System_Client_Registry_Button
            // 
            System_Client_Registry_Button.Image = (Image)resources.GetObject("System_Client_Registry_Button.Image");
            System_Client_Registry_Button.Name = "System_Client_Registry_Button";
            System_Client_Registry_Button.Size = new Size(196, 22);
            System_Client_Registry_Button.Text = "Registry";
            // 
            // System_Client_Computer_Management_Button
            // 
            System_Client_Computer_Management_Button.Image = (Image)resources.GetObject("System_Client_Computer_Management_Button.Image");
            System_Client_Computer_Management_Button.Name = "System_Client_Computer_Management_Button";
            System_Client_Computer_Management_Button.Size = new Size(196, 22);
            System_Client_Computer_Management_Button.Text = "Computer Mangement";
            // 
            // System_Client_Computer_Remote_Command_Button
            // 
            System_Client_Computer_Remote_Command_Button.Image = (Image)resources.GetObject("System_Client_Computer_Remote_Command_Button.Image");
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
            System_Client_WOL_Button.Image = (Image)resources.GetObject("System_Client_WOL_Button.Image");
            System_Client_WOL_Button.Name = "System_Client_WOL_Button";
            System_Client_WOL_Button.Size = new Size(196, 22);
            System_Client_WOL_Button.Text = "Wake On Lan";
            // 
            // System_Client_Restart_Button
            // 
            System_Client_Restart_Button.Image = (Image)resources.GetObject("System_Client_Restart_Button.Image");
            System_Client_Restart_Button.Name = "System_Client_Restart_Button";
            System_Client_Restart_Button.Size = new Size(196, 22);
            System_Client_Restart_Button.Text = "Restart . . . ";
            // 
            // System_Client_Shutdown_Button
            // 
            System_Client_Shutdown_Button.Image = (Image)resources.GetObject("System_Client_Shutdown_Button.Image");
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
            Client_ToolStrip_Assign_Direct_Button.Enabled = false;
            Client_ToolStrip_Assign_Direct_Button.Image = (Image)resources.GetObject("Client_ToolStrip_Assign_Direct_Button.Image");
            Client_ToolStrip_Assign_Direct_Button.ImageTransparentColor = Color.Magenta;
            Client_ToolStrip_Assign_Direct_Button.Name = "Client_ToolStrip_Assign_Direct_Button";
            Client_ToolStrip_Assign_Direct_Button.Size = new Size(26, 26);
            Client_ToolStrip_Assign_Direct_Button.Text = "Assign Task to . . .";
            Client_ToolStrip_Assign_Direct_Button.ToolTipText = "Assign Task To . . .";
            // 
            // Client_ToolStrip_Redeploy_Button
            // 
            Client_ToolStrip_Redeploy_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Client_ToolStrip_Redeploy_Button.Image = (Image)resources.GetObject("Client_ToolStrip_Redeploy_Button.Image");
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
            Client_ToolStrip_Copy_Button.Image = (Image)resources.GetObject("Client_ToolStrip_Copy_Button.Image");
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
            Client_ToolStrip_Paste_Button.Image = (Image)resources.GetObject("Client_ToolStrip_Paste_Button.Image");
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
            Client_ToolStrip_Log_Button.Enabled = false;
            Client_ToolStrip_Log_Button.Image = (Image)resources.GetObject("Client_ToolStrip_Log_Button.Image");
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
            // Panel1
            // 
            Panel1.Controls.Add(Status_Label);
            Panel1.Controls.Add(GroupBox2);
            Panel1.Controls.Add(Client_ToolStrip);
            Panel1.Controls.Add(System_Log_ListView);
            Panel1.Controls.Add(Cancel_Button);
            Panel1.Controls.Add(User_Log_ListView);
            Panel1.Dock = DockStyle.Fill;
            Panel1.Location = new Point(0, 0);
            Panel1.Name = "Panel1";
            Panel1.Size = new Size(671, 479);
            Panel1.TabIndex = 138;
            // 
            // Status_Label
            // 
            Status_Label.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Left);
            Status_Label.AutoSize = true;
            Status_Label.Location = new Point(6, 457);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(0, 13);
            Status_Label.TabIndex = 138;
            Status_Label.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // GroupBox2
            // 
            GroupBox2.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            GroupBox2.Controls.Add(System_RadioButton);
            GroupBox2.Controls.Add(User_RadioButton);
            GroupBox2.Location = new Point(9, 75);
            GroupBox2.Name = "GroupBox2";
            GroupBox2.Size = new Size(654, 51);
            GroupBox2.TabIndex = 137;
            GroupBox2.TabStop = false;
            GroupBox2.Text = "System or User Task";
            // 
            // System_RadioButton
            // 
            System_RadioButton.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            System_RadioButton.AutoSize = true;
            System_RadioButton.Checked = true;
            System_RadioButton.Location = new Point(167, 19);
            System_RadioButton.Name = "System_RadioButton";
            System_RadioButton.Size = new Size(91, 17);
            System_RadioButton.TabIndex = 1;
            System_RadioButton.TabStop = true;
            System_RadioButton.Text = "System Tasks";
            System_RadioButton.UseVisualStyleBackColor = true;
            // 
            // User_RadioButton
            // 
            User_RadioButton.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            User_RadioButton.AutoSize = true;
            User_RadioButton.Location = new Point(296, 19);
            User_RadioButton.Name = "User_RadioButton";
            User_RadioButton.Size = new Size(79, 17);
            User_RadioButton.TabIndex = 0;
            User_RadioButton.Text = "User Tasks";
            User_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Class_Client_Log
            // 
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.Control;
            CancelButton = Cancel_Button;
            ClientSize = new Size(671, 479);
            Controls.Add(Top_Label);
            Controls.Add(Panel1);
            ForeColor = SystemColors.ControlText;
            Icon = ((Icon)(resources.GetObject("$this.Icon")));
            IsMdiContainer = true;
            Name = "Class_Client_Log";
            Text = "SOLMEREN-Deploy    Client Logs";
            ((System.ComponentModel.ISupportInitialize)User_FileSystemWatcher).EndInit();
            ((System.ComponentModel.ISupportInitialize)System_FileSystemWatcher).EndInit();
            Client_ToolStrip.ResumeLayout(false);
            Client_ToolStrip.PerformLayout();
            Panel1.ResumeLayout(false);
            Panel1.PerformLayout();
            GroupBox2.ResumeLayout(false);
            GroupBox2.PerformLayout();
            ResumeLayout(false);
        }

        /// <summary>
        /// The setter detaches Cancel_Button_Click from the old button and attaches it to the new
        /// one, so the assignment in InitializeComponent hooks the click, and replacing the button
        /// later moves the hook instead of adding a second one. Synchronized locks the form
        /// instance for the duration of the set.
        /// </summary>
        internal virtual Button Cancel_Button
        {
            get
            {
                return _Cancel_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Cancel_Button_Click;
                var withEventsField = _Cancel_Button;
                // Null on the first assignment, so only the attach below takes place.
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Cancel_Button = value;
                // Assigning null leaves the handler attached to no button.
                if (_Cancel_Button is object)
                {
                    _Cancel_Button.Click += handler;
                }
            }
        }

        private Button _Cancel_Button;

        /// <summary>
        /// Wired to System_Log_ListView_Resize. It has the same location and size as
        /// User_Log_ListView, has no groups and holds plain lines from System.Log.
        /// </summary>
        internal virtual ListView System_Log_ListView
        {
            get
            {
                return _System_Log_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Log_ListView_Resize;
                var withEventsField = _System_Log_ListView;
                if (withEventsField is object)
                {
                    withEventsField.Resize -= handler;
                }

                _System_Log_ListView = value;
                if (_System_Log_ListView is object)
                {
                    _System_Log_ListView.Resize += handler;
                }
            }
        }

        private ListView _System_Log_ListView;

        /// <summary>
        /// Created with the components container, which is how Dispose releases it; no event is
        /// wired.
        /// </summary>
        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private ToolTip _ToolTip;

        /// <summary>
        /// Holds the live-log title that Load builds from The_Client.
        /// </summary>
        internal virtual Label Top_Label
        {
            get
            {
                return _Top_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Top_Label = value;
            }
        }

        private Label _Top_Label;

        /// <summary>
        /// Wired to User_Log_ListView_Resize. Groups[0] is the designer's "User Log Information"
        /// group, and the user handler adds one group per user log after it.
        /// </summary>
        internal virtual ListView User_Log_ListView
        {
            get
            {
                return _User_Log_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = User_Log_ListView_Resize;
                var withEventsField = _User_Log_ListView;
                if (withEventsField is object)
                {
                    withEventsField.Resize -= handler;
                }

                _User_Log_ListView = value;
                if (_User_Log_ListView is object)
                {
                    _User_Log_ListView.Resize += handler;
                }
            }
        }

        private ListView _User_Log_ListView;

        internal virtual ColumnHeader ColumnHeader1
        {
            get
            {
                return _ColumnHeader1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnHeader1 = value;
            }
        }

        private ColumnHeader _ColumnHeader1;

        internal virtual ColumnHeader ColumnHeader2
        {
            get
            {
                return _ColumnHeader2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnHeader2 = value;
            }
        }

        private ColumnHeader _ColumnHeader2;

        /// <summary>
        /// Wired to User_FileSystemWatcher_Changed. It sets no Filter, so a last-write change to
        /// any file in the client folder, not only a User_*.log file, triggers a full rebuild. With
        /// the form as SynchronizingObject, the event runs on the UI thread and may touch the
        /// controls.
        /// </summary>
        internal virtual System.IO.FileSystemWatcher User_FileSystemWatcher
        {
            get
            {
                return _User_FileSystemWatcher;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.IO.FileSystemEventHandler handler = User_FileSystemWatcher_Changed;
                var withEventsField = _User_FileSystemWatcher;
                if (withEventsField is object)
                {
                    withEventsField.Changed -= handler;
                }

                _User_FileSystemWatcher = value;
                if (_User_FileSystemWatcher is object)
                {
                    _User_FileSystemWatcher.Changed += handler;
                }
            }
        }

        private System.IO.FileSystemWatcher _User_FileSystemWatcher;

        /// <summary>
        /// Wired to System_FileSystemWatcher_Changed. Its Filter limits events to System.Log, the
        /// file that handler reads, and like the user watcher it reports only last-write changes,
        /// on the UI thread.
        /// </summary>
        internal virtual System.IO.FileSystemWatcher System_FileSystemWatcher
        {
            get
            {
                return _System_FileSystemWatcher;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.IO.FileSystemEventHandler handler = System_FileSystemWatcher_Changed;
                var withEventsField = _System_FileSystemWatcher;
                if (withEventsField is object)
                {
                    withEventsField.Changed -= handler;
                }

                _System_FileSystemWatcher = value;
                if (_System_FileSystemWatcher is object)
                {
                    _System_FileSystemWatcher.Changed += handler;
                }
            }
        }

        private System.IO.FileSystemWatcher _System_FileSystemWatcher;

        /// <summary>
        /// Holds the client action buttons and the Remote Tools drop-down; the strip has no events
        /// of its own.
        /// </summary>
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

        private ToolStrip _Client_ToolStrip;

        internal virtual ToolStripButton Client_ToolStrip_Agent_Install_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Install_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Agent_Install_Button_Click;
                var withEventsField = _Client_ToolStrip_Agent_Install_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Agent_Install_Button = value;
                if (_Client_ToolStrip_Agent_Install_Button is object)
                {
                    _Client_ToolStrip_Agent_Install_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Agent_Install_Button;

        internal virtual ToolStripButton Client_ToolStrip_Agent_Delete_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Delete_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Agent_Delete_Button_Click;
                var withEventsField = _Client_ToolStrip_Agent_Delete_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Agent_Delete_Button = value;
                if (_Client_ToolStrip_Agent_Delete_Button is object)
                {
                    _Client_ToolStrip_Agent_Delete_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Agent_Delete_Button;

        internal virtual ToolStripButton Client_ToolStrip_Agent_Restart_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Agent_Restart_Button_Click;
                var withEventsField = _Client_ToolStrip_Agent_Restart_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Agent_Restart_Button = value;
                if (_Client_ToolStrip_Agent_Restart_Button is object)
                {
                    _Client_ToolStrip_Agent_Restart_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Agent_Restart_Button;

        internal virtual ToolStripButton Client_ToolStrip_User_Affinity_Button
        {
            get
            {
                return _Client_ToolStrip_User_Affinity_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_User_Affinity_Button_Click;
                var withEventsField = _Client_ToolStrip_User_Affinity_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_User_Affinity_Button = value;
                if (_Client_ToolStrip_User_Affinity_Button is object)
                {
                    _Client_ToolStrip_User_Affinity_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_User_Affinity_Button;

        /// <summary>
        /// The drop-down button has no handler; only its menu items react to clicks.
        /// </summary>
        internal virtual ToolStripDropDownButton Client_ToolStrip_Remote_Tool_Button
        {
            get
            {
                return _Client_ToolStrip_Remote_Tool_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Client_ToolStrip_Remote_Tool_Button = value;
            }
        }

        private ToolStripDropDownButton _Client_ToolStrip_Remote_Tool_Button;

        internal virtual ToolStripMenuItem System_Client_Remote_Control_Button
        {
            get
            {
                return _System_Client_Remote_Control_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Remote_Control_Button_Click;
                var withEventsField = _System_Client_Remote_Control_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Remote_Control_Button = value;
                if (_System_Client_Remote_Control_Button is object)
                {
                    _System_Client_Remote_Control_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Remote_Control_Button;

        internal virtual ToolStripMenuItem System_Client_MS_Remote_Desktop_Button
        {
            get
            {
                return _System_Client_MS_Remote_Desktop_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_MS_Remote_Desktop_Button_Click;
                var withEventsField = _System_Client_MS_Remote_Desktop_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_MS_Remote_Desktop_Button = value;
                if (_System_Client_MS_Remote_Desktop_Button is object)
                {
                    _System_Client_MS_Remote_Desktop_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_MS_Remote_Desktop_Button;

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

        private ToolStripSeparator _ToolStripSeparator23;

        internal virtual ToolStripMenuItem System_Client_Admin_Share_Button
        {
            get
            {
                return _System_Client_Admin_Share_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Admin_Share_Button_Click;
                var withEventsField = _System_Client_Admin_Share_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Admin_Share_Button = value;
                if (_System_Client_Admin_Share_Button is object)
                {
                    _System_Client_Admin_Share_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Admin_Share_Button;

        internal virtual ToolStripMenuItem System_Client_Registry_Button
        {
            get
            {
                return _System_Client_Registry_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Registry_Button_Click;
                var withEventsField = _System_Client_Registry_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Registry_Button = value;
                if (_System_Client_Registry_Button is object)
                {
                    _System_Client_Registry_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Registry_Button;

        internal virtual ToolStripMenuItem System_Client_Computer_Management_Button
        {
            get
            {
                return _System_Client_Computer_Management_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Computer_Management_Button_Click;
                var withEventsField = _System_Client_Computer_Management_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Computer_Management_Button = value;
                if (_System_Client_Computer_Management_Button is object)
                {
                    _System_Client_Computer_Management_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Computer_Management_Button;

        internal virtual ToolStripMenuItem System_Client_Computer_Remote_Command_Button
        {
            get
            {
                return _System_Client_Computer_Remote_Command_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Computer_Remote_Command_Button_Click;
                var withEventsField = _System_Client_Computer_Remote_Command_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Computer_Remote_Command_Button = value;
                if (_System_Client_Computer_Remote_Command_Button is object)
                {
                    _System_Client_Computer_Remote_Command_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Computer_Remote_Command_Button;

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

        private ToolStripSeparator _ToolStripSeparator28;

        internal virtual ToolStripMenuItem System_Client_WOL_Button
        {
            get
            {
                return _System_Client_WOL_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_WOL_Button_Click;
                var withEventsField = _System_Client_WOL_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_WOL_Button = value;
                if (_System_Client_WOL_Button is object)
                {
                    _System_Client_WOL_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_WOL_Button;

        internal virtual ToolStripMenuItem System_Client_Restart_Button
        {
            get
            {
                return _System_Client_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Restart_Button_Click;
                var withEventsField = _System_Client_Restart_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Restart_Button = value;
                if (_System_Client_Restart_Button is object)
                {
                    _System_Client_Restart_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Restart_Button;

        internal virtual ToolStripMenuItem System_Client_Shutdown_Button
        {
            get
            {
                return _System_Client_Shutdown_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_Client_Shutdown_Button_Click;
                var withEventsField = _System_Client_Shutdown_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _System_Client_Shutdown_Button = value;
                if (_System_Client_Shutdown_Button is object)
                {
                    _System_Client_Shutdown_Button.Click += handler;
                }
            }
        }

        private ToolStripMenuItem _System_Client_Shutdown_Button;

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

        private ToolStripSeparator _ToolStripSeparator27;

        internal virtual ToolStripButton Client_ToolStrip_Redeploy_Button
        {
            get
            {
                return _Client_ToolStrip_Redeploy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Redeploy_Button_Click;
                var withEventsField = _Client_ToolStrip_Redeploy_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Redeploy_Button = value;
                if (_Client_ToolStrip_Redeploy_Button is object)
                {
                    _Client_ToolStrip_Redeploy_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Redeploy_Button;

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

        private ToolStripSeparator _ToolStripSeparator24;

        internal virtual ToolStripButton Client_ToolStrip_Inventory_Button
        {
            get
            {
                return _Client_ToolStrip_Inventory_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Inventory_Button_Click;
                var withEventsField = _Client_ToolStrip_Inventory_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Inventory_Button = value;
                if (_Client_ToolStrip_Inventory_Button is object)
                {
                    _Client_ToolStrip_Inventory_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Inventory_Button;

        /// <summary>
        /// Fills the form and holds every control except Top_Label, which the form holds directly.
        /// </summary>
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

        private Panel _Panel1;

        internal virtual GroupBox GroupBox2
        {
            get
            {
                return _GroupBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox2 = value;
            }
        }

        private GroupBox _GroupBox2;

        /// <summary>
        /// Starts checked, so the system list is the first one shown. Its CheckedChanged handler
        /// also covers User_RadioButton.
        /// </summary>
        internal virtual RadioButton System_RadioButton
        {
            get
            {
                return _System_RadioButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = System_RadioButton_CheckedChanged;
                var withEventsField = _System_RadioButton;
                if (withEventsField is object)
                {
                    withEventsField.CheckedChanged -= handler;
                }

                _System_RadioButton = value;
                if (_System_RadioButton is object)
                {
                    _System_RadioButton.CheckedChanged += handler;
                }
            }
        }

        private RadioButton _System_RadioButton;

        /// <summary>
        /// Has no handler. Picking it unchecks System_RadioButton, and that radio's event does the
        /// switching.
        /// </summary>
        internal virtual RadioButton User_RadioButton
        {
            get
            {
                return _User_RadioButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _User_RadioButton = value;
            }
        }

        private RadioButton _User_RadioButton;

        /// <summary>
        /// Starts disabled in InitializeComponent, and a disabled item raises no Click.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Assign_Direct_Button
        {
            get
            {
                return _Client_ToolStrip_Assign_Direct_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Assign_Direct_Button_Click;
                var withEventsField = _Client_ToolStrip_Assign_Direct_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Assign_Direct_Button = value;
                if (_Client_ToolStrip_Assign_Direct_Button is object)
                {
                    _Client_ToolStrip_Assign_Direct_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Assign_Direct_Button;

        internal virtual ToolStripButton Client_ToolStrip_Copy_Button
        {
            get
            {
                return _Client_ToolStrip_Copy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Copy_Button_Click;
                var withEventsField = _Client_ToolStrip_Copy_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Copy_Button = value;
                if (_Client_ToolStrip_Copy_Button is object)
                {
                    _Client_ToolStrip_Copy_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Copy_Button;

        internal virtual ToolStripButton Client_ToolStrip_Paste_Button
        {
            get
            {
                return _Client_ToolStrip_Paste_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Paste_Button_Click;
                var withEventsField = _Client_ToolStrip_Paste_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Paste_Button = value;
                if (_Client_ToolStrip_Paste_Button is object)
                {
                    _Client_ToolStrip_Paste_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Paste_Button;

        /// <summary>
        /// Also starts disabled, so its Click handler only runs once the button is enabled.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Log_Button
        {
            get
            {
                return _Client_ToolStrip_Log_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Client_ToolStrip_Log_Button_Click;
                var withEventsField = _Client_ToolStrip_Log_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= handler;
                }

                _Client_ToolStrip_Log_Button = value;
                if (_Client_ToolStrip_Log_Button is object)
                {
                    _Client_ToolStrip_Log_Button.Click += handler;
                }
            }
        }

        private ToolStripButton _Client_ToolStrip_Log_Button;

        /// <summary>
        /// An empty label at the bottom left, filled by Load and the radio handler; the toolbar
        /// handlers pass it to Clients.Initiate_Action by ref.
        /// </summary>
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

        private Label _Status_Label;
        /// <summary>
        /// Client name used for the title, the status line and the client's folder path. Load reads
        /// it, so it must be set after construction and before the form is shown.
        /// </summary>
        public string The_Client = "";
        private int m_ChildFormNumber = 0;
        /// <summary>
        /// Load and Shown are hooked before InitializeComponent runs; both are raised only when the
        /// form is first shown, so this order has no effect on them.
        /// </summary>
        public Class_Client_Log()
        {
            Load += Client_Log_Load;
            Shown += Assign_Direct_Form_Shown;
            InitializeComponent();
        }

        private void Client_Log_Load(object sender, EventArgs e)
        {
            // Example: The_Client "PC1" gives the title Live Log - "PC1".
            Top_Label.Text = "Live Log - " + '"' + The_Client + '"';
            // Repeats the radio switch so that the status line carries The_Client, which is only
            // set after construction.
            if (System_RadioButton.Checked)
            {
                System_Log_ListView.Visible = true;
                User_Log_ListView.Visible = false;
                Status_Label.Text = "System Task Log from client: " + '"' + The_Client + '"';
            }
            else
            {
                System_Log_ListView.Visible = false;
                User_Log_ListView.Visible = true;
                Status_Label.Text = "User Task Log from client: " + '"' + The_Client + '"';
            }
            // Both watchers follow the client's status folder; a first read shows what the logs
            // already hold.
            string Client_Dir = Module1.Deploy_Status_Dir_Gbl + @"\" + The_Client;
            // If the folder is missing, the watcher paths are not set. The two direct calls below
            // still run, and each one fails inside its own catch, leaving its list empty.
            if (System.IO.Directory.Exists(Client_Dir))
            {
                // A watcher needs the folder in the system's own spelling.
                System_FileSystemWatcher.Path = Client_Dir.Replace('\\', System.IO.Path.DirectorySeparatorChar);
                // Both watchers follow the same folder and differ only by filter: the system
                // watcher reacts to System.Log, the user watcher to any file.
                User_FileSystemWatcher.Path = System_FileSystemWatcher.Path;
            }
            // This direct call fills the system list before any write happens. The handler ignores
            // its arguments, so the name passed here does not change which file is read.
            System_FileSystemWatcher_Changed(System_FileSystemWatcher, new System.IO.FileSystemEventArgs(System.IO.WatcherChangeTypes.Changed, Client_Dir, Module1.System_Log_Name));
            // The empty name makes an event path that is no .log file. The first user read
            // therefore fills the list but does not scroll it.
            User_FileSystemWatcher_Changed(User_FileSystemWatcher, new System.IO.FileSystemEventArgs(System.IO.WatcherChangeTypes.Changed, Client_Dir, ""));
        }

        /// <summary>
        /// Runs on first display: it raises the window above the others and gives it focus.
        /// </summary>
        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            BringToFront();
            Focus();
        }

        /// <summary>
        /// A button's DialogResult only closes a modal form, so Close is called to end a modeless
        /// one as well. Escape also reaches this handler, through the form's CancelButton.
        /// </summary>
        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Only this radio is wired. Both radios sit in GroupBox2, so checking User_RadioButton
        /// unchecks this one and raises this event. The two lists lie on the same spot, and the
        /// switch keeps exactly one of them visible.
        /// </summary>
        private void System_RadioButton_CheckedChanged(object sender, EventArgs e)
        {
            if (System_RadioButton.Checked)
            {
                System_Log_ListView.Visible = true;
                User_Log_ListView.Visible = false;
                Status_Label.Text = "System Task Log from client: " + '"' + The_Client + '"';
            }
            else
            {
                System_Log_ListView.Visible = false;
                User_Log_ListView.Visible = true;
                Status_Label.Text = "User Task Log from client: " + '"' + The_Client + '"';
            }
        }

        /// <summary>
        /// Keeps the single column as wide as the list, so each log line gets the full width.
        /// Example: a list 654 pixels wide gets a 654-pixel column, not the designer's 625.
        /// Columns[0] exists because InitializeComponent adds the column before it sets the list's
        /// Size.
        /// </summary>
        private void System_Log_ListView_Resize(object sender, EventArgs e)
        {
            System_Log_ListView.Columns[0].Width = System_Log_ListView.Width;
        }

        /// <summary>
        /// Same width rule for the user list. The list is anchored on all four sides, so the column
        /// grows and shrinks with the form.
        /// </summary>
        private void User_Log_ListView_Resize(object sender, EventArgs e)
        {
            User_Log_ListView.Columns[0].Width = User_Log_ListView.Width;
        }

        /// <summary>
        /// Appends the System.Log lines not yet shown. The number of items already in the list
        /// stands for how many non-empty lines earlier calls read, so lines are only ever added,
        /// and several events for one write add nothing new.
        /// </summary>
        private void System_FileSystemWatcher_Changed(object sender, System.IO.FileSystemEventArgs e)
        {
            string Log_File;
            string Line;
            int Shown_Count;
            int Line_Count;
            System.IO.StreamReader Reader;
            // The path is Deploy_Status_Dir_Gbl\The_Client\System.Log, the file the watcher's
            // filter names.
            Log_File = Module1.Deploy_Status_Dir_Gbl + @"\" + The_Client + @"\" + "System.Log";
            Line = "";
            // Example: 3 items are already shown and the file now holds 5 non-empty lines. Line_Count
            // reaches 4 and 5, both past Shown_Count, so only those two lines are added.
            Shown_Count = System_Log_ListView.Items.Count;
            Line_Count = 0;
            try
            {
                // Each call reopens the file and counts every non-empty line from the top. If the
                // file shrinks below Shown_Count, nothing is added and the list is not cut back.
                Reader = System.IO.File.OpenText(Log_File);
                while (Reader.Peek() != -1)
                {
                    Line = Reader.ReadLine();
                    // With text compare, CompareString returns 0 only for an empty line. Blank
                    // lines are neither counted nor shown, which keeps Line_Count in step with the
                    // items.
                    if (Operators.CompareString(Line, "", true) != 0)
                    {
                        Line_Count = Line_Count + 1;
                        if (Line_Count > Shown_Count)
                        {
                            System_Log_ListView.Items.Add(Line);
                        }
                    }
                }
                // Scrolls to the newest line after each read.
                System_Log_ListView.EnsureVisible(System_Log_ListView.Items.Count - 1);
                Reader.Close();
            }
            catch (Exception ex)
            {
                // Any error, such as a missing or locked file, is recorded in the VB Err object
                // and cleared at once. The handler then returns with no message and keeps the
                // lines already shown.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Rebuilds the whole user view on each event, unlike the system view. Items and the last
        /// rebuild's groups are cleared and every User_*.log file in the client folder is read
        /// again, with one ListView group per file.
        /// </summary>
        private void User_FileSystemWatcher_Changed(object sender, System.IO.FileSystemEventArgs e)
        {
            string Client_Dir;
            string User_Prefix;
            Array Dir;
            int Group_Index;
            object User_Log_File, User_Name, Line;
            System.IO.StreamReader Reader;
            ListViewGroup User_Group;
            ListViewItem Item;
            // User_Prefix is the common prefix of every matching path. Its length is used below to
            // cut the user name out of each file path.
            Client_Dir = Module1.Deploy_Status_Dir_Gbl + @"\" + The_Client;
            User_Prefix = Client_Dir + @"\" + "User_";
            User_Log_ListView.Items.Clear();
            // Removing index 1 on each pass drops every group after the first. Example: with 3
            // user groups left from the last rebuild, the loop runs three times, and only the
            // designer's group remains.
            while (User_Log_ListView.Groups.Count > 1)
                User_Log_ListView.Groups.RemoveAt(1);
            try
            {
                // GetFiles returns full paths that begin with Client_Dir exactly as passed, which
                // the name cut below depends on. A missing client folder throws here and lands in
                // the outer catch, leaving the list empty.
                Dir = Array.FindAll(System.IO.Directory.GetFiles(Client_Dir, "User_" + "*"), F => F.EndsWith(".log", StringComparison.OrdinalIgnoreCase));
                // Group_Index starts at 0 and is raised before each use, because Groups[0] is the "User Log
                // Information" group created in InitializeComponent.
                Group_Index = 0;
                // The array is walked with a non-generic enumerator, so each path arrives as
                // object and is converted with Conversions.ToString.
                System.Collections.IEnumerator enumerator = null;
                try
                {
                    enumerator = Dir.GetEnumerator();
                    while (enumerator.MoveNext())
                    {
                        User_Log_File = enumerator.Current;
                        // Strings.Mid is 1-based. It skips User_Prefix and drops the 4-character
                        // ".log". Example: Client_Dir "D:\S\PC1" makes User_Prefix "D:\S\PC1\User_"
                        // (14 chars). For User_Log_File "D:\S\PC1\User_bob.log" (21 chars) the start is 15 and
                        // the length is 21 - 18 = 3, giving "bob".
                        User_Name = Strings.Mid(Conversions.ToString(User_Log_File), User_Prefix.Length + 1, Strings.Len(Conversions.ToString(User_Log_File)) - (User_Prefix.Length + 4));
                        // The file is opened before the inner try. If opening fails, the finally
                        // is skipped and the outer catch takes over.
                        Reader = System.IO.File.OpenText(Conversions.ToString(User_Log_File));
                        try
                        {
                            // Each matching file gets its own group, whether or not it has any
                            // non-empty lines.
                            User_Group = new ListViewGroup("User: " + Conversions.ToString(User_Name));
                            User_Log_ListView.Groups.Add(User_Group);
                            // After the clear above, the n-th file's group lands at index n, so
                            // Group_Index names the group just added. Example: two files give
                            // groups 1 and 2.
                            Group_Index = Group_Index + 1;
                            while (Reader.Peek() != -1)
                            {
                                Line = Reader.ReadLine();
                                // Blank lines are skipped, as in the system handler.
                                if (Operators.CompareString(Conversions.ToString(Line), "", true) != 0)
                                {
                                    Item = new ListViewItem(Conversions.ToString(Line));
                                    Item.Group = User_Log_ListView.Groups[Group_Index];
                                    User_Log_ListView.Items.Add(Item);
                                }
                            }
                            // Scrolls only for the file that raised the event, compared without
                            // regard to case. At this point the last item is that file's last
                            // line, or an earlier file's line if this one added none, because
                            // later files are not read yet.
                            if (Operators.CompareString(e.FullPath.ToUpper(), Conversions.ToString(User_Log_File).ToUpper(), true) == 0 && User_Log_ListView.Items.Count > 0)
                            {
                                User_Log_ListView.EnsureVisible(User_Log_ListView.Items.Count - 1);
                            }
                        }
                        finally
                        {
                            // Closes each file even when reading it fails. The exception then
                            // leaves the loop, so files after it are missing from this rebuild.
                            Reader.Close();
                        }
                    }
                }
                finally
                {
                    // An array enumerator may not be IDisposable, so it is only disposed when it
                    // is.
                    if (enumerator is IDisposable)
                        (enumerator as IDisposable).Dispose();
                }
            }
            catch (Exception ex)
            {
                // As in the system handler, the error is recorded and cleared at once. The user
                // list keeps whatever was added before the failure.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// This is the pattern for every toolbar and Remote Tools handler below: show the wait
        /// cursor, pass The_Client and one Client_Actions value to Clients.Initiate_Action, then
        /// restore the default cursor. Here the "Install Remote Agent" button passes Agent_Install.
        /// </summary>
        private void Client_ToolStrip_Agent_Install_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            // A property can't be passed by ref, so the label goes through a local and is stored
            // back afterwards; the Status_Label setter only stores the reference.
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Agent_Install, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Uninstall Remote Agent" toolbar button passes Agent_Uninstall.
        /// </summary>
        private void Client_ToolStrip_Agent_Delete_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Agent_Uninstall, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Restart Remote Agent" toolbar button passes Agent_Restart.
        /// </summary>
        private void Client_ToolStrip_Agent_Restart_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Agent_Restart, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Set User Affinity" toolbar button passes Toggle_Affinity.
        /// </summary>
        private void Client_ToolStrip_User_Affinity_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Toggle_Affinity, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The first Remote Tools menu item passes Remote_Control.
        /// </summary>
        private void System_Client_Remote_Control_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Remote_Control, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "MS Remote Desktop" menu item passes Remote_Desktop.
        /// </summary>
        private void System_Client_MS_Remote_Desktop_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Remote_Desktop, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Admin Share C$" menu item passes Admin_Share.
        /// </summary>
        private void System_Client_Admin_Share_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Admin_Share, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Registry" menu item passes Registry.
        /// </summary>
        private void System_Client_Registry_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Registry, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The computer management menu item passes MMC.
        /// </summary>
        private void System_Client_Computer_Management_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.MMC, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Remote Command" menu item passes Remote_Command.
        /// </summary>
        private void System_Client_Computer_Remote_Command_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Remote_Command, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Wake On Lan" menu item passes WOL.
        /// </summary>
        private void System_Client_WOL_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.WOL, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Restart" menu item passes Reboot; it is a different action from the agent restart
        /// on the toolbar.
        /// </summary>
        private void System_Client_Restart_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Reboot, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Shutdown" menu item passes Shutdown.
        /// </summary>
        private void System_Client_Shutdown_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Shutdown, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Passes Assign_Direct. The button starts disabled, so this handler runs only after the
        /// button is enabled.
        /// </summary>
        private void Client_ToolStrip_Assign_Direct_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Assign_Direct, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Redeploy Task to" toolbar button passes Redeploy.
        /// </summary>
        private void Client_ToolStrip_Redeploy_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Redeploy, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Copy Task Assignments" button passes Copy.
        /// </summary>
        private void Client_ToolStrip_Copy_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Copy, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Paste Task Assignments" button passes Paste.
        /// </summary>
        private void Client_ToolStrip_Paste_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Paste, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Passes Log. Like Assign_Direct, this button starts disabled.
        /// </summary>
        private void Client_ToolStrip_Log_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Log, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }

        /// <summary>
        /// The "Inventory" toolbar button passes Inventory.
        /// </summary>
        private void Client_ToolStrip_Inventory_Button_Click(object sender, EventArgs e)
        {
            this.Cursor = Cursors.WaitCursor;
            Label Status = Status_Label;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Inventory, ref Status);
            Status_Label = Status;
            this.Cursor = Cursors.Default;
        }
    }
}
