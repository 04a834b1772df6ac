/*
 * Shows a window that runs an uninstall command on one remote client and follows that command's
 * log while it runs. A caller fills The_Target, The_Product, The_ProductCode and
 * The_Vendor_Command, then calls DO_Client_Remote_Uninstall, which opens a fresh copy of the form
 * and waits until that copy closes. On load, the vendor command is turned into the command to run:
 * an MsiExec removal when a product code is known, otherwise the vendor text with its program path
 * put in quotes. Start copies a helper batch file to the target's Temp share, runs it there
 * through RemoteExec with its output appended to a new log, and has a FileSystemWatcher on that
 * log fill the log box. When the log box shows a return status, the result is written to the
 * client log and, on success, an inventory run follows; closing the window deletes every log it
 * created.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Threading;
using System.Windows.Forms;

using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
    public partial class Class_Remote_Uninstall : System.Windows.Forms.Form
    {

        /// <summary>
        /// Owns the ToolTip and the context menu built in InitializeComponent, and is disposed with
        /// them in Dispose.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private global::System.Windows.Forms.ToolTip _ToolTip;

        internal virtual global::System.Windows.Forms.ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            // Synchronized makes each setter lock on the form instance, so two threads cannot swap
            // the same control at once.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        internal virtual global::System.Windows.Forms.Button OK_Button
        {
            get
            {
                return _OK_Button;
            }

            // The setter unhooks OK_Button_Click from the button being replaced and hooks it to
            // the new one, so the handler stays on exactly the current button. The other setters
            // here that hold a handler follow the same pattern.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = OK_Button_Click;
                Button temp = _OK_Button;
                if (temp != null)
                {
                    temp.Click -= handler;
                }

                _OK_Button = value;
                temp = _OK_Button;
                if (temp != null)
                {
                    temp.Click += handler;
                }
            }
        }

        private global::System.Windows.Forms.Button _OK_Button;

        internal virtual global::System.Windows.Forms.Label Header_Label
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

        private global::System.Windows.Forms.Label _Header_Label;

        internal virtual global::System.Windows.Forms.GroupBox GroupBox2
        {
            get
            {
                return _GroupBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox2 = value;
            }
        }

        private global::System.Windows.Forms.GroupBox _GroupBox2;

        internal virtual global::System.Windows.Forms.GroupBox GroupBox3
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

        private global::System.Windows.Forms.GroupBox _GroupBox3;

        internal virtual global::System.Windows.Forms.ContextMenuStrip Task_ContextMenu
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

        private global::System.Windows.Forms.ContextMenuStrip _Task_ContextMenu;

        internal virtual global::System.Windows.Forms.ToolStripMenuItem Task_Context_Add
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

        private global::System.Windows.Forms.ToolStripMenuItem _Task_Context_Add;

        internal virtual global::System.Windows.Forms.ToolStripMenuItem Task_Context_Import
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

        private global::System.Windows.Forms.ToolStripMenuItem _Task_Context_Import;

        internal virtual global::System.Windows.Forms.ToolStripMenuItem Task_Context_Edit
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

        private global::System.Windows.Forms.ToolStripMenuItem _Task_Context_Edit;

        internal virtual global::System.Windows.Forms.ToolStripMenuItem Task_Context_Delete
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

        private global::System.Windows.Forms.ToolStripMenuItem _Task_Context_Delete;

        internal virtual global::System.Windows.Forms.ToolStripMenuItem Task_Context_Redeploy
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

        private global::System.Windows.Forms.ToolStripMenuItem _Task_Context_Redeploy;

        internal virtual global::System.Windows.Forms.ToolStripMenuItem Task_Context_Assign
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

        private global::System.Windows.Forms.ToolStripMenuItem _Task_Context_Assign;

        internal virtual global::System.Windows.Forms.ToolStripSeparator ToolStripSeparator11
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

        private global::System.Windows.Forms.ToolStripSeparator _ToolStripSeparator11;

        internal virtual global::System.Windows.Forms.Label Label1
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

        private global::System.Windows.Forms.Label _Label1;

        internal virtual global::System.Windows.Forms.TextBox SOLMEREN_Command_TextBox
        {
            get
            {
                return _SOLMEREN_Command_TextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Ties CommandLine_TextChanged to whichever text box holds the command, which
                // keeps the Start button's enabled state in step with the text.
                EventHandler handler = CommandLine_TextChanged;
                TextBox temp = _SOLMEREN_Command_TextBox;
                if (temp != null)
                {
                    temp.TextChanged -= handler;
                }

                _SOLMEREN_Command_TextBox = value;
                temp = _SOLMEREN_Command_TextBox;
                if (temp != null)
                {
                    temp.TextChanged += handler;
                }
            }
        }

        private global::System.Windows.Forms.TextBox _SOLMEREN_Command_TextBox;

        internal virtual global::System.Windows.Forms.ColorDialog ColorDialog1
        {
            get
            {
                return _ColorDialog1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ColorDialog1 = value;
            }
        }

        private global::System.Windows.Forms.ColorDialog _ColorDialog1;

        internal virtual global::System.Windows.Forms.Button Start_Button
        {
            get
            {
                return _Start_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Start_Button_Click;
                Button temp = _Start_Button;
                if (temp != null)
                {
                    temp.Click -= handler;
                }

                _Start_Button = value;
                temp = _Start_Button;
                if (temp != null)
                {
                    temp.Click += handler;
                }
            }
        }

        private global::System.Windows.Forms.Button _Start_Button;

        internal virtual global::System.Windows.Forms.Label Label5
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

        private global::System.Windows.Forms.Label _Label5;

        internal virtual global::System.Windows.Forms.TextBox Credentials_TextBox
        {
            get
            {
                return _Credentials_TextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Credentials_TextBox = value;
            }
        }

        private global::System.Windows.Forms.TextBox _Credentials_TextBox;

        internal virtual global::System.IO.FileSystemWatcher Log_FileSystemWatcher
        {
            get
            {
                return _Log_FileSystemWatcher;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Changed events from the log watcher go to Log_FileSystemWatcher_Changed, which
                // copies the log into the log box.
                FileSystemEventHandler handler = Log_FileSystemWatcher_Changed;
                FileSystemWatcher temp = _Log_FileSystemWatcher;
                if (temp != null)
                {
                    temp.Changed -= handler;
                }

                _Log_FileSystemWatcher = value;
                temp = _Log_FileSystemWatcher;
                if (temp != null)
                {
                    temp.Changed += handler;
                }
            }
        }

        private global::System.IO.FileSystemWatcher _Log_FileSystemWatcher;

        internal virtual global::System.Windows.Forms.RichTextBox Log_RichTextBox
        {
            get
            {
                return _Log_RichTextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Every text change in the log box runs the completion check in
                // Log_RichTextBox_TextChanged, including each refresh made by the watcher.
                EventHandler handler = Log_RichTextBox_TextChanged;
                RichTextBox temp = _Log_RichTextBox;
                if (temp != null)
                {
                    temp.TextChanged -= handler;
                }

                _Log_RichTextBox = value;
                temp = _Log_RichTextBox;
                if (temp != null)
                {
                    temp.TextChanged += handler;
                }
            }
        }

        private global::System.Windows.Forms.RichTextBox _Log_RichTextBox;

        internal virtual global::System.Windows.Forms.Label Status_Label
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

        private global::System.Windows.Forms.Label _Status_Label;

        internal virtual global::System.Windows.Forms.Label Label3
        {
            get
            {
                return _Label3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        private global::System.Windows.Forms.Label _Label3;

        internal virtual global::System.Windows.Forms.Label Label2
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

        private global::System.Windows.Forms.Label _Label2;

        internal virtual global::System.Windows.Forms.NumericUpDown TimeOut_Pick
        {
            get
            {
                return _TimeOut_Pick;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A new timeout value shows or hides the progress bar and sets its range before
                // Start reads the same value.
                EventHandler handler = TimeOut_Pick_ValueChanged;
                NumericUpDown temp = _TimeOut_Pick;
                if (temp != null)
                {
                    temp.ValueChanged -= handler;
                }

                _TimeOut_Pick = value;
                temp = _TimeOut_Pick;
                if (temp != null)
                {
                    temp.ValueChanged += handler;
                }
            }
        }

        private global::System.Windows.Forms.NumericUpDown _TimeOut_Pick;

        internal virtual global::System.Windows.Forms.ProgressBar ProgressBar
        {
            get
            {
                return _ProgressBar;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ProgressBar = value;
            }
        }

        private global::System.Windows.Forms.ProgressBar _ProgressBar;

        internal virtual global::System.Windows.Forms.Label Label4
        {
            get
            {
                return _Label4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        private global::System.Windows.Forms.Label _Label4;

        internal virtual global::System.Windows.Forms.TextBox Vendor_Command_TextBox
        {
            get
            {
                return _Vendor_Command_TextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Editing the vendor command makes the command to run be rebuilt.
                EventHandler handler = Vendor_Command_TextBox_TextChanged;
                TextBox temp = _Vendor_Command_TextBox;
                if (temp != null)
                {
                    temp.TextChanged -= handler;
                }

                _Vendor_Command_TextBox = value;
                temp = _Vendor_Command_TextBox;
                if (temp != null)
                {
                    temp.TextChanged += handler;
                }
            }
        }

        private global::System.Windows.Forms.TextBox _Vendor_Command_TextBox;

        internal virtual global::System.Windows.Forms.Label Label6
        {
            get
            {
                return _Label6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label6 = value;
            }
        }

        private global::System.Windows.Forms.Label _Label6;

        internal virtual global::System.Windows.Forms.Label Label7
        {
            get
            {
                return _Label7;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label7 = value;
            }
        }

        private global::System.Windows.Forms.Label _Label7;

        /// <summary>
        /// Public inputs the caller sets before the window loads. Load reads The_Target,
        /// The_Product and The_Vendor_Command, and the command derivation reads The_ProductCode.
        /// </summary>
        public string The_Target;
        public string The_Vendor_Command;
        public string The_Product;

        public string The_ProductCode;

        /// <summary>
        /// Full paths, on the target's share, of every log this window started;
        /// Class_Remote_Uninstall_FormClosing deletes them.
        /// </summary>
        private List<string> The_Logs;

        /// <summary>
        /// File name only, with no folder, of the current run's log; the watcher filter and the
        /// redirection in the command both use it.
        /// </summary>
        private string The_Log;
        private const string LocalLogDir = @"C:\Program Files\SOLMEREN-Deploy\Temp";

        private int m_ChildFormNumber;

        public Class_Remote_Uninstall()
            : base()
        {

            // Handlers are attached before InitializeComponent, and The_Logs exists before any
            // Start click can add to it.
            Load += Remote_Command_Load;
            Shown += Class_Remote_Uninstall_Shown;
            FormClosing += Class_Remote_Uninstall_FormClosing;
            The_Logs = new List<string>();

            InitializeComponent();
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block ensures base.Dispose runs even if disposing the owned components
            // throws.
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


        /// <summary>
        /// Layout as built: Credentials_TextBox is read-only by being disabled, Start stays
        /// disabled until a command exists, and the progress bar stays hidden until a positive
        /// timeout is chosen. The form's AcceptButton is Start and its CancelButton is OK_Button,
        /// so Enter starts a run and Esc closes the window.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Class_Remote_Uninstall));
            this.ToolTip = new System.Windows.Forms.ToolTip(this.components);
            this.OK_Button = new System.Windows.Forms.Button();
            this.Header_Label = new System.Windows.Forms.Label();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.Label7 = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.TimeOut_Pick = new System.Windows.Forms.NumericUpDown();
            this.Label5 = new System.Windows.Forms.Label();
            this.Credentials_TextBox = new System.Windows.Forms.TextBox();
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label4 = new System.Windows.Forms.Label();
            this.Vendor_Command_TextBox = new System.Windows.Forms.TextBox();
            this.Log_RichTextBox = new System.Windows.Forms.RichTextBox();
            this.Start_Button = new System.Windows.Forms.Button();
            this.Label1 = new System.Windows.Forms.Label();
            this.SOLMEREN_Command_TextBox = new System.Windows.Forms.TextBox();
            this.Task_ContextMenu = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.Task_Context_Add = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Import = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Edit = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Delete = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Assign = new System.Windows.Forms.ToolStripMenuItem();
            this.Task_Context_Redeploy = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripSeparator11 = new System.Windows.Forms.ToolStripSeparator();
            this.ColorDialog1 = new System.Windows.Forms.ColorDialog();
            this.Log_FileSystemWatcher = new System.IO.FileSystemWatcher();
            this.Status_Label = new System.Windows.Forms.Label();
            this.ProgressBar = new System.Windows.Forms.ProgressBar();
            this.GroupBox2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TimeOut_Pick)).BeginInit();
            this.GroupBox3.SuspendLayout();
            this.Task_ContextMenu.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.Log_FileSystemWatcher)).BeginInit();
            this.SuspendLayout();
            // 
            // OK_Button
            // 
            this.OK_Button.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.OK_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.OK_Button.Location = new System.Drawing.Point(488, 429);
            this.OK_Button.Name = "OK_Button";
            this.OK_Button.Size = new System.Drawing.Size(75, 23);
            this.OK_Button.TabIndex = 4;
            this.OK_Button.Text = "Exit";
            this.OK_Button.UseVisualStyleBackColor = true;
            // 
            // Header_Label
            // 
            this.Header_Label.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)));
            this.Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.Header_Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Header_Label.Location = new System.Drawing.Point(12, 10);
            this.Header_Label.Name = "Header_Label";
            this.Header_Label.Size = new System.Drawing.Size(551, 32);
            this.Header_Label.TabIndex = 17;
            this.Header_Label.Text = "Uninstall   -   Client:    Product Name:";
            this.Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // GroupBox2
            // 
            this.GroupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupBox2.Controls.Add(this.Label7);
            this.GroupBox2.Controls.Add(this.Label3);
            this.GroupBox2.Controls.Add(this.Label2);
            this.GroupBox2.Controls.Add(this.TimeOut_Pick);
            this.GroupBox2.Controls.Add(this.Label5);
            this.GroupBox2.Controls.Add(this.Credentials_TextBox);
            this.GroupBox2.Location = new System.Drawing.Point(12, 49);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(551, 130);
            this.GroupBox2.TabIndex = 28;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "Execute context";
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(66, 88);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(427, 39);
            this.Label7.TabIndex = 13;
            this.Label7.Text = resources.GetString("Label7.Text");
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(195, 45);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(341, 26);
            this.Label3.TabIndex = 12;
            this.Label3.Text = "= 0 Wait infinitely for process to end\r\n> 0 Wait X seconds for process to end, if" +
    " process still running then kill it";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(6, 45);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(49, 26);
            this.Label2.TabIndex = 11;
            this.Label2.Text = "Timeout\r\nSeconds";
            // 
            // TimeOut_Pick
            // 
            this.TimeOut_Pick.Location = new System.Drawing.Point(69, 51);
            this.TimeOut_Pick.Maximum = new decimal(new int[] {
            10000,
            0,
            0,
            0});
            this.TimeOut_Pick.Name = "TimeOut_Pick";
            this.TimeOut_Pick.Size = new System.Drawing.Size(120, 20);
            this.TimeOut_Pick.TabIndex = 2;
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(6, 22);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(59, 13);
            this.Label5.TabIndex = 8;
            this.Label5.Text = "Credentials";
            // 
            // Credentials_TextBox
            // 
            this.Credentials_TextBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.Credentials_TextBox.Enabled = false;
            this.Credentials_TextBox.Location = new System.Drawing.Point(69, 19);
            this.Credentials_TextBox.Name = "Credentials_TextBox";
            this.Credentials_TextBox.Size = new System.Drawing.Size(475, 20);
            this.Credentials_TextBox.TabIndex = 9;
            // 
            // GroupBox3
            // 
            this.GroupBox3.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupBox3.Controls.Add(this.Label6);
            this.GroupBox3.Controls.Add(this.Label4);
            this.GroupBox3.Controls.Add(this.Vendor_Command_TextBox);
            this.GroupBox3.Controls.Add(this.Log_RichTextBox);
            this.GroupBox3.Controls.Add(this.Start_Button);
            this.GroupBox3.Controls.Add(this.Label1);
            this.GroupBox3.Controls.Add(this.SOLMEREN_Command_TextBox);
            this.GroupBox3.Location = new System.Drawing.Point(12, 185);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(551, 238);
            this.GroupBox3.TabIndex = 29;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "Command or program";
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(115, 42);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(386, 65);
            this.Label6.TabIndex = 16;
            this.Label6.Text = resources.GetString("Label6.Text");
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(6, 22);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(91, 13);
            this.Label4.TabIndex = 36;
            this.Label4.Text = "Vendor Command";
            // 
            // Vendor_Command_TextBox
            // 
            this.Vendor_Command_TextBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.Vendor_Command_TextBox.Location = new System.Drawing.Point(118, 19);
            this.Vendor_Command_TextBox.Name = "Vendor_Command_TextBox";
            this.Vendor_Command_TextBox.Size = new System.Drawing.Size(426, 20);
            this.Vendor_Command_TextBox.TabIndex = 35;
            this.Vendor_Command_TextBox.TabStop = false;
            // 
            // Log_RichTextBox
            // 
            this.Log_RichTextBox.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.Log_RichTextBox.Font = new System.Drawing.Font("Courier New", 8.25F, System.Drawing.FontStyle.Bold);
            this.Log_RichTextBox.Location = new System.Drawing.Point(69, 137);
            this.Log_RichTextBox.Name = "Log_RichTextBox";
            this.Log_RichTextBox.ReadOnly = true;
            this.Log_RichTextBox.Size = new System.Drawing.Size(475, 95);
            this.Log_RichTextBox.TabIndex = 34;
            this.Log_RichTextBox.Text = "";
            this.Log_RichTextBox.WordWrap = false;
            // 
            // Start_Button
            // 
            this.Start_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Start_Button.Enabled = false;
            this.Start_Button.Location = new System.Drawing.Point(9, 135);
            this.Start_Button.Name = "Start_Button";
            this.Start_Button.Size = new System.Drawing.Size(53, 23);
            this.Start_Button.TabIndex = 3;
            this.Start_Button.Text = "Start";
            this.Start_Button.UseVisualStyleBackColor = true;
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(6, 114);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(86, 13);
            this.Label1.TabIndex = 3;
            this.Label1.Text = "Command to use";
            // 
            // SOLMEREN_Command_TextBox
            // 
            this.SOLMEREN_Command_TextBox.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.SOLMEREN_Command_TextBox.Location = new System.Drawing.Point(118, 111);
            this.SOLMEREN_Command_TextBox.Name = "SOLMEREN_Command_TextBox";
            this.SOLMEREN_Command_TextBox.Size = new System.Drawing.Size(426, 20);
            this.SOLMEREN_Command_TextBox.TabIndex = 1;
            // 
            // Task_ContextMenu
            // 
            this.Task_ContextMenu.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.Task_Context_Add,
            this.Task_Context_Import,
            this.Task_Context_Edit,
            this.Task_Context_Delete,
            this.Task_Context_Assign,
            this.Task_Context_Redeploy,
            this.ToolStripSeparator11});
            this.Task_ContextMenu.Name = "Clients_MenuStrip";
            this.Task_ContextMenu.Size = new System.Drawing.Size(188, 142);
            // 
            // Task_Context_Add
            // 
            this.Task_Context_Add.Image = global::SysaTec.My.Resources.Resources.Add_Transparant;
            this.Task_Context_Add.Name = "Task_Context_Add";
            this.Task_Context_Add.Size = new System.Drawing.Size(187, 22);
            this.Task_Context_Add.Text = "Add Task . . .";
            // 
            // Task_Context_Import
            // 
            this.Task_Context_Import.Image = global::SysaTec.My.Resources.Resources.Import;
            this.Task_Context_Import.Name = "Task_Context_Import";
            this.Task_Context_Import.Size = new System.Drawing.Size(187, 22);
            this.Task_Context_Import.Tag = "Import System Task from vendor-site.example";
            this.Task_Context_Import.Text = "Import Task . . .";
            this.Task_Context_Import.Visible = false;
            // 
            // Task_Context_Edit
            // 
            this.Task_Context_Edit.Image = global::SysaTec.My.Resources.Resources.Tools;
            this.Task_Context_Edit.Name = "Task_Context_Edit";
            this.Task_Context_Edit.Size = new System.Drawing.Size(187, 22);
            this.Task_Context_Edit.Text = "Edit Task . . .";
            // 
            // Task_Context_Delete
            // 
            this.Task_Context_Delete.Image = global::SysaTec.My.Resources.Resources.Delete_Transparant;
            this.Task_Context_Delete.Name = "Task_Context_Delete";
            this.Task_Context_Delete.Size = new System.Drawing.Size(187, 22);
            this.Task_Context_Delete.Text = "Delete Task . . .";
            // 
            // Task_Context_Assign
            // 
            this.Task_Context_Assign.Image = global::SysaTec.My.Resources.Resources.Assign;
            this.Task_Context_Assign.Name = "Task_Context_Assign";
            this.Task_Context_Assign.Size = new System.Drawing.Size(187, 22);
            this.Task_Context_Assign.Text = "Task Assignments . . .";
            // 
            // Task_Context_Redeploy
            // 
            this.Task_Context_Redeploy.Image = global::SysaTec.My.Resources.Resources.Redo_Transparant;
            this.Task_Context_Redeploy.Name = "Task_Context_Redeploy";
            this.Task_Context_Redeploy.Size = new System.Drawing.Size(187, 22);
            this.Task_Context_Redeploy.Tag = "Redeploy task to assigned computers  . . . ";
            this.Task_Context_Redeploy.Text = "Redeploy Task . . .";
            this.Task_Context_Redeploy.ToolTipText = "Redeploy task  to assigned computers . . .";
            // 
            // ToolStripSeparator11
            // 
            this.ToolStripSeparator11.Name = "ToolStripSeparator11";
            this.ToolStripSeparator11.Size = new System.Drawing.Size(184, 6);
            // 
            // Log_FileSystemWatcher
            // 
            this.Log_FileSystemWatcher.EnableRaisingEvents = true;
            this.Log_FileSystemWatcher.Filter = "system.log";
            this.Log_FileSystemWatcher.NotifyFilter = System.IO.NotifyFilters.LastWrite;
            this.Log_FileSystemWatcher.SynchronizingObject = this;
            // 
            // Status_Label
            // 
            this.Status_Label.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.Status_Label.AutoSize = true;
            this.Status_Label.Location = new System.Drawing.Point(12, 427);
            this.Status_Label.Name = "Status_Label";
            this.Status_Label.Size = new System.Drawing.Size(0, 13);
            this.Status_Label.TabIndex = 31;
            // 
            // ProgressBar
            // 
            this.ProgressBar.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ProgressBar.Location = new System.Drawing.Point(12, 442);
            this.ProgressBar.Name = "ProgressBar";
            this.ProgressBar.Size = new System.Drawing.Size(470, 10);
            this.ProgressBar.Step = 1;
            this.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous;
            this.ProgressBar.TabIndex = 102;
            this.ProgressBar.Visible = false;
            // 
            // Class_Remote_Uninstall
            // 
            this.AcceptButton = this.Start_Button;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.OK_Button;
            this.ClientSize = new System.Drawing.Size(575, 459);
            this.Controls.Add(this.ProgressBar);
            this.Controls.Add(this.Status_Label);
            this.Controls.Add(this.Header_Label);
            this.Controls.Add(this.GroupBox2);
            this.Controls.Add(this.OK_Button);
            this.Controls.Add(this.GroupBox3);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.IsMdiContainer = true;
            this.Name = "Class_Remote_Uninstall";
            this.Text = "SOLMEREN-Deploy   Remote Uninstall";
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.TimeOut_Pick)).EndInit();
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox3.PerformLayout();
            this.Task_ContextMenu.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.Log_FileSystemWatcher)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private string Get_RemoteLogDir()
        {
            // The folder is recomputed from The_Target on every call, so each caller sees the same
            // Temp folder under the target's deploy share.
            string Remote_LogDir = Module1.Remote_Deploy_Share(The_Target) + @"\Temp";
            return Remote_LogDir;
        }

        private string Get_LogFileName()
        {
            // The name joins day, month, year, minute and second with no zero padding. The hour is
            // not part of the name.
            string LogFileName = "Remote " + DateAndTime.Today.Day + "." + DateAndTime.Today.Month + "." + DateAndTime.Today.Year + ". " + DateAndTime.TimeOfDay.Minute + "." + DateAndTime.TimeOfDay.Second + ".Log";
            // Each call records one more full remote path, so every Start click adds one entry for
            // deletion on close.
            The_Logs.Add(Get_RemoteLogDir() + @"\" + LogFileName);
            return LogFileName;
        }

        public void DO_Client_Remote_Uninstall()
        {

            // The work happens on a new instance; this instance only carries the four input values
            // into it.
            var Form01 = new Class_Remote_Uninstall();
            Form01.The_Target = The_Target;
            Form01.The_Vendor_Command = The_Vendor_Command;
            Form01.The_Product = The_Product;
            Form01.The_ProductCode = The_ProductCode;
            // The form is shown modeless, by setting Visible, rather than with ShowDialog.
            Form01.Visible = true;
            Form01.Focus();
            // IsHandleCreated turns false once the window is closed and its handle is destroyed.
            // Until then, DoEvents keeps the window answering input and Sleep(5) keeps the wait
            // loop from spinning the CPU.
            while (Form01.IsHandleCreated)
            {
                Application.DoEvents();
                Thread.Sleep(5);
            }
        }

        private void Start_Button_Click(object sender, EventArgs e)
        {
            // Resets the Visual Basic Err state so that Err().Description in the catch block
            // reports this click's exception, which SetProjectError records.
            ProjectData.ClearProjectError();

            try
            {
                // Start is disabled here and enabled again only by the catch block or when the log
                // shows a return status, so a second run cannot start while one is pending.
                Start_Button.Enabled = false;
                // Get_LogFileName also queues the new log for deletion, so the queue entry exists
                // even if a later step throws.
                The_Log = Get_LogFileName();
                string strPath = Get_RemoteLogDir() + @"\";
                // CreateDirectory does nothing when the folder already exists; the next check
                // turns a silent failure into an error shown in the status label.
                Directory.CreateDirectory(strPath);

                if (!Module1.FileOrDirExists(Get_RemoteLogDir()))
                {
                    throw new ApplicationException("Error creating directory: " + Get_RemoteLogDir());
                }

                // Copy the remote command batch file to the target's temp directory
                File.Copy(Module1.Deploy_Share_Gbl + @"\Library\SOLMEREN-RemoteCommand.Bat", Get_RemoteLogDir() + @"\SOLMEREN-RemoteCommand.Bat", true);
                // These header lines go to the client's log through Save_Data.Write_Log. The
                // matching finish lines are written by Log_RichTextBox_TextChanged.
                Save_Data.Write_Log(The_Target, @"-----------------------------------------------");
                Save_Data.Write_Log(The_Target, @"Remote Uninstall Command ");
                Save_Data.Write_Log(The_Target, @"    Time        : " + DateAndTime.Now);
                Save_Data.Write_Log(The_Target, @"    From PC     : " + Interaction.Environ("ComputerName"));
                Save_Data.Write_Log(The_Target, @"    From User   : " + Interaction.Environ("UserName"));
                Save_Data.Write_Log(The_Target, @"    Product     : " + The_Product);
                Save_Data.Write_Log(The_Target, @"    Command     : " + SOLMEREN_Command_TextBox.Text);
                // The batch and the log are named by their path on the target, where the command
                // runs. The copy above and the watcher below reach that folder through
                // Get_RemoteLogDir. With command X this gives "C:\Program
                // Files\SOLMEREN-Deploy\Temp\SOLMEREN-RemoteCommand.Bat" X >>"C:\Program
                // Files\SOLMEREN-Deploy\Temp\<The_Log>", followed by the error redirection.
                string Command = "\"C:\\Program Files\\SOLMEREN-Deploy\\Temp\\SOLMEREN-RemoteCommand.Bat\" " + SOLMEREN_Command_TextBox.Text + " >>\"C:\\Program Files\\SOLMEREN-Deploy\\Temp\\" +
                                  The_Log + "\" 2>>\"&1\"";
                // Clearing the box drops the previous run's text, so any return status found later
                // belongs to this run.
                Log_RichTextBox.Clear();
                // Path, Filter and NotifyFilter are set before raising is enabled, so the watcher
                // follows only this run's log file. The designer leaves raising on; it is turned
                // off first so that turning it on starts the watch anew (Mono does not move a
                // running watch to a new path).
                Log_FileSystemWatcher.EnableRaisingEvents = false;
                Log_FileSystemWatcher.Path = Get_RemoteLogDir();
                Log_FileSystemWatcher.Filter = The_Log;
                Log_FileSystemWatcher.NotifyFilter = NotifyFilters.LastWrite;
                Log_FileSystemWatcher.EnableRaisingEvents = true;
                Status_Label.Text = "Remote Uninstall starting ";
                Header_Label.Text = "Remote uninstall - Client: " + The_Target + "\r\n Product: " + The_Product + "        Target is online";
                // Repaints now, so the new labels are visible before RemoteExec.Execute is called.
                Refresh();
                var Exec1 = new RemoteExec();
                // The timeout picker holds whole seconds from 0 to 10000. A value of 0 selects an
                // unlimited wait.
                var switchExpr = TimeOut_Pick.Value;
                if (decimal.Compare(switchExpr, 0) == 0)
                {
                    // Wait infinitely
                    ProgressBar NoBar = null;
                    // -1 is passed as the timeout for an unlimited wait, with no progress bar to
                    // drive.
                    RemoteExec.Execute(Command, The_Target, -1, false, ref NoBar);
                }
                else
                {
                    // The bar goes through a local variable because a property cannot be passed by
                    // ref. Any bar that Execute hands back is stored again through the property
                    // setter.
                    ProgressBar Pbar = ProgressBar;
                    // For example, a picker value of 30 passes 30 here, the same number
                    // TimeOut_Pick_ValueChanged set as the bar's Maximum.
                    RemoteExec.Execute(Command, The_Target, Convert.ToInt32(TimeOut_Pick.Value), false, ref Pbar);
                    ProgressBar = Pbar;
                }

                // This only reports that Execute returned; the run is judged finished later, from
                // the log text.
                Status_Label.Text = "Remote Uninstall started OK";
                Application.DoEvents();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                // Err().Description holds the message of the exception caught here, because
                // SetProjectError ran just before.
                Status_Label.Text = "Remote Status: " + Information.Err().Description;
                // Start is enabled again so the user can retry after a failure.
                Start_Button.Enabled = true;
                if (File.Exists(The_Log))
                {
                    File.Delete(The_Log);
                }

                ProjectData.ClearProjectError();
            }
        }

        private void OK_Button_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void CommandLine_TextChanged(object sender, EventArgs e)
        {
            // Start is usable only while the command box holds at least one character.
            Start_Button.Enabled = SOLMEREN_Command_TextBox.Text.Length > 0;
        }

        private void Remote_Command_Load(object sender, EventArgs e)
        {
            Credentials_TextBox.Text = System.Security.Principal.WindowsIdentity.GetCurrent().Name;
            // The header reports whether the target answered Remote_Subs.PingTest; Start does not
            // check this result.
            if (Conversions.ToBoolean(Remote_Subs.PingTest(The_Target)))
            {
                Header_Label.Text = "Remote uninstall - Client: " + The_Target + "\r\n Product: " + The_Product + "        Target is online";
            }
            else
            {
                Header_Label.Text = "Remote uninstall - Client: " + The_Target + "\r\n Product: " + The_Product + "        Target is OFFLINE !";
            }

            // TextChanged fires only when the text actually changes. The command is therefore
            // derived here only when The_Vendor_Command is not empty.
            Vendor_Command_TextBox.Text = The_Vendor_Command;
        }

        private void Class_Remote_Uninstall_Shown(object sender, EventArgs e)
        {
            // Brings the modeless window, opened from another form, to the front and gives it
            // focus.
            BringToFront();
            Focus();
        }

        private void TimeOut_Pick_ValueChanged(object sender, EventArgs e)
        {
            var switchExpr = TimeOut_Pick.Value;
            if (decimal.Compare(switchExpr, 0) > 0)
            {
                // The bar is reset to 0 and shown, and its Maximum becomes the timeout in seconds.
                ProgressBar.Value = 0;
                ProgressBar.Visible = true;
                ProgressBar.Maximum = Convert.ToInt32(TimeOut_Pick.Value);
            }
            else
            {
                // With 0, an unlimited wait, there is no end point to show, so the bar is hidden.
                ProgressBar.Visible = false;
            }
        }

        /// <summary>
        /// Rebuilds the command from The_ProductCode and The_Vendor_Command, not from the text in
        /// this box, so typing here only repeats the same derivation. Each write to
        /// SOLMEREN_Command_TextBox also raises CommandLine_TextChanged.
        /// </summary>
        private void Vendor_Command_TextBox_TextChanged(object sender, EventArgs e)
        {
            var switchExpr = The_ProductCode;
            switch (switchExpr)
            {
                // Any non-empty product code wins over the vendor text. A null code counts as
                // empty under the Visual Basic string compare, so it falls to the default branch.
                case var case1 when Operators.CompareString(case1, "", true) != 0:
                    // Builds a quiet Windows Installer removal of that product code that
                    // suppresses the reboot.
                    SOLMEREN_Command_TextBox.Text = "MsiExec.Exe /X " + The_ProductCode + " /QN REBOOT=ReallySuppress";
                    break;

                default:
                    {
                        // A vendor command that Module1.Match_Str matches against a leading-quote
                        // pattern is used exactly as given.
                        if (Module1.Match_Str(@"""*", The_Vendor_Command))
                        {
                            SOLMEREN_Command_TextBox.Text = The_Vendor_Command;
                        }
                        else
                        {
                            // When either extension-like pattern matches, the text is copied
                            // character by character with a quote inserted around the program
                            // path.
                            if (Module1.Match_Str("*%.%%%", The_Vendor_Command) | Module1.Match_Str(@"*%.%%% *", The_Vendor_Command))
                            {
                                SOLMEREN_Command_TextBox.Text = @"""";
                                int Code_Flag = 0;
                                foreach (char Ch in The_Vendor_Command)
                                {
                                    if (Operators.CompareString(Conversions.ToString(Ch), ".", true) == 0)
                                    {
                                        Code_Flag = 1;
                                    }
                                    else if (Operators.CompareString(Conversions.ToString(Ch), " ", true) == 0)
                                    {
                                        Code_Flag = 0;
                                    }
                                    else if (Code_Flag != 0)
                                    {
                                        Code_Flag += 1;
                                    }

                                    if (Code_Flag == 4)
                                    {
                                        SOLMEREN_Command_TextBox.Text = SOLMEREN_Command_TextBox.Text + Conversions.ToString(Ch) + @"""";
                                        // 999 stops further counting until the next space or dot;
                                        // after a space, a later dot could start the count again.
                                        Code_Flag = 999;
                                    }
                                    else
                                    {
                                        SOLMEREN_Command_TextBox.Text = SOLMEREN_Command_TextBox.Text + Conversions.ToString(Ch);
                                    }
                                }
                            }
                            else
                            {
                                SOLMEREN_Command_TextBox.Text = The_Vendor_Command;
                            }
                        }

                        break;
                    }
            }
        }

        /// <summary>
        /// Each write to the run's log on the target shows the whole file in the log box, which
        /// then looks for the return status line. The remote command still holds the file open,
        /// so it is read with sharing; a read that fails waits for the next write.
        /// </summary>
        private void Log_FileSystemWatcher_Changed(object sender, FileSystemEventArgs e)
        {
            try
            {
                // The path is rebuilt from Get_RemoteLogDir and The_Log instead of taken from the
                // event, so it always names this run's log.
                using (var Reader = new StreamReader(new FileStream(Get_RemoteLogDir() + @"\" + The_Log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)))
                {
                    // SynchronizingObject is the form, so this event arrives on the UI thread and
                    // the control can be set directly. Setting the text also runs the completion
                    // check.
                    Log_RichTextBox.Text = Reader.ReadToEnd();
                }
            }
            catch (IOException ex)
            {
            }
        }

        /// <summary>
        /// Stops watching and removes this window's run logs from the target; a finished run's
        /// log is already in the client's System.Log.
        /// </summary>
        private void Class_Remote_Uninstall_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Raising is turned off first, so no Changed event reaches a form that is closing.
            Log_FileSystemWatcher.EnableRaisingEvents = false;
            foreach (string The_File in The_Logs)
            {
                try
                {
                    // A failed delete is ignored, so the remaining logs are still attempted.
                    File.Delete(The_File);
                }
                catch (Exception ex)
                {
                }
            }
        }

        private void Log_RichTextBox_TextChanged(object sender, EventArgs e)
        {
            string testabc = "";
            // The batch file's status line marks the end of the run; until it appears, each
            // refresh leaves the run pending.
            if (Log_RichTextBox.Text.Contains("Remote Command Return Status "))
            {
                Start_Button.Enabled = true;
                Save_Data.Write_Log(The_Target, @"Remote Uninstall Finish");
                Save_Data.Write_Log(The_Target, @"    Time        : " + DateAndTime.Now);
                // NUL characters are stripped before the whole log is appended to the client log.
                Save_Data.Write_Log(The_Target, Log_RichTextBox.Text.ToString().Replace("\0", ""));
                // Exit code 0 and 1605, Windows Installer's code for a product that is not
                // installed, both lead to an inventory run, since in either case the product is
                // absent afterwards.
                if (Log_RichTextBox.Text.Contains("Remote Command Return Status 0") | Log_RichTextBox.Text.Contains("Remote Command Return Status 1605"))
                {
                    // Runs the inventory program from the local deploy share's library folder,
                    // passes that same share as its quoted first argument, and adds /SW.
                    string Rtn_Cmd = Module1.Local_Deploy_Share + @"\library\inventory\SOLMEREN-Inventory.exe """ + Module1.Local_Deploy_Share + @"""  /SW";
                    // Wait infinitely
                    ProgressBar NoBar = null;
                    // The inventory run uses an unlimited wait and no progress bar, in the same
                    // way as a Start with timeout 0.
                    RemoteExec.Execute(Rtn_Cmd, The_Target, -1, false, ref NoBar);
                    Save_Data.Write_Log(The_Target, testabc);
                    Save_Data.Write_Log(The_Target, @"-----------------------------------------------");
                }
            }
        }
    }
}
