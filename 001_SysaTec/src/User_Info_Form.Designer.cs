namespace SysaTec
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class User_Info_Form : System.Windows.Forms.Form
    {

        // Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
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

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(User_Info_Form));
            ToolTip = new System.Windows.Forms.ToolTip(components);
            OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            OK_Button = new System.Windows.Forms.Button();
            OK_Button.Click += new System.EventHandler(OK_Button_Click);
            ImageList1 = new System.Windows.Forms.ImageList(components);
            SuspendLayout();
            // 
            // OpenFileDialog1
            // 
            OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // OK_Button
            // 
            OK_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
            OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK;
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
            // User_Info_Form
            // 
            AcceptButton = OK_Button;
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            BackColor = System.Drawing.Color.White;
            CancelButton = OK_Button;
            ClientSize = new System.Drawing.Size(479, 625);
            Controls.Add(OK_Button);
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            Name = "User_Info_Form";
            SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show;
            Text = "SOLMEREN-Deploy   User Information";
            ResumeLayout(false);
        }

        internal virtual System.Windows.Forms.ToolTip ToolTip { get; set; }
        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1 { get; set; }

        internal virtual System.Windows.Forms.Button OK_Button { get; set; }
        internal virtual System.Windows.Forms.ImageList ImageList1 { get; set; }
    }
}
