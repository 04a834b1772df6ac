using System.Runtime.CompilerServices;

namespace SysaTec {
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class User_Affinity_Form : System.Windows.Forms.Form
    {
        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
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

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(User_Affinity_Form));
            StatusStrip = new System.Windows.Forms.StatusStrip();
            ToolStripStatusLabel = new System.Windows.Forms.ToolStripStatusLabel();
            ToolTip = new System.Windows.Forms.ToolTip(components);
            Assign_Remove_Button = new System.Windows.Forms.Button();
            Assign_Allow_Add_Button = new System.Windows.Forms.Button();
            Exit_Button = new System.Windows.Forms.Button();
            Header_Label = new System.Windows.Forms.Label();
            GroupBox3 = new System.Windows.Forms.GroupBox();
            Availiable_Label = new System.Windows.Forms.Label();
            Label1 = new System.Windows.Forms.Label();
            No_Affinity_ListView = new System.Windows.Forms.ListView();
            ColumnHeader3 = new System.Windows.Forms.ColumnHeader();
            ColumnHeader4 = new System.Windows.Forms.ColumnHeader();
            Affinity_ListView = new System.Windows.Forms.ListView();
            ColumnHeader1 = new System.Windows.Forms.ColumnHeader();
            ColumnHeader2 = new System.Windows.Forms.ColumnHeader();
            Task_ContextMenu = new System.Windows.Forms.ContextMenuStrip(components);
            Task_Context_Add = new System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Import = new System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Edit = new System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Delete = new System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Assign = new System.Windows.Forms.ToolStripMenuItem();
            Task_Context_Redeploy = new System.Windows.Forms.ToolStripMenuItem();
            ToolStripSeparator11 = new System.Windows.Forms.ToolStripSeparator();
            this.Asset_Dataset = new SysaTec.Asset_Dataset();
            SystemsUsersBindingSource = new System.Windows.Forms.BindingSource(components);
            Systems_UsersTableAdapter = new SysaTec.Asset_DatasetTableAdapters.Systems_UsersTableAdapter();
            Panel1 = new System.Windows.Forms.Panel();
            StatusStrip.SuspendLayout();
            GroupBox3.SuspendLayout();
            Task_ContextMenu.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).BeginInit();
            ((System.ComponentModel.ISupportInitialize)SystemsUsersBindingSource).BeginInit();
            SuspendLayout();
            // 
            // StatusStrip
            // 
            StatusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { ToolStripStatusLabel });
            StatusStrip.Location = new System.Drawing.Point(0, 445);
            StatusStrip.Name = "StatusStrip";
            StatusStrip.Size = new System.Drawing.Size(574, 22);
            StatusStrip.TabIndex = 7;
            StatusStrip.Text = "StatusStrip";
            // 
            // ToolStripStatusLabel
            // 
            ToolStripStatusLabel.Name = "ToolStripStatusLabel";
            ToolStripStatusLabel.Size = new System.Drawing.Size(0, 17);
            // 
            // Assign_Remove_Button
            // 
            Assign_Remove_Button.Anchor = System.Windows.Forms.AnchorStyles.Top;
            Assign_Remove_Button.Image = My.Resources.Resources.Arrow_Right_Green;
            Assign_Remove_Button.Location = new System.Drawing.Point(264, 81);
            Assign_Remove_Button.Margin = new System.Windows.Forms.Padding(0);
            Assign_Remove_Button.Name = "Assign_Remove_Button";
            Assign_Remove_Button.Size = new System.Drawing.Size(21, 21);
            Assign_Remove_Button.TabIndex = 2;
            Assign_Remove_Button.TabStop = false;
            Assign_Remove_Button.Tag = "Remove Assignment";
            ToolTip.SetToolTip(Assign_Remove_Button, "Remove user(s) from system");
            Assign_Remove_Button.UseVisualStyleBackColor = true;
            // 
            // Assign_Allow_Add_Button
            // 
            Assign_Allow_Add_Button.Anchor = System.Windows.Forms.AnchorStyles.Top;
            Assign_Allow_Add_Button.Image = My.Resources.Resources.Arrow_Left_Green;
            Assign_Allow_Add_Button.Location = new System.Drawing.Point(264, 57);
            Assign_Allow_Add_Button.Name = "Assign_Allow_Add_Button";
            Assign_Allow_Add_Button.Size = new System.Drawing.Size(21, 21);
            Assign_Allow_Add_Button.TabIndex = 2;
            Assign_Allow_Add_Button.Tag = "Add Allow Assignment";
            ToolTip.SetToolTip(Assign_Allow_Add_Button, "Add user(s) to system");
            Assign_Allow_Add_Button.UseVisualStyleBackColor = true;
            // 
            // Exit_Button
            // 
            Exit_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
            Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Exit_Button.Location = new System.Drawing.Point(487, 416);
            Exit_Button.Name = "Exit_Button";
            Exit_Button.Size = new System.Drawing.Size(75, 23);
            Exit_Button.TabIndex = 3;
            Exit_Button.Text = "OK";
            Exit_Button.UseVisualStyleBackColor = true;
            // 
            // Header_Label
            // 
            Header_Label.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            Header_Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            Header_Label.Location = new System.Drawing.Point(12, 10);
            Header_Label.Name = "Header_Label";
            Header_Label.Size = new System.Drawing.Size(550, 32);
            Header_Label.TabIndex = 17;
            Header_Label.Text = "User Affinity";
            Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // GroupBox3
            // 
            GroupBox3.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            GroupBox3.Controls.Add(Availiable_Label);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(Assign_Remove_Button);
            GroupBox3.Controls.Add(Assign_Allow_Add_Button);
            GroupBox3.Controls.Add(No_Affinity_ListView);
            GroupBox3.Controls.Add(Affinity_ListView);
            GroupBox3.Location = new System.Drawing.Point(12, 45);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new System.Drawing.Size(550, 365);
            GroupBox3.TabIndex = 29;
            GroupBox3.TabStop = false;
            // 
            // Availiable_Label
            // 
            Availiable_Label.Anchor = System.Windows.Forms.AnchorStyles.Top;
            Availiable_Label.AutoSize = true;
            Availiable_Label.Location = new System.Drawing.Point(287, 16);
            Availiable_Label.Name = "Availiable_Label";
            Availiable_Label.Size = new System.Drawing.Size(80, 13);
            Availiable_Label.TabIndex = 22;
            Availiable_Label.Text = "Available Users";
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(6, 16);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(38, 13);
            Label1.TabIndex = 21;
            Label1.Text = "Affinity";
            // 
            // No_Affinity_ListView
            // 
            No_Affinity_ListView.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Right));
            No_Affinity_ListView.AutoArrange = false;
            No_Affinity_ListView.CheckBoxes = true;
            No_Affinity_ListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { ColumnHeader3, ColumnHeader4 });
            No_Affinity_ListView.FullRowSelect = true;
            No_Affinity_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            No_Affinity_ListView.HideSelection = false;
            No_Affinity_ListView.LabelWrap = false;
            No_Affinity_ListView.Location = new System.Drawing.Point(288, 32);
            No_Affinity_ListView.Name = "No_Affinity_ListView";
            No_Affinity_ListView.ShowGroups = false;
            No_Affinity_ListView.Size = new System.Drawing.Size(255, 327);
            No_Affinity_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            No_Affinity_ListView.TabIndex = 1;
            No_Affinity_ListView.UseCompatibleStateImageBehavior = false;
            No_Affinity_ListView.View = System.Windows.Forms.View.Details;
            // 
            // ColumnHeader3
            // 
            ColumnHeader3.Text = "Username";
            ColumnHeader3.Width = 80;
            // 
            // ColumnHeader4
            // 
            ColumnHeader4.Text = "Display Name";
            ColumnHeader4.Width = 170;
            // 
            // Affinity_ListView
            // 
            Affinity_ListView.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left));
            Affinity_ListView.CheckBoxes = true;
            Affinity_ListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { ColumnHeader1, ColumnHeader2 });
            Affinity_ListView.ContextMenuStrip = Task_ContextMenu;
            Affinity_ListView.FullRowSelect = true;
            Affinity_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            Affinity_ListView.HideSelection = false;
            Affinity_ListView.Location = new System.Drawing.Point(6, 32);
            Affinity_ListView.Name = "Affinity_ListView";
            Affinity_ListView.Size = new System.Drawing.Size(255, 327);
            Affinity_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            Affinity_ListView.TabIndex = 2;
            Affinity_ListView.UseCompatibleStateImageBehavior = false;
            Affinity_ListView.View = System.Windows.Forms.View.Details;
            // 
            // ColumnHeader1
            // 
            ColumnHeader1.Text = "Username";
            ColumnHeader1.Width = 80;
            // 
            // ColumnHeader2
            // 
            ColumnHeader2.Text = "Display Name";
            ColumnHeader2.Width = 170;
            // 
            // Task_ContextMenu
            // 
            Task_ContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { Task_Context_Add, Task_Context_Import, Task_Context_Edit, Task_Context_Delete, Task_Context_Assign, Task_Context_Redeploy, ToolStripSeparator11 });
            Task_ContextMenu.Name = "Clients_MenuStrip";
            Task_ContextMenu.Size = new System.Drawing.Size(188, 142);
            // 
            // Task_Context_Add
            // 
            Task_Context_Add.Image = My.Resources.Resources.Add_Transparant;
            Task_Context_Add.Name = "Task_Context_Add";
            Task_Context_Add.Size = new System.Drawing.Size(187, 22);
            Task_Context_Add.Text = "Add Task . . .";
            // 
            // Task_Context_Import
            // 
            Task_Context_Import.Image = My.Resources.Resources.Import;
            Task_Context_Import.Name = "Task_Context_Import";
            Task_Context_Import.Size = new System.Drawing.Size(187, 22);
            Task_Context_Import.Tag = "Import System Task from taskhub.example";
            Task_Context_Import.Text = "Import Task . . .";
            Task_Context_Import.Visible = false;
            // 
            // Task_Context_Edit
            // 
            Task_Context_Edit.Image = My.Resources.Resources.Tools;
            Task_Context_Edit.Name = "Task_Context_Edit";
            Task_Context_Edit.Size = new System.Drawing.Size(187, 22);
            Task_Context_Edit.Text = "Edit Task . . .";
            // 
            // Task_Context_Delete
            // 
            Task_Context_Delete.Image = My.Resources.Resources.Delete_Transparant;
            Task_Context_Delete.Name = "Task_Context_Delete";
            Task_Context_Delete.Size = new System.Drawing.Size(187, 22);
            Task_Context_Delete.Text = "Delete Task . . .";
            // 
            // Task_Context_Assign
            // 
            Task_Context_Assign.Image = My.Resources.Resources.Assign;
            Task_Context_Assign.Name = "Task_Context_Assign";
            Task_Context_Assign.Size = new System.Drawing.Size(187, 22);
            Task_Context_Assign.Text = "Task Assignments . . .";
            // 
            // Task_Context_Redeploy
            // 
            Task_Context_Redeploy.Image = My.Resources.Resources.Redo_Transparant;
            Task_Context_Redeploy.Name = "Task_Context_Redeploy";
            Task_Context_Redeploy.Size = new System.Drawing.Size(187, 22);
            Task_Context_Redeploy.Tag = "Redeploy task to assigned computers  . . . ";
            Task_Context_Redeploy.Text = "Redeploy Task . . .";
            Task_Context_Redeploy.ToolTipText = "Redeploy task  to assigned computers . . .";
            // 
            // ToolStripSeparator11
            // 
            ToolStripSeparator11.Name = "ToolStripSeparator11";
            ToolStripSeparator11.Size = new System.Drawing.Size(184, 6);
            // 
            // Asset_Dataset
            // 
            this.Asset_Dataset.DataSetName = "Asset_Dataset";
            this.Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // SystemsUsersBindingSource
            // 
            SystemsUsersBindingSource.DataMember = "Systems_Users";
            SystemsUsersBindingSource.DataSource = Asset_Dataset;
            // 
            // Systems_UsersTableAdapter
            // 
            Systems_UsersTableAdapter.ClearBeforeFill = true;
            // 
            // Panel1
            // 
            Panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            Panel1.Location = new System.Drawing.Point(0, 0);
            Panel1.Name = "Panel1";
            Panel1.Size = new System.Drawing.Size(574, 467);
            Panel1.TabIndex = 31;
            // 
            // User_Affinity_Form
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            CancelButton = Exit_Button;
            ClientSize = new System.Drawing.Size(574, 467);
            Controls.Add(Header_Label);
            Controls.Add(StatusStrip);
            Controls.Add(Exit_Button);
            Controls.Add(GroupBox3);
            Controls.Add(Panel1);
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            IsMdiContainer = true;
            Name = "User_Affinity_Form";
            Text = "SOLMEREN-Deploy    User / Device Affinity";
            StatusStrip.ResumeLayout(false);
            StatusStrip.PerformLayout();
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            Task_ContextMenu.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).EndInit();
            ((System.ComponentModel.ISupportInitialize)SystemsUsersBindingSource).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
        internal virtual System.Windows.Forms.ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel
        {
            get
            {
                return _ToolStripStatusLabel;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripStatusLabel = value;
            }
        }

        internal virtual System.Windows.Forms.StatusStrip StatusStrip
        {
            get
            {
                return _StatusStrip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _StatusStrip = value;
            }
        }

        internal virtual System.Windows.Forms.Button Exit_Button
        {
            get
            {
                return _Exit_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__ExitButton = _Exit_Button;
                if (withEventsField__ExitButton != null)
                {
                    withEventsField__ExitButton.Click -= Exit_Button_Click;
                }

                _Exit_Button = value;
                if (_Exit_Button != null)
                {
                    _Exit_Button.Click += Exit_Button_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Header_Label
        {
            get
            {
                return _Header_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Header_Label = value;
            }
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox3
        {
            get
            {
                return _GroupBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox3 = value;
            }
        }

        internal virtual System.Windows.Forms.ListView No_Affinity_ListView
        {
            get
            {
                return _No_Affinity_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _No_Affinity_ListView = value;
            }
        }

        internal virtual System.Windows.Forms.ListView Affinity_ListView
        {
            get
            {
                return _Affinity_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Affinity_ListView = value;
            }
        }

        internal virtual System.Windows.Forms.Button Assign_Remove_Button
        {
            get
            {
                return _Assign_Remove_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__RemoveButton = _Assign_Remove_Button;
                if (withEventsField__RemoveButton != null)
                {
                    withEventsField__RemoveButton.Click -= Assign_Remove_Button_Click;
                }

                _Assign_Remove_Button = value;
                if (_Assign_Remove_Button != null)
                {
                    _Assign_Remove_Button.Click += Assign_Remove_Button_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Button Assign_Allow_Add_Button
        {
            get
            {
                return _Assign_Allow_Add_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__AllowAddButton = _Assign_Allow_Add_Button;
                if (withEventsField__AllowAddButton != null)
                {
                    withEventsField__AllowAddButton.Click -= Assign_Allow_Add_Button_Click;
                }

                _Assign_Allow_Add_Button = value;
                if (_Assign_Allow_Add_Button != null)
                {
                    _Assign_Allow_Add_Button.Click += Assign_Allow_Add_Button_Click;
                }
            }
        }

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

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Add
        {
            get
            {
                return _Task_Context_Add;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Context_Add = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Import
        {
            get
            {
                return _Task_Context_Import;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Context_Import = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Edit
        {
            get
            {
                return _Task_Context_Edit;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Context_Edit = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Delete
        {
            get
            {
                return _Task_Context_Delete;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Context_Delete = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Redeploy
        {
            get
            {
                return _Task_Context_Redeploy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Context_Redeploy = value;
            }
        }

        internal virtual System.Windows.Forms.ToolStripMenuItem Task_Context_Assign
        {
            get
            {
                return _Task_Context_Assign;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Context_Assign = value;
            }
        }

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

        internal virtual System.Windows.Forms.ColumnHeader ColumnHeader4
        {
            get
            {
                return _ColumnHeader4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColumnHeader4 = value;
            }
        }

        internal virtual System.Windows.Forms.Label Availiable_Label
        {
            get
            {
                return _Availiable_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Availiable_Label = value;
            }
        }

        internal virtual System.Windows.Forms.Label Label1
        {
            get
            {
                return _Label1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }
        internal virtual Asset_Dataset Asset_Dataset
        {
            get
            {
                return _Asset_Dataset;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Asset_Dataset = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource SystemsUsersBindingSource
        {
            get
            {
                return _SystemsUsersBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsUsersBindingSource = value;
            }
        }

        internal virtual global::SysaTec.Asset_DatasetTableAdapters.Systems_UsersTableAdapter Systems_UsersTableAdapter
        {
            get
            {
                return _Systems_UsersTableAdapter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Systems_UsersTableAdapter = value;
            }
        }

        internal virtual System.Windows.Forms.Panel Panel1
        {
            get
            {
                return _Panel1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel1 = value;
            }
        }

        [AccessedThroughProperty("ToolTip")]
        private System.Windows.Forms.ToolTip _ToolTip;

        [AccessedThroughProperty("ToolStripStatusLabel")]
        private System.Windows.Forms.ToolStripStatusLabel _ToolStripStatusLabel;

        [AccessedThroughProperty("StatusStrip")]
        private System.Windows.Forms.StatusStrip _StatusStrip;

        [AccessedThroughProperty("Exit_Button")]
        private System.Windows.Forms.Button _Exit_Button;

        [AccessedThroughProperty("Header_Label")]
        private System.Windows.Forms.Label _Header_Label;

        [AccessedThroughProperty("GroupBox3")]
        private System.Windows.Forms.GroupBox _GroupBox3;

        [AccessedThroughProperty("No_Affinity_ListView")]
        private System.Windows.Forms.ListView _No_Affinity_ListView;

        [AccessedThroughProperty("Affinity_ListView")]
        private System.Windows.Forms.ListView _Affinity_ListView;

        [AccessedThroughProperty("Assign_Remove_Button")]
        private System.Windows.Forms.Button _Assign_Remove_Button;

        [AccessedThroughProperty("Assign_Allow_Add_Button")]
        private System.Windows.Forms.Button _Assign_Allow_Add_Button;

        [AccessedThroughProperty("ColumnHeader3")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader3;

        [AccessedThroughProperty("ColumnHeader1")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader1;

        [AccessedThroughProperty("ColumnHeader2")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader2;

        [AccessedThroughProperty("Task_ContextMenu")]
        private System.Windows.Forms.ContextMenuStrip _Task_ContextMenu;

        [AccessedThroughProperty("Task_Context_Add")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Add;

        [AccessedThroughProperty("Task_Context_Import")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Import;

        [AccessedThroughProperty("Task_Context_Edit")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Edit;

        [AccessedThroughProperty("Task_Context_Delete")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Delete;

        [AccessedThroughProperty("Task_Context_Redeploy")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Redeploy;

        [AccessedThroughProperty("Task_Context_Assign")]
        private System.Windows.Forms.ToolStripMenuItem _Task_Context_Assign;

        [AccessedThroughProperty("ToolStripSeparator11")]
        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator11;

        [AccessedThroughProperty("ColumnHeader4")]
        private System.Windows.Forms.ColumnHeader _ColumnHeader4;

        [AccessedThroughProperty("Availiable_Label")]
        private System.Windows.Forms.Label _Availiable_Label;

        [AccessedThroughProperty("Label1")]
        private System.Windows.Forms.Label _Label1;

        [AccessedThroughProperty("Asset_Dataset")]
        private Asset_Dataset _Asset_Dataset;

        [AccessedThroughProperty("SystemsUsersBindingSource")]
        private System.Windows.Forms.BindingSource _SystemsUsersBindingSource;

        [AccessedThroughProperty("Systems_UsersTableAdapter")]
        private global::SysaTec.Asset_DatasetTableAdapters.Systems_UsersTableAdapter _Systems_UsersTableAdapter;

        [AccessedThroughProperty("Panel1")]
        private System.Windows.Forms.Panel _Panel1;
    }
}
