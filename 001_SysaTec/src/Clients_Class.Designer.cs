using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Clients_Class : UserControl
    {

        // UserControl overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing)
                {
                    if (components is object)
                    {
                        components.Dispose();
                    }
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // field for the internal child-components container
        private System.ComponentModel.IContainer components;
        [System.Runtime.CompilerServices.AccessedThroughProperty("Status_Label")]
        private Label _Status_Label;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip")]
        private ToolStrip _Client_ToolStrip;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Agent_Install_Button")]
        private ToolStripButton _Client_ToolStrip_Agent_Install_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Agent_Delete_Button")]
        private ToolStripButton _Client_ToolStrip_Agent_Delete_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Agent_Restart_Button")]
        private ToolStripButton _Client_ToolStrip_Agent_Restart_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Blacklist_Button")]
        private ToolStripButton _Client_ToolStrip_Blacklist_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_User_Affinity_Button")]
        private ToolStripButton _Client_ToolStrip_User_Affinity_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Remote_Tool_Button")]
        private ToolStripDropDownButton _Client_ToolStrip_Remote_Tool_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Remote_Control_Button")]
        private ToolStripMenuItem _System_Client_Remote_Control_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_MS_Remote_Desktop_Button")]
        private ToolStripMenuItem _System_Client_MS_Remote_Desktop_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator23")]
        private ToolStripSeparator _ToolStripSeparator23;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Admin_Share_Button")]
        private ToolStripMenuItem _System_Client_Admin_Share_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Registry_Button")]
        private ToolStripMenuItem _System_Client_Registry_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Computer_Management_Button")]
        private ToolStripMenuItem _System_Client_Computer_Management_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Computer_Remote_Command_Button")]
        private ToolStripMenuItem _System_Client_Computer_Remote_Command_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator28")]
        private ToolStripSeparator _ToolStripSeparator28;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_WOL_Button")]
        private ToolStripMenuItem _System_Client_WOL_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Restart_Button")]
        private ToolStripMenuItem _System_Client_Restart_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Client_Shutdown_Button")]
        private ToolStripMenuItem _System_Client_Shutdown_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator27")]
        private ToolStripSeparator _ToolStripSeparator27;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Assign_Direct_Button")]
        private ToolStripButton _Client_ToolStrip_Assign_Direct_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Redeploy_Button")]
        private ToolStripButton _Client_ToolStrip_Redeploy_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Copy_Button")]
        private ToolStripButton _Client_ToolStrip_Copy_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Paste_Button")]
        private ToolStripButton _Client_ToolStrip_Paste_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator24")]
        private ToolStripSeparator _ToolStripSeparator24;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Log_Button")]
        private ToolStripButton _Client_ToolStrip_Log_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Client_ToolStrip_Inventory_Button")]
        private ToolStripButton _Client_ToolStrip_Inventory_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_TreeView")]
        private TreeView _Clients_TreeView;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_ContextMenu")]
        private ContextMenuStrip _Clients_ContextMenu;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Agent_Install_Button")]
        private ToolStripMenuItem _ClientsContent_Agent_Install_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Agent_Delete_Button")]
        private ToolStripMenuItem _ClientsContent_Agent_Delete_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Agent_Restart_Button")]
        private ToolStripMenuItem _ClientsContent_Agent_Restart_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_BlackList_Button")]
        private ToolStripMenuItem _ClientsContent_BlackList_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_User_Affinity_Button")]
        private ToolStripMenuItem _ClientsContent_User_Affinity_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Remote_Tools_Button")]
        private ToolStripMenuItem _ClientsContent_Remote_Tools_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Remote_Button")]
        private ToolStripMenuItem _Clients_Remote_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_MS_Remote_Desktop_Button")]
        private ToolStripMenuItem _Clients_MS_Remote_Desktop_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator19")]
        private ToolStripSeparator _ToolStripSeparator19;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Admin_Share_Button")]
        private ToolStripMenuItem _Clients_Admin_Share_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Registry_Button")]
        private ToolStripMenuItem _Clients_Registry_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Computer_Management_Button")]
        private ToolStripMenuItem _Clients_Computer_Management_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("System_Clients_Computer_Remote_Command_Button")]
        private ToolStripMenuItem _System_Clients_Computer_Remote_Command_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator21")]
        private ToolStripSeparator _ToolStripSeparator21;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_WOL_Button")]
        private ToolStripMenuItem _Clients_WOL_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Restart_Button")]
        private ToolStripMenuItem _Clients_Restart_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Shutdown_Button")]
        private ToolStripMenuItem _Clients_Shutdown_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator14")]
        private ToolStripSeparator _ToolStripSeparator14;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Assign_Direct_Button")]
        private ToolStripMenuItem _ClientsContent_Assign_Direct_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Redeploy_Button")]
        private ToolStripMenuItem _ClientsContent_Redeploy_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Copy_Button")]
        private ToolStripMenuItem _ClientsContent_Copy_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Paste_Button")]
        private ToolStripMenuItem _ClientsContent_Paste_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ToolStripSeparator10")]
        private ToolStripSeparator _ToolStripSeparator10;

        [System.Runtime.CompilerServices.AccessedThroughProperty("ClientsContent_Log_Button")]
        private ToolStripMenuItem _ClientsContent_Log_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clients_Inventory_Button")]
        private ToolStripMenuItem _Clients_Inventory_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("Clear_Button")]
        private Button _Clear_Button;

        [System.Runtime.CompilerServices.AccessedThroughProperty("SplitContainer1")]
        private SplitContainer _SplitContainer1;
        public ListView AD_Computer_Cache;
        public ListView AD_User_Cache;
        public ListView AD_Group_Cache;
        public ListView AD_Site_Cache;
        public ListView AD_OU_Cache;
        private string The_Client_Type = "";
        private Forest_InventoryControl oForest = null;
        private Domain_InventoryControl oDomain = null;
        private System_InventoryControl oSystem = new System_InventoryControl();
        public User_InventoryControl oUser = new User_InventoryControl();
        private Group_InventoryControl oGroup = null;
    }


}
