using Microsoft.VisualBasic.CompilerServices;
using SysaTec.My;
namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class UserAffinity_Control : System.Windows.Forms.UserControl
    {

        //UserControl overrides dispose to clean up the component list.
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

        //Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        //NOTE: The following procedure is required by the Windows Form Designer
        //It can be modified using the Windows Form Designer.  
        //Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UserAffinity_Control));
            GroupBox3 = new System.Windows.Forms.GroupBox();
            Label8 = new System.Windows.Forms.Label();
            Label7 = new System.Windows.Forms.Label();
            Label6 = new System.Windows.Forms.Label();
            Label4 = new System.Windows.Forms.Label();
            ListBox1 = new System.Windows.Forms.ListBox();
            NumericUpDown4 = new System.Windows.Forms.NumericUpDown();
            NumericUpDown3 = new System.Windows.Forms.NumericUpDown();
            NumericUpDown2 = new System.Windows.Forms.NumericUpDown();
            NumericUpDown1 = new System.Windows.Forms.NumericUpDown();
            Label11 = new System.Windows.Forms.Label();
            Label10 = new System.Windows.Forms.Label();
            Label9 = new System.Windows.Forms.Label();
            Label2 = new System.Windows.Forms.Label();
            PictureBox3 = new System.Windows.Forms.PictureBox();
            Label1 = new System.Windows.Forms.Label();
            PictureBox2 = new System.Windows.Forms.PictureBox();
            Label3 = new System.Windows.Forms.Label();
            PictureBox1 = new System.Windows.Forms.PictureBox();
            Label5 = new System.Windows.Forms.Label();
            Apply_Button = new System.Windows.Forms.Button();
            Status_Label = new System.Windows.Forms.Label();
            GroupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown4).BeginInit();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)PictureBox3).BeginInit();
            ((System.ComponentModel.ISupportInitialize)PictureBox2).BeginInit();
            ((System.ComponentModel.ISupportInitialize)PictureBox1).BeginInit();
            SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight;
            GroupBox3.Controls.Add(Label8);
            GroupBox3.Controls.Add(Label7);
            GroupBox3.Controls.Add(Label6);
            GroupBox3.Controls.Add(Label4);
            GroupBox3.Controls.Add(ListBox1);
            GroupBox3.Controls.Add(NumericUpDown4);
            GroupBox3.Controls.Add(NumericUpDown3);
            GroupBox3.Controls.Add(NumericUpDown2);
            GroupBox3.Controls.Add(NumericUpDown1);
            GroupBox3.Controls.Add(Label11);
            GroupBox3.Controls.Add(Label10);
            GroupBox3.Controls.Add(Label9);
            GroupBox3.Controls.Add(Label2);
            GroupBox3.Controls.Add(PictureBox3);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(PictureBox2);
            GroupBox3.Controls.Add(Label3);
            GroupBox3.Controls.Add(PictureBox1);
            GroupBox3.Controls.Add(Label5);
            GroupBox3.Location = new System.Drawing.Point(0, 0);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new System.Drawing.Size(550, 543);
            GroupBox3.TabIndex = 56;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "User Affinity";
            // 
            // Label8
            // 
            Label8.AutoSize = true;
            Label8.Location = new System.Drawing.Point(417, 298);
            Label8.Name = "Label8";
            Label8.Size = new System.Drawing.Size(71, 13);
            Label8.TabIndex = 141;
            Label8.Text = "days average";
            // 
            // Label7
            // 
            Label7.AutoSize = true;
            Label7.Location = new System.Drawing.Point(22, 45);
            Label7.Name = "Label7";
            Label7.Size = new System.Drawing.Size(472, 78);
            Label7.TabIndex = 140;
            Label7.Text = resources.GetString("Label7.Text");
            // 
            // Label6
            // 
            Label6.AutoSize = true;
            Label6.Location = new System.Drawing.Point(417, 372);
            Label6.Name = "Label6";
            Label6.Size = new System.Drawing.Size(31, 13);
            Label6.TabIndex = 139;
            Label6.Text = "Days";
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new System.Drawing.Point(417, 348);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(31, 13);
            Label4.TabIndex = 138;
            Label4.Text = "Days";
            // 
            // ListBox1
            // 
            ListBox1.FormattingEnabled = true;
            ListBox1.Items.AddRange(new object[] { "MBytes", "Gbytes", "Tbytes" });
            ListBox1.Location = new System.Drawing.Point(418, 322);
            ListBox1.Name = "ListBox1";
            ListBox1.Size = new System.Drawing.Size(76, 17);
            ListBox1.TabIndex = 137;
            // 
            // NumericUpDown4
            // 
            NumericUpDown4.Location = new System.Drawing.Point(370, 370);
            NumericUpDown4.Name = "NumericUpDown4";
            NumericUpDown4.Size = new System.Drawing.Size(41, 20);
            NumericUpDown4.TabIndex = 136;
            // 
            // NumericUpDown3
            // 
            NumericUpDown3.Location = new System.Drawing.Point(370, 346);
            NumericUpDown3.Name = "NumericUpDown3";
            NumericUpDown3.Size = new System.Drawing.Size(41, 20);
            NumericUpDown3.TabIndex = 135;
            // 
            // NumericUpDown2
            // 
            NumericUpDown2.Location = new System.Drawing.Point(370, 321);
            NumericUpDown2.Name = "NumericUpDown2";
            NumericUpDown2.Size = new System.Drawing.Size(41, 20);
            NumericUpDown2.TabIndex = 134;
            // 
            // NumericUpDown1
            // 
            NumericUpDown1.Location = new System.Drawing.Point(370, 296);
            NumericUpDown1.Name = "NumericUpDown1";
            NumericUpDown1.Size = new System.Drawing.Size(41, 20);
            NumericUpDown1.TabIndex = 133;
            // 
            // Label11
            // 
            Label11.AutoSize = true;
            Label11.Location = new System.Drawing.Point(206, 298);
            Label11.Name = "Label11";
            Label11.Size = new System.Drawing.Size(90, 13);
            Label11.TabIndex = 132;
            Label11.Text = "Log on frequency";
            // 
            // Label10
            // 
            Label10.AutoSize = true;
            Label10.Location = new System.Drawing.Point(206, 348);
            Label10.Name = "Label10";
            Label10.Size = new System.Drawing.Size(158, 13);
            Label10.TabIndex = 131;
            Label10.Text = "Outlook OST file modifyed since";
            // 
            // Label9
            // 
            Label9.AutoSize = true;
            Label9.Location = new System.Drawing.Point(206, 372);
            Label9.Name = "Label9";
            Label9.Size = new System.Drawing.Size(123, 13);
            Label9.TabIndex = 130;
            Label9.Text = ".PST file modifyed since ";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(206, 323);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(117, 13);
            Label2.TabIndex = 125;
            Label2.Text = "Profile size greater than";
            // 
            // PictureBox3
            // 
            PictureBox3.Image = My.Resources.Resources.User_Pink;
            PictureBox3.Location = new System.Drawing.Point(209, 155);
            PictureBox3.Name = "PictureBox3";
            PictureBox3.Size = new System.Drawing.Size(48, 48);
            PictureBox3.TabIndex = 124;
            PictureBox3.TabStop = false;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(263, 174);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(107, 13);
            Label1.TabIndex = 123;
            Label1.Text = "Active in last 30 days";
            // 
            // PictureBox2
            // 
            PictureBox2.Image = My.Resources.Resources.User_Yelow;
            PictureBox2.Location = new System.Drawing.Point(25, 296);
            PictureBox2.Name = "PictureBox2";
            PictureBox2.Size = new System.Drawing.Size(48, 48);
            PictureBox2.TabIndex = 122;
            PictureBox2.TabStop = false;
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new System.Drawing.Point(79, 315);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(104, 13);
            Label3.TabIndex = 121;
            Label3.Text = "Set by dynamic rules";
            // 
            // PictureBox1
            // 
            PictureBox1.Image = My.Resources.Resources.User_Green;
            PictureBox1.Location = new System.Drawing.Point(25, 155);
            PictureBox1.Name = "PictureBox1";
            PictureBox1.Size = new System.Drawing.Size(48, 48);
            PictureBox1.TabIndex = 120;
            PictureBox1.TabStop = false;
            // 
            // Label5
            // 
            Label5.AutoSize = true;
            Label5.Location = new System.Drawing.Point(79, 174);
            Label5.Name = "Label5";
            Label5.Size = new System.Drawing.Size(98, 13);
            Label5.TabIndex = 27;
            Label5.Text = "Set by IT Helpdesk";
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
            // UserAffinity_Control
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox3);
            Margin = new System.Windows.Forms.Padding(0);
            Name = "UserAffinity_Control";
            Size = new System.Drawing.Size(554, 589);
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown4).EndInit();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown3).EndInit();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown2).EndInit();
            ((System.ComponentModel.ISupportInitialize)NumericUpDown1).EndInit();
            ((System.ComponentModel.ISupportInitialize)PictureBox3).EndInit();
            ((System.ComponentModel.ISupportInitialize)PictureBox2).EndInit();
            ((System.ComponentModel.ISupportInitialize)PictureBox1).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox3 { get; set; }
        internal virtual System.Windows.Forms.Label Label5 { get; set; }
        internal virtual System.Windows.Forms.Label Label8 { get; set; }
        internal virtual System.Windows.Forms.Label Label7 { get; set; }
        internal virtual System.Windows.Forms.Label Label6 { get; set; }
        internal virtual System.Windows.Forms.Label Label4 { get; set; }
        internal virtual System.Windows.Forms.ListBox ListBox1 { get; set; }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown4 { get; set; }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown3 { get; set; }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown2 { get; set; }
        internal virtual System.Windows.Forms.NumericUpDown NumericUpDown1 { get; set; }
        internal virtual System.Windows.Forms.Label Label11 { get; set; }
        internal virtual System.Windows.Forms.Label Label10 { get; set; }
        internal virtual System.Windows.Forms.Label Label9 { get; set; }
        internal virtual System.Windows.Forms.Label Label2 { get; set; }
        internal virtual System.Windows.Forms.PictureBox PictureBox3 { get; set; }
        internal virtual System.Windows.Forms.Label Label1 { get; set; }
        internal virtual System.Windows.Forms.PictureBox PictureBox2 { get; set; }
        internal virtual System.Windows.Forms.Label Label3 { get; set; }
        internal virtual System.Windows.Forms.PictureBox PictureBox1 { get; set; }
        private System.Windows.Forms.Button _Apply_Button;

        internal virtual System.Windows.Forms.Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            set
            {
                System.EventHandler value_Click = Apply_Button_Click;
                var withEventsField__Apply_Button = _Apply_Button;
                if (withEventsField__Apply_Button != null)
                {
                    withEventsField__Apply_Button.Click -= value_Click;
                }

                _Apply_Button = value;
                withEventsField__Apply_Button = _Apply_Button;
                if (withEventsField__Apply_Button != null)
                {
                    withEventsField__Apply_Button.Click += value_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Status_Label { get; set; }
    }
}
