/*
 * Builds the clients panel: a toolbar, and a checkbox tree whose context menu repeats the
 * toolbar's actions.
 */
using Microsoft.VisualBasic;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Threading.Tasks;
using System.Management;
using System.Windows.Forms;
using System.Media;

namespace SysaTec
{
    public partial class Clients_Class : System.Windows.Forms.UserControl
{

/// <summary>
/// Layout of each container stays suspended until all controls are configured.
/// </summary>
[System.Diagnostics.DebuggerStepThrough()]
private void InitializeComponent()
{
    this.components = new System.ComponentModel.Container();
    System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Clients_Class));
    this.Status_Label = new System.Windows.Forms.Label();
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
    this.Clients_TreeView = new System.Windows.Forms.TreeView();
    this.Clients_ContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
    this.ClientsContent_Agent_Install_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_Agent_Delete_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_Agent_Restart_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_BlackList_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_User_Affinity_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_Remote_Tools_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_Remote_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_MS_Remote_Desktop_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ToolStripSeparator19 = new System.Windows.Forms.ToolStripSeparator();
    this.Clients_Admin_Share_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_Registry_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_Computer_Management_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.System_Clients_Computer_Remote_Command_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ToolStripSeparator21 = new System.Windows.Forms.ToolStripSeparator();
    this.Clients_WOL_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_Restart_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_Shutdown_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ToolStripSeparator14 = new System.Windows.Forms.ToolStripSeparator();
    this.ClientsContent_Assign_Direct_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_Redeploy_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_Copy_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ClientsContent_Paste_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.ToolStripSeparator10 = new System.Windows.Forms.ToolStripSeparator();
    this.ClientsContent_Log_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clients_Inventory_Button = new System.Windows.Forms.ToolStripMenuItem();
    this.Clear_Button = new System.Windows.Forms.Button();
    this.SplitContainer1 = new System.Windows.Forms.SplitContainer();
    this.Client_ToolStrip.SuspendLayout();
    this.Clients_ContextMenu.SuspendLayout();
    ((System.ComponentModel.ISupportInitialize)this.SplitContainer1).BeginInit();
    this.SplitContainer1.Panel1.SuspendLayout();
    this.SplitContainer1.SuspendLayout();
    this.SuspendLayout();
    // 
    // Status_Label
    // 
    this.Status_Label.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
    this.Status_Label.AutoSize = true;
    this.Status_Label.Location = new System.Drawing.Point(0, 557);
    this.Status_Label.Name = "Status_Label";
    this.Status_Label.Size = new System.Drawing.Size(86, 13);
    this.Status_Label.TabIndex = 134;
    this.Status_Label.Text = "STATUS LABEL";
    // 
    // Client_ToolStrip
    // 
    this.Client_ToolStrip.BackColor = System.Drawing.Color.White;
    this.Client_ToolStrip.GripMargin = new System.Windows.Forms.Padding(0);
    this.Client_ToolStrip.ImageScalingSize = new System.Drawing.Size(22, 22);
    this.Client_ToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.Client_ToolStrip_Agent_Install_Button,
        this.Client_ToolStrip_Agent_Delete_Button,
        this.Client_ToolStrip_Agent_Restart_Button,
        this.Client_ToolStrip_Blacklist_Button,
        this.Client_ToolStrip_User_Affinity_Button,
        this.Client_ToolStrip_Remote_Tool_Button,
        this.ToolStripSeparator27,
        this.Client_ToolStrip_Assign_Direct_Button,
        this.Client_ToolStrip_Redeploy_Button,
        this.Client_ToolStrip_Copy_Button,
        this.Client_ToolStrip_Paste_Button,
        this.ToolStripSeparator24,
        this.Client_ToolStrip_Log_Button,
        this.Client_ToolStrip_Inventory_Button});
    this.Client_ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow;
    this.Client_ToolStrip.Location = new System.Drawing.Point(0, 0);
    this.Client_ToolStrip.Name = "Client_ToolStrip";
    this.Client_ToolStrip.Size = new System.Drawing.Size(920, 29);
    this.Client_ToolStrip.Stretch = true;
    this.Client_ToolStrip.TabIndex = 135;
    this.Client_ToolStrip.Tag = "Client Tools";
    this.Client_ToolStrip.Text = "Client Tools";
    // 
    // Client_ToolStrip_Agent_Install_Button
    // 
    this.Client_ToolStrip_Agent_Install_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Agent_Install_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Install;
    this.Client_ToolStrip_Agent_Install_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Agent_Install_Button.Name = "Client_ToolStrip_Agent_Install_Button";
    this.Client_ToolStrip_Agent_Install_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Agent_Install_Button.Tag = "Install Remote Agent ...";
    this.Client_ToolStrip_Agent_Install_Button.Text = "ToolStripButton13";
    this.Client_ToolStrip_Agent_Install_Button.ToolTipText = "Install Remote Agent ...";
    // 
    // Client_ToolStrip_Agent_Delete_Button
    // 
    this.Client_ToolStrip_Agent_Delete_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Agent_Delete_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Uninstall;
    this.Client_ToolStrip_Agent_Delete_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Agent_Delete_Button.Name = "Client_ToolStrip_Agent_Delete_Button";
    this.Client_ToolStrip_Agent_Delete_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Agent_Delete_Button.Tag = "Uninstall Remote Agent";
    this.Client_ToolStrip_Agent_Delete_Button.Text = "ToolStripButton14";
    this.Client_ToolStrip_Agent_Delete_Button.ToolTipText = "Uninstall Remote Agent";
    // 
    // Client_ToolStrip_Agent_Restart_Button
    // 
    this.Client_ToolStrip_Agent_Restart_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Agent_Restart_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Restart;
    this.Client_ToolStrip_Agent_Restart_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Agent_Restart_Button.Name = "Client_ToolStrip_Agent_Restart_Button";
    this.Client_ToolStrip_Agent_Restart_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Agent_Restart_Button.Tag = "Restart Remote Agent";
    this.Client_ToolStrip_Agent_Restart_Button.Text = "ToolStripButton15";
    this.Client_ToolStrip_Agent_Restart_Button.ToolTipText = "Restart Remote Agent";
    // 
    // Client_ToolStrip_Blacklist_Button
    // 
    this.Client_ToolStrip_Blacklist_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Blacklist_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Blacklist_Button.Image")));
    this.Client_ToolStrip_Blacklist_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Blacklist_Button.Name = "Client_ToolStrip_Blacklist_Button";
    this.Client_ToolStrip_Blacklist_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Blacklist_Button.Text = "ToolStripButton3";
    this.Client_ToolStrip_Blacklist_Button.ToolTipText = "Toggle client blacklist status";
    // 
    // Client_ToolStrip_User_Affinity_Button
    // 
    this.Client_ToolStrip_User_Affinity_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_User_Affinity_Button.Image = global::SysaTec.My.Resources.Resources.users__2_;
    this.Client_ToolStrip_User_Affinity_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_User_Affinity_Button.Name = "Client_ToolStrip_User_Affinity_Button";
    this.Client_ToolStrip_User_Affinity_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_User_Affinity_Button.Text = "Set User Affinity . . .";
    // 
    // Client_ToolStrip_Remote_Tool_Button
    // 
    this.Client_ToolStrip_Remote_Tool_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Remote_Tool_Button.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.System_Client_Remote_Control_Button,
        this.System_Client_MS_Remote_Desktop_Button,
        this.ToolStripSeparator23,
        this.System_Client_Admin_Share_Button,
        this.System_Client_Registry_Button,
        this.System_Client_Computer_Management_Button,
        this.System_Client_Computer_Remote_Command_Button,
        this.ToolStripSeparator28,
        this.System_Client_WOL_Button,
        this.System_Client_Restart_Button,
        this.System_Client_Shutdown_Button});
    this.Client_ToolStrip_Remote_Tool_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Remote_Tool_Button.Image")));
    this.Client_ToolStrip_Remote_Tool_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Remote_Tool_Button.Name = "Client_ToolStrip_Remote_Tool_Button";
    this.Client_ToolStrip_Remote_Tool_Button.Size = new System.Drawing.Size(35, 26);
    this.Client_ToolStrip_Remote_Tool_Button.Text = "Remote Tools . . .";
    // 
    // System_Client_Remote_Control_Button
    // 
    this.System_Client_Remote_Control_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Remote_Control_Button.Image")));
    this.System_Client_Remote_Control_Button.Name = "System_Client_Remote_Control_Button";
    this.System_Client_Remote_Control_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Remote_Control_Button.Text = "VNC Remote Control";
    // 
    // System_Client_MS_Remote_Desktop_Button
    // 
    this.System_Client_MS_Remote_Desktop_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_MS_Remote_Desktop_Button.Image")));
    this.System_Client_MS_Remote_Desktop_Button.Name = "System_Client_MS_Remote_Desktop_Button";
    this.System_Client_MS_Remote_Desktop_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_MS_Remote_Desktop_Button.Text = "MS Remote Desktop";
    // 
    // ToolStripSeparator23
    // 
    this.ToolStripSeparator23.Name = "ToolStripSeparator23";
    this.ToolStripSeparator23.Size = new System.Drawing.Size(179, 6);
    // 
    // System_Client_Admin_Share_Button
    // 
    this.System_Client_Admin_Share_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Admin_Share_Button.Image")));
    this.System_Client_Admin_Share_Button.Name = "System_Client_Admin_Share_Button";
    this.System_Client_Admin_Share_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Admin_Share_Button.Text = "Admin Share C$";
    // 
    // System_Client_Registry_Button
    // 
    this.System_Client_Registry_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Registry_Button.Image")));
    this.System_Client_Registry_Button.Name = "System_Client_Registry_Button";
    this.System_Client_Registry_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Registry_Button.Text = "Registry";
    // 
    // System_Client_Computer_Management_Button
    // 
    this.System_Client_Computer_Management_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Computer_Management_Button.Image")));
    this.System_Client_Computer_Management_Button.Name = "System_Client_Computer_Management_Button";
    this.System_Client_Computer_Management_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Computer_Management_Button.Text = "Computer Mangement";
    // 
    // System_Client_Computer_Remote_Command_Button
    // 
    this.System_Client_Computer_Remote_Command_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Computer_Remote_Command_Button.Image")));
    this.System_Client_Computer_Remote_Command_Button.Name = "System_Client_Computer_Remote_Command_Button";
    this.System_Client_Computer_Remote_Command_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Computer_Remote_Command_Button.Text = "Remote Command . . .";
    // 
    // ToolStripSeparator28
    // 
    this.ToolStripSeparator28.Name = "ToolStripSeparator28";
    this.ToolStripSeparator28.Size = new System.Drawing.Size(179, 6);
    // 
    // System_Client_WOL_Button
    // 
    this.System_Client_WOL_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_WOL_Button.Image")));
    this.System_Client_WOL_Button.Name = "System_Client_WOL_Button";
    this.System_Client_WOL_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_WOL_Button.Text = "Wake On Lan";
    // 
    // System_Client_Restart_Button
    // 
    this.System_Client_Restart_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Restart_Button.Image")));
    this.System_Client_Restart_Button.Name = "System_Client_Restart_Button";
    this.System_Client_Restart_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Restart_Button.Text = "Restart . . . ";
    // 
    // System_Client_Shutdown_Button
    // 
    this.System_Client_Shutdown_Button.Image = ((System.Drawing.Image)(resources.GetObject("System_Client_Shutdown_Button.Image")));
    this.System_Client_Shutdown_Button.Name = "System_Client_Shutdown_Button";
    this.System_Client_Shutdown_Button.Size = new System.Drawing.Size(182, 22);
    this.System_Client_Shutdown_Button.Text = "Shutdown . . .";
    // 
    // ToolStripSeparator27
    // 
    this.ToolStripSeparator27.Name = "ToolStripSeparator27";
    this.ToolStripSeparator27.Size = new System.Drawing.Size(6, 23);
    // 
    // Client_ToolStrip_Assign_Direct_Button
    // 
    this.Client_ToolStrip_Assign_Direct_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Assign_Direct_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Assign_Direct_Button.Image")));
    this.Client_ToolStrip_Assign_Direct_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Assign_Direct_Button.Name = "Client_ToolStrip_Assign_Direct_Button";
    this.Client_ToolStrip_Assign_Direct_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Assign_Direct_Button.Text = "Assign Task to . . .";
    this.Client_ToolStrip_Assign_Direct_Button.ToolTipText = "Assign Task To . . .";
    // 
    // Client_ToolStrip_Redeploy_Button
    // 
    this.Client_ToolStrip_Redeploy_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Redeploy_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Redeploy_Button.Image")));
    this.Client_ToolStrip_Redeploy_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Redeploy_Button.Name = "Client_ToolStrip_Redeploy_Button";
    this.Client_ToolStrip_Redeploy_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Redeploy_Button.Tag = "Redeploy Task to . . .";
    this.Client_ToolStrip_Redeploy_Button.Text = "ToolStripButton16";
    this.Client_ToolStrip_Redeploy_Button.ToolTipText = "Redeploy Task to . . .";
    // 
    // Client_ToolStrip_Copy_Button
    // 
    this.Client_ToolStrip_Copy_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Copy_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Copy_Button.Image")));
    this.Client_ToolStrip_Copy_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Copy_Button.Name = "Client_ToolStrip_Copy_Button";
    this.Client_ToolStrip_Copy_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Copy_Button.Tag = "Copy Task Assignments";
    this.Client_ToolStrip_Copy_Button.Text = "Copy Task Assignments";
    this.Client_ToolStrip_Copy_Button.ToolTipText = "Copy Task Assignments";
    // 
    // Client_ToolStrip_Paste_Button
    // 
    this.Client_ToolStrip_Paste_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Paste_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Paste_Button.Image")));
    this.Client_ToolStrip_Paste_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Paste_Button.Name = "Client_ToolStrip_Paste_Button";
    this.Client_ToolStrip_Paste_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Paste_Button.Tag = "Paste Task Assignments";
    this.Client_ToolStrip_Paste_Button.Text = "Paste Task Assignments";
    this.Client_ToolStrip_Paste_Button.ToolTipText = "Paste Task Assignments";
    // 
    // ToolStripSeparator24
    // 
    this.ToolStripSeparator24.Name = "ToolStripSeparator24";
    this.ToolStripSeparator24.Size = new System.Drawing.Size(6, 23);
    // 
    // Client_ToolStrip_Log_Button
    // 
    this.Client_ToolStrip_Log_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Log_Button.Image = ((System.Drawing.Image)(resources.GetObject("Client_ToolStrip_Log_Button.Image")));
    this.Client_ToolStrip_Log_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Log_Button.Name = "Client_ToolStrip_Log_Button";
    this.Client_ToolStrip_Log_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Log_Button.Tag = "View RealTime Log ...";
    this.Client_ToolStrip_Log_Button.ToolTipText = "View RealTime Log ...";
    // 
    // Client_ToolStrip_Inventory_Button
    // 
    this.Client_ToolStrip_Inventory_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
    this.Client_ToolStrip_Inventory_Button.Image = global::SysaTec.My.Resources.Resources.info;
    this.Client_ToolStrip_Inventory_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
    this.Client_ToolStrip_Inventory_Button.Name = "Client_ToolStrip_Inventory_Button";
    this.Client_ToolStrip_Inventory_Button.Size = new System.Drawing.Size(26, 26);
    this.Client_ToolStrip_Inventory_Button.Text = "Inventory";
    // 
    // Clients_TreeView
    // 
    this.Clients_TreeView.BorderStyle = System.Windows.Forms.BorderStyle.None;
    this.Clients_TreeView.CheckBoxes = true;
    this.Clients_TreeView.ContextMenuStrip = this.Clients_ContextMenu;
    this.Clients_TreeView.Dock = System.Windows.Forms.DockStyle.Fill;
    this.Clients_TreeView.Font = new System.Drawing.Font("Courier New", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
    this.Clients_TreeView.FullRowSelect = true;
    this.Clients_TreeView.HideSelection = false;
    this.Clients_TreeView.Location = new System.Drawing.Point(0, 0);
    this.Clients_TreeView.Margin = new System.Windows.Forms.Padding(0);
    this.Clients_TreeView.Name = "Clients_TreeView";
    this.Clients_TreeView.Size = new System.Drawing.Size(378, 539);
    this.Clients_TreeView.TabIndex = 136;
    // 
    // Clients_ContextMenu
    // 
    this.Clients_ContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.ClientsContent_Agent_Install_Button,
        this.ClientsContent_Agent_Delete_Button,
        this.ClientsContent_Agent_Restart_Button,
        this.ClientsContent_BlackList_Button,
        this.ClientsContent_User_Affinity_Button,
        this.ClientsContent_Remote_Tools_Button,
        this.ToolStripSeparator14,
        this.ClientsContent_Assign_Direct_Button,
        this.ClientsContent_Redeploy_Button,
        this.ClientsContent_Copy_Button,
        this.ClientsContent_Paste_Button,
        this.ToolStripSeparator10,
        this.ClientsContent_Log_Button,
        this.Clients_Inventory_Button});
    this.Clients_ContextMenu.Name = "Clients_MenuStrip";
    this.Clients_ContextMenu.Size = new System.Drawing.Size(208, 280);
    // 
    // ClientsContent_Agent_Install_Button
    // 
    this.ClientsContent_Agent_Install_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Install;
    this.ClientsContent_Agent_Install_Button.Name = "ClientsContent_Agent_Install_Button";
    this.ClientsContent_Agent_Install_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Agent_Install_Button.Tag = "Install Remote Agent";
    this.ClientsContent_Agent_Install_Button.Text = "Install Agent";
    // 
    // ClientsContent_Agent_Delete_Button
    // 
    this.ClientsContent_Agent_Delete_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Uninstall;
    this.ClientsContent_Agent_Delete_Button.Name = "ClientsContent_Agent_Delete_Button";
    this.ClientsContent_Agent_Delete_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Agent_Delete_Button.Tag = "Uninstall Remote Agent ";
    this.ClientsContent_Agent_Delete_Button.Text = "Uninstall Agent";
    // 
    // ClientsContent_Agent_Restart_Button
    // 
    this.ClientsContent_Agent_Restart_Button.Image = global::SysaTec.My.Resources.Resources.Agent_Restart;
    this.ClientsContent_Agent_Restart_Button.Name = "ClientsContent_Agent_Restart_Button";
    this.ClientsContent_Agent_Restart_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Agent_Restart_Button.Tag = "Restart Remote Agent";
    this.ClientsContent_Agent_Restart_Button.Text = "Restart Agent";
    // 
    // ClientsContent_BlackList_Button
    // 
    this.ClientsContent_BlackList_Button.Image = global::SysaTec.My.Resources.Resources.BlackList;
    this.ClientsContent_BlackList_Button.Name = "ClientsContent_BlackList_Button";
    this.ClientsContent_BlackList_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_BlackList_Button.Tag = "Toggle client blacklist status";
    this.ClientsContent_BlackList_Button.Text = "Toggle client blacklist status";
    // 
    // ClientsContent_User_Affinity_Button
    // 
    this.ClientsContent_User_Affinity_Button.Image = global::SysaTec.My.Resources.Resources.users__2_;
    this.ClientsContent_User_Affinity_Button.Name = "ClientsContent_User_Affinity_Button";
    this.ClientsContent_User_Affinity_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_User_Affinity_Button.Text = "Set User Affinity";
    this.ClientsContent_User_Affinity_Button.ToolTipText = "Set User Affinity . . .";
    // 
    // ClientsContent_Remote_Tools_Button
    // 
    this.ClientsContent_Remote_Tools_Button.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
        this.Clients_Remote_Button,
        this.Clients_MS_Remote_Desktop_Button,
        this.ToolStripSeparator19,
        this.Clients_Admin_Share_Button,
        this.Clients_Registry_Button,
        this.Clients_Computer_Management_Button,
        this.System_Clients_Computer_Remote_Command_Button,
        this.ToolStripSeparator21,
        this.Clients_WOL_Button,
        this.Clients_Restart_Button,
        this.Clients_Shutdown_Button});
    this.ClientsContent_Remote_Tools_Button.Image = global::SysaTec.My.Resources.Resources.Tools;
    this.ClientsContent_Remote_Tools_Button.Name = "ClientsContent_Remote_Tools_Button";
    this.ClientsContent_Remote_Tools_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Remote_Tools_Button.Text = "Remote Tools";
    // 
    // Clients_Remote_Button
    // 
    this.Clients_Remote_Button.Image = global::SysaTec.My.Resources.Resources.UltraVNC;
    this.Clients_Remote_Button.Name = "Clients_Remote_Button";
    this.Clients_Remote_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_Remote_Button.Text = "VNC Remote control";
    // 
    // Clients_MS_Remote_Desktop_Button
    // 
    this.Clients_MS_Remote_Desktop_Button.Image = global::SysaTec.My.Resources.Resources.Mstsc;
    this.Clients_MS_Remote_Desktop_Button.Name = "Clients_MS_Remote_Desktop_Button";
    this.Clients_MS_Remote_Desktop_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_MS_Remote_Desktop_Button.Text = "MS Remote Desktop";
    // 
    // ToolStripSeparator19
    // 
    this.ToolStripSeparator19.Name = "ToolStripSeparator19";
    this.ToolStripSeparator19.Size = new System.Drawing.Size(183, 6);
    // 
    // Clients_Admin_Share_Button
    // 
    this.Clients_Admin_Share_Button.Image = global::SysaTec.My.Resources.Resources.folder;
    this.Clients_Admin_Share_Button.Name = "Clients_Admin_Share_Button";
    this.Clients_Admin_Share_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_Admin_Share_Button.Text = "Admin Share C$";
    // 
    // Clients_Registry_Button
    // 
    this.Clients_Registry_Button.Image = global::SysaTec.My.Resources.Resources.regedit;
    this.Clients_Registry_Button.Name = "Clients_Registry_Button";
    this.Clients_Registry_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_Registry_Button.Text = "Registry";
    // 
    // Clients_Computer_Management_Button
    // 
    this.Clients_Computer_Management_Button.Image = global::SysaTec.My.Resources.Resources.mmc;
    this.Clients_Computer_Management_Button.Name = "Clients_Computer_Management_Button";
    this.Clients_Computer_Management_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_Computer_Management_Button.Text = "Computer Management";
    // 
    // System_Clients_Computer_Remote_Command_Button
    // 
    this.System_Clients_Computer_Remote_Command_Button.Image = global::SysaTec.My.Resources.Resources.Command_Prompt_icon;
    this.System_Clients_Computer_Remote_Command_Button.Name = "System_Clients_Computer_Remote_Command_Button";
    this.System_Clients_Computer_Remote_Command_Button.Size = new System.Drawing.Size(186, 22);
    this.System_Clients_Computer_Remote_Command_Button.Text = "Remote Command . . .";
    // 
    // ToolStripSeparator21
    // 
    this.ToolStripSeparator21.Name = "ToolStripSeparator21";
    this.ToolStripSeparator21.Size = new System.Drawing.Size(183, 6);
    // 
    // Clients_WOL_Button
    // 
    this.Clients_WOL_Button.Image = global::SysaTec.My.Resources.Resources.Windows_WOL;
    this.Clients_WOL_Button.Name = "Clients_WOL_Button";
    this.Clients_WOL_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_WOL_Button.Text = "Wake On Lan";
    // 
    // Clients_Restart_Button
    // 
    this.Clients_Restart_Button.Image = global::SysaTec.My.Resources.Resources.Windows_Restart;
    this.Clients_Restart_Button.Name = "Clients_Restart_Button";
    this.Clients_Restart_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_Restart_Button.Text = "Restart . . .";
    // 
    // Clients_Shutdown_Button
    // 
    this.Clients_Shutdown_Button.Image = global::SysaTec.My.Resources.Resources.Windows_Shutdown;
    this.Clients_Shutdown_Button.Name = "Clients_Shutdown_Button";
    this.Clients_Shutdown_Button.Size = new System.Drawing.Size(186, 22);
    this.Clients_Shutdown_Button.Text = "Shutdown . . .";
    // 
    // ToolStripSeparator14
    // 
    this.ToolStripSeparator14.Name = "ToolStripSeparator14";
    this.ToolStripSeparator14.Size = new System.Drawing.Size(204, 6);
    // 
    // ClientsContent_Assign_Direct_Button
    // 
    this.ClientsContent_Assign_Direct_Button.Image = global::SysaTec.My.Resources.Resources.Assign;
    this.ClientsContent_Assign_Direct_Button.Name = "ClientsContent_Assign_Direct_Button";
    this.ClientsContent_Assign_Direct_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Assign_Direct_Button.Tag = "Assign Task to PC/user/Group/OU . . . ";
    this.ClientsContent_Assign_Direct_Button.Text = "Assign Task to . . .";
    this.ClientsContent_Assign_Direct_Button.ToolTipText = "Assign Task To . . .";
    // 
    // ClientsContent_Redeploy_Button
    // 
    this.ClientsContent_Redeploy_Button.Image = global::SysaTec.My.Resources.Resources.Redo_Transparant;
    this.ClientsContent_Redeploy_Button.Name = "ClientsContent_Redeploy_Button";
    this.ClientsContent_Redeploy_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Redeploy_Button.Tag = "Redeploy Task to . . .";
    this.ClientsContent_Redeploy_Button.Text = "Redeploy Task to . . .";
    // 
    // ClientsContent_Copy_Button
    // 
    this.ClientsContent_Copy_Button.Image = global::SysaTec.My.Resources.Resources.copy;
    this.ClientsContent_Copy_Button.Name = "ClientsContent_Copy_Button";
    this.ClientsContent_Copy_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Copy_Button.Text = "Copy Task Assignments";
    this.ClientsContent_Copy_Button.ToolTipText = "Copy Task Assignments";
    // 
    // ClientsContent_Paste_Button
    // 
    this.ClientsContent_Paste_Button.Image = global::SysaTec.My.Resources.Resources.Paste;
    this.ClientsContent_Paste_Button.Name = "ClientsContent_Paste_Button";
    this.ClientsContent_Paste_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Paste_Button.Text = "Paste Task Assignments";
    this.ClientsContent_Paste_Button.ToolTipText = "Paste Task Assignments";
    // 
    // ToolStripSeparator10
    // 
    this.ToolStripSeparator10.Name = "ToolStripSeparator10";
    this.ToolStripSeparator10.Size = new System.Drawing.Size(204, 6);
    // 
    // ClientsContent_Log_Button
    // 
    this.ClientsContent_Log_Button.Image = global::SysaTec.My.Resources.Resources.LOG;
    this.ClientsContent_Log_Button.Name = "ClientsContent_Log_Button";
    this.ClientsContent_Log_Button.Size = new System.Drawing.Size(207, 22);
    this.ClientsContent_Log_Button.Tag = "View RealTime Log ...";
    this.ClientsContent_Log_Button.Text = "View RealTime Log ...";
    // 
    // Clients_Inventory_Button
    // 
    this.Clients_Inventory_Button.Image = global::SysaTec.My.Resources.Resources.info;
    this.Clients_Inventory_Button.Name = "Clients_Inventory_Button";
    this.Clients_Inventory_Button.Size = new System.Drawing.Size(207, 22);
    this.Clients_Inventory_Button.Text = "Inventory";
    this.Clients_Inventory_Button.ToolTipText = "Hardware Inventory";
    // 
    // Clear_Button
    // 
    this.Clear_Button.Location = new System.Drawing.Point(339, 3);
    this.Clear_Button.Name = "Clear_Button";
    this.Clear_Button.Size = new System.Drawing.Size(110, 23);
    this.Clear_Button.TabIndex = 137;
    this.Clear_Button.TabStop = false;
    this.Clear_Button.Text = "Clear selected";
    this.Clear_Button.UseVisualStyleBackColor = true;
    this.Clear_Button.Visible = false;
    // 
    // SplitContainer1
    // 
    this.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
    this.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
    this.SplitContainer1.Location = new System.Drawing.Point(0, 29);
    this.SplitContainer1.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
    this.SplitContainer1.Name = "SplitContainer1";
    // 
    // SplitContainer1.Panel1
    // 
    this.SplitContainer1.Panel1.Controls.Add(this.Clients_TreeView);
    // 
    // SplitContainer1.Panel2
    // 
    this.SplitContainer1.Panel2.AutoScroll = true;
    this.SplitContainer1.Size = new System.Drawing.Size(920, 541);
    this.SplitContainer1.SplitterDistance = 380;
    this.SplitContainer1.TabIndex = 138;
    // 
    // Clients_Class
    // 
    this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
    this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
    this.Controls.Add(this.Status_Label);
    this.Controls.Add(this.SplitContainer1);
    this.Controls.Add(this.Clear_Button);
    this.Controls.Add(this.Client_ToolStrip);
    this.Margin = new System.Windows.Forms.Padding(0, 3, 3, 3);
    this.Name = "Clients_Class";
    this.Size = new System.Drawing.Size(920, 570);
    this.Client_ToolStrip.ResumeLayout(false);
    this.Client_ToolStrip.PerformLayout();
    this.Clients_ContextMenu.ResumeLayout(false);
    this.SplitContainer1.Panel1.ResumeLayout(false);
    ((System.ComponentModel.ISupportInitialize)(this.SplitContainer1)).EndInit();
    this.SplitContainer1.ResumeLayout(false);
    this.ResumeLayout(false);
    this.PerformLayout();
}
    }
}
