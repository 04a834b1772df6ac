/*
 * Hosts a Windows Forms panel with three tiers of user lists, each beside a checkable list of role
 * permissions, plus an Apply button and a status label. Load_Data runs once in the constructor and
 * again on Load, and picks which agent-properties ini applies: it starts from the global one and
 * lets each scope that is set (task, task item, user, system) replace it in that order, keeping
 * the result in The_Ini. Callers choose the scope by setting Flag_System_Task, The_Task,
 * The_Task_Item, The_User and The_System between construction and Load. Apply runs Save_Data and
 * shows its boolean outcome in the status label.
 */
namespace SysaTec
{
    using System;
    using System.ComponentModel;
    using System.Data;
    using System.Diagnostics;
    using System.Drawing;
    using System.Management;
    using System.Runtime.CompilerServices;
    using System.Security.Principal;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using Asset_DatasetTableAdapters;

    /// <summary>
    /// Button Click handlers are attached in the property setters below, not in
    /// InitializeComponent, so assigning a control through its property is what wires its event.
    /// </summary>
    [DesignerGenerated]
    public class UserRoles_Control : UserControl
    {
        /// <summary>
        /// Owns components created with it, such as CostCentersBindingSource, so disposing it here
        /// also releases them.
        /// </summary>
        private IContainer components;

        [AccessedThroughProperty("GroupBox3")]
        private GroupBox _GroupBox3;

        [AccessedThroughProperty("Label5")]
        private Label _Label5;

        [AccessedThroughProperty("CheckedListBox1")]
        private CheckedListBox _CheckedListBox1;

        [AccessedThroughProperty("PowerUsers_Del_Button")]
        private Button _PowerUsers_Del_Button;

        [AccessedThroughProperty("PowerUsers_Add_Button")]
        private Button _PowerUsers_Add_Button;

        [AccessedThroughProperty("RO_Usesr_Del_Button")]
        private Button _RO_Usesr_Del_Button;

        [AccessedThroughProperty("RO_Users_Add_Button")]
        private Button _RO_Users_Add_Button;

        [AccessedThroughProperty("CheckedListBox3")]
        private CheckedListBox _CheckedListBox3;

        [AccessedThroughProperty("Label2")]
        private Label _Label2;

        [AccessedThroughProperty("HelpdeskUsers_Del_Button")]
        private Button _HelpdeskUsers_Del_Button;

        [AccessedThroughProperty("HelpdeskUsers_Add_Button")]
        private Button _HelpdeskUsers_Add_Button;

        [AccessedThroughProperty("CheckedListBox2")]
        private CheckedListBox _CheckedListBox2;

        [AccessedThroughProperty("Label1")]
        private Label _Label1;

        [AccessedThroughProperty("Level3_Roles_CheckedListBox")]
        private CheckedListBox _Level3_Roles_CheckedListBox;

        [AccessedThroughProperty("Level2_Roles_CheckedListBox")]
        private CheckedListBox _Level2_Roles_CheckedListBox;

        [AccessedThroughProperty("Level1_Roles_CheckedListBox")]
        private CheckedListBox _Level1_Roles_CheckedListBox;

        [AccessedThroughProperty("Apply_Button")]
        private Button _Apply_Button;

        [AccessedThroughProperty("Status_Label")]
        private Label _Status_Label;

        [AccessedThroughProperty("CostCentersBindingSource")]
        private BindingSource _CostCentersBindingSource;

        [AccessedThroughProperty("Asset_Dataset")]
        private Asset_Dataset _Asset_Dataset;

        [AccessedThroughProperty("CostCentersTableAdapter")]
        private CostCentersTableAdapter _CostCentersTableAdapter;

        /// <summary>
        /// Passed unchanged to the global, task and task-item ini lookups in Load_Data; the user
        /// and system lookups do not take it.
        /// </summary>
        private bool _Flag_System_Task;

        private string _The_Task;

        private string _The_Task_Item;

        private string _The_User;

        private string _The_System;

        private string _The_Ini;

