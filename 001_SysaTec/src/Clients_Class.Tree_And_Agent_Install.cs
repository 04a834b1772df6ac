/*
 * Builds and drives the client tree of the deploy form, where each node's ImageIndex marks its
 * kind: 0 domain, 2 computer, 3 user, 4 group, 9 forest. Expanding a group fills its children from
 * two sources: cached computer and user lists matched on the group's SID, and a live ADSI member
 * listing. The results are sorted and grouped by kind. Expanding any other non-root node loads
 * clients through Get_AD_Clients. Selecting a node records it in the user settings and swaps a
 * matching inventory control into the right-hand split panel, while check changes keep the
 * selection and the Clear button count in step. The agent install buttons send the install action
 * either through the tree or through the inventory panel chosen by the global client-type flag.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.DirectoryServices;
using System.Security.Principal;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using static SysaTec.My.MyProject;


namespace SysaTec
{
    partial class Clients_Class
    {

        /// <summary>
        /// Rebuilds Node's children from the group whose LDAP path is in Node.Tag. With recurse
        /// true, every member is added and each nested group gets one level filled. With recurse
        /// false, the directory pass stops after the first member.
        /// </summary>
        private void Get_Group_Members(TreeNode Node, bool recurse)
        {
            int Widest_Pad = 8;
            int Pad_Width = 8;

            // Nodes can carry a display suffix " --> full name", as the user nodes built below do.
            // The bare name is needed both for the NTAccount lookup and for matching by Name.
            if (Node.Text.IndexOf("-->") != -1)
            {
                Node.Text = Node.Text.Substring(0, Node.Text.IndexOf("-->")).Trim(' ');
            }
            if (Node.Name.IndexOf("-->") != -1)
            {
                Node.Name = Node.Name.Substring(0, Node.Name.IndexOf("-->")).Trim(' ');
            }

            var searcher = new DirectorySearcher();
            // The search is rooted at the group's own path with a group filter. The default
            // subtree scope includes the base object, so FindOne below is expected to return the
            // group entry itself.
            var entry = new DirectoryEntry(Node.Tag.ToString());
            searcher.SearchRoot = entry;
            searcher.Filter = "(ObjectClass=Group)";

            // Clearing before the clone means Gathered_Node starts with no children and only gathers this
            // rebuild's members. Node stays empty if the directory search below fails.
            Node.Nodes.Clear();
            var Gathered_Node = new TreeNode();
            // Children are gathered on a detached copy and copied back into Node only after
            // sorting, so Node is filled in one final pass.
            Gathered_Node = (TreeNode)Node.Clone();
            try
            {
                SecurityIdentifier groupsid = null;
                // The group account is resolved in the configured deploy domain. If the first
                // translation to a SID throws, it is tried once more; if both throw, groupsid
                // stays null.
                var sam = new NTAccount(SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain, Node.Text);
                try
                {
                    groupsid = (SecurityIdentifier ) sam.Translate(typeof(SecurityIdentifier));
                }
                catch (Exception Translate_Ex)
                {
                    try
                    {
                        groupsid = (SecurityIdentifier ) sam.Translate(typeof(SecurityIdentifier));
                    }
                    catch (Exception Retry_Ex)
                    {
                    }
                }

                // A cached item counts as a member when its second column holds the group's SID,
                // compared as text and ignoring case. Computers get image 2 and users image 3, the
                // same codes that AfterSelect and the sort passes below rely on.
                var en = AD_Computer_Cache.Items.GetEnumerator();
                while (en.MoveNext())
                {
                    var item = (ListViewItem)en.Current;
                    if (Operators.CompareString(item.SubItems[1].Text, groupsid.ToString(), true) == 0)
                    {
                        var anode = new TreeNode();
                        anode.Tag = item.Tag;
                        anode.Text = item.Text;
                        anode.Name = item.Text;
                        anode.ImageIndex = 2;
                        anode.SelectedImageIndex = 2;
                        Gathered_Node.Nodes.Add(anode);
                    }
                }

                var en1 = AD_User_Cache.Items.GetEnumerator();
                while (en1.MoveNext())
                {
                    var item = (ListViewItem)en1.Current;
                    if (Operators.CompareString(item.SubItems[1].Text, groupsid.ToString(), true) == 0)
                    {
                        var anode = new TreeNode();
                        anode.Tag = item.Tag;
                        anode.Text = item.Text;
                        anode.Name = item.Text;
                        anode.ImageIndex = 3;
                        anode.SelectedImageIndex = 3;
                        Gathered_Node.Nodes.Add(anode);
                    }
                }
            }
            catch (Exception ex)
            {
            }

            try
            {
                // ADSI's Members call returns a collection that is walked twice: first to size the
                // padding, then to build the nodes.
                var Members = searcher.FindOne().GetDirectoryEntry().Invoke("Members", null);
                foreach (var member in (IEnumerable)Members)
                {
                    var usub = new DirectoryEntry(member);
                    string sam = "";
                    sam = GetSamAccountName(usub);
                    // Pad_Width restarts from Widest_Pad, the widest width so far, so after this loop Pad_Width is the
                    // padding for the longest account name: it starts at 8 and grows in steps of
                    // 2. Example: names of length 5, 11 and 9 give Pad_Width = 12.
                    Pad_Width = Widest_Pad;
                    while (sam != null && Pad_Width < sam.Length)
                    {
                        Pad_Width += 2;
                        Widest_Pad = Pad_Width;
                    }
                }
                foreach (var member in (IEnumerable)Members)
                {
                    // Each member has its own try, so an entry that cannot be read is skipped and
                    // the rest are still listed.
                    try
                    {
                        var usub = new DirectoryEntry(member);
                        string sam = "";
                        sam = GetSamAccountName(usub);
                        var sub = new TreeNode();
                        sub.Tag = usub.Path;
                        sub.Text = sam;
                        sub.Name = sam;
                        // SchemaClassName is lowered and compared ignoring case, so "Computer" and
                        // "computer" both match. A member of any other class gets no node.
                        if (Operators.CompareString(usub.SchemaClassName.ToLower(), "computer", true) == 0)
                        {
                            sub.ImageIndex = 2;
                            sub.SelectedImageIndex = 2;
                            // Computer nodes show the account name without its last character,
                            // while Name keeps the full account name.
                            sub.Text = sub.Text.Remove(sub.Text.Length - 1);
                            Gathered_Node.Nodes.Add(sub);
                        }

                        if (Operators.CompareString(usub.SchemaClassName.ToLower(), "user", true) == 0)
                        {
                            sub.ImageIndex = 3;
                            sub.SelectedImageIndex = 3;
                            // Example: sam "jdoe", Pad_Width 8 and Name "CN=John Doe" give "jdoe
                            // --> John Doe". Removing three characters drops the "CN=" of the
                            // relative name. Name keeps the plain account, so searches by key are
                            // unaffected by the suffix.
                            sub.Text = sam.PadRight(Pad_Width, ' ') + " --> " + usub.Name.Remove(0, 3);
                            Gathered_Node.Nodes.Add(sub);
                        }

                        if (Operators.CompareString(usub.SchemaClassName.ToLower(), "group", true) == 0)
                        {
                            sub.ImageIndex = 4;
                            sub.SelectedImageIndex = 4;
                            Gathered_Node.Nodes.Add(sub);
                            if (recurse == true)
                            {
                                // The nested call uses recurse false, so a child group gets at
                                // most one directory child plus its cache matches. That is enough
                                // for the tree to show it as expandable, and expanding it later
                                // runs BeforeExpand, which rebuilds it fully.
                                Get_Group_Members(sub, false);
                            }
                        }

                        sub = null;
                        usub = null;
                        // With recurse false the loop ends after the first member that did not
                        // throw, whatever its class.
                        if (recurse == false)
                        {
                            break;
                        }
                    }
                    catch (Exception ex)
                    {
                    }
                }

                // A throwaway TreeView is used only for its Sort, which orders the nodes
                // alphabetically by Text.
                var Sort_TreeView = new TreeView();
                var en = Gathered_Node.Nodes.GetEnumerator();
                while (en.MoveNext())
                {
                    var anode = (TreeNode)en.Current;
                    Sort_TreeView.Nodes.Add(anode);
                }

                Sort_TreeView.Sort();
                // Three passes copy the sorted nodes into Node grouped by kind: groups (4), then
                // computers (2), then users (3). Each block stays alphabetical. Clone copies the
                // subtree, so a nested group keeps the child added by the recursive call.
                var en1 = Sort_TreeView.Nodes.GetEnumerator();
                while (en1.MoveNext())
                {
                    var anode = (TreeNode)en1.Current;
                    if (anode.ImageIndex == 4)
                    {
                        Node.Nodes.Add((TreeNode)anode.Clone());
                    }
                }

                var en2 = Sort_TreeView.Nodes.GetEnumerator();
                while (en2.MoveNext())
                {
                    var anode = (TreeNode)en2.Current;
                    if (anode.ImageIndex == 2)
                    {
                        Node.Nodes.Add((TreeNode)anode.Clone());
                    }
                }

                var en3 = Sort_TreeView.Nodes.GetEnumerator();
                while (en3.MoveNext())
                {
                    var anode = (TreeNode)en3.Current;
                    if (anode.ImageIndex == 3)
                    {
                        Node.Nodes.Add((TreeNode)anode.Clone());
                    }
                }

                searcher = null;
                entry = null;
                Members = null;
            }
            catch (Exception ex)
            {
            }

        }

        /// <summary>
        /// Returns the display name for a directory entry. It prefers the Text of a user cache item
        /// whose path matches; otherwise it falls back to the entry's SamAccountName property.
        /// </summary>
        private string GetSamAccountName(DirectoryEntry Client)
        {
            var Account_Name = "";
            var en = AD_User_Cache.Items.GetEnumerator();
            while (en.MoveNext())
            {
                var item = (ListViewItem)en.Current;
                var matchExp = Client.Path.Substring(Client.Path.IndexOf("CN"));
                object pos = NewLateBinding.LateGet(item.Tag, null, "IndexOf", new object[] { "CN" }, null, null, null);
                object pMatchExp = NewLateBinding.LateGet(item.Tag, null, "Substring", new object[] { pos }, null, null, null);

                // The comparison ignores case, and the first matching item wins.
                if (Operators.ConditionalCompareObjectEqual(matchExp, pMatchExp, true))
                {
                    Account_Name = item.Text;
                    break;
                }
            }

            // An empty result means no cache item matched, so the directory attribute is read
            // instead.
            if (Operators.CompareString(Account_Name, "", true) == 0)
            {
                Account_Name = Conversions.ToString(Client.Properties["SamAccountName"].Value);
            }

            return Account_Name;
        }

        /// <summary>
        /// Fills a node just before it opens. Group nodes are rebuilt from the directory. Any other
        /// node except the root, compared by Tag, is loaded through Get_AD_Clients with a progress
        /// bar. The root itself triggers no load.
        /// </summary>
        private void Clients_TreeView_BeforeExpand(object sender, TreeViewCancelEventArgs e)
        {
            if (e.Node.ImageIndex == 4)
            {
                Cursor = Cursors.WaitCursor;
                Get_Group_Members(e.Node, true);
            }
            else if (Conversions.ToBoolean(Operators.NotObject(Operators.CompareObjectEqual(e.Node.Tag, Clients_TreeView.Nodes[0].Tag, true))))
            {
                Cursor = Cursors.WaitCursor;
                // Client_Count from the system ini, defaulting to "0", sets the progress bar's
                // maximum. The bar is shown only while Get_AD_Clients runs, and the status text is
                // cleared afterwards.
                int Client_Count = Conversions.ToInteger(Module1.Get_Ini("Deploy-Product-Information", "Client_Count", "0", Module1.System_Ini));
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Visible = true;
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Maximum = Client_Count;
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Value = 0;
                Get_AD_Clients(e.Node, true);
                SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Visible = false;
                Status_Label.Text = "";
            }

            // The cursor is reset on every path, including the root node that did no work.
            Cursor = Cursors.Default;
        }

        /// <summary>
        /// Replaces the right-hand panel with the inventory control for the selected node and
        /// records the selection in the user settings.
        /// </summary>
        private void Clients_TreeView_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // Layout is suspended while controls are disposed and added, and resumed once at the
            // end.
            SuspendLayout();
            if (e.Action == TreeViewAction.ByMouse)
            {
                Clients_Buttons_Check();
            }

            string name;
            // The " --> full name" suffix of user nodes is cut off, so the controls and settings
            // get the bare account name.
            if (Clients_TreeView.SelectedNode.Text.IndexOf("-->") != -1)
            {
                name = Clients_TreeView.SelectedNode.Text.Substring(0, Clients_TreeView.SelectedNode.Text.IndexOf("-->")).Trim(' ');
            }
            else
            {
                name = Clients_TreeView.SelectedNode.Text;
            }

            // Systems and users are remembered by name, AD objects by their Tag path.
            string Client_Type = The_Client_Type;
            if (Operators.CompareString(Client_Type, "Client_Type_System", true) == 0)
            {
                Module1.User_Settings.Last_System = name;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_User", true) == 0)
            {
                Module1.User_Settings.Last_User = name;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_AD", true) == 0)
            {
                Module1.User_Settings.Last_AD_Object = Conversions.ToString(Clients_TreeView.SelectedNode.Tag);
            }

            // The current system and user controls are disposed, then every control left in
            // Panel2, before the panel is cleared. No control from the previous selection stays
            // shown.
            if (!Information.IsNothing(oSystem))
            {
                oSystem.Dispose();
            }

            if (!Information.IsNothing(oUser))
            {
                oUser.Dispose();
            }

           var en = SplitContainer1.Panel2.Controls.GetEnumerator();
            while (en.MoveNext())
            {
                NewLateBinding.LateCall(en.Current, null, "Dispose", new object[0], null, null, null, true);
            }

            SplitContainer1.Panel2.Controls.Clear();
            int treeindex = Clients_TreeView.SelectedNode.ImageIndex;
            // The node kind picks the control. Domains, systems, users and forests get the bare
            // name, while groups get the LDAP path from Tag. Images 1 and 5 to 8 leave the panel
            // empty, and images 10 to 15 are shown like users.
            switch (treeindex)
            {
                case 0: // Domains
                    {
                        oDomain = new Domain_InventoryControl(name);
                        oDomain.Dock = DockStyle.Fill;
                        SplitContainer1.Panel2.Controls.Add(oDomain);
                        break;
                    }

                case 1:
                    {
                        break;
                    }

                case 2: // Systems
                    {
                        oSystem = new System_InventoryControl(name, (SysaTec.System_InventoryControl.Button_Types)Module1.User_Settings.Systems_Inventory_Button);
                        oSystem.Dock = DockStyle.Fill;
                        SplitContainer1.Panel2.Controls.Add(oSystem);
                        break;
                    }

                case 3: // Users
                case 10:
                case 11:
                case 12:
                case 13:
                case 14:
                case 15:
                    {
                        oUser = new User_InventoryControl(name);
                        oUser.Dock = DockStyle.Fill;
                        SplitContainer1.Panel2.Controls.Add(oUser);
                        break;
                    }

                case 4: // Groups
                    {
                        oGroup = new Group_InventoryControl(Conversions.ToString(Clients_TreeView.SelectedNode.Tag));
                        oGroup.Dock = DockStyle.Fill;
                        SplitContainer1.Panel2.Controls.Add(oGroup);
                        break;
                    }

                case 5:
                    {
                        break;
                    }

                case 6:
                    {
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

                case 9: // Forest
                    {
                        // A forest control is shown only for a top-level node; a forest image
                        // deeper in the tree leaves the panel empty.
                        if (Information.IsNothing(Clients_TreeView.SelectedNode.Parent))
                        {
                            oForest = new Forest_InventoryControl(name);
                            oForest.Dock = DockStyle.Fill;
                            SplitContainer1.Panel2.Controls.Add(oForest);
                        }

                        break;
                    }
            }

            // The Clear button shows the current checked count and is hidden when the count is
            // zero.
            int Checked_Count = Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, -1);
            Clear_Button.Text = "Clear selected (" + Checked_Count + ")";
            Clear_Button.Visible = Checked_Count > 0;
            ResumeLayout(true);
        }

        /// <summary>
        /// Keeps selection in step with check marks. Checking a node selects it. Unchecking clears
        /// its checks through TreeNode_UnCheck_All and drops the selection; the buttons are
        /// refreshed only when a user unchecks a forest, domain, group or image 1, 5 or 6 node.
        /// </summary>
        private void System_TreeView_AfterCheck(object sender, TreeViewEventArgs e)
        {
            if (e.Node.Checked == true)
            {
                // Buttons are refreshed only for mouse or keyboard checks, because checks set from
                // code report another action.
                if (e.Action == TreeViewAction.ByMouse | e.Action == TreeViewAction.ByKeyboard)
                {
                    Clients_Buttons_Check();
                }

                // A selection made in code reaches AfterSelect without the ByMouse action, so its
                // button check is skipped; that is why the check runs above.
                e.Node.TreeView.SelectedNode = e.Node;
            }
            else if ((e.Action == TreeViewAction.ByMouse | e.Action == TreeViewAction.ByKeyboard) & (e.Node.ImageIndex == 9 | e.Node.ImageIndex == 0 | e.Node.ImageIndex == 1 | e.Node.ImageIndex == 4 | e.Node.ImageIndex == 5 | e.Node.ImageIndex == 6))
            {
                Buttons_Check.TreeNode_UnCheck_All(e.Node);
                Clients_TreeView.SelectedNode = null;
                Clients_Buttons_Check();
            }
            else
            {
                // Covers unchecks from code and user unchecks of other kinds, where the buttons
                // are left as they are.
                Buttons_Check.TreeNode_UnCheck_All(e.Node);
                Clients_TreeView.SelectedNode = null;
            }

            // Refreshes the Clear button the same way as AfterSelect, after every check change.
            int Checked_Count = Buttons_Check.Treeview_Get_Checked_Type_Count(Clients_TreeView, -1);
            Clear_Button.Text = "Clear selected (" + Checked_Count + ")";
            Clear_Button.Visible = Checked_Count > 0;
        }

        /// <summary>
        /// Reloads the client list whenever the form becomes visible in a mode other than AD. It
        /// first sets the global client-type flag to systems.
        /// </summary>
        private void System_TreeView_VisibleChanged(object sender, EventArgs e)
        {
            // Visible is tested because the event also fires when the form is hidden. Force_Load
            // false is passed to Load_Clients on every such reload.
            if (Visible & Operators.CompareString(The_Client_Type, "Client_Type_AD", true) != 0)
            {
                Module1.Flag_Client_Type = "Client_Type_System";
                var loadclients = new Module1.oLoad_Clients();
                loadclients.Force_Load = false;
                loadclients.Load_Clients();
                Clients_Buttons_Check();
            }
        }

        /// <summary>
        /// A right click selects the node under the mouse, so the context menu acts on it and
        /// offers what that node allows (a selection made in code skips the check in AfterSelect).
        /// </summary>
        private void Clients_TreeView_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                TreeNode The_Node = Clients_TreeView.GetNodeAt(e.X, e.Y);
                if (The_Node != null)
                {
                    Clients_TreeView.SelectedNode = The_Node;
                    Clients_Buttons_Check();
                }
            }
        }

        /// <summary>
        /// Starts an agent install for whatever view is active, chosen by the global
        /// Module1.Flag_Client_Type rather than The_Client_Type. The three tree views act on the
        /// tree. Each inventory view acts on the system in Module1.SystemName_Gbl through its own
        /// panel. An unknown type does nothing.
        /// </summary>
        private void ClientsContent_Agent_Install_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions Client_Action = Clients.Client_Actions.Agent_Install;
            string Client_Type = Module1.Flag_Client_Type;
            if (Operators.CompareString(Client_Type, "Client_Type_System", true) == 0 || Operators.CompareString(Client_Type, "Client_Type_User", true) == 0 || Operators.CompareString(Client_Type, "Client_Type_AD", true) == 0)
            {
                // The system, user and AD views all act on the nodes of the same client tree.
                Clients.Client_Do_Treeview(Clients_TreeView, Client_Action);
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_Systems", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                // Every inventory branch is alike except for the panel whose status label is used.
                Inventory_Systems_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel; 
                Label Status_Label = oClass.Status_Label;
                // The label goes by ref and is written back afterwards, so whatever label
                // Initiate_Action leaves in the variable becomes the panel's Status_Label. Confirm
                // is always passed as true.
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Systems_Software_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Software_Systems_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_UpdKB", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Updates_KB_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_UpdSys", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Updates_Title_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_SysTasks", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Systems_Tasks_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_TasksSys", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Tasks_Systems_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Updates_Missing oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
            else if (Operators.CompareString(Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0)
            {
                bool Confirm = true;
                string System = Module1.SystemName_Gbl;
                Clients.Client_Actions Action = Client_Action;
                Inventory_Windows_10_Build_Versions_Class oClass = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
                Label Status_Label = oClass.Status_Label;
                Clients.Initiate_Action(Confirm, System, Action, ref Status_Label);
                oClass.Status_Label = Status_Label;
            }
        }

        /// <summary>
        /// The toolbar button always acts on the client tree, whatever client type is active.
        /// </summary>
        private void Client_ToolStrip_Agent_Install_Button_Click(object sender, EventArgs e)
        {
            Clients.Client_Actions Client_Action = Clients.Client_Actions.Agent_Install;
            Clients.Client_Do_Treeview(Clients_TreeView, Client_Action);
        }
    }
}
