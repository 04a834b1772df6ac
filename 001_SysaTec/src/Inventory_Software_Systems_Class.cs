/*
 * Shows software inventory rows from a SQL database for one software title. The three radio
 * buttons choose products, updates or system components. A change of choice refills the
 * Distinct_Software table that feeds the title combo box; Get_Selected_Software then fills the
 * matching per-title table and points the grid at its binding source. Every SQL step is gated on
 * the shared SQL_Data_OK flag, and deletes run directly on the shared connection cn. Mouse-down on
 * the grid either records the row's system for the borrowed context menu or starts an inventory
 * action.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using SysaTec.My;
using SysaTec.My.Resources;
using static SysaTec.Module1;

namespace SysaTec;

public partial class Inventory_Software_Systems_Class : UserControl
{
    /// <summary>
    /// Load is hooked before InitializeComponent, so the handler is attached before any control
    /// exists.
    /// </summary>
    public Inventory_Software_Systems_Class() : base()
    {
        Load += new EventHandler(Inventory_Systems_Load);

        // This call is required by the Windows Form Designer.
        InitializeComponent();
        // Header resizing is disabled so the header row stays at 40 pixels, because the Excel
        // button is sized to fit inside the top-left header cell. With a 40-pixel header, the
        // button is 37 pixels high.
        The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
        The_DataGridView.ColumnHeadersHeight = 40;
        var export_ToolTip = new ToolTip();
        export_ToolTip.IsBalloon = true;
        export_ToolTip.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
        Excel_Button.Top = (The_DataGridView.Top + 2);
        Excel_Button.Left = (The_DataGridView.Left + 2);
        Excel_Button.Height = (The_DataGridView.TopLeftHeaderCell.Size.Height - 3);
        Excel_Button.Width = (The_DataGridView.TopLeftHeaderCell.Size.Width - 3);
    }

    /// <summary>
    /// The context menu comes from the Systems panel of another form, so its actions work on
    /// whatever system the right-click branch of the mouse-down handler stored in SystemName_Gbl.
    /// </summary>
    private void Inventory_Systems_Load(object sender, EventArgs e)
    {
        Status_Label.Text = "";
        var toolTip_Refresh = new ToolTip();
        toolTip_Refresh.SetToolTip(Refresh_Button, "Refresh from SQL");

        var toolTip_XL = new ToolTip();
        toolTip_XL.SetToolTip(Excel_Button, "Export to Excel");


        var toolTip_Delete = new ToolTip();
        toolTip_Delete.SetToolTip(Delete_Button, "Delete from SQL . . .");

        The_DataGridView.ContextMenuStrip = MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu;
    }

    /// <summary>
    /// The combo box text is the filter for FillBy_DisplayName. The grid is rebound to the binding
    /// source of whichever table was filled. If no radio button is checked, the grid keeps its
    /// current source and is only repainted. Any exception is swallowed, so the grid keeps the rows
    /// it had before.
    /// </summary>
    public void Get_Selected_Software()
    {
        if (SQL_Data_OK)
        {
            try
            {
                if (Software_Updates_RadioButton1.Checked == true)
                {
                    SW_Updates_1TableAdapter.FillBy_DisplayName(Asset_Dataset.SW_Updates_1, Inventory_Select_SW_ComboBox.Text);
                    The_DataGridView.DataSource = SWUpdates1BindingSource;
                }
                else if (Software_Products_RadioButton1.Checked == true)
                {
                    SW_Installations_1TableAdapter.FillBy_DisplayName(Asset_Dataset.SW_Installations_1, Inventory_Select_SW_ComboBox.Text);
                    The_DataGridView.DataSource = SWInstallations1BindingSource;
                }
                else if (Software_SystemComponents_RadioButton1.Checked == true)
                {
                    SW_Sys_Installations_1TableAdapter.FillBy_DisplayName(Asset_Dataset.SW_Sys_Installations_1, Inventory_Select_SW_ComboBox.Text);
                    The_DataGridView.DataSource = SWSysInstallations1BindingSource;
                }

                The_DataGridView.Refresh();
            }
            catch (Exception ex)
            {
            }
        }
        else
        {
            Status_Label.Text = "SQL DB not found. Or no access";
        }
    }

    /// <summary>
    /// Both combo handlers query only while the combo is visible, so binding changes made while the
    /// control is hidden cause no SQL round trip.
    /// </summary>
    private void Inventory_Select_SW_ComboBox_VisibilityChanged(object sender, EventArgs e)
    {
        if (Inventory_Select_SW_ComboBox.Visible == true)
        {
            Get_Selected_Software();
        }
    }

    private void Inventory_Select_SW_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
    {
        if (Inventory_Select_SW_ComboBox.Visible == true)
        {
            Get_Selected_Software();
        }
    }

    /// <summary>
    /// Refills the title list for the checked radio button, then reloads the grid. The flag pairs
    /// passed to Fill follow the same IsSystemComponent/IsUpdate pairs that Delete_Button_Click
    /// uses for the same buttons: products 0,0; components 1,0; updates 0,1. A failure clears
    /// SQL_Data_OK. The following Get_Selected_Software call and every later gated call then only
    /// report the missing database.
    /// </summary>
    private void SW_Updates_Radiobuttons()
    {
        if (SQL_Data_OK)
        {
            try
            {
                if (Software_Products_RadioButton1.Checked)
                {
                    Distinct_SoftwareTableAdapter.Fill(Asset_Dataset.Distinct_Software, 0.ToString(), 0.ToString());
                }

                if (Software_SystemComponents_RadioButton1.Checked)
                {
                    Distinct_SoftwareTableAdapter.Fill(Asset_Dataset.Distinct_Software, 1.ToString(), 0.ToString());
                }

                if (Software_Updates_RadioButton1.Checked)
                {
                    Distinct_SoftwareTableAdapter.Fill(Asset_Dataset.Distinct_Software, 0.ToString(), 1.ToString());
                }
            }
            catch (Exception ex)
            {
                SQL_Data_OK = false;
            }

            Get_Selected_Software();
        }
        else
        {
            Status_Label.Text = "SQL DB not found. Or no access";
        }
    }

    /// <summary>
    /// Only the Updates and Products buttons have handlers. Choosing System Components still lands
    /// here, because the button that loses its check also raises CheckedChanged.
    /// </summary>
    private void Software_Updates_RadioButton1_CheckedChanged(object sender, EventArgs e)
    {
        if (Software_Updates_RadioButton1.Visible == true)
        {
            SW_Updates_Radiobuttons();
        }
    }

    private void Software_Products_RadioButton1_CheckedChanged(object sender, EventArgs e)
    {
        if (Software_Products_RadioButton1.Visible == true)
        {
            SW_Updates_Radiobuttons();
        }
    }

    /// <summary>
    /// Any column reorder writes the grid layout into User_Settings and marks the settings as
    /// changed.
    /// </summary>
    private void SW_Installations_1DataGridView1_ColumnDisplayIndexChanged(object sender, DataGridViewColumnEventArgs e)
    {
        Save_Data.Get_DatagridView_Status(The_DataGridView, ref User_Settings.Columns_SW_Installations_1DataGridView1);
        User_Settings.Changes = true;
    }

    private void Excel_Button_Click(object sender, EventArgs e)
    {
        Export_DatagridView_Excel(The_DataGridView);
    }

    /// <summary>
    /// The control is disabled and shows a wait cursor during the fill. The failure path restores
    /// both before showing the message.
    /// </summary>
    private void Refresh_Button_Click(object sender, EventArgs e)
    {
        try
        {
            this.Cursor = Cursors.WaitCursor;
            this.Enabled = false;
            Status_Label.Text = "Read Data";
            // Only SW_Installations_1 is reloaded here, whichever radio button is checked.
            SW_Installations_1TableAdapter.Fill(Asset_Dataset.SW_Installations_1);
            The_DataGridView.Refresh();
            The_DataGridView.Update();
            Status_Label.Text = "Data Read OK";
            this.Cursor = Cursors.Default;
            this.Enabled = true;
        }
        catch (Exception ex)
        {
            this.Cursor = Cursors.Default;
            this.Enabled = true;
            Interaction.MsgBox("SQL Transaction Rollback" + "\r\n" + ex.Message, MsgBoxStyle.Critical, "Error");
        }

        // Runs whether or not the reload succeeded, so the grid always re-queries the current
        // view.
        Get_Selected_Software();
    }

    /// <summary>
    /// This handler is wired to CellMouseDown. A click on a header gives a row index of -1, so the
    /// row lookup throws and the empty catch ignores it.
    /// </summary>
    private void the_DataGridView_CellContentClick(object sender, DataGridViewCellMouseEventArgs e)
    {
        if (e.Button == MouseButtons.Right)
        {
            try
            {
                The_DataGridView.CurrentCell = The_DataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex];
                The_DataGridView.Rows[e.RowIndex].Selected = true;
                The_DataGridView.Focus();
                // The stored system name is what the shared context menu acts on.
                SystemName_Gbl = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
            }
            catch (Exception ex)
            {
            }
        }

        if (e.Button == MouseButtons.Left)
        {
            try
            {
                int Column_Number = e.ColumnIndex;

                // A left click on the System Name link column starts an Inventory client action
                // for that row's system.
                if (Column_Number == The_DataGridView.Columns["SystemName"].Index)
                {
                    // A property cannot be passed by ref, so the label goes through a local and is
                    // written back afterwards.
                    var status_Label = Status_Label;
                    Clients.Initiate_Action(true, Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value), Clients.Client_Actions.Inventory, ref status_Label);
                    Status_Label = status_Label;
                }
                else if (Column_Number == The_DataGridView.Columns["MoreInfoUrl"].Index)
                {
                    // Open link in explorer
                    Module1.Open_Web_Link(The_DataGridView["MoreInfoUrl", e.RowIndex].Value);
                }
            }
            catch (Exception ex)
            {
            }
        }
    }

    /// <summary>
    /// Does nothing, with no message, when SQL_Data_OK is false. An empty title only produces a
    /// hint, and every delete first needs OK in the confirmation box.
    /// </summary>
    private void Delete_Button_Click(object sender, EventArgs e)
    {
        if (SQL_Data_OK)
        {
            if ((Inventory_Select_SW_ComboBox.Text ?? "") != (""))
            {
                if (Interaction.MsgBox("Delete software inventory for: " + Inventory_Select_SW_ComboBox.Text, MsgBoxStyle.OkCancel) == MsgBoxResult.Ok)
                {
                    Status_Label.Text = "Deleting Software inventory";
                    try
                    {
                        // The WHERE clause follows the same flag pairs as the title list. If no
                        // radio button is checked, every row with that DisplayName is removed.
                        var myCommand = new System.Data.SqlClient.SqlCommand("");
                        myCommand.Connection = cn;
                        if (Software_Products_RadioButton1.Checked == true)
                        {
                            myCommand.CommandText = "DELETE FROM Software WHERE (DisplayName=@DisplayName) AND (IsUpdate = '0') AND (IsSystemComponent='0')";
                        }
                        else if (Software_Updates_RadioButton1.Checked == true)
                        {
                            myCommand.CommandText = "DELETE FROM Software WHERE (DisplayName=@DisplayName) AND (IsUpdate = '1') AND (IsSystemComponent='0')";
                        }
                        else if (Software_SystemComponents_RadioButton1.Checked == true)
                        {
                            myCommand.CommandText = "DELETE FROM Software WHERE (DisplayName=@DisplayName) AND (IsUpdate = '0') AND (IsSystemComponent='1')";
                        }
                        else
                        {
                            myCommand.CommandText = "DELETE FROM Software WHERE (DisplayName=@DisplayName)";
                        }
                        // SelectedValue holds the DisplayName, because ValueMember is DisplayName.
                        // It is passed as a parameter, not joined into the SQL text.
                        myCommand.Parameters.AddWithValue("@DisplayName", Inventory_Select_SW_ComboBox.SelectedValue.ToString());
                        // The shared connection is opened only if it is not already open, and it
                        // is closed after success or failure.
                        if (cn.State != System.Data.ConnectionState.Open)
                            cn.Open();
                        myCommand.ExecuteNonQuery();
                        cn.Close();
                        Status_Label.Text = "Software inventory Deleted";
                        // Reloads the title list so the deleted title disappears, and the grid
                        // then re-queries.
                        SW_Updates_Radiobuttons();
                    }
                    catch (Exception ex)
                    {
                        Status_Label.Text = ex.Message;
                        cn.Close();
                    }
                }
            }
            else
            {
                Status_Label.Text = "Select Software title, then press \"Delete\" button";
            }
        }
    }

    /// <summary>
    /// Re-pins the Excel button to the top-left header cell on every paint, since the grid is
    /// anchored on all sides and its header cell size can change.
    /// </summary>
    private void The_DataGridView_Paint(object sender, PaintEventArgs e)
    {
        Excel_Button.Top = (The_DataGridView.Top + 2);
        Excel_Button.Left = (The_DataGridView.Left + 2);
        Excel_Button.Height = (The_DataGridView.TopLeftHeaderCell.Size.Height - 3);
        Excel_Button.Width = (The_DataGridView.TopLeftHeaderCell.Size.Width - 3);
    }
}
