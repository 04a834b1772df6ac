using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

/// <summary>
/// Represents the 'Task_Form' class.
/// </summary>
namespace SysaTec {
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Task_Form : Form {
        /// <summary>
        /// Task_Form passes these values to Task_Control by casting to
        /// Task_Control.Task_Action_Types, which maps by number (Add = 0, Modify = 1, Import = 2),
        /// so reordering or inserting members changes which action Task_Control receives.
        /// </summary>
        public enum Task_Action_Types : int {
            Add,
            Modify,
            Import
        }

        private IContainer components;
    
        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing) {
            // The finally block makes base.Dispose run even if disposing the component container
            // throws.
            try {
                // The container is only disposed on an explicit dispose, and the null check covers
                // a form whose designer code never created it.
                if (disposing && components != null) {
                    components.Dispose();
                }
            }
            finally {
                base.Dispose(disposing);
            }
        }
    
        /// <summary>
        /// The debugger steps over this designer-built layout; the constructor must call it before
        /// touching any control.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent() {
            ComponentResourceManager the_resource = new System.ComponentModel.ComponentResourceManager(typeof(Task_Form));
            ToolStripSeparator1 = new ToolStripSeparator();
            ToolStripSeparator2 = new ToolStripSeparator();
            Button3 = new Button();
            NewToolStripButton = new ToolStripButton();
            OpenToolStripButton = new ToolStripButton();
            SaveToolStripButton = new ToolStripButton();
            PrintToolStripButton = new ToolStripButton();
            PrintPreviewToolStripButton = new ToolStripButton();
            HelpToolStripButton = new ToolStripButton();
            New_Tast_Item_Button = new Button();
            SuspendLayout();
            //
            // ToolStripSeparator1
            //
            ToolStripSeparator1.Name = "ToolStripSeparator1";
            ToolStripSeparator1.Size = new Size(6, 25);
            //
            // ToolStripSeparator2
            //
            ToolStripSeparator2.Name = "ToolStripSeparator2";
            ToolStripSeparator2.Size = new Size(6, 25);
            //
            // Button3
            //
            Button3.Location = new Point(441, 116);
            Button3.Name = "Button3";
            Button3.Size = new Size(22, 22);
            Button3.TabIndex = 8;
            Button3.Text = "Button3";
            Button3.UseVisualStyleBackColor = true;
            //
            // NewToolStripButton
            //
            NewToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            NewToolStripButton.Image = ((Image)(the_resource.GetObject("NewToolStripButton.Image")));
            NewToolStripButton.ImageTransparentColor = Color.Black;
            NewToolStripButton.Name = "NewToolStripButton";
            NewToolStripButton.Size = new Size(23, 22);
            NewToolStripButton.Text = "New";
            //
            // OpenToolStripButton
            //
            OpenToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            OpenToolStripButton.Image = ((Image)(the_resource.GetObject("OpenToolStripButton.Image")));
            OpenToolStripButton.ImageTransparentColor = Color.Black;
            OpenToolStripButton.Name = "OpenToolStripButton";
            OpenToolStripButton.Size = new Size(23, 22);
            OpenToolStripButton.Text = "Open";
            //
            // SaveToolStripButton
            //
            SaveToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            SaveToolStripButton.Image = ((Image)(the_resource.GetObject("SaveToolStripButton.Image")));
            SaveToolStripButton.ImageTransparentColor = Color.Black;
            SaveToolStripButton.Name = "SaveToolStripButton";
            SaveToolStripButton.Size = new Size(23, 22);
            SaveToolStripButton.Text = "Save";
            //
            // PrintToolStripButton
            //
            PrintToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            PrintToolStripButton.Image = ((Image)(the_resource.GetObject("PrintToolStripButton.Image")));
            PrintToolStripButton.ImageTransparentColor = Color.Black;
            PrintToolStripButton.Name = "PrintToolStripButton";
            PrintToolStripButton.Size = new Size(23, 22);
            PrintToolStripButton.Text = "Print";
            //
            // PrintPreviewToolStripButton
            //
            PrintPreviewToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            PrintPreviewToolStripButton.Image = ((Image)(the_resource.GetObject("PrintPreviewToolStripButton.Image")));
            PrintPreviewToolStripButton.ImageTransparentColor = Color.Black;
            PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton";
            PrintPreviewToolStripButton.Size = new Size(23, 22);
            PrintPreviewToolStripButton.Text = "Print Preview";
            //
            // HelpToolStripButton
            //
            HelpToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            HelpToolStripButton.Image = ((Image)(the_resource.GetObject("HelpToolStripButton.Image")));
            HelpToolStripButton.ImageTransparentColor = Color.Black;
            HelpToolStripButton.Name = "HelpToolStripButton";
            HelpToolStripButton.Size = new Size(23, 22);
            HelpToolStripButton.Text = "Help";
            //
            // New_Tast_Item_Button
            //
            New_Tast_Item_Button.Image = SysaTec.My.Resources.Resources.Add_Transparant;
            New_Tast_Item_Button.Location = new Point(441, 88);
            New_Tast_Item_Button.Name = "New_Tast_Item_Button";
            New_Tast_Item_Button.Size = new Size(22, 22);
            New_Tast_Item_Button.TabIndex = 6;
            New_Tast_Item_Button.UseVisualStyleBackColor = true;
            //
            // Task_Form
            //
            AutoScaleDimensions = new SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(438, 479);
            Icon = ((Icon)(the_resource.GetObject("$this.Icon")));
            MaximizeBox = false;
            MinimizeBox = false;
            MinimumSize = new Size(454, 514);
            Name = "Task_Form";
            StartPosition = FormStartPosition.CenterParent;
            Tag = "";
            Text = "SOLMEREN-Deploy    New Task";
            ResumeLayout(false);
        }
    
        private ToolStripButton _HelpToolStripButton;
    
        internal virtual ToolStripButton HelpToolStripButton {
            get {
                return _HelpToolStripButton;
            }
            // Synchronized locks on the form instance for the setter only; the getter reads the
            // field without that lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _HelpToolStripButton = value;
            }
        }
    
        private ToolStripSeparator _ToolStripSeparator2;
    
        internal virtual ToolStripSeparator ToolStripSeparator2 {
            get {
                return _ToolStripSeparator2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _ToolStripSeparator2 = value;
            }
        }
    
        private ToolStripButton _PrintPreviewToolStripButton;
    
        internal virtual ToolStripButton PrintPreviewToolStripButton {
            get {
                return _PrintPreviewToolStripButton;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _PrintPreviewToolStripButton = value;
            }
        }
    
        private ToolStripButton _PrintToolStripButton;
    
        internal virtual ToolStripButton PrintToolStripButton {
            get {
                return _PrintToolStripButton;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _PrintToolStripButton = value;
            }
        }
    
        private ToolStripButton _NewToolStripButton;
    
        internal virtual ToolStripButton NewToolStripButton {
            get {
                return _NewToolStripButton;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _NewToolStripButton = value;
            }
        }
    
        private ToolStripButton _OpenToolStripButton;
    
        internal virtual ToolStripButton OpenToolStripButton {
            get {
                return _OpenToolStripButton;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _OpenToolStripButton = value;
            }
        }
    
        private ToolStripButton _SaveToolStripButton;
    
        internal virtual ToolStripButton SaveToolStripButton {
            get {
                return _SaveToolStripButton;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _SaveToolStripButton = value;
            }
        }
    
        private ToolStripSeparator _ToolStripSeparator1;
    
        internal virtual ToolStripSeparator ToolStripSeparator1 {
            get {
                return _ToolStripSeparator1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _ToolStripSeparator1 = value;
            }
        }
    
        private Button _New_Tast_Item_Button;
    
        internal virtual Button New_Tast_Item_Button {
            get {
                return _New_Tast_Item_Button;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _New_Tast_Item_Button = value;
            }
        }
    
        private Button _Button3;
    
        internal virtual Button Button3 {
            get {
                return _Button3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set {
                _Button3 = value;
            }
        }
        /// <summary>
        /// The constructor fills these fields from its arguments; later changes to them do not
        /// reach the Task_Control it creates.
        /// </summary>
        private Task_Action_Types The_Action_Type;
        private string The_Ini = "";
        private bool Flag_System_Task = true;
        private object The_Task_Location = "";
        private Form The_Calling_Form;
        private string The_Task = "";

        /// <summary>
        /// Event handlers are attached before InitializeComponent, so they are in place for the
        /// first Shown and FormClosing events.
        /// </summary>
        public Task_Form(bool System_Task, Task_Action_Types Action_Type, string The_Task, string The_Ini, string Task_Location, Form Calling_Form) {
            Shown += Assign_Direct_Form_Shown;
            FormClosing += Task_Form_FormClosing;
            The_Action_Type = Action_Type;
            this.The_Ini = The_Ini;
            Flag_System_Task = System_Task;
            The_Task_Location = Task_Location;
            The_Calling_Form = Calling_Form;
            this.The_Task = The_Task;
            // This call is required by the designer.
            InitializeComponent();
            // The title is set after InitializeComponent because the designer assigns its own
            // Text; only Add gives "New Task", while Modify and Import both give "Edit Task".
            if (The_Action_Type == Task_Action_Types.Add) {
                Text = "New Task";
            } else {
                Text = "Edit Task";
            }
            // Task_Control receives the task text and this form as its owner; System_Task is the
            // raw argument, not the stored field.
            Task_Control the_task_control = new Task_Control(System_Task, (Task_Control.Task_Action_Types)The_Action_Type, this.The_Task, this);
            // The control is added after layout has been resumed, and Fill docking stretches it
            // across the client area, which is at least the 454 by 514 minimum size.
            the_task_control.Dock = DockStyle.Fill;
            Controls.Add(the_task_control);
        }

        private void Assign_Direct_Form_Shown(object sender, EventArgs e) {
            // On first display the form brings itself to the front and takes focus so it is not
            // left behind the form that opened it.
            BringToFront();
            Focus();
        }

        private void Task_Form_FormClosing(object sender, FormClosingEventArgs e) {
            // Closing always sets Enabled to true on the calling form and hands it the focus,
            // whatever its state was, so Calling_Form must not be null or closing throws.
            The_Calling_Form.BringToFront();
            The_Calling_Form.Enabled = true;
            The_Calling_Form.Focus();
        }
    }
}
