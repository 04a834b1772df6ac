using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// What the inventory panels that show one query's rows share: a selection list over the
    /// grid (hidden when the panel has none), Refresh, Save (hidden unless the panel edits its
    /// table), the Excel export, the grid and the status line. The grid borrows the Systems
    /// panel's context menu; a right click names the row's system for it, a left click on a
    /// system opens its inventory, as in Inventory_Systems_Class.
    /// </summary>
    public class Inventory_Grid_Class : UserControl
    {
        internal virtual Label Status_Label { get; set; }
        internal virtual DataGridView The_DataGridView { get; set; }
        internal virtual FlowLayoutPanel Top_Panel { get; set; }
        internal virtual Label Select_Label { get; set; }
        internal virtual ComboBox Select_ComboBox { get; set; }
        internal virtual Button Refresh_Button { get; set; }
        internal virtual Button Save_Button { get; set; }
        internal virtual Button Excel_Button { get; set; }
        internal virtual BindingSource Grid_BindingSource { get; set; }
        internal Asset_Dataset Asset_Dataset = new Asset_Dataset();

        public Inventory_Grid_Class()
        {
            Load += Inventory_Grid_Load;
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            Status_Label = new Label();
            The_DataGridView = new Inventory_DataGridView();
            Top_Panel = new FlowLayoutPanel();
            Select_Label = new Label();
            Select_ComboBox = new ComboBox();
            Refresh_Button = new Button();
            Save_Button = new Button();
            Excel_Button = new Button();
            Grid_BindingSource = new BindingSource();
            ((System.ComponentModel.ISupportInitialize)The_DataGridView).BeginInit();
            SuspendLayout();
            Select_Label.AutoSize = true;
            Select_Label.Margin = new Padding(3, 8, 3, 3);
            Select_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            Select_ComboBox.Name = "Select_ComboBox";
            Select_ComboBox.Width = 500;
            Select_ComboBox.SelectedIndexChanged += (sender, e) => Selection_Changed();
            Refresh_Button.Name = "Refresh_Button";
            Refresh_Button.Text = "Refresh";
            Refresh_Button.Click += Refresh_Button_Click;
            Save_Button.Name = "Save_Button";
            Save_Button.Text = "Save";
            Save_Button.Visible = false;
            Save_Button.Click += Save_Button_Click;
            Excel_Button.Name = "Excel_Button";
            Excel_Button.Text = "Excel";
            Excel_Button.Click += (sender, e) => Module1.Export_DatagridView_Excel(The_DataGridView);
            Top_Panel.AutoSize = true;
            Top_Panel.Dock = DockStyle.Top;
            Top_Panel.Controls.AddRange(new Control[] { Select_Label, Select_ComboBox, Refresh_Button, Save_Button, Excel_Button });
            The_DataGridView.AllowUserToAddRows = false;
            The_DataGridView.AllowUserToDeleteRows = false;
            The_DataGridView.AllowUserToOrderColumns = true;
            The_DataGridView.ReadOnly = true;
            The_DataGridView.DataSource = Grid_BindingSource;
            The_DataGridView.Dock = DockStyle.Fill;
            The_DataGridView.Name = "The_DataGridView";
            The_DataGridView.CellMouseDown += The_DataGridView_CellMouseDown;
            The_DataGridView.ColumnDisplayIndexChanged += (sender, e) => { if (The_DataGridView.Focused) { Keep_Layout(); Module1.User_Settings.Changes = true; } };
            Status_Label.Dock = DockStyle.Bottom;
            Status_Label.Name = "Status_Label";
            Status_Label.Height = 18;
            Controls.Add(The_DataGridView);
            Controls.Add(Top_Panel);
            Controls.Add(Status_Label);
            Size = new Size(1000, 570);
            ((System.ComponentModel.ISupportInitialize)The_DataGridView).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Fills the selection list (if any) and the grid.
        /// </summary>
        protected virtual void Load_Data()
        {
        }

        /// <summary>
        /// Fills the grid for the item chosen in the selection list.
        /// </summary>
        protected virtual void Show_Selection()
        {
        }

        /// <summary>
        /// Keeps the column order in the user settings, as the other inventory grids do.
        /// </summary>
        protected virtual void Keep_Layout()
        {
        }

        protected virtual void Save()
        {
        }

        private void Inventory_Grid_Load(object sender, EventArgs e)
        {
            Status_Label.Text = "";
            The_DataGridView.ContextMenuStrip = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu;
            Read_Data();
        }

        /// <summary>
        /// Runs Load_Data when the database is set up; a failure leaves the message on the status
        /// line.
        /// </summary>
        public void Read_Data()
        {
            if (!Module1.SQL_Data_OK)
            {
                Status_Label.Text = "SQL DB not found. Or no access";
                return;
            }
            Cursor = Cursors.WaitCursor;
            // Mono's DataGridView puts each row a Fill adds after its new-row line, which then
            // hides the rows and adds an empty one; the line is off during the Fill.
            bool Adds = The_DataGridView.AllowUserToAddRows;
            The_DataGridView.AllowUserToAddRows = false;
            try
            {
                Load_Data();
                Status_Label.Text = "Data Read OK";
            }
            catch (Exception ex)
            {
                Status_Label.Text = "SQL DB not found. Or no access: " + ex.Message;
            }
            The_DataGridView.AllowUserToAddRows = Adds;
            Cursor = Cursors.Default;
        }

        /// <summary>
        /// Fills a selection list from a one-column table, keeping the item chosen before if it is
        /// still there.
        /// </summary>
        protected void Set_Selection(System.Collections.Generic.IEnumerable<string> Items)
        {
            string Chosen = Select_ComboBox.Text;
            Select_ComboBox.BeginUpdate();
            Select_ComboBox.Items.Clear();
            foreach (string Item in Items)
            {
                Select_ComboBox.Items.Add(Item);
            }
            Select_ComboBox.EndUpdate();
            int Index = Select_ComboBox.Items.IndexOf(Chosen);
            Index = Index < 0 && Select_ComboBox.Items.Count > 0 ? 0 : Index;
            if (Select_ComboBox.SelectedIndex == Index)
            {
                Show_Selection();
            }
            Select_ComboBox.SelectedIndex = Index;
        }

        /// <summary>
        /// A new choice in the selection list refills the grid.
        /// </summary>
        protected void Selection_Changed()
        {
            try
            {
                Show_Selection();
            }
            catch (Exception ex)
            {
                Status_Label.Text = "SQL DB not found. Or no access: " + ex.Message;
            }
        }

        private void Refresh_Button_Click(object sender, EventArgs e)
        {
            Read_Data();
        }

        private void Save_Button_Click(object sender, EventArgs e)
        {
            if (Module1.SQL_Data_OK)
            {
                try
                {
                    Validate();
                    Grid_BindingSource.EndEdit();
                    Save();
                    Status_Label.Text = "Data Saved";
                }
                catch (Exception ex)
                {
                    Microsoft.VisualBasic.Interaction.MsgBox("SQL Transaction Rollback" + "\r\n" + ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "Error");
                }
            }
        }

        private void The_DataGridView_CellMouseDown(object sender, DataGridViewCellMouseEventArgs e)
        {
            try
            {
                if (e.Button == MouseButtons.Right)
                {
                    The_DataGridView.CurrentCell = The_DataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex];
                    The_DataGridView.Rows[e.RowIndex].Selected = true;
                    The_DataGridView.Focus();
                    Module1.SystemName_Gbl = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
                }
                else if (e.Button == MouseButtons.Left && The_DataGridView.Columns[e.ColumnIndex].Name == "SystemName")
                {
                    var Label = Status_Label;
                    Clients.Initiate_Action(true, Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value), Clients.Client_Actions.Inventory, ref Label);
                    Status_Label = Label;
                }
                else if (e.Button == MouseButtons.Left && The_DataGridView.Columns[e.ColumnIndex].Name == "MoreInfoUrl")
                {
                    Module1.Open_Web_Link(The_DataGridView["MoreInfoUrl", e.RowIndex].Value);
                }
            }
            catch (Exception)
            {
                // A header row, or a grid without a system column: nothing to act on.
            }
        }
    }

    /// <summary>
    /// The inventory grids' DataGridView, whose new-row line works as on .NET Framework: the row
    /// is added to the table when an edit begins in the line, so a line entered and left with
    /// nothing typed adds none. Mono's DataGridView, entering its new-row line by mouse or keys,
    /// adds the row at once (OnUserAddedRow); taking the line away for it, it ends that add again
    /// (CancelEdit) and adds a second row, and the text typed went to neither or to the second.
    /// </summary>
    public class Inventory_DataGridView : DataGridView
    {
        /// <summary>
        /// The grid takes the focus on a click. Once a cell of an inventory grid had been edited and
        /// Save clicked, Mono left the focus on no control, and a click into this grid or another
        /// made it the active control without the focus, so the keys typed went nowhere.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            base.OnMouseDown(e);
        }

        /// <summary>
        /// The new-row line stays current and nothing is added. Mono's binding position, which
        /// stops at the last row, may have moved the current cell there on the way in.
        /// </summary>
        protected override void OnUserAddedRow(DataGridViewRowEventArgs e)
        {
            if (CurrentCell != null && CurrentCell.RowIndex != NewRowIndex)
            {
                CurrentCell = Rows[NewRowIndex].Cells[CurrentCell.ColumnIndex];
            }
        }

        /// <summary>
        /// An edit begun in the new-row line adds the row to the table, with the line off, and
        /// begins on that row instead.
        /// </summary>
        protected override void OnCellBeginEdit(DataGridViewCellCancelEventArgs e)
        {
            if (e.RowIndex >= 0 && e.RowIndex == NewRowIndex)
            {
                var Table = ((System.Data.DataView)((BindingSource)DataSource).List).Table;
                AllowUserToAddRows = false;
                Table.Rows.Add(Table.NewRow());
                AllowUserToAddRows = true;
                CurrentCell = Rows[e.RowIndex].Cells[e.ColumnIndex];
                e.Cancel = true;
                BeginEdit(true);
                return;
            }
            base.OnCellBeginEdit(e);
        }

        /// <summary>
        /// The boxes bound to the grid's row show the value the grid wrote. Mono's DataView reports
        /// no change to a row under edit, so they kept the old value, and when the grid took the
        /// focus back after its EndEdit, Mono validated the box last left, whose binding wrote that
        /// value over the typed one.
        /// </summary>
        protected override void OnCellValueChanged(DataGridViewCellEventArgs e)
        {
            foreach (Binding Shown in ((BindingSource)DataSource).CurrencyManager.Bindings) Shown.ReadValue();
            base.OnCellValueChanged(e);
        }
    }
}
