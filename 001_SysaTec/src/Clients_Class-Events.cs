/*
 * Handles the Redeploy, Copy, Paste and Log buttons of the clients view, each with a content-area
 * handler and a tool-strip handler. Every content-area handler reads the shared global
 * Module1.Flag_Client_Type and matches it, ignoring case, against a fixed set of type strings. The
 * System, User and AD types act on Clients_TreeView. Each inventory type instead sends the action,
 * together with the global Module1.SystemName_Gbl, through Clients.Initiate_Action to one panel on
 * the deploy form. The tool-strip Copy, Paste and Log handlers skip that check and always use the
 * tree view, and the tool-strip Redeploy handler acts only for the tree-view types. A type string
 * that matches no case makes a content-area handler do nothing.
 */
using SysaTec.My;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Specialized;
using System.Windows.Forms;
using LateBinding = Microsoft.VisualBasic.CompilerServices.LateBinding;
using NewLateBinding = Microsoft.VisualBasic.CompilerServices.NewLateBinding;

namespace SysaTec
{
    public partial class Clients_Class
    {
        #region Application Client Events

        /// <summary>
        /// Redeploy from the content area. For the tree-view types it gathers the checked nodes and
        /// opens a redeploy window on them. For each inventory type it sends the Redeploy action to
        /// the matching panel on the deploy form instead.
        /// </summary>
        private void ClientsContent_Redeploy_Button_Click(object sender, EventArgs e)
        {
            // Held in a local so that every inventory case below passes the same action value. The
            // System, User and AD cases never read it, because they open Redeploy_Form rather than
            // calling into Clients.
            Clients.Client_Actions action = Clients.Client_Actions.Redeploy;

            // The switch value itself is never compared. Each case guard calls
            // Operators.CompareString on Module1.Flag_Client_Type with text comparison on, so case
            // is ignored: "client_type_ad" still selects the AD branch. The guards are tried from
            // top to bottom and the first one returning 0 wins. The ?? "" only keeps the switch
            // operand from being null.
            switch (Module1.Flag_Client_Type ?? "")
            {
                // These three stacked guards share one body, so the System, User and AD types all
                // redeploy from the checked tree nodes.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_System", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_User", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_AD", true) == 0:
                    {
                        var Target = new StringCollection();
                        // The empty collection created on the line above is replaced by the
                        // helper's result: the checked nodes of type 2 in Clients_TreeView.
                        Target = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 2);
                        // If nothing of that type is checked, no window opens and the click has no
                        // visible effect.
                        if (Target.Count > 0)
                        {
                            var Redeploy = new Redeploy_Form();
                            // Target and Target_Type are assigned before Show, so they are already
                            // set when the form's Load event runs. Target_Type repeats the 2 used
                            // to filter the tree above, so the two values stay matched.
                            Redeploy.Target = Target;
                            Redeploy.Target_Type = 2;
                            // Show opens the window modelessly. This handler returns at once, and
                            // the user can keep working in the clients view or open another
                            // redeploy window.
                            Redeploy.Show();
                        }

                        break;
                    }

                // First inventory case. Each inventory case takes the panel that belongs to its
                // type on the deploy form's default instance. It then asks Clients.Initiate_Action
                // to run the action for the system name held in Module1.SystemName_Gbl.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        // A property cannot be passed as a ref argument in C#, so the panel's
                        // Status_Label is first copied into a local.
                        var label = panel.Status_Label;
                        // The first argument is true in every call in these handlers. The label
                        // goes in by reference, so Initiate_Action may assign a different label
                        // object to it.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        // Writing the local back stores on the panel any label that
                        // Initiate_Action assigned. Without this step a replacement label would be
                        // lost, although changes made to the original label object would still
                        // show.
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // Same copy-in, call and write-back sequence as the case above, aimed at
                        // the systems-to-software panel.
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // Inventory case for the software-to-systems panel, the reverse pairing of the
                // case above.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // UpdSys is sent to the panel named Inventory_Updates_Title_Panel. The type string
                // and the panel name differ, so any rename has to be made in both places by hand.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // SysTasks and TasksSys, the next case, each have their own panel. The label round
                // trip runs only on the panel that matches.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // Missing-updates inventory. The steps are the same, and only the panel changes.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // Last case. A type string not listed in any guard reaches the end of the switch,
                // and nothing happens.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Tool-strip Redeploy reacts only to the System, User and AD types. With any inventory
        /// type it does nothing, unlike the content-area Redeploy button.
        /// </summary>
        private void Client_ToolStrip_Redeploy_Button_Click(object sender, EventArgs e)
        {
            switch (Module1.Flag_Client_Type ?? "")
            {
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_System", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_User", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_AD", true) == 0:
                    {
                        var Target = new StringCollection();
                        // Collects checked nodes of type 2, as the content-area handler does, so
                        // both buttons open Redeploy_Form on the same targets.
                        Target = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 2);
                        if (Target.Count > 0)
                        {
                            var Redeploy = new Redeploy_Form();
                            Redeploy.Target = Target;
                            Redeploy.Target_Type = 2;
                            Redeploy.Show();
                        }

                        break;
                    }
            }
        }

