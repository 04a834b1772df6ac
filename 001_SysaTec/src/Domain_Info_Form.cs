/*
 * Hosts a Domain_InventoryControl for one domain name in a dialog window that has a single OK
 * button. The constructor builds the designer layout first, then stores the domain and adds the
 * inventory control, docked to fill the form. The control runs its own directory lookup when it
 * loads. Enter, Escape and a click on OK all close the dialog with an OK result.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.DirectoryServices;
using System.DirectoryServices.ActiveDirectory;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [DesignerGenerated()]
    public class Domain_Info_Form : Form
    {
        private ToolTip _ToolTip;
        private OpenFileDialog _OpenFileDialog1;
        private Button _OK_Button;
        private ImageList _ImageList1;
        private string _The_Domain;
        private int Count_in_Group;

        /// <summary>
        /// The designer layout is built before the domain is stored, so the OK button already
        /// exists when the inventory control is added after it.
        /// </summary>
        public Domain_Info_Form(string Domain)
        {
            Shown += Assign_Direct_Form_Shown;
            The_Domain = "";
            Count_in_Group = 1;
            InitializeComponent();
            The_Domain = Domain;
            // The control gets the name through its constructor but queries the forest only on its
            // own Load event, so no directory call happens here.
            Domain_InventoryControl The_Control = new Domain_InventoryControl(The_Domain);
            The_Control.Dock = DockStyle.Fill;
            Controls.Add(The_Control);
        }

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

        // Erforderlich für den Windows Form-Designer
        private System.ComponentModel.IContainer components;

        // Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
        // Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
        // Das Bearbeiten mit dem Code-Editor ist nicht möglich.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Domain_Info_Form));
            ToolTip = new ToolTip(components);
            OpenFileDialog1 = new OpenFileDialog();
            OK_Button = new Button();
            ImageList1 = new ImageList(components);
            SuspendLayout();
            // 
            // OpenFileDialog1
            // 
            OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // OK_Button
            // 
            OK_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            OK_Button.DialogResult = DialogResult.OK;
            OK_Button.Location = new Point(391, 598);
            OK_Button.Name = "OK_Button";
            OK_Button.Size = new Size(75, 21);
            OK_Button.TabIndex = 23;
            OK_Button.Text = "OK";
            OK_Button.UseVisualStyleBackColor = true;
            // 
            // ImageList1
            // 
            ImageList1.ColorDepth = ColorDepth.Depth8Bit;
            ImageList1.ImageSize = new Size(16, 16);
            ImageList1.TransparentColor = Color.Transparent;
            // 
            // Domain_Info_Form
            // 
            AcceptButton = OK_Button;
            AutoScaleDimensions = new SizeF(6.0F, 13.0F);
            AutoScaleMode = AutoScaleMode.Font;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            CancelButton = OK_Button;
            ClientSize = new Size(479, 625);
            Controls.Add(OK_Button);
            Icon = (Icon)resources.GetObject("$this.Icon");
            Name = "Domain_Info_Form";
            SizeGripStyle = SizeGripStyle.Show;
            Text = "SOLMEREN-Deploy  AD Domain Information";
            ResumeLayout(false);
        }

        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            // Synchronized locks the form instance while the setter runs, so concurrent
            // assignments are serialized; the getter takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        internal virtual OpenFileDialog OpenFileDialog1
        {
            get
            {
                return _OpenFileDialog1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OpenFileDialog1 = value;
            }
        }

        internal virtual Button OK_Button
        {
            get
            {
                return _OK_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Replacing the button moves the Click subscription: the handler is detached from
                // the old button and attached to the new one, so only the current button raises
                // OK_Button_Click.
                EventHandler value_Click = OK_Button_Click;
                var _OK_Button_Temp = _OK_Button;
                if (_OK_Button_Temp != null)
                {
                    _OK_Button_Temp.Click -= value_Click;
                }

                _OK_Button = value;
                _OK_Button_Temp = _OK_Button;
                if (_OK_Button_Temp != null)
                {
                    _OK_Button_Temp.Click += value_Click;
                }
            }
        }

        internal virtual ImageList ImageList1
        {
            get
            {
                return _ImageList1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ImageList1 = value;
            }
        }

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

        /// <summary>
        /// The button is both AcceptButton and CancelButton, so Enter, Escape and a mouse click all
        /// end here with an OK result.
        /// </summary>
        private void OK_Button_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        /// <summary>
        /// Runs after the form is first displayed, raising it above other windows and giving it
        /// focus.
        /// </summary>
        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            BringToFront();
            Focus();
        }
    }
}
