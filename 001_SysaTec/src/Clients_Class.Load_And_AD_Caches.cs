/*
 * Holds the designer-wired menu items and buttons of the clients view, runs the constructor and
 * Load handler, decides which client actions are enabled, and fills the Active Directory caches in
 * the background. Each event-bearing property setter moves its Click handler from the old control
 * to the new one. The constructor records the client type. For the AD type it starts five
 * background threads that fill in-memory ListView caches, and Load then calls Get_Forest.
 * Clients_Buttons_Check turns every action off and then turns actions back on from the counts of
 * checked tree nodes of each type and from the inventory flag. Its last step copies the menu
 * states onto the matching toolbar items. The computer loader queries the directory and hands each
 * row to a callback on the UI thread.
 */
using System;
using System.Collections.Generic;
using System.DirectoryServices;
using System.IO;
using System.Management;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Runtime.CompilerServices;
using System.Security.AccessControl;
using System.Security.Principal;
using System.Security.Cryptography;
using System.ServiceProcess;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using Microsoft.Reporting.WinForms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    public partial class Clients_Class : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// The setter detaches Clients_Computer_Management_Button_Click from the item being
        /// replaced and attaches it to the new one. Reassigning the property therefore never leaves
        /// the handler on the old item, and never attaches it twice. Assigning null only detaches
        /// it. Every event-bearing property below repeats this pattern with its own handler.
        /// </summary>
        internal virtual System.Windows.Forms.ToolStripMenuItem Clients_Computer_Management_Button
        {
            get
            {
                return _Clients_Computer_Management_Button;
            }

            // Synchronized locks on the instance for the whole setter, so two threads cannot
            // interleave the detach, store and attach steps.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A freshly created delegate still removes the earlier subscription, because
                // delegates compare equal when they have the same target and method.
                EventHandler value_Click = Clients_Computer_Management_Button_Click;
                var withEventsField = _Clients_Computer_Management_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _Clients_Computer_Management_Button = value;
                withEventsField = _Clients_Computer_Management_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem System_Clients_Computer_Remote_Command_Button
        {
            get
            {
                return _System_Clients_Computer_Remote_Command_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = System_Clients_Computer_Remote_Command_Button_Click;
                var withEventsField = _System_Clients_Computer_Remote_Command_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _System_Clients_Computer_Remote_Command_Button = value;
                withEventsField = _System_Clients_Computer_Remote_Command_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Separators raise no handled events, so this setter only stores the value.
        /// </summary>
        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator21
        {
            get
            {
                return _ToolStripSeparator21;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator21 = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Clients_WOL_Button
        {
            get
            {
                return _Clients_WOL_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Clients_WOL_Button_Click;
                var withEventsField = _Clients_WOL_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _Clients_WOL_Button = value;
                withEventsField = _Clients_WOL_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Clients_Restart_Button
        {
            get
            {
                return _Clients_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Clients_Restart_Button_Click;
                var withEventsField = _Clients_Restart_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _Clients_Restart_Button = value;
                withEventsField = _Clients_Restart_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Clients_Shutdown_Button
        {
            get
            {
                return _Clients_Shutdown_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Clients_Shutdown_Button_Click;
                var withEventsField = _Clients_Shutdown_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _Clients_Shutdown_Button = value;
                withEventsField = _Clients_Shutdown_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator14
        {
            get
            {
                return _ToolStripSeparator14;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator14 = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem ClientsContent_Assign_Direct_Button
        {
            get
            {
                return _ClientsContent_Assign_Direct_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = ClientsContent_Assign_Direct_Button_Click;
                var withEventsField = _ClientsContent_Assign_Direct_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _ClientsContent_Assign_Direct_Button = value;
                withEventsField = _ClientsContent_Assign_Direct_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem ClientsContent_Redeploy_Button
        {
            get
            {
                return _ClientsContent_Redeploy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = ClientsContent_Redeploy_Button_Click;
                var withEventsField = _ClientsContent_Redeploy_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _ClientsContent_Redeploy_Button = value;
                withEventsField = _ClientsContent_Redeploy_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem ClientsContent_Copy_Button
        {
            get
            {
                return _ClientsContent_Copy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = ClientsContent_Copy_Button_Click;
                var withEventsField = _ClientsContent_Copy_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _ClientsContent_Copy_Button = value;
                withEventsField = _ClientsContent_Copy_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem ClientsContent_Paste_Button
        {
            get
            {
                return _ClientsContent_Paste_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = ClientsContent_Paste_Button_Click;
                var withEventsField = _ClientsContent_Paste_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _ClientsContent_Paste_Button = value;
                withEventsField = _ClientsContent_Paste_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator10
        {
            get
            {
                return _ToolStripSeparator10;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator10 = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem ClientsContent_Log_Button
        {
            get
            {
                return _ClientsContent_Log_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = ClientsContent_Log_Button_Click;
                var withEventsField = _ClientsContent_Log_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _ClientsContent_Log_Button = value;
                withEventsField = _ClientsContent_Log_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Clients_Inventory_Button
        {
            get
            {
                return _Clients_Inventory_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Unlike its neighbours, this item is wired to the handler with the _1 suffix.
                EventHandler value_Click = Clients_Inventory_Button_Click_1;
                var withEventsField = _Clients_Inventory_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _Clients_Inventory_Button = value;
                withEventsField = _Clients_Inventory_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// This is a plain Button rather than a menu item, but its Click wiring uses the same
        /// detach and attach steps.
        /// </summary>
        internal virtual System.Windows.Forms.Button Clear_Button
        {
            get
            {
                return _Clear_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Clear_Button_Click;
                var withEventsField = _Clear_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click -= value_Click;
                }

                _Clear_Button = value;
                withEventsField = _Clear_Button;
                if (withEventsField is object)
                {
                    withEventsField.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// This is stored only, with no event wiring.
        /// </summary>
        internal virtual SplitContainer SplitContainer1
        {
            get
            {
                return _SplitContainer1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SplitContainer1 = value;
            }
        }
        /// <summary>
        /// The AD type name is passed in. It decides whether the caches load and whether Get_Forest
        /// runs at Load.
        /// </summary>
        public Clients_Class(string Client_Type)
        {
            // Class_Load is subscribed before InitializeComponent, so it runs when the control
            // first loads. The five cache ListViews are created here and are not added to any
            // Controls collection in this code.
            Load += Class_Load;
            AD_Computer_Cache = new ListView();
            AD_User_Cache = new ListView();
            AD_Group_Cache = new ListView();
            AD_Site_Cache = new ListView();
            AD_OU_Cache = new ListView();
            The_Client_Type = "";

            // This call is required by the designer.
            InitializeComponent();

            // Add any initialization after the InitializeComponent() call.
            Status_Label.Text = "";
            // The type is assigned only after InitializeComponent, replacing the empty placeholder
            // set above.
            The_Client_Type = Client_Type;
            Update();
            // Operators.CompareString with true compares text without regard to case and returns 0
            // on a match, so "client_type_ad" also starts the loaders. They start from the
            // constructor, before the control is shown.
            if (Operators.CompareString(The_Client_Type, "Client_Type_AD", true) == 0)
            {
                Load_AD_Caches();
            }
        }

        private void Class_Load(object sender, EventArgs e)
        {
            // The tree view shares the main form's menu image list, so that form must already
            // exist when this control loads.
            Clients_TreeView.ImageList = My.MyProject.Forms.SOLMEREN_Deploy_Form.Menu_ImageList;
            // With an INVENTORY or INVENTORYDEMO license, the same positions are hidden in both
            // the toolbar and the context menu.
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type == Preferences_Class.License_Types.INVENTORY | My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type == Preferences_Class.License_Types.INVENTORYDEMO)
            {
                // Items are hidden by index: 3 and then 6 through 11. If the designer's item order
                // changes, a different item is hidden, so both menus must keep matching positions.
                Client_ToolStrip.Items[3].Visible = false;
                Client_ToolStrip.Items[6].Visible = false;
                Client_ToolStrip.Items[7].Visible = false;
                Client_ToolStrip.Items[8].Visible = false;
                Client_ToolStrip.Items[9].Visible = false;
                Client_ToolStrip.Items[10].Visible = false;
                Client_ToolStrip.Items[11].Visible = false;
                Clients_ContextMenu.Items[3].Visible = false;
                Clients_ContextMenu.Items[6].Visible = false;
                Clients_ContextMenu.Items[7].Visible = false;
                Clients_ContextMenu.Items[8].Visible = false;
                Clients_ContextMenu.Items[9].Visible = false;
                Clients_ContextMenu.Items[10].Visible = false;
                Clients_ContextMenu.Items[11].Visible = false;
            }

            // Get_Forest runs at Load only for the AD client type, after the constructor has
            // already started the cache threads.
            if (Operators.CompareString(The_Client_Type, "Client_Type_AD", true) == 0)
            {
                Get_Forest();
            }
        }
        /// <summary>
        /// Every action is disabled first. The blocks below only ever set Enabled to true, so when
        /// several node types are checked the result is the union of what each type allows.
        /// </summary>
        public void Clients_Buttons_Check()
        {
            ClientsContent_Agent_Install_Button.Enabled = false;
            ClientsContent_Agent_Delete_Button.Enabled = false;
            ClientsContent_Agent_Restart_Button.Enabled = false;
            Clients_WOL_Button.Enabled = false;
            Clients_Shutdown_Button.Enabled = false;
            Clients_Restart_Button.Enabled = false;
            ClientsContent_Copy_Button.Enabled = false;
            ClientsContent_Paste_Button.Enabled = false;
            ClientsContent_BlackList_Button.Enabled = false;
            ClientsContent_User_Affinity_Button.Enabled = false;
            ClientsContent_Remote_Tools_Button.Enabled = false;
            ClientsContent_Redeploy_Button.Enabled = false;
            ClientsContent_Assign_Direct_Button.Enabled = false;
            ClientsContent_Log_Button.Enabled = false;
            Clients_Inventory_Button.Enabled = false;
            // The && stops before counting if the tree view is null. A nonzero count for -1 is the
            // gate for all the per-type blocks. The inventory check further down runs even when
            // this gate fails.
            if (!Information.IsNothing(Clients_TreeView) && Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, -1) > 0)
            {
                // Type 1 enables the agent, power, blacklist, log and inventory actions. The
                // comments below name the other types: 0 users, 2 computers, 3 groups, 4 OUs, 5
                // sites and 6 client machine caches.
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 1) > 0)
                {
                    ClientsContent_Agent_Install_Button.Enabled = true;
                    ClientsContent_Agent_Delete_Button.Enabled = true;
                    ClientsContent_Agent_Restart_Button.Enabled = true;
                    Clients_WOL_Button.Enabled = true;
                    Clients_Shutdown_Button.Enabled = true;
                    Clients_Restart_Button.Enabled = true;
                    ClientsContent_BlackList_Button.Enabled = true;
                    ClientsContent_Log_Button.Enabled = true;
                    Clients_Inventory_Button.Enabled = true;
                }

                // Just users
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 0) > 0)
                {
                    ClientsContent_Assign_Direct_Button.Enabled = true; // Direct Assignment
                }

                // Just computers
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 2) > 0)
                {
                    ClientsContent_Agent_Install_Button.Enabled = true;
                    ClientsContent_Agent_Delete_Button.Enabled = true;
                    ClientsContent_Agent_Restart_Button.Enabled = true;
                    Clients_WOL_Button.Enabled = true;
                    Clients_Shutdown_Button.Enabled = true;
                    Clients_Restart_Button.Enabled = true;
                    ClientsContent_BlackList_Button.Enabled = true;
                    // User Affinity is offered for computers only when Module1.SQL_Data_OK is
                    // true. The groups block and the inventory block apply the same condition.
                    if (Module1.SQL_Data_OK)
                    {
                        ClientsContent_User_Affinity_Button.Enabled = true;
                    }

                    ClientsContent_Remote_Tools_Button.Enabled = true;
                    ClientsContent_Redeploy_Button.Enabled = true;
                    ClientsContent_Assign_Direct_Button.Enabled = true; // Direct Assignment
                    ClientsContent_Log_Button.Enabled = true;
                    Clients_Inventory_Button.Enabled = true;
                }

                // Just groups
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 3) > 0)
                {
                    ClientsContent_BlackList_Button.Enabled = true;
                    if (Module1.SQL_Data_OK)
                    {
                        ClientsContent_User_Affinity_Button.Enabled = true;
                    }

                    ClientsContent_Assign_Direct_Button.Enabled = true; // Direct Assignment
                    Clients_Inventory_Button.Enabled = true;
                }

                // Just ous
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 4) > 0)
                {
                    ClientsContent_Assign_Direct_Button.Enabled = true; // Direct Assignment
                }

                // Just sites
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 5) > 0)
                {
                    ClientsContent_Agent_Install_Button.Enabled = true;
                    ClientsContent_Agent_Delete_Button.Enabled = true;
                    ClientsContent_Agent_Restart_Button.Enabled = true;
                    Clients_WOL_Button.Enabled = true;
                    Clients_Shutdown_Button.Enabled = true;
                    Clients_Restart_Button.Enabled = true;
                    ClientsContent_BlackList_Button.Enabled = true;
                    ClientsContent_Assign_Direct_Button.Enabled = true; // Direct Assignment
                    ClientsContent_Log_Button.Enabled = true;
                    Clients_Inventory_Button.Enabled = true;
                }

                // Just client machine caches
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 6) > 0)
                {
                    ClientsContent_Agent_Install_Button.Enabled = true;
                    ClientsContent_Agent_Delete_Button.Enabled = true;
                    ClientsContent_Agent_Restart_Button.Enabled = true;
                    Clients_WOL_Button.Enabled = true;
                    Clients_Shutdown_Button.Enabled = true;
                    Clients_Restart_Button.Enabled = true;
                    ClientsContent_BlackList_Button.Enabled = true;
                    ClientsContent_Log_Button.Enabled = true;
                    Clients_Inventory_Button.Enabled = true;
                }

                // Copy buttons
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 0) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 1) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 2) == 1 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 3) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 4) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 5) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 6) == 0)
                {
                    ClientsContent_Copy_Button.Enabled = true;
                }
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 0) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 1) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 2) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 3) == 1 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 4) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 5) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 6) == 0)
                {
                    ClientsContent_Copy_Button.Enabled = true;
                }

                // Paste buttons
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 0) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 1) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 2) == 1 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 3) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 4) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 5) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 6) == 0 & Operators.CompareString(Module1.Client_Copy_System_Source, "", true) != 0)
                {
                    ClientsContent_Paste_Button.Enabled = true;
                }
                if (Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 0) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 1) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 2) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 3) == 1 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 4) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 5) == 0 & Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, 6) == 0 & Operators.CompareString(Module1.Client_Copy_User_Source, "", true) != 0)
                {
                    ClientsContent_Paste_Button.Enabled = true;
                }
            }

            // Inventory list types
            string The_Flag = Module1.Flag_Client_Type;
            bool Is_Inventory_Type = false;
            // The loop has no break. A match only sets the flag, so scanning the rest of the list
            // has no effect.
            foreach (string The_Inventory_Type in new[] { "Client_Type_Inventory_Systems", "Client_Type_Inventory_Systems_SW", "Client_Type_Inventory_SW_Systems", "Client_Type_Inventory_UpdMIS", "Client_Type_Inventory_UpdSys", "Client_Type_Inventory_SysTasks", "Client_Type_Inventory_TasksSys", "Client_Type_Inventory_UpdKB", "Client_Type_Inventory_Windows_Versions" })
            {
                if (Operators.CompareString(The_Flag, The_Inventory_Type, true) == 0)
                {
                    Is_Inventory_Type = true;
                }
            }

            if (Is_Inventory_Type)
            {
                ClientsContent_Agent_Install_Button.Enabled = true;
                ClientsContent_Agent_Delete_Button.Enabled = true;
                ClientsContent_Agent_Restart_Button.Enabled = true;
                Clients_WOL_Button.Enabled = true;
                Clients_Shutdown_Button.Enabled = true;
                Clients_Restart_Button.Enabled = true;
                ClientsContent_Copy_Button.Enabled = true;
                // In inventory lists Paste depends on the user copy source only, whatever kind of
                // row is selected.
                if (Operators.CompareString(Module1.Client_Copy_User_Source, "", true) != 0)
                {
                    ClientsContent_Paste_Button.Enabled = true;
                }

                ClientsContent_BlackList_Button.Enabled = true;
                if (Module1.SQL_Data_OK)
                {
                    ClientsContent_User_Affinity_Button.Enabled = true;
                }

                ClientsContent_Remote_Tools_Button.Enabled = true;
                ClientsContent_Redeploy_Button.Enabled = true;
                ClientsContent_Assign_Direct_Button.Enabled = true;
                ClientsContent_Log_Button.Enabled = true;
                Clients_Inventory_Button.Enabled = true;
            }

            // Context Menu Update
            Client_ToolStrip_Agent_Install_Button.Enabled = ClientsContent_Agent_Install_Button.Enabled;
            Client_ToolStrip_Agent_Delete_Button.Enabled = ClientsContent_Agent_Delete_Button.Enabled;
            Client_ToolStrip_Agent_Restart_Button.Enabled = ClientsContent_Agent_Restart_Button.Enabled;
            System_Client_WOL_Button.Enabled = Clients_WOL_Button.Enabled;
            System_Client_Shutdown_Button.Enabled = Clients_Shutdown_Button.Enabled;
            Client_ToolStrip_Blacklist_Button.Enabled = ClientsContent_BlackList_Button.Enabled;
            Client_ToolStrip_User_Affinity_Button.Enabled = ClientsContent_User_Affinity_Button.Enabled;
            Client_ToolStrip_Remote_Tool_Button.Enabled = ClientsContent_Remote_Tools_Button.Enabled;
            System_Client_Restart_Button.Enabled = Clients_Restart_Button.Enabled;
            Client_ToolStrip_Copy_Button.Enabled = ClientsContent_Copy_Button.Enabled;
            Client_ToolStrip_Paste_Button.Enabled = ClientsContent_Paste_Button.Enabled;
            Client_ToolStrip_Redeploy_Button.Enabled = ClientsContent_Redeploy_Button.Enabled;
            Client_ToolStrip_Assign_Direct_Button.Enabled = ClientsContent_Assign_Direct_Button.Enabled;
            Client_ToolStrip_Log_Button.Enabled = ClientsContent_Log_Button.Enabled;
            Client_ToolStrip_Inventory_Button.Enabled = Clients_Inventory_Button.Enabled;
        }

        // This procedure starts the background threads that load the AD caches
        private void Load_AD_Caches()
        {

            // Load Computer cache
            var The_Computer_Thread = new Thread(AD_Cache_Load_Computer);
            // Each thread runs below normal priority and as a background thread, so it does not
            // keep the process alive at exit. No thread is joined and the five run independently,
            // so the caches fill in any order and may still be filling when the user acts.
            The_Computer_Thread.Priority = ThreadPriority.BelowNormal;
            The_Computer_Thread.IsBackground = true;
            The_Computer_Thread.Start();

            // Load Users cache
            var The_User_Thread = new Thread(AD_Cache_Load_User);
            The_User_Thread.Priority = ThreadPriority.BelowNormal;
            The_User_Thread.IsBackground = true;
            The_User_Thread.Start();

            // Load OU cache
            var The_OU_Thread = new Thread(AD_Cache_Load_OU);
            The_OU_Thread.Priority = ThreadPriority.BelowNormal;
            The_OU_Thread.IsBackground = true;
            The_OU_Thread.Start();

            // Load Group cache
            var The_Group_Thread = new Thread(AD_Cache_Load_Group);
            The_Group_Thread.Priority = ThreadPriority.BelowNormal;
            The_Group_Thread.IsBackground = true;
            The_Group_Thread.Start();

            // Load Site cache
            var The_Site_Thread = new Thread(AD_Cache_Load_Site);
            The_Site_Thread.Priority = ThreadPriority.BelowNormal;
            The_Site_Thread.IsBackground = true;
            The_Site_Thread.Start();
        }

        /// <summary>
        /// This callback is meant to run on the UI thread. It adds one computer row: the name as
        /// text and the primary group SID string as the first subitem.
        /// </summary>
        private void AD_Computer_Cache_CallBack(string The_Computer, string The_Primary_Group)
        {
            var The_Item = new ListViewItem();
            The_Item.Text = The_Computer;
            The_Item.SubItems.Add(The_Primary_Group);
            AD_Computer_Cache.Items.Add(The_Item);
        }
        /// <summary>
        /// Name is set as well as Text, so the row can be found by key through the ListView item
        /// collection. Tag keeps the directory path, and the subitems hold the primary group and
        /// the display name in that order.
        /// </summary>
        private void AD_User_Cache_CallBack(string The_User, string The_Primary_Group, string The_DisplayName, string The_Path)
        {
            var The_Item = new ListViewItem();
            The_Item.Name = The_User;
            The_Item.Text = The_User;
            The_Item.Tag = The_Path;
            The_Item.SubItems.Add(The_Primary_Group);
            The_Item.SubItems.Add(The_DisplayName);
            AD_User_Cache.Items.Add(The_Item);
        }
        /// <summary>
        /// The group, site and OU caches each store a single text column per entry.
        /// </summary>
        private void AD_Group_Cache_CallBack(string The_Group)
        {
            AD_Group_Cache.Items.Add(The_Group);
        }
        private void AD_Site_Cache_CallBack(string The_Site)
        {
            AD_Site_Cache.Items.Add(The_Site);
        }
        private void AD_OU_Cache_CallBack(string The_OU)
        {
            AD_OU_Cache.Items.Add(The_OU);
        }

        // This procedure is used to load the AD Computer Cache
        public void AD_Cache_Load_Computer()
        {
            // Get_Domain_Sid is called outside the try, so an exception it throws is not absorbed
            // by the catch below.
            string The_Domain_SID = "";
            string The_Computer = "";
            string The_Result = "";
            The_Domain_SID = Get_Domain_Sid();
            // Any exception inside ends the scan. The empty catch discards it, so the cache keeps
            // only the rows added before the failure, and the thread ends without error.
            try
            {
                // The searcher is built on a default entry, but its SearchRoot is replaced below
                // before the search runs. The using block disposes the searcher.
                using (var mySearcher = new DirectorySearcher(new DirectoryEntry()))
                {
                    The_Result = "";
                    var The_Search_Root = new DirectoryEntry();
                    // The search starts at the container named by Module1.LDAP_Computers.
                    The_Search_Root.Path = "LDAP://" + Module1.LDAP_Computers;
                    mySearcher.SearchRoot = The_Search_Root;
                    // Two properties are requested, but only primaryGroupID is read in this
                    // method.
                    mySearcher.PropertiesToLoad.Add("primaryGroupID");
                    mySearcher.PropertiesToLoad.Add("Memberof");
                    // Only objects whose class is computer are returned.
                    mySearcher.Filter = "(objectClass=computer)";
                    foreach (SearchResult Machine_Linker in mySearcher.FindAll())
                    {
                        // The first RDN's value: "LDAP://CN=PC01,OU=..." and, when the setting
                        // names a server, "LDAP://dc1:389/CN=PC01,OU=..." both give "PC01".
                        The_Computer = Machine_Linker.Path.Split(',')[0];
                        The_Computer = The_Computer.Substring(The_Computer.IndexOf('=') + 1);
                        ResultPropertyValueCollection Listing;
                        Listing = Machine_Linker.Properties["primaryGroupID"];
                        // The loop keeps the last value in the collection. The_Result is cleared
                        // only once, before the outer loop, and not for each computer.
                        foreach (object Group_ID in Listing)
                            The_Result = Conversions.ToString(Group_ID);
                        // The numeric primaryGroupID is appended to the domain SID to form the
                        // group's SID. For example, an ID of 515 gives the row "<domain SID>-515".
                        The_Result = The_Domain_SID + "-" + The_Result;
                        // The tree view's InvokeRequired decides the path. It is also false when
                        // the tree view's handle has not been created yet, so the else branch
                        // covers both that case and a call made on the UI thread.
                        if (Clients_TreeView.InvokeRequired)
                        {
                            var The_Callback = new SetTextCallback_P2(AD_Computer_Cache_CallBack);
                            // Invoke blocks this worker until the UI thread has run the callback.
                            // The arguments are passed in callback order: computer name, then
                            // group SID.
                            Invoke(The_Callback, new object[] { The_Computer, The_Result });
                        }
                        else
                        {
                            AD_Computer_Cache_CallBack(The_Computer, The_Result);
                            // The "AD-Prestage" tag is set only on this direct path, not when the
                            // row goes through Invoke.
                            AD_Computer_Cache.Tag = "AD-Prestage";
                        }
                    }
                }
            }
            catch (Exception ex)
            {
            }
        }
    }
}
