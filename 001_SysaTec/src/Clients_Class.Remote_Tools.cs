/*
 * Routes five per-computer actions (remote desktop, admin share, registry, computer management and
 * remote command) from buttons on this control to the Clients helper. Each action has two
 * handlers: a flag-driven one that switches on Module1.Flag_Client_Type, and a tree-only one that
 * always passes Clients_TreeView to Clients.Client_Do_Treeview. In the flag-driven handlers, the
 * system, user and AD flags also go to Client_Do_Treeview. Nine inventory flags instead pick a
 * panel on SOLMEREN_Deploy_Form and call Clients.Initiate_Action with Module1.SystemName_Gbl as
 * the target, passing that panel's Status_Label by ref and storing it back afterwards. Both module
 * fields are shared state read only at click time, so whatever sets the flag and the system name
 * has to run before the button is clicked.
 */
namespace SysaTec
{
    using global::System.Data;
    using global::Microsoft.VisualBasic;
    using global::Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Windows.Forms;

    public partial class Clients_Class : UserControl
{
        /// <summary>
        /// Opens remote desktop for the computer in the view that Module1.Flag_Client_Type names.
        /// Tree-backed views use the tree selection. Inventory views use Module1.SystemName_Gbl and
        /// report on their own panel's status label.
        /// </summary>
        private void Clients_MS_Remote_Desktop_Button_Click(object sender, EventArgs e)
        {
            // All five flag-driven handlers repeat this same switch. A new client type or
            // inventory panel has to be added to each of them, or that button will silently ignore
            // it.
            var Action_Cmd = Clients.Client_Actions.Remote_Desktop;
            // A null flag becomes an empty string, which matches none of the cases. There is no
            // default branch, so an unset or unknown flag makes the click do nothing and leaves
            // every status label as it was.
            switch (Module1.Flag_Client_Type ?? "")
            {
                // CompareString with true as its third argument compares as text and ignores case,
                // so "client_type_system" also selects this branch. The guards are tried from top
                // to bottom and the first match wins. The three tree-backed types share one body
                // through stacked case labels.
                case var systemType when Operators.CompareString(systemType, "Client_Type_System", true) == 0:
                // Each stacked label declares its own pattern variable, and the three names have
                // to differ because the pattern variables of one switch section share a scope. The
                // body reads none of them; it only needs to know that one of the three guards
                // passed.
                case var userType when Operators.CompareString(userType, "Client_Type_User", true) == 0:
                // Example: a flag of "client_type_ad" fails the System and User guards, passes
                // this one, and reaches the same tree body as those two types.
                case var adType when Operators.CompareString(adType, "Client_Type_AD", true) == 0:
                    {
                        // System, user and AD views act on the node selected in Clients_TreeView.
                        // This path never reads SystemName_Gbl and never touches an inventory
                        // panel's status label.
                        Clients.Client_Do_Treeview(Clients_TreeView, Action_Cmd);
                        // C# does not let control fall from one non-empty section into the next,
                        // so each section ends in break and a click makes exactly one helper call.
                        break;
                    }

                // Each inventory flag maps to exactly one panel. Adding a flag here without a
                // matching panel field on SOLMEREN_Deploy_Form will not compile.
                case var inventorySystemsType when Operators.CompareString(inventorySystemsType, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        // Inventory views do not use the tree. The target is the single name held
                        // in Module1.SystemName_Gbl, and progress is reported on the Status_Label
                        // of the panel that matches the flag. The panel is reached through the
                        // form's default instance in My.MyProject.Forms.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        // The local starts out holding the panel's current Status_Label, and that
                        // is the value Initiate_Action receives through its ref parameter.
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        // Initiate_Action takes the status label by ref, and C# cannot pass a
                        // property by ref, so the panel's label is first copied into a local.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        // Writes back whatever label the local holds after the call. If
                        // Initiate_Action puts a different label object into the ref argument, the
                        // panel picks it up here; without this line the panel would keep the old
                        // one.
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        // The write-back is the last step of the click, because the method has no
                        // statements after the switch.
                        break;
                    }

                // Guards test whole strings for equality, not prefixes, so
                // "Client_Type_Inventory_Systems_SW" fails the Client_Type_Inventory_Systems guard
                // above and is matched only here.
                case var systemsSoftwareType when Operators.CompareString(systemsSoftwareType, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        // This panel field starts with a lowercase i, unlike the other inventory
                        // panels, and must be referenced with that exact casing.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        // Inventory_Panel keeps the panel object read just above, so the later
                        // write-back goes to the same panel this label came from, even if the
                        // form's field pointed somewhere else by then.
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        // This assignment runs even when Initiate_Action leaves the ref argument
                        // alone, and in that case the panel simply receives the label it already
                        // had.
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                // SW_Systems and Systems_SW are separate flags that differ only in word order, and
                // each has its own panel: Inventory_Software_Systems_Panel here and
                // inventory_Systems_Software_Panel above.
                case var softwareSystemsType when Operators.CompareString(softwareSystemsType, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        // Every section has its own braces because locals declared directly in a
                        // switch section belong to the whole switch block. Without the braces, the
                        // repeated Inventory_Panel and Panel_Status_Label declarations would
                        // collide.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                // The suffix UpdSys selects Inventory_Updates_Title_Panel. Each flag-driven
                // handler writes out the flag-to-panel pairs again, so changing a pair in only one
                // handler would make that button report on a different panel from the other
                // buttons.
                case var updatesTitleType when Operators.CompareString(updatesTitleType, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                // Worked example: with the flag set to "CLIENT_TYPE_INVENTORY_UPDKB", the three
                // tree guards and the Systems, Systems_SW, SW_Systems and UpdSys guards all return
                // non-zero. This guard returns 0, so the KB panel's label is used.
                case var updatesKbType when Operators.CompareString(updatesKbType, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        // The computer name comes from SystemName_Gbl and not from the KB panel
                        // itself, so the action targets whatever name was last stored there, no
                        // matter which view stored it.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                // SysTasks and TasksSys below are distinct flags with distinct panels. Swapping
                // their case strings would swap which panel's Status_Label the action reports on.
                case var systemsTasksType when Operators.CompareString(systemsTasksType, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var tasksSystemsType when Operators.CompareString(tasksSystemsType, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        // TasksSys selects Inventory_Tasks_Systems_Panel, the counterpart of the
                        // Inventory_Systems_Tasks_Panel used for SysTasks.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                // UpdMIS selects Inventory_Updates_Missing_Panel. The flag is not trimmed or
                // otherwise normalised before the guard compares it; only letter case is ignored.
                case var updatesMissingType when Operators.CompareString(updatesMissingType, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var windowsVersionsType when Operators.CompareString(windowsVersionsType, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        // The flag value and the panel name differ here:
                        // Client_Type_Inventory_Windows_Versions is served by
                        // Inventory_Windows_10_Build_Versions_Panel.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        // Like the other inventory branches, this one never reads
                        // Clients_TreeView, so a node selected in the tree has no effect while
                        // this flag is set.
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Tree-only variant of remote desktop. It ignores Flag_Client_Type and always acts on
        /// Clients_TreeView, so it never reaches SystemName_Gbl or an inventory panel.
        /// </summary>
        private void System_Client_MS_Remote_Desktop_Button_Click(object sender, EventArgs e)
        {
            // Passes the Client_Actions member straight to Client_Do_Treeview without a local. It
            // uses the same Remote_Desktop value as the flag-driven handler, so the two buttons
            // differ only in how the target computer is chosen.
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Remote_Desktop);
        }

        /// <summary>
        /// Opens the administrative share for the computer in the current view. It uses the same
        /// flag dispatch as the remote desktop handler and differs only in the action passed.
        /// </summary>
        private void Clients_Admin_Share_Button_Click(object sender, EventArgs e)
        {
            // All ten helper calls below pass this one local, so they all send the same
            // Admin_Share value, and changing this line retargets every branch of the handler at
            // once.
            var Action_Cmd = Clients.Client_Actions.Admin_Share;
            // An unset or unmatched flag is a silent no-op here too. No status text is written to
            // show that nothing was opened.
            switch (Module1.Flag_Client_Type ?? "")
            {
                // Example: with the flag "Client_Type_User", the System guard returns non-zero,
                // the User guard returns 0, and the shared tree body runs with Admin_Share.
                case var systemType when Operators.CompareString(systemType, "Client_Type_System", true) == 0:
                case var userType when Operators.CompareString(userType, "Client_Type_User", true) == 0:
                case var adType when Operators.CompareString(adType, "Client_Type_AD", true) == 0:
                    {
                        // Client_Do_Treeview receives the whole TreeView rather than a node or a
                        // name, so picking the computer from the tree happens inside that helper
                        // and not here.
                        Clients.Client_Do_Treeview(Clients_TreeView, Action_Cmd);
                        break;
                    }

                // No two case strings are equal even when letter case is ignored, so at most one
                // guard can pass for any flag value, and reordering the sections would not change
                // which branch a flag reaches.
                case var inventorySystemsType when Operators.CompareString(inventorySystemsType, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        // The label is read before this call and stored after it, which is the
                        // order the ref round trip needs: the call starts from the panel's label,
                        // and the panel ends up with whatever the call leaves in the local.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsSoftwareType when Operators.CompareString(systemsSoftwareType, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var softwareSystemsType when Operators.CompareString(softwareSystemsType, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesTitleType when Operators.CompareString(updatesTitleType, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesKbType when Operators.CompareString(updatesKbType, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsTasksType when Operators.CompareString(systemsTasksType, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var tasksSystemsType when Operators.CompareString(tasksSystemsType, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        // Because case is ignored, "client_type_inventory_TASKSSYS" also reaches
                        // the Tasks_Systems panel.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesMissingType when Operators.CompareString(updatesMissingType, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var windowsVersionsType when Operators.CompareString(windowsVersionsType, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Tree-only variant of the admin share action. It always uses Clients_TreeView, whatever
        /// Flag_Client_Type holds.
        /// </summary>
        private void System_Client_Admin_Share_Button_Click(object sender, EventArgs e)
        {
            // Client_Do_Treeview receives this control's own Clients_TreeView, the same tree that
            // the flag-driven handler uses for the system, user and AD types.
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Admin_Share);
        }

        /// <summary>
        /// Opens the remote registry for the computer in the current view, dispatched on
        /// Flag_Client_Type in the same way as the other Clients_* handlers.
        /// </summary>
        private void Clients_Registry_Button_Click(object sender, EventArgs e)
        {
            // Registry is the one value that both helpers receive in this handler, whether the
            // flag leads to the tree or to an inventory panel.
            var Action_Cmd = Clients.Client_Actions.Registry;
            // The flag is read when the click happens, so the branch follows whichever view last
            // set Flag_Client_Type, not the control that raised the event.
            switch (Module1.Flag_Client_Type ?? "")
            {
                // The three tree-backed flags are tested before any inventory flag. With equality
                // guards, this order only changes how many comparisons run before a match, not the
                // branch that is chosen.
                case var systemType when Operators.CompareString(systemType, "Client_Type_System", true) == 0:
                case var userType when Operators.CompareString(userType, "Client_Type_User", true) == 0:
                case var adType when Operators.CompareString(adType, "Client_Type_AD", true) == 0:
                    {
                        Clients.Client_Do_Treeview(Clients_TreeView, Action_Cmd);
                        break;
                    }

                case var inventorySystemsType when Operators.CompareString(inventorySystemsType, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsSoftwareType when Operators.CompareString(systemsSoftwareType, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var softwareSystemsType when Operators.CompareString(softwareSystemsType, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesTitleType when Operators.CompareString(updatesTitleType, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesKbType when Operators.CompareString(updatesKbType, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsTasksType when Operators.CompareString(systemsTasksType, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        // Each branch reads its panel through My.MyProject.Forms at click time and
                        // does not cache it in a field, so the panel used is whichever one the
                        // form exposes at that moment.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var tasksSystemsType when Operators.CompareString(tasksSystemsType, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesMissingType when Operators.CompareString(updatesMissingType, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var windowsVersionsType when Operators.CompareString(windowsVersionsType, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        // The registry handler's Windows versions branch also uses
                        // Inventory_Windows_10_Build_Versions_Panel, the same pair used by the
                        // other flag-driven handlers.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Tree-only variant of the registry action. It always uses Clients_TreeView and never
        /// reads the flag.
        /// </summary>
        private void System_Client_Registry_Button_Click(object sender, EventArgs e)
        {
            // Unlike Clients_Registry_Button_Click, this handler never reads SystemName_Gbl, so a
            // name stored there by an inventory view has no effect on it.
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Registry);
        }

        /// <summary>
        /// Opens computer management for the computer in the current view. The action member for it
        /// is Client_Actions.MMC.
        /// </summary>
        private void Clients_Computer_Management_Button_Click(object sender, EventArgs e)
        {
            // MMC is passed to both helpers, so the tree path and every inventory path request the
            // same Client_Actions member.
            var Action_Cmd = Clients.Client_Actions.MMC;
            // The case strings must match the values assigned to Flag_Client_Type elsewhere, apart
            // from letter case. Any other difference sends the click to no branch.
            switch (Module1.Flag_Client_Type ?? "")
            {
                case var systemType when Operators.CompareString(systemType, "Client_Type_System", true) == 0:
                case var userType when Operators.CompareString(userType, "Client_Type_User", true) == 0:
                case var adType when Operators.CompareString(adType, "Client_Type_AD", true) == 0:
                    {
                        Clients.Client_Do_Treeview(Clients_TreeView, Action_Cmd);
                        break;
                    }

                case var inventorySystemsType when Operators.CompareString(inventorySystemsType, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        // Within one handler, every inventory branch passes the same first three
                        // arguments to Initiate_Action. The chosen panel only decides which
                        // Status_Label takes part in the call.
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsSoftwareType when Operators.CompareString(systemsSoftwareType, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var softwareSystemsType when Operators.CompareString(softwareSystemsType, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesTitleType when Operators.CompareString(updatesTitleType, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesKbType when Operators.CompareString(updatesKbType, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsTasksType when Operators.CompareString(systemsTasksType, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var tasksSystemsType when Operators.CompareString(tasksSystemsType, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        // SystemName_Gbl is read when Initiate_Action is called, not when the flag
                        // was set. If the name changes between choosing an item and clicking, the
                        // newer name is the one used.
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesMissingType when Operators.CompareString(updatesMissingType, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var windowsVersionsType when Operators.CompareString(windowsVersionsType, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Tree-only variant of computer management. It always uses Clients_TreeView and never
        /// reads the flag.
        /// </summary>
        private void System_Client_Computer_Management_Button_Click(object sender, EventArgs e)
        {
            // Client_Do_Treeview gets Clients_TreeView and MMC directly; the flag dispatch and the
            // panel labels play no part here.
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.MMC);
        }

        /// <summary>
        /// Despite its System_ prefix, this handler switches on Flag_Client_Type like the Clients_*
        /// handlers. The tree-only remote command handler is
        /// System_Client_Computer_Remote_Command_Button_Click.
        /// </summary>
        private void System_Clients_Computer_Remote_Command_Button_Click(object sender, EventArgs e)
        {
            // Remote_Command is the value both helpers receive here. The nine inventory sections
            // below pair flags with panels exactly as the four other flag-driven handlers do.
            var Action_Cmd = Clients.Client_Actions.Remote_Command;
            // Remote command goes through the same Initiate_Action path as the other actions. Its
            // first argument is always true in every inventory branch of this file.
            switch (Module1.Flag_Client_Type ?? "")
            {
                case var systemType when Operators.CompareString(systemType, "Client_Type_System", true) == 0:
                case var userType when Operators.CompareString(userType, "Client_Type_User", true) == 0:
                case var adType when Operators.CompareString(adType, "Client_Type_AD", true) == 0:
                    {
                        // For the three tree-backed types, remote command uses the same tree path
                        // as the tree-only handler, so both buttons behave alike while one of
                        // these flags is set.
                        Clients.Client_Do_Treeview(Clients_TreeView, Action_Cmd);
                        break;
                    }

                case var inventorySystemsType when Operators.CompareString(inventorySystemsType, "Client_Type_Inventory_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsSoftwareType when Operators.CompareString(systemsSoftwareType, "Client_Type_Inventory_Systems_SW", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var softwareSystemsType when Operators.CompareString(softwareSystemsType, "Client_Type_Inventory_SW_Systems", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesTitleType when Operators.CompareString(updatesTitleType, "Client_Type_Inventory_UpdSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesKbType when Operators.CompareString(updatesKbType, "Client_Type_Inventory_UpdKB", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var systemsTasksType when Operators.CompareString(systemsTasksType, "Client_Type_Inventory_SysTasks", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var tasksSystemsType when Operators.CompareString(tasksSystemsType, "Client_Type_Inventory_TasksSys", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var updatesMissingType when Operators.CompareString(updatesMissingType, "Client_Type_Inventory_UpdMIS", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }

                case var windowsVersionsType when Operators.CompareString(windowsVersionsType, "Client_Type_Inventory_Windows_Versions", true) == 0:
                    {
                        var Inventory_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                        var Panel_Status_Label = Inventory_Panel.Status_Label;
                        Clients.Initiate_Action(true, Module1.SystemName_Gbl, Action_Cmd, ref Panel_Status_Label);
                        Inventory_Panel.Status_Label = Panel_Status_Label;
                        break;
                    }
            }
        }

        /// <summary>
        /// Tree-only variant of the remote command. It always uses Clients_TreeView, even when an
        /// inventory view is the current client type.
        /// </summary>
        private void System_Client_Computer_Remote_Command_Button_Click(object sender, EventArgs e)
        {
            // This name starts System_Client_ with no s, while the flag-driven handler above
            // starts System_Clients_. The names differ by one letter, so wiring a button to the
            // wrong one swaps tree-only and flag-driven behaviour.
            Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Remote_Command);
        }
    }
}
