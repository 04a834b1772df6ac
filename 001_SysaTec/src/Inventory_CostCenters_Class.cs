/*
 * Shows the cost centres as an editable grid without a selection list; it fills and saves the
 * panel's own dataset through the main window's adapters.
 */
namespace SysaTec
{
    /// <summary>
    /// The cost centres, edited in the grid and saved with the main window's TableAdapterManager,
    /// as the manufacturers are.
    /// </summary>
    public class Inventory_CostCenters_Class : Inventory_Grid_Class
    {
        /// <summary>
        /// Editing, adding and deleting are turned on here over the base class's read-only
        /// defaults, and the grid is bound to the CostCenters table.
        /// </summary>
        public Inventory_CostCenters_Class()
        {
            Name = "Inventory_CostCenters_Panel";
            Select_Label.Visible = false;
            Select_ComboBox.Visible = false;
            Save_Button.Visible = true;
            The_DataGridView.AllowUserToAddRows = true;
            The_DataGridView.AllowUserToDeleteRows = true;
            The_DataGridView.ReadOnly = false;
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "CostCenters";
        }

        /// <summary>
        /// Read_Data calls this with the new-row line switched off, and catches any failure.
        /// </summary>
        protected override void Load_Data()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.CostCentersTableAdapter.Fill(Asset_Dataset.CostCenters);
        }

        /// <summary>
        /// UpdateAll writes every changed table of the dataset. The base Save button runs Validate
        /// and EndEdit first, so the edit still open is included.
        /// </summary>
        protected override void Save()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.TableAdapterManager.UpdateAll(Asset_Dataset);
        }

        protected override void Keep_Layout()
        {
            // The base class calls this when a column is moved while the grid has the focus, and
            // marks the user settings as changed.
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_CostCentersDataGridView);
        }
    }
}
