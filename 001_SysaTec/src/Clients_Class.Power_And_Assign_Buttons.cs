/*
 * Routes this control's power and direct-assign buttons to the Clients helpers, choosing the
 * target from the shared Module1.Flag_Client_Type string. For the system, user and AD views the
 * handlers act on Clients_TreeView. For each inventory view they take the matching panel from the
 * deploy form instance in My.MyProject.Forms and pass that panel's Status_Label by reference to
 * Clients.Initiate_Action, together with Module1.SystemName_Gbl. They then store the returned
 * label back on the panel. The System_Client_ handlers skip the type check and always use the tree
 * view. Direct assignment over the tree view opens one Assign_Direct_Form for each kind of checked
 * node that has entries.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Specialized;
using System.Windows.Forms;

namespace SysaTec
{
    public partial class Clients_Class : UserControl
    {
        /// <summary>
        /// Sends the WOL action to whatever the current view selects, as read from
        /// Module1.Flag_Client_Type at click time. A null flag becomes an empty string through the
        /// ?? operator and matches no case. An unrecognised type also matches nothing. In both
        /// cases the click does nothing and raises no error.
        /// </summary>
        private void Clients_WOL_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions Action = Clients.Client_Actions.WOL;
            // Operators.CompareString with true as its third argument compares as text, ignoring
            // case, and returns 0 on a match. For example, a flag of "client_type_ad" still takes
            // the first branch. The cases are tried top to bottom and the first true guard wins.
            switch (Module1.Flag_Client_Type ?? "")
            {
                // The three tree-backed views share one branch. It passes the whole tree view
                // rather than a system name, so the targets come from the tree and
                // Module1.SystemName_Gbl is not read here.
                case var type when Operators.CompareString(type, "Client_Type_System", true) == 0 || Operators.CompareString(type, "Client_Type_User", true) == 0 || Operators.CompareString(type, "Client_Type_AD", true) == 0:
                    {
                        // Client_Do_Treeview gets the same action value as the inventory branches
                        // would send, so the tree and inventory paths differ only in how the
                        // target is chosen.
                        Clients.Client_Do_Treeview(Clients_TreeView, Action);
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        // Each inventory branch takes its panel from
                        // My.MyProject.Forms.SOLMEREN_Deploy_Form. The label read and written back
                        // is therefore the one on that form's panel, not on a new panel.
                        Inventory_Systems_Class InvWSys_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        // A property cannot be passed by ref in C#, so the label is first copied
                        // into a local that Initiate_Action can read and replace.
                        Label InvWSys_Label_Obj = InvWSys_Obj.Status_Label;
                        // The first argument is true in every inventory branch of this file. The
                        // target is the single system name currently held in
                        // Module1.SystemName_Gbl, so it is whatever the inventory view last stored
                        // there.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSys_Label_Obj);
                        // The write-back puts the label Initiate_Action left in the local onto the
                        // panel. If the call replaced the reference and this line were dropped,
                        // the panel would keep its old label object.
                        InvWSys_Obj.Status_Label = InvWSys_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // The panel property on this line starts with a lower-case letter, unlike
                        // its siblings, and must be written exactly as it stands.
                        Inventory_Systems_Software_Class InvWW_SW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        // Both locals refer to the same panel object, so the label read through
                        // one and written back through the other belongs to one panel.
                        Inventory_Systems_Software_Class InvWSW_Obj = InvWW_SW_Obj;
                        Label InvWSW_Label_Obj = InvWW_SW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSW_Label_Obj);
                        InvWSW_Obj.Status_Label = InvWSW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        // The software-by-systems panel follows the same copy, call and write-back
                        // sequence, so its Status_Label is the one the action reports through.
                        Inventory_Software_Systems_Class InvWSW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        Inventory_Software_Systems_Class InvWSW_Obj2 = InvWSW_Obj;
                        Label InvWSW_Label_Obj = InvWSW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSW_Label_Obj);
                        InvWSW_Obj2.Status_Label = InvWSW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        // Update-title inventory: the label comes from the
                        // Inventory_Updates_Title_Panel of the deploy form, and Initiate_Action is
                        // again aimed at the single system in Module1.SystemName_Gbl.
                        Inventory_Updates_Title_Class InvWUT_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        Inventory_Updates_Title_Class InvWUS_Obj = InvWUT_Obj;
                        Label InvWUS_Label_Obj = InvWUT_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUS_Label_Obj);
                        InvWUS_Obj.Status_Label = InvWUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        // KB inventory view: the same three steps against
                        // Inventory_Updates_KB_Panel, with the label round-tripped through a local
                        // for the ref parameter.
                        Inventory_Updates_KB_Class InvWUK_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        Inventory_Updates_KB_Class InvWUS_Obj = InvWUK_Obj;
                        Label InvWUS_Label_Obj = InvWUK_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUS_Label_Obj);
                        InvWUS_Obj.Status_Label = InvWUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        // Systems-by-tasks panel: the alias on the next line and this local are
                        // one object, so the write-back lands on this panel.
                        Inventory_Systems_Tasks_Class InvWTS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        Inventory_Systems_Tasks_Class InvWSTask_Obj = InvWTS_Obj;
                        Label ITaskS_Label_Obj = InvWTS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref ITaskS_Label_Obj);
                        InvWSTask_Obj.Status_Label = ITaskS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        // Tasks-by-systems panel: the same pattern, kept separate from the
                        // systems-by-tasks branch above because the two flags name different
                        // panels.
                        Inventory_Tasks_Systems_Class InvTsS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        Inventory_Tasks_Systems_Class InvTSys_Obj = InvTsS_Obj;
                        Label ITsS_Label_Obj = InvTsS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref ITsS_Label_Obj);
                        InvTSys_Obj.Status_Label = ITsS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        // The missing-updates panel has the type Updates_Missing, with no _Class
                        // suffix, but it exposes Status_Label in the same way as the other panels.
                        Updates_Missing InvWUM_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        Updates_Missing InvUpdMis_Obj = InvWUM_Obj;
                        Label InvUMis_Label_Obj = InvWUM_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvUMis_Label_Obj);
                        InvUpdMis_Obj.Status_Label = InvUMis_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        // Last inventory case. Any flag not listed above falls out of the switch
                        // without sending anything.
                        Inventory_Windows_10_Build_Versions_Class InvWVS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        Inventory_Windows_10_Build_Versions_Class InvWVs_Obj = InvWVS_Obj;
                        Label InvWV_Label_Obj = InvWVS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWV_Label_Obj);
                        InvWVs_Obj.Status_Label = InvWV_Label_Obj;
                        break;
                    }
            }
        }

        /// <summary>
        /// Unlike Clients_WOL_Button_Click, this ignores Module1.Flag_Client_Type and always sends
        /// WOL through Clients_TreeView, so an inventory flag does not redirect it to a panel.
        /// </summary>
        private void System_Client_WOL_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.WOL);
        }

        /// <summary>
        /// Same dispatch as the WOL handler, with the Reboot action. The case lists of the WOL,
        /// restart, shutdown and direct-assign handlers are separate copies, so a client type added
        /// to only one of them is ignored by the rest.
        /// </summary>
        private void Clients_Restart_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions Action = Clients.Client_Actions.Reboot;
            // A null flag is turned into an empty string before matching, which fits no guard, so
            // the restart click is then a no-op.
            switch (Module1.Flag_Client_Type ?? "")
            {
                // The tree-backed views reboot through Client_Do_Treeview, so the targets come
                // from the tree rather than from Module1.SystemName_Gbl.
                case var type when Operators.CompareString(type, "Client_Type_System", true) == 0 || Operators.CompareString(type, "Client_Type_User", true) == 0 || Operators.CompareString(type, "Client_Type_AD", true) == 0:
                    {
                        Clients.Client_Do_Treeview(Clients_TreeView, Action);
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        // Inventory systems view: the label of Inventory_Systems_Panel goes
                        // through Initiate_Action by ref and is stored back after the call.
                        Inventory_Systems_Class InvWSys_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        Label InvWSys_Label_Obj = InvWSys_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSys_Label_Obj);
                        InvWSys_Obj.Status_Label = InvWSys_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // Uses the lower-case inventory_Systems_Software_Panel property, as in the
                        // WOL handler. Both locals name the same panel.
                        Inventory_Systems_Software_Class InvWW_SW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        Inventory_Systems_Software_Class InvWSW_Obj = InvWW_SW_Obj;
                        Label InvWSW_Label_Obj = InvWW_SW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSW_Label_Obj);
                        InvWSW_Obj.Status_Label = InvWSW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        // The software-by-systems branch reboots the system in
                        // Module1.SystemName_Gbl and reports through that panel's Status_Label.
                        Inventory_Software_Systems_Class InvWSW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        Inventory_Software_Systems_Class InvWSW_Obj2 = InvWSW_Obj;
                        Label InvWSW_Label_Obj = InvWSW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSW_Label_Obj);
                        InvWSW_Obj2.Status_Label = InvWSW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        // The update-title panel's label is copied out, possibly replaced by
                        // Initiate_Action, then written back on this panel.
                        Inventory_Updates_Title_Class InvWUT_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        Inventory_Updates_Title_Class InvWUS_Obj = InvWUT_Obj;
                        Label InvWUS_Label_Obj = InvWUT_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUS_Label_Obj);
                        InvWUS_Obj.Status_Label = InvWUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        // The KB panel follows the same order. Writing the label back before the
                        // call would leave any replacement label unstored.
                        Inventory_Updates_KB_Class InvWUK_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        Inventory_Updates_KB_Class InvWUS_Obj = InvWUK_Obj;
                        Label InvWUS_Label_Obj = InvWUK_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUS_Label_Obj);
                        InvWUS_Obj.Status_Label = InvWUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        // Systems-by-tasks view: the alias and the original reference point to one
                        // panel object.
                        Inventory_Systems_Tasks_Class InvWTS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        Inventory_Systems_Tasks_Class InvWSTask_Obj = InvWTS_Obj;
                        Label ITaskS_Label_Obj = InvWTS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref ITaskS_Label_Obj);
                        InvWSTask_Obj.Status_Label = ITaskS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        // Tasks-by-systems view: same steps as above, with Reboot as the action
                        // value.
                        Inventory_Tasks_Systems_Class InvTsS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        Inventory_Tasks_Systems_Class InvTSys_Obj = InvTsS_Obj;
                        Label ITsS_Label_Obj = InvTsS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref ITsS_Label_Obj);
                        InvTSys_Obj.Status_Label = ITsS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        // The missing-updates panel's Status_Label is the one passed to and taken
                        // back from Initiate_Action.
                        Updates_Missing InvWUM_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        Updates_Missing InvUpdMis_Obj = InvWUM_Obj;
                        Label InvUMis_Label_Obj = InvWUM_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvUMis_Label_Obj);
                        InvUpdMis_Obj.Status_Label = InvUMis_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        // Last case of the restart switch. Unmatched flags send nothing.
                        Inventory_Windows_10_Build_Versions_Class InvWVS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        Inventory_Windows_10_Build_Versions_Class InvVS_Obj = InvWVS_Obj;
                        Label InvV_Label_Obj = InvWVS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvV_Label_Obj);
                        InvVS_Obj.Status_Label = InvV_Label_Obj;
                        break;
                    }
            }
        }

        /// <summary>
        /// Reboots through the tree view no matter which client type is flagged, bypassing the
        /// inventory panels.
        /// </summary>
        private void System_Client_Restart_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Reboot);
        }

        /// <summary>
        /// Same dispatch as the WOL and restart handlers, with the Shutdown action. A null or
        /// unknown flag results in no action.
        /// </summary>
        private void Clients_Shutdown_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions Action = Clients.Client_Actions.Shutdown;
            switch (Module1.Flag_Client_Type ?? "")
            {
                // The tree-backed views shut down through Client_Do_Treeview, taking the targets
                // from Clients_TreeView.
                case var type when Operators.CompareString(type, "Client_Type_System", true) == 0 || Operators.CompareString(type, "Client_Type_User", true) == 0 || Operators.CompareString(type, "Client_Type_AD", true) == 0:
                    {
                        Clients.Client_Do_Treeview(Clients_TreeView, Action);
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        // Inventory systems panel: the label is round-tripped through a local
                        // because the ref parameter cannot take the property directly.
                        Inventory_Systems_Class InvWSys_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        Label InvWSys_Label_Obj = InvWSys_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSys_Label_Obj);
                        InvWSys_Obj.Status_Label = InvWSys_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // The lower-case panel property again. Reading through one local and
                        // writing through the other touches the same object.
                        Inventory_Systems_Software_Class InvWW_SW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        Inventory_Systems_Software_Class InvWSW_Obj = InvWW_SW_Obj;
                        Label InvWSW_Label_Obj = InvWW_SW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSW_Label_Obj);
                        InvWSW_Obj.Status_Label = InvWSW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        // The software-by-systems panel reports the shutdown request through its
                        // own Status_Label.
                        Inventory_Software_Systems_Class InvWSW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        Inventory_Software_Systems_Class InvWSW_Obj2 = InvWSW_Obj;
                        Label InvWSW_Label_Obj = InvWSW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSW_Label_Obj);
                        InvWSW_Obj2.Status_Label = InvWSW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        // The update-title panel is used for the title-based update inventory flag
                        // only.
                        Inventory_Updates_Title_Class InvWUT_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        Inventory_Updates_Title_Class InvWUS_Obj = InvWUT_Obj;
                        Label InvWUS_Label_Obj = InvWUT_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUS_Label_Obj);
                        InvWUS_Obj.Status_Label = InvWUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        // The KB panel's label is copied, passed by ref with Shutdown, and stored
                        // back.
                        Inventory_Updates_KB_Class InvWUK_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        Inventory_Updates_KB_Class InvWUS_Obj = InvWUK_Obj;
                        Label InvWUS_Label_Obj = InvWUK_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUS_Label_Obj);
                        InvWUS_Obj.Status_Label = InvWUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        // Systems-by-tasks branch: the locals differ in name from the WOL and
                        // restart copies but hold the same panel and label.
                        Inventory_Systems_Tasks_Class InvWTS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        Inventory_Systems_Tasks_Class InvStask_Obj = InvWTS_Obj;
                        Label InvWTS_Label_Obj = InvWTS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWTS_Label_Obj);
                        InvStask_Obj.Status_Label = InvWTS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        // Tasks-by-systems branch: here the label local carries a name ending in
                        // _Obj, but it holds the panel's Status_Label Label, not a panel.
                        Inventory_Tasks_Systems_Class InvTsS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        Inventory_Tasks_Systems_Class InvTSys_Obj = InvTsS_Obj;
                        Label InvTSTask_Obj = InvTsS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvTSTask_Obj);
                        InvTSys_Obj.Status_Label = InvTSTask_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        // Missing-updates panel: the same steps, aimed at the single system in
                        // Module1.SystemName_Gbl.
                        Updates_Missing InvWUM_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        Updates_Missing InvUpdMis_Obj = InvWUM_Obj;
                        Label InvWUM_Label_Obj = InvWUM_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWUM_Label_Obj);
                        InvUpdMis_Obj.Status_Label = InvWUM_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        // Last shutdown case. Flags outside this list leave the switch untouched.
                        Inventory_Windows_10_Build_Versions_Class InvWVS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        Inventory_Windows_10_Build_Versions_Class InvVS_Obj = InvWVS_Obj;
                        Label InvWVS_Label_Obj = InvWVS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWVS_Label_Obj);
                        InvVS_Obj.Status_Label = InvWVS_Label_Obj;
                        break;
                    }
            }
        }

        /// <summary>
        /// Shuts down through the tree view without checking Module1.Flag_Client_Type.
        /// </summary>
        private void System_Client_Shutdown_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Shutdown);
        }

        /// <summary>
        /// For the three tree-backed views this handler does not call Client_Do_Treeview. Instead
        /// it opens assignment forms built from the checked nodes. For the inventory views it sends
        /// Assign_Direct through Initiate_Action, just like the power buttons.
        /// </summary>
        private void ClientsContent_Assign_Direct_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions Action = Clients.Client_Actions.Assign_Direct;
            switch (Module1.Flag_Client_Type ?? "")
            {
                case var type when Operators.CompareString(type, "Client_Type_System", true) == 0 || Operators.CompareString(type, "Client_Type_User", true) == 0 || Operators.CompareString(type, "Client_Type_AD", true) == 0:
                    {
                        // The empty collection made here is overwritten on the next line before it
                        // is read. After that the variable is reused for each node kind in turn.
                        var mysc = new StringCollection();
                        // The second argument selects which kind of checked node to collect. Each
                        // query reads the tree as it is at click time.
                        mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 0); // All workstations
                        // A form opens only when at least one node of that kind is checked, so
                        // with nothing checked the click opens no window.
                        if (mysc.Count > 0)
                        {
                            var Form = new Assign_Direct_Form();
                            Form.Target = mysc;
                            Form.Target_Type = 0;
                            // Show is modeless, so the handler carries on at once and several
                            // forms can be open together. For example, with workstations and users
                            // both checked, two Assign_Direct_Form windows appear, one with
                            // Target_Type 0 and one with 2.
                            Form.Show();
                        }

                        // Node kind 5 is the only one whose Target_Type differs from the kind
                        // number: it is sent as 1. Kinds 0, 4, 2 and 3 pass their own number
                        // through.
                        mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 5); // User on Network
                        if (mysc.Count > 0)
                        {
                            var Form = new Assign_Direct_Form();
                            Form.Target = mysc;
                            Form.Target_Type = 1;
                            Form.Show();
                        }

                        // Kind 4 is queried before kinds 2 and 3. The order only decides which
                        // window is created first, since each kind gets its own form.
                        mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 4);
                        if (mysc.Count > 0)
                        {
                            var Form = new Assign_Direct_Form();
                            Form.Target = mysc;
                            Form.Target_Type = 4; // 4=AD/VC Groups, 1 = AD/VC member Users
                            Form.Show();
                        }

                        // Kind 2 gets its own form with the matching Target_Type, independent of
                        // whether the earlier kinds found anything.
                        mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 2);
                        if (mysc.Count > 0)
                        {
                            var Form = new Assign_Direct_Form();
                            Form.Target = mysc;
                            Form.Target_Type = 2; // 2 = Users
                            Form.Show();
                        }

                        // Kind 3 is the last query. Its form is opened only if that query found
                        // checked entries.
                        mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 3);
                        if (mysc.Count > 0)
                        {
                            var Form = new Assign_Direct_Form();
                            Form.Target = mysc;
                            // Target_Type 3 mirrors the node kind queried above.
                            Form.Target_Type = 3;
                            Form.Show();
                        }

                        // After this break, up to five forms may be open, one for each node kind
                        // that had checked entries.
                        break;
                    }

                // The inventory branches of this handler do not open Assign_Direct_Form. They pass
                // Assign_Direct for the single system in Module1.SystemName_Gbl and round-trip the
                // panel label.
                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        Inventory_Systems_Class InvWsyss_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        Inventory_Systems_Class InvWSyss_Obj = InvWsyss_Obj;
                        Label InvWSyss_Label_Obj = InvWsyss_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWSyss_Label_Obj);
                        InvWSyss_Obj.Status_Label = InvWSyss_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // Uses the lower-case software panel property. Both locals refer to one
                        // panel.
                        Inventory_Systems_Software_Class InvSW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        Inventory_Systems_Software_Class InvWISys_Obj = InvSW_Obj;
                        Label InvWISys_Label_Obj = InvSW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWISys_Label_Obj);
                        InvWISys_Obj.Status_Label = InvWISys_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        // The software-by-systems panel's label is copied, passed by ref and
                        // stored back.
                        Inventory_Software_Systems_Class InvSSW_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        Inventory_Software_Systems_Class InvSWiSys_Obj = InvSSW_Obj;
                        Label InvS_Label_Obj = InvSSW_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvS_Label_Obj);
                        InvSWiSys_Obj.Status_Label = InvS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        // The update-title panel takes the same three steps with the Assign_Direct
                        // action.
                        Inventory_Updates_Title_Class InvWUT_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        Inventory_Updates_Title_Class InvUS_Obj = InvWUT_Obj;
                        Label InvUS_Label_Obj = InvWUT_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvUS_Label_Obj);
                        InvUS_Obj.Status_Label = InvUS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        // The KB panel label goes out and back through the local, so any
                        // replacement from Initiate_Action lands on the panel.
                        Inventory_Updates_KB_Class InvWUK_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        Inventory_Updates_KB_Class InvUS_Obj = InvWUK_Obj;
                        Label InvW_Label_Obj = InvWUK_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvW_Label_Obj);
                        InvUS_Obj.Status_Label = InvW_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        // The systems-by-tasks panel reuses a label-local name also seen in the
                        // software branch above; each local lives only inside its own case block.
                        Inventory_Systems_Tasks_Class InvWTS_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        Inventory_Systems_Tasks_Class InvTask_Obj = InvWTS_Obj;
                        Label InvWISys_Label_Obj = InvWTS_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWISys_Label_Obj);
                        InvTask_Obj.Status_Label = InvWISys_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        // The tasks-by-systems panel follows the same sequence as its siblings.
                        Inventory_Tasks_Systems_Class InvTSk_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        Inventory_Tasks_Systems_Class InvTass_Obj = InvTSk_Obj;
                        Label InvTS_Label_Obj = InvTSk_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvTS_Label_Obj);
                        InvTass_Obj.Status_Label = InvTS_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        // The missing-updates panel reports the direct-assign request through its
                        // Status_Label.
                        Updates_Missing InvWUM_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        Updates_Missing InvUMiss_Obj = InvWUM_Obj;
                        Label InvUM_Label_Obj = InvWUM_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvUM_Label_Obj);
                        InvUMiss_Obj.Status_Label = InvUM_Label_Obj;
                        break;
                    }

                case var type when Operators.CompareString(type, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        // Last case. An unmatched or null flag opens nothing and sends nothing.
                        Inventory_Windows_10_Build_Versions_Class InvWVs_Obj = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        Inventory_Windows_10_Build_Versions_Class InvWiss_Obj = InvWVs_Obj;
                        Label InvWBV_Label_Obj = InvWVs_Obj.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action, ref InvWBV_Label_Obj);
                        InvWiss_Obj.Status_Label = InvWBV_Label_Obj;
                        break;
                    }
            }
        }

        /// <summary>
        /// Runs the same five checked-node queries and form openings as the tree-backed branch of
        /// ClientsContent_Assign_Direct_Button_Click, but it never reads Module1.Flag_Client_Type.
        /// Inventory views therefore get no panel handling from this button.
        /// </summary>
        private void Client_ToolStrip_Assign_Direct_Button_Click(object sender, EventArgs e)
        {
            {
                // The new collection is overwritten by the first query before it is used.
                var mysc = new StringCollection();
                mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 0); // All workstations
                // Each kind opens a form only when it has checked entries, so an empty tree
                // selection opens none.
                if (mysc.Count > 0)
                {
                    var Form = new Assign_Direct_Form();
                    Form.Target = mysc;
                    Form.Target_Type = 0;
                    // Modeless: the next query runs while this window is already showing.
                    Form.Show();
                }

                // Node kind 5 is sent with Target_Type 1, matching the mapping in the other
                // direct-assign handler.
                mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 5); // User on Network
                if (mysc.Count > 0)
                {
                    var Form = new Assign_Direct_Form();
                    Form.Target = mysc;
                    Form.Target_Type = 1;
                    Form.Show();
                }

                // Kind 4 keeps Target_Type 4, as in the other handler.
                mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 4);
                if (mysc.Count > 0)
                {
                    var Form = new Assign_Direct_Form();
                    Form.Target = mysc;
                    Form.Target_Type = 4; // 4=AD/VC Groups, 1 = AD/VC member Users
                    Form.Show();
                }

                // Kind 2 maps to Target_Type 2, and its form is independent of the other kinds.
                mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 2);
                if (mysc.Count > 0)
                {
                    var Form = new Assign_Direct_Form();
                    Form.Target = mysc;
                    Form.Target_Type = 2; // 2 = Users
                    Form.Show();
                }

                // Kind 3, the last query, maps to Target_Type 3.
                mysc = Buttons_Check.Treeview_Get_Checked_Type(Clients_TreeView, 3);
                if (mysc.Count > 0)
                {
                    var Form = new Assign_Direct_Form();
                    Form.Target = mysc;
                    Form.Target_Type = 3;
                    // With every kind checked, five separate Assign_Direct_Form windows end up
                    // open at once.
                    Form.Show();
                }
            }
        }
    }
}
