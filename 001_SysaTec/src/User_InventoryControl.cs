/*
 * Builds a two-column property list for one user when the control loads: the name, then the
 * display name and directory path from the AD panel's cache if it holds the name, then every
 * system that has the user's status file. Systems are listed by the file's last write time, newest
 * first.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// Inventory view of one user: the directory entry the AD cache holds for the name, and each
    /// system whose status folder has the user's agent file (Status\&lt;system&gt;\User_&lt;user&gt;.Ini),
    /// with the time of its last write, newest first.
    /// </summary>
    [DesignerGenerated()]
    public class User_InventoryControl : UserControl
    {
        internal Label Header_Label;
        internal ListView Info_ListView;
        private string The_User = "";

        public User_InventoryControl()
        {
            InitializeComponent();
        }

        public User_InventoryControl(string UserName) : this()
        {
            The_User = UserName;
            Header_Label.Text = "User Information for \"" + UserName + "\"";
            // Only this constructor hooks Load, so a control made without a user name shows an
            // empty list.
            Load += User_InventoryControl_Load;
        }

        private void InitializeComponent()
        {
            Header_Label = new Label();
            Info_ListView = new ListView();
            SuspendLayout();
            Header_Label.BackColor = SystemColors.GradientActiveCaption;
            Header_Label.Dock = DockStyle.Top;
            Header_Label.Height = 25;
            Header_Label.Name = "Header_Label";
            Header_Label.TextAlign = ContentAlignment.MiddleCenter;
            Info_ListView.Columns.Add("Property", 150);
            Info_ListView.Columns.Add("Value", 300);
            Info_ListView.Dock = DockStyle.Fill;
            Info_ListView.FullRowSelect = true;
            Info_ListView.Name = "Info_ListView";
            Info_ListView.View = View.Details;
            Controls.Add(Info_ListView);
            Controls.Add(Header_Label);
            Name = "User_InventoryControl";
            Size = new Size(460, 560);
            ResumeLayout(false);
        }

        private void User_InventoryControl_Load(object sender, EventArgs e)
        {
            Info_ListView.Items.Clear();
            Add_Row("User Name", The_User);
            // The AD cache rows hold the name, the primary group SID, the display name and, in the
            // Tag, the directory path.
            ListViewItem cached = My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache?.Items[The_User];
            // This is null when the cache list does not exist or has no row keyed by this name;
            // both directory rows are then left out.
            if (cached != null)
            {
                // A cache row with fewer than three columns gives an empty display name instead of
                // an index error.
                Add_Row("Display Name", cached.SubItems.Count > 2 ? cached.SubItems[2].Text : "");
                Add_Row("Directory Path", Conversions.ToString(cached.Tag));
            }
            var systems = new System.Collections.Generic.List<Tuple<DateTime, string>>();
            // Without the status folder no system is listed and the placeholder row below is
            // shown.
            if (Module1.FileOrDirExists(Module1.Deploy_Status_Dir_Gbl))
            {
                foreach (DirectoryInfo system in new DirectoryInfo(Module1.Deploy_Status_Dir_Gbl).GetDirectories())
                {
                    string ini = Module1.Get_Client_User_Ini(system.Name, The_User);
                    if (File.Exists(ini))
                    {
                        systems.Add(Tuple.Create(File.GetLastWriteTime(ini), system.Name));
                    }
                }
            }
            // Comparing b with a sorts in descending order of time, so the most recent report
            // comes first.
            systems.Sort((a, b) => b.Item1.CompareTo(a.Item1));
            for (int i = 0; i < systems.Count; i++)
            {
                // Only the first system row carries the Systems label; the rest leave it blank, so
                // the systems read as one group.
                Add_Row(i == 0 ? "Systems" : "", systems[i].Item2 + "   " + systems[i].Item1);
            }
            if (systems.Count == 0)
            {
                Add_Row("Systems", "No system has reported this user");
            }
        }

        private void Add_Row(string Label, string Value)
        {
            Info_ListView.Items.Add(Label).SubItems.Add(Value);
        }
    }
}
