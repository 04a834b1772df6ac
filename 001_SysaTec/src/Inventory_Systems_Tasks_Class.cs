/*
 * Lists the systems in a selection list and fills a read-only grid with the task actions recorded
 * for the chosen one. Refresh reloads the system names; a new choice refills the grid.
 */
using System.Linq;

namespace SysaTec
{
    /// <summary>
    /// Tasks per system: the items each task ran on the chosen system, with their results.
    /// </summary>
    public class Inventory_Systems_Tasks_Class : Inventory_Grid_Class
    {
        /// <summary>
        /// The panel holds its own adapter for this query, unlike the systems adapter it borrows
        /// from the main window.
        /// </summary>
        internal Asset_DatasetTableAdapters.Sys_TaskActionsTableAdapter Sys_TaskActionsTableAdapter = new Asset_DatasetTableAdapters.Sys_TaskActionsTableAdapter();

        public Inventory_Systems_Tasks_Class()
        {
            Name = "Inventory_Systems_Tasks_Panel";
            // The selection list and its label stay visible, and Save stays hidden, so the grid
            // remains read-only.
            Select_Label.Text = "Select System";
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "Sys_TaskActions";
        }

        protected override void Load_Data()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.SystemsTableAdapter.Fill(Asset_Dataset.Systems);
            // The names are sorted alphabetically. Set_Selection keeps the system chosen before if
            // it is still listed, or else picks the first one, and then shows its rows.
            Set_Selection(Asset_Dataset.Systems.Select(Row => Row["SystemName"].ToString()).OrderBy(Name => Name));
        }

        protected override void Show_Selection()
        {
            // The grid is filled by the system name as it reads in the selection list. With no
            // systems, the text is empty.
            Sys_TaskActionsTableAdapter.FillBy_SystemName(Asset_Dataset.Sys_TaskActions, Select_ComboBox.Text);
        }

        protected override void Keep_Layout()
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_Systems_TaskActions_DataGridView);
        }
    }
}
