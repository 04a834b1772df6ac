/*
 * A user control for editing three inventory scan intervals: software, hardware and update scans.
 * Each interval is stored in an ini file as minutes and shown as whole days plus hours. Load_Data
 * picks the ini file and fills the spinners. Save_Data converts the spinners back to minutes and
 * writes them, with the enabled flags, into the file Load_Data last chose. The Apply button runs
 * Save_Data and reports the result in Status_Label.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class ScanProfile_Control : UserControl
    {

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // Only a managed dispose releases the designer container; the base call in the
                // finally block runs even if that throws.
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

        private IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ScanProfile_Control));
            GroupBox3 = new System.Windows.Forms.GroupBox();
            GroupBox2 = new System.Windows.Forms.GroupBox();
            WSUS_Hours = new System.Windows.Forms.NumericUpDown();
            WSUS_Days = new System.Windows.Forms.NumericUpDown();
            Label8 = new System.Windows.Forms.Label();
            Label9 = new System.Windows.Forms.Label();
            WSUS_Enabled_CheckBox = new System.Windows.Forms.CheckBox();
            GroupBox1 = new System.Windows.Forms.GroupBox();
            SW_Hours = new System.Windows.Forms.NumericUpDown();
            SW_Days = new System.Windows.Forms.NumericUpDown();
            Label5 = new System.Windows.Forms.Label();
            Label6 = new System.Windows.Forms.Label();
            SW_Enabled_CheckBox = new System.Windows.Forms.CheckBox();
            Label1 = new System.Windows.Forms.Label();
            GroupBox4 = new System.Windows.Forms.GroupBox();
            HW_Hours = new System.Windows.Forms.NumericUpDown();
            Hw_Days = new System.Windows.Forms.NumericUpDown();
            Label4 = new System.Windows.Forms.Label();
            Label3 = new System.Windows.Forms.Label();
            HW_Enabled_CheckBox = new System.Windows.Forms.CheckBox();
            Apply_Button = new System.Windows.Forms.Button();
            Status_Label = new System.Windows.Forms.Label();
            GroupBox3.SuspendLayout();
            GroupBox2.SuspendLayout();
            WSUS_Hours.BeginInit();
            WSUS_Days.BeginInit();
            GroupBox1.SuspendLayout();
            SW_Hours.BeginInit();
            SW_Days.BeginInit();
            GroupBox4.SuspendLayout();
            HW_Hours.BeginInit();
            Hw_Days.BeginInit();
            SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.BackColor = SystemColors.ControlLightLight;
            GroupBox3.Controls.Add(GroupBox2);
            GroupBox3.Controls.Add(GroupBox1);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(GroupBox4);
            GroupBox3.Location = new Point(0, 0);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new Size(550, 296);
            GroupBox3.TabIndex = 56;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "Inventory Scan Profiles";
            // 
            // GroupBox2
            // 
            GroupBox2.Controls.Add(WSUS_Hours);
            GroupBox2.Controls.Add(WSUS_Days);
            GroupBox2.Controls.Add(Label8);
            GroupBox2.Controls.Add(Label9);
            GroupBox2.Controls.Add(WSUS_Enabled_CheckBox);
            GroupBox2.Location = new Point(7, 240);
            GroupBox2.Name = "GroupBox2";
            GroupBox2.Size = new Size(537, 47);
            GroupBox2.TabIndex = 57;
            GroupBox2.TabStop = false;
            GroupBox2.Text = "MS Update Scan";
            // 
            // WSUS_Hours
            // 
            WSUS_Hours.Location = new Point(261, 16);
            WSUS_Hours.Maximum = new decimal(new int[] { 23, 0, 0, 0 });
            WSUS_Hours.Name = "WSUS_Hours";
            WSUS_Hours.Size = new Size(40, 20);
            WSUS_Hours.TabIndex = 62;
            WSUS_Hours.TextAlign = HorizontalAlignment.Left;
            // 
            // WSUS_Days
            // 
            WSUS_Days.Location = new Point(162, 16);
            WSUS_Days.Maximum = new decimal(new int[] { 30, 0, 0, 0 });
            WSUS_Days.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            WSUS_Days.Name = "WSUS_Days";
            WSUS_Days.Size = new Size(40, 20);
            WSUS_Days.TabIndex = 60;
            WSUS_Days.TextAlign = HorizontalAlignment.Left;
            WSUS_Days.Value = new decimal(new int[] { 5, 0, 0, 0 });
            // 
            // Label8
            // 
            Label8.AutoSize = true;
            Label8.Location = new Point(208, 18);
            Label8.Name = "Label8";
            Label8.Size = new Size(31, 13);
            Label8.TabIndex = 59;
            Label8.Text = "Days";
            // 
            // Label9
            // 
            Label9.AutoSize = true;
            Label9.Location = new Point(307, 18);
            Label9.Name = "Label9";
            Label9.Size = new Size(35, 13);
            Label9.TabIndex = 58;
            Label9.Text = "Hours";
            // 
            // WSUS_Enabled_CheckBox
            // 
            WSUS_Enabled_CheckBox.AutoSize = true;
            WSUS_Enabled_CheckBox.Checked = true;
            WSUS_Enabled_CheckBox.CheckState = CheckState.Checked;
            WSUS_Enabled_CheckBox.Enabled = false;
            WSUS_Enabled_CheckBox.Location = new Point(75, 19);
            WSUS_Enabled_CheckBox.Name = "WSUS_Enabled_CheckBox";
            WSUS_Enabled_CheckBox.Size = new Size(65, 17);
            WSUS_Enabled_CheckBox.TabIndex = 1;
            WSUS_Enabled_CheckBox.Text = "Enabled";
            WSUS_Enabled_CheckBox.UseVisualStyleBackColor = true;
            // 
            // GroupBox1
            // 
            GroupBox1.Controls.Add(SW_Hours);
            GroupBox1.Controls.Add(SW_Days);
            GroupBox1.Controls.Add(Label5);
            GroupBox1.Controls.Add(Label6);
            GroupBox1.Controls.Add(SW_Enabled_CheckBox);
            GroupBox1.Location = new Point(7, 187);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new Size(537, 47);
            GroupBox1.TabIndex = 56;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "SoftWare Scan";
            // 
            // SW_Hours
            // 
            SW_Hours.Location = new Point(261, 16);
            SW_Hours.Maximum = new decimal(new int[] { 23, 0, 0, 0 });
            SW_Hours.Name = "SW_Hours";
            SW_Hours.Size = new Size(40, 20);
            SW_Hours.TabIndex = 62;
            SW_Hours.TextAlign = HorizontalAlignment.Left;
            // 
            // SW_Days
            // 
            SW_Days.Location = new Point(162, 16);
            SW_Days.Maximum = new decimal(new int[] { 30, 0, 0, 0 });
            SW_Days.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            SW_Days.Name = "SW_Days";
            SW_Days.Size = new Size(40, 20);
            SW_Days.TabIndex = 60;
            SW_Days.TextAlign = HorizontalAlignment.Left;
            SW_Days.Value = new decimal(new int[] { 2, 0, 0, 0 });
            // 
            // Label5
            // 
            Label5.AutoSize = true;
            Label5.Location = new Point(208, 18);
            Label5.Name = "Label5";
            Label5.Size = new Size(31, 13);
            Label5.TabIndex = 59;
            Label5.Text = "Days";
            // 
            // Label6
            // 
            Label6.AutoSize = true;
            Label6.Location = new Point(307, 18);
            Label6.Name = "Label6";
            Label6.Size = new Size(35, 13);
            Label6.TabIndex = 58;
            Label6.Text = "Hours";
            // 
            // SW_Enabled_CheckBox
            // 
            SW_Enabled_CheckBox.AutoSize = true;
            SW_Enabled_CheckBox.Checked = true;
            SW_Enabled_CheckBox.CheckState = CheckState.Checked;
            SW_Enabled_CheckBox.Enabled = false;
            SW_Enabled_CheckBox.Location = new Point(75, 19);
            SW_Enabled_CheckBox.Name = "SW_Enabled_CheckBox";
            SW_Enabled_CheckBox.Size = new Size(65, 17);
            SW_Enabled_CheckBox.TabIndex = 1;
            SW_Enabled_CheckBox.Text = "Enabled";
            SW_Enabled_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Label1
            // 
            Label1.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Label1.Location = new Point(13, 33);
            Label1.Name = "Label1";
            Label1.Size = new Size(530, 65);
            Label1.TabIndex = 55;
            Label1.Text = resources.GetString("Label1.Text");
            // 
            // GroupBox4
            // 
            GroupBox4.Controls.Add(HW_Hours);
            GroupBox4.Controls.Add(Hw_Days);
            GroupBox4.Controls.Add(Label4);
            GroupBox4.Controls.Add(Label3);
            GroupBox4.Controls.Add(HW_Enabled_CheckBox);
            GroupBox4.Location = new Point(6, 134);
            GroupBox4.Name = "GroupBox4";
            GroupBox4.Size = new Size(537, 47);
            GroupBox4.TabIndex = 2;
            GroupBox4.TabStop = false;
            GroupBox4.Text = "HardWare Scan";
            // 
            // HW_Hours
            // 
            HW_Hours.Location = new Point(262, 16);
            HW_Hours.Maximum = new decimal(new int[] { 23, 0, 0, 0 });
            HW_Hours.Name = "HW_Hours";
            HW_Hours.Size = new Size(40, 20);
            HW_Hours.TabIndex = 62;
            HW_Hours.TextAlign = HorizontalAlignment.Left;
            // 
            // Hw_Days
            // 
            Hw_Days.Location = new Point(163, 16);
            Hw_Days.Maximum = new decimal(new int[] { 30, 0, 0, 0 });
            Hw_Days.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            Hw_Days.Name = "Hw_Days";
            Hw_Days.Size = new Size(40, 20);
            Hw_Days.TabIndex = 60;
            Hw_Days.TextAlign = HorizontalAlignment.Left;
            Hw_Days.Value = new decimal(new int[] { 2, 0, 0, 0 });
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new Point(209, 18);
            Label4.Name = "Label4";
            Label4.Size = new Size(31, 13);
            Label4.TabIndex = 59;
            Label4.Text = "Days";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new Point(308, 18);
            Label3.Name = "Label3";
            Label3.Size = new Size(35, 13);
            Label3.TabIndex = 58;
            Label3.Text = "Hours";
            // 
            // HW_Enabled_CheckBox
            // 
            HW_Enabled_CheckBox.AutoSize = true;
            HW_Enabled_CheckBox.Checked = true;
            HW_Enabled_CheckBox.CheckState = CheckState.Checked;
            HW_Enabled_CheckBox.Enabled = false;
            HW_Enabled_CheckBox.Location = new Point(76, 19);
            HW_Enabled_CheckBox.Name = "HW_Enabled_CheckBox";
            HW_Enabled_CheckBox.Size = new Size(65, 17);
            HW_Enabled_CheckBox.TabIndex = 1;
            HW_Enabled_CheckBox.Text = "Enabled";
            HW_Enabled_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new Point(475, 302);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new Size(75, 23);
            Apply_Button.TabIndex = 140;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new Point(3, 307);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(86, 13);
            Status_Label.TabIndex = 141;
            Status_Label.Text = "STATUS LABEL";
            // 
            // ScanProfile_Control
            // 
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox3);
            Location = new Point(30, 30);
            Margin = new Padding(0);
            Name = "ScanProfile_Control";
            Size = new Size(554, 333);
            GroupBox3.ResumeLayout(false);
            GroupBox2.ResumeLayout(false);
            GroupBox2.PerformLayout();
            WSUS_Hours.EndInit();
            WSUS_Days.EndInit();
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            SW_Hours.EndInit();
            SW_Days.EndInit();
            GroupBox4.ResumeLayout(false);
            GroupBox4.PerformLayout();
            HW_Hours.EndInit();
            Hw_Days.EndInit();
            ResumeLayout(false);
            PerformLayout();

        }

        /// <summary>
        /// Designer-created child controls; they are assigned once in InitializeComponent and read
        /// by Load_Data and Save_Data.
        /// </summary>
        internal virtual GroupBox GroupBox3 { get; set; }
        internal virtual GroupBox GroupBox4 { get; set; }
        internal virtual CheckBox HW_Enabled_CheckBox { get; set; }

        internal virtual Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            // The setter moves the Click handler from the old button to the new one, so the
            // designer's assignment in InitializeComponent is what wires Apply_Button_Click.
            // Replacing the button never leaves the handler on two buttons.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = Apply_Button_Click;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click -= eventHandler;
                }

                _Apply_Button = value;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click += eventHandler;
                }
            }
        }

        private Button _Apply_Button;
        internal virtual Label Status_Label { get; set; }
        internal virtual GroupBox GroupBox2 { get; set; }
        internal virtual NumericUpDown WSUS_Hours { get; set; }
        internal virtual NumericUpDown WSUS_Days { get; set; }
        internal virtual Label Label8 { get; set; }
        internal virtual Label Label9 { get; set; }
        internal virtual CheckBox WSUS_Enabled_CheckBox { get; set; }
        internal virtual GroupBox GroupBox1 { get; set; }
        internal virtual NumericUpDown SW_Hours { get; set; }
        internal virtual NumericUpDown SW_Days { get; set; }
        internal virtual Label Label5 { get; set; }
        internal virtual Label Label6 { get; set; }
        internal virtual CheckBox SW_Enabled_CheckBox { get; set; }
        internal virtual Label Label1 { get; set; }
        internal virtual NumericUpDown HW_Hours { get; set; }
        internal virtual NumericUpDown Hw_Days { get; set; }
        internal virtual Label Label4 { get; set; }
        internal virtual Label Label3 { get; set; }
        /// <summary>
        /// Name of the system being edited; when null or empty, Load_Data works on the global agent
        /// properties ini.
        /// </summary>
        private string _The_System;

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
        /// Path of the ini file that Save_Data writes to. Each Load_Data call overwrites it, so it
        /// always reflects the most recent load.
        /// </summary>
        private string _The_Ini;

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

        public ScanProfile_Control() : base()
        {
            // The Load handler is attached before the controls exist, but it only fires later,
            // when the control is first shown.
            Load += ScanProfile_Control_Load;
            _The_System = null;
            _The_Ini = "";

            // This call is required by the Windows Form Designer.
            InitializeComponent();
            // This must follow InitializeComponent because it writes into the spinners. The_System
            // cannot have been set yet, so this first load always uses the global ini.
            Load_Data();
            Status_Label.Text = "";
        }

        private void ScanProfile_Control_Load(object sender, EventArgs e)
        {
            // The enabled boxes are disabled in the designer, so the user cannot clear them. This
            // guarantees Save_Data writes TRUE for all three flags.
            SW_Enabled_CheckBox.Checked = true;
            HW_Enabled_CheckBox.Checked = true;
            WSUS_Enabled_CheckBox.Checked = true;
            // Loads again so that a The_System value set after construction but before the control
            // is shown takes effect.
            Load_Data();
        }

        // Load data from inventory.ini file
        public bool Load_Data()
        {
            string section = null;
            int days;
            int hours;
            bool r_error;
            bool using_system_data;
            // Nothing below clears this flag, so Load_Data returns true on every path that
            // completes.
            r_error = true;

            // the global
            _The_Ini = Module1.Get_Global_Agent_Properties_Ini(true);

            // the system
            if (!string.IsNullOrEmpty(_The_System))
                _The_Ini = Module1.Get_Client_Inventory_Ini(_The_System);

            // Data_Exist reads _The_Ini, so it must run after _The_Ini has been chosen above.
            using_system_data = Data_Exist();
            // if we have data use it
            if (using_system_data == true)
            {
                section = _The_Ini;
                GroupBox3.Text = "Inventory Scan Profiles";
            }
            else
            {
                // no data at system level and we are checking a system, use global data
                if (!string.IsNullOrEmpty(_The_System))
                {
                    // Get_Ini returns the sentinel default JUNK when the key is absent. A result
                    // other than JUNK, compared case-insensitively, means the client ini has its
                    // own SW_Interval.
                    if (Microsoft.VisualBasic.CompilerServices.Operators.CompareString("JUNK", Module1.Get_Ini("Inventory", "SW_Interval", "JUNK", Module1.Get_Client_Inventory_Ini(_The_System)), true) != 0)
                    {
                        section = Module1.Get_Client_Inventory_Ini(_The_System);
                        GroupBox3.Text = "Inventory Scan Profiles - System setting";
                    }
                    else
                    {
                        // If the system has no value of its own, the global values are shown.
                        // _The_Ini still points at the client file, though, so Apply writes them
                        // there.
                        section = Module1.Get_Global_Agent_Properties_Ini(true);
                        GroupBox3.Text = "Inventory Scan Profiles";
                    }
                }
            }

            // SW Scan
            int Interval = Conversions.ToInteger(Module1.Get_Ini("Inventory", "SW_Interval", "2880", section));
            // The stored value is in minutes, and the cast truncates. For example, 3000 minutes
            // gives 2 days here.
            days = (int)(Interval / 1440d);
            // The leftover minutes are converted to whole hours. For 3000 minutes, 3000 % 1440 =
            // 120, giving 2 hours; any remaining minutes are dropped.
            hours = (int)((Interval % 1440) / 60.0);

            // is valid days value?
            if (decimal.Compare(new decimal(days), SW_Days.Minimum) >= 0 && decimal.Compare(new decimal(days), SW_Days.Maximum) <= 0)
            {
                SW_Days.Value = days;
            }
            else
            {
                // Out-of-range days fall back to the minimum. For example, 600 minutes gives 0
                // days, which is below the minimum of 1, so 1 is shown and the interval grows to 1
                // day 10 hours.
                SW_Days.Value = SW_Days.Minimum;
            }

            // is valid hours value?
            if (decimal.Compare(new decimal(hours), SW_Hours.Minimum) >= 0 && decimal.Compare(new decimal(hours), SW_Hours.Maximum) <= 0)
            {
                SW_Hours.Value = hours;
            }
            else
            {
                // Hours derived from the remainder are always 0 to 23, but the same range check
                // guards the spinner anyway.
                SW_Hours.Value = SW_Hours.Minimum;
            }

            // HW scan 
            int Interval1 = Conversions.ToInteger(Module1.Get_Ini("Inventory", "HW_Interval", "2880", section));
            days = (int)(Interval1 / 1440d);
            hours = (int)((Interval1 % 1440) / 60.0);

            // is valid days value?
            if (decimal.Compare(new decimal(days), Hw_Days.Minimum) >= 0 && decimal.Compare(new decimal(days), Hw_Days.Maximum) <= 0)
            {
                Hw_Days.Value = days;
            }
            else
            {
                Hw_Days.Value = Hw_Days.Minimum;
            }

            // is valid hours value?
            if (decimal.Compare(new decimal(hours), HW_Hours.Minimum) >= 0 && decimal.Compare(new decimal(hours), HW_Hours.Maximum) <= 0)
            {
                HW_Hours.Value = hours;
            }
            else
            {
                HW_Hours.Value = HW_Hours.Minimum;
            }

            // WSUS scan 
            int Interval2 = Conversions.ToInteger(Module1.Get_Ini("Inventory", "WSUS_Interval", "7200", section));
            days = (int)(Interval2 / 1440d);
            hours = (int)((Interval2 % 1440) / 60.0);

            // is valid days value?
            if (decimal.Compare(new decimal(days), WSUS_Days.Minimum) >= 0 && decimal.Compare(new decimal(days), WSUS_Days.Maximum) <= 0)
            {
                WSUS_Days.Value = days;
            }
            else
            {
                WSUS_Days.Value = WSUS_Days.Minimum;
            }

            // is valid hours value?
            if (decimal.Compare(new decimal(hours), WSUS_Hours.Minimum) >= 0 && decimal.Compare(new decimal(hours), WSUS_Hours.Maximum) <= 0)
            {
                WSUS_Hours.Value = hours;
            }
            else
            {
                WSUS_Hours.Value = WSUS_Hours.Minimum;
            }

            return r_error;
        }

        // Sees inventory.ini for _The_System contains data for scan profile
        public bool Data_Exist()
        {
            bool r_error;
            // Returns true when SW_Interval is present in _The_Ini and is not literally JUNK. Only
            // this one key is checked; the hardware and update keys are assumed to come with it.
            r_error = Microsoft.VisualBasic.CompilerServices.Operators.CompareString("JUNK", Module1.Get_Ini("Inventory", "SW_Interval", "JUNK", _The_Ini), true) != 0;

            return r_error;
        }

        // Save data to inventory.ini files
        public bool Save_Data()
        {
            bool r_error;
            r_error = true;
            // Creates the ini file's folder first, so that a system ini can be written even if its
            // folder does not exist yet.
            Directory.CreateDirectory(new FileInfo(_The_Ini).DirectoryName);
            if (r_error == true)
            {
                // Minutes are computed as days * 1440 + hours * 60. For example, 2 days 3 hours
                // gives 2880 + 180 = 3060. Each later write runs only if every earlier one
                // succeeded.
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "SW_Interval", Conversions.ToString(decimal.Add(decimal.Multiply(SW_Days.Value, new decimal(1440L)), decimal.Multiply(SW_Hours.Value, new decimal(60L)))), _The_Ini);
            }   // end if 2

            if (r_error == true)
            {
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "HW_Interval", Conversions.ToString(decimal.Add(decimal.Multiply(Hw_Days.Value, new decimal(1440L)), decimal.Multiply(HW_Hours.Value, new decimal(60L)))), _The_Ini);
            }   // end if 3

            if (r_error == true)
            {
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "WSUS_Interval", Conversions.ToString(decimal.Add(decimal.Multiply(WSUS_Days.Value, new decimal(1440L)), decimal.Multiply(WSUS_Hours.Value, new decimal(60L)))), _The_Ini);
            }   // end if 4

            if (r_error == true)
            {
                // The affinity interval and enabled flag are not shown on the form; they are
                // always written as fixed values of 2880 and TRUE.
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "SYSTEMAFFINITY_Interval", "2880", _The_Ini);
            }   // end if 5

            if (r_error == true)
            {
                // Conversions.ToString of a bool gives True or False; converting to upper case
                // stores TRUE or FALSE.
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "SW_Enabled", Conversions.ToString(SW_Enabled_CheckBox.Checked).ToUpper(), _The_Ini);
            }   // end if 6

            if (r_error == true)
            {
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "HW_Enabled", Conversions.ToString(HW_Enabled_CheckBox.Checked).ToUpper(), _The_Ini);
            }   // end if 7

            if (r_error == true)
            {
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "WSUS_Enabled", Conversions.ToString(WSUS_Enabled_CheckBox.Checked).ToUpper(), _The_Ini);
            }   // end if 8

            if (r_error == true)
            {
                r_error = SysaTec.Save_Data.Put_Ini("Inventory", "SYSTEMAFFINITY_Enabled", "TRUE", _The_Ini);
            }

            // Returns false as soon as any Put_Ini fails. Keys written before the failure stay in
            // the file.
            return r_error;
        }

        private void Apply_Button_Click(object sender, EventArgs e)
        {
            // The save goes to whichever ini file the last Load_Data selected, which can be the
            // global file or a system's file.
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
