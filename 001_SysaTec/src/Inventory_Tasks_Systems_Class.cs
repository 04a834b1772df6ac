/*
 * Shows the task action records for the task picked in the combo box, read from SQL through table
 * adapters into Asset_Dataset and bound to the grid. Load fills the task list when
 * Module1.SQL_Data_OK is set. A change of selection or visibility then calls
 * Get_Selected_Tasks_Systems to fill Sys_TaskActions by task name. Grid clicks open an inventory
 * action, a task form or log files for the clicked row. Refresh and Delete reuse the Tasks adapter
 * that Load takes from the main form, and the Excel button is kept over the grid's top-left header
 * cell.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;

namespace SysaTec
{
    public partial class Inventory_Tasks_Systems_Class
    {
        private IContainer components;

        /// <summary>
        /// Load is subscribed before InitializeComponent. The header height is fixed at 40 with
        /// resizing off, so the Excel button sized from the top-left header cell stays predictable.
        /// With a 51-wide row header, the button becomes 48 by 37 and sits 2 pixels inside the
        /// grid's corner. The checked arithmetic throws on overflow.
        /// </summary>
        public Inventory_Tasks_Systems_Class()
        {
            Load += Inventory_Tasks_Systems_Load;
            InitializeComponent();
            The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            The_DataGridView.ColumnHeadersHeight = 40;
            var Button_ToolTip = new ToolTip();
            Button_ToolTip.IsBalloon = true;
            Button_ToolTip.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
            Excel_Button.Top = checked(The_DataGridView.Top + 2);
            Excel_Button.Left = checked(The_DataGridView.Left + 2);
            Excel_Button.Height = checked(The_DataGridView.TopLeftHeaderCell.Size.Height - 3);
            Excel_Button.Width = checked(The_DataGridView.TopLeftHeaderCell.Size.Width - 3);
        }

        private void Inventory_Tasks_Systems_Load(object sender, EventArgs e)
        {
            Status_Label.Text = "";
            var Refresh_ToolTip = new ToolTip();
            var Excel_Button_ToolTip = new ToolTip();
            var Delete_ToolTip = new ToolTip();
            Refresh_ToolTip.SetToolTip(Refresh_Button, "Refresh from SQL");
            Excel_Button_ToolTip.SetToolTip(Excel_Button, "Export to Excel");
            Delete_ToolTip.SetToolTip(Delete_Button, "Delete from SQL . . .");
            // Borrows the context menu of the main form's systems panel. The right-click branch of
            // the cell handler below stores the row's system name in Module1.SystemName_Gbl.
            The_DataGridView.ContextMenuStrip = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu;
            // Both duration columns get a time format and centred text. The format only changes
            // the display when the bound values accept format strings.
            The_DataGridView.Columns["DurationTime"].DefaultCellStyle.Format = "HH:mm.ss";
            The_DataGridView.Columns["TaskDurationTime"].DefaultCellStyle.Format = "HH:mm.ss";
            The_DataGridView.Columns["DurationTime"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            The_DataGridView.Columns["TaskDurationTime"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            // Without SQL access nothing is loaded and only the status text reports it. The
            // finally block re-enables the control even if Fill throws, and the exception then
            // leaves the Load handler.
            if (Module1.SQL_Data_OK)
            {
                Cursor = Cursors.WaitCursor;
                Enabled = false;
                try
                {
                    // Replaces the designer-created adapter with the main form's one, so later
                    // Refresh and Delete calls use that adapter too. When SQL is unavailable at
                    // load, this swap never happens.
                    TasksTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.TasksTableAdapter;
                    TasksTableAdapter.Fill(Asset_Dataset.Tasks);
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
        /// Fills Sys_TaskActions with the rows for the combo box's current text. The designer sets
        /// ClearBeforeFill, so earlier rows are dropped. Any exception is swallowed, leaving the
        /// grid as it was.
        /// </summary>
        public void Get_Selected_Tasks_Systems()
        {
            if (Module1.SQL_Data_OK)
            {
                try
                {
                    Sys_TaskActionsTableAdapter1.FillBy_TaskName(Asset_Dataset.Sys_TaskActions, Tasks_Systems_ComboBox.Text);
                    The_DataGridView.Refresh();
                }
                catch (Exception ex)
                {
                }
            }
        }

        /// <summary>
        /// Wired to SelectedIndexChanged. It reloads only while the combo box is visible, so data
        /// binding changes on a hidden control run no queries.
        /// </summary>
        private void Tasks_Systems_ComboBox_SelectedIndexChanged_1(object sender, EventArgs e)
        {
            if (Tasks_Systems_ComboBox.Visible)
            {
                Get_Selected_Tasks_Systems();
            }
        }

        /// <summary>
        /// Wired to VisibleChanged despite its name. When the control becomes visible it reloads
        /// the rows for whatever task is already selected.
        /// </summary>
        private void Tasks_Systems_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (Tasks_Systems_ComboBox.Visible)
            {
                Get_Selected_Tasks_Systems();
            }
        }

        /// <summary>
        /// Records the new column order in the user settings and flags them as changed so they can
        /// be saved.
        /// </summary>
        private void TaskActions_Systems_DataGridView_ColumnDisplayIndexChanged(object sender, DataGridViewColumnEventArgs e)
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_TaskActions_Systems_DataGridView);
            Module1.User_Settings.Changes = true;
        }

        private void Excel_Button_Click(object sender, EventArgs e)
        {
            Module1.Export_DatagridView_Excel(The_DataGridView);
        }

        /// <summary>
        /// Errors from Get_Selected_Tasks_Systems are swallowed inside it, so this catch sees only
        /// failures of the Tasks fill. In that case the status text stays "Read Data".
        /// </summary>
        private void Refresh_Button_Click(object sender, EventArgs e)
        {
            try
            {
                Cursor = Cursors.WaitCursor;
                Enabled = false;
                Status_Label.Text = "Read Data";
                TasksTableAdapter.Fill(Asset_Dataset.Tasks);
                Get_Selected_Tasks_Systems();
                Status_Label.Text = "Data Read OK";
                Cursor = Cursors.Default;
                Enabled = true;
            }
            catch (Exception ex)
            {
                Microsoft.VisualBasic.Interaction.MsgBox("SQL Transaction Rollback" + Constants.vbCrLf + ex.Message, MsgBoxStyle.Critical, "Error");
                Cursor = Cursors.Default;
                Enabled = true;
            }
        }

        /// <summary>
        /// Wired to CellMouseDown, not CellContentClick. A click on a header gives row index -1,
        /// which makes the indexers throw, and that exception is silently swallowed in both
        /// branches.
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
                    Module1.SystemName_Gbl = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
                }
                catch (Exception ex)
                {
                }
            }

            if (e.Button == MouseButtons.Left)
            {
                try
                {
                    int Index_Local = e.ColumnIndex;
                    if (Index_Local == The_DataGridView.Columns["SystemName"].Index)
                    {
                        string Pc_Name = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
                        var Status_Label_Local = Status_Label;
                        // The label is passed by reference through a local and then written back,
                        // so any label the callee assigns replaces Status_Label.
                        Clients.Initiate_Action(true, Pc_Name, Clients.Client_Actions.Inventory, ref Status_Label_Local);
                        Status_Label = Status_Label_Local;
                    }
                    else if (Index_Local == The_DataGridView.Columns["TaskName"].Index)
                    {
                        // Opens the task form for editing only if the task still exists. Otherwise
                        // the user is told it was deleted.
                        if (Module1.Task_Exist(true, Conversions.ToString(The_DataGridView["TaskName", e.RowIndex].Value)))
                        {
                            var Task_Form_Local = new Task_Form(true, Task_Form.Task_Action_Types.Modify, Conversions.ToString(The_DataGridView["TaskName", e.RowIndex].Value), Module1.System_Ini, Module1.Get_Task_Production_Location(true, Conversions.ToString(The_DataGridView["TaskName", e.RowIndex].Value)), My.MyProject.Forms.SOLMEREN_Deploy_Form);
                            Task_Form_Local.Visible = true;
                            Task_Form_Local.Select();
                        }
                        else
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox(Operators.AddObject(Operators.AddObject("Task \"", The_DataGridView["TaskName", e.RowIndex].Value), "\" has been deleted, unable to show details"), MsgBoxStyle.Information);
                        }
                    }
                    else if (Index_Local == The_DataGridView.Columns["Log"].Index)
                    {
                        string SystemName = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
                        string TaskName = Conversions.ToString(The_DataGridView["TaskName", e.RowIndex].Value);
                        string Item = Conversions.ToString(The_DataGridView["ItemName", e.RowIndex].Value);
                        string Path_Local = Module1.Deploy_Share_Gbl + @"\Status\" + SystemName + @"\log\System\" + TaskName + @"\" + Item + @"\";
                        if (!Module1.FileOrDirExists(Path_Local))
                        {
                            Microsoft.VisualBasic.Interaction.MsgBox("No Data: " + Path_Local, MsgBoxStyle.Information, SystemName + " Task: " + TaskName + " Item: " + Item);
                        }
                        else
                        {
                            string[] LogFiles = Directory.GetFiles(Path_Local);
                            // Exactly one log file is opened directly. With zero files or with
                            // several, the folder itself is opened instead.
                            switch (LogFiles.Length)
                            {
                                case 0:
                                    {
                                        Process.Start(Path_Local);
                                        break;
                                    }
                                case 1:
                                    {
                                        Process.Start(LogFiles[0]);
                                        break;
                                    }
                                default:
                                    {
                                        Process.Start(Path_Local);
                                        break;
                                    }
                            }
                        }
                    }
                }
                catch (Exception ex)
                {
                }
            }
        }

        /// <summary>
        /// Does nothing without SQL access. An empty selection only prompts the user, and deletion
        /// needs a Yes in the confirmation box.
        /// </summary>
        private void Delete_Button_Click(object sender, EventArgs e)
        {
            if (Module1.SQL_Data_OK)
            {
                if (Operators.CompareString(Tasks_Systems_ComboBox.Text, "", true) != 0)
                {
                    if (Microsoft.VisualBasic.Interaction.MsgBox("Delete log information for task: " + Tasks_Systems_ComboBox.Text, MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                    {
                        Status_Label.Text = "Deleting task log";
                        try
                        {
                            // Deletes the Tasks rows whose Name equals the combo text, passed as a
                            // parameter. The shared connection is opened only if needed and is
                            // closed on both success and failure. Afterward the task list is
                            // refilled so the combo box drops the deleted name.
                            var Task_Drop = new SqlCommand("DELETE FROM Tasks WHERE (Name=@Name)", Module1.cn);
                            Task_Drop.Parameters.AddWithValue("@Name", Tasks_Systems_ComboBox.Text);
                            if (Module1.cn.State != ConnectionState.Open)
                            {
                                Module1.cn.Open();
                            }

                            Task_Drop.ExecuteNonQuery();
                            Module1.cn.Close();
                            Status_Label.Text = "Task log Deleted";
                            TasksTableAdapter.Fill(Asset_Dataset.Tasks);
                        }
                        catch (Exception ex)
                        {
                            Status_Label.Text = ex.Message;
                            Module1.cn.Close();
                        }
                    }
                }
                else
                {
                    Status_Label.Text = "Select Task, then press \"Delete\" button";
                }
            }
        }

        /// <summary>
        /// Repositions the Excel button on every repaint, so it follows the grid's corner after
        /// anchoring resizes or header size changes.
        /// </summary>
        private void The_DataGridView_Paint(object sender, PaintEventArgs e)
        {
            Excel_Button.Top = checked(The_DataGridView.Top + 2);
            Excel_Button.Left = checked(The_DataGridView.Left + 2);
            Excel_Button.Height = checked(The_DataGridView.TopLeftHeaderCell.Size.Height - 3);
            Excel_Button.Width = checked(The_DataGridView.TopLeftHeaderCell.Size.Width - 3);
        }
    }
}
