/*
 * Runs administrative actions on the clients and users picked in the deployment form's tree views,
 * and reports the outcome of each. Client_Do_Treeview first checks the license level and asks the
 * user to confirm large selections. It then walks the tree with Client_Do_Node and hands each
 * checked or selected client or user node to Initiate_Action. Initiate_Action routes each action
 * to a helper that pings, prompts or opens a form, or to a background thread that hosts a form
 * through Client_Actions_Class. Success and failure counts, status lines and the list of targets
 * are shared by reference across the recursion and shown in a summary at the end. Copy and Paste
 * must run in that order, because Copy stores the source name in shared fields that Paste reads
 * back.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using static SysaTec.Module1;
using static SysaTec.Remote_Subs;

namespace SysaTec
{
    /// <summary>
    /// Static module that holds the client action entry points, their helpers, the thread payload
    /// class and the action enum.
    /// </summary>
    [StandardModule]
    internal sealed class Clients
    {
        /// <summary>
        /// Maps an action to the caption used in the confirmation and summary dialogs. Only the
        /// actions that have a case get their own wording. Remote_Desktop, Remote_Control,
        /// Remote_Command, Remote_InventoryScan, Remote_Uninstall, SW_Scan, Toggle_Affinity and MMC
        /// all fall through to the default text.
        /// </summary>
        public static string Action_Text(Client_Actions Action_Type)
        {
            string Action_Text;
            switch (Action_Type)
            {
                case Client_Actions.Admin_Share:
                    {
                        Action_Text = "Open admin share \\\\client\\C$";
                        break;
                    }

                case Client_Actions.Agent_Install:
                    {
                        Action_Text = "Install Agent";
                        break;
                    }

                case Client_Actions.Agent_Uninstall:
                    {
                        Action_Text = "UnInstall Agent";
                        break;
                    }

                case Client_Actions.Agent_Restart:
                    {
                        Action_Text = "Restart Agent";
                        break;
                    }

                case Client_Actions.Assign_Direct:
                    {
                        Action_Text = "Assign Task";
                        break;
                    }

                case Client_Actions.WOL:
                    {
                        Action_Text = "Remote Wake On Lan";
                        break;
                    }

                case Client_Actions.Reboot:
                    {
                        Action_Text = "Remote Restart";
                        break;
                    }

                case Client_Actions.Registry:
                    {
                        Action_Text = "Remote Registry";
                        break;
                    }

                case Client_Actions.Shutdown:
                    {
                        Action_Text = "Remote Shutdown";
                        break;
                    }

                case Client_Actions.Copy:
                    {
                        Action_Text = "Copy Task Assignments";
                        break;
                    }

                case Client_Actions.Paste:
                    {
                        Action_Text = "Paste Task Assignments";
                        break;
                    }

                case Client_Actions.Blacklist:
                    {
                        Action_Text = "Blacklist client or user";
                        break;
                    }

                case Client_Actions.Redeploy:
                    {
                        Action_Text = "Redeploy Task";
                        break;
                    }

                case Client_Actions.Log:
                    {
                        Action_Text = "Get logging info";
                        break;
                    }

                case Client_Actions.Inventory:
                    {
                        Action_Text = "Hardware Inventory";
                        break;
                    }

                // Reached for every action without its own case, and for any integer cast to
                // Client_Actions that matches no member.
                default:
                    {
                        Action_Text = "Unknown Action";
                        break;
                    }
            }

            return Action_Text;
        }

        /// <summary>
        /// Returns true when the user cancels one of the confirmation dialogs, and false when no
        /// dialog applies or every dialog shown was answered with OK. The branches are tested in
        /// order. A branch whose dialog gets OK fails its condition, so the next else-if is still
        /// tested. Selecting a whole domain and an OU can therefore show two dialogs in a row.
        /// </summary>
        public static bool Clients_User_Wants_To_Back_Out(TreeView The_Treeview, Client_Actions Action_Type)
        {
            bool Clients_User_Wants_To_Back_Out;
            // Each count comes from Buttons_Check with a type code of 0 to 3. The four counts are
            // what decide which warnings can appear.
            int Domain_Count = Buttons_Check.Treeview_Get_Checked_Type_Count(The_Treeview, 0);
            int AD_Count = Buttons_Check.Treeview_Get_Checked_Type_Count(The_Treeview, 1);
            int System_Count = Buttons_Check.Treeview_Get_Checked_Type_Count(The_Treeview, 2);
            int User_Count = Buttons_Check.Treeview_Get_Checked_Type_Count(The_Treeview, 3);
            // In C#, & binds tighter than &&, so the dialog is shown only after both the count
            // test and the client-type test pass. Comparing Flag_Client_Type with "Client_Type_AD"
            // ignores case. The domain and OU warnings are skipped for any other client type.
            if (Domain_Count > 0 & Operators.CompareString(Flag_Client_Type, "Client_Type_AD", true) == 0 && Interaction.MsgBox("You have selected all objects in the domain " + My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain + "\rAre you sure ?", MsgBoxStyle.OkCancel, Action_Text(Action_Type) + " to all systems in the domain ?") == MsgBoxResult.Cancel)
            {
                Clients_User_Wants_To_Back_Out = true;
            }
            else if (AD_Count > 0 & Operators.CompareString(Flag_Client_Type, "Client_Type_AD", true) == 0 && Interaction.MsgBox("You have selected all objects in an \"Windows AD Folder\"\rAre you sure ?", MsgBoxStyle.OkCancel, Action_Text(Action_Type) + " to all systems in an OU ?") == MsgBoxResult.Cancel)
            {
                Clients_User_Wants_To_Back_Out = true;
            }
            else if (System_Count > 1 & User_Count == 0 && Interaction.MsgBox("You have selected  " + System_Count.ToString() + " Client computers", MsgBoxStyle.OkCancel, Action_Text(Action_Type) + " to " + System_Count.ToString() + " Computers ?") == MsgBoxResult.Cancel)
            {
                Clients_User_Wants_To_Back_Out = true;
            }
            else if (System_Count == 0 & User_Count > 1 && Interaction.MsgBox("You have selected  " + User_Count.ToString() + " Users", MsgBoxStyle.OkCancel, Action_Text(Action_Type) + " to " + User_Count.ToString() + " Users ?") == MsgBoxResult.Cancel)
            {
                Clients_User_Wants_To_Back_Out = true;
            }
            else if (System_Count > 0 & User_Count > 0 & (System_Count > 1 | User_Count > 1) && Interaction.MsgBox("You have selected  \r" + System_Count.ToString() + " Client computers and\r" + User_Count.ToString() + " Users", MsgBoxStyle.OkCancel, Action_Text(Action_Type)) == MsgBoxResult.Cancel)
            {
                Clients_User_Wants_To_Back_Out = true;
            }
            else
            {
                Clients_User_Wants_To_Back_Out = false;
            }

            return Clients_User_Wants_To_Back_Out;
        }

        /// <summary>
        /// Entry point for one action on a whole tree view. If the action needs a higher license,
        /// the license form is shown. Otherwise the user confirms, every root node is visited, and
        /// per-kind summaries are shown. Successes, Failures, Status_Txt and The_Targets live here
        /// and are filled by reference through Client_Do_Node, so a single summary covers the whole
        /// tree.
        /// </summary>
        public static void Client_Do_Treeview(TreeView The_Treeview, Client_Actions Action_Type)
        {
            var EN = default(IEnumerator);
            int Successes = 0;
            int Failures = 0;
            var Status_Label = new Label();
            string Status_Txt = "";
            var The_Targets = new StringCollection();
            // A STD license blocks the twelve listed actions. The method then returns before the
            // cursor changes and before any confirmation, so nothing runs on any node.
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type == Preferences_Class.License_Types.STD && (Action_Type == Client_Actions.Admin_Share | Action_Type == Client_Actions.Inventory | Action_Type == Client_Actions.MMC | Action_Type == Client_Actions.Redeploy | Action_Type == Client_Actions.Registry | Action_Type == Client_Actions.Remote_Control | Action_Type == Client_Actions.Remote_Command | Action_Type == Client_Actions.Remote_Desktop | Action_Type == Client_Actions.Toggle_Affinity | Action_Type == Client_Actions.Shutdown | Action_Type == Client_Actions.Reboot | Action_Type == Client_Actions.WOL))
            {
                My.MyProject.Forms.License.Visible = true;
                return;
            }

            // The wait cursor stays until the reset at the end of the method. The reset also runs
            // when the user backs out.
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
            // When the user cancels a confirmation, every node is left untouched and no summary is
            // shown.
            if (!Clients_User_Wants_To_Back_Out(The_Treeview, Action_Type))
            {
                try
                {
                    // Only the root nodes are enumerated here. Every deeper level is reached
                    // through Client_Do_Node.
                    EN = The_Treeview.Nodes.GetEnumerator();
                    while (EN.MoveNext())
                    {
                        var N = (TreeNode)RuntimeHelpers.GetObjectValue(EN.Current);
                        Status_Label.Text = "";
                        string Node_Text = N.Text;
                        // Text from the "-->" marker onward is cut off for the status lines. For
                        // example, "PC01 --> note" becomes "PC01". A text that starts with "-->"
                        // has index 0, so it is kept whole.
                        if (N.Text.IndexOf("-->") > 0)
                        {
                            Node_Text = N.Text.Substring(0, N.Text.IndexOf("-->")).Trim(' ');
                        }

                        // Every root's subtree is processed before the root itself, whether or not
                        // the root is checked. The shared counters and target list collect results
                        // from every level.
                        Client_Do_Node(N, Action_Type, ref Successes, ref Failures, ref Status_Txt, ref The_Targets);
                        // A node counts as chosen when it is either checked or the selected node.
                        // The bitwise | evaluates both properties.
                        if ((N.Checked | N.IsSelected))
                        {
                            switch (N.ImageIndex)
                            {
                                // Image indexes 0, 1, 4, 5 and 6 do not run the action on the root
                                // itself. They only hand the node to
                                // Buttons_Check.TreeNode_Check_All.
                                case 0:
                                    {
                                        Buttons_Check.TreeNode_Check_All(N);
                                        break;
                                    }

                                case 1:
                                    {
                                        Buttons_Check.TreeNode_Check_All(N);
                                        break;
                                    }

                                // Image index 2 is the one kind of root passed to Initiate_Action
                                // as a system. Its result goes into Successes or Failures.
                                case 2:
                                    {
                                        if ((Initiate_Action(N.ImageIndex == 2, N.Text, Action_Type, ref Status_Label)))
                                        {
                                            Successes += 1;
                                        }
                                        else
                                        {
                                            Failures += 1;
                                        }

                                        // A status line is added only when the action left text on
                                        // the label. Each line starts with "\r", so the summary
                                        // gets one line per node, for example "\rPC01: OK".
                                        if (Operators.CompareString(Status_Label.Text, "", true) != 0)
                                        {
                                            Status_Txt = Status_Txt + "\r" + Node_Text + ": " + Status_Label.Text;
                                        }

                                        // The full node text is stored, marker and all.
                                        // Initiate_Action strips it again when the log is opened
                                        // later.
                                        The_Targets.Add(N.Text);
                                        break;
                                    }

                                // These image indexes are passed as non-system, because
                                // N.ImageIndex == 2 is false for them. At the root level they are
                                // counted and described but not added to The_Targets.
                                case 3:
                                case 10:
                                case 11:
                                case 12:
                                case 13:
                                case 14:
                                case 15:
                                    {
                                        if ((Initiate_Action(N.ImageIndex == 2, N.Text, Action_Type, ref Status_Label)))
                                        {
                                            Successes += 1;
                                        }
                                        else
                                        {
                                            Failures += 1;
                                        }

                                        if (Operators.CompareString(Status_Label.Text, "", true) != 0)
                                        {
                                            Status_Txt = Status_Txt + "\r" + Node_Text + ": " + Status_Label.Text;
                                        }

                                        break;
                                    }

                                case 4:
                                    {
                                        Buttons_Check.TreeNode_Check_All(N);
                                        break;
                                    }

                                case 5:
                                    {
                                        Buttons_Check.TreeNode_Check_All(N);
                                        break;
                                    }

                                case 6:
                                    {
                                        Buttons_Check.TreeNode_Check_All(N);
                                        break;
                                    }

                                // Image indexes 7, 8 and 9 are neither counted nor acted on at the
                                // root level.
                                case 7:
                                    {
                                        break;
                                    }

                                case 8:
                                    {
                                        break;
                                    }

                                case 9:
                                    {
                                        break;
                                    }
                            }
                        }
                    }
                }
                finally
                {
                    // The enumerator is disposed in the finally block, so an exception from a node
                    // action still releases it.
                    if (EN is IDisposable)
                        (EN as IDisposable).Dispose();
                }

                // The summary depends on the action kind. Actions not listed here, for example
                // Registry or Assign_Direct, finish with no summary dialog.
                switch (Action_Type)
                {
                    case Client_Actions.Agent_Install:
                    case Client_Actions.Agent_Uninstall:
                    case Client_Actions.Agent_Restart:
                        {
                            // One success gets singular wording. Any other count, zero included,
                            // gets the plural prompt below. A Yes opens a log for each stored
                            // target, including targets whose action failed.
                            if (Successes == 1)
                            {
                                if ((Interaction.MsgBox("Action \"" + Action_Text(Action_Type) + "\" Sent to " + Successes.ToString() + " target\r\r" + "Open System log ? \r", MsgBoxStyle.YesNo, Action_Type.ToString()) == MsgBoxResult.Yes))
                                {
                                    // Each Log call starts its own background thread with a log
                                    // form, so several logs can be open side by side. A fresh
                                    // label is used because the log path only reads the label's
                                    // text.
                                    var EN1 = The_Targets.GetEnumerator();
                                    while (EN1.MoveNext())
                                    {
                                        string Target = EN1.Current;
                                        var The_Label = new Label();
                                        Initiate_Action(true, Target, Client_Actions.Log, ref The_Label);
                                    }
                                }
                            }
                            else if ((Interaction.MsgBox("Action \"" + Action_Text(Action_Type) + "\" Sent to " + Successes.ToString() + " targets\r\r" + "Open " + Successes.ToString() + " System logs ? \r", MsgBoxStyle.YesNo, Action_Type.ToString()) == MsgBoxResult.Yes))
                            {
                                // The plural branch walks the same target list, one log form per
                                // target.
                                var EN2 = The_Targets.GetEnumerator();
                                while (EN2.MoveNext())
                                {
                                    string Target = EN2.Current;
                                    var The_Label = new Label();
                                    Initiate_Action(true, Target, Client_Actions.Log, ref The_Label);
                                }
                            }

                            break;
                        }

                    case Client_Actions.WOL:
                    case Client_Actions.Reboot:
                    case Client_Actions.Remote_InventoryScan:
                    case Client_Actions.SW_Scan:
                    case Client_Actions.Shutdown:
                    case Client_Actions.Copy:
                    case Client_Actions.Paste:
                        {
                            // Shows the counts and the collected per-node status lines together.
                            // For example: "Success: 2", "Failures: 1", then each node's status
                            // line.
                            Interaction.MsgBox("Action \"" + Action_Text(Action_Type) + "\"\r\r" + "Success: " + Successes.ToString() + "\r" + "Failures: " + Failures.ToString() + "\r" + Status_Txt, MsgBoxStyle.Information, Action_Type.ToString());
                            break;
                        }

                    default:
                        {
                            break;
                        }
                }
            }

            // Runs on the confirm path and on the back-out path alike, but not on the
            // license-blocked path, which returned before the wait cursor was set.
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
        }

        /// <summary>
        /// Processes every child of The_Node in order, then recurses into that child. The whole
        /// subtree is visited depth first, and a child is handled before its own children. The
        /// counters, status text and target list are shared with the caller by reference, so the
        /// totals add up across every level.
        /// </summary>
        public static void Client_Do_Node(TreeNode The_Node, Client_Actions Action_Type, ref int Successes, ref int Failures, ref string Status_Txt, ref StringCollection The_Targets)
        {
            var EN = default(IEnumerator);
            // A single label is reused for every child and cleared before each one, so a status
            // from one node cannot carry over to the next.
            var Status_Label = new Label();
            try
            {
                EN = The_Node.Nodes.GetEnumerator();
                while (EN.MoveNext())
                {
                    var N = (TreeNode)RuntimeHelpers.GetObjectValue(EN.Current);
                    Status_Label.Text = "";
                    // Children that are neither checked nor selected are skipped here but still
                    // recursed into by the call at the end of the loop.
                    if ((N.Checked | N.IsSelected))
                    {
                        // Every chosen child goes through TreeNode_Check_All before its image
                        // index is looked at. Image indexes 1, 5 and 6 then call it a second time.
                        Buttons_Check.TreeNode_Check_All(N);
                        switch (N.ImageIndex)
                        {
                                case 0:
                                {
                                    break;
                                }

                                case 1:
                                {
                                    Buttons_Check.TreeNode_Check_All(N);
                                    break;
                                }

                                // Image index 2 children run as systems. They are counted,
                                // described and added to the target list for the later log prompt.
                                case 2:
                                {
                                    if ((Initiate_Action(N.ImageIndex == 2, N.Text, Action_Type, ref Status_Label)))
                                    {
                                        Successes += 1;
                                    }
                                    else
                                    {
                                        Failures += 1;
                                    }

                                    string Node_Text = N.Text;
                                    if (N.Text.IndexOf("-->") > 0)
                                    {
                                        Node_Text = N.Text.Substring(0, N.Text.IndexOf("-->")).Trim(' ');
                                    }

                                    if (Operators.CompareString(Status_Label.Text, "", true) != 0)
                                    {
                                        Status_Txt = Status_Txt + "\r" + Node_Text + ": " + Status_Label.Text;
                                    }

                                    The_Targets.Add(N.Text);
                                    break;
                                }

                                // Unlike at the root level, these non-system image indexes are
                                // also added to The_Targets at deeper levels.
                                case 3:
                                case 10:
                                case 11:
                                case 12:
                                case 13:
                                case 14:
                                case 15:
                                {
                                    if ((Initiate_Action(N.ImageIndex == 2, N.Text, Action_Type, ref Status_Label)))
                                    {
                                        Successes += 1;
                                    }
                                    else
                                    {
                                        Failures += 1;
                                    }

                                    string Node_Text = N.Text;
                                    if (N.Text.IndexOf("-->") > 0)
                                    {
                                        Node_Text = N.Text.Substring(0, N.Text.IndexOf("-->")).Trim(' ');
                                    }

                                    if (Operators.CompareString(Status_Label.Text, "", true) != 0)
                                    {
                                        Status_Txt = Status_Txt + "\r" + Node_Text + ": " + Status_Label.Text;
                                    }

                                    The_Targets.Add(N.Text);
                                    break;
                                }

                                // Image index 4 children, like image indexes 0, 7, 8 and 9, get no
                                // action of their own here.
                                case 4:
                                {
                                    break;
                                }

                                case 5:
                                {
                                    Buttons_Check.TreeNode_Check_All(N);
                                    break;
                                }

                                case 6:
                                {
                                    Buttons_Check.TreeNode_Check_All(N);
                                    break;
                                }

                                case 7:
                                {
                                    break;
                                }

                                case 8:
                                {
                                    break;
                                }

                                case 9:
                                {
                                    break;
                                }
                        }
                    }

                    // The recursion happens for every child, chosen or not. A checked leaf deep
                    // under an unchecked branch is still reached.
                    Client_Do_Node(N, Action_Type, ref Successes, ref Failures, ref Status_Txt, ref The_Targets);
                }
            }
            finally
            {
                if (EN is IDisposable)
                    (EN as IDisposable).Dispose();
            }
        }

        /// <summary>
        /// Runs one action on one named client or user and returns whether it counted as a success.
        /// System is true for computer targets and false for user targets. The label carries a
        /// status line back to the caller. Actions that only open a form or start a thread return
        /// false, so the caller counts them under Failures.
        /// </summary>
        public static bool Initiate_Action(bool System, string The_Name, Client_Actions Action_Type, ref Label Status_Label)
        {
            bool Initiate_Action = false;
            // The label is cleared first, so a stale status is never reported for this target.
            Status_Label.Text = "";
            // The same "-->" stripping as the callers, so the action receives only the bare name.
            // The stored targets still carry the marker when they come back here for logs.
            if (The_Name.IndexOf("-->") > 0)
            {
                The_Name = The_Name.Substring(0, The_Name.IndexOf("-->")).Trim(' ');
            }

            switch (Action_Type)
            {
                // The admin share is opened on a background thread, and this method does not wait
                // for it. The thread gets a copy of the label text, so its result never reaches
                // the caller's label.
                case Client_Actions.Admin_Share:
                    {
                        if (System)
                        {
                            var Client_Actions_Do = new Client_Actions_Class();
                            // The thread object exists before its fields are set. That is fine,
                            // because the thread starts running only at T.Start.
                            var T = new Thread(Client_Actions_Do.Do_Admin_Share);
                            Client_Actions_Do.The_Client = The_Name;
                            Client_Actions_Do.Status_Txt = Status_Label.Text;
                            T.IsBackground = true;
                            T.Start();
                        }
                        else
                        {
                        }

                        break;
                    }

                // Label.Text is a property and cannot be passed by ref. The text is therefore
                // copied into a local, updated by the remote call, and written back to the same
                // label object. Source_Label and Target_Label both refer to Status_Label.
                case Client_Actions.Agent_Install:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Remote_Agent_Install(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                case Client_Actions.Agent_Uninstall:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Remote_Agent_UnInstall(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                case Client_Actions.Agent_Restart:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Remote_Agent_Restart(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                // Opens a separate assignment form for each target, with target type 2 for a
                // system and 3 for a user. Selecting five nodes opens five forms.
                case Client_Actions.Assign_Direct:
                    {
                        if (System)
                        {
                            var The_Target = new StringCollection();
                            The_Target.Add(The_Name);
                            var New_Assign_Direct = new Assign_Direct_Form();
                            New_Assign_Direct.Target = The_Target;
                            New_Assign_Direct.Target_Type = 2;
                            New_Assign_Direct.Show();
                        }
                        else
                        {
                            var The_Target = new StringCollection();
                            The_Target.Add(The_Name);
                            var New_Assign_Direct = new Assign_Direct_Form();
                            New_Assign_Direct.Target = The_Target;
                            New_Assign_Direct.Target_Type = 3;
                            New_Assign_Direct.Show();
                        }

                        break;
                    }

                // Sends a wake packet for each network entry listed for the system. It returns
                // true once at least one packet thread has started. It returns false when no
                // entries are found.
                case Client_Actions.WOL:
                    {
                        if (System)
                        {
                            var Network_List = new StringCollection();
                            // The collection created just above is replaced by the one that
                            // Get_Network returns.
                            Network_List = Get_Network(The_Name);
                            if (Network_List.Count > 0)
                            {
                                var EN = Network_List.GetEnumerator();
                                while (EN.MoveNext())
                                {
                                    string Network = EN.Current;
                                    var Client_WOL = new WOL.clsWOL();
                                    var T = new Thread(Client_WOL.wakeIt);
                                    // Each entry is split on '|' into MAC address, IP address and
                                    // subnet, in that order. An entry with fewer than three fields
                                    // makes the index throw.
                                    Client_WOL.macAddress = Network.Split('|')[0];
                                    Client_WOL.Target_IP_Address = Network.Split('|')[1];
                                    Client_WOL.Target_IP_Subnet_Address = Network.Split('|')[2];
                                    T.IsBackground = true;
                                    T.Start();
                                    Initiate_Action = true;
                                }
                            }
                        }
                        else
                        {
                            // User nodes have no machine to wake. A message box is shown for each
                            // such node, and the node is counted as a failure.
                            Initiate_Action = false;
                            Interaction.MsgBox(" WOL Package not sent to " + The_Name + " Missing MAC address in inventory", MsgBoxStyle.OkOnly);
                        }

                        break;
                    }

                // Client_Reboot asks for a message and a delay for each target. Rebooting several
                // systems repeats the prompts once per node.
                case Client_Actions.Reboot:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_Reboot(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                // The desktop and remote control helpers both ping first and report "Unable to
                // locate client in the network" when the ping fails.
                case Client_Actions.Remote_Desktop:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_Remote_Desktop(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                case Client_Actions.Remote_Control:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_Remote_Control(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                // The remote command window runs on its own background thread, and this method
                // returns false without waiting for it.
                case Client_Actions.Remote_Command:
                    {
                        if (System)
                        {
                            Status_Label.Text = "";
                            var Client_Actions_Do = new Client_Actions_Class();
                            var T = new Thread(Client_Actions_Do.DO_Client_Remote_Command);
                            Client_Actions_Do.The_Client = The_Name;
                            T.IsBackground = true;
                            T.Start();
                        }
                        else
                        {
                        }

                        break;
                    }

                // The ref-text pattern again. Remote_Inventory's boolean becomes the success
                // count.
                case Client_Actions.Remote_InventoryScan:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Remote_Inventory(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                case Client_Actions.Remote_Uninstall:
                    {
                        if (System)
                        {
                            // Like the remote command: the window runs on its own thread, and the
                            // user picks the command there.
                            var Remote_Uninstall = new Class_Remote_Uninstall();
                            Remote_Uninstall.The_Target = The_Name;
                            var T = new Thread(Remote_Uninstall.DO_Client_Remote_Uninstall);
                            T.IsBackground = true;
                            T.TrySetApartmentState(ApartmentState.STA);
                            T.Start();
                        }

                        break;
                    }

                case Client_Actions.SW_Scan:
                    {
                        Interaction.MsgBox("not implemented", MsgBoxStyle.OkOnly);
                        break;
                    }

                // One affinity form per target. The only difference between the two branches is
                // the Target_Is_System flag.
                case Client_Actions.Toggle_Affinity:
                    {
                        if (System)
                        {
                            var Affinity_Form = new User_Affinity_Form();
                            Affinity_Form.Target = The_Name;
                            Affinity_Form.Target_Is_System = true;
                            Affinity_Form.Show();
                        }
                        else
                        {
                            var The_Target = new User_Affinity_Form();
                            The_Target.Target = The_Name;
                            The_Target.Target_Is_System = false;
                            The_Target.Show();
                        }

                        break;
                    }

                // Client_Registry chooses between two remote registry routines based on a value
                // read on this machine.
                case Client_Actions.Registry:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_Registry(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                case Client_Actions.MMC:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_MMC(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                case Client_Actions.Shutdown:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_Shutdown(Target_Name, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                // Copy, Paste and Blacklist run for systems and users alike and pass the System
                // flag on, unlike most actions, which act only on systems.
                case Client_Actions.Copy:
                    {
                        string Target_Name = The_Name;
                        bool Is_System = System;
                        var Source_Label = Status_Label;
                        var Target_Label = Source_Label;
                        string Label_Text = Source_Label.Text;
                        bool Result = Client_Copy(Target_Name, Is_System, ref Label_Text);
                        Target_Label.Text = Label_Text;
                        Initiate_Action = Result;
                        break;
                    }

                // Client_Paste always returns true, so every pasted node counts as a success,
                // including one with nothing to paste.
                case Client_Actions.Paste:
                    {
                        string Target_Name = The_Name;
                        bool Is_System = System;
                        var Source_Label = Status_Label;
                        var Target_Label = Source_Label;
                        string Label_Text = Source_Label.Text;
                        bool Result = Client_Paste(Target_Name, Is_System, ref Label_Text);
                        Target_Label.Text = Label_Text;
                        Initiate_Action = Result;
                        break;
                    }

                // Toggles the blacklist flag for the name and recolors the matching nodes in all
                // three panels.
                case Client_Actions.Blacklist:
                    {
                        string Target_Name = The_Name;
                        bool Is_System = System;
                        var Source_Label = Status_Label;
                        var Target_Label = Source_Label;
                        string Label_Text = Source_Label.Text;
                        bool Result = Client_BlackList(Target_Name, Is_System, ref Label_Text);
                        Target_Label.Text = Label_Text;
                        Initiate_Action = Result;
                        break;
                    }

                // Opens a redeploy form for the system. The form's result is not waited for, so
                // the action counts as a success as soon as the form is shown.
                case Client_Actions.Redeploy:
                    {
                        if (System)
                        {
                            string Target_Name = The_Name;
                            bool Is_System = System;
                            var Source_Label = Status_Label;
                            var Target_Label = Source_Label;
                            string Label_Text = Source_Label.Text;
                            bool Result = Client_Redeploy(Target_Name, Is_System, ref Label_Text);
                            Target_Label.Text = Label_Text;
                            Initiate_Action = Result;
                        }
                        else
                        {
                        }

                        break;
                    }

                // The log form runs on a background STA thread that pumps its own messages. The
                // thread ends when the form closes.
                case Client_Actions.Log:
                    {
                        if (System)
                        {
                            var Get_Log = new Client_Actions_Class();
                            var T = new Thread(Get_Log.DO_Client_Log);
                            Get_Log.IsSystem = System;
                            Get_Log.Status_Txt = Status_Label.Text;
                            Get_Log.The_Client = The_Name;
                            T.IsBackground = true;
                            // The apartment state must be set before Start, so this line stays
                            // ahead of T.Start. Windows Forms windows expect a single-threaded
                            // apartment.
                            T.TrySetApartmentState(ApartmentState.STA);
                            T.Start();
                        }
                        else
                        {
                        }

                        break;
                    }

                // Systems get an inventory form whose start button comes from a user setting cast
                // to the form's enum. Users get an information form on a background thread.
                case Client_Actions.Inventory:
                    {
                        if (System)
                        {
                            var The_Form = new Class_Inventory(The_Name, (Class_Inventory.Button_Types)User_Settings.Systems_Inventory_Button);
                            The_Form.Show();
                        }
                        else
                        {
                            var Get_User_Info = new Client_Actions_Class();
                            var T = new Thread(Get_User_Info.DO_User_Info);
                            Get_User_Info.The_Client = The_Name;
                            T.TrySetApartmentState(ApartmentState.STA);
                            T.IsBackground = true;
                            T.Start();
                        }

                        break;
                    }
            }

            // Stays false for any action whose branch does not set it, and for any action value
            // with no case.
            return Initiate_Action;
        }

        /// <summary>
        /// Status starts as "OK" and is replaced when the ping fails. A failed remote control call
        /// returns false with whatever text Remote_Client_Control left.
        /// </summary>
        public static bool Client_Remote_Control(string The_Client, ref string Status_Txt)
        {
            bool Client_Remote_Control;
            Status_Txt = "OK";
            // The ping result is turned into a bool with Conversions.ToBoolean, so each target
            // costs a network round trip before the real call.
            if (Conversions.ToBoolean(PingTest(The_Client)))
            {
                if (Remote_Client_Control(The_Client, ref Status_Txt))
                {
                    Client_Remote_Control = true;
                }
                else
                {
                    Client_Remote_Control = false;
                }
            }
            else
            {
                Client_Remote_Control = false;
                Status_Txt = "Unable to locate client in the network";
                Interaction.MsgBox("Error opening remote remote control session to client: " + '"' + The_Client + '"' + "\rUnable to locate client in the network", MsgBoxStyle.OkOnly);
            }

            return Client_Remote_Control;
        }

        /// <summary>
        /// Same flow as Client_Remote_Control, with the desktop routine and its own error wording.
        /// </summary>
        private static bool Client_Remote_Desktop(string The_Client, ref string Status_Txt)
        {
            bool Client_Remote_Desktop;
            Status_Txt = "OK";
            if (Conversions.ToBoolean(PingTest(The_Client)))
            {
                if (Remote_Client_Desktop(The_Client, ref Status_Txt))
                {
                    Client_Remote_Desktop = true;
                }
                else
                {
                    Client_Remote_Desktop = false;
                }
            }
            else
            {
                Client_Remote_Desktop = false;
                Status_Txt = "Unable to locate client in the network";
                Interaction.MsgBox("Error opening remote remote desktop to client: " + '"' + The_Client + '"' + "\rUnable to locate client in the network", MsgBoxStyle.OkOnly);
            }

            return Client_Remote_Desktop;
        }

        /// <summary>
        /// After a successful ping, one of two remote registry routines is picked by a check on
        /// this machine. On failure, either routine's status text is shown in a message box.
        /// </summary>
        private static bool Client_Registry(string The_Client, ref string Status_Txt)
        {
            bool Client_Registry;
            Status_Txt = "OK";
            if (Conversions.ToBoolean(PingTest(The_Client)))
            {
                // The Release value under the local .NET Framework v4 Full key is compared with
                // 394254 through VB conversions. If the value is absent but the key exists, the
                // default "0" is compared and the _OLD routine is used. The check runs on this
                // computer, not on the client.
                if (Operators.ConditionalCompareObjectGreaterEqual(My.MyProject.Computer.Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full\", "Release", "0"), "394254", true))
                {
                    if (Remote_Client_Registry_461(The_Client, ref Status_Txt))
                    {
                        Client_Registry = true;
                    }
                    else
                    {
                        Client_Registry = false;
                        Interaction.MsgBox("Error opening registry for client: " + '"' + The_Client + '"' + "\r" + Status_Txt, MsgBoxStyle.OkOnly);
                    }
                }
                else if (Remote_Client_Registry_OLD(The_Client, ref Status_Txt))
                {
                    Client_Registry = true;
                }
                else
                {
                    Client_Registry = false;
                    Interaction.MsgBox("Error opening registry for client: " + '"' + The_Client + '"' + "\r" + Status_Txt, MsgBoxStyle.OkOnly);
                }
            }
            else
            {
                Client_Registry = false;
                Status_Txt = "Unable to locate client in the network";
                Interaction.MsgBox("Error opening remote registry on client: " + '"' + The_Client + '"' + "\rUnable to locate client in the network", MsgBoxStyle.OkOnly);
            }

            return Client_Registry;
        }

        /// <summary>
        /// Same shape as Client_Registry but without a version branch. It pings, opens the console,
        /// and shows a message box with the status when the console fails to open.
        /// </summary>
        private static bool Client_MMC(string The_Client, ref string Status_Txt)
        {
            bool Client_MMC;
            Status_Txt = "OK";
            if (Conversions.ToBoolean(PingTest(The_Client)))
            {
                if (Remote_Client_MMC(The_Client, ref Status_Txt))
                {
                    Client_MMC = true;
                }
                else
                {
                    Client_MMC = false;
                    Interaction.MsgBox("Error opening Management Console: " + '"' + The_Client + '"' + "\r" + Status_Txt, MsgBoxStyle.OkOnly);
                }
            }
            else
            {
                Client_MMC = false;
                Status_Txt = "Unable to locate client in the network";
                Interaction.MsgBox("Error opening Management Console on client: " + '"' + The_Client + '"' + "\rUnable to locate client in the network", MsgBoxStyle.OkOnly);
            }

            return Client_MMC;
        }

        /// <summary>
        /// Asks for a shutdown message and a delay, then calls Remote_Shutdown with the delay in
        /// seconds. An empty message, which is also what Cancel returns, stops with "Message Txt
        /// Missing".
        /// </summary>
        public static bool Client_Shutdown(string The_Client, ref string Status_Txt)
        {
            bool Client_Shutdown;
            Status_Txt = "OK";
            string Ask = Interaction.InputBox("Message for remote computers", "SOLMEREN-Deploy   Shutdown", "Administrator shutdown");
            if (Operators.CompareString(Ask, "", true) == 0)
            {
                Status_Txt = "Message Txt Missing";
                Client_Shutdown = false;
            }
            else
            {
                // The default of "0" asks for an immediate shutdown unless the user types another
                // number.
                string Timeout = Interaction.InputBox("Time in seconds before shutting down", "SOLMEREN-Deploy   Shutdown", "0");
                // Prompts again until the answer is empty or numeric. For example, "abc" asks
                // again, "30" passes 30 seconds, and an empty answer or Cancel ends the loop.
                while (!(Operators.CompareString(Timeout, "", true) == 0 | Versioned.IsNumeric(Timeout)))
                    Timeout = Interaction.InputBox("Time in seconds before shutting down", "SOLMEREN-Deploy   Shutdown", "0");
                // An empty answer means the user gave up on the delay. The method reports this
                // without contacting the client.
                if (Operators.CompareString(Timeout, "", true) == 0)
                {
                    Status_Txt = "Timeout value missing";
                    Client_Shutdown = false;
                }
                else if (!Shutdown_Reboot.Remote_Shutdown(The_Client, Ask, Conversions.ToInteger(Timeout), ref Status_Txt))
                {
                    Client_Shutdown = false;
                }
                else
                {
                    Client_Shutdown = true;
                }
            }

            return Client_Shutdown;
        }

        /// <summary>
        /// Same two prompts and checks as Client_Shutdown, passed to Remote_Reboot instead.
        /// </summary>
        public static bool Client_Reboot(string The_Client, ref string Status_Txt)
        {
            bool Client_Reboot;
            Status_Txt = "OK";
            string Ask = Interaction.InputBox("Message for remote computers", "SOLMEREN-Deploy   Restart", "Administrator restart");
            if (Operators.CompareString(Ask, "", true) == 0)
            {
                Status_Txt = "Message Txt Missing";
                Client_Reboot = false;
            }
            else
            {
                string Timeout = Interaction.InputBox("Time in seconds before restarting", "SOLMEREN-Deploy   Restart", "0");
                while (!(Operators.CompareString(Timeout, "", true) == 0 | Versioned.IsNumeric(Timeout)))
                    Timeout = Interaction.InputBox("Time in seconds before restarting", "SOLMEREN-Deploy   Restart", "0");
                if (Operators.CompareString(Timeout, "", true) == 0)
                {
                    Status_Txt = "Timeout value missing";
                    Client_Reboot = false;
                }
                else if (!Shutdown_Reboot.Remote_Reboot(The_Client, Ask, Conversions.ToInteger(Timeout), ref Status_Txt))
                {
                    Client_Reboot = false;
                }
                else
                {
                    Client_Reboot = true;
                }
            }

            return Client_Reboot;
        }

        /// <summary>
        /// Stores the name as the copy source for a later Paste of the same kind and always returns
        /// true. The system source and the user source are kept in separate shared fields, so one
        /// copy of each can be pending.
        /// </summary>
        public static bool Client_Copy(string The_Client, bool System, ref string Status_Txt)
        {
            bool Client_Copy = true;
            if (System)
            {
                // Client_Paste reads this shared field, so a Paste run before any Copy works on
                // whatever value the field holds.
                Client_Copy_System_Source = The_Client;
                Status_Txt = "Task assignments copy from System: " + '"' + The_Client + '"';
            }
            else
            {
                Client_Copy_User_Source = The_Client;
                Status_Txt = "Task assignments copy from user: " + '"' + The_Client + '"';
            }

            return Client_Copy;
        }

        /// <summary>
        /// Pastes the include and exclude rules found for the copied source into the assignment
        /// grid for The_Client, one row per matching task. Each pasted row has the operator "=" and
        /// The_Client as its value, and the task is saved after each row. The return value is always true.
        /// </summary>
        public static bool Client_Paste(string The_Client, bool System, ref string Status_Txt)
        {
            bool Client_Paste = true;
            Status_Txt = "OK";
            var Task_List = new StringCollection();
            var Task_Members = new StringCollection();
            bool Found = false;
            int Count = 0;
            string The_INI;
            DataGridView The_DGV;
            string The_Name;
            // Systems and users differ in three things: the ini file read, the assignment grid
            // written to, and the stored copy source.
            if (System)
            {
                The_INI = System_Ini;
                The_DGV = My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.DGV;
                The_Name = Client_Copy_System_Source;
            }
            else
            {
                The_INI = User_Ini;
                The_DGV = My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.DGV;
                The_Name = Client_Copy_User_Source;
            }

            // Every key of the "Tasks" section names a task. Each task has its own section, whose
            // keys are read next.
            Get_Ini_Keys("Tasks", ref Task_List, "", The_INI);
            var EN = Task_List.GetEnumerator();
            while (EN.MoveNext())
            {
                string Task = EN.Current;
                Found = false;
                // The member list is passed by ref and refilled for each task.
                Get_Ini_Keys(Task, ref Task_Members, "", The_INI);
                var EN1 = Task_Members.GetEnumerator();
                while (EN1.MoveNext())
                {
                    string Key = EN1.Current;
                    // The && binds looser than the | between the system and user tests. So !Found
                    // guards both branches, and each task yields at most one pasted row. System
                    // pastes look only at the COMPUTERNAME include and exclude keys, and user
                    // pastes look only at the USERNAME ones, the object user rules are written under.
                    if (!Found && (System & (Key.ToUpper().Contains("_EXCLUDE_PC_COMPUTERNAME") | Key.ToUpper().Contains("_INCLUDE_PC_COMPUTERNAME"))) | (!System & (Key.ToUpper().Contains("_EXCLUDE_USERNAME") | Key.ToUpper().Contains("_INCLUDE_USERNAME"))))
                    {
                        // The key's value is used as a Like pattern, compared in upper case.
                        string The_Value = Get_Ini(Task, Key, "", The_INI);
                        // A rule is pasted only when it matches the copy source and does not
                        // already match the target. In Like patterns "?" stands for one character,
                        // and "%" in a name is turned into "?". For example, with a rule value of
                        // "PC*", a source of "PC01" and a target of "LAB02", the rule is pasted.
                        // With a target of "PC07" it is skipped.
                        if ((LikeOperator.LikeString(The_Name.ToUpper().Replace("%", "?"), The_Value.ToUpper(), CompareMethod.Text) && !LikeOperator.LikeString(The_Client.ToUpper().Replace("%", "?"), The_Value.ToUpper(), CompareMethod.Text)))
                        {
                            Count += 1;
                            string The_ToggleType = Key.Substring(0, Key.IndexOf("_"));
                            // Takes everything after the "CLUDE_" part of the key. In
                            // "X_INCLUDE_PC_COMPUTERNAME", "CLUDE_" starts at 4, so the substring
                            // starts at 10 and runs 25 - 4 - 6 = 15 characters, giving
                            // "PC_COMPUTERNAME".
                            string Check_Value = Key.Substring(Key.ToUpper().IndexOf("CLUDE_") + "CLUDE".Length + 1, Key.Length - Key.ToUpper().IndexOf("CLUDE_") - "CLUDE_".Length);
                            // The match is on the upper-cased key, so the key's case does not
                            // decide between ALLOW and DENY.
                            bool IsExclude = Key.ToUpper().Contains("_EXCLUDE_");
                            // The panel's task selector is set to the task before its row is added
                            // and the task is saved.
                            if (System)
                            {
                                My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = Task;
                            }
                            else
                            {
                                My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = Task;
                            }

                            // CreateCells builds the cells from the grid's column layout, so cells
                            // 0 to 3 exist only when the grid has at least four columns.
                            var A_Row = new DataGridViewRow();
                            A_Row.CreateCells(The_DGV);
                            if (IsExclude)
                            {
                                A_Row.Cells[0].Value = "DENY";
                                A_Row.Cells[0].Style.BackColor = Color.LightPink;
                            }
                            else
                            {
                                A_Row.Cells[0].Value = "ALLOW";
                                A_Row.Cells[0].Style.BackColor = Color.LightGreen;
                            }

                            A_Row.Cells[1].Value = Check_Value;
                            A_Row.Cells[2].Value = "=";
                            A_Row.Cells[3].Value = The_Client;
                            The_DGV.Rows.Add(A_Row);
                            Found = true;
                            // The task is saved right after its one row is added. Tasks are saved
                            // one by one rather than in one pass at the end.
                            Save_Data.Save_All_Task_Assignments(System, Task);
                        }
                    }
                }
            }

            // Count equals the number of tasks that got a row, because Found allows at most one
            // row per task. The three branches differ only in wording.
            if (Count == 0)
            {
                Client_Paste = true;
                Status_Txt = "No Task Assignments to copy from " + '"' + The_Name + '"' + " to " + '"' + The_Client + '"';
            }
            else if (Count == 1)
            {
                Client_Paste = true;
                Status_Txt = "One Task Assignment record copied from " + '"' + The_Name + '"' + " to " + '"' + The_Client + '"';
            }
            else
            {
                Client_Paste = true;
                Status_Txt = Count.ToString() + " Task Assignment records copied from " + '"' + The_Name + '"' + " to " + '"' + The_Client + '"';
            }

            return Client_Paste;
        }

        /// <summary>
        /// Toggles the blacklist entry for a system or user, then recolors every matching node in
        /// the Systems, Users and AD panels so the change shows at once. It always returns true,
        /// and Status_Txt is always "OK".
        /// </summary>
        public static bool Client_BlackList(string The_Name, bool System, ref string Status_Txt)
        {
            var EN3 = default(IEnumerator);
            var EN8 = default(IEnumerator);
            var EN9 = default(IEnumerator);
            var EN10 = default(IEnumerator);
            var EN14 = default(IEnumerator);
            var EN16 = default(IEnumerator);
            var EN17 = default(IEnumerator);
            var EN20 = default(IEnumerator);
            bool Client_BlackList = true;
            Status_Txt = "OK";
            // Trim() here strips all leading and trailing white space, while the other methods
            // strip only spaces.
            if (The_Name.IndexOf("-->") > 0)
            {
                The_Name = The_Name.Substring(0, The_Name.IndexOf("-->")).Trim();
            }

            // The stored flag is toggled before any recoloring, so Get_Client_Color returns the
            // new state.
            Save_Data.Toggle_BlackList(The_Name, System);
            // For a system name, only the Systems and AD panels' top levels and the Users panel's
            // second level are searched. Deeper nodes keep their old color.
            if (System)
            {
                try
                {
                    EN3 = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.GetEnumerator();
                    while (EN3.MoveNext())
                    {
                        object N = RuntimeHelpers.GetObjectValue(EN3.Current);
                        // The node is reached through late binding. Visual Basic late binding
                        // ignores case in member names, so "text" finds the Text property.
                        string Node_Text = Conversions.ToString(NewLateBinding.LateGet(N, null, "text", new object[0], null, null, null));
                        if (Node_Text.IndexOf("-->") > 0)
                        {
                            Node_Text = Node_Text.Substring(0, Node_Text.IndexOf("-->")).Trim();
                        }

                        // Names match without regard to case, so "pc01" recolors a node shown as
                        // "PC01".
                        if (Operators.CompareString(Node_Text, The_Name, true) == 0)
                        {
                            // A system name is passed as the first argument to Get_Client_Color
                            // and an empty string as the second. The user branch swaps these.
                            NewLateBinding.LateSet(N, null, "BackColor", new object[] { Buttons_Check.Get_Client_Color(The_Name, "") }, null, null);
                        }
                    }
                }
                finally
                {
                    if (EN3 is IDisposable)
                        (EN3 as IDisposable).Dispose();
                }

                try
                {
                    // In the Users panel, systems sit one level below the roots, so each root's
                    // children are searched.
                    EN8 = My.MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.GetEnumerator();
                    while (EN8.MoveNext())
                    {
                        object N = RuntimeHelpers.GetObjectValue(EN8.Current);
                        try
                        {
                            // The nested enumerator is disposed after each root in its own finally
                            // block, so a new one is taken for every parent node.
                            EN9 = ((IEnumerable)NewLateBinding.LateGet(N, null, "nodes", new object[0], null, null, null)).GetEnumerator();
                            while (EN9.MoveNext())
                            {
                                object N1 = RuntimeHelpers.GetObjectValue(EN9.Current);
                                string Node_Text = Conversions.ToString(NewLateBinding.LateGet(N1, null, "text", new object[0], null, null, null));
                                if (Node_Text.IndexOf("-->") > 0)
                                {
                                    Node_Text = Node_Text.Substring(0, Node_Text.IndexOf("-->")).Trim();
                                }

                                if (Operators.CompareString(Node_Text, The_Name, true) == 0)
                                {
                                    NewLateBinding.LateSet(N1, null, "BackColor", new object[] { Buttons_Check.Get_Client_Color(The_Name, "") }, null, null);
                                }
                            }
                        }
                        finally
                        {
                            if (EN9 is IDisposable)
                                (EN9 as IDisposable).Dispose();
                        }
                    }
                }
                finally
                {
                    if (EN8 is IDisposable)
                        (EN8 as IDisposable).Dispose();
                }

                try
                {
                    EN10 = My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.Nodes.GetEnumerator();
                    while (EN10.MoveNext())
                    {
                        object N = RuntimeHelpers.GetObjectValue(EN10.Current);
                        string Node_Text = Conversions.ToString(NewLateBinding.LateGet(N, null, "text", new object[0], null, null, null));
                        if (Node_Text.IndexOf("-->") > 0)
                        {
                            Node_Text = Node_Text.Substring(0, Node_Text.IndexOf("-->")).Trim();
                        }

                        if (Operators.CompareString(Node_Text, The_Name, true) == 0)
                        {
                            NewLateBinding.LateSet(N, null, "BackColor", new object[] { Buttons_Check.Get_Client_Color(The_Name, "") }, null, null);
                        }
                    }
                }
                finally
                {
                    if (EN10 is IDisposable)
                        (EN10 as IDisposable).Dispose();
                }
            }
            else
            {
                // For a user name the roles switch. Users are searched at the Users panel's top
                // level, under the Systems panel's roots, and at the AD panel's top level.
                try
                {
                    EN14 = My.MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.GetEnumerator();
                    while (EN14.MoveNext())
                    {
                        object N = RuntimeHelpers.GetObjectValue(EN14.Current);
                        string Node_Text = Conversions.ToString(NewLateBinding.LateGet(N, null, "text", new object[0], null, null, null));
                        if (Node_Text.IndexOf("-->") > 0)
                        {
                            Node_Text = Node_Text.Substring(0, Node_Text.IndexOf("-->")).Trim();
                        }

                        if (Operators.CompareString(Node_Text, The_Name, true) == 0)
                        {
                            // Here the user name goes in the second argument of Get_Client_Color,
                            // and the first is left empty.
                            NewLateBinding.LateSet(N, null, "BackColor", new object[] { Buttons_Check.Get_Client_Color("", The_Name) }, null, null);
                        }
                    }
                }
                finally
                {
                    if (EN14 is IDisposable)
                        (EN14 as IDisposable).Dispose();
                }

                try
                {
                    // This is the mirror of the Users panel search above. The user nodes are
                    // children of the system roots.
                    EN16 = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.GetEnumerator();
                    while (EN16.MoveNext())
                    {
                        object N = RuntimeHelpers.GetObjectValue(EN16.Current);
                        try
                        {
                            EN17 = ((IEnumerable)NewLateBinding.LateGet(N, null, "nodes", new object[0], null, null, null)).GetEnumerator();
                            while (EN17.MoveNext())
                            {
                                object N1 = RuntimeHelpers.GetObjectValue(EN17.Current);
                                string Node_Text = Conversions.ToString(NewLateBinding.LateGet(N1, null, "text", new object[0], null, null, null));
                                if (Node_Text.IndexOf("-->") > 0)
                                {
                                    Node_Text = Node_Text.Substring(0, Node_Text.IndexOf("-->")).Trim();
                                }

                                if (Operators.CompareString(Node_Text, The_Name, true) == 0)
                                {
                                    NewLateBinding.LateSet(N1, null, "BackColor", new object[] { Buttons_Check.Get_Client_Color("", The_Name) }, null, null);
                                }
                            }
                        }
                        finally
                        {
                            if (EN17 is IDisposable)
                                (EN17 as IDisposable).Dispose();
                        }
                    }
                }
                finally
                {
                    if (EN16 is IDisposable)
                        (EN16 as IDisposable).Dispose();
                }

                try
                {
                    // The AD panel is searched only at its top level, in the user branch as well
                    // as the system branch.
                    EN20 = My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.Nodes.GetEnumerator();
                    while (EN20.MoveNext())
                    {
                        object N = RuntimeHelpers.GetObjectValue(EN20.Current);
                        string Node_Text = Conversions.ToString(NewLateBinding.LateGet(N, null, "text", new object[0], null, null, null));
                        if (Node_Text.IndexOf("-->") > 0)
                        {
                            Node_Text = Node_Text.Substring(0, Node_Text.IndexOf("-->")).Trim();
                        }

                        if (Operators.CompareString(Node_Text, The_Name, true) == 0)
                        {
                            NewLateBinding.LateSet(N, null, "BackColor", new object[] { Buttons_Check.Get_Client_Color("", The_Name) }, null, null);
                        }
                    }
                }
                finally
                {
                    if (EN20 is IDisposable)
                        (EN20 as IDisposable).Dispose();
                }
            }

            return Client_BlackList;
        }

        /// <summary>
        /// Opens a redeploy form for one client covering every task, and returns true without
        /// waiting for the form.
        /// </summary>
        private static bool Client_Redeploy(string The_Client, bool system, ref string Status_Txt)
        {
            bool Client_Redeploy = true;
            Status_Txt = "OK";
            var Redeploy = new Redeploy_Form();
            var The_Clients = new StringCollection();
            The_Clients.Clear();
            The_Clients.Add(The_Client);
            Redeploy.Target = The_Clients;
            if (system)
            {
                Redeploy.Target_Type = 2;
            }
            else
            {
                Redeploy.Target_Type = 3;
            }

            // "All Tasks" is passed as the task name. This is the form's own value, not the name
            // of a task in the ini.
            Redeploy.Task_Name = "All Tasks";
            Redeploy.Visible = true;
            Redeploy.Focus();
            return Client_Redeploy;
        }

        /// <summary>
        /// Carries the inputs for the thread entry points below. ThreadStart delegates take no
        /// arguments, so each field must be set before Thread.Start. Each instance serves a single
        /// thread.
        /// </summary>
        public class Client_Actions_Class
        {
            /// <summary>
            /// The client or user name the thread works on. It is set by Initiate_Action before the
            /// thread starts.
            /// </summary>
            public string The_Client;
            public bool IsSystem = false;
            /// <summary>
            /// A copy of the caller's label text. Changes made on the thread stay in this field and
            /// never reach the label.
            /// </summary>
            public string Status_Txt;
            public bool Return_Status = false;
            public string Source;
            public string Destination;
            public bool OverWrite = false;

            public Client_Actions_Class()
            {
            }

            /// <summary>
            /// Shows a user information form on this background thread and keeps it alive by
            /// pumping messages until its window handle is gone. Any exception is caught here, so
            /// it cannot end the process through an unhandled thread exception.
            /// </summary>
            public void DO_User_Info()
            {
                ProjectData.ClearProjectError();
                try
                {
                    var Information = new User_Info_Form(The_Client);
                    Information.Visible = true;
                    Information.Focus();
                    // A background thread has no Application.Run, so DoEvents dispatches this
                    // form's messages. Sleep(5) keeps the loop from spinning a core at full speed.
                    while (Information.IsHandleCreated)
                    {
                        Application.DoEvents();
                        Thread.Sleep(5);
                    }

                    Return_Status = true;
                    Status_Txt = "Error getting user LDAP information: " + The_Client;
                    Return_Status = false;
                }
                catch (Exception ex)
                {
                    // SetProjectError records the exception for Visual Basic's Err object. It is
                    // cleared again right after the status is set.
                    ProjectData.SetProjectError(ex);
                    Status_Txt = "Error getting user LDAP information: " + The_Client;
                    Return_Status = false;
                    ProjectData.ClearProjectError();
                }
            }

            public void DO_Client_Log()
            {
                var Log_Form = new Class_Client_Log();
                Log_Form.The_Client = The_Client;
                Log_Form.Visible = true;
                Log_Form.Focus();
                // Same message loop as DO_User_Info. The thread ends when the log form's handle
                // is destroyed.
                while (Log_Form.IsHandleCreated)
                {
                    Application.DoEvents();
                    Thread.Sleep(5);
                }
            }

            /// <summary>
            /// Hosts the remote command form with the same message loop. The thread is not set to
            /// STA in Initiate_Action, unlike the log and user information threads.
            /// </summary>
            public void DO_Client_Remote_Command()
            {
                var Remote_Command_Form = new Class_Remote_Command();
                Remote_Command_Form.The_Target = The_Client;
                Remote_Command_Form.Visible = true;
                Remote_Command_Form.Focus();
                while (Remote_Command_Form.IsHandleCreated)
                {
                    Application.DoEvents();
                    Thread.Sleep(5);
                }
            }

            /// <summary>
            /// Pings the client and then opens its admin share. Both failure cases end in a message
            /// box raised on this background thread.
            /// </summary>
            public void Do_Admin_Share()
            {
                if (Conversions.ToBoolean(PingTest(The_Client)))
                {
                    // Status_Txt is a field, so it can be passed by ref directly. The text from
                    // Remote_Admin_Share lands in it and is shown on failure.
                    if ((Remote_Admin_Share(The_Client, ref Status_Txt)))
                    {
                    }
                    else
                    {
                        Interaction.MsgBox(Status_Txt, MsgBoxStyle.OkOnly);
                    }
                }
                else
                {
                    Interaction.MsgBox("Error opening admin share (C$) on client: " + '"' + The_Client + '"' + "\rUnable to locate client in the network", MsgBoxStyle.OkOnly);
                }
            }

            /// <summary>
            /// Hosts a direct assignment form for a system on this thread until the form closes.
            /// The target type is fixed at 2, so the form always treats the target as a system.
            /// </summary>
            public void DO_Client_Assign_Direct()
            {
                var The_Target = new StringCollection();
                The_Target.Add(The_Client);
                var New_Assign_Direct = new Assign_Direct_Form();
                New_Assign_Direct.Target = The_Target;
                New_Assign_Direct.Target_Type = 2;
                New_Assign_Direct.Visible = true;
                New_Assign_Direct.Focus();
                while (New_Assign_Direct.IsHandleCreated)
                {
                    Application.DoEvents();
                    Thread.Sleep(5);
                }
            }
        }

        /// <summary>
        /// The members take the values 0 to 22 in the order listed. Action_Type.ToString() supplies
        /// the summary box titles, so renaming a member changes what the user sees.
        /// </summary>
        public enum Client_Actions
        {
            Admin_Share,
            Agent_Install,
            Agent_Uninstall,
            Agent_Restart,
            Assign_Direct,
            WOL,
            Reboot,
            Remote_Desktop,
            Remote_Control,
            Remote_Command,
            Remote_InventoryScan,
            Remote_Uninstall,
            SW_Scan,
            Toggle_Affinity,
            Registry,
            MMC,
            Shutdown,
            Copy,
            Paste,
            Blacklist,
            Redeploy,
            Log,
            Inventory
        }
    }
}
