/*
 * Runs the Inventory action for the client entries the user picked, choosing where to send it from
 * the global client-type flag in Module1.Flag_Client_Type. The main Inventory handler compares
 * that flag, ignoring case, against a fixed chain of names. The System, User and AD flags pass
 * Clients_TreeView to Clients.Client_Do_Treeview. Each inventory flag instead calls
 * Clients.Initiate_Action with a service request, the global system name and the status label of
 * one panel on the deploy form, passed by ref and then stored back on that panel. The toolstrip
 * handler skips the flag and always uses the tree view, the Clear handler unchecks every node, and
 * four delegate types describe string callbacks.
 */
using Microsoft.VisualBasic;
using System;
using System.Security.Principal;
using System.Windows.Forms;

namespace SysaTec
{
    public partial class Clients_Class : UserControl
    {
        /// <summary>
        /// Called trough tooltip button
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Clients_Inventory_Button_Click_1(object sender, System.EventArgs e)
        {
            // Every branch of this handler sends the Inventory action; the default value is
            // overwritten on the next line before any use.
            var arg_Action = default(Clients.Client_Actions);
            arg_Action = Clients.Client_Actions.Inventory;
            // Stays null on the tree-view path and when no flag matches, since only the panel
            // branches assign it.
            Label Panel_Status_Label = null;
            // The flag is read once into a local, so every compare below tests the same value.
            string cFlag_Client_Type = Module1.Flag_Client_Type;
            // The true argument makes the compare ignore case, so "client_type_system" also
            // matches. A null flag compares as less than any string and never yields 0, so it
            // falls through every test and the click does nothing.
            int Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_System", true);
            if (Compare_Result != 0)
            {
                Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_User", true);
                if (Compare_Result != 0)
                {
                    Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_AD", true);
                }
            }
            // Compare_Result is 0 here only if one of the three tree-view flags matched. The chain stops at
            // the first match, so a System or User flag never reaches the AD compare.
            if (Compare_Result == 0)
            {
                // The tree-view path passes the whole tree view and the action, and never touches
                // a panel status label.
                Clients.Client_Do_Treeview(Clients_TreeView, arg_Action);
            }
            else
            {
                // From here each else tests one more panel flag. The names are all distinct, so a
                // flag matches at most one branch. For example, "client_type_inventory_updkb"
                // fails the compares for System, User, AD, Systems, Systems_SW, SW_Systems and
                // UpdSys, then matches UpdKB.
                Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_Systems", true);
                if (Compare_Result == 0)
                {
                    // Every panel branch passes true here. Only the tree-view path omits this
                    // argument, because it calls a different method.
                    bool argService_Request = true;
                    // The target system is the global name as it stands at click time, not a node
                    // taken from the tree view.
                    string argSystem = Module1.SystemName_Gbl;
                    var argAction = arg_Action;
                    // Each panel branch fetches its panel from the same SOLMEREN_Deploy_Form
                    // instance reached through My.MyProject.Forms.
                    var inventory_Systems_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
                    // The same panel reference under its concrete type. The write-back after the
                    // call goes through this variable.
                    Inventory_Systems_Class argstatus_Label_1 = inventory_Systems_Panel;
                    // Panel_Status_Label is shared by all branches. That is sound only because at most one branch
                    // assigns it in a click.
                    Panel_Status_Label = inventory_Systems_Panel.Status_Label;
                    // The label goes in by ref, so Initiate_Action can hand back a different label
                    // than the one it received.
                    Clients.Initiate_Action(argService_Request, argSystem, argAction, ref Panel_Status_Label);
                    // The label left in Panel_Status_Label after the call is stored back on the panel. Dropping
                    // this write-back would lose any replacement Initiate_Action made.
                    argstatus_Label_1.Status_Label = Panel_Status_Label;
                }
                else
                {
                    // The Systems_SW flag uses the inventory_Systems_Software_Panel field, whose
                    // name starts with a lower-case letter, unlike the other panel fields.
                    Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_Systems_SW", true);
                    if (Compare_Result == 0)
                    {
                        bool argService_Request1 = true;
                        string argSystem1 = Module1.SystemName_Gbl;
                        var argAction1 = arg_Action;
                        var inventory_Systems_Software_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                        Inventory_Systems_Software_Class argstatus_Label_2 = inventory_Systems_Software_Panel;
                        Panel_Status_Label = inventory_Systems_Software_Panel.Status_Label;
                        // Same call shape as the Systems branch; only the panel whose label is
                        // lent and restored differs.
                        Clients.Initiate_Action(argService_Request1, argSystem1, argAction1, ref Panel_Status_Label);
                        argstatus_Label_2.Status_Label = Panel_Status_Label;
                    }
                    else
                    {
                        // SW_Systems is a separate flag from Systems_SW. The word order selects a
                        // different panel, so the two must not be merged.
                        Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_SW_Systems", true);
                        if (Compare_Result == 0)
                        {
                            bool argService_Request2 = true;
                            string argSystem2 = Module1.SystemName_Gbl;
                            var argAction2 = arg_Action;
                            var inventory_Software_Systems_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                            Inventory_Software_Systems_Class argstatus_Label_3 = inventory_Software_Systems_Panel;
                            Panel_Status_Label = inventory_Software_Systems_Panel.Status_Label;
                            // The software-to-systems panel's label is lent to Initiate_Action and
                            // stored back on the next line.
                            Clients.Initiate_Action(argService_Request2, argSystem2, argAction2, ref Panel_Status_Label);
                            argstatus_Label_3.Status_Label = Panel_Status_Label;
                        }
                        else
                        {
                            // UpdSys selects the updates title panel.
                            Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_UpdSys", true);
                            if (Compare_Result == 0)
                            {
                                bool argService_Request3 = true;
                                string argSystem3 = Module1.SystemName_Gbl;
                                var argAction3 = arg_Action;
                                var inventory_Updates_Title_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                                Inventory_Updates_Title_Class argstatus_Label_4 = inventory_Updates_Title_Panel;
                                Panel_Status_Label = inventory_Updates_Title_Panel.Status_Label;
                                // Same pattern again: the label goes out by ref and whatever comes
                                // back replaces the panel's label.
                                Clients.Initiate_Action(argService_Request3, argSystem3, argAction3, ref Panel_Status_Label);
                                argstatus_Label_4.Status_Label = Panel_Status_Label;
                            }
                            else
                            {
                                // UpdKB selects the updates KB panel.
                                Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_UpdKB", true);
                                if (Compare_Result == 0)
                                {
                                    bool argService_Request4 = true;
                                    string argSystem4 = Module1.SystemName_Gbl;
                                    var argAction4 = arg_Action;
                                    var inventory_Updates_KB_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                                    Inventory_Updates_KB_Class argstatus_Label_5 = inventory_Updates_KB_Panel;
                                    Panel_Status_Label = inventory_Updates_KB_Panel.Status_Label;
                                    // Initiate_Action receives the KB panel's label for this
                                    // request.
                                    Clients.Initiate_Action(argService_Request4, argSystem4, argAction4, ref Panel_Status_Label);
                                    argstatus_Label_5.Status_Label = Panel_Status_Label;
                                }
                                else
                                {
                                    // SysTasks selects the systems-tasks panel.
                                    Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_SysTasks", true);
                                    if (Compare_Result == 0)
                                    {
                                        bool argService_Request5 = true;
                                        string argSystem5 = Module1.SystemName_Gbl;
                                        var argAction5 = arg_Action;
                                        var inventory_Systems_Tasks_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                                        Inventory_Systems_Tasks_Class argstatus_Label_6 = inventory_Systems_Tasks_Panel;
                                        Panel_Status_Label = inventory_Systems_Tasks_Panel.Status_Label;
                                        // The systems-tasks panel's label is lent to
                                        // Initiate_Action here.
                                        Clients.Initiate_Action(argService_Request5, argSystem5, argAction5, ref Panel_Status_Label);
                                        argstatus_Label_6.Status_Label = Panel_Status_Label;
                                    }
                                    else
                                    {
                                        // TasksSys is distinct from SysTasks, mirroring the
                                        // SW_Systems and Systems_SW pair above.
                                        Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_TasksSys", true);
                                        if (Compare_Result == 0)
                                        {
                                            bool argService_Request6 = true;
                                            string argSystem6 = Module1.SystemName_Gbl;
                                            var argAction6 = arg_Action;
                                            var inventory_Tasks_Systems_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                                            Inventory_Tasks_Systems_Class argstatus_Label_7 = inventory_Tasks_Systems_Panel;
                                            Panel_Status_Label = inventory_Tasks_Systems_Panel.Status_Label;
                                            // The tasks-systems panel's label is lent and then
                                            // written back.
                                            Clients.Initiate_Action(argService_Request6, argSystem6, argAction6, ref Panel_Status_Label);
                                            argstatus_Label_7.Status_Label = Panel_Status_Label;
                                        }
                                        else
                                        {
                                            // UpdMIS selects the missing-updates panel. Its type,
                                            // Updates_Missing, differs from the *_Class naming of
                                            // the other panels, but the label handling is the
                                            // same.
                                            Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_UpdMIS", true);
                                            if (Compare_Result == 0)
                                            {
                                                bool argService_Request7 = true;
                                                string argSystem7 = Module1.SystemName_Gbl;
                                                var argAction7 = arg_Action;
                                                Updates_Missing panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                                                Updates_Missing argstatus_Label_8 = panel;
                                                Panel_Status_Label = panel.Status_Label;
                                                // The missing-updates panel's label is passed by ref
                                                // like every other panel branch.
                                                Clients.Initiate_Action(argService_Request7, argSystem7, argAction7, ref Panel_Status_Label);
                                                argstatus_Label_8.Status_Label = Panel_Status_Label;
                                            }
                                            else
                                            {
                                                // Last flag in the chain. If this also fails, the
                                                // method returns with no action and no message.
                                                Compare_Result = string.Compare(cFlag_Client_Type, "Client_Type_Inventory_Windows_Versions", true);
                                                if (Compare_Result == 0)
                                                {
                                                    bool argService_Request8 = true;
                                                    string argSystem8 = Module1.SystemName_Gbl;
                                                    var argAction8 = arg_Action;
                                                    // The Windows-versions flag is served by the Windows
                                                    // 10 build-versions panel.
                                                    var inventory_Windows_10_Build_Versions_Panel = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                                                    Inventory_Windows_10_Build_Versions_Class argstatus_Label_9 = inventory_Windows_10_Build_Versions_Panel;
                                                    Panel_Status_Label = inventory_Windows_10_Build_Versions_Panel.Status_Label;
                                                    // The build-versions panel's label is lent to
                                                    // Initiate_Action and stored back on the next line.
                                                    Clients.Initiate_Action(argService_Request8, argSystem8, argAction8, ref Panel_Status_Label);
                                                    argstatus_Label_9.Status_Label = Panel_Status_Label;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// TOOL STRIP *************************
        /// <summary>
        /// Called trough tooltip button
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Client_ToolStrip_Inventory_Button_Click(object sender, System.EventArgs e)
        {
            // Unlike the handler above, this one ignores Module1.Flag_Client_Type and always sends
            // Inventory through the tree view, even while an inventory panel flag is set.
            var arg_Action = default(Clients.Client_Actions);
            arg_Action = Clients.Client_Actions.Inventory;
            // Client_Do_Treeview gets the same tree view and action as the tree-view branch of the
            // main handler.
            Clients.Client_Do_Treeview(Clients_TreeView, arg_Action);
        }

        /// <summary>
        /// Uncheck all checked computers
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void Clear_Button_Click(object sender, System.EventArgs e)
        {
            // Clears the check state of the computers in Clients_TreeView through the shared
            // Buttons_Check helper.
            Buttons_Check.TreeView_UnCheck_All(Clients_TreeView);
            // The button hides itself after clearing. It is offered again only when other code
            // makes it visible.
            Clear_Button.Visible = false;
        }

        /// <summary>
        /// Delegate types for callbacks that take a text string plus zero to three further strings;
        /// the P suffix counts the string parameters, from one to four.
        /// </summary>
        public delegate void SetTextCallback_P1(string text);
        /// <summary>
        /// Adds a second string parameter, p1, after the text.
        /// </summary>
        public delegate void SetTextCallback_P2(string text, string p1);
        /// <summary>
        /// Adds p1 and p2 after the text.
        /// </summary>
        public delegate void SetTextCallback_P3(string text, string p1, string p2);
        /// <summary>
        /// Adds p1, p2 and p3 after the text, the widest of the four signatures.
        /// </summary>
        public delegate void SetTextCallback_P4(string text, string p1, string p2, string p3);
    }
}
