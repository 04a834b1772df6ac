/*
 * Builds a Windows Forms MDI window that is mostly a web browser control loading a fixed page,
 * with a status strip and a Cancel button along the bottom. The constructor hooks the Load and
 * Shown handlers and then builds the controls. InitializeComponent wires the Cancel click and the
 * browser's DocumentCompleted event. Two file watchers report last-write changes, one filtered to
 * system.log, and raise their events on the form's thread through SynchronizingObject.
 */
using System;

namespace SysaTec
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class License : System.Windows.Forms.Form
    {
        public License()
        {
            // The handlers are attached before InitializeComponent, so they are in place before
            // the form is first loaded or shown.
            Load += new EventHandler(License_Load);
            Shown += new EventHandler(Assign_Direct_Form_Shown);
            InitializeComponent();
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // The container holds the ToolTip, which was created with it, so disposing the
                // container releases the ToolTip too.
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                // Placed in finally so that base cleanup still runs if disposing the container
                // throws.
                base.Dispose(disposing);
            }
        }

        private System.ComponentModel.IContainer components;
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(License));
            StatusStrip = new System.Windows.Forms.StatusStrip();
            ToolStripStatusLabel = new System.Windows.Forms.ToolStripStatusLabel();
            Cancel_Button = new System.Windows.Forms.Button();
            Cancel_Button.Click += new EventHandler(Cancel_Button_Click);
            ToolTip = new System.Windows.Forms.ToolTip(components);
            User_FileSystemWatcher = new System.IO.FileSystemWatcher();
            System_FileSystemWatcher = new System.IO.FileSystemWatcher();
            License_WebBrowser = new System.Windows.Forms.WebBrowser();
            License_WebBrowser.DocumentCompleted += new System.Windows.Forms.WebBrowserDocumentCompletedEventHandler(WebBrowser1_DocumentCompleted);
            StatusStrip.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)User_FileSystemWatcher).BeginInit();
            ((System.ComponentModel.ISupportInitialize)System_FileSystemWatcher).BeginInit();
            SuspendLayout();
            // 
            // StatusStrip
            // 
            StatusStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { ToolStripStatusLabel });
            StatusStrip.Location = new System.Drawing.Point(0, 408);
            StatusStrip.Name = "StatusStrip";
            StatusStrip.Size = new System.Drawing.Size(780, 22);
            StatusStrip.TabIndex = 21;
            // 
            // ToolStripStatusLabel
            // 
            ToolStripStatusLabel.Name = "ToolStripStatusLabel";
            ToolStripStatusLabel.Size = new System.Drawing.Size(39, 17);
            ToolStripStatusLabel.Text = "Status";
            // 
            // Cancel_Button
            // 
            Cancel_Button.Anchor = (System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
            Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Cancel_Button.Location = new System.Drawing.Point(681, 407);
            Cancel_Button.Name = "Cancel_Button";
            Cancel_Button.Size = new System.Drawing.Size(75, 23);
            Cancel_Button.TabIndex = 19;
            Cancel_Button.Text = "Cancel";
            Cancel_Button.UseVisualStyleBackColor = true;
            // 
            // User_FileSystemWatcher
            // 
            User_FileSystemWatcher.EnableRaisingEvents = true;
            User_FileSystemWatcher.NotifyFilter = (System.IO.NotifyFilters)(System.IO.NotifyFilters.LastWrite);
            User_FileSystemWatcher.SynchronizingObject = this;
            // 
            // System_FileSystemWatcher
            // 
            System_FileSystemWatcher.EnableRaisingEvents = true;
            System_FileSystemWatcher.Filter = "system.log";
            System_FileSystemWatcher.NotifyFilter = (System.IO.NotifyFilters)(System.IO.NotifyFilters.LastWrite);
            System_FileSystemWatcher.SynchronizingObject = this;
            // 
            // License_WebBrowser
            // 
            License_WebBrowser.Anchor = (System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
            License_WebBrowser.Location = new System.Drawing.Point(0, 0);
            License_WebBrowser.MinimumSize = new System.Drawing.Size(20, 20);
            License_WebBrowser.Name = "License_WebBrowser";
            License_WebBrowser.Size = new System.Drawing.Size(780, 407);
            License_WebBrowser.TabIndex = 24;
            License_WebBrowser.Url = new Uri("http://licensing.example/files/get_licensed.aspx", UriKind.Absolute);
            // 
            // License
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            CancelButton = Cancel_Button;
            ClientSize = new System.Drawing.Size(780, 430);
            Controls.Add(Cancel_Button);
            Controls.Add(StatusStrip);
            Controls.Add(License_WebBrowser);
            Icon = (System.Drawing.Icon)(resources.GetObject("$this.Icon"));
            IsMdiContainer = true;
            Name = "License";
            Text = "SOLMEREN-Deploy    Need license for this . . . ";
            StatusStrip.ResumeLayout(false);
            StatusStrip.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)User_FileSystemWatcher).EndInit();
            ((System.ComponentModel.ISupportInitialize)System_FileSystemWatcher).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual System.Windows.Forms.StatusStrip StatusStrip { get; set; }
        internal virtual System.Windows.Forms.ToolStripStatusLabel ToolStripStatusLabel { get; set; }
        internal virtual System.Windows.Forms.Button Cancel_Button { get; set; }
        internal virtual System.Windows.Forms.ToolTip ToolTip { get; set; }
        internal virtual System.IO.FileSystemWatcher User_FileSystemWatcher { get; set; }
        internal virtual System.IO.FileSystemWatcher System_FileSystemWatcher { get; set; }
        internal virtual System.Windows.Forms.WebBrowser License_WebBrowser { get; set; }

        /// <summary>
        /// Running count used to title MDI child windows; ShowNewForm increments it.
        /// </summary>
        private int m_ChildFormNumber;
    }
}