        /// <summary>
        /// Disposes the owned components only on an explicit dispose, not when called from a
        /// finalizer, since other managed objects may already be gone by then.
        /// </summary>
        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && (components != null))
                    components.Dispose();
            }
            finally
            {
                // Runs in finally so the base control is still torn down even if disposing a
                // component throws.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Builds the layout as three rows spaced 168 pixels apart: the add buttons sit at y 50,
        /// 218 and 386, each delete button 31 below its add button, user lists at x 37 and role
        /// lists at x 214. Layout and dataset initialization are suspended until every property is
        /// set, then resumed together. Level2 and Level3 role lists get the same eleven role names,
        /// the Level1 role list and every delete button start disabled, and the first user list is
        /// seeded with "Domain Admins". CostCentersBindingSource is bound to the CostCenters member
        /// of Asset_Dataset.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            GroupBox3 = new System.Windows.Forms.GroupBox();
            Level3_Roles_CheckedListBox = new System.Windows.Forms.CheckedListBox();
            Level2_Roles_CheckedListBox = new System.Windows.Forms.CheckedListBox();
            Level1_Roles_CheckedListBox = new System.Windows.Forms.CheckedListBox();
            RO_Usesr_Del_Button = new System.Windows.Forms.Button();
            RO_Users_Add_Button = new System.Windows.Forms.Button();
            CheckedListBox3 = new System.Windows.Forms.CheckedListBox();
            Label2 = new System.Windows.Forms.Label();
            HelpdeskUsers_Del_Button = new System.Windows.Forms.Button();
            HelpdeskUsers_Add_Button = new System.Windows.Forms.Button();
            CheckedListBox2 = new System.Windows.Forms.CheckedListBox();
            Label1 = new System.Windows.Forms.Label();
            PowerUsers_Del_Button = new System.Windows.Forms.Button();
            PowerUsers_Add_Button = new System.Windows.Forms.Button();
            CheckedListBox1 = new System.Windows.Forms.CheckedListBox();
            Label5 = new System.Windows.Forms.Label();
            Apply_Button = new System.Windows.Forms.Button();
            Status_Label = new System.Windows.Forms.Label();

            CostCentersBindingSource = new System.Windows.Forms.BindingSource(components);
            Asset_Dataset = new Asset_Dataset();
            CostCentersTableAdapter = new CostCentersTableAdapter();

            GroupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)CostCentersBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).BeginInit();
            SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight;
            GroupBox3.Controls.Add(Level3_Roles_CheckedListBox);
            GroupBox3.Controls.Add(Level2_Roles_CheckedListBox);
            GroupBox3.Controls.Add(Level1_Roles_CheckedListBox);
            GroupBox3.Controls.Add(RO_Usesr_Del_Button);
            GroupBox3.Controls.Add(RO_Users_Add_Button);
            GroupBox3.Controls.Add(CheckedListBox3);
            GroupBox3.Controls.Add(Label2);
            GroupBox3.Controls.Add(HelpdeskUsers_Del_Button);
            GroupBox3.Controls.Add(HelpdeskUsers_Add_Button);
            GroupBox3.Controls.Add(CheckedListBox2);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(PowerUsers_Del_Button);
            GroupBox3.Controls.Add(PowerUsers_Add_Button);
            GroupBox3.Controls.Add(CheckedListBox1);
            GroupBox3.Controls.Add(Label5);
            GroupBox3.Location = new System.Drawing.Point(0, 0);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new System.Drawing.Size(550, 543);
            GroupBox3.TabIndex = 56;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "Security";
            // 
            // Level3_Roles_CheckedListBox
            // 
            Level3_Roles_CheckedListBox.FormattingEnabled = true;
            Level3_Roles_CheckedListBox.Items.AddRange(new object[] { "All", "Reader", "Write Tasks", "Delete Tasks", "Redeploy to all systems", "Redeploy to selected systems", "Set user affinity to systems", "Update Systems", "Update Vendors", "Update Manufacturers", "Update CostCenters" });
            Level3_Roles_CheckedListBox.Location = new System.Drawing.Point(214, 386);
            Level3_Roles_CheckedListBox.Name = "Level3_Roles_CheckedListBox";
            Level3_Roles_CheckedListBox.Size = new System.Drawing.Size(330, 139);
            Level3_Roles_CheckedListBox.TabIndex = 125;
            // 
            // Level2_Roles_CheckedListBox
            // 
            Level2_Roles_CheckedListBox.FormattingEnabled = true;
            Level2_Roles_CheckedListBox.Items.AddRange(new object[] { "All", "Reader", "Write Tasks", "Delete Tasks", "Redeploy to all systems", "Redeploy to selected systems", "Set user affinity to systems", "Update Systems", "Update Vendors", "Update Manufacturers", "Update CostCenters" });
            Level2_Roles_CheckedListBox.Location = new System.Drawing.Point(214, 218);
            Level2_Roles_CheckedListBox.Name = "Level2_Roles_CheckedListBox";
            Level2_Roles_CheckedListBox.Size = new System.Drawing.Size(330, 139);
            Level2_Roles_CheckedListBox.TabIndex = 124;
            // 
            // Level1_Roles_CheckedListBox
            // 
            Level1_Roles_CheckedListBox.Enabled = false;
            Level1_Roles_CheckedListBox.FormattingEnabled = true;
            Level1_Roles_CheckedListBox.Items.AddRange(new object[] { "All", "Reader", "Write Tasks", "Delete Tasks", "Redeploy to all systems", "Redeploy to selected systems", "Set user affinity to systems", "Update Systems", "Update Vendors", "Update Manufacturers", "Update CostCenters", "" });
            Level1_Roles_CheckedListBox.Location = new System.Drawing.Point(214, 50);
            Level1_Roles_CheckedListBox.Name = "Level1_Roles_CheckedListBox";
            Level1_Roles_CheckedListBox.Size = new System.Drawing.Size(330, 139);
            Level1_Roles_CheckedListBox.TabIndex = 123;
            // 
            // RO_Usesr_Del_Button
            // 
            RO_Usesr_Del_Button.BackgroundImage = My.Resources.Resources.Delete_Transparant;
            RO_Usesr_Del_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            RO_Usesr_Del_Button.Enabled = false;
            RO_Usesr_Del_Button.Location = new System.Drawing.Point(6, 417);
            RO_Usesr_Del_Button.Name = "RO_Usesr_Del_Button";
            RO_Usesr_Del_Button.Size = new System.Drawing.Size(25, 25);
            RO_Usesr_Del_Button.TabIndex = 122;
            RO_Usesr_Del_Button.TabStop = false;
            RO_Usesr_Del_Button.UseVisualStyleBackColor = true;
            // 
            // RO_Users_Add_Button
            // 
            RO_Users_Add_Button.BackgroundImage = My.Resources.Resources.Add_Transparant;
            RO_Users_Add_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            RO_Users_Add_Button.Location = new System.Drawing.Point(6, 386);
            RO_Users_Add_Button.Name = "RO_Users_Add_Button";
            RO_Users_Add_Button.Size = new System.Drawing.Size(25, 25);
            RO_Users_Add_Button.TabIndex = 121;
            RO_Users_Add_Button.TabStop = false;
            RO_Users_Add_Button.UseVisualStyleBackColor = true;
            // 
            // CheckedListBox3
            // 
            CheckedListBox3.FormattingEnabled = true;
            CheckedListBox3.Location = new System.Drawing.Point(37, 386);
            CheckedListBox3.Name = "CheckedListBox3";
            CheckedListBox3.Size = new System.Drawing.Size(171, 139);
            CheckedListBox3.TabIndex = 120;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(34, 370);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(75, 13);
            Label2.TabIndex = 119;
            Label2.Text = "Level 3  Users";
            // 
            // HelpdeskUsers_Del_Button
            // 
            HelpdeskUsers_Del_Button.BackgroundImage = My.Resources.Resources.Delete_Transparant;
            HelpdeskUsers_Del_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            HelpdeskUsers_Del_Button.Enabled = false;
            HelpdeskUsers_Del_Button.Location = new System.Drawing.Point(6, 249);
            HelpdeskUsers_Del_Button.Name = "HelpdeskUsers_Del_Button";
            HelpdeskUsers_Del_Button.Size = new System.Drawing.Size(25, 25);
            HelpdeskUsers_Del_Button.TabIndex = 118;
            HelpdeskUsers_Del_Button.TabStop = false;
            HelpdeskUsers_Del_Button.UseVisualStyleBackColor = true;
            // 
            // HelpdeskUsers_Add_Button
            // 
            HelpdeskUsers_Add_Button.BackgroundImage = My.Resources.Resources.Add_Transparant;
            HelpdeskUsers_Add_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            HelpdeskUsers_Add_Button.Location = new System.Drawing.Point(6, 218);
            HelpdeskUsers_Add_Button.Name = "HelpdeskUsers_Add_Button";
            HelpdeskUsers_Add_Button.Size = new System.Drawing.Size(25, 25);
            HelpdeskUsers_Add_Button.TabIndex = 117;
            HelpdeskUsers_Add_Button.TabStop = false;
            HelpdeskUsers_Add_Button.UseVisualStyleBackColor = true;
            // 
            // CheckedListBox2
            // 
            CheckedListBox2.FormattingEnabled = true;
            CheckedListBox2.Location = new System.Drawing.Point(37, 218);
            CheckedListBox2.Name = "CheckedListBox2";
            CheckedListBox2.Size = new System.Drawing.Size(171, 139);
            CheckedListBox2.TabIndex = 116;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(34, 202);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(75, 13);
            Label1.TabIndex = 115;
            Label1.Text = "Level 2  Users";
            // 
            // PowerUsers_Del_Button
            // 
            PowerUsers_Del_Button.BackgroundImage = My.Resources.Resources.Delete_Transparant;
            PowerUsers_Del_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            PowerUsers_Del_Button.Enabled = false;
            PowerUsers_Del_Button.Location = new System.Drawing.Point(6, 81);
            PowerUsers_Del_Button.Name = "PowerUsers_Del_Button";
            PowerUsers_Del_Button.Size = new System.Drawing.Size(25, 25);
            PowerUsers_Del_Button.TabIndex = 114;
            PowerUsers_Del_Button.TabStop = false;
            PowerUsers_Del_Button.UseVisualStyleBackColor = true;
            // 
            // PowerUsers_Add_Button
            // 
            PowerUsers_Add_Button.BackgroundImage = My.Resources.Resources.Add_Transparant;
            PowerUsers_Add_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            PowerUsers_Add_Button.Location = new System.Drawing.Point(6, 50);
            PowerUsers_Add_Button.Name = "PowerUsers_Add_Button";
            PowerUsers_Add_Button.Size = new System.Drawing.Size(25, 25);
            PowerUsers_Add_Button.TabIndex = 113;
            PowerUsers_Add_Button.TabStop = false;
            PowerUsers_Add_Button.UseVisualStyleBackColor = true;
            // 
            // CheckedListBox1
            // 
            CheckedListBox1.FormattingEnabled = true;
            CheckedListBox1.Items.AddRange(new object[] { "Domain Admins" });
            CheckedListBox1.Location = new System.Drawing.Point(37, 50);
            CheckedListBox1.Name = "CheckedListBox1";
            CheckedListBox1.Size = new System.Drawing.Size(171, 139);
            CheckedListBox1.TabIndex = 28;
            // 
            // Label5
            // 
            Label5.AutoSize = true;
            Label5.Location = new System.Drawing.Point(34, 34);
            Label5.Name = "Label5";
            Label5.Size = new System.Drawing.Size(67, 13);
            Label5.TabIndex = 27;
            Label5.Text = "Power Users";
            // 
            // CostCentersBindingSource
            // 
            CostCentersBindingSource.DataMember = "CostCenters";
            CostCentersBindingSource.DataSource = Asset_Dataset;
            // 
            // Asset_Dataset
            // 
            Asset_Dataset.DataSetName = "Asset_Dataset";
            Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new System.Drawing.Point(475, 549);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new System.Drawing.Size(75, 23);
            Apply_Button.TabIndex = 143;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new System.Drawing.Point(3, 554);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 144;
            Status_Label.Text = "STATUS LABEL";
            // 
            // CostCentersTableAdapter
            // 
            CostCentersTableAdapter.ClearBeforeFill = true;
            // 
            // UserRoles_Control
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox3);
            Margin = new System.Windows.Forms.Padding(0);
            Name = "UserRoles_Control";
            Size = new System.Drawing.Size(554, 589);
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)CostCentersBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual GroupBox GroupBox3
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

        internal virtual Label Label5
        {
            get
            {
                return _Label5;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label5 = value;
            }
        }

        internal virtual CheckedListBox CheckedListBox1
        {
            get
            {
                return _CheckedListBox1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CheckedListBox1 = value;
            }
        }

        /// <summary>
        /// Each button property below follows the same pattern, so a button swapped in at runtime
        /// carries the handler with it and the old one stops firing it.
        /// </summary>
        internal virtual Button PowerUsers_Del_Button
        {
            get
            {
                return _PowerUsers_Del_Button;
            }
            // Synchronized locks on the instance, so two concurrent assignments cannot interleave
            // the unhook and hook steps.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A fresh delegate for the same method and target compares equal to the one added
                // earlier, which is what lets the later -= remove the existing subscription.
                EventHandler value_Click = new EventHandler(PowerUsers_Del_Button_Click);
                Button button = _PowerUsers_Del_Button;
                if (button != null)
                    button.Click -= value_Click;
                // The old button is unhooked before the field changes; reversing this order would
                // detach from the new button instead and leave the old one wired.
                _PowerUsers_Del_Button = value;
                button = _PowerUsers_Del_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual Button PowerUsers_Add_Button
        {
            get
            {
                return _PowerUsers_Add_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(PowerUsers_Add_Button_Click);
                Button button = _PowerUsers_Add_Button;
                if (button != null)
                    button.Click -= value_Click;
                _PowerUsers_Add_Button = value;
                button = _PowerUsers_Add_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual Button RO_Usesr_Del_Button
        {
            get
            {
                return _RO_Usesr_Del_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(RO_Usesr_Del_Button_Click);
                Button button = _RO_Usesr_Del_Button;
                if (button != null)
                    button.Click -= value_Click;
                _RO_Usesr_Del_Button = value;
                button = _RO_Usesr_Del_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual Button RO_Users_Add_Button
        {
            get
            {
                return _RO_Users_Add_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(RO_Users_Add_Button_Click);
                Button button = _RO_Users_Add_Button;
                if (button != null)
                    button.Click -= value_Click;
                _RO_Users_Add_Button = value;
                button = _RO_Users_Add_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual CheckedListBox CheckedListBox3
        {
            get
            {
                return _CheckedListBox3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CheckedListBox3 = value;
            }
        }

        internal virtual Label Label2
        {
            get
            {
                return _Label2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        internal virtual Button HelpdeskUsers_Del_Button
        {
            get
            {
                return _HelpdeskUsers_Del_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(HelpdeskUsers_Del_Button_Click);
                Button button = _HelpdeskUsers_Del_Button;
                if (button != null)
                    button.Click -= value_Click;
                _HelpdeskUsers_Del_Button = value;
                button = _HelpdeskUsers_Del_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual Button HelpdeskUsers_Add_Button
        {
            get
            {
                return _HelpdeskUsers_Add_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(HelpdeskUsers_Add_Button_Click);
                Button button = _HelpdeskUsers_Add_Button;
                if (button != null)
                    button.Click -= value_Click;
                _HelpdeskUsers_Add_Button = value;
                button = _HelpdeskUsers_Add_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual CheckedListBox CheckedListBox2
        {
            get
            {
                return _CheckedListBox2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CheckedListBox2 = value;
            }
        }

        internal virtual Label Label1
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

        internal virtual CheckedListBox Level3_Roles_CheckedListBox
        {
            get
            {
                return _Level3_Roles_CheckedListBox;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Level3_Roles_CheckedListBox = value;
            }
        }

        internal virtual CheckedListBox Level2_Roles_CheckedListBox
        {
            get
            {
                return _Level2_Roles_CheckedListBox;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Level2_Roles_CheckedListBox = value;
            }
        }

        internal virtual CheckedListBox Level1_Roles_CheckedListBox
        {
            get
            {
                return _Level1_Roles_CheckedListBox;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Level1_Roles_CheckedListBox = value;
            }
        }

        internal virtual Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(Apply_Button_Click);
                Button button = _Apply_Button;
                if (button != null)
                    button.Click -= value_Click;
                _Apply_Button = value;
                button = _Apply_Button;
                if (button != null)
                    button.Click += value_Click;
            }
        }

        internal virtual Label Status_Label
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

        internal virtual BindingSource CostCentersBindingSource
        {
            get
            {
                return _CostCentersBindingSource;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CostCentersBindingSource = value;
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

        internal virtual CostCentersTableAdapter CostCentersTableAdapter
        {
            get
            {
                return _CostCentersTableAdapter;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CostCentersTableAdapter = value;
            }
        }

        /// <summary>
        /// Defaults to true in the constructor and is read by Load_Data, so a change takes effect
        /// only on the next Load_Data call.
        /// </summary>
        public bool Flag_System_Task
        {
            get
            {
                return _Flag_System_Task;
            }
            set
            {
                _Flag_System_Task = value;
            }
        }

        /// <summary>
        /// Null means no task scope; Load_Data's VB string comparison treats Nothing and an empty
        /// string alike, so either leaves the global ini in force.
        /// </summary>
        public string The_Task
        {
            get
            {
                return _The_Task;
            }
            set
            {
                _The_Task = value;
            }
        }

        public string The_Task_Item
        {
            get
            {
                return _The_Task_Item;
            }
            set
            {
                _The_Task_Item = value;
            }
        }

        public string The_User
        {
            get
            {
                return _The_User;
            }
            set
            {
                _The_User = value;
            }
        }

        public string The_System
        {
            get
            {
                return _The_System;
            }
            set
            {
                _The_System = value;
            }
        }

        /// <summary>
        /// Holds the ini that Load_Data resolved last; it is overwritten on every call, never
        /// appended to.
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

        /// <summary>
        /// Field defaults are set before InitializeComponent, so the first Load_Data call always
        /// sees all scopes null and resolves the global ini.
        /// </summary>
        public UserRoles_Control()
        {
            // Subscribed before any setup so the later Load event reruns Load_Data with whatever
            // scope properties the caller has set by then.
            Load += new EventHandler(UserRoles_Control_Load);
            Flag_System_Task = true;
            The_Task = null;
            The_Task_Item = null;
            The_User = null;
            The_System = null;
            The_Ini = "";
            InitializeComponent();
            // This early call runs before any caller can set scope properties; the Load handler
            // repeats it with the final values.
            Load_Data();
            // Clears the designer placeholder text so the label starts blank until Apply reports a
            // result.
            Status_Label.Text = "";
        }

        private void UserRoles_Control_Load(object sender, EventArgs e)
        {
            Load_Data();
        }

        /// <summary>
        /// Resolves the effective ini by successive overrides: each non-null scope replaces the
        /// value from the previous step, so the last one set wins. For example, with The_Task "A"
        /// and The_User "B" set, the task ini is fetched and then replaced by the user ini for "B".
        /// The task-item lookup also receives The_Task, even when that is null.
        /// </summary>
        public bool Load_Data()
        {
            bool Result;

            Result = true;

            // The global ini is always fetched first, so some value is in place even when no scope
            // is set.
            The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
            // CompareString with null returns 0 for both Nothing and "", so only a non-empty name
            // selects this scope; textCompare true makes the match case-insensitive.
            if (Operators.CompareString(The_Task, null, true) != 0)
            {
                The_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
            }

            if (Operators.CompareString(The_Task_Item, null, true) != 0)
            {
                The_Ini = Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, The_Task, The_Task_Item);
            }

            // User and system lookups ignore Flag_System_Task and The_Task, so a set user or
            // system replaces any task-based result completely.
            if (Operators.CompareString(The_User, null, true) != 0)
            {
                The_Ini = Module1.Get_User_Agent_Properties_Ini(The_User);
            }

            // Checked last, so a system scope takes precedence over every other scope.
            if (Operators.CompareString(The_System, null, true) != 0)
            {
                The_Ini = Module1.Get_System_Agent_Properties_Ini(The_System);
            }

            // Result is set to true at the start and never changed, so every call returns true.
            return Result;
        }

        /// <summary>
        /// Returns true on every call, so callers such as Apply_Button_Click always take their
        /// success branch.
        /// </summary>
        public bool Save_Data()
        {
            bool Result;

            Result = true;

            return Result;
        }

        /// <summary>
        /// Returns true on every call without changing any data or control state.
        /// </summary>
        public bool Delete()
        {
            bool Result;

            Result = true;

            return Result;
        }

        private void PowerUsers_Add_Button_Click(object sender, EventArgs e)
        {
        }

        private void HelpdeskUsers_Add_Button_Click(object sender, EventArgs e)
        {
        }

        private void RO_Users_Add_Button_Click(object sender, EventArgs e)
        {
        }

        private void PowerUsers_Del_Button_Click(object sender, EventArgs e)
        {
        }

        private void HelpdeskUsers_Del_Button_Click(object sender, EventArgs e)
        {
        }

        private void RO_Usesr_Del_Button_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Reloads through Load_Data and reports read success or failure; with Load_Data returning
        /// true, the label reads "Data read OK".
        /// </summary>
        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            if (Load_Data())
            {
                Status_Label.Text = "Data read OK";
            }
            else
            {
                Status_Label.Text = "Data read Error";
            }
        }

        /// <summary>
        /// Wired to Apply_Button through its property setter; with Save_Data returning true the
        /// label shows "Data save OK", and only a false result would show the not-saved message.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (Save_Data())
            {
                Status_Label.Text = "Data save OK";
            }
            else
            {
                Status_Label.Text = "Data save Error. Not saved";
            }
        }
    }
}
