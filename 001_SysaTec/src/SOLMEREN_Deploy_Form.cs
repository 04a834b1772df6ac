/*
 * Drives the main window's navigation. The constructor tags each tree node either with the panel
 * it reveals or, for preference pages, with a Global_Preferences.Content_Types value.
 * TreeView1_AfterSelect reads that tag to show one panel or to open the preferences dialog on the
 * chosen page. Tags are the only link between nodes and panels, so an untagged node hides every
 * panel. The Load handler expands the tree and calls Module1.Load_ALL once the constructor has
 * finished, and Refresh_User reloads the client trees on demand.
 */
using System;
using System.Windows.Forms;
using SysaTec.My.Resources;

namespace SysaTec
{
    /// <summary>
    /// The main window: the tree on the left chooses which panel fills the right side.
    /// </summary>
    public partial class SOLMEREN_Deploy_Form
    {
        public SOLMEREN_Deploy_Form()
        {
            // The handler is attached here but Load fires only when the form is first shown, so
            // Load_ALL runs after every tag below is in place.
            Load += SOLMEREN_Deploy_Form_Load;
            // InitializeComponent must come before the image list and node lookups, since they use
            // TreeView1, Menu_ImageList and the panels.
            InitializeComponent();

            // The client trees show these images by index: 0 domain, 2 system, 3 user, 4 group,
            // 5 OU, 9 forest, 10, 12 and 14 the user affinity codes.
            Menu_ImageList.Images.AddRange(new System.Drawing.Image[] { Resources.AD, Resources.Users, Resources.Computer, Resources.User, Resources.Group, Resources.folder, Resources.Users, Resources.Computer_Disabled, Resources.User_Gray, Resources.AD, Resources.User_Green, Resources.User_Green_Disabled, Resources.User_Yelow, Resources.User_Yelow_Disabled, Resources.User_Pink, Resources.User_Pink_Disabled, Resources.User_Gray, Resources.User_Gray_Disabled });

            // Nodes are found by their Name key. If a key is absent, the string indexer returns
            // null and the chained .Nodes access throws.
            TreeView1.Nodes["Clients"].Nodes["Systems"].Tag = Systems_Panel;
            TreeView1.Nodes["Clients"].Nodes["Users"].Tag = Users_Panel;
            TreeView1.Nodes["Clients"].Nodes["AD"].Tag = AD_Panel;
            TreeView1.Nodes["Tasks"].Nodes["Tasks_System"].Tag = Tasks_System_Panel;
            TreeView1.Nodes["Tasks"].Nodes["Tasks_User"].Tag = Tasks_User_Panel;
            // The third root is reached by index 2, not by name, so reordering the roots in the
            // designer moves these four tags to other nodes.
            TreeView1.Nodes[2].Nodes["Assign_Systems"].Tag = Assign_System_Panel;
            TreeView1.Nodes[2].Nodes["Assign_Users"].Tag = Assign_User_Panel;
            TreeView1.Nodes[2].Nodes["Schedule_Objects_Systems"].Tag = Schedule_Object_System_Panel;
            TreeView1.Nodes[2].Nodes["Schedule_Objects_Users"].Tag = Schedule_Object_User_Panel;
            TreeView1.Nodes["Settings"].Nodes["Preferences"].Tag = Preferences_Panel;
            TreeView1.Nodes["Settings"].Nodes["Update_Filter"].Tag = Update_Filter_Panel;
            TreeView1.Nodes["Settings"].Nodes["DP"].Tag = DP_Panel;
            TreeView1.Nodes["Settings"].Nodes["ScanProfile"].Tag = ScanProfile_Panel;
            // Each settings page of Global_Preferences has a node under Preferences.
            Add_Settings_Page(Global_Preferences.Content_Types.Windows, "Maintenance Windows");
            Add_Settings_Page(Global_Preferences.Content_Types.SMTP, "SMTP");
            Add_Settings_Page(Global_Preferences.Content_Types.eMail, "eMail");
            Add_Settings_Page(Global_Preferences.Content_Types.User_Experience, "End User Experience");
            Add_Settings_Page(Global_Preferences.Content_Types.Remote_Control, "Remote Control");
            Add_Settings_Page(Global_Preferences.Content_Types.SQL, "SQL");
            Add_Settings_Page(Global_Preferences.Content_Types.LDAP, "LDAP");
            Add_Settings_Page(Global_Preferences.Content_Types.UserRoles, "User Roles");
            Add_Settings_Page(Global_Preferences.Content_Types.UserAffinity, "User Affinity");
            var Inventory_Nodes = TreeView1.Nodes["Inventory"].Nodes;
            // AfterSelect copies the name of any node starting with Client_Type_Inventory into
            // Module1.Flag_Client_Type. Manufacturers, Vendors, CostCenters and Purchases lack
            // that prefix, so selecting them leaves the flag as it was.
            Inventory_Nodes["Client_Type_Inventory_Systems"].Tag = Inventory_Systems_Panel;
            Inventory_Nodes["Client_Type_Inventory_Systems_SW"].Tag = inventory_Systems_Software_Panel;
            Inventory_Nodes["Client_Type_Inventory_SW_Systems"].Tag = Inventory_Software_Systems_Panel;
            Inventory_Nodes["Client_Type_Inventory_UpdMIS"].Tag = Inventory_Updates_Missing_Panel;
            Inventory_Nodes["Client_Type_Inventory_UpdSys"].Tag = Inventory_Updates_Title_Panel;
            Inventory_Nodes["Client_Type_Inventory_UpdKB"].Tag = Inventory_Updates_KB_Panel;
            Inventory_Nodes["Client_Type_Inventory_Windows_Versions"].Tag = Inventory_Windows_10_Build_Versions_Panel;
            Inventory_Nodes["Client_Type_Inventory_SysTasks"].Tag = Inventory_Systems_Tasks_Panel;
            Inventory_Nodes["Client_Type_Inventory_TasksSys"].Tag = Inventory_Tasks_Systems_Panel;
            Inventory_Nodes["Manufacturers"].Tag = Inventory_Manufacturers_Panel;
            Inventory_Nodes["Vendors"].Tag = Inventory_Vendors_Panel;
            Inventory_Nodes["CostCenters"].Tag = Inventory_CostCenters_Panel;
            Inventory_Nodes["Purchases"].Tag = inventory_HWPurchases_Panel;
        }

