using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace SysaTec
{
    [DesignerGenerated]
    public partial class Inventory_Tasks_Systems_Class : UserControl
    {
        // UserControl overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Forms Designer
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new Container();
            var DataGridViewCellStyle1 = new DataGridViewCellStyle();
            var DataGridViewCellStyle2 = new DataGridViewCellStyle();
            Status_Label = new Label();
            The_DataGridView = new DataGridView();
            SystemName = new DataGridViewLinkColumn();
            TaskName = new DataGridViewLinkColumn();
            Log = new DataGridViewLinkColumn();
            TaskDescriptionDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ItemName = new DataGridViewTextBoxColumn();
            ItemDescriptionDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ActionDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ExitCodeDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ExitStringDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            StartTimeDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            EndTimeDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            DurationTime = new DataGridViewTextBoxColumn();
            TaskDurationTime = new DataGridViewTextBoxColumn();
            SysTaskActionsBindingSource = new BindingSource(components);
            Asset_Dataset = new Asset_Dataset();
            Label50 = new Label();
            Tasks_Systems_ComboBox = new ComboBox();
            TasksBindingSource = new BindingSource(components);
            Refresh_Button = new Button();
            Delete_Button = new Button();
            TasksTableAdapter = new Asset_DatasetTableAdapters.TasksTableAdapter();
            Sys_TaskActionsTableAdapter1 = new Asset_DatasetTableAdapters.Sys_TaskActionsTableAdapter();
            Excel_Button = new Button();
            ((ISupportInitialize)The_DataGridView).BeginInit();
            ((ISupportInitialize)SysTaskActionsBindingSource).BeginInit();
            ((ISupportInitialize)Asset_Dataset).BeginInit();
            ((ISupportInitialize)TasksBindingSource).BeginInit();
            SuspendLayout();
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Dock = DockStyle.Bottom;
            Status_Label.Location = new Point(0, 685);
            Status_Label.Margin = new Padding(4, 0, 4, 0);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(110, 17);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // The_DataGridView
            // 
            The_DataGridView.AllowUserToAddRows = false;
            The_DataGridView.AllowUserToDeleteRows = false;
            The_DataGridView.AllowUserToOrderColumns = true;
            The_DataGridView.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom) | AnchorStyles.Left) 
                | AnchorStyles.Right)));
            The_DataGridView.AutoGenerateColumns = false;
            The_DataGridView.BackgroundColor = SystemColors.ControlLightLight;
            The_DataGridView.BorderStyle = BorderStyle.None;
            DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft;
            DataGridViewCellStyle2.BackColor = SystemColors.Control;
            DataGridViewCellStyle2.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            DataGridViewCellStyle2.ForeColor = SystemColors.WindowText;
            DataGridViewCellStyle2.SelectionBackColor = SystemColors.GradientActiveCaption;
            DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText;
            DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True;
            The_DataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2;
            The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            The_DataGridView.Columns.AddRange(new DataGridViewColumn[] { SystemName, TaskName, Log, TaskDescriptionDataGridViewTextBoxColumn, ItemName, ItemDescriptionDataGridViewTextBoxColumn, ActionDataGridViewTextBoxColumn, ExitCodeDataGridViewTextBoxColumn, ExitStringDataGridViewTextBoxColumn, StartTimeDataGridViewTextBoxColumn, EndTimeDataGridViewTextBoxColumn, DurationTime, TaskDurationTime });
            The_DataGridView.DataSource = SysTaskActionsBindingSource;
            The_DataGridView.Location = new Point(0, 41);
            The_DataGridView.Margin = new Padding(4);
            The_DataGridView.Name = "The_DataGridView";
            The_DataGridView.ReadOnly = true;
            The_DataGridView.RowHeadersWidth = 51;
            The_DataGridView.Size = new Size(1371, 641);
            The_DataGridView.TabIndex = 137;
            // 
            // SystemName
            // 
            SystemName.DataPropertyName = "SystemName";
            SystemName.Frozen = true;
            SystemName.HeaderText = "System Name";
            SystemName.MinimumWidth = 6;
            SystemName.Name = "SystemName";
            SystemName.ReadOnly = true;
            SystemName.Resizable = DataGridViewTriState.True;
            SystemName.SortMode = DataGridViewColumnSortMode.Automatic;
            SystemName.Width = 125;
            // 
            // TaskName
            // 
            TaskName.DataPropertyName = "TaskName";
            TaskName.Frozen = true;
            TaskName.HeaderText = "Task Name";
            TaskName.MinimumWidth = 6;
            TaskName.Name = "TaskName";
            TaskName.ReadOnly = true;
            TaskName.Resizable = DataGridViewTriState.True;
            TaskName.SortMode = DataGridViewColumnSortMode.Automatic;
            TaskName.Width = 125;
            // 
            // Log
            // 
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter;
            Log.DefaultCellStyle = DataGridViewCellStyle1;
            Log.HeaderText = "Logfile(s)";
            Log.MinimumWidth = 6;
            Log.Name = "Log";
            Log.ReadOnly = true;
            Log.Resizable = DataGridViewTriState.True;
            Log.Text = "Log";
            Log.ToolTipText = "Click to open logfile ...";
            Log.UseColumnTextForLinkValue = true;
            Log.Width = 70;
            // 
            // TaskDescriptionDataGridViewTextBoxColumn
            // 
            TaskDescriptionDataGridViewTextBoxColumn.DataPropertyName = "TaskDescription";
            TaskDescriptionDataGridViewTextBoxColumn.HeaderText = "Task Description";
            TaskDescriptionDataGridViewTextBoxColumn.MinimumWidth = 6;
            TaskDescriptionDataGridViewTextBoxColumn.Name = "TaskDescriptionDataGridViewTextBoxColumn";
            TaskDescriptionDataGridViewTextBoxColumn.ReadOnly = true;
            TaskDescriptionDataGridViewTextBoxColumn.Width = 125;
            // 
            // ItemName
            // 
            ItemName.DataPropertyName = "ItemName";
            ItemName.HeaderText = "Item Name";
            ItemName.MinimumWidth = 6;
            ItemName.Name = "ItemName";
            ItemName.ReadOnly = true;
            ItemName.Width = 125;
            // 
            // ItemDescriptionDataGridViewTextBoxColumn
            // 
            ItemDescriptionDataGridViewTextBoxColumn.DataPropertyName = "ItemDescription";
            ItemDescriptionDataGridViewTextBoxColumn.HeaderText = "Item Description";
            ItemDescriptionDataGridViewTextBoxColumn.MinimumWidth = 6;
            ItemDescriptionDataGridViewTextBoxColumn.Name = "ItemDescriptionDataGridViewTextBoxColumn";
            ItemDescriptionDataGridViewTextBoxColumn.ReadOnly = true;
            ItemDescriptionDataGridViewTextBoxColumn.Width = 125;
            // 
            // ActionDataGridViewTextBoxColumn
            // 
            ActionDataGridViewTextBoxColumn.DataPropertyName = "Action";
            ActionDataGridViewTextBoxColumn.HeaderText = "Action";
            ActionDataGridViewTextBoxColumn.MinimumWidth = 6;
            ActionDataGridViewTextBoxColumn.Name = "ActionDataGridViewTextBoxColumn";
            ActionDataGridViewTextBoxColumn.ReadOnly = true;
            ActionDataGridViewTextBoxColumn.Width = 125;
            // 
            // ExitCodeDataGridViewTextBoxColumn
            // 
            ExitCodeDataGridViewTextBoxColumn.DataPropertyName = "ExitCode";
            ExitCodeDataGridViewTextBoxColumn.HeaderText = "Exit Code";
            ExitCodeDataGridViewTextBoxColumn.MinimumWidth = 6;
            ExitCodeDataGridViewTextBoxColumn.Name = "ExitCodeDataGridViewTextBoxColumn";
            ExitCodeDataGridViewTextBoxColumn.ReadOnly = true;
            ExitCodeDataGridViewTextBoxColumn.Width = 125;
            // 
            // ExitStringDataGridViewTextBoxColumn
            // 
            ExitStringDataGridViewTextBoxColumn.DataPropertyName = "ExitString";
            ExitStringDataGridViewTextBoxColumn.HeaderText = "Exit String";
            ExitStringDataGridViewTextBoxColumn.MinimumWidth = 6;
            ExitStringDataGridViewTextBoxColumn.Name = "ExitStringDataGridViewTextBoxColumn";
            ExitStringDataGridViewTextBoxColumn.ReadOnly = true;
            ExitStringDataGridViewTextBoxColumn.Width = 125;
            // 
            // StartTimeDataGridViewTextBoxColumn
            // 
            StartTimeDataGridViewTextBoxColumn.DataPropertyName = "StartTime";
            StartTimeDataGridViewTextBoxColumn.HeaderText = "Start Time";
            StartTimeDataGridViewTextBoxColumn.MinimumWidth = 6;
            StartTimeDataGridViewTextBoxColumn.Name = "StartTimeDataGridViewTextBoxColumn";
            StartTimeDataGridViewTextBoxColumn.ReadOnly = true;
            StartTimeDataGridViewTextBoxColumn.Width = 125;
            // 
            // EndTimeDataGridViewTextBoxColumn
            // 
            EndTimeDataGridViewTextBoxColumn.DataPropertyName = "EndTime";
            EndTimeDataGridViewTextBoxColumn.HeaderText = "End Time";
            EndTimeDataGridViewTextBoxColumn.MinimumWidth = 6;
            EndTimeDataGridViewTextBoxColumn.Name = "EndTimeDataGridViewTextBoxColumn";
            EndTimeDataGridViewTextBoxColumn.ReadOnly = true;
            EndTimeDataGridViewTextBoxColumn.Width = 125;
            // 
            // DurationTime
            // 
            DurationTime.DataPropertyName = "DurationTime";
            DurationTime.HeaderText = "Item Time";
            DurationTime.MinimumWidth = 6;
            DurationTime.Name = "DurationTime";
            DurationTime.ReadOnly = true;
            DurationTime.ToolTipText = "Time (hh:mm:ss) it took to distribute task item to client";
            DurationTime.Width = 125;
            // 
            // TaskDurationTime
            // 
            TaskDurationTime.DataPropertyName = "TaskDurationTime";
            TaskDurationTime.HeaderText = "Task Time";
            TaskDurationTime.MinimumWidth = 6;
            TaskDurationTime.Name = "TaskDurationTime";
            TaskDurationTime.ReadOnly = true;
            TaskDurationTime.ToolTipText = "Time (hh:mm:ss) it took to distribute complete task to client";
            TaskDurationTime.Width = 125;
            // 
            // SysTaskActionsBindingSource
            // 
            SysTaskActionsBindingSource.DataMember = "Sys_TaskActions";
            SysTaskActionsBindingSource.DataSource = Asset_Dataset;
            // 
            // Asset_Dataset
            // 
            Asset_Dataset.DataSetName = "Asset_Dataset";
            Asset_Dataset.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // Label50
            // 
            Label50.AutoSize = true;
            Label50.Location = new Point(28, 11);
            Label50.Margin = new Padding(4, 0, 4, 0);
            Label50.Name = "Label50";
            Label50.Size = new Size(82, 17);
            Label50.TabIndex = 136;
            Label50.Text = "Select Task";
            // 
            // Tasks_Systems_ComboBox
            // 
            Tasks_Systems_ComboBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Tasks_Systems_ComboBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
            Tasks_Systems_ComboBox.AutoCompleteSource = AutoCompleteSource.ListItems;
            Tasks_Systems_ComboBox.DataSource = TasksBindingSource;
            Tasks_Systems_ComboBox.DisplayMember = "Name";
            Tasks_Systems_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            Tasks_Systems_ComboBox.DropDownWidth = 400;
            Tasks_Systems_ComboBox.FormattingEnabled = true;
            Tasks_Systems_ComboBox.Location = new Point(121, 7);
            Tasks_Systems_ComboBox.Margin = new Padding(4);
            Tasks_Systems_ComboBox.Name = "Tasks_Systems_ComboBox";
            Tasks_Systems_ComboBox.Size = new Size(1065, 24);
            Tasks_Systems_ComboBox.TabIndex = 135;
            // 
            // TasksBindingSource
            // 
            TasksBindingSource.DataMember = "Tasks";
            TasksBindingSource.DataSource = Asset_Dataset;
            // 
            // Refresh_Button
            // 
            Refresh_Button.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            Refresh_Button.BackColor = SystemColors.ControlLightLight;
            Refresh_Button.BackgroundImage = My.Resources.Resources.Redo_Transparant;
            Refresh_Button.BackgroundImageLayout = ImageLayout.Stretch;
            Refresh_Button.Location = new Point(1304, 7);
            Refresh_Button.Margin = new Padding(3, 2, 3, 2);
            Refresh_Button.Name = "Refresh_Button";
            Refresh_Button.Size = new Size(29, 27);
            Refresh_Button.TabIndex = 144;
            Refresh_Button.TabStop = false;
            Refresh_Button.UseVisualStyleBackColor = false;
            // 
            // Delete_Button
            // 
            Delete_Button.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            Delete_Button.BackColor = SystemColors.ControlLightLight;
            Delete_Button.BackgroundImage = My.Resources.Resources.Delete_Transparant;
            Delete_Button.BackgroundImageLayout = ImageLayout.Stretch;
            Delete_Button.Location = new Point(1340, 7);
            Delete_Button.Margin = new Padding(4);
            Delete_Button.Name = "Delete_Button";
            Delete_Button.Size = new Size(29, 27);
            Delete_Button.TabIndex = 146;
            Delete_Button.TabStop = false;
            Delete_Button.UseVisualStyleBackColor = false;
            // 
            // TasksTableAdapter
            // 
            TasksTableAdapter.ClearBeforeFill = true;
            // 
            // Sys_TaskActionsTableAdapter1
            // 
            Sys_TaskActionsTableAdapter1.ClearBeforeFill = true;
            // 
            // Excel_Button
            // 
            Excel_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Excel_Button.BackColor = SystemColors.ControlLightLight;
            Excel_Button.BackgroundImage = My.Resources.Resources.Spreadsheet;
            Excel_Button.BackgroundImageLayout = ImageLayout.Stretch;
            Excel_Button.Location = new Point(0, 41);
            Excel_Button.Margin = new Padding(4);
            Excel_Button.Name = "Excel_Button";
            Excel_Button.Size = new Size(51, 38);
            Excel_Button.TabIndex = 154;
            Excel_Button.TabStop = false;
            Excel_Button.UseVisualStyleBackColor = false;
            // 
            // Inventory_Tasks_Systems_Class
            // 
            AutoScaleDimensions = new SizeF(8f, 16f);
            AutoScaleMode = AutoScaleMode.Font;
            Controls.Add(Excel_Button);
            Controls.Add(Delete_Button);
            Controls.Add(Refresh_Button);
            Controls.Add(The_DataGridView);
            Controls.Add(Label50);
            Controls.Add(Tasks_Systems_ComboBox);
            Controls.Add(Status_Label);
            Margin = new Padding(4);
            Name = "Inventory_Tasks_Systems_Class";
            Size = new Size(1373, 702);
            ((ISupportInitialize)The_DataGridView).EndInit();
            ((ISupportInitialize)SysTaskActionsBindingSource).EndInit();
            ((ISupportInitialize)Asset_Dataset).EndInit();
            ((ISupportInitialize)TasksBindingSource).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual Label Status_Label { get; set; }

        private DataGridView withEventsField_The_DataGridView;

        internal virtual DataGridView The_DataGridView
        {
            get
            {
                return withEventsField_The_DataGridView;
            }

            set
            {
                if (withEventsField_The_DataGridView != null)
                {
                    withEventsField_The_DataGridView.ColumnDisplayIndexChanged -= TaskActions_Systems_DataGridView_ColumnDisplayIndexChanged;
                    withEventsField_The_DataGridView.CellMouseDown -= the_DataGridView_CellContentClick;
                    withEventsField_The_DataGridView.Paint -= The_DataGridView_Paint;
                }

                withEventsField_The_DataGridView = value;
                if (withEventsField_The_DataGridView != null)
                {
                    withEventsField_The_DataGridView.ColumnDisplayIndexChanged += TaskActions_Systems_DataGridView_ColumnDisplayIndexChanged;
                    withEventsField_The_DataGridView.CellMouseDown += the_DataGridView_CellContentClick;
                    withEventsField_The_DataGridView.Paint += The_DataGridView_Paint;
                }
            }
        }

        internal virtual Label Label50 { get; set; }

        private ComboBox withEventsField_Tasks_Systems_ComboBox;

        internal virtual ComboBox Tasks_Systems_ComboBox
        {
            get
            {
                return withEventsField_Tasks_Systems_ComboBox;
            }

            set
            {
                if (withEventsField_Tasks_Systems_ComboBox != null)
                {
                    withEventsField_Tasks_Systems_ComboBox.SelectedIndexChanged -= Tasks_Systems_ComboBox_SelectedIndexChanged_1;
                    withEventsField_Tasks_Systems_ComboBox.VisibleChanged -= Tasks_Systems_ComboBox_SelectedIndexChanged;
                }

                withEventsField_Tasks_Systems_ComboBox = value;
                if (withEventsField_Tasks_Systems_ComboBox != null)
                {
                    withEventsField_Tasks_Systems_ComboBox.SelectedIndexChanged += Tasks_Systems_ComboBox_SelectedIndexChanged_1;
                    withEventsField_Tasks_Systems_ComboBox.VisibleChanged += Tasks_Systems_ComboBox_SelectedIndexChanged;
                }
            }
        }

        private Button withEventsField_Refresh_Button;

        internal virtual Button Refresh_Button
        {
            get
            {
                return withEventsField_Refresh_Button;
            }

            set
            {
                if (withEventsField_Refresh_Button != null)
                {
                    withEventsField_Refresh_Button.Click -= Refresh_Button_Click;
                }

                withEventsField_Refresh_Button = value;
                if (withEventsField_Refresh_Button != null)
                {
                    withEventsField_Refresh_Button.Click += Refresh_Button_Click;
                }
            }
        }

        private Button withEventsField_Delete_Button;

        internal virtual Button Delete_Button
        {
            get
            {
                return withEventsField_Delete_Button;
            }

            set
            {
                if (withEventsField_Delete_Button != null)
                {
                    withEventsField_Delete_Button.Click -= Delete_Button_Click;
                }

                withEventsField_Delete_Button = value;
                if (withEventsField_Delete_Button != null)
                {
                    withEventsField_Delete_Button.Click += Delete_Button_Click;
                }
            }
        }

        internal virtual DataGridViewTextBoxColumn TotalMemoryDataGridViewTextBoxColumn { get; set; }
        internal virtual Asset_DatasetTableAdapters.Sys_TaskActionsTableAdapter Sys_TaskActionsTableAdapter { get; set; }
        internal virtual BindingSource TasksBindingSource { get; set; }
        internal virtual Asset_Dataset Asset_Dataset { get; set; }
        internal virtual Asset_DatasetTableAdapters.TasksTableAdapter TasksTableAdapter { get; set; }
        internal virtual BindingSource SysTaskActionsBindingSource { get; set; }
        internal virtual Asset_DatasetTableAdapters.Sys_TaskActionsTableAdapter Sys_TaskActionsTableAdapter1 { get; set; }
        internal virtual DataGridViewLinkColumn SystemName { get; set; }
        internal virtual DataGridViewLinkColumn TaskName { get; set; }
        internal virtual DataGridViewLinkColumn Log { get; set; }
        internal virtual DataGridViewTextBoxColumn TaskDescriptionDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn ItemName { get; set; }
        internal virtual DataGridViewTextBoxColumn ItemDescriptionDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn ActionDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn ExitCodeDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn ExitStringDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn StartTimeDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn EndTimeDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn DurationTime { get; set; }
        internal virtual DataGridViewTextBoxColumn TaskDurationTime { get; set; }

        private Button withEventsField_Excel_Button;

        internal virtual Button Excel_Button
        {
            get
            {
                return withEventsField_Excel_Button;
            }

            set
            {
                if (withEventsField_Excel_Button != null)
                {
                    withEventsField_Excel_Button.Click -= Excel_Button_Click;
                }

                withEventsField_Excel_Button = value;
                if (withEventsField_Excel_Button != null)
                {
                    withEventsField_Excel_Button.Click += Excel_Button_Click;
                }
            }
        }
    }
}