        /// <summary>
        /// Copy from the content area. The tree-view types copy through Clients.Client_Do_Treeview,
        /// and the inventory types send Copy to the matching deploy-form panel.
        /// </summary>
        private void ClientsContent_Copy_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions action = Clients.Client_Actions.Copy;
            // Dispatch works as in the Redeploy handler: case-insensitive guards in order, and no
            // action for an unknown type.
            switch (Module1.Flag_Client_Type ?? "")
            {
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_System", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_User", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_AD", true) == 0:
                    {
                        // Unlike Redeploy, no checked-node list is built here. The tree view
                        // itself and the Copy action are passed straight to
                        // Clients.Client_Do_Treeview.
                        Clients.Client_Do_Treeview(Clients_TreeView, action);
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        // Inventory Copy uses the same label copy-in, Initiate_Action call and
                        // write-back order as the Redeploy cases. Only the action value differs.
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // Systems-to-software panel again. The label must be written back after
                        // the call for the same ref reason.
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Copies through the tree view whatever the current Module1.Flag_Client_Type is, even an
        /// inventory type, because this handler has no type check.
        /// </summary>
        private void Client_ToolStrip_Copy_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Copy);
        }

        /// <summary>
        /// Paste from the content area, with the same split as Copy. Tree-view types go to
        /// Client_Do_Treeview, and each inventory type goes to its own panel.
        /// </summary>
        private void ClientsContent_Paste_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions action = Clients.Client_Actions.Paste;
            switch (Module1.Flag_Client_Type ?? "")
            {
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_System", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_User", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_AD", true) == 0:
                    {
                        // The tree view and the Paste action go to Client_Do_Treeview together. No
                        // Redeploy_Form is involved.
                        Clients.Client_Do_Treeview(Clients_TreeView, action);
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var label = panel.Status_Label;
                        // Inventory Paste: the panel's label is copied out, passed by reference to
                        // Initiate_Action, then stored back.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // Tasks-to-systems inventory. The local label must be written back after the call,
                // or a label replaced inside Initiate_Action would not reach the panel.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Pastes through the tree view whatever Module1.Flag_Client_Type holds. For inventory
        /// types this behaves differently from the content-area Paste button.
        /// </summary>
        private void Client_ToolStrip_Paste_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Paste);
        }

        /// <summary>
        /// Log from the content area. Tree-view types log through Client_Do_Treeview, and inventory
        /// types route the Log action to their panel.
        /// </summary>
        private void ClientsContent_Log_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions action = Clients.Client_Actions.Log;
            switch (Module1.Flag_Client_Type ?? "")
            {
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_System", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_User", true) == 0:
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_AD", true) == 0:
                    {
                        // The tree view is handed over with the Log action. This branch is
                        // identical to Copy and Paste apart from the action value.
                        Clients.Client_Do_Treeview(Clients_TreeView, action);
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var label = panel.Status_Label;
                        // Inventory Log follows the same three steps: read Status_Label, call
                        // Initiate_Action with it by reference, then assign it back.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // For example, with Flag_Client_Type set to "CLIENT_TYPE_INVENTORY_UPDKB", the
                // guards from System through UpdSys return non-zero. This guard returns 0, so Log
                // goes to Inventory_Updates_KB_Panel.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }

                // Windows_Versions is sent to the panel named for Windows 10 build versions.
                // Unmatched type strings fall past this case and the click does nothing.
                case string _ when Operators.CompareString(Module1.Flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var panel = MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var label = panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, action, ref label);
                        panel.Status_Label = label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Logs through the tree view regardless of Module1.Flag_Client_Type, like the tool-strip
        /// Copy and Paste handlers.
        /// </summary>
        private void Client_ToolStrip_Log_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Log);
        }

        #endregion
    }
}
