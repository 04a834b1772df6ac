using System;
using System.Diagnostics;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [DesignerGenerated()]
    public partial class SOLMEREN_Deploy_Form : System.Windows.Forms.Form
    {
        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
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

        internal System.Windows.Forms.SplitContainer SplitContainer1;
        internal System.Windows.Forms.TreeView TreeView1;
        internal System.Windows.Forms.ImageList Menu_ImageList;
        internal System.Windows.Forms.StatusStrip StatusStrip1;
        internal System.Windows.Forms.ToolStripStatusLabel Active_Clients;
        internal System.Windows.Forms.ToolStripProgressBar Clients_ProgressBar;
        internal Clients_Class Systems_Panel;
        internal Clients_Class Users_Panel;
        internal Clients_Class AD_Panel;
        internal Tasks_Class Tasks_System_Panel;
        internal Tasks_Class Tasks_User_Panel;
        internal Assign_Class Assign_System_Panel;
        internal Assign_Class Assign_User_Panel;
        internal Schedule_Object_Class Schedule_Object_System_Panel;
        internal Schedule_Object_Class Schedule_Object_User_Panel;
        internal Preferences_Class Preferences_Panel;
        internal Inventory_Systems_Class Inventory_Systems_Panel;
        internal Inventory_Systems_Software_Class inventory_Systems_Software_Panel;
        internal Inventory_Software_Systems_Class Inventory_Software_Systems_Panel;
        internal Updates_Missing Inventory_Updates_Missing_Panel;
        internal Inventory_Updates_Title_Class Inventory_Updates_Title_Panel;
        internal Inventory_Updates_KB_Class Inventory_Updates_KB_Panel;
        internal Inventory_Windows_10_Build_Versions_Class Inventory_Windows_10_Build_Versions_Panel;
        internal Inventory_Systems_Tasks_Class Inventory_Systems_Tasks_Panel;
        internal Inventory_Tasks_Systems_Class Inventory_Tasks_Systems_Panel;
        internal Inventory_Manufacturers_Class Inventory_Manufacturers_Panel;
        internal Inventory_Vendors_Class Inventory_Vendors_Panel;
        internal Inventory_CostCenters_Class Inventory_CostCenters_Panel;
        internal Inventory_HWPurchases_Class inventory_HWPurchases_Panel;
        internal Update_Control_Class Update_Filter_Panel;
        internal DP_Control DP_Panel;
        internal ScanProfile_Control ScanProfile_Panel;
        // The inventory's DataSet and the adapters the inventory panels and forms share.
        internal Asset_Dataset Asset_Dataset;
        internal Asset_DatasetTableAdapters.SystemsTableAdapter SystemsTableAdapter;
        internal Asset_DatasetTableAdapters.Systems_UsersTableAdapter Systems_UsersTableAdapter;
        internal Asset_DatasetTableAdapters.CostCentersTableAdapter CostCentersTableAdapter;
        internal Asset_DatasetTableAdapters.PurchasesTableAdapter PurchasesTableAdapter;
        internal Asset_DatasetTableAdapters.ManufacturersTableAdapter ManufacturersTableAdapter;
        internal Asset_DatasetTableAdapters.VendorsTableAdapter VendorsTableAdapter;
        internal Asset_DatasetTableAdapters.TasksTableAdapter TasksTableAdapter;
        internal Asset_DatasetTableAdapters.SW_Installations_1TableAdapter SW_Installations_1TableAdapter;
        internal Asset_DatasetTableAdapters.SW_Updates_1TableAdapter SW_Updates_1TableAdapter;
        internal Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter SW_Sys_Installations_1TableAdapter;
        internal Asset_DatasetTableAdapters.TableAdapterManager TableAdapterManager;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var TreeNode1 = new System.Windows.Forms.TreeNode("Systems") { Name = "Systems" };
            var TreeNode2 = new System.Windows.Forms.TreeNode("Users") { Name = "Users" };
            var TreeNode3 = new System.Windows.Forms.TreeNode("Active Directory") { Name = "AD" };
            var TreeNode4 = new System.Windows.Forms.TreeNode("Clients", new[] { TreeNode1, TreeNode2, TreeNode3 }) { Name = "Clients" };
            var TreeNode5 = new System.Windows.Forms.TreeNode("System Tasks") { Name = "Tasks_System" };
            var TreeNode6 = new System.Windows.Forms.TreeNode("User Tasks") { Name = "Tasks_User" };
            var TreeNode7 = new System.Windows.Forms.TreeNode("Tasks", new[] { TreeNode5, TreeNode6 }) { Name = "Tasks" };
            var TreeNode8 = new System.Windows.Forms.TreeNode("System Assignments") { Name = "Assign_Systems" };
            var TreeNode9 = new System.Windows.Forms.TreeNode("User Assignments") { Name = "Assign_Users" };
            var TreeNode10 = new System.Windows.Forms.TreeNode("System Assignment Objects") { Name = "Schedule_Objects_Systems" };
            var TreeNode11 = new System.Windows.Forms.TreeNode("User Assignment Objects") { Name = "Schedule_Objects_Users" };
            var TreeNode12 = new System.Windows.Forms.TreeNode("Assignments", new[] { TreeNode8, TreeNode9, TreeNode10, TreeNode11 }) { Name = "Assignments" };
            var TreeNode13 = new System.Windows.Forms.TreeNode("Preferences") { Name = "Preferences" };
            var TreeNode14 = new System.Windows.Forms.TreeNode("Settings", new[] { TreeNode13, new System.Windows.Forms.TreeNode("Update Report Filter") { Name = "Update_Filter" },
                new System.Windows.Forms.TreeNode("DP URL") { Name = "DP" }, new System.Windows.Forms.TreeNode("Scan Intervals") { Name = "ScanProfile" } }) { Name = "Settings" };
            // The inventory nodes are named by the client type (Module1.Client_Type_Inventory_*)
            // that the Systems context menu acts under while their panel shows.
            var TreeNode15 = new System.Windows.Forms.TreeNode("Inventory", new[] {
                new System.Windows.Forms.TreeNode("Systems") { Name = "Client_Type_Inventory_Systems" },
                new System.Windows.Forms.TreeNode("Systems -> Software") { Name = "Client_Type_Inventory_Systems_SW" },
                new System.Windows.Forms.TreeNode("Software -> Systems") { Name = "Client_Type_Inventory_SW_Systems" },
                new System.Windows.Forms.TreeNode("Missing Updates") { Name = "Client_Type_Inventory_UpdMIS" },
                new System.Windows.Forms.TreeNode("Updates by Title") { Name = "Client_Type_Inventory_UpdSys" },
                new System.Windows.Forms.TreeNode("Updates by KB") { Name = "Client_Type_Inventory_UpdKB" },
                new System.Windows.Forms.TreeNode("Windows 10 Builds") { Name = "Client_Type_Inventory_Windows_Versions" },
                new System.Windows.Forms.TreeNode("Systems -> Tasks") { Name = "Client_Type_Inventory_SysTasks" },
                new System.Windows.Forms.TreeNode("Tasks -> Systems") { Name = "Client_Type_Inventory_TasksSys" },
                new System.Windows.Forms.TreeNode("Manufacturers") { Name = "Manufacturers" },
                new System.Windows.Forms.TreeNode("Vendors") { Name = "Vendors" },
                new System.Windows.Forms.TreeNode("Cost Centers") { Name = "CostCenters" },
                new System.Windows.Forms.TreeNode("Purchases") { Name = "Purchases" } }) { Name = "Inventory" };
            SplitContainer1 = new System.Windows.Forms.SplitContainer();
            TreeView1 = new System.Windows.Forms.TreeView();
            Menu_ImageList = new System.Windows.Forms.ImageList(components);
            StatusStrip1 = new System.Windows.Forms.StatusStrip();
            Active_Clients = new System.Windows.Forms.ToolStripStatusLabel();
            Clients_ProgressBar = new System.Windows.Forms.ToolStripProgressBar();
            // The preferences come first: they point the program at its deploy share.
            Preferences_Panel = new Preferences_Class();
            Systems_Panel = new Clients_Class("Client_Type_System");
            Users_Panel = new Clients_Class("Client_Type_User");
            AD_Panel = new Clients_Class("Client_Type_AD");
            Tasks_System_Panel = new Tasks_Class(true);
            Tasks_User_Panel = new Tasks_Class(false);
            Assign_System_Panel = new Assign_Class(true);
            Assign_User_Panel = new Assign_Class(false);
            Schedule_Object_System_Panel = new Schedule_Object_Class(true);
            Schedule_Object_User_Panel = new Schedule_Object_Class(false);
            Inventory_Systems_Panel = new Inventory_Systems_Class();
            inventory_Systems_Software_Panel = new Inventory_Systems_Software_Class();
            Inventory_Software_Systems_Panel = new Inventory_Software_Systems_Class();
            Inventory_Updates_Missing_Panel = new Updates_Missing();
            Inventory_Updates_Title_Panel = new Inventory_Updates_Title_Class();
            Inventory_Updates_KB_Panel = new Inventory_Updates_KB_Class();
            Inventory_Windows_10_Build_Versions_Panel = new Inventory_Windows_10_Build_Versions_Class();
            Inventory_Systems_Tasks_Panel = new Inventory_Systems_Tasks_Class();
            Inventory_Tasks_Systems_Panel = new Inventory_Tasks_Systems_Class();
            Inventory_Manufacturers_Panel = new Inventory_Manufacturers_Class();
            Inventory_Vendors_Panel = new Inventory_Vendors_Class();
            Inventory_CostCenters_Panel = new Inventory_CostCenters_Class();
            inventory_HWPurchases_Panel = new Inventory_HWPurchases_Class();
            Update_Filter_Panel = new Update_Control_Class();
            DP_Panel = new DP_Control();
            ScanProfile_Panel = new ScanProfile_Control();
            Asset_Dataset = new Asset_Dataset();
            SystemsTableAdapter = new Asset_DatasetTableAdapters.SystemsTableAdapter();
            Systems_UsersTableAdapter = new Asset_DatasetTableAdapters.Systems_UsersTableAdapter();
            CostCentersTableAdapter = new Asset_DatasetTableAdapters.CostCentersTableAdapter();
            PurchasesTableAdapter = new Asset_DatasetTableAdapters.PurchasesTableAdapter();
            ManufacturersTableAdapter = new Asset_DatasetTableAdapters.ManufacturersTableAdapter();
            VendorsTableAdapter = new Asset_DatasetTableAdapters.VendorsTableAdapter();
            TasksTableAdapter = new Asset_DatasetTableAdapters.TasksTableAdapter();
            SW_Installations_1TableAdapter = new Asset_DatasetTableAdapters.SW_Installations_1TableAdapter();
            SW_Updates_1TableAdapter = new Asset_DatasetTableAdapters.SW_Updates_1TableAdapter();
            SW_Sys_Installations_1TableAdapter = new Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter();
            TableAdapterManager = new Asset_DatasetTableAdapters.TableAdapterManager();
            TableAdapterManager.CostCentersTableAdapter = CostCentersTableAdapter;
            TableAdapterManager.ManufacturersTableAdapter = ManufacturersTableAdapter;
            TableAdapterManager.PurchasesTableAdapter = PurchasesTableAdapter;
            TableAdapterManager.SystemsTableAdapter = SystemsTableAdapter;
            TableAdapterManager.Systems_UsersTableAdapter = Systems_UsersTableAdapter;
            TableAdapterManager.TasksTableAdapter = TasksTableAdapter;
            TableAdapterManager.VendorsTableAdapter = VendorsTableAdapter;
            ((System.ComponentModel.ISupportInitialize)SplitContainer1).BeginInit();
            SplitContainer1.Panel1.SuspendLayout();
            SplitContainer1.Panel2.SuspendLayout();
            SplitContainer1.SuspendLayout();
            StatusStrip1.SuspendLayout();
            SuspendLayout();
            // 
            // SplitContainer1
            // 
            SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            SplitContainer1.Location = new System.Drawing.Point(0, 0);
            SplitContainer1.Name = "SplitContainer1";
            SplitContainer1.Panel1.Controls.Add(TreeView1);
            SplitContainer1.Panel2.Controls.Add(Systems_Panel);
            SplitContainer1.Panel2.Controls.Add(Users_Panel);
            SplitContainer1.Panel2.Controls.Add(AD_Panel);
            SplitContainer1.Panel2.Controls.Add(Tasks_System_Panel);
            SplitContainer1.Panel2.Controls.Add(Tasks_User_Panel);
            SplitContainer1.Panel2.Controls.Add(Assign_System_Panel);
            SplitContainer1.Panel2.Controls.Add(Assign_User_Panel);
            SplitContainer1.Panel2.Controls.Add(Schedule_Object_System_Panel);
            SplitContainer1.Panel2.Controls.Add(Schedule_Object_User_Panel);
            SplitContainer1.Panel2.Controls.Add(Preferences_Panel);
            SplitContainer1.Panel2.Controls.AddRange(new System.Windows.Forms.Control[] { Inventory_Systems_Panel, inventory_Systems_Software_Panel,
                Inventory_Software_Systems_Panel, Inventory_Updates_Missing_Panel, Inventory_Updates_Title_Panel, Inventory_Updates_KB_Panel,
                Inventory_Windows_10_Build_Versions_Panel, Inventory_Systems_Tasks_Panel, Inventory_Tasks_Systems_Panel, Inventory_Manufacturers_Panel,
                Inventory_Vendors_Panel, Inventory_CostCenters_Panel, inventory_HWPurchases_Panel, Update_Filter_Panel, DP_Panel, ScanProfile_Panel });
            SplitContainer1.Size = new System.Drawing.Size(984, 639);
            SplitContainer1.SplitterDistance = 220;
            SplitContainer1.TabIndex = 0;
            // 
            // TreeView1
            // 
            TreeView1.Dock = System.Windows.Forms.DockStyle.Fill;
            TreeView1.HideSelection = false;
            TreeView1.Location = new System.Drawing.Point(0, 0);
            TreeView1.Name = "TreeView1";
            TreeView1.Nodes.AddRange(new[] { TreeNode4, TreeNode7, TreeNode12, TreeNode15, TreeNode14 });
            TreeView1.Size = new System.Drawing.Size(220, 639);
            TreeView1.TabIndex = 0;
            TreeView1.AfterSelect += TreeView1_AfterSelect;
            // 
            // Menu_ImageList
            // 
            Menu_ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
            Menu_ImageList.ImageSize = new System.Drawing.Size(16, 16);
            Menu_ImageList.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // Panels
            // 
            foreach (System.Windows.Forms.Control Panel in SplitContainer1.Panel2.Controls)
            {
                Panel.Dock = System.Windows.Forms.DockStyle.Fill;
                Panel.Visible = false;
            }
            Systems_Panel.Name = "Systems_Panel";
            Users_Panel.Name = "Users_Panel";
            AD_Panel.Name = "AD_Panel";
            Tasks_System_Panel.Name = "Tasks_System_Panel";
            Tasks_User_Panel.Name = "Tasks_User_Panel";
            Assign_System_Panel.Name = "Assign_System_Panel";
            Assign_User_Panel.Name = "Assign_User_Panel";
            Schedule_Object_System_Panel.Name = "Schedule_Object_System_Panel";
            Schedule_Object_User_Panel.Name = "Schedule_Object_User_Panel";
            Preferences_Panel.Name = "Preferences_Panel";
            // 
            // StatusStrip1
            // 
            StatusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { Active_Clients, Clients_ProgressBar });
            StatusStrip1.Location = new System.Drawing.Point(0, 639);
            StatusStrip1.Name = "StatusStrip1";
            StatusStrip1.Size = new System.Drawing.Size(984, 22);
            StatusStrip1.TabIndex = 1;
            // 
            // Active_Clients
            // 
            Active_Clients.Name = "Active_Clients";
            Active_Clients.Size = new System.Drawing.Size(90, 17);
            Active_Clients.Text = "Active Clients: 0";
            // 
            // Clients_ProgressBar
            // 
            Clients_ProgressBar.Name = "Clients_ProgressBar";
            Clients_ProgressBar.Size = new System.Drawing.Size(200, 16);
            Clients_ProgressBar.Visible = false;
            // 
            // SOLMEREN_Deploy_Form
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(984, 661);
            Controls.Add(SplitContainer1);
            Controls.Add(StatusStrip1);
            Name = "SOLMEREN_Deploy_Form";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "SOLMEREN-Deploy";
            SplitContainer1.Panel1.ResumeLayout(false);
            SplitContainer1.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)SplitContainer1).EndInit();
            SplitContainer1.ResumeLayout(false);
            StatusStrip1.ResumeLayout(false);
            StatusStrip1.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
