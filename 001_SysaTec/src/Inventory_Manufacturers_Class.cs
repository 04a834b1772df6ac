/*
 * Edits the Manufacturers table through a grid and bound text boxes that share one BindingSource
 * over Asset_Dataset. Load fills the table with a table adapter taken from SOLMEREN_Deploy_Form.
 * The Find box and its two buttons search the grid through Module1.Gridview_Find and enable or
 * disable each other. Save pushes pending edits into the DataSet and then calls that form's
 * TableAdapterManager.UpdateAll. Refresh fills the table again, turning the grid's new-row line
 * off during the fill as Load does.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using SysaTec.My;
using SysaTec.My.Resources;

namespace SysaTec
{
    public partial class Inventory_Manufacturers_Class
    {
        /// <summary>
        /// Load is attached before InitializeComponent, so the handler is in place before the
        /// control can be shown.
        /// </summary>
        public Inventory_Manufacturers_Class()
        {
            Load += Inventory_Systems_Load;

            // Dieser Aufruf ist für den Designer erforderlich.
            InitializeComponent();

            // Das Standardheight der Column Headers ist 40
            The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            // The header height is fixed at 40 with resizing disabled, so the top-left header cell
            // that sizes the Excel button keeps a known height.
            The_DataGridView.ColumnHeadersHeight = 40;
            var ToolTip1 = new ToolTip();
            ToolTip1.IsBalloon = true;
            ToolTip1.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
            // The button sits 2 px inside the grid's top-left corner and is 3 px smaller than the
            // header cell. With a 40 px header the button is 37 px high. Checked arithmetic throws
            // OverflowException instead of wrapping.
            Excel_Button.Top = checked(The_DataGridView.Top + 2);
            Excel_Button.Left = checked(The_DataGridView.Left + 2);
            Excel_Button.Height = checked(The_DataGridView.TopLeftHeaderCell.Size.Height - 3);
            Excel_Button.Width = checked(The_DataGridView.TopLeftHeaderCell.Size.Width - 3);
        }

        /// <summary>
        /// When SQL_Data_OK is false, only the status text is set, and the Manufacturers table
        /// stays empty.
        /// </summary>
        private void Inventory_Systems_Load(object sender, EventArgs e)
        {
            Status_Label.Text = "";
            if (Module1.SQL_Data_OK == true)
            {
                // The control stays disabled with the wait cursor until the fill returns or throws.
                Cursor = Cursors.WaitCursor;
                Enabled = false;
                try
                {
                    // This replaces the adapter created in InitializeComponent, so Load and
                    // refresh both fill through the same adapter object as SOLMEREN_Deploy_Form.
                    ManufacturersTableAdapter = MyProject.Forms.SOLMEREN_Deploy_Form.ManufacturersTableAdapter;
                    // Mono's DataGridView puts each row the Fill adds after its new-row line, which
                    // then hides the rows and adds an empty one; the line is off during the Fill.
                    The_DataGridView.AllowUserToAddRows = false;
                    // ClearBeforeFill is set to true in the designer, so each fill replaces the
                    // table's rows instead of appending to them.
                    ManufacturersTableAdapter.Fill(Asset_Dataset.Manufacturers);
                    The_DataGridView.AllowUserToAddRows = true;
                    The_DataGridView.Refresh();
                    The_DataGridView.Update();
                }
                finally
                {
                    Cursor = Cursors.Default;
                    Enabled = true;
                }
            }
            else
            {
                Status_Label.Text = "SQL DB not found. Or no access";
            }
        }

        /// <summary>
        /// Reordering a column stores the grid's column layout in
        /// User_Settings.Columns_ManufacturersDataGridView and marks the settings as changed.
        /// </summary>
        private void ManufacturersDataGridView_ColumnDisplayIndexChanged(object sender, DataGridViewColumnEventArgs e)
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_ManufacturersDataGridView);
            Module1.User_Settings.Changes = true;
        }

        private void Manufacturers_Find_ToolStripTextBox_TextChanged(object sender, EventArgs e)
        {
            // A fresh search starts from index 0. On a hit only Next is enabled. On a miss both
            // buttons are disabled, and the box turns pink unless its trimmed text is empty.
            if (Module1.Gridview_Find(The_DataGridView, Find_Manufacturers_ToolStripTextBox, 0, true) == true)
            {
                Find_Next_Manufacturers_ToolStripButton.Enabled = true;
                Find_Prev_Manufacturers_ToolStripButton.Enabled = false;
            }
            else
            {
                if (Find_Manufacturers_ToolStripTextBox.Text.Trim() == Conversions.ToString(""))
                {
                    Find_Manufacturers_ToolStripTextBox.BackColor = Color.White;
                }
                else
                {
                    Find_Manufacturers_ToolStripTextBox.BackColor = Color.LightPink;
                }

                Find_Next_Manufacturers_ToolStripButton.Enabled = false;
                Find_Prev_Manufacturers_ToolStripButton.Enabled = false;
            }
        }

        private void Find_Next_Manufacturers_ToolStripButton_Click_1(object sender, EventArgs e)
        {
            // The start index is the grid's Tag minus one, computed with late-bound object
            // arithmetic and converted to int. Tag must hold a value that converts to a number.
            if (Module1.Gridview_Find(The_DataGridView, Find_Manufacturers_ToolStripTextBox, Conversions.ToInteger(Operators.SubtractObject(The_DataGridView.Tag, 1)), false) == true)
            {
                Find_Next_Manufacturers_ToolStripButton.Enabled = true;
                Find_Prev_Manufacturers_ToolStripButton.Enabled = true;
            }
            else
            {
                Find_Next_Manufacturers_ToolStripButton.Enabled = true;
                Find_Prev_Manufacturers_ToolStripButton.Enabled = false;
            }
        }

        private void Find_Prev_Manufacturers_ToolStripButton_Click_1(object sender, EventArgs e)
        {
            // This mirrors the handler above: it starts from Tag plus one with the last argument
            // true. Whichever way a miss happens, the opposite button stays enabled.
            if (Module1.Gridview_Find(The_DataGridView, Find_Manufacturers_ToolStripTextBox, Conversions.ToInteger(Operators.AddObject(The_DataGridView.Tag, 1)), true) == true)
            {
                Find_Next_Manufacturers_ToolStripButton.Enabled = true;
                Find_Prev_Manufacturers_ToolStripButton.Enabled = true;
            }
            else
            {
                Find_Next_Manufacturers_ToolStripButton.Enabled = false;
                Find_Prev_Manufacturers_ToolStripButton.Enabled = true;
            }
        }

        private void toolStripButton39_Click(object sender, EventArgs e)
        {
            if (Module1.SQL_Data_OK == true)
            {
                try
                {
                    // Validate and EndEdit push the pending text box edit and the current row into
                    // the DataSet first. Without them UpdateAll would miss the row being edited.
                    // Mono's Validate does nothing, so the focused box and the grid's cell being
                    // edited write their values themselves. Mono's DataView reports a row from
                    // Add new as added once more when EndEdit commits it, and the grid showed an
                    // empty row for it; the reset shows the list's rows again.
                    Validate();
                    // Only the bindings of the active control are written. When there is no active
                    // control, the control's own bindings are written instead.
                    foreach (Binding Typed in (ActiveControl ?? this).DataBindings) Typed.WriteValue();
                    The_DataGridView.EndEdit();
                    ManufacturersBindingSource.EndEdit();
                    // ResetBindings(false) refreshes the list's items without re-reading the
                    // schema.
                    ManufacturersBindingSource.ResetBindings(false);
                    // UpdateAll runs only after all the edit-commit steps above. If it throws, the
                    // status text is not changed and the error goes to the message box below.
                    MyProject.Forms.SOLMEREN_Deploy_Form.TableAdapterManager.UpdateAll(Asset_Dataset);
                    Status_Label.Text = "Data Saved";
                }
                catch (Exception ex)
                {
                    Interaction.MsgBox("SQL Transaction Rollback" + "\r\n" + ex.Message, Constants.vbCritical, "Error");
                }
            }
        }

        private void ToolStripButton37_Click_1(object sender, EventArgs e)
        {
            Module1.Export_DatagridView_Excel(The_DataGridView);
        }

        /// <summary>
        /// This follows the same sequence as Load, but it also reports progress in Status_Label. On
        /// failure, the catch restores the new-row line, the cursor and Enabled before showing the
        /// error.
        /// </summary>
        private void toolStripButton9_Click(object sender, EventArgs e)
        {
            if (Module1.SQL_Data_OK == true)
            {
                try
                {
                    Cursor = Cursors.WaitCursor;
                    Enabled = false;
                    Status_Label.Text = "";
                    Status_Label.Text = "Read Data";
                    The_DataGridView.AllowUserToAddRows = false;
                    ManufacturersTableAdapter.Fill(Asset_Dataset.Manufacturers);
                    The_DataGridView.AllowUserToAddRows = true;
                    The_DataGridView.Refresh();
                    The_DataGridView.Update();
                    Status_Label.Text = "Data Read OK";
                    Cursor = Cursors.Default;
                    Enabled = true;
                }
                catch (Exception ex)
                {
                    The_DataGridView.AllowUserToAddRows = true;
                    Cursor = Cursors.Default;
                    Enabled = true;
                    Interaction.MsgBox("SQL Transaction Rollback" + "\r\n" + ex.Message, Constants.vbCritical, "Error");
                }
            }
        }

        /// <summary>
        /// The Excel button is placed again on every paint, so it follows the grid's top-left
        /// header cell when the grid moves or resizes.
        /// </summary>
        private void the_DataGridView_Paint(object sender, PaintEventArgs e)
        {
            Excel_Button.Top = checked(The_DataGridView.Top + 2);
            Excel_Button.Left = checked(The_DataGridView.Left + 2);
            Excel_Button.Height = checked(The_DataGridView.TopLeftHeaderCell.Size.Height - 3);
            Excel_Button.Width = checked(The_DataGridView.TopLeftHeaderCell.Size.Width - 3);
        }
    }
}
