/*
 * Shows system information for one client machine in a window that also offers a toolbar of
 * actions on that machine. The constructor stores the client name, builds the designer layout and
 * then docks a System_InventoryControl for the requested category into Panel1. Every toolbar and
 * menu handler forwards to Clients.Initiate_Action with this client name and the status label
 * passed by ref. On load, the INVENTORY and INVENTORYDEMO license types hide the task and log
 * items by their position in the toolbar.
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
    /// <summary>
    /// Designer-built window whose only runtime state is the client name and the hosted inventory
    /// control.
    /// </summary>
    [DesignerGenerated()]
    public class Class_Inventory : Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes base.Dispose run even if disposing the component container
            // throws.
            try
            {
                // InitializeComponent never assigns components, so this null check is what keeps
                // the call from failing.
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
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Class_Inventory));
            Cancel = new Button();
            Cancel.Click += new EventHandler(Cancel_Click);
            Label = new Label();
            Panel1 = new Panel();
            Status_Txt = new Label();
            Client_ToolStrip = new ToolStrip();
            Agent_Install_Button = new ToolStripButton();
            Agent_Install_Button.Click += new EventHandler(Agent_Install_Button_Click);
            Agent_Delete_Button = new ToolStripButton();
            Agent_Delete_Button.Click += new EventHandler(Agent_Uninstall_Button_Click);
            Agent_Restart_Button = new ToolStripButton();
            Agent_Restart_Button.Click += new EventHandler(Agent_Restart_Button_Click);
            User_Affinity_Button = new ToolStripButton();
            User_Affinity_Button.Click += new EventHandler(User_Affinity_Button_Click);
            Remote_Tool_Button = new ToolStripDropDownButton();
            VNC_Button = new ToolStripMenuItem();
            VNC_Button.Click += new EventHandler(VNC_Button_Click);
            MSTSC_Button = new ToolStripMenuItem();
            MSTSC_Button.Click += new EventHandler(MSTSC_Button_Click);
            ToolStripSeparator23 = new ToolStripSeparator();
            Admin_Share_Button = new ToolStripMenuItem();
            Admin_Share_Button.Click += new EventHandler(Admin_Share_Button_Click);
            Registry_Button = new ToolStripMenuItem();
            Registry_Button.Click += new EventHandler(Registry_Button_Click);
            MMC_Button = new ToolStripMenuItem();
            MMC_Button.Click += new EventHandler(MMC_Button_Click);
            Remote_Command_Button = new ToolStripMenuItem();
            Remote_Command_Button.Click += new EventHandler(Remote_Command_Button_Click);
            ToolStripSeparator28 = new ToolStripSeparator();
            WOL_Button = new ToolStripMenuItem();
            WOL_Button.Click += new EventHandler(WOL_Button_Click);
            Restart_Button = new ToolStripMenuItem();
            Restart_Button.Click += new EventHandler(Restart_Button_Click);
            Shutdown_Button = new ToolStripMenuItem();
            Shutdown_Button.Click += new EventHandler(Shutdown_Button_Click);
            ToolStripSeparator27 = new ToolStripSeparator();
            Assign_Direct_Button = new ToolStripButton();
            Assign_Direct_Button.Click += new EventHandler(Assign_Button_Click);
            Redeploy_Button = new ToolStripButton();
            Redeploy_Button.Click += new EventHandler(Redeploy_Button_Click);
            Copy_Assign_Button = new ToolStripButton();
            Copy_Assign_Button.Click += new EventHandler(Copy_Assign_Button_Click);
            Paste_Assign_Button = new ToolStripButton();
            Paste_Assign_Button.Click += new EventHandler(PAste_Assign_Button_Click);
            ToolStripSeparator24 = new ToolStripSeparator();
            Log_Button = new ToolStripButton();
            Log_Button.Click += new EventHandler(Log_Button_Click);
            Inventory_Button = new ToolStripButton();
            Inventory_Button.Click += new EventHandler(Inventory_Button_Click);
            Client_ToolStrip.SuspendLayout();
            SuspendLayout();
            // 
            // Cancel
            // 
            Cancel.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            Cancel.DialogResult = DialogResult.Cancel;
            Cancel.Location = new Point(914, 702);
            Cancel.Name = "Cancel";
            Cancel.Size = new Size(85, 23);
            Cancel.TabIndex = 17;
            Cancel.Text = "Exit";
            Cancel.UseVisualStyleBackColor = true;
            // 
            // Label
            // 
            Label.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            Label.BackColor = SystemColors.GradientActiveCaption;
            Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label.Location = new System.Drawing.Point(3, 4);
            Label.Name = "Label";
            Label.Size = new System.Drawing.Size(996, 29);
            Label.TabIndex = 17;
            Label.Text = "Inventory";
            Label.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Panel1
            // 
            Panel1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
            Panel1.Location = new System.Drawing.Point(6, 39);
            Panel1.Name = "Panel1";
            Panel1.Size = new System.Drawing.Size(993, 657);
            Panel1.TabIndex = 26;
            // 
            // Status_Txt
            // 
            Status_Txt.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Left);
            Status_Txt.AutoSize = true;
            Status_Txt.Location = new System.Drawing.Point(6, 704);
            Status_Txt.Name = "Status_Txt";
            Status_Txt.Size = new System.Drawing.Size(0, 13);
            Status_Txt.TabIndex = 27;
            Status_Txt.TextAlign = ContentAlignment.MiddleLeft;
            // 
            // Client_ToolStrip
            // 
            Client_ToolStrip.AllowMerge = false;
            Client_ToolStrip.BackColor = SystemColors.GradientActiveCaption;
            Client_ToolStrip.Dock = DockStyle.None;
            Client_ToolStrip.GripMargin = new Padding(0);
            Client_ToolStrip.GripStyle = ToolStripGripStyle.Hidden;
            Client_ToolStrip.ImageScalingSize = new System.Drawing.Size(22, 22);
            Client_ToolStrip.Items.AddRange(new ToolStripItem[] { Agent_Install_Button, Agent_Delete_Button, Agent_Restart_Button, User_Affinity_Button, Remote_Tool_Button, ToolStripSeparator27, Assign_Direct_Button, Redeploy_Button, Copy_Assign_Button, Paste_Assign_Button, ToolStripSeparator24, Log_Button, Inventory_Button });
            Client_ToolStrip.Location = new System.Drawing.Point(9, 5);
            Client_ToolStrip.Name = "Client_ToolStrip";
            Client_ToolStrip.Padding = new Padding(0);
            Client_ToolStrip.Size = new System.Drawing.Size(309, 29);
            Client_ToolStrip.Stretch = true;
            Client_ToolStrip.TabIndex = 137;
            Client_ToolStrip.Tag = "Client Tools";
            Client_ToolStrip.Text = "Client Tools";
            // 
            // Agent_Install_Button
            // 
            Agent_Install_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Agent_Install_Button.Image = My.Resources.Resources.Agent_Install;
            Agent_Install_Button.ImageTransparentColor = Color.Magenta;
            Agent_Install_Button.Name = "Agent_Install_Button";
            Agent_Install_Button.Size = new System.Drawing.Size(26, 26);
            Agent_Install_Button.Tag = "Install Remote Agent ...";
            Agent_Install_Button.Text = "ToolStripButton13";
            Agent_Install_Button.ToolTipText = "Install Remote Agent ...";
            // 
            // Agent_Delete_Button
            // 
            Agent_Delete_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Agent_Delete_Button.Image = My.Resources.Resources.Agent_Uninstall;
            Agent_Delete_Button.ImageTransparentColor = Color.Magenta;
            Agent_Delete_Button.Name = "Agent_Delete_Button";
            Agent_Delete_Button.Size = new System.Drawing.Size(26, 26);
            Agent_Delete_Button.Tag = "Uninstall Remote Agent";
            Agent_Delete_Button.Text = "ToolStripButton14";
            Agent_Delete_Button.ToolTipText = "Uninstall Remote Agent";
            // 
            // Agent_Restart_Button
            // 
            Agent_Restart_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Agent_Restart_Button.Image = My.Resources.Resources.Agent_Restart;
            Agent_Restart_Button.ImageTransparentColor = Color.Magenta;
            Agent_Restart_Button.Name = "Agent_Restart_Button";
            Agent_Restart_Button.Size = new System.Drawing.Size(26, 26);
            Agent_Restart_Button.Tag = "Restart Remote Agent";
            Agent_Restart_Button.Text = "ToolStripButton15";
            Agent_Restart_Button.ToolTipText = "Restart Remote Agent";
            // 
            // User_Affinity_Button
            // 
            User_Affinity_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            User_Affinity_Button.Image = My.Resources.Resources.users__2_;
            User_Affinity_Button.ImageTransparentColor = Color.Magenta;
            User_Affinity_Button.Name = "User_Affinity_Button";
            User_Affinity_Button.Size = new System.Drawing.Size(26, 26);
            User_Affinity_Button.Text = "Set User Affinity . . .";
            // 
            // Remote_Tool_Button
            // 
            Remote_Tool_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Remote_Tool_Button.DropDownItems.AddRange(new ToolStripItem[] { VNC_Button, MSTSC_Button, ToolStripSeparator23, Admin_Share_Button, Registry_Button, MMC_Button, Remote_Command_Button, ToolStripSeparator28, WOL_Button, Restart_Button, Shutdown_Button });
            Remote_Tool_Button.Image = (Image)resources.GetObject("Remote_Tool_Button.Image");
            Remote_Tool_Button.ImageTransparentColor = Color.Magenta;
            Remote_Tool_Button.Name = "Remote_Tool_Button";
            Remote_Tool_Button.Size = new System.Drawing.Size(35, 26);
            Remote_Tool_Button.Text = "Remote Tools . . .";
            // 
            // VNC_Button
            // 
            VNC_Button.Image = (Image)resources.GetObject("VNC_Button.Image");
            VNC_Button.Name = "VNC_Button";
            VNC_Button.Size = new System.Drawing.Size(196, 22);
            VNC_Button.Text = "VNC Remote Control";
            // 
            // MSTSC_Button
            // 
            MSTSC_Button.Image = (Image)resources.GetObject("MSTSC_Button.Image");
            MSTSC_Button.Name = "MSTSC_Button";
            MSTSC_Button.Size = new System.Drawing.Size(196, 22);
            MSTSC_Button.Text = "MS Remote Desktop";
            // 
            // ToolStripSeparator23
            // 
            ToolStripSeparator23.Name = "ToolStripSeparator23";
            ToolStripSeparator23.Size = new System.Drawing.Size(193, 6);
            // 
            // Admin_Share_Button
            // 
            Admin_Share_Button.Image = (Image)resources.GetObject("Admin_Share_Button.Image");
            Admin_Share_Button.Name = "Admin_Share_Button";
            Admin_Share_Button.Size = new System.Drawing.Size(196, 22);
            Admin_Share_Button.Text = "Admin Share C$";
            // 
            // Registry_Button
            // 
            Registry_Button.Image = (Image)resources.GetObject("Registry_Button.Image");
            Registry_Button.Name = "Registry_Button";
            Registry_Button.Size = new System.Drawing.Size(196, 22);
            Registry_Button.Text = "Registry";
            // 
            // MMC_Button
            // 
            MMC_Button.Image = (Image)resources.GetObject("MMC_Button.Image");
            MMC_Button.Name = "MMC_Button";
            MMC_Button.Size = new System.Drawing.Size(196, 22);
            MMC_Button.Text = "Computer Mangement";
            // 
            // Remote_Command_Button
            // 
            Remote_Command_Button.Image = (Image)resources.GetObject("Remote_Command_Button.Image");
            Remote_Command_Button.Name = "Remote_Command_Button";
            Remote_Command_Button.Size = new System.Drawing.Size(196, 22);
            Remote_Command_Button.Text = "Remote Command . . .";
            // 
            // ToolStripSeparator28
            // 
            ToolStripSeparator28.Name = "ToolStripSeparator28";
            ToolStripSeparator28.Size = new System.Drawing.Size(193, 6);
            // 
            // WOL_Button
            // 
            WOL_Button.Image = (Image)resources.GetObject("WOL_Button.Image");
            WOL_Button.Name = "WOL_Button";
            WOL_Button.Size = new System.Drawing.Size(196, 22);
            WOL_Button.Text = "Wake On Lan";
            // 
            // Restart_Button
            // 
            Restart_Button.Image = (Image)resources.GetObject("Restart_Button.Image");
            Restart_Button.Name = "Restart_Button";
            Restart_Button.Size = new System.Drawing.Size(196, 22);
            Restart_Button.Text = "Restart . . . ";
            // 
            // Shutdown_Button
            // 
            Shutdown_Button.Image = (Image)resources.GetObject("Shutdown_Button.Image");
            Shutdown_Button.Name = "Shutdown_Button";
            Shutdown_Button.Size = new System.Drawing.Size(196, 22);
            Shutdown_Button.Text = "Shutdown . . .";
            // 
            // ToolStripSeparator27
            // 
            ToolStripSeparator27.Name = "ToolStripSeparator27";
            ToolStripSeparator27.Size = new System.Drawing.Size(6, 29);
            // 
            // Assign_Direct_Button
            // 
            Assign_Direct_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Assign_Direct_Button.Enabled = false;
            Assign_Direct_Button.Image = (Image)resources.GetObject("Assign_Direct_Button.Image");
            Assign_Direct_Button.ImageTransparentColor = Color.Magenta;
            Assign_Direct_Button.Name = "Assign_Direct_Button";
            Assign_Direct_Button.Size = new System.Drawing.Size(26, 26);
            Assign_Direct_Button.Text = "Assign Task to . . .";
            Assign_Direct_Button.ToolTipText = "Assign Task To . . .";
            // 
            // Redeploy_Button
            // 
            Redeploy_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Redeploy_Button.Image = (Image)resources.GetObject("Redeploy_Button.Image");
            Redeploy_Button.ImageTransparentColor = Color.Magenta;
            Redeploy_Button.Name = "Redeploy_Button";
            Redeploy_Button.Size = new System.Drawing.Size(26, 26);
            Redeploy_Button.Tag = "Redeploy Task to . . .";
            Redeploy_Button.Text = "ToolStripButton16";
            Redeploy_Button.ToolTipText = "Redeploy Task to . . .";
            // 
            // Copy_Assign_Button
            // 
            Copy_Assign_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Copy_Assign_Button.Image = (Image)resources.GetObject("Copy_Assign_Button.Image");
            Copy_Assign_Button.ImageTransparentColor = Color.Magenta;
            Copy_Assign_Button.Name = "Copy_Assign_Button";
            Copy_Assign_Button.Size = new System.Drawing.Size(26, 26);
            Copy_Assign_Button.Tag = "Copy Task Assignments";
            Copy_Assign_Button.Text = "Copy Task Assignments";
            Copy_Assign_Button.ToolTipText = "Copy Task Assignments";
            // 
            // Paste_Assign_Button
            // 
            Paste_Assign_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Paste_Assign_Button.Image = (Image)resources.GetObject("Paste_Assign_Button.Image");
            Paste_Assign_Button.ImageTransparentColor = Color.Magenta;
            Paste_Assign_Button.Name = "Paste_Assign_Button";
            Paste_Assign_Button.Size = new System.Drawing.Size(26, 26);
            Paste_Assign_Button.Tag = "Paste Task Assignments";
            Paste_Assign_Button.Text = "Paste Task Assignments";
            Paste_Assign_Button.ToolTipText = "Paste Task Assignments";
            // 
            // ToolStripSeparator24
            // 
            ToolStripSeparator24.Name = "ToolStripSeparator24";
            ToolStripSeparator24.Size = new System.Drawing.Size(6, 29);
            // 
            // Log_Button
            // 
            Log_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Log_Button.Image = (Image)resources.GetObject("Log_Button.Image");
            Log_Button.ImageTransparentColor = Color.Magenta;
            Log_Button.Name = "Log_Button";
            Log_Button.Size = new System.Drawing.Size(26, 26);
            Log_Button.Tag = "View RealTime Log ...";
            Log_Button.ToolTipText = "View RealTime Log ...";
            // 
            // Inventory_Button
            // 
            Inventory_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Inventory_Button.Enabled = false;
            Inventory_Button.Image = My.Resources.Resources.info;
            Inventory_Button.ImageTransparentColor = Color.Magenta;
            Inventory_Button.Name = "Inventory_Button";
            Inventory_Button.Size = new System.Drawing.Size(26, 26);
            Inventory_Button.Text = "Inventory";
            // 
            // Class_Inventory
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = Cancel;
            ClientSize = new System.Drawing.Size(1004, 729);
            Controls.Add(Client_ToolStrip);
            Controls.Add(Status_Txt);
            Controls.Add(Panel1);
            Controls.Add(Cancel);
            Controls.Add(Label);
            Icon = (Icon)resources.GetObject("$this.Icon");
            MinimumSize = new System.Drawing.Size(300, 100);
            Name = "Class_Inventory";
            Text = "SOLMEREN-Deploy    System Information";
            Client_ToolStrip.ResumeLayout(false);
            Client_ToolStrip.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual Button Cancel { get; set; }

        internal virtual Label Label { get; set; }

        internal virtual ToolStripMenuItem ToolStripMenuItem4 { get; set; }

        internal virtual ToolStripSeparator ToolStripSeparator2 { get; set; }

        internal virtual ToolStripMenuItem ToolStripMenuItem5 { get; set; }

        internal virtual ToolStripMenuItem ToolStripMenuItem6 { get; set; }

        internal virtual ToolStripMenuItem ToolStripMenuItem7 { get; set; }

        internal virtual ToolStripSeparator ToolStripSeparator3 { get; set; }

        internal virtual Panel Panel1 { get; set; }

        internal virtual Label Status_Txt { get; set; }

        internal virtual ToolStrip Client_ToolStrip { get; set; }

        internal virtual ToolStripButton Agent_Install_Button { get; set; }

        internal virtual ToolStripButton Agent_Delete_Button { get; set; }

        internal virtual ToolStripButton Agent_Restart_Button { get; set; }

        internal virtual ToolStripButton User_Affinity_Button { get; set; }

        internal virtual ToolStripDropDownButton Remote_Tool_Button { get; set; }

        internal virtual ToolStripMenuItem VNC_Button { get; set; }

        internal virtual ToolStripMenuItem MSTSC_Button { get; set; }

        internal virtual ToolStripSeparator ToolStripSeparator23 { get; set; }

        internal virtual ToolStripMenuItem Admin_Share_Button { get; set; }

        internal virtual ToolStripMenuItem Registry_Button { get; set; }

        internal virtual ToolStripMenuItem MMC_Button { get; set; }

        internal virtual ToolStripMenuItem Remote_Command_Button { get; set; }

        internal virtual ToolStripSeparator ToolStripSeparator28 { get; set; }

        internal virtual ToolStripMenuItem WOL_Button { get; set; }

        internal virtual ToolStripMenuItem Restart_Button { get; set; }

        internal virtual ToolStripMenuItem Shutdown_Button { get; set; }

        internal virtual ToolStripSeparator ToolStripSeparator27 { get; set; }

        internal virtual ToolStripButton Assign_Direct_Button { get; set; }

        internal virtual ToolStripButton Redeploy_Button { get; set; }

        internal virtual ToolStripButton Copy_Assign_Button { get; set; }

        internal virtual ToolStripButton Paste_Assign_Button { get; set; }

        internal virtual ToolStripSeparator ToolStripSeparator24 { get; set; }

        internal virtual ToolStripButton Log_Button { get; set; }

        internal virtual ToolStripButton Inventory_Button { get; set; }

        /// <summary>
        /// The inventory view shown in Panel1, created once in the constructor and filled to the
        /// panel's size.
        /// </summary>
        private System_InventoryControl Indhold;

        /// <summary>
        /// Name of the client machine that every toolbar action targets and that SW_Ini_FileName
        /// puts in its path.
        /// </summary>
        public string The_Client;

        /// <summary>
        /// The constructor casts these values to System_InventoryControl.Button_Types by number,
        /// not by name, so order matters: Software is 0 and SoundCard is 15, and Memory (3) becomes
        /// whatever member has value 3 there. Inserting or reordering members here shifts every
        /// category after the change.
        /// </summary>
        public enum Button_Types
        {
            Software,
            Computer,
            Processor,
            Memory,
            Storage,
            Battery,
            BIOS,
            Display,
            Enclosure,
            Keyboard,
            Modem,
            MotherBoard,
            Network,
            OnboardDevices,
            Ports,
            SoundCard
        }

        /// <summary>
        /// The order matters: InitializeComponent must run before Panel1, Status_Txt and Label are
        /// used, since they are null until it creates them.
        /// </summary>
        public Class_Inventory(string SystemName, Button_Types Button)
        {
            Load += Class_Inventory_Load;
            The_Client = SystemName;
            InitializeComponent();
            // SystemName and the requested category go to the hosted control; this form does no
            // inventory loading itself.
            Indhold = new System_InventoryControl(The_Client, (System_InventoryControl.Button_Types)Button);
            Indhold.Dock = DockStyle.Fill;
            Panel1.Controls.Add(Indhold);
            Status_Txt.BringToFront();
            // Replaces the designer caption "Inventory", so a client named PC01 shows "PC01 System
            // Information".
            Label.Text = SystemName + " System Information";
        }

        private void Class_Inventory_Load(object sender, EventArgs e)
        {
            // The non-short-circuit | evaluates both license comparisons; for any other license
            // type the toolbar stays as the designer built it.
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type == Preferences_Class.License_Types.INVENTORY | My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type == Preferences_Class.License_Types.INVENTORYDEMO)
            {
                // Indexes follow the AddRange order in InitializeComponent: 3 is
                // User_Affinity_Button, 6 to 9 are Assign_Direct, Redeploy, Copy_Assign and
                // Paste_Assign, 10 is the second separator and 11 is Log_Button. Adding or moving
                // a toolbar item silently changes which items get hidden.
                Client_ToolStrip.Items[3].Visible = false;
                Client_ToolStrip.Items[6].Visible = false;
                Client_ToolStrip.Items[7].Visible = false;
                Client_ToolStrip.Items[8].Visible = false;
                Client_ToolStrip.Items[9].Visible = false;
                Client_ToolStrip.Items[10].Visible = false;
                Client_ToolStrip.Items[11].Visible = false;
            }
        }

        /// <summary>
        /// Builds the path by plain concatenation under Deploy_Status_Dir_Gbl without checking that
        /// it exists: with directory D and client PC01 the result is
        /// D\PC01\Inventory\Software\SW_Inventory.Ini.
        /// </summary>
        private string SW_Ini_FileName()
        {
            string sw_Ini_FileName = Module1.Deploy_Status_Dir_Gbl + @"\" + The_Client + @"\Inventory\Software\SW_Inventory.Ini";
            return sw_Ini_FileName;
        }

        #region Controls

        /// <summary>
        /// Also reached by pressing Esc, because the form's CancelButton is this button.
        /// </summary>
        private void Cancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        #endregion

        #region Buttons

        private void Agent_Install_Button_Click(object sender, EventArgs e)
        {
            // A property cannot be passed by ref, so the label goes through a local and whatever
            // Initiate_Action leaves in it is written back. Every handler below follows this same
            // pattern and differs only in the Client_Actions value.
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Agent_Install, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Wired to Agent_Delete_Button in InitializeComponent, despite the handler's name.
        /// </summary>
        private void Agent_Uninstall_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Agent_Uninstall, ref argText);
            Status_Txt = argText;
        }

        private void Agent_Restart_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Agent_Restart, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Sends Toggle_Affinity, so each click asks Initiate_Action to toggle the setting rather
        /// than set a fixed value.
        /// </summary>
        private void User_Affinity_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Toggle_Affinity, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// The menu items from here to Shutdown_Button_Click sit in the Remote Tools dropdown,
        /// which no license type hides.
        /// </summary>
        private void VNC_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Remote_Control, ref argText);
            Status_Txt = argText;
        }

        private void MSTSC_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Remote_Desktop, ref argText);
            Status_Txt = argText;
        }

        private void Admin_Share_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Admin_Share, ref argText);
            Status_Txt = argText;
        }

        private void Registry_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Registry, ref argText);
            Status_Txt = argText;
        }

        private void MMC_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.MMC, ref argText);
            Status_Txt = argText;
        }

        private void Remote_Command_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Remote_Command, ref argText);
            Status_Txt = argText;
        }

        private void WOL_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.WOL, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// The Restart menu item sends the Reboot action.
        /// </summary>
        private void Restart_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Reboot, ref argText);
            Status_Txt = argText;
        }

        private void Shutdown_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Shutdown, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Wired to Assign_Direct_Button, which the designer creates disabled, so this only runs
        /// once other code enables that button.
        /// </summary>
        private void Assign_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Assign_Direct, ref argText);
            Status_Txt = argText;
        }

        private void Redeploy_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Redeploy, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Copy and paste are separate Initiate_Action calls; any copied assignments are kept
        /// inside Clients, not in this form.
        /// </summary>
        private void Copy_Assign_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Copy, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Wired to Paste_Assign_Button.
        /// </summary>
        private void PAste_Assign_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Paste, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Log_Button has no display text, only its image and tooltip.
        /// </summary>
        private void Log_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Log, ref argText);
            Status_Txt = argText;
        }

        /// <summary>
        /// Inventory_Button also starts disabled, so this form cannot open another inventory window
        /// unless other code enables it.
        /// </summary>
        private void Inventory_Button_Click(object sender, EventArgs e)
        {
            var argText = Status_Txt;
            Clients.Initiate_Action(true, The_Client, Clients.Client_Actions.Inventory, ref argText);
            Status_Txt = argText;
        }

        #endregion

    }
}
