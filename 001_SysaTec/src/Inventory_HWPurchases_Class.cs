/*
 * Shows the hardware purchases as an editable grid without a selection list; it fills and saves
 * the panel's own dataset through the main window's adapters.
 */
namespace SysaTec
{
    /// <summary>
    /// The hardware purchases, edited in the grid and saved with the main window's
    /// TableAdapterManager, as the manufacturers are.
    /// </summary>
    public class Inventory_HWPurchases_Class : Inventory_Grid_Class
    {
        public Inventory_HWPurchases_Class()
        {
            // The panel is named with a lower-case initial, unlike the other inventory panels.
            Name = "inventory_HWPurchases_Panel";
            Select_Label.Visible = false;
            Select_ComboBox.Visible = false;
            Save_Button.Visible = true;
            // Editing, adding and deleting are turned on here over the base class's read-only
            // defaults, and the grid is bound to the Purchases table.
            The_DataGridView.AllowUserToAddRows = true;
            The_DataGridView.AllowUserToDeleteRows = true;
            The_DataGridView.ReadOnly = false;
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "Purchases";
        }

        /// <summary>
        /// Read_Data calls this with the new-row line switched off, and catches any failure.
        /// </summary>
        protected override void Load_Data()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.PurchasesTableAdapter.Fill(Asset_Dataset.Purchases);
        }

        /// <summary>
        /// UpdateAll writes every changed table of the dataset, after the base Save button has run
        /// Validate and EndEdit.
        /// </summary>
        protected override void Save()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.TableAdapterManager.UpdateAll(Asset_Dataset);
        }

        protected override void Keep_Layout()
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_PurchasesDataGridView);
        }
    }
}
