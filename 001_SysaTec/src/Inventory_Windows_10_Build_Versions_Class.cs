using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace SysaTec
{
    /// <summary>
    /// Systems per Windows build: the builds (version and release) the systems run, with their
    /// count, and the systems of the chosen build.
    /// </summary>
    public class Inventory_Windows_10_Build_Versions_Class : Inventory_Grid_Class
    {
        private static readonly string[] Shown = { "SystemName", "OperatingSystem", "OSVersion", "OSReleaseID", "OSArchitecture", "ServicePack", "Last_ScanTime" };

        public Inventory_Windows_10_Build_Versions_Class()
        {
            Name = "Inventory_Windows_10_Build_Versions_Panel";
            Select_Label.Text = "Select Build";
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "Systems";
            The_DataGridView.DataBindingComplete += (sender, e) =>
            {
                foreach (DataGridViewColumn Column in The_DataGridView.Columns)
                {
                    Column.Visible = Shown.Contains(Column.Name);
                }
            };
        }

        private static string Build(Asset_Dataset.SystemsRow Row)
        {
            return (Row["OSVersion"] + " " + Row["OSReleaseID"]).Trim();
        }

        protected override void Load_Data()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.SystemsTableAdapter.Fill(Asset_Dataset.Systems);
            Set_Selection(Asset_Dataset.Systems.GroupBy(Build).OrderBy(Group => Group.Key).Select(Group => Group.Key + "   (" + Group.Count() + ")"));
        }

        protected override void Show_Selection()
        {
            string Chosen = Select_ComboBox.Text;
            Chosen = Chosen.Contains("   (") ? Chosen.Substring(0, Chosen.LastIndexOf("   (")) : Chosen;
            var Systems = Asset_Dataset.Systems.Where(Row => Build(Row) == Chosen).Select(Row => "'" + Row["SystemName"].ToString().Replace("'", "''") + "'").ToArray();
            Grid_BindingSource.Filter = "SystemName IN (" + (Systems.Length == 0 ? "''" : string.Join(",", Systems)) + ")";
        }
    }
}
