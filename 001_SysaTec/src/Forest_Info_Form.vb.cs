/*
 * Shows a dialog whose client area is filled by a Domain_InventoryControl built from the domain
 * string passed to the constructor, with an OK button anchored bottom-right. The constructor runs
 * the designer setup first, then creates, docks and adds the inventory control, so the designer's
 * controls already exist when it is added. The Shown handler raises and focuses the window after
 * it first appears. Clicking OK, pressing Enter and pressing Esc all end the dialog with
 * DialogResult.OK.
 */
namespace SysaTec
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.DirectoryServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.Drawing;

    [DesignerGenerated()]
    public class Forest_Info_Form : Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block runs base.Dispose even if disposing the component container
            // throws, so the form's own handle and controls are still released.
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
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Forest_Info_Form));
            ToolTip = new ToolTip(components);
            OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            OK_Button = new System.Windows.Forms.Button();
            ImageList1 = new System.Windows.Forms.ImageList(components);
            SuspendLayout();
            // 
            // OpenFileDialog1
            // 
            OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // OK_Button
            // 
            OK_Button.Anchor = ((System.Windows.Forms.AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Right)));
            OK_Button.DialogResult = DialogResult.OK;
            OK_Button.Location = new System.Drawing.Point(391, 598);
            OK_Button.Name = "OK_Button";
            OK_Button.Size = new System.Drawing.Size(75, 21);
            OK_Button.TabIndex = 23;
            OK_Button.Text = "OK";
            OK_Button.UseVisualStyleBackColor = true;
            // 
            // ImageList1
            // 
            ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
            ImageList1.ImageSize = new System.Drawing.Size(16, 16);
            ImageList1.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // Forest_Info_Form
            // 
            AcceptButton = OK_Button;
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            CancelButton = OK_Button;
            ClientSize = new System.Drawing.Size(479, 625);
            Controls.Add(OK_Button);
            Icon = ((Icon)(resources.GetObject("$this.Icon")));
            Name = "Forest_Info_Form";
            SizeGripStyle = SizeGripStyle.Show;
            Text = "SOLMEREN-Deploy   AD Forest Information";
            ResumeLayout(false);

        }

        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            // Synchronized makes the setter lock on the form instance while it runs, as with every
            // control property setter in this class.
            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private ToolTip _ToolTip;
        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1
        {
            get
            {
                return _OpenFileDialog1;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OpenFileDialog1 = value;
            }
        }

        private System.Windows.Forms.OpenFileDialog _OpenFileDialog1;
        internal virtual System.Windows.Forms.Button OK_Button
        {
            get
            {
                return _OK_Button;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A new delegate for the same target and method compares equal to the one attached
                // earlier, so the -= below removes that handler and the Click handler follows
                // whichever button the property holds.
                EventHandler value_1 = new EventHandler(OK_Button_Click);
                if (_OK_Button != null)
                {
                    _OK_Button.Click -= value_1;
                }

                // Assigning null only unhooks the old button; the null check below then attaches
                // nothing.
                _OK_Button = value;
                if (_OK_Button != null)
                {
                    _OK_Button.Click += value_1;
                }
            }
        }

        private System.Windows.Forms.Button _OK_Button;
        internal virtual System.Windows.Forms.ImageList ImageList1
        {
            get
            {
                return _ImageList1;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ImageList1 = value;
            }
        }

        private System.Windows.Forms.ImageList _ImageList1;

        private string _The_Domain;
        public string The_Domain
        {
            get
            {
                return _The_Domain;
            }

            set
            {
                _The_Domain = value;
            }
        }

        private int Count_in_Group;
        public Forest_Info_Form(string Domain)
        {
            // Subscribed before InitializeComponent, so the handler is in place long before the
            // form can be shown.
            Shown += Assign_Direct_Form_Shown;
            The_Domain = "";
            Count_in_Group = 1;

            // This call is required by the designer.
            InitializeComponent();

            // Add any initialization after the InitializeComponent() call.                 
            The_Domain = Domain;
            // Created after InitializeComponent, so it lands in Controls after OK_Button; it gets
            // the domain string exactly as passed, whether empty or null.
            var Domain_InventoryControl_EXT = new Domain_InventoryControl(The_Domain);
            // Fill gives it all client space; OK_Button is anchored, not docked, and was added
            // earlier, so it sits in front of this control at its designed spot.
            Domain_InventoryControl_EXT.Dock = System.Windows.Forms.DockStyle.Fill;
            Controls.Add(Domain_InventoryControl_EXT);
        }

        private void OK_Button_Click(object sender, EventArgs e)
        {
            // The button already carries DialogResult.OK, so this sets the same value again before
            // Close ends the dialog.
            DialogResult = DialogResult.OK;
            Close();
        }

        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            // Shown fires once per form, so this raises and focuses the window only on its first
            // display.
            BringToFront();
            Focus();
        }
    }
}
