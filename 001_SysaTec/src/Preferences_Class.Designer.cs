#pragma warning disable 1591

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Preferences_Class : global::System.Windows.Forms.UserControl
    {
        // UserControl overrides dispose to clean up the component list.
        [global::System.Diagnostics.DebuggerNonUserCode()]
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

        private global::System.Windows.Forms.TextBox _License_Key_TextBox;
        private global::System.Windows.Forms.TextBox _Deploy_Domain_TextBox;
        private global::System.Windows.Forms.TextBox _Deploy_Share_TextBox;
        private global::System.Windows.Forms.Button _Apply_Button;
        private global::System.Windows.Forms.LinkLabel _Link_CompareVersions;
        private global::System.Windows.Forms.LinkLabel _Link_AcquireLicense;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new global::System.ComponentModel.ComponentResourceManager(typeof(Preferences_Class));
            Status_Label = new global::System.Windows.Forms.Label();
            GroupBox1 = new global::System.Windows.Forms.GroupBox();
            Label3 = new global::System.Windows.Forms.Label();
            Link_CompareVersions = new global::System.Windows.Forms.LinkLabel();
            Link_AcquireLicense = new global::System.Windows.Forms.LinkLabel();
            DateTimePicker1 = new global::System.Windows.Forms.DateTimePicker();
            Label16 = new global::System.Windows.Forms.Label();
            Label15 = new global::System.Windows.Forms.Label();
            License_Type_TextBox = new global::System.Windows.Forms.TextBox();
            License_Key_TextBox = new global::System.Windows.Forms.TextBox();
            Label18 = new global::System.Windows.Forms.Label();
            Label20 = new global::System.Windows.Forms.Label();
            License_Count_TextBox = new global::System.Windows.Forms.TextBox();
            Apply_Button = new global::System.Windows.Forms.Button();
            GroupBox3 = new global::System.Windows.Forms.GroupBox();
            Label1 = new global::System.Windows.Forms.Label();
            Label17 = new global::System.Windows.Forms.Label();
            Label2 = new global::System.Windows.Forms.Label();
            Deploy_Domain_TextBox = new global::System.Windows.Forms.TextBox();
            Label13 = new global::System.Windows.Forms.Label();
            Deploy_Share_TextBox = new global::System.Windows.Forms.TextBox();
            Label14 = new global::System.Windows.Forms.Label();
            GroupBox1.SuspendLayout();
            GroupBox3.SuspendLayout();
            SuspendLayout();
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new global::System.Drawing.Point(16, 464);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new global::System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // GroupBox1
            // 
            GroupBox1.Controls.Add(Label3);
            GroupBox1.Controls.Add(Link_CompareVersions);
            GroupBox1.Controls.Add(Link_AcquireLicense);
            GroupBox1.Controls.Add(DateTimePicker1);
            GroupBox1.Controls.Add(Label16);
            GroupBox1.Controls.Add(Label15);
            GroupBox1.Controls.Add(License_Type_TextBox);
            GroupBox1.Controls.Add(License_Key_TextBox);
            GroupBox1.Controls.Add(Label18);
            GroupBox1.Controls.Add(Label20);
            GroupBox1.Controls.Add(License_Count_TextBox);
            GroupBox1.Location = new global::System.Drawing.Point(3, 145);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new global::System.Drawing.Size(550, 308);
            GroupBox1.TabIndex = 136;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "License";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new global::System.Drawing.Point(13, 32);
            Label3.Name = "Label3";
            Label3.Size = new global::System.Drawing.Size(405, 143);
            Label3.TabIndex = 26;
            Label3.Text = resources.GetString("Label3.Text");
            // 
            // Link_CompareVersions
            // 
            Link_CompareVersions.AutoSize = true;
            Link_CompareVersions.Location = new global::System.Drawing.Point(13, 197);
            Link_CompareVersions.Name = "Link_CompareVersions";
            Link_CompareVersions.Size = new global::System.Drawing.Size(152, 13);
            Link_CompareVersions.TabIndex = 25;
            Link_CompareVersions.TabStop = true;
            Link_CompareVersions.Tag = "https://vendor.example/Versions";
            Link_CompareVersions.Text = "Click here to compare versions";
            // 
            // Link_AcquireLicense
            // 
            Link_AcquireLicense.AutoSize = true;
            Link_AcquireLicense.Location = new global::System.Drawing.Point(13, 214);
            Link_AcquireLicense.Name = "Link_AcquireLicense";
            Link_AcquireLicense.Size = new global::System.Drawing.Size(149, 13);
            Link_AcquireLicense.TabIndex = 24;
            Link_AcquireLicense.TabStop = true;
            Link_AcquireLicense.Tag = "https://vendor.example/Downloads";
            Link_AcquireLicense.Text = "Click here to acquire a license";
            // 
            // DateTimePicker1
            // 
            DateTimePicker1.Enabled = false;
            DateTimePicker1.Location = new global::System.Drawing.Point(404, 284);
            DateTimePicker1.Name = "DateTimePicker1";
            DateTimePicker1.Size = new global::System.Drawing.Size(132, 20);
            DateTimePicker1.TabIndex = 23;
            DateTimePicker1.Value = new global::System.DateTime(2013, 1, 28, 6, 51, 9, 0);
            DateTimePicker1.Visible = false;
            // 
            // Label16
            // 
            Label16.AutoSize = true;
            Label16.Location = new global::System.Drawing.Point(306, 287);
            Label16.Name = "Label16";
            Label16.Size = new global::System.Drawing.Size(86, 13);
            Label16.TabIndex = 19;
            Label16.Text = "Subscription end";
            Label16.Visible = false;
            // 
            // Label15
            // 
            Label15.AutoSize = true;
            Label15.Location = new global::System.Drawing.Point(306, 261);
            Label15.Name = "Label15";
            Label15.Size = new global::System.Drawing.Size(71, 13);
            Label15.TabIndex = 17;
            Label15.Text = "License Type";
            // 
            // License_Type_TextBox
            // 
            License_Type_TextBox.Enabled = false;
            License_Type_TextBox.Location = new global::System.Drawing.Point(404, 261);
            License_Type_TextBox.Name = "License_Type_TextBox";
            License_Type_TextBox.Size = new global::System.Drawing.Size(121, 20);
            License_Type_TextBox.TabIndex = 16;
            License_Type_TextBox.Text = "DEMO License";
            // 
            // License_Key_TextBox
            // 
            License_Key_TextBox.Location = new global::System.Drawing.Point(133, 258);
            License_Key_TextBox.Name = "License_Key_TextBox";
            License_Key_TextBox.Size = new global::System.Drawing.Size(132, 20);
            License_Key_TextBox.TabIndex = 5;
            License_Key_TextBox.Text = "DEMO";
            // 
            // Label18
            // 
            Label18.AutoSize = true;
            Label18.Location = new global::System.Drawing.Point(13, 261);
            Label18.Name = "Label18";
            Label18.Size = new global::System.Drawing.Size(65, 13);
            Label18.TabIndex = 13;
            Label18.Text = "License Key";
            // 
            // Label20
            // 
            Label20.AutoSize = true;
            Label20.Location = new global::System.Drawing.Point(13, 287);
            Label20.Name = "Label20";
            Label20.Size = new global::System.Drawing.Size(83, 13);
            Label20.TabIndex = 15;
            Label20.Text = "Licensed clients";
            // 
            // License_Count_TextBox
            // 
            License_Count_TextBox.Enabled = false;
            License_Count_TextBox.Location = new global::System.Drawing.Point(133, 284);
            License_Count_TextBox.Name = "License_Count_TextBox";
            License_Count_TextBox.Size = new global::System.Drawing.Size(132, 20);
            License_Count_TextBox.TabIndex = 6;
            License_Count_TextBox.Text = "30";
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new global::System.Drawing.Point(478, 459);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new global::System.Drawing.Size(75, 23);
            Apply_Button.TabIndex = 24;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // GroupBox3
            // 
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(Label17);
            GroupBox3.Controls.Add(Label2);
            GroupBox3.Controls.Add(Deploy_Domain_TextBox);
            GroupBox3.Controls.Add(Label13);
            GroupBox3.Controls.Add(Deploy_Share_TextBox);
            GroupBox3.Controls.Add(Label14);
            GroupBox3.Location = new global::System.Drawing.Point(3, -1);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new global::System.Drawing.Size(550, 140);
            GroupBox3.TabIndex = 138;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "Windows Domain and Share";
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new global::System.Drawing.Point(13, 33);
            Label1.Name = "Label1";
            Label1.Size = new global::System.Drawing.Size(293, 26);
            Label1.TabIndex = 22;
            Label1.Text = "Mandatory information for SOLMEREN-Deploy to work.\r\nThe Deploy Share must be reachable by all managed clients ";
            // 
            // Label17
            // 
            Label17.AutoSize = true;
            Label17.Location = new global::System.Drawing.Point(13, 111);
            Label17.Name = "Label17";
            Label17.Size = new global::System.Drawing.Size(102, 13);
            Label17.TabIndex = 21;
            Label17.Text = "Deploy Share Name";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new global::System.Drawing.Point(13, 85);
            Label2.Name = "Label2";
            Label2.Size = new global::System.Drawing.Size(90, 13);
            Label2.TabIndex = 20;
            Label2.Text = "Windows Domain";
            // 
            // Deploy_Domain_TextBox
            // 
            Deploy_Domain_TextBox.Anchor = global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Left | global::System.Windows.Forms.AnchorStyles.Right;
            Deploy_Domain_TextBox.Location = new global::System.Drawing.Point(133, 82);
            Deploy_Domain_TextBox.Name = "Deploy_Domain_TextBox";
            Deploy_Domain_TextBox.Size = new global::System.Drawing.Size(392, 20);
            Deploy_Domain_TextBox.TabIndex = 1;
            Deploy_Domain_TextBox.Text = "MyDomain.Com";
            // 
            // Label13
            // 
            Label13.AutoSize = true;
            Label13.Location = new global::System.Drawing.Point(-73, 48);
            Label13.Name = "Label13";
            Label13.Size = new global::System.Drawing.Size(71, 13);
            Label13.TabIndex = 0;
            Label13.Text = "Deploy Share";
            // 
            // Deploy_Share_TextBox
            // 
            Deploy_Share_TextBox.Anchor = global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Left | global::System.Windows.Forms.AnchorStyles.Right;
            Deploy_Share_TextBox.Location = new global::System.Drawing.Point(133, 108);
            Deploy_Share_TextBox.Name = "Deploy_Share_TextBox";
            Deploy_Share_TextBox.Size = new global::System.Drawing.Size(392, 20);
            Deploy_Share_TextBox.TabIndex = 2;
            Deploy_Share_TextBox.Text = "\\\\MyDomain.Com\\SOLMEREN-Deploy$";
            // 
            // Label14
            // 
            Label14.AutoSize = true;
            Label14.Location = new global::System.Drawing.Point(-73, 22);
            Label14.Name = "Label14";
            Label14.Size = new global::System.Drawing.Size(72, 13);
            Label14.TabIndex = 2;
            Label14.Text = "Client Domain";
            // 
            // Preferences_Class
            // 
            AutoScaleDimensions = new global::System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            BackColor = global::System.Drawing.SystemColors.Window;
            Controls.Add(Apply_Button);
            Controls.Add(GroupBox1);
            Controls.Add(GroupBox3);
            Controls.Add(Status_Label);
            Location = new global::System.Drawing.Point(30, 30);
            Name = "Preferences_Class";
            Size = new global::System.Drawing.Size(562, 541);
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual global::System.Windows.Forms.Label Status_Label { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.GroupBox GroupBox1 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.DateTimePicker DateTimePicker1 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.Label Label16 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.Label Label15 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.TextBox License_Type_TextBox { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.TextBox License_Key_TextBox
        {
            get
            {
                return _License_Key_TextBox;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_License_Key_TextBox != null)
                {
                    _License_Key_TextBox.TextChanged -= License_Key_TextChanged;
                }

                _License_Key_TextBox = value;
                if (_License_Key_TextBox != null)
                {
                    _License_Key_TextBox.TextChanged += License_Key_TextChanged;
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label18 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.Label Label20 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.TextBox License_Count_TextBox { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.GroupBox GroupBox3 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.Label Label17 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.Label Label2 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.TextBox Deploy_Domain_TextBox
        {
            get
            {
                return _Deploy_Domain_TextBox;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Deploy_Domain_TextBox != null)
                {
                    _Deploy_Domain_TextBox.Leave -= Deploy_Domain_Leave;
                    _Deploy_Domain_TextBox.TextChanged -= Deploy_Domain_TextChanged;
                }

                _Deploy_Domain_TextBox = value;
                if (_Deploy_Domain_TextBox != null)
                {
                    _Deploy_Domain_TextBox.Leave += Deploy_Domain_Leave;
                    _Deploy_Domain_TextBox.TextChanged += Deploy_Domain_TextChanged;
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label13 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.TextBox Deploy_Share_TextBox
        {
            get
            {
                return _Deploy_Share_TextBox;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Deploy_Share_TextBox != null)
                {
                    _Deploy_Share_TextBox.TextChanged -= Deploy_Share_TextBox_TextChanged;
                    _Deploy_Share_TextBox.Leave -= Deploy_Share_TextBox_Leave;
                }

                _Deploy_Share_TextBox = value;
                if (_Deploy_Share_TextBox != null)
                {
                    _Deploy_Share_TextBox.TextChanged += Deploy_Share_TextBox_TextChanged;
                    _Deploy_Share_TextBox.Leave += Deploy_Share_TextBox_Leave;
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label14 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click -= Apply_Button_Click;
                }

                _Apply_Button = value;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click += Apply_Button_Click;
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label3 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }

        internal virtual global::System.Windows.Forms.LinkLabel Link_CompareVersions
        {
            get
            {
                return _Link_CompareVersions;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Link_CompareVersions != null)
                {
                    _Link_CompareVersions.LinkClicked -= Link_CompareVersions_LinkClicked;
                }

                _Link_CompareVersions = value;
                if (_Link_CompareVersions != null)
                {
                    _Link_CompareVersions.LinkClicked += Link_CompareVersions_LinkClicked;
                }
            }
        }

        internal virtual global::System.Windows.Forms.LinkLabel Link_AcquireLicense
        {
            get
            {
                return _Link_AcquireLicense;
            }

            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                if (_Link_AcquireLicense != null)
                {
                    _Link_AcquireLicense.LinkClicked -= Link_AcquireLicense_LinkClicked;
                }

                _Link_AcquireLicense = value;
                if (_Link_AcquireLicense != null)
                {
                    _Link_AcquireLicense.LinkClicked += Link_AcquireLicense_LinkClicked;
                }
            }
        }

        internal virtual global::System.Windows.Forms.Label Label1 { get; [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set; }
    }
}
#pragma warning restore 1591
