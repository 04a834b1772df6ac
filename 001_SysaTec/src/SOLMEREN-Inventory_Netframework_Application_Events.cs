/*
 * Shows a dialog that fills itself with an inventory control for one user, and provides static
 * helpers for coloring entries and for walking TreeView nodes. Get_Client_Color picks a color for
 * a client, a user or a client-user pair from blacklist checks and the age of an ini file. The
 * TreeView-level methods loop over root nodes and pass each subtree to a TreeNode-level
 * counterpart, which recurses through the children. Together they check, uncheck, count or collect
 * node text, and all counts use checked arithmetic, so an overflow throws instead of wrapping.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Specialized;
using System.Data.SqlClient;
using static SysaTec.Module1;
using System.Drawing;
using System.Management;
using System.Windows.Forms;
using System.Xml.Serialization;
using static System.Convert;
namespace SysaTec
{
    public partial class User_Info_Form : Form
    {
        private string _The_User;

        private int Count_in_Group;

        public string The_User
        {
            get
            {
                return _The_User;
            }

            set
            {
                _The_User = value;
            }
        }

        /// <summary>
        /// The event handlers are attached before InitializeComponent runs. The user name must be
        /// known at construction because the hosted inventory control receives it only through its
        /// constructor.
        /// </summary>
        public User_Info_Form(string User)
        {
            Shown += Assign_Direct_Form_Shown;
            Load += User_Info_Form_Load;
            The_User = "";
            Count_in_Group = 1;

            // This call is required by the designer.
            InitializeComponent();
            // This assignment has to come before the control is created, so that the control gets
            // the passed name rather than the empty placeholder set above.
            The_User = User;
            // Add any initialization after the InitializeComponent() call.
            var ICC = new User_InventoryControl(The_User);
            // Docking with Fill makes the inventory control take up the whole client area the
            // designer left around the OK button.
            ICC.Dock = DockStyle.Fill;
            Controls.Add(ICC);
        }

        /// <summary>
        /// The designer makes OK_Button both AcceptButton and CancelButton and also sets its
        /// DialogResult to OK. As a result, a click, Enter and Escape all close the form with an OK
        /// result.
        /// </summary>
        private void OK_Button_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Runs once, when the form is first displayed, to raise it above other windows and give it
        /// keyboard focus.
        /// </summary>
        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            BringToFront();
            Focus();
        }

        private void User_Info_Form_Load(object sender, EventArgs e)
        {
        }
    }

    /// <summary>
    /// Stateless helpers; every method works only on its arguments and on the shared functions
    /// imported from Module1.
    /// </summary>
    internal static class Buttons_Check
    {
        /// <summary>
        /// A null argument counts as empty, and the three conditions below cannot overlap, so at
        /// most one branch sets a color. With only a client given, the result is gray if the client
        /// is blacklisted. It is light green if the client's system ini exists and was written
        /// within the last 30 days. With only a user given, the result is gray if that user is
        /// blacklisted. With both given, the same two tests use the user's blacklist status and the
        /// pair's ini file. Every other case, including both empty, returns White.
        /// </summary>
        public static Color Get_Client_Color(string The_Client, string The_User)
        {
            var UserColor = Color.White;
            try
            {
                string clientIni;
                if ((The_Client ?? "") != (""??"") & (The_User ?? "") == (""??""))
                {
                    // Example: if the ini was last written 10 days ago, it is newer than now minus
                    // 30 days, Compare returns a positive value and the color is LightGreen. At 45
                    // days the color stays White.
                    clientIni = Get_Client_System_Ini(The_Client);
                    if (Is_BlackListed(The_Client, true))
                    {
                        UserColor = Color.Gray;
                    }
                    else if (FileOrDirExists(clientIni) &
                       DateTime.Compare(Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(clientIni).LastWriteTime, DateAndTime.Now.AddDays(-30)) > 0)
                    {
                        UserColor = Color.LightGreen;
                    }
                }

                // The && operator means Is_BlackListed is only called once the client is known to
                // be empty and the user is not.
                if ((The_Client ?? "") == (""??"") & (The_User ?? "") != (""??"") && Is_BlackListed(The_User, false))
                {
                    UserColor = Color.Gray;
                }

                if ((The_Client ?? "") != (""??"")& (The_User ?? "") != (""??""))
                {
                    clientIni = Get_Client_User_Ini(The_Client, The_User);
                    if (Is_BlackListed(The_User, false))
                    {
                        UserColor = Color.Gray;
                    }
                    else if (FileOrDirExists(clientIni) &
                        DateTime.Compare(Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(clientIni).LastWriteTime, DateAndTime.Now.AddDays(-30)) > 0)
                    {
                        UserColor = Color.LightGreen;
                    }
                }
            }
            catch (Exception ex)
            {
                // The exception is recorded and then cleared at once, so the method still returns
                // whatever color had been set before the failure, or White if none had.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            return UserColor;
        }

        /// <summary>
        /// Only roots that are checked and use image 0 or 1 have their subtrees checked. The roots
        /// themselves are neither changed nor counted. Example: such a root with three children,
        /// one of which has two children of its own, adds 5.
        /// </summary>
        public static int Treeview_Check_All(TreeView The_Treeview)
        {
            int functionReturnValue = default;
            int checkedCount;
            TreeNode MainNode;

            // BeginUpdate and EndUpdate hold back repainting while many Checked values change.
            The_Treeview.BeginUpdate();
            checkedCount = 0;
            foreach (TreeNode nNode in The_Treeview.Nodes)
            {
                MainNode = nNode;
                if (MainNode.Checked && (MainNode.ImageIndex == 0 | MainNode.ImageIndex == 1))
                {
                    checkedCount = checked(checkedCount + TreeNode_Check_All(MainNode));
                }
            }

            The_Treeview.EndUpdate();
            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        /// <summary>
        /// Every child is counted whether or not it was already checked. A child whose Name
        /// contains the dummy marker is skipped together with its entire subtree.
        /// </summary>
        public static int TreeNode_Check_All(TreeNode The_Node)
        {
            int functionReturnValue = default;
            int checkedCount;

            checkedCount = 0;
            foreach (TreeNode node in The_Node.Nodes)
            {
                var Subnode = node;
                if (Subnode.Name.IndexOf("SOLMEREN-Dummy-Information") == -1)
                {
                    Subnode.Checked = true;
                    checkedCount = checked(checkedCount + 1);
                    checkedCount = checked(checkedCount + TreeNode_Check_All(Subnode));
                }
            }

            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        /// <summary>
        /// Unchecks every root and every descendant. The count covers each non-root node whether it
        /// was checked or not. Example: two roots with three children each return 6.
        /// </summary>
        public static int TreeView_UnCheck_All(TreeView The_Treeview)
        {
            int functionReturnValue = default;
            int checkedCount;
            TreeNode MainNode;

            The_Treeview.BeginUpdate();
            checkedCount = 0;
            foreach (TreeNode nNode in The_Treeview.Nodes)
            {
                MainNode = nNode;

                if (MainNode.Checked)
                {
                    MainNode.Checked = false;
                }

                checkedCount = checked(checkedCount + TreeNode_UnCheck_All(MainNode));
            }

            The_Treeview.EndUpdate();
            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        public static int TreeNode_UnCheck_All(TreeNode The_Node)
        {
            int functionReturnValue = default;
            int checkedCount;

            checkedCount = 0;
            foreach (TreeNode node in The_Node.Nodes)
            {
                var Subnode = node;
                if (Subnode.Checked)
                {
                    Subnode.Checked = false;
                }

                checkedCount = checked(checkedCount + 1);
                checkedCount = checked(checkedCount + TreeNode_UnCheck_All(Subnode));
            }

            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        /// <summary>
        /// IsVisible is false for nodes scrolled out of view or hidden under a collapsed parent.
        /// Unlike the sibling methods, no BeginUpdate is used here. Roots can be unchecked but are
        /// never counted.
        /// </summary>
        public static int TreeView_UnCheck_Invisible(TreeView The_Treeview)
        {
            int functionReturnValue = default;
            int checkedCount;

            checkedCount = 0;
            foreach (TreeNode MainNode in The_Treeview.Nodes)
            {
                if (!MainNode.IsVisible & MainNode.Checked)
                {
                    MainNode.Checked = false;
                }

                checkedCount = checked(checkedCount + TreeNode_UnCheck_Invisible(MainNode));
            }

            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        /// <summary>
        /// Only the nodes actually unchecked are counted. The walk still descends into every child,
        /// so hidden nodes under visible parents are also reached.
        /// </summary>
        public static int TreeNode_UnCheck_Invisible(TreeNode The_Node)
        {
            int functionReturnValue = default;
            int checkedCount;

            checkedCount = 0;
            foreach (TreeNode node in The_Node.Nodes)
            {
                var Subnode = node;
                if (!Subnode.IsVisible & Subnode.Checked)
                {
                    Subnode.Checked = false;
                    checkedCount = checked(checkedCount + 1);
                }

                checkedCount = checked(checkedCount + TreeNode_UnCheck_Invisible(Subnode));
            }

            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        /// <summary>
        /// Counts nodes at every depth, roots included, that are checked or selected. An Imageindex
        /// of -1 accepts any image; any other value requires an exact ImageIndex match.
        /// </summary>
        public static int Treeview_Get_Checked_Type_Count(TreeView The_Treeview, int Imageindex)
        {
            int functionReturnValue = default;
            int checkedCount;
            TreeNode MainNode;

            checkedCount = 0;
            foreach (TreeNode nNode in The_Treeview.Nodes)
            {
                MainNode = nNode;
                if (Imageindex == -1)
                {
                    if (MainNode.Checked | MainNode.IsSelected)
                    {
                        checkedCount = checked(checkedCount + 1);
                    }
                }
                else if (MainNode.ImageIndex == Imageindex && MainNode.Checked | MainNode.IsSelected)
                {
                    // Reached only when the image matches and the node is checked or selected,
                    // because | binds more tightly than &&.
                    checkedCount = checked(checkedCount + 1);
                }

                // The walk always recurses, so matching nodes under an unmatched parent are still
                // counted.
                checkedCount = checked(checkedCount + TreeNode_Get_Checked_Type_Count(MainNode, Imageindex));
            }

            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        public static int TreeNode_Get_Checked_Type_Count(TreeNode The_Node, int Imageindex)
        {
            int functionReturnValue = default;
            int checkedCount;

            checkedCount = 0;
            foreach (TreeNode node in The_Node.Nodes)
            {
                var Subnode = node;
                if (Imageindex == -1)
                {
                    if (Subnode.Checked | Subnode.IsSelected)
                    {
                        checkedCount = checked(checkedCount + 1);
                    }
                }
                else if (Subnode.ImageIndex == Imageindex && Subnode.Checked | Subnode.IsSelected)
                {
                    checkedCount = checked(checkedCount + 1);
                }

                checkedCount = checked(checkedCount + TreeNode_Get_Checked_Type_Count(Subnode, Imageindex));
            }

            functionReturnValue = checkedCount;
            return functionReturnValue;
        }

        /// <summary>
        /// Uses the same selection rule as the count methods but returns the node text, in
        /// parent-before-children order, with duplicate text kept. Text containing "--&gt;" after
        /// its first character is cut to the trimmed part before it: "PC01 --&gt; Room 3" gives
        /// "PC01". Text that starts with "--&gt;" is kept whole, because the index is 0.
        /// </summary>
        public static StringCollection Treeview_Get_Checked_Type(TreeView The_Treeview, int Imageindex)
        {
            string sName;
            TreeNode MainNode;
            var functionReturnValue = new StringCollection();
            foreach (TreeNode nNode in The_Treeview.Nodes)
            {
                MainNode = nNode;
                if (Imageindex == -1)
                {
                    if (MainNode.Checked | MainNode.IsSelected)
                    {
                        if (MainNode.Text.IndexOf("-->") > 0)
                        {
                            functionReturnValue.Add(MainNode.Text.Substring(0, MainNode.Text.IndexOf("-->")).Trim());
                        }
                        else
                        {
                            functionReturnValue.Add(MainNode.Text);
                        }
                    }
                }
                else if (MainNode.ImageIndex == Imageindex && MainNode.Checked | MainNode.IsSelected)
                {
                    if (MainNode.Text.IndexOf("-->") > 0)
                    {
                        functionReturnValue.Add(MainNode.Text.Substring(0, MainNode.Text.IndexOf("-->")).Trim());
                    }
                    else
                    {
                        functionReturnValue.Add(MainNode.Text);
                    }
                }

                foreach (var nsName in TreeNode_Get_Checked_Type(MainNode, Imageindex))
                {
                    sName = nsName;
                    functionReturnValue.Add(sName);
                }
            }

            return functionReturnValue;
        }

        /// <summary>
        /// Each level builds a new collection and copies its children's results into it. A deep
        /// node's text is therefore copied once for every ancestor level on the way up.
        /// </summary>
        public static StringCollection TreeNode_Get_Checked_Type(TreeNode The_Node, int Imageindex)
        {
            string sName;
            var functionReturnValue = new StringCollection();
            foreach (TreeNode node in The_Node.Nodes)
            {
                var Subnode = node;
                if (Imageindex == -1)
                {
                    if (Subnode.Checked | Subnode.IsSelected)
                    {
                        if (Subnode.Text.IndexOf("-->") > 0)
                        {
                            functionReturnValue.Add(Subnode.Text.Substring(0, Subnode.Text.IndexOf("-->")).Trim());
                        }
                        else
                        {
                            functionReturnValue.Add(Subnode.Text);
                        }
                    }
                }
                else if (Subnode.ImageIndex == Imageindex && Subnode.Checked | Subnode.IsSelected)
                {
                    if (Subnode.Text.IndexOf("-->") > 0)
                    {
                        functionReturnValue.Add(Subnode.Text.Substring(0, Subnode.Text.IndexOf("-->")).Trim());
                    }
                    else
                    {
                        functionReturnValue.Add(Subnode.Text);
                    }
                }

                foreach (var nsName in TreeNode_Get_Checked_Type(Subnode, Imageindex))
                {
                    sName = nsName;
                    functionReturnValue.Add(sName);
                }
            }

            return functionReturnValue;
        }
    }
}