        /// <summary>
        /// The node Name is the enum member's name, so Content_Types.SMTP gives "SMTP". The Tag
        /// holds the enum value itself, which is how AfterSelect tells these nodes apart from the
        /// panel nodes. Pages appear in the order of the calls.
        /// </summary>
        private void Add_Settings_Page(Global_Preferences.Content_Types Page, string Text)
        {
            TreeView1.Nodes["Settings"].Nodes["Preferences"].Nodes.Add(new System.Windows.Forms.TreeNode(Text) { Name = Page.ToString(), Tag = Page });
        }

        private void SOLMEREN_Deploy_Form_Load(object sender, EventArgs e)
        {
            // Expanding here, after the constructor has added the settings pages, also opens those
            // new child nodes.
            TreeView1.ExpandAll();
            Module1.Load_ALL();
        }

        /// <summary>
        /// Shows the panel of the chosen node and hides the others; a group node shows none.
        /// </summary>
        private void TreeView1_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // A settings page opens its dialog; the selection goes back to Preferences, so the
            // page can be chosen again.
            if (e.Node.Tag is Global_Preferences.Content_Types Page)
            {
                // Content is set before Show so the dialog shows the chosen page when it appears.
                // Show returns at once and leaves the main window usable.
                My.MyProject.Forms.Global_Preferences.Content = Page;
                My.MyProject.Forms.Global_Preferences.Show();
                // BeginInvoke delays reselecting until this AfterSelect has returned, so the
                // handler is not re-entered from inside itself. The reselection then raises
                // AfterSelect for Preferences, which shows Preferences_Panel.
                BeginInvoke((Action)(() => TreeView1.SelectedNode = e.Node.Parent));
                // Returning here leaves the visible panels untouched, because a settings page has
                // no panel of its own.
                return;
            }
            // Only direct children of Panel2 are visited. The chosen panel is skipped rather than
            // hidden and shown again.
            foreach (Control Panel in SplitContainer1.Panel2.Controls)
            {
                if (!ReferenceEquals(Panel, e.Node.Tag))
                {
                    Panel.Visible = false;
                }
            }
            if (e.Node.Tag is Control The_Panel)
            {
                // An inventory grid's context menu acts on the row's system under this type.
                if (e.Node.Name.StartsWith("Client_Type_Inventory"))
                {
                    // The whole node name is stored, so the KB updates node sets
                    // "Client_Type_Inventory_UpdKB".
                    Module1.Flag_Client_Type = e.Node.Name;
                }
                The_Panel.Visible = true;
            }
        }

        /// <summary>
        /// Reloads the Systems and Users trees, as after an affinity change.
        /// </summary>
        public void Refresh_User()
        {
            // A fresh loader is made on each call, with Force_Load set before Load_Clients runs.
            var Load_Clients = new Module1.oLoad_Clients();
            Load_Clients.Force_Load = true;
            Load_Clients.Load_Clients();
        }
    }
}
