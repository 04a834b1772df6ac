using System;
using System.Collections.Generic;
using System.DirectoryServices;
using System.DirectoryServices.ActiveDirectory;
using System.Linq;
using System.Security.Principal;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// The AD panel's tree and caches. The directory is read over LDAP below the roots of the LDAP
    /// settings (LDAP_Computers, LDAP_Users, LDAP_Groups, LDAP_OU); the forest's sites and the
    /// domain's SID need Active Directory itself.
    /// </summary>
    partial class Clients_Class
    {
        // The LDAP filter of each kind of object the panel shows. Computers are users too in
        // Active Directory, so users leave them out.
        public const string LDAP_Filter_Tree = "(|(objectClass=container)(objectClass=organizationalUnit)(objectClass=group)(objectClass=user))";
        public const string LDAP_Filter_Users = "(&(objectClass=user)(!(objectClass=computer)))";
        public const string LDAP_Filter_Groups = "(objectClass=group)";
        public const string LDAP_Filter_OUs = "(objectClass=organizationalUnit)";

        // userAccountControl flag of a disabled account
        private const int ACCOUNTDISABLE = 2;

        /// <summary>
        /// The top of the tree: the forest (image 9), named after the console's domain, with that
        /// domain (image 0) under it. The domain opens at the LDAP_OU root; what lies below loads
        /// when a node is expanded (Get_AD_Clients).
        /// </summary>
        private void Get_Forest()
        {
            string The_Domain = My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain;
            Clients_TreeView.Nodes.Clear();
            // The forest's Tag differs from every LDAP path, so BeforeExpand leaves it alone.
            var Forest_Node = new TreeNode(The_Domain, 9, 9) { Name = The_Domain, Tag = The_Domain };
            var Domain_Node = new TreeNode(The_Domain, 0, 0) { Name = The_Domain, Tag = "LDAP://" + Conversions.ToString(Module1.LDAP_OU) };
            // A blank child gives the domain its expand marker until it is loaded.
            Domain_Node.Nodes.Add("");
            Forest_Node.Nodes.Add(Domain_Node);
            Clients_TreeView.Nodes.Add(Forest_Node);
            Forest_Node.Expand();
        }

        /// <summary>
        /// Fills Node with the objects one level below its LDAP path (Tag): containers (1), OUs
        /// (5), groups (4), computers (2, disabled 7) and users (3, disabled 8), in that order and
        /// each sorted by name. Containers, OUs and groups get their first child as an expand
        /// marker. With recurse false only the first object is added, which is enough for the
        /// marker. A directory that cannot be read leaves the node empty with the error in the
        /// status line.
        /// </summary>
        private void Get_AD_Clients(TreeNode Node, bool recurse)
        {
            var Found = new List<TreeNode>();
            Node.Nodes.Clear();
            Status_Label.Text = "Loading " + Node.Text;
            try
            {
                using (var Searcher = new DirectorySearcher(new DirectoryEntry(Conversions.ToString(Node.Tag)), LDAP_Filter_Tree, new[] { "objectClass", "name", "cn", "ou", "sAMAccountName", "userAccountControl" }, SearchScope.OneLevel))
                {
                    foreach (SearchResult Result in Searcher.FindAll())
                    {
                        var Classes = Result.Properties["objectClass"].Cast<object>().Select(Class => Class.ToString().ToLower()).ToList();
                        bool Disabled = (Conversions.ToInteger("0" + First_Value(Result, "userAccountControl")) & ACCOUNTDISABLE) != 0;
                        string Name = First_Value(Result, Classes.Contains("organizationalunit") ? "ou" : "cn");
                        var Sub = new TreeNode(Name) { Name = Name, Tag = Result.Path };
                        if (Classes.Contains("computer"))
                        {
                            Sub.ImageIndex = Disabled ? 7 : 2;
                            var Bar = My.MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar;
                            if (Bar.Value < Bar.Maximum)
                            {
                                Bar.Value += 1;
                            }
                        }
                        else if (Classes.Contains("user"))
                        {
                            // As in the group members: the account name, then the full name.
                            Sub.Name = First_Value(Result, "sAMAccountName");
                            Sub.Text = Sub.Name + " --> " + Name;
                            Sub.ImageIndex = Disabled ? 8 : 3;
                        }
                        else if (Classes.Contains("group"))
                        {
                            Sub.Name = First_Value(Result, "sAMAccountName");
                            Sub.Text = Sub.Name;
                            Sub.ImageIndex = 4;
                        }
                        else
                        {
                            Sub.ImageIndex = Classes.Contains("organizationalunit") ? 5 : 1;
                        }

                        Sub.SelectedImageIndex = Sub.ImageIndex;
                        Found.Add(Sub);
                        if (!recurse)
                        {
                            break;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                Status_Label.Text = "Unable to read " + Node.Tag + ": " + ex.Message;
            }

            var Order = new[] { 1, 5, 4, 2, 7, 3, 8 };
            foreach (TreeNode Sub in Found.OrderBy(Sub => Array.IndexOf(Order, Sub.ImageIndex)).ThenBy(Sub => Sub.Text, StringComparer.OrdinalIgnoreCase))
            {
                Node.Nodes.Add(Sub);
                if (recurse && Sub.ImageIndex == 4)
                {
                    Get_Group_Members(Sub, false);
                }
                else if (recurse && (Sub.ImageIndex == 1 || Sub.ImageIndex == 5))
                {
                    Get_AD_Clients(Sub, false);
                }
            }
        }

        /// <summary>
        /// Runs a search below one LDAP setting and hands each result to Add_Item on the control's
        /// thread once the control has a window. A failed search ends the load quietly, keeping what
        /// was added, like the computer cache.
        /// </summary>
        private void AD_Cache_Load(object LDAP_Root, string Filter, string[] Properties, Action<SearchResult> Add_Item)
        {
            try
            {
                using (var Searcher = new DirectorySearcher(new DirectoryEntry("LDAP://" + Conversions.ToString(LDAP_Root)), Filter, Properties))
                {
                    foreach (SearchResult Result in Searcher.FindAll())
                    {
                        if (Clients_TreeView.InvokeRequired)
                        {
                            Invoke(Add_Item, Result);
                        }
                        else
                        {
                            Add_Item(Result);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// The property's first value, or "" when the object has none.
        /// </summary>
        private static string First_Value(SearchResult Result, string Property)
        {
            return Result.Properties.Contains(Property) && Result.Properties[Property].Count > 0 ? Result.Properties[Property][0].ToString() : "";
        }

        /// <summary>
        /// Each user: account name, primary group SID (domain SID and primaryGroupID, as for the
        /// computers), display name, LDAP path.
        /// </summary>
        public void AD_Cache_Load_User()
        {
            string The_Domain_SID = Get_Domain_Sid();
            AD_Cache_Load(Module1.LDAP_Users, LDAP_Filter_Users, new[] { "sAMAccountName", "primaryGroupID", "displayName" }, Result => AD_User_Cache_CallBack(First_Value(Result, "sAMAccountName"), The_Domain_SID + "-" + First_Value(Result, "primaryGroupID"), First_Value(Result, "displayName"), Result.Path));
        }

        /// <summary>
        /// Groups by account name, the name Domain Group assignments give to the domain.
        /// </summary>
        public void AD_Cache_Load_Group()
        {
            AD_Cache_Load(Module1.LDAP_Groups, LDAP_Filter_Groups, new[] { "sAMAccountName" }, Result => AD_Group_Cache_CallBack(First_Value(Result, "sAMAccountName")));
        }

        /// <summary>
        /// OUs by distinguished name (the LDAP path after the server part), the value a client's
        /// OU is compared with.
        /// </summary>
        public void AD_Cache_Load_OU()
        {
            AD_Cache_Load(Module1.LDAP_OU, LDAP_Filter_OUs, new[] { "ou" }, Result => AD_OU_Cache_CallBack(Result.Path.Substring(Result.Path.LastIndexOf('/') + 1)));
        }

        /// <summary>
        /// The sites of the current forest; needs Active Directory. Without a forest the cache stays
        /// empty.
        /// </summary>
        public void AD_Cache_Load_Site()
        {
            try
            {
                foreach (ActiveDirectorySite The_Site in Forest.GetCurrentForest().Sites)
                {
                    if (Clients_TreeView.InvokeRequired)
                    {
                        Invoke(new SetTextCallback_P1(AD_Site_Cache_CallBack), The_Site.Name);
                    }
                    else
                    {
                        AD_Site_Cache_CallBack(The_Site.Name);
                    }
                }
            }
            catch (Exception ex)
            {
            }
        }

        /// <summary>
        /// The SID of the current domain (S-1-5-21-...), read from the domain object's objectSid;
        /// needs Active Directory. Empty when there is no domain, so the caches still load.
        /// </summary>
        private string Get_Domain_Sid()
        {
            try
            {
                using (var Domain_Entry = Domain.GetCurrentDomain().GetDirectoryEntry())
                {
                    return new SecurityIdentifier((byte[])Domain_Entry.Properties["objectSid"].Value, 0).ToString();
                }
            }
            catch (Exception ex)
            {
                return "";
            }
        }
    }
}
