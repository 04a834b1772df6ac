/*
 * Shows one list of tasks, either system tasks or user tasks as the constructor's flag picks, with
 * the list on the left of a split container and a Task_Control for the focused task on the right.
 * The toolbar buttons, the context menu, the Insert and Delete keys and double-click all call a
 * shared set of operations: add, modify, open folder, delete, import, assign, redeploy and move up
 * or down. The flag chosen at construction decides the ini setting, the list Module1.Load_Tasks
 * fills, where the last-used task is saved and the redeploy target type. Buttoms_Check runs after
 * each change of selection, sort or contents to enable only the actions that fit. The list's Tag
 * records whether it is in deployment order, which is the only state in which rows may be moved
 * and their order numbers saved.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Threading.Tasks;
using System.Windows.Forms;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Tasks_Class : UserControl
    {
        /// <summary>
        /// Holds components that need disposal without being child controls; the context menu is
        /// created with this container, so disposing the container also releases the menu.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Releases the components container only when disposing is true, that is on an explicit
        /// Dispose rather than from a finalizer; the base call sits in finally so the control and
        /// its children are still released if the container's Dispose throws.
        /// </summary>
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new global::System.ComponentModel.Container();
            var resources = new global::System.ComponentModel.ComponentResourceManager(typeof(Tasks_Class));
            Status_Label = new global::System.Windows.Forms.Label();
            Task_ListView = new global::System.Windows.Forms.ListView();
            ColumnHeader1 = new global::System.Windows.Forms.ColumnHeader();
            ColumnHeader2 = new global::System.Windows.Forms.ColumnHeader();
            ColumnHeader3 = new global::System.Windows.Forms.ColumnHeader();
            System_Index = new global::System.Windows.Forms.ColumnHeader();
            Task_ContextMenu = new global::System.Windows.Forms.ContextMenuStrip(components);
            Task_Context_Add = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Edit = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Explore = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Delete = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Import = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Assignments = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Redeploy = new global::System.Windows.Forms.ToolStripMenuItem();
            ToolStripSeparator11 = new global::System.Windows.Forms.ToolStripSeparator();
            Task_Context_Up = new global::System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Down = new global::System.Windows.Forms.ToolStripMenuItem();
            Name_Sort_RadioButton = new global::System.Windows.Forms.RadioButton();
            Dep_Order_Sort_RadioButton = new global::System.Windows.Forms.RadioButton();
            SplitContainer1 = new global::System.Windows.Forms.SplitContainer();
            Client_ToolStrip = new global::System.Windows.Forms.ToolStrip();
            Task_Toolst_Add = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Details = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Explore = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Delete = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Import = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Assignments = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Redeploy = new global::System.Windows.Forms.ToolStripButton();
            ToolStripSeparator8 = new global::System.Windows.Forms.ToolStripSeparator();
            Task_Toolst_Up = new global::System.Windows.Forms.ToolStripButton();
            Task_Toolst_Down = new global::System.Windows.Forms.ToolStripButton();
            Task_ContextMenu.SuspendLayout();
            ((global::System.ComponentModel.ISupportInitialize)(SplitContainer1)).BeginInit();
            SplitContainer1.Panel1.SuspendLayout();
            SplitContainer1.SuspendLayout();
            Client_ToolStrip.SuspendLayout();
            SuspendLayout();
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Dock = global::System.Windows.Forms.DockStyle.Bottom;
            Status_Label.Location = new global::System.Drawing.Point(0, 445);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new global::System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // Task_ListView
            // 
            Task_ListView.BorderStyle = global::System.Windows.Forms.BorderStyle.None;
            Task_ListView.Columns.AddRange(new global::System.Windows.Forms.ColumnHeader[] { ColumnHeader1, ColumnHeader2, ColumnHeader3, System_Index });
            Task_ListView.ContextMenuStrip = Task_ContextMenu;
            Task_ListView.Dock = global::System.Windows.Forms.DockStyle.Fill;
            Task_ListView.FullRowSelect = true;
            Task_ListView.HideSelection = false;
            Task_ListView.Location = new global::System.Drawing.Point(0, 0);
            Task_ListView.MultiSelect = false;
            Task_ListView.Name = "Task_ListView";
            Task_ListView.Size = new global::System.Drawing.Size(299, 414);
            Task_ListView.TabIndex = 135;
            Task_ListView.UseCompatibleStateImageBehavior = false;
            Task_ListView.View = global::System.Windows.Forms.View.Details;
            // 
            // ColumnHeader1
            // 
            ColumnHeader1.Tag = "Task Name";
            ColumnHeader1.Text = "Name";
            ColumnHeader1.Width = 91;
            // 
            // ColumnHeader2
            // 
            ColumnHeader2.Text = "Description";
            ColumnHeader2.Width = 124;
            // 
            // ColumnHeader3
            // 
            ColumnHeader3.Text = "Status";
            ColumnHeader3.Width = 80;
            // 
            // System_Index
            // 
            System_Index.Text = "Deployment Order";
            System_Index.Width = 0;
            // 
            // Task_ContextMenu
            // 
            Task_ContextMenu.ImageScalingSize = new global::System.Drawing.Size(20, 20);
            Task_ContextMenu.Items.AddRange(new global::System.Windows.Forms.ToolStripItem[] { Task_Context_Add, Task_Context_Edit, Task_Context_Explore, Task_Context_Delete, Task_Context_Import, Task_Assignments, Task_Context_Redeploy, ToolStripSeparator11, Task_Context_Up, Task_Context_Down });
            Task_ContextMenu.Name = "Clients_MenuStrip";
            Task_ContextMenu.Size = new global::System.Drawing.Size(187, 244);
            // 
            // Task_Context_Add
            // 
            Task_Context_Add.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Add.Image");
            Task_Context_Add.Name = "Task_Context_Add";
            Task_Context_Add.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Add.Text = "Add Task . . .";
            // 
            // Task_Context_Edit
            // 
            Task_Context_Edit.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Edit.Image");
            Task_Context_Edit.Name = "Task_Context_Edit";
            Task_Context_Edit.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Edit.Text = "Edit Task . . .";
            // 
            // Task_Context_Explore
            // 
            Task_Context_Explore.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Explore.Image");
            Task_Context_Explore.Name = "Task_Context_Explore";
            Task_Context_Explore.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Explore.Text = "Open Task Folder . . .";
            Task_Context_Explore.ToolTipText = "Use Windows Explore to manage task folders and files";
            // 
            // Task_Context_Delete
            // 
            Task_Context_Delete.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Delete.Image");
            Task_Context_Delete.Name = "Task_Context_Delete";
            Task_Context_Delete.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Delete.Text = "Delete Task . . .";
            // 
            // Task_Context_Import
            // 
            Task_Context_Import.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Import.Image");
            Task_Context_Import.Name = "Task_Context_Import";
            Task_Context_Import.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Import.Tag = "Import System Task from task-library.example";
            Task_Context_Import.Text = "Import Task . . .";
            Task_Context_Import.Visible = false;
            // 
            // Task_Assignments
            // 
            Task_Assignments.Image = (global::System.Drawing.Image)resources.GetObject("Task_Assignments.Image");
            Task_Assignments.Name = "Task_Assignments";
            Task_Assignments.Size = new global::System.Drawing.Size(186, 26);
            Task_Assignments.Text = "Assign Task to . . .";
            // 
            // Task_Context_Redeploy
            // 
            Task_Context_Redeploy.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Redeploy.Image");
            Task_Context_Redeploy.Name = "Task_Context_Redeploy";
            Task_Context_Redeploy.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Redeploy.Tag = "Redeploy task to assigned computers  . . . ";
            Task_Context_Redeploy.Text = "Redeploy Task . . .";
            Task_Context_Redeploy.ToolTipText = "Redeploy task  to assigned computers . . .";
            // 
            // ToolStripSeparator11
            // 
            ToolStripSeparator11.Name = "ToolStripSeparator11";
            ToolStripSeparator11.Size = new global::System.Drawing.Size(183, 6);
            // 
            // Task_Context_Up
            // 
            Task_Context_Up.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Up.Image");
            Task_Context_Up.Name = "Task_Context_Up";
            Task_Context_Up.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Up.Text = "Move Up";
            // 
            // Task_Context_Down
            // 
            Task_Context_Down.Image = (global::System.Drawing.Image)resources.GetObject("Task_Context_Down.Image");
            Task_Context_Down.Name = "Task_Context_Down";
            Task_Context_Down.Size = new global::System.Drawing.Size(186, 26);
            Task_Context_Down.Text = "Move Down";
            // 
            // Name_Sort_RadioButton
            // 
            Name_Sort_RadioButton.AutoSize = true;
            Name_Sort_RadioButton.Checked = true;
            Name_Sort_RadioButton.Location = new global::System.Drawing.Point(248, 6);
            Name_Sort_RadioButton.Name = "Name_Sort_RadioButton";
            Name_Sort_RadioButton.Size = new global::System.Drawing.Size(89, 17);
            Name_Sort_RadioButton.TabIndex = 137;
            Name_Sort_RadioButton.TabStop = true;
            Name_Sort_RadioButton.Text = "Sort by Name";
            Name_Sort_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Dep_Order_Sort_RadioButton
            // 
            Dep_Order_Sort_RadioButton.AutoSize = true;
            Dep_Order_Sort_RadioButton.Location = new global::System.Drawing.Point(343, 6);
            Dep_Order_Sort_RadioButton.Name = "Dep_Order_Sort_RadioButton";
            Dep_Order_Sort_RadioButton.Size = new global::System.Drawing.Size(146, 17);
            Dep_Order_Sort_RadioButton.TabIndex = 138;
            Dep_Order_Sort_RadioButton.Text = "Sort by Deployment Order";
            Dep_Order_Sort_RadioButton.UseVisualStyleBackColor = true;
            // 
            // SplitContainer1
            // 
            SplitContainer1.BorderStyle = global::System.Windows.Forms.BorderStyle.FixedSingle;
            SplitContainer1.Dock = global::System.Windows.Forms.DockStyle.Fill;
            SplitContainer1.Location = new global::System.Drawing.Point(0, 29);
            SplitContainer1.Name = "SplitContainer1";
            // 
            // SplitContainer1.Panel1
            // 
            SplitContainer1.Panel1.Controls.Add(Task_ListView);
            SplitContainer1.Size = new global::System.Drawing.Size(634, 416);
            SplitContainer1.SplitterDistance = 301;
            SplitContainer1.TabIndex = 139;
            // 
            // Client_ToolStrip
            // 
            Client_ToolStrip.BackColor = global::System.Drawing.Color.White;
            Client_ToolStrip.GripMargin = new global::System.Windows.Forms.Padding(0);
            Client_ToolStrip.ImageScalingSize = new global::System.Drawing.Size(22, 22);
            Client_ToolStrip.Items.AddRange(new global::System.Windows.Forms.ToolStripItem[] { Task_Toolst_Add, Task_Toolst_Details, Task_Toolst_Explore, Task_Toolst_Delete, Task_Toolst_Import, Task_Toolst_Assignments, Task_Toolst_Redeploy, ToolStripSeparator8, Task_Toolst_Up, Task_Toolst_Down });
            Client_ToolStrip.LayoutStyle = global::System.Windows.Forms.ToolStripLayoutStyle.Flow;
            Client_ToolStrip.Location = new global::System.Drawing.Point(0, 0);
            Client_ToolStrip.Name = "Client_ToolStrip";
            Client_ToolStrip.Size = new global::System.Drawing.Size(634, 29);
            Client_ToolStrip.Stretch = true;
            Client_ToolStrip.TabIndex = 141;
            Client_ToolStrip.Tag = "Client Tools";
            Client_ToolStrip.Text = "Client Tools";
            // 
            // Task_Toolst_Add
            // 
            Task_Toolst_Add.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Add.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Add.Image");
            Task_Toolst_Add.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Add.Name = "Task_Toolst_Add";
            Task_Toolst_Add.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Add.Tag = "Add Task . . .";
            Task_Toolst_Add.Text = "ToolStripButton3";
            Task_Toolst_Add.ToolTipText = "Add Task . . .";
            // 
            // Task_Toolst_Details
            // 
            Task_Toolst_Details.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Details.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Details.Image");
            Task_Toolst_Details.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Details.Name = "Task_Toolst_Details";
            Task_Toolst_Details.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Details.Tag = "Modify Task . . .";
            Task_Toolst_Details.Text = "ToolStripButton4";
            Task_Toolst_Details.ToolTipText = "Modify Task . . .";
            // 
            // Task_Toolst_Explore
            // 
            Task_Toolst_Explore.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Explore.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Explore.Image");
            Task_Toolst_Explore.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Explore.Name = "Task_Toolst_Explore";
            Task_Toolst_Explore.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Explore.Text = "Open Task Folder . . .";
            Task_Toolst_Explore.ToolTipText = "Use Windows Explore to view task folders and files";
            // 
            // Task_Toolst_Delete
            // 
            Task_Toolst_Delete.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Delete.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Delete.Image");
            Task_Toolst_Delete.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Delete.Name = "Task_Toolst_Delete";
            Task_Toolst_Delete.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Delete.Tag = "Delete Task . . .";
            Task_Toolst_Delete.Text = "ToolStripButton5";
            Task_Toolst_Delete.TextAlign = global::System.Drawing.ContentAlignment.MiddleLeft;
            Task_Toolst_Delete.ToolTipText = "Delete Task . . .";
            // 
            // Task_Toolst_Import
            // 
            Task_Toolst_Import.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Import.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Import.Image");
            Task_Toolst_Import.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Import.Name = "Task_Toolst_Import";
            Task_Toolst_Import.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Import.Tag = "Import Task . . .";
            Task_Toolst_Import.Text = "Import from task-library.example";
            // 
            // Task_Toolst_Assignments
            // 
            Task_Toolst_Assignments.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Assignments.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Assignments.Image");
            Task_Toolst_Assignments.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Assignments.Name = "Task_Toolst_Assignments";
            Task_Toolst_Assignments.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Assignments.Text = "Task Assignments . . .";
            Task_Toolst_Assignments.ToolTipText = "Assign Task to . . .";
            // 
            // Task_Toolst_Redeploy
            // 
            Task_Toolst_Redeploy.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Redeploy.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Redeploy.Image");
            Task_Toolst_Redeploy.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Redeploy.Name = "Task_Toolst_Redeploy";
            Task_Toolst_Redeploy.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Redeploy.Tag = "Redeploy Task . . . ";
            Task_Toolst_Redeploy.Text = "System_Task_Toolst_Redeploy2";
            Task_Toolst_Redeploy.ToolTipText = "Redeploy Task . . . ";
            // 
            // ToolStripSeparator8
            // 
            ToolStripSeparator8.Name = "ToolStripSeparator8";
            ToolStripSeparator8.Size = new global::System.Drawing.Size(6, 23);
            // 
            // Task_Toolst_Up
            // 
            Task_Toolst_Up.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Up.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Up.Image");
            Task_Toolst_Up.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Up.Name = "Task_Toolst_Up";
            Task_Toolst_Up.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Up.Tag = "Move Up";
            Task_Toolst_Up.Text = "ToolStripButton6";
            Task_Toolst_Up.ToolTipText = "Move Up";
            // 
            // Task_Toolst_Down
            // 
            Task_Toolst_Down.DisplayStyle = global::System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Task_Toolst_Down.Image = (global::System.Drawing.Image)resources.GetObject("Task_Toolst_Down.Image");
            Task_Toolst_Down.ImageTransparentColor = global::System.Drawing.Color.Magenta;
            Task_Toolst_Down.Name = "Task_Toolst_Down";
            Task_Toolst_Down.Size = new global::System.Drawing.Size(26, 26);
            Task_Toolst_Down.Tag = "Move Down";
            Task_Toolst_Down.Text = "ToolStripButton7";
            Task_Toolst_Down.ToolTipText = "Move Down";
            // 
            // Tasks_Class
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            AutoSize = true;
            this.Controls.Add(Dep_Order_Sort_RadioButton);
            this.Controls.Add(Name_Sort_RadioButton);
            this.Controls.Add(SplitContainer1);
            this.Controls.Add(Status_Label);
            this.Controls.Add(Client_ToolStrip);
            Name = "Tasks_Class";
            Size = new global::System.Drawing.Size(634, 458);
            Task_ContextMenu.ResumeLayout(false);
            SplitContainer1.Panel1.ResumeLayout(false);
            ((global::System.ComponentModel.ISupportInitialize)(SplitContainer1)).EndInit();
            SplitContainer1.ResumeLayout(false);
            Client_ToolStrip.ResumeLayout(false);
            Client_ToolStrip.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Status line docked at the bottom; InitializeComponent gives it placeholder text that the
        /// constructor then clears to an empty string.
        /// </summary>
        internal virtual System.Windows.Forms.Label Status_Label
        {
            get
            {
                return _Status_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Status_Label = value;
            }
        }

        private System.Windows.Forms.Label _Status_Label;
        /// <summary>
        /// The task list. Its setter moves the VisibleChanged, Resize, SelectedIndexChanged and
        /// DoubleClick handlers from the old instance to the new one. This matters because
        /// Load_Tasks hands the list back by ref and the result is assigned through this setter;
        /// assigning the same instance again unhooks and then rehooks, leaving each handler
        /// attached once.
        /// </summary>
        internal virtual System.Windows.Forms.ListView Task_ListView
        {
            get
            {
                return _Task_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The delegates are built once per call, so equal delegates are removed from the
                // old list and added to the new one; an event removal only takes effect when the
                // delegate matches the one added.
                EventHandler value_VisibleChanged = Task_ListView_VisibleChanged;
                EventHandler value_Resize = Task_ListView_Resize;
                EventHandler value_SelectedIndexChanged = Task_ListView_SelectedIndexChanged;
                EventHandler value_DoubleClick = Task_ListView_DoubleClick;
                ListView listView = _Task_ListView;
                // Null on the first assignment from InitializeComponent, so there is nothing to
                // unhook then.
                if (listView != null)
                {
                    listView.VisibleChanged -= value_VisibleChanged;
                    listView.Resize -= value_Resize;
                    listView.SelectedIndexChanged -= value_SelectedIndexChanged;
                    listView.DoubleClick -= value_DoubleClick;
                }

                _Task_ListView = value;
                listView = _Task_ListView;
                // Assigning null leaves the property empty with no handlers attached to any list.
                if (listView != null)
                {
                    listView.VisibleChanged += value_VisibleChanged;
                    listView.Resize += value_Resize;
                    listView.SelectedIndexChanged += value_SelectedIndexChanged;
                    listView.DoubleClick += value_DoubleClick;
                }
            }
        }

        private System.Windows.Forms.ListView _Task_ListView;
        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader1
        {
            get
            {
                return _ColumnHeader1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnHeader1 = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _ColumnHeader1;
        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader2
        {
            get
            {
                return _ColumnHeader2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnHeader2 = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _ColumnHeader2;
        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader3
        {
            get
            {
                return _ColumnHeader3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnHeader3 = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _ColumnHeader3;
        /// <summary>
        /// Fourth column, created with width 0 so it stays hidden. It holds each task's deployment
        /// order, which sorting by index 3 uses and which Task_Up and Task_Down rewrite.
        /// Task_ListView_Resize sets widths only for columns 0 to 2, so this column stays at 0.
        /// </summary>
        internal virtual System.Windows.Forms.ColumnHeader System_Index
        {
            get
            {
                return _System_Index;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Index = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _System_Index;
        internal virtual System.Windows.Forms.ContextMenuStrip Task_ContextMenu
        {
            get
            {
                return _Task_ContextMenu;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_ContextMenu = value;
            }
        }

        private System.Windows.Forms.ContextMenuStrip _Task_ContextMenu;
        /// <summary>
        /// Same swap pattern as Task_ListView, for a single Click handler: the old item loses
        /// Task_Context_Add_Click and the new item gains it. The other menu items and toolbar
        /// buttons with handlers below follow this pattern, each with a Click handler that forwards
        /// to a shared operation.
        /// </summary>
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Add
        {
            get
            {
                return _Task_Context_Add;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Add_Click;
                ToolStripMenuItem item = _Task_Context_Add;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Add = value;
                item = _Task_Context_Add;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Add;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Edit
        {
            get
            {
                return _Task_Context_Edit;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Edit_Click;
                ToolStripMenuItem item = _Task_Context_Edit;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Edit = value;
                item = _Task_Context_Edit;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Edit;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Explore
        {
            get
            {
                return _Task_Context_Explore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Explore_Click;
                ToolStripMenuItem item = _Task_Context_Explore;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Explore = value;
                item = _Task_Context_Explore;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Explore;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Delete
        {
            get
            {
                return _Task_Context_Delete;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Delete_Click;
                ToolStripMenuItem item = _Task_Context_Delete;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Delete = value;
                item = _Task_Context_Delete;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Delete;
        /// <summary>
        /// Hidden by InitializeComponent, yet Buttoms_Check still enables it by name; the visible
        /// toolbar import button reaches the same Start_Import_Task.
        /// </summary>
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Import
        {
            get
            {
                return _Task_Context_Import;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Import_Click;
                ToolStripMenuItem item = _Task_Context_Import;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Import = value;
                item = _Task_Context_Import;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Import;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Assignments
        {
            get
            {
                return _Task_Assignments;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Assignments_Click;
                ToolStripMenuItem item = _Task_Assignments;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Assignments = value;
                item = _Task_Assignments;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Assignments;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Redeploy
        {
            get
            {
                return _Task_Context_Redeploy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Redeploy_Click;
                ToolStripMenuItem item = _Task_Context_Redeploy;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Redeploy = value;
                item = _Task_Context_Redeploy;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Redeploy;
        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator11
        {
            get
            {
                return _ToolStripSeparator11;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator11 = value;
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator11;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Up
        {
            get
            {
                return _Task_Context_Up;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Up_Click;
                ToolStripMenuItem item = _Task_Context_Up;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Up = value;
                item = _Task_Context_Up;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Up;
        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Down
        {
            get
            {
                return _Task_Context_Down;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Context_Down_Click;
                ToolStripMenuItem item = _Task_Context_Down;
                if (item != null)
                {
                    item.Click -= value_Click;
                }

                _Task_Context_Down = value;
                item = _Task_Context_Down;
                if (item != null)
                {
                    item.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Down;
        /// <summary>
        /// Carries the only CheckedChanged handler of the two sort buttons. Both sit in the same
        /// container, so checking either one unchecks the other, and this one handler sees every
        /// switch between the two sort orders.
        /// </summary>
        internal virtual System.Windows.Forms.RadioButton Name_Sort_RadioButton
        {
            get
            {
                return _Name_Sort_RadioButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = Name_Sort_RadioButton_CheckedChanged;
                RadioButton button = _Name_Sort_RadioButton;
                if (button != null)
                {
                    button.CheckedChanged -= value_CheckedChanged;
                }

                _Name_Sort_RadioButton = value;
                button = _Name_Sort_RadioButton;
                if (button != null)
                {
                    button.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private System.Windows.Forms.RadioButton _Name_Sort_RadioButton;
        /// <summary>
        /// Has no handler of its own: checking it unchecks Name_Sort_RadioButton, whose handler
        /// then sorts by deployment order.
        /// </summary>
        internal virtual System.Windows.Forms.RadioButton Dep_Order_Sort_RadioButton
        {
            get
            {
                return _Dep_Order_Sort_RadioButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Dep_Order_Sort_RadioButton = value;
            }
        }

        private System.Windows.Forms.RadioButton _Dep_Order_Sort_RadioButton;
        internal virtual System.Windows.Forms.SplitContainer SplitContainer1
        {
            get
            {
                return _SplitContainer1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SplitContainer1 = value;
            }
        }

        private System.Windows.Forms.SplitContainer _SplitContainer1;
        internal virtual System.Windows.Forms.ToolStrip Client_ToolStrip
        {
            get
            {
                return _Client_ToolStrip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Client_ToolStrip = value;
            }
        }

        private System.Windows.Forms.ToolStrip _Client_ToolStrip;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Add
        {
            get
            {
                return _Task_Toolst_Add;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Add_Click;
                ToolStripButton button = _Task_Toolst_Add;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Add = value;
                button = _Task_Toolst_Add;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Add;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Details
        {
            get
            {
                return _Task_Toolst_Details;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Details_Click;
                ToolStripButton button = _Task_Toolst_Details;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Details = value;
                button = _Task_Toolst_Details;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Details;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Explore
        {
            get
            {
                return _Task_Toolst_Explore;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Explore_Click;
                ToolStripButton button = _Task_Toolst_Explore;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Explore = value;
                button = _Task_Toolst_Explore;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Explore;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Delete
        {
            get
            {
                return _Task_Toolst_Delete;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Delete_Click;
                ToolStripButton button = _Task_Toolst_Delete;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Delete = value;
                button = _Task_Toolst_Delete;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Delete;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Import
        {
            get
            {
                return _Task_Toolst_Import;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Import_Click;
                ToolStripButton button = _Task_Toolst_Import;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Import = value;
                button = _Task_Toolst_Import;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Import;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Assignments
        {
            get
            {
                return _Task_Toolst_Assignments;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Assignments_Click;
                ToolStripButton button = _Task_Toolst_Assignments;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Assignments = value;
                button = _Task_Toolst_Assignments;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Assignments;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Redeploy
        {
            get
            {
                return _Task_Toolst_Redeploy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Redeploy_Click;
                ToolStripButton button = _Task_Toolst_Redeploy;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Redeploy = value;
                button = _Task_Toolst_Redeploy;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Redeploy;
        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator8
        {
            get
            {
                return _ToolStripSeparator8;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator8 = value;
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator8;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Up
        {
            get
            {
                return _Task_Toolst_Up;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Up_Click;
                ToolStripButton button = _Task_Toolst_Up;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Up = value;
                button = _Task_Toolst_Up;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Up;
        internal virtual System.Windows.Forms.ToolStripButton Task_Toolst_Down
        {
            get
            {
                return _Task_Toolst_Down;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Task_Toolst_Down_Click;
                ToolStripButton button = _Task_Toolst_Down;
                if (button != null)
                {
                    button.Click -= value_Click;
                }

                _Task_Toolst_Down = value;
                button = _Task_Toolst_Down;
                if (button != null)
                {
                    button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Task_Toolst_Down;
        /// <summary>
        /// True when this panel shows system tasks and false for user tasks. It is set once in the
        /// constructor and then selects the ini setting, the list Load_Tasks fills, the index saved
        /// by Save_Task_Index, the last-task setting and the redeploy target type.
        /// </summary>
        private bool System_Task
        {
            get
            {
                return _System_Task;
            }

            set
            {
                _System_Task = value;
            }
        }

        private bool _System_Task;
        /// <summary>
        /// The ini setting, Module1.System_Ini or Module1.User_Ini, that is passed to
        /// Save_Data.Save_Task_Delete and to each Task_Form this panel opens.
        /// </summary>
        private string The_Ini
        {
            get
            {
                return _The_Ini;
            }

            set
            {
                _The_Ini = value;
            }
        }

        private string _The_Ini;


        #region Starting

        /// <summary>
        /// Builds the panel for system tasks when Is_System_Task is true and for user tasks
        /// otherwise. Load is hooked before InitializeComponent, and the list is filled only in
        /// Tasks_Class_Load, so it stays empty until the control first loads.
        /// </summary>
        public Tasks_Class(bool Is_System_Task)
        {
            Load += Tasks_Class_Load;
            InitializeComponent();
            // Keyboard shortcuts for the list: Insert adds a task and Delete removes the focused
            // one.
            Task_ListView.KeyDown += Task_ListView_KeyDown;
            // A click gives the list the focus for its keys; under Mono it only made the list the
            // panel's active control.
            Task_ListView.MouseDown += (sender, e) => Task_ListView.Focus();
            Status_Label.Text = "";
            System_Task = Is_System_Task;
            // The ini choice is made only here; nothing else in the class assigns The_Ini.
            if (System_Task)
                The_Ini = Module1.System_Ini;
            else
                The_Ini = Module1.User_Ini;
        }

        #endregion


        #region Control functions

        /// <summary>
        /// Removes the task from the [Tasks] list and drops its section, after the user confirms;
        /// then the task lists and the assignment panels' task choices are reloaded.
        /// </summary>
        public void Task_Delete(string Task_Name)
        {
            // Any answer other than Yes returns before anything is saved or reloaded.
            if (Interaction.MsgBox("Delete task \"" + Task_Name + "\" ?", MsgBoxStyle.YesNo | MsgBoxStyle.Question, "Delete Task") != MsgBoxResult.Yes)
            {
                return;
            }

            // The save comes before the reload so that Load_Tasks rebuilds the list after the task
            // is gone.
            Save_Data.Save_Task_Delete(The_Ini, Task_Name);
            // Load_Tasks takes the list by ref. The result goes back through the Task_ListView
            // setter, which keeps the event handlers on whatever instance comes back.
            var tempLoad_Tasks = Task_ListView;
            Module1.Load_Tasks(System_Task, ref tempLoad_Tasks);
            Task_ListView = tempLoad_Tasks;
            // Both assignment panels refresh their task choices, since either one could still
            // offer the deleted name.
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Assignments_Task();
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Assignments_Task();
            // The reloaded list may have no selection, so the buttons are reset to match.
            Buttoms_Check();
        }

        /// <summary>
        /// Sets the toolbar buttons and context-menu items from the selection. Everything is first
        /// reset to the no-selection state, where only Add and Import stay enabled. With a row
        /// selected the per-task actions are enabled, and Move Up and Move Down only when the
        /// list's Tag says it is in deployment order. Example: a selected row after a name sort
        /// gets Edit, Explore, Delete, Redeploy and Assign, while Up and Down stay off.
        /// </summary>
        public void Buttoms_Check()
        {
            Task_Toolst_Add.Enabled = true;
            Task_Toolst_Import.Enabled = true;
            Task_Toolst_Details.Enabled = false;
            Task_Toolst_Explore.Enabled = false;
            Task_Toolst_Delete.Enabled = false;
            Task_Toolst_Redeploy.Enabled = false;
            Task_Toolst_Assignments.Enabled = false;
            Task_Toolst_Up.Enabled = false;
            Task_Toolst_Down.Enabled = false;
            // Menu items are looked up by their Name strings. Each key must equal a Name set in
            // InitializeComponent, or the lookup finds no item.
            Task_ContextMenu.Items["Task_Context_Add"].Enabled = true;
            Task_ContextMenu.Items["Task_Context_Import"].Enabled = true;
            Task_ContextMenu.Items["Task_Context_Edit"].Enabled = false;
            Task_ContextMenu.Items["Task_Context_Explore"].Enabled = false;
            Task_ContextMenu.Items["Task_Context_Delete"].Enabled = false;
            Task_ContextMenu.Items["Task_Context_Redeploy"].Enabled = false;
            Task_ContextMenu.Items["Task_Assignments"].Enabled = false;
            Task_ContextMenu.Items["Task_Context_Up"].Enabled = false;
            Task_ContextMenu.Items["Task_Context_Down"].Enabled = false;
            if (Task_ListView.SelectedItems.Count > 0)
            {
                Task_Toolst_Add.Enabled = true;
                Task_Toolst_Import.Enabled = true;
                Task_Toolst_Details.Enabled = true;
                Task_Toolst_Explore.Enabled = true;
                Task_Toolst_Delete.Enabled = true;
                Task_Toolst_Redeploy.Enabled = true;
                Task_Toolst_Assignments.Enabled = true;
                // Task_Listview_Sort stores the mode as a sentence in Tag, and it is compared here
                // ignoring case. A change to that sentence must be made in Task_Listview_Sort and
                // in both checks here.
                if (Conversions.ToString(Task_ListView.Tag).ToUpper().Equals("Tasks listed in order of deployment".ToUpper()))
                {
                    Task_Toolst_Up.Enabled = true;
                    Task_Toolst_Down.Enabled = true;
                }
                Task_ContextMenu.Items["Task_Context_Add"].Enabled = true;
                Task_ContextMenu.Items["Task_Context_Import"].Enabled = true;
                Task_ContextMenu.Items["Task_Context_Edit"].Enabled = true;
                Task_ContextMenu.Items["Task_Context_Explore"].Enabled = true;
                Task_ContextMenu.Items["Task_Context_Delete"].Enabled = true;
                Task_ContextMenu.Items["Task_Context_Redeploy"].Enabled = true;
                Task_ContextMenu.Items["Task_Assignments"].Enabled = true;
                if (Conversions.ToString(Task_ListView.Tag).ToUpper().Equals("Tasks listed in order of deployment".ToUpper()))
                {
                    Task_ContextMenu.Items["Task_Context_Up"].Enabled = true;
                    Task_ContextMenu.Items["Task_Context_Down"].Enabled = true;
                }
            }
        }

        #endregion


        #region Keystroke for Task Screen

        /// <summary>
        /// Insert opens the Add form even when nothing is selected. Delete acts only when a row is
        /// selected and passes the focused row's name to Task_Delete, which asks for confirmation.
        /// </summary>
        private void Task_ListView_KeyDown(object sender, KeyEventArgs e)
        {

            switch (e.KeyCode)
            {
                case Keys.Insert:
                    {
                        Task_Add();
                        break;
                    }
                case Keys.Delete:
                    {
                        if (Task_ListView.SelectedItems.Count != 0)
                        {
                            Task_Delete(Task_ListView.FocusedItem.Text);
                        }

                        break;
                    }
            }
        }

        #endregion


        #region Control events

        /// <summary>
        /// Runs when the list is shown or hidden. When the list is shown with nothing selected, it
        /// selects, focuses and scrolls to the first row, then rebuilds the detail panel for the
        /// focused task, passes its name to both assignment panels and stores it as the last system
        /// or user task. When a row is already selected it returns at once, so a returning user
        /// keeps their row and detail panel.
        /// </summary>
        private void Task_ListView_VisibleChanged(object sender, EventArgs e)
        {
            if (Task_ListView.Visible == false)
                return;
            if (Task_ListView.SelectedItems.Count != 0)
                return;
            if (Task_ListView.Items.Count > 0)
            {
                Task_ListView.Items[0].Selected = true;
                Task_ListView.Items[0].Focused = true;
                Task_ListView.Items[0].EnsureVisible();
            }

            // An empty list leaves FocusedItem null, so the detail panel keeps whatever it held
            // before.
            if (!(Task_ListView.FocusedItem is null))
            {
                // Each old detail control is disposed through a late-bound Dispose call before the
                // panel is cleared, so replacing it does not leave the old control's resources
                // held.
                foreach (var Old_Detail_Control in SplitContainer1.Panel2.Controls)
                    NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(Old_Detail_Control), null, "Dispose", new object[] { }, null, null, null, true);
                // The new Task_Control opens the focused task in Modify mode and fills the
                // right-hand panel.
                var Added_Task_Control = new Task_Control(System_Task, Task_Control.Task_Action_Types.Modify, Task_ListView.FocusedItem.Text, My.MyProject.Forms.SOLMEREN_Deploy_Form);
                Added_Task_Control.Dock = DockStyle.Fill;
                SplitContainer1.Panel2.Controls.Clear();
                SplitContainer1.Panel2.Controls.Add(Added_Task_Control);
            }

            // Each outside update sits in its own try, with the error cleared and ignored, so a
            // null focused item or an assignment panel that is not ready stops only that one step.
            try
            {
                My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = Task_ListView.FocusedItem.Text;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            try
            {
                My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = Task_ListView.FocusedItem.Text;
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // The last-used task is stored separately for the system and user lists, as
            // System_Task picks.
            if (System_Task)
            {
                try
                {
                    Module1.User_Settings.Last_System_Task = Task_ListView.FocusedItem.Text;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
            }
            else
            {
                try
                {
                    Module1.User_Settings.Last_User_Task = Task_ListView.FocusedItem.Text;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
            }

            // Focus returns to the list so its keyboard shortcuts work at once.
            Task_ListView.Focus();
        }

        /// <summary>
        /// Gives a fixed 65 pixels to the Status column and splits the rest of the width evenly
        /// between Name and Description. Example: a width of 299 gives (299 − 65) / 100 × 50 = 117,
        /// so Name and Description get 117 each; a width of 465 gives 200 each. The hidden order
        /// column is not touched.
        /// </summary>
        private void Task_ListView_Resize(object sender, EventArgs e)
        {
            long column0Width = unchecked((long)System.Math.Round((Task_ListView.Width - 65) / 100.0d * 50.0d));
            Task_ListView.Columns[0].Width = unchecked((int)column0Width);
            Task_ListView.Columns[1].Width = unchecked((int)column0Width);
            Task_ListView.Columns[2].Width = 65;
        }

        /// <summary>
        /// Sorts the list once by the given column, then removes the sorter so the result stays as
        /// a plain item order that Task_Up and Task_Down can rearrange by hand. Binary_Sort is
        /// false for the text columns 0 to 2 and true for any other index, such as 3, the
        /// deployment-order column. Index 3 marks the Tag as deployment order and every other index
        /// marks it as other order; Buttoms_Check reads that Tag to allow or block Up and Down.
        /// </summary>
        public void Task_Listview_Sort(int Culumn_Index)
        {
            var LVC = new ListViewColumnSorter();
            if (Culumn_Index == 0 || Culumn_Index == 1 || Culumn_Index == 2)
                LVC.Binary_Sort = false;
            else
                LVC.Binary_Sort = true;
            LVC.SortColumn = Culumn_Index;
            // Always ascending, with no toggle on repeated calls for the same column.
            LVC.Order = SortOrder.Ascending;
            Task_ListView.ListViewItemSorter = LVC;
            Task_ListView.Sort();
            Task_ListView.Sorting = SortOrder.None;
            Task_ListView.ListViewItemSorter = null;
            if (Culumn_Index == 3)
                Task_ListView.Tag = "Tasks listed in order of deployment";
            else
                Task_ListView.Tag = "Tasks listed in order of other";
            // The Tag has just changed, so the Up and Down buttons are reset to match.
            Buttoms_Check();
        }

        /// <summary>
        /// Opens a Task_Form in Modify mode for the focused task, with this panel's ini setting and
        /// the task's production location from Module1.Get_Task_Production_Location. Setting
        /// Visible rather than showing a dialog returns at once, so the list stays usable while the
        /// form is open.
        /// </summary>
        public void Task_Details()
        {
            var Task_Window = new Task_Form(System_Task, Task_Form.Task_Action_Types.Modify, Task_ListView.FocusedItem.Text, The_Ini, Module1.Get_Task_Production_Location(System_Task, Task_ListView.FocusedItem.Text), My.MyProject.Forms.SOLMEREN_Deploy_Form);
            Task_Window.Visible = true;
            Task_Window.Select();
        }

        /// <summary>
        /// Opens the same form in Add mode, with an empty name and location for the new task.
        /// </summary>
        private void Task_Add()
        {
            var Task_Window = new Task_Form(System_Task, Task_Form.Task_Action_Types.Add, "", The_Ini, "", My.MyProject.Forms.SOLMEREN_Deploy_Form);
            Task_Window.Visible = true;
            Task_Window.Select();
        }

        /// <summary>
        /// Opens the redeploy form for the selected task, with target type 2 for computer tasks and
        /// 3 for user tasks, as this panel's System_Task says. With no selection the form is
        /// created but never shown.
        /// </summary>
        private void Task_Redeploy()
        {
            const int target_type_computer = 2;
            var Redeploy = new Redeploy_Form();
            const int target_type_user = 3;
            if (System_Task)
            {
                {
                    ref var withBlock = ref Redeploy;
                    if (Task_ListView.SelectedItems.Count > 0)
                    {
                        withBlock.Target_Type = target_type_computer;
                        // The first selected row's name is used; MultiSelect is off, so it is the
                        // only selected row.
                        withBlock.Task_Name = Task_ListView.SelectedItems[0].Text;
                        withBlock.Visible = true;
                        withBlock.Focus();
                    }
                }
            }
            else
            {
                {
                    ref var withBlock1 = ref Redeploy;
                    if (Task_ListView.SelectedItems.Count > 0)
                    {
                        withBlock1.Target_Type = target_type_user;
                        withBlock1.Task_Name = Task_ListView.SelectedItems[0].Text;
                        withBlock1.Visible = true;
                        withBlock1.Focus();
                    }
                }
            }
        }

        /// <summary>
        /// Sends the selected task's name to both assignment panels, then selects the
        /// Assign_Systems or Assign_Users child of the tree's third root node, as System_Task
        /// picks, and moves focus to the tree. It relies on that node layout and on a row being
        /// selected; the buttons that call it are enabled only with a selection.
        /// </summary>
        public void Do_Task_Assignments()
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = Task_ListView.SelectedItems[0].Text;
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = Task_ListView.SelectedItems[0].Text;
            if (System_Task)
            {
                My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.SelectedNode = My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Nodes[2].Nodes["Assign_Systems"];
            }
            else
            {
                My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.SelectedNode = My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Nodes[2].Nodes["Assign_Users"];
            }

            My.MyProject.Forms.SOLMEREN_Deploy_Form.TreeView1.Focus();
        }

        /// <summary>
        /// Moves the focused row up one place and renumbers the two rows that swapped. Example:
        /// rows A, B, C with orders 0, 1, 2 and C focused at index 2. C is removed and inserted at
        /// 1, giving A, C, B; the loop covers indexes 1 and 2, so C gets 1 and B gets 2, and both
        /// are saved with Save_Task_Index. A focused index of 0 or −1 leaves the list unchanged.
        /// </summary>
        private void Task_Up()
        {
            // BeginUpdate and EndUpdate hold back repainting while the row is removed and
            // reinserted, so the list redraws once.
            Task_ListView.BeginUpdate();
            int Task_Index = Task_ListView.FocusedItem.Index;
            ListViewItem FocusedItem = Task_ListView.FocusedItem;
            if (!(Task_Index == 0 | Task_Index == -1))
            {
                Task_ListView.Items.RemoveAt(Task_Index);
                Task_ListView.Items.Insert(unchecked(Task_Index - 1), FocusedItem);
                // Focus is set back on the moved item so that EnsureVisible and any further move
                // act on it.
                Task_ListView.FocusedItem = FocusedItem;
                int loopTo = Task_Index;
                for (int item_index = unchecked(Task_Index - 1); item_index <= loopTo; item_index = unchecked(item_index + 1))
                {
                    // The new order is the row's list position, so positions and stored orders
                    // agree only while the list is sorted by deployment order. That is the only
                    // mode in which Buttoms_Check enables the move.
                    Task_ListView.Items[item_index].SubItems[3].Text = Conversions.ToString(item_index);
                    Save_Data.Save_Task_Index(System_Task, Task_ListView.Items[item_index].SubItems[0].Text, Conversions.ToString(item_index));
                }
            }

            Task_ListView.FocusedItem.EnsureVisible();
            Task_ListView.EndUpdate();
        }

        /// <summary>
        /// Mirror of Task_Up. Example: rows A, B, C with A focused at index 0. A moves to index 1,
        /// giving B, A, C; the loop covers indexes 0 and 1, so B gets 0 and A gets 1. The last row
        /// (index Count − 1) or a focused index of −1 stays in place.
        /// </summary>
        private void Task_Down()
        {
            Task_ListView.BeginUpdate();
            int Task_Index = Task_ListView.FocusedItem.Index;
            ListViewItem FocusedItem = Task_ListView.FocusedItem;
            if (!(Task_Index == unchecked(Task_ListView.Items.Count - 1) | Task_Index == -1))
            {
                Task_ListView.Items.RemoveAt(Task_Index);
                Task_ListView.Items.Insert(unchecked(Task_Index + 1), FocusedItem);
                Task_ListView.FocusedItem = FocusedItem;
                int loopTo = unchecked(Task_Index + 1);
                for (int item_index = Task_Index; item_index <= loopTo; item_index = unchecked(item_index + 1))
                {
                    Task_ListView.Items[item_index].SubItems[3].Text = Conversions.ToString(item_index);
                    Save_Data.Save_Task_Index(System_Task, Task_ListView.Items[item_index].SubItems[0].Text, Conversions.ToString(item_index));
                }
            }

            Task_ListView.FocusedItem.EnsureVisible();
            Task_ListView.EndUpdate();
        }

        /// <summary>
        /// Shows the default Import_Task_Form instance and tells it whether a system task or a user
        /// task is being imported.
        /// </summary>
        private void Start_Import_Task()
        {
            My.MyProject.Forms.Import_Task_Form.Visible = true;
            My.MyProject.Forms.Import_Task_Form.Select();
            My.MyProject.Forms.Import_Task_Form.System_Task = System_Task;
        }

        /// <summary>
        /// Runs on each selection change and may also be called from outside. Buttoms_Check goes
        /// first so the buttons follow the selection even when no row has focus. With a focused row
        /// it swaps the detail control, passes the name to both assignment panels and saves it as
        /// the last system or user task, with each outside step guarded on its own.
        /// </summary>
        public void Selection_Changed()
        {
            Buttoms_Check();
            if (!(Task_ListView.FocusedItem is null))
            {
                foreach (var Old_Detail_Control in SplitContainer1.Panel2.Controls)
                    NewLateBinding.LateCall(RuntimeHelpers.GetObjectValue(Old_Detail_Control), null, "Dispose", new object[] { }, null, null, null, true);
                var Added_Task_Control = new Task_Control(System_Task, Task_Control.Task_Action_Types.Modify, Task_ListView.FocusedItem.Text, My.MyProject.Forms.SOLMEREN_Deploy_Form);
                Added_Task_Control.Dock = DockStyle.Fill;
                SplitContainer1.Panel2.Controls.Clear();
                SplitContainer1.Panel2.Controls.Add(Added_Task_Control);
            }

            // These updates are skipped as a whole when no row has focus, so the assignment panels
            // and the saved setting keep their previous task.
            if (!(Task_ListView.FocusedItem is null))
            {
                try
                {
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = Task_ListView.FocusedItem.Text;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }

                try
                {
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = Task_ListView.FocusedItem.Text;
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }

                if (System_Task)
                {
                    try
                    {
                        Module1.User_Settings.Last_System_Task = Task_ListView.FocusedItem.Text;
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        ProjectData.ClearProjectError();
                    }
                }
                else
                {
                    try
                    {
                        Module1.User_Settings.Last_User_Task = Task_ListView.FocusedItem.Text;
                    }
                    catch (Exception ex)
                    {
                        ProjectData.SetProjectError(ex);
                        ProjectData.ClearProjectError();
                    }
                }
            }

            Task_ListView.Focus();
        }

        private void Task_ListView_SelectedIndexChanged(object sender, EventArgs e)
        {
            Selection_Changed();
        }

        /// <summary>
        /// A double-click opens the Modify form for the focused row.
        /// </summary>
        private void Task_ListView_DoubleClick(object sender, EventArgs e)
        {
            Task_Details();
        }

        /// <summary>
        /// Each toolbar button and its context-menu twin call the same operation, so a change made
        /// in that operation reaches both.
        /// </summary>
        private void Task_Toolst_Add_Click(object sender, EventArgs e)
        {
            Task_Add();
        }

        private void Task_Context_Add_Click(object sender, EventArgs e)
        {
            Task_Add();
        }

        private void Task_Toolst_Details_Click(object sender, EventArgs e)
        {
            Task_Details();
        }

        private void Task_Context_Edit_Click(object sender, EventArgs e)
        {
            Task_Details();
        }

        /// <summary>
        /// Opens the focused task's folder through Module1.Task_Explore for this panel's kind of
        /// task; the button is enabled only while a row is selected.
        /// </summary>
        private void Task_Toolst_Explore_Click(object sender, EventArgs e)
        {
            Module1.Task_Explore(System_Task, Task_ListView.FocusedItem.Text);
        }

        private void Task_Context_Explore_Click(object sender, EventArgs e)
        {
            Module1.Task_Explore(System_Task, Task_ListView.FocusedItem.Text);
        }

        /// <summary>
        /// Deletion goes through Task_Delete, which asks for confirmation before saving.
        /// </summary>
        private void Task_Toolst_Delete_Click(object sender, EventArgs e)
        {
            Task_Delete(Task_ListView.FocusedItem.Text);
        }

        private void Task_Context_Delete_Click(object sender, EventArgs e)
        {
            Task_Delete(Task_ListView.FocusedItem.Text);
        }

        private void Task_Toolst_Import_Click(object sender, EventArgs e)
        {
            Start_Import_Task();
        }

        private void Task_Context_Import_Click(object sender, EventArgs e)
        {
            Start_Import_Task();
        }

        /// <summary>
        /// Do_Task_Assignments reads SelectedItems[0]; this entry and its menu twin are enabled
        /// only with a selection.
        /// </summary>
        private void Task_Toolst_Assignments_Click(object sender, EventArgs e)
        {
            Do_Task_Assignments();
        }

        private void Task_Assignments_Click(object sender, EventArgs e)
        {
            Do_Task_Assignments();
        }

        private void Task_Toolst_Redeploy_Click(object sender, EventArgs e)
        {
            Task_Redeploy();
        }

        private void Task_Context_Redeploy_Click(object sender, EventArgs e)
        {
            Task_Redeploy();
        }

        /// <summary>
        /// Up and Down are enabled only when a row is selected and the list is in deployment-order
        /// mode.
        /// </summary>
        private void Task_Toolst_Up_Click(object sender, EventArgs e)
        {
            Task_Up();
        }

        private void Task_Context_Up_Click(object sender, EventArgs e)
        {
            Task_Up();
        }

        private void Task_Toolst_Down_Click(object sender, EventArgs e)
        {
            Task_Down();
        }

        private void Task_Context_Down_Click(object sender, EventArgs e)
        {
            Task_Down();
        }

        /// <summary>
        /// When checked, it sorts by name (column 0). When unchecked, the deployment-order button
        /// has taken over, so it sorts by column 3. It also runs while InitializeComponent sets
        /// this button's Checked to true, when the list is still empty.
        /// </summary>
        private void Name_Sort_RadioButton_CheckedChanged(object sender, EventArgs e)
        {
            if (Name_Sort_RadioButton.Checked)
                Task_Listview_Sort(0);
            else
                Task_Listview_Sort(3);
        }

        /// <summary>
        /// Fills the list from Module1.Load_Tasks for the kind System_Task names; the two branches
        /// differ only in the flag they pass. It then sets the buttons for the empty selection and
        /// sorts by name, which also marks the Tag as other order.
        /// </summary>
        private void Tasks_Class_Load(object sender, EventArgs e)
        {
            if (System_Task == true)
            {
                var tempLoad_Tasks = Task_ListView;
                Module1.Load_Tasks(true, ref tempLoad_Tasks);
                Task_ListView = tempLoad_Tasks;
            }

            else
            {
                var tempLoad_Tasks = Task_ListView;
                Module1.Load_Tasks(false, ref tempLoad_Tasks);
                Task_ListView = tempLoad_Tasks;
            }

            Buttoms_Check();
            // Sorting here does not change the radio buttons, so Sort by Name stays checked as
            // InitializeComponent left it.
            Task_Listview_Sort(0);
            // Mono stacks the docked toolbar's window over the sort buttons; a change of the
            // order once the windows exist puts them back on top.
            Name_Sort_RadioButton.BringToFront();
        }

        #endregion
    }
}
