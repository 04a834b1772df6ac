/*
 * Shows in the inherited grid the WU_Sys rows of Asset_Dataset that the adapter's FillBy_Missing
 * query returns, and keeps the grid's column layout in the user settings through the Keep_Layout
 * override.
 */
namespace SysaTec
{
    /// <summary>
    /// The updates that systems reported as not installed, system by system.
    /// </summary>
    public class Updates_Missing : Inventory_Grid_Class
    {
        internal Asset_DatasetTableAdapters.WU_SysTableAdapter WU_SysTableAdapter = new Asset_DatasetTableAdapters.WU_SysTableAdapter();

        public Updates_Missing()
        {
            Name = "Inventory_Updates_Missing_Panel";
            // This view offers no selection, so the base grid's selector is hidden.
            Select_Label.Visible = false;
            Select_ComboBox.Visible = false;
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "WU_Sys";
        }

        protected override void Load_Data()
        {
            WU_SysTableAdapter.FillBy_Missing(Asset_Dataset.WU_Sys);
        }

        protected override void Keep_Layout()
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_WU_Missing_DataGridView);
        }
    }
}
