/*
 * Runs the inventory view of systems: a grid, a navigator, text boxes and combo boxes, all bound
 * through SystemsBindingSource to the tables of Asset_Dataset. On load it takes the table adapters
 * of the main deploy form and fills the lookup, affinity and Systems tables. The toolbar searches
 * the grid through Module1.Gridview_Find, reloads every table, and saves edits through
 * TableAdapterManager. Clicks on system or user names open more detail through
 * Clients.Initiate_Action. Module1.SQL_Data_OK gates both load and save, and a failed load clears
 * it, so saving stays off until it is set again.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System.Drawing;
using SysaTec.Asset_DatasetTableAdapters;
using System.Runtime.CompilerServices;

namespace SysaTec {
    public partial class Inventory_Systems_Class
    {

        private void Inventory_Systems_Load(object sender, EventArgs e)
        {
            // SQL ADAPTER ----------------------------------------------
            Status_Label.Text = "";
            // Emptying the find box here runs its TextChanged handler, which starts the box white
            // with both find buttons off.
            Systems_Find_ToolStripTextBox.Text = "";

            // The grid's right-click menu belongs to the main form's systems panel; the
            // right-click handler below sets Module1.SystemName_Gbl before that menu opens.
            The_DataGridView.ContextMenuStrip = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu;

            if (Module1.SQL_Data_OK == true)
            {
                // The control is disabled and shows a wait cursor while the Fill calls block; both
                // are restored after the try, whether it succeeded or not, because the catch
                // swallows the error.
                Cursor = Cursors.WaitCursor;
                Enabled = false;

                try
                {
                    // These property setters replace the adapters created in InitializeComponent
                    // with the main form's instances, so the Fill calls below and those in
                    // SQL_Refresh use the main form's adapters.
                    CostCentersTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.CostCentersTableAdapter;
                    PurchasesTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.PurchasesTableAdapter;
                    ManufacturersTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.ManufacturersTableAdapter;
                    Systems_UsersTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_UsersTableAdapter;
                    SystemsTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.SystemsTableAdapter;

                    // Lookup and affinity tables are filled before Systems, the table that the
                    // grid, navigator, text boxes and combo box selections follow.
                    CostCentersTableAdapter.Fill(Asset_Dataset.CostCenters);
                    PurchasesTableAdapter.Fill(Asset_Dataset.Purchases);
                    ManufacturersTableAdapter.Fill(Asset_Dataset.Manufacturers);
                    Systems_UsersTableAdapter.Fill(Asset_Dataset.Systems_Users);
                    SystemsTableAdapter.Fill(Asset_Dataset.Systems);
                    The_DataGridView.Refresh();
                    The_DataGridView.Update();
                }
                catch (Exception)
                {
                    // Clearing the flag also makes the save button do nothing for the rest of the
                    // session unless other code sets the flag again.
                    Module1.SQL_Data_OK = false;
                    Status_Label.Text = "SQL DB not found. Or no access";
                }

                Cursor = Cursors.Default;
                Enabled = true;
            }
            else
            {
                Status_Label.Text = "SQL DB not found. Or no access";
            }
        }

        /// <summary>
        /// Handles clicks on Excel_Button, the button placed over the grid's top-left header cell,
        /// and passes the whole grid to the export routine.
        /// </summary>
        private void ToolStripButton11_Click(object sender, EventArgs e)
        {
            // SHOW THE GRID AS EXCEL IF INSTALLED
            Module1.Export_DatagridView_Excel(The_DataGridView);
        }

        /// <summary>
        /// Any column drag rewrites the stored column layout in the user settings, passed by ref,
        /// and marks the settings as changed.
        /// </summary>
        private void SystemsDataGridView_ColumnDisplayIndexChanged(object sender, DataGridViewColumnEventArgs e)
        {
            // KEEP TRACK OF THE USERS LAYOUT CHANGE
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_SystemsDatagridview);  // SYSU user settings
            Module1.User_Settings.Changes = true;
        }

        private void User_Afinity_Add_Button_Click(object sender, EventArgs e)
        {
            // User Affinity button Click
            var TheStatus_Label = new Label();
            // Acts on the system named in SystemNameTextBox, which follows the current Systems
            // row. A throwaway label takes the status text, so nothing is shown on this control.
            Clients.Initiate_Action(true, SystemNameTextBox.Text, Clients.Client_Actions.Toggle_Affinity, ref TheStatus_Label);
        }

        /// <summary>
        /// Every row is rescanned on each RowsAdded event, not only the new ones. Codes 1 to 4 are
        /// compared as text and mapped to four icons; any other code leaves the image cell as it
        /// was.
        /// </summary>
        private void Affinity_User_DataGridView_RowsAdded(object sender, DataGridViewRowsAddedEventArgs e)
        {
            // Get the user icon by affinity code
            foreach (DataGridViewRow Row in Affinity_User_DataGridView.Rows)
            {
                object theCode = Row.Cells["AffinityCode"].Value;
                if (Operators.ConditionalCompareObjectEqual(theCode, "1", true))
                {
                    Row.Cells["Iconx"].Value = SysaTec.My.Resources.Resources.User_Green;
                }
                else if (Operators.ConditionalCompareObjectEqual(theCode, "2", true))
                {
                    Row.Cells["Iconx"].Value = SysaTec.My.Resources.Resources.User_Yelow;
                }
                else if (Operators.ConditionalCompareObjectEqual(theCode, "3", true))
                {
                    Row.Cells["Iconx"].Value = SysaTec.My.Resources.Resources.User_Pink;
                }
                else if (Operators.ConditionalCompareObjectEqual(theCode, "4", true))
                {
                    Row.Cells["Iconx"].Value = SysaTec.My.Resources.Resources.User_Gray;
                }
            }
        }

        /// <summary>
        /// A new search always starts from row 0, going forward. Only Next is enabled after a hit,
        /// because nothing lies before the first match.
        /// </summary>
        private void Systems_Find_ToolStripTextBox_TextChanged(object sender, EventArgs e)
        {
            // Find and select in the datagridview
            if (Module1.Gridview_Find(The_DataGridView, Systems_Find_ToolStripTextBox, 0, true))
            {
                Find_Next_System_ToolStripButton.Enabled = true;
                Find_Prev_System_ToolStripButton.Enabled = false;
            }
            else
            {
                // An empty or all-blank box is treated as no search and stays white; text with no
                // match turns the box pink.
                if (Operators.CompareString(Systems_Find_ToolStripTextBox.Text.Trim(), "", true) == 0) // empty string?
                {
                    Systems_Find_ToolStripTextBox.BackColor = Color.White;
                }
                else
                {
                    Systems_Find_ToolStripTextBox.BackColor = Color.LightPink;
                }
                Find_Next_System_ToolStripButton.Enabled = false;
                Find_Prev_System_ToolStripButton.Enabled = false;
            }
        }

        /// <summary>
        /// Continues from The_DataGridView.Tag, read as an integer row index, searching from one
        /// row below it in the direction given by false.
        /// </summary>
        private void Find_Next_System_ToolStripButton_Click_1(object sender, EventArgs e)
        {
            // Find and select in the datagridview
            if (Module1.Gridview_Find(The_DataGridView, Systems_Find_ToolStripTextBox, Conversions.ToInteger(Operators.SubtractObject(The_DataGridView.Tag, 1)), false))
            {
                Find_Next_System_ToolStripButton.Enabled = true;
                Find_Prev_System_ToolStripButton.Enabled = true;
            }
            else
            {
                Find_Next_System_ToolStripButton.Enabled = true;
                Find_Prev_System_ToolStripButton.Enabled = false;
            }
        }

        /// <summary>
        /// Counterpart of the handler above, searching from one row past The_DataGridView.Tag in
        /// the direction given by true.
        /// </summary>
        private void Find_Prev_System_ToolStripButton_Click_1(object sender, EventArgs e)
        {
            // Find and select in the datagridview
            if (Module1.Gridview_Find(The_DataGridView, Systems_Find_ToolStripTextBox, Conversions.ToInteger(Operators.AddObject(The_DataGridView.Tag, 1)), true))
            {
                Find_Next_System_ToolStripButton.Enabled = true;
                Find_Prev_System_ToolStripButton.Enabled = true;
            }
            else
            {
                Find_Next_System_ToolStripButton.Enabled = false;
                Find_Prev_System_ToolStripButton.Enabled = true;
            }
        }

        /// <summary>
        /// Reloads only the Systems_Users table behind the affinity grid; the status text stays at
        /// "Data Read".
        /// </summary>
        public void SQL_Affinity_Refresh()
        {
            Status_Label.Text = "Data Read";
            Systems_UsersTableAdapter.Fill(Asset_Dataset.Systems_Users);   // System and User Afinity;
            The_DataGridView.Refresh();
            The_DataGridView.Update();
        }

        /// <summary>
        /// This method has no try/catch, so if a Fill throws, the exception goes to the caller and
        /// the label keeps "Data Read" instead of "Data Read OK".
        /// </summary>
        public void SQL_Refresh()
        {
            Status_Label.Text = "Data Read";
            CostCentersTableAdapter.Fill(Asset_Dataset.CostCenters);
            PurchasesTableAdapter.Fill(Asset_Dataset.Purchases);

            ManufacturersTableAdapter.Fill(Asset_Dataset.Manufacturers);
            Systems_UsersTableAdapter.Fill(Asset_Dataset.Systems_Users);
            SystemsTableAdapter.Fill(Asset_Dataset.Systems);

            Status_Label.Text = "Data Read OK";
            The_DataGridView.Refresh();
            The_DataGridView.Update();
        }

        private void ToolStrip_Refresh_Button_Click(object sender, EventArgs e)
        {
            SQL_Refresh();
            // Clearing the search after the reload resets the box colour and turns both find
            // buttons off through TextChanged.
            Systems_Find_ToolStripTextBox.Text = "";
        }

        private void ToolStripButton27_Click(object sender, EventArgs e)
        {
            // <<<< SAVE THE DATA TO SQL >>>>>>
            if (Module1.SQL_Data_OK == true)
            {
                try
                {
                    // Validate pushes a pending edit from the focused text box, and EndEdit
                    // commits the current row to the DataTable. Without both, the last edit would
                    // be missing from UpdateAll. Mono's Validate does nothing, so the focused box
                    // writes its value itself.
                    Validate();
                    // When no child control has focus, the bindings of the user control itself are
                    // written instead.
                    foreach (Binding Typed in (ActiveControl ?? this).DataBindings) Typed.WriteValue();
                    SystemsBindingSource.EndEdit();
                    // UpdateAll sends inserts, then updates, then deletes, for each table whose
                    // adapter the manager holds.
                    TableAdapterManager.UpdateAll(Asset_Dataset);
                    Status_Label.Text = "Data Saved";
                }
                catch (Exception ex)
                {
                    // The failure is shown in a message box, and the status label keeps its
                    // earlier text.
                    Interaction.MsgBox("SQL Transaction Rollback" + "\r\n" + ex.Message, MsgBoxStyle.Critical, "Error");
                }
            }
        }

        /// <summary>
        /// Handles CellMouseDown, not only content clicks. A press on a header has row or column
        /// index -1, so the indexing throws and the empty catch ignores it.
        /// </summary>
        private void the_DataGridView_CellContentClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // MOUSE RIGHR CLICK - SELECT
            if (e.Button == MouseButtons.Right)
            {
                try
                {
                    // Select the row with right click
                    The_DataGridView.CurrentCell = The_DataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex];
                    The_DataGridView.Rows[e.RowIndex].Selected = true;
                    The_DataGridView.Focus();
                    // Stores the system name of the pressed row for the grid's context menu
                    // actions.
                    Module1.SystemName_Gbl = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
                }
                catch (Exception)
                {
                }
            }


            // MOUSE LEFT CLICK
            if (e.Button == MouseButtons.Left)
            {
                int ColumnNumber;

                try
                {
                    // Left presee on SystemName or some icons to up load more info
                    ColumnNumber = e.ColumnIndex;
                    // The SystemName test comes first, so a press on that column never reaches the
                    // MoreInfoUrl lookup.
                    if (ColumnNumber == The_DataGridView.Columns["SystemName"].Index) // Left pressed on SystemName to get more infomrtion
                    {
                        bool IsSystem = true;
                        string SystemName = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
                        int Panel = (int)Clients.Client_Actions.Inventory;
                        var withBlock = Status_Label;
                        // Status_Label goes in by ref through a local and is assigned back,
                        // because a property cannot be passed by ref.
                        Clients.Initiate_Action(IsSystem, SystemName, (Clients.Client_Actions)Panel, ref withBlock);
                        Status_Label = withBlock;
                    }
                    else if (ColumnNumber == The_DataGridView.Columns["MoreInfoUrl"].Index) // Left pressed on MoreInfoUrl column
                    {
                        Module1.Open_Web_Link(The_DataGridView["MoreInfoUrl", e.RowIndex].Value);
                    }
                }
                catch (Exception)
                {
                }
            }
        }

        private void Affinity_User_DataGridView_CellContentClick(object sender, DataGridViewCellMouseEventArgs e)
        {


            // MOUSE LEFT CLICK
            if (e.Button == MouseButtons.Left)
            {
                try
                {
                    // Left presee on UserName column to up load more info

                    if (e.ColumnIndex == Affinity_User_DataGridView.Columns["UserNameColumn"].Index) // Left pressed on UserName to get more information info
                    {
                        // IsSystem false tells Initiate_Action that the name is a user, not a
                        // system.
                        bool IsSystem = false;
                        string UserName = Conversions.ToString(Affinity_User_DataGridView["UserNameColumn", e.RowIndex].Value);
                        int Panel = (int)Clients.Client_Actions.Inventory;
                        var withBlock = Status_Label;
                        Clients.Initiate_Action(IsSystem, UserName, (Clients.Client_Actions)Panel, ref withBlock);
                        Status_Label = withBlock;
                    }
                    
                }
                catch (Exception)
                {

                }
            }
        }

        /// <summary>
        /// Repeats the constructor's placement on every paint, keeping the Excel button inside the
        /// top-left header cell. At the designed sizes, with 62 px row headers, 40 px column
        /// headers and the grid at (0, 147), the button sits at (2, 149) and measures 59 by 37.
        /// </summary>
        private void The_DataGridView_Paint(object sender, PaintEventArgs e)
        {
            // om bladen te wisselen of goed de buttons te laten vallen op de goeie plek
            Excel_Button.Top = The_DataGridView.Top + 2;       // Excel button 
            Excel_Button.Left = The_DataGridView.Left + 2;     // Excel
            Excel_Button.Height = The_DataGridView.TopLeftHeaderCell.Size.Height - 3;
            Excel_Button.Width = The_DataGridView.TopLeftHeaderCell.Size.Width - 3;
        }
    }
}
