using System.Data;
using System.Linq;

namespace SysaTec
{
    /// <summary>
    /// Systems per KB article: the systems that reported the updates of the chosen article, and
    /// whether each installed it.
    /// </summary>
    public class Inventory_Updates_KB_Class : Inventory_Grid_Class
    {
        internal Asset_DatasetTableAdapters.WU_SysTableAdapter WU_SysTableAdapter = new Asset_DatasetTableAdapters.WU_SysTableAdapter();
        private readonly DataTable Articles = new DataTable();

        public Inventory_Updates_KB_Class()
        {
            Name = "Inventory_Updates_KB_Panel";
            Select_Label.Text = "Select KB Article";
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "WU_Sys";
        }

        protected override void Load_Data()
        {
            WU_SysTableAdapter.Fill_Update_List(Articles, true);
            Set_Selection(Articles.Rows.Cast<DataRow>().Select(Row => Row[0].ToString()));
        }

        /// <summary>
        /// With no article chosen the grid stays empty ("" would match every update without one).
        /// </summary>
        protected override void Show_Selection()
        {
            if (Select_ComboBox.SelectedIndex < 0)
            {
                Asset_Dataset.WU_Sys.Clear();
                return;
            }
            WU_SysTableAdapter.FillBy_KBArticles(Asset_Dataset.WU_Sys, Select_ComboBox.Text);
        }

        protected override void Keep_Layout()
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_WU_KB_DataGridView);
        }
    }
}
