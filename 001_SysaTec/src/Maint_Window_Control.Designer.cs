namespace SysaTec
{
    using System;
    using System.Diagnostics;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.VisualBasic.CompilerServices;

    [DesignerGenerated()]
    public partial class Maint_Window_Control : UserControl
    {
        [DebuggerNonUserCode()]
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

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            GroupBox3 = new GroupBox();
            GroupBox5 = new GroupBox();
            CheckBox1 = new CheckBox();
            WOL_Power_Off_CheckBox = new CheckBox();
            Sunday_WOL_End_Time = new DateTimePicker();
            Sunday_WOL_Start_Time = new DateTimePicker();
            Saturday_WOL_End_Time = new DateTimePicker();
            Saturday_WOL_Start_Time = new DateTimePicker();
            Friday_WOL_End_Time = new DateTimePicker();
            Friday_WOL_Start_Time = new DateTimePicker();
            Thursday_WOL_End_Time = new DateTimePicker();
            Thursday_WOL_Start_Time = new DateTimePicker();
            Wednsday_WOL_End_Time = new DateTimePicker();
            Wednsday_WOL_Start_Time = new DateTimePicker();
            Tuesday_WOL_End_Time = new DateTimePicker();
            Tuesday_WOL_Start_Time = new DateTimePicker();
            Monday_WOL_End_Time = new DateTimePicker();
            Monday_WOL_Start_Time = new DateTimePicker();
            All_WOL_End_Time = new DateTimePicker();
            All_WOL_Start_Time = new DateTimePicker();
            Tuesday_WOL_CheckBox = new CheckBox();
            Monday_WOL_CheckBox = new CheckBox();
            Wednsday_WOL_CheckBox = new CheckBox();
            All_WOL_CheckBox = new CheckBox();
            Thursday_WOL_CheckBox = new CheckBox();
            Sunday_WOL_CheckBox = new CheckBox();
            Friday_WOL_CheckBox = new CheckBox();
            Saturday_WOL_CheckBox = new CheckBox();
            GroupBox4 = new GroupBox();
            Grace_Minutes = new NumericUpDown();
            Label8 = new Label();
            Grace_Count = new NumericUpDown();
            Label7 = new Label();
            Sunday_DW_End_Time = new DateTimePicker();
            Sunday_DW_Start_Time = new DateTimePicker();
            Saturday_DW_End_Time = new DateTimePicker();
            Saturday_DW_Start_Time = new DateTimePicker();
            Friday_DW_End_Time = new DateTimePicker();
            Friday_DW_Start_Time = new DateTimePicker();
            Thursday_DW_End_Time = new DateTimePicker();
            Thursday_DW_Start_Time = new DateTimePicker();
            Wednsday_DW_End_Time = new DateTimePicker();
            Wednsday_DW_Start_Time = new DateTimePicker();
            Tuesday_DW_End_Time = new DateTimePicker();
            Tuesday_DW_Start_Time = new DateTimePicker();
            Monday_DW_End_Time = new DateTimePicker();
            Monday_DW_Start_Time = new DateTimePicker();
            All_DW_End_Time = new DateTimePicker();
            All_DW_Start_Time = new DateTimePicker();
            Tuesday_DW_CheckBox = new CheckBox();
            Monday_DW_CheckBox = new CheckBox();
            Wednsday_DW_CheckBox = new CheckBox();
            All_DW_CheckBox = new CheckBox();
            Thursday_DW_CheckBox = new CheckBox();
            Sunday_DW_CheckBox = new CheckBox();
            Friday_DW_CheckBox = new CheckBox();
            Saturday_DW_CheckBox = new CheckBox();
            Apply_Button = new Button();
            Status_Label = new Label();
            GroupBox3.SuspendLayout();
            GroupBox5.SuspendLayout();
            GroupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)Grace_Minutes).BeginInit();
            ((System.ComponentModel.ISupportInitialize)Grace_Count).BeginInit();
            this.SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight;
            GroupBox3.Controls.Add(GroupBox5);
            GroupBox3.Controls.Add(GroupBox4);
            GroupBox3.Location = new System.Drawing.Point(2, 1);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new System.Drawing.Size(551, 334);
            GroupBox3.TabIndex = 46;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "Maintanance Windows - Options";
            // 
            // GroupBox5
            // 
            GroupBox5.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            GroupBox5.Controls.Add(CheckBox1);
            GroupBox5.Controls.Add(WOL_Power_Off_CheckBox);
            GroupBox5.Controls.Add(Sunday_WOL_End_Time);
            GroupBox5.Controls.Add(Sunday_WOL_Start_Time);
            GroupBox5.Controls.Add(Saturday_WOL_End_Time);
            GroupBox5.Controls.Add(Saturday_WOL_Start_Time);
            GroupBox5.Controls.Add(Friday_WOL_End_Time);
            GroupBox5.Controls.Add(Friday_WOL_Start_Time);
            GroupBox5.Controls.Add(Thursday_WOL_End_Time);
            GroupBox5.Controls.Add(Thursday_WOL_Start_Time);
            GroupBox5.Controls.Add(Wednsday_WOL_End_Time);
            GroupBox5.Controls.Add(Wednsday_WOL_Start_Time);
            GroupBox5.Controls.Add(Tuesday_WOL_End_Time);
            GroupBox5.Controls.Add(Tuesday_WOL_Start_Time);
            GroupBox5.Controls.Add(Monday_WOL_End_Time);
            GroupBox5.Controls.Add(Monday_WOL_Start_Time);
            GroupBox5.Controls.Add(All_WOL_End_Time);
            GroupBox5.Controls.Add(All_WOL_Start_Time);
            GroupBox5.Controls.Add(Tuesday_WOL_CheckBox);
            GroupBox5.Controls.Add(Monday_WOL_CheckBox);
            GroupBox5.Controls.Add(Wednsday_WOL_CheckBox);
            GroupBox5.Controls.Add(All_WOL_CheckBox);
            GroupBox5.Controls.Add(Thursday_WOL_CheckBox);
            GroupBox5.Controls.Add(Sunday_WOL_CheckBox);
            GroupBox5.Controls.Add(Friday_WOL_CheckBox);
            GroupBox5.Controls.Add(Saturday_WOL_CheckBox);
            GroupBox5.Location = new System.Drawing.Point(277, 19);
            GroupBox5.Name = "GroupBox5";
            GroupBox5.Size = new System.Drawing.Size(268, 308);
            GroupBox5.TabIndex = 109;
            GroupBox5.TabStop = false;
            GroupBox5.Text = "WakeUp PCs with waiting deploys";
            // 
            // CheckBox1
            // 
            CheckBox1.AutoSize = true;
            CheckBox1.Location = new System.Drawing.Point(8, 262);
            CheckBox1.Name = "CheckBox1";
            CheckBox1.Size = new System.Drawing.Size(208, 17);
            CheckBox1.TabIndex = 110;
            CheckBox1.Text = "Power Off if activated from sleep mode";
            CheckBox1.UseVisualStyleBackColor = true;
            // 
            // WOL_Power_Off_CheckBox
            // 
            WOL_Power_Off_CheckBox.AutoSize = true;
            WOL_Power_Off_CheckBox.Location = new System.Drawing.Point(8, 285);
            WOL_Power_Off_CheckBox.Name = "WOL_Power_Off_CheckBox";
            WOL_Power_Off_CheckBox.Size = new System.Drawing.Size(170, 17);
            WOL_Power_Off_CheckBox.TabIndex = 109;
            WOL_Power_Off_CheckBox.Text = "Power Off if activated by WOL";
            WOL_Power_Off_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Sunday_WOL_End_Time
            // 
            Sunday_WOL_End_Time.CustomFormat = "HH:mm";
            Sunday_WOL_End_Time.Enabled = false;
            Sunday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Sunday_WOL_End_Time.Location = new System.Drawing.Point(167, 215);
            Sunday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Sunday_WOL_End_Time.Name = "Sunday_WOL_End_Time";
            Sunday_WOL_End_Time.ShowUpDown = true;
            Sunday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Sunday_WOL_End_Time.TabIndex = 108;
            Sunday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Sunday_WOL_Start_Time
            // 
            Sunday_WOL_Start_Time.CustomFormat = "HH:mm";
            Sunday_WOL_Start_Time.Enabled = false;
            Sunday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Sunday_WOL_Start_Time.Location = new System.Drawing.Point(83, 215);
            Sunday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Sunday_WOL_Start_Time.Name = "Sunday_WOL_Start_Time";
            Sunday_WOL_Start_Time.ShowUpDown = true;
            Sunday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Sunday_WOL_Start_Time.TabIndex = 107;
            Sunday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Saturday_WOL_End_Time
            // 
            Saturday_WOL_End_Time.CustomFormat = "HH:mm";
            Saturday_WOL_End_Time.Enabled = false;
            Saturday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Saturday_WOL_End_Time.Location = new System.Drawing.Point(167, 189);
            Saturday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Saturday_WOL_End_Time.Name = "Saturday_WOL_End_Time";
            Saturday_WOL_End_Time.ShowUpDown = true;
            Saturday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Saturday_WOL_End_Time.TabIndex = 106;
            Saturday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Saturday_WOL_Start_Time
            // 
            Saturday_WOL_Start_Time.CustomFormat = "HH:mm";
            Saturday_WOL_Start_Time.Enabled = false;
            Saturday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Saturday_WOL_Start_Time.Location = new System.Drawing.Point(83, 189);
            Saturday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Saturday_WOL_Start_Time.Name = "Saturday_WOL_Start_Time";
            Saturday_WOL_Start_Time.ShowUpDown = true;
            Saturday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Saturday_WOL_Start_Time.TabIndex = 105;
            Saturday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Friday_WOL_End_Time
            // 
            Friday_WOL_End_Time.CustomFormat = "HH:mm";
            Friday_WOL_End_Time.Enabled = false;
            Friday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Friday_WOL_End_Time.Location = new System.Drawing.Point(167, 165);
            Friday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Friday_WOL_End_Time.Name = "Friday_WOL_End_Time";
            Friday_WOL_End_Time.ShowUpDown = true;
            Friday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Friday_WOL_End_Time.TabIndex = 104;
            Friday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Friday_WOL_Start_Time
            // 
            Friday_WOL_Start_Time.CustomFormat = "HH:mm";
            Friday_WOL_Start_Time.Enabled = false;
            Friday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Friday_WOL_Start_Time.Location = new System.Drawing.Point(83, 165);
            Friday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Friday_WOL_Start_Time.Name = "Friday_WOL_Start_Time";
            Friday_WOL_Start_Time.ShowUpDown = true;
            Friday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Friday_WOL_Start_Time.TabIndex = 103;
            Friday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Thursday_WOL_End_Time
            // 
            Thursday_WOL_End_Time.CustomFormat = "HH:mm";
            Thursday_WOL_End_Time.Enabled = false;
            Thursday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Thursday_WOL_End_Time.Location = new System.Drawing.Point(167, 139);
            Thursday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Thursday_WOL_End_Time.Name = "Thursday_WOL_End_Time";
            Thursday_WOL_End_Time.ShowUpDown = true;
            Thursday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Thursday_WOL_End_Time.TabIndex = 102;
            Thursday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Thursday_WOL_Start_Time
            // 
            Thursday_WOL_Start_Time.CustomFormat = "HH:mm";
            Thursday_WOL_Start_Time.Enabled = false;
            Thursday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Thursday_WOL_Start_Time.Location = new System.Drawing.Point(83, 139);
            Thursday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Thursday_WOL_Start_Time.Name = "Thursday_WOL_Start_Time";
            Thursday_WOL_Start_Time.ShowUpDown = true;
            Thursday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Thursday_WOL_Start_Time.TabIndex = 101;
            Thursday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Wednsday_WOL_End_Time
            // 
            Wednsday_WOL_End_Time.CustomFormat = "HH:mm";
            Wednsday_WOL_End_Time.Enabled = false;
            Wednsday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Wednsday_WOL_End_Time.Location = new System.Drawing.Point(167, 113);
            Wednsday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Wednsday_WOL_End_Time.Name = "Wednsday_WOL_End_Time";
            Wednsday_WOL_End_Time.ShowUpDown = true;
            Wednsday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Wednsday_WOL_End_Time.TabIndex = 100;
            Wednsday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Wednsday_WOL_Start_Time
            // 
            Wednsday_WOL_Start_Time.CustomFormat = "HH:mm";
            Wednsday_WOL_Start_Time.Enabled = false;
            Wednsday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Wednsday_WOL_Start_Time.Location = new System.Drawing.Point(83, 113);
            Wednsday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Wednsday_WOL_Start_Time.Name = "Wednsday_WOL_Start_Time";
            Wednsday_WOL_Start_Time.ShowUpDown = true;
            Wednsday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Wednsday_WOL_Start_Time.TabIndex = 99;
            Wednsday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Tuesday_WOL_End_Time
            // 
            Tuesday_WOL_End_Time.CustomFormat = "HH:mm";
            Tuesday_WOL_End_Time.Enabled = false;
            Tuesday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Tuesday_WOL_End_Time.Location = new System.Drawing.Point(167, 87);
            Tuesday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Tuesday_WOL_End_Time.Name = "Tuesday_WOL_End_Time";
            Tuesday_WOL_End_Time.ShowUpDown = true;
            Tuesday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Tuesday_WOL_End_Time.TabIndex = 98;
            Tuesday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Tuesday_WOL_Start_Time
            // 
            Tuesday_WOL_Start_Time.CustomFormat = "HH:mm";
            Tuesday_WOL_Start_Time.Enabled = false;
            Tuesday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Tuesday_WOL_Start_Time.Location = new System.Drawing.Point(83, 87);
            Tuesday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Tuesday_WOL_Start_Time.Name = "Tuesday_WOL_Start_Time";
            Tuesday_WOL_Start_Time.ShowUpDown = true;
            Tuesday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Tuesday_WOL_Start_Time.TabIndex = 97;
            Tuesday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Monday_WOL_End_Time
            // 
            Monday_WOL_End_Time.CustomFormat = "HH:mm";
            Monday_WOL_End_Time.Enabled = false;
            Monday_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            Monday_WOL_End_Time.Location = new System.Drawing.Point(167, 61);
            Monday_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Monday_WOL_End_Time.Name = "Monday_WOL_End_Time";
            Monday_WOL_End_Time.ShowUpDown = true;
            Monday_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            Monday_WOL_End_Time.TabIndex = 96;
            Monday_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // Monday_WOL_Start_Time
            // 
            Monday_WOL_Start_Time.CustomFormat = "HH:mm";
            Monday_WOL_Start_Time.Enabled = false;
            Monday_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            Monday_WOL_Start_Time.Location = new System.Drawing.Point(83, 61);
            Monday_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Monday_WOL_Start_Time.Name = "Monday_WOL_Start_Time";
            Monday_WOL_Start_Time.ShowUpDown = true;
            Monday_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            Monday_WOL_Start_Time.TabIndex = 95;
            Monday_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // All_WOL_End_Time
            // 
            All_WOL_End_Time.CustomFormat = "HH:mm";
            All_WOL_End_Time.Enabled = false;
            All_WOL_End_Time.Format = DateTimePickerFormat.Custom;
            All_WOL_End_Time.Location = new System.Drawing.Point(167, 35);
            All_WOL_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            All_WOL_End_Time.Name = "All_WOL_End_Time";
            All_WOL_End_Time.ShowUpDown = true;
            All_WOL_End_Time.Size = new System.Drawing.Size(78, 20);
            All_WOL_End_Time.TabIndex = 94;
            All_WOL_End_Time.Value = new DateTime(1900, 1, 1, 5, 0, 0, 0);
            // 
            // All_WOL_Start_Time
            // 
            All_WOL_Start_Time.CustomFormat = "HH:mm";
            All_WOL_Start_Time.Enabled = false;
            All_WOL_Start_Time.Format = DateTimePickerFormat.Custom;
            All_WOL_Start_Time.Location = new System.Drawing.Point(83, 35);
            All_WOL_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            All_WOL_Start_Time.Name = "All_WOL_Start_Time";
            All_WOL_Start_Time.ShowUpDown = true;
            All_WOL_Start_Time.Size = new System.Drawing.Size(78, 20);
            All_WOL_Start_Time.TabIndex = 93;
            All_WOL_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Tuesday_WOL_CheckBox
            // 
            Tuesday_WOL_CheckBox.AutoSize = true;
            Tuesday_WOL_CheckBox.Location = new System.Drawing.Point(8, 90);
            Tuesday_WOL_CheckBox.Name = "Tuesday_WOL_CheckBox";
            Tuesday_WOL_CheckBox.Size = new System.Drawing.Size(67, 17);
            Tuesday_WOL_CheckBox.TabIndex = 75;
            Tuesday_WOL_CheckBox.Text = "Tuesday";
            Tuesday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Monday_WOL_CheckBox
            // 
            Monday_WOL_CheckBox.AutoSize = true;
            Monday_WOL_CheckBox.Location = new System.Drawing.Point(8, 66);
            Monday_WOL_CheckBox.Name = "Monday_WOL_CheckBox";
            Monday_WOL_CheckBox.Size = new System.Drawing.Size(64, 17);
            Monday_WOL_CheckBox.TabIndex = 72;
            Monday_WOL_CheckBox.Text = "Monday";
            Monday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Wednsday_WOL_CheckBox
            // 
            Wednsday_WOL_CheckBox.AutoSize = true;
            Wednsday_WOL_CheckBox.Location = new System.Drawing.Point(8, 116);
            Wednsday_WOL_CheckBox.Name = "Wednsday_WOL_CheckBox";
            Wednsday_WOL_CheckBox.Size = new System.Drawing.Size(77, 17);
            Wednsday_WOL_CheckBox.TabIndex = 78;
            Wednsday_WOL_CheckBox.Text = "Wednsday";
            Wednsday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // All_WOL_CheckBox
            // 
            All_WOL_CheckBox.AutoSize = true;
            All_WOL_CheckBox.Checked = true;
            All_WOL_CheckBox.CheckState = CheckState.Checked;
            All_WOL_CheckBox.Location = new System.Drawing.Point(8, 38);
            All_WOL_CheckBox.Name = "All_WOL_CheckBox";
            All_WOL_CheckBox.Size = new System.Drawing.Size(37, 17);
            All_WOL_CheckBox.TabIndex = 91;
            All_WOL_CheckBox.Text = "All";
            All_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Thursday_WOL_CheckBox
            // 
            Thursday_WOL_CheckBox.AutoSize = true;
            Thursday_WOL_CheckBox.Location = new System.Drawing.Point(8, 144);
            Thursday_WOL_CheckBox.Name = "Thursday_WOL_CheckBox";
            Thursday_WOL_CheckBox.Size = new System.Drawing.Size(70, 17);
            Thursday_WOL_CheckBox.TabIndex = 81;
            Thursday_WOL_CheckBox.Text = "Thursday";
            Thursday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Sunday_WOL_CheckBox
            // 
            Sunday_WOL_CheckBox.AutoSize = true;
            Sunday_WOL_CheckBox.Location = new System.Drawing.Point(8, 220);
            Sunday_WOL_CheckBox.Name = "Sunday_WOL_CheckBox";
            Sunday_WOL_CheckBox.Size = new System.Drawing.Size(62, 17);
            Sunday_WOL_CheckBox.TabIndex = 90;
            Sunday_WOL_CheckBox.Text = "Sunday";
            Sunday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Friday_WOL_CheckBox
            // 
            Friday_WOL_CheckBox.AutoSize = true;
            Friday_WOL_CheckBox.Location = new System.Drawing.Point(8, 168);
            Friday_WOL_CheckBox.Name = "Friday_WOL_CheckBox";
            Friday_WOL_CheckBox.Size = new System.Drawing.Size(54, 17);
            Friday_WOL_CheckBox.TabIndex = 84;
            Friday_WOL_CheckBox.Text = "Friday";
            Friday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Saturday_WOL_CheckBox
            // 
            Saturday_WOL_CheckBox.AutoSize = true;
            Saturday_WOL_CheckBox.Location = new System.Drawing.Point(8, 194);
            Saturday_WOL_CheckBox.Name = "Saturday_WOL_CheckBox";
            Saturday_WOL_CheckBox.Size = new System.Drawing.Size(68, 17);
            Saturday_WOL_CheckBox.TabIndex = 87;
            Saturday_WOL_CheckBox.Text = "Saturday";
            Saturday_WOL_CheckBox.UseVisualStyleBackColor = true;
            // 
            // GroupBox4
            // 
            GroupBox4.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            GroupBox4.Controls.Add(Grace_Minutes);
            GroupBox4.Controls.Add(Label8);
            GroupBox4.Controls.Add(Grace_Count);
            GroupBox4.Controls.Add(Label7);
            GroupBox4.Controls.Add(Sunday_DW_End_Time);
            GroupBox4.Controls.Add(Sunday_DW_Start_Time);
            GroupBox4.Controls.Add(Saturday_DW_End_Time);
            GroupBox4.Controls.Add(Saturday_DW_Start_Time);
            GroupBox4.Controls.Add(Friday_DW_End_Time);
            GroupBox4.Controls.Add(Friday_DW_Start_Time);
            GroupBox4.Controls.Add(Thursday_DW_End_Time);
            GroupBox4.Controls.Add(Thursday_DW_Start_Time);
            GroupBox4.Controls.Add(Wednsday_DW_End_Time);
            GroupBox4.Controls.Add(Wednsday_DW_Start_Time);
            GroupBox4.Controls.Add(Tuesday_DW_End_Time);
            GroupBox4.Controls.Add(Tuesday_DW_Start_Time);
            GroupBox4.Controls.Add(Monday_DW_End_Time);
            GroupBox4.Controls.Add(Monday_DW_Start_Time);
            GroupBox4.Controls.Add(All_DW_End_Time);
            GroupBox4.Controls.Add(All_DW_Start_Time);
            GroupBox4.Controls.Add(Tuesday_DW_CheckBox);
            GroupBox4.Controls.Add(Monday_DW_CheckBox);
            GroupBox4.Controls.Add(Wednsday_DW_CheckBox);
            GroupBox4.Controls.Add(All_DW_CheckBox);
            GroupBox4.Controls.Add(Thursday_DW_CheckBox);
            GroupBox4.Controls.Add(Sunday_DW_CheckBox);
            GroupBox4.Controls.Add(Friday_DW_CheckBox);
            GroupBox4.Controls.Add(Saturday_DW_CheckBox);
            GroupBox4.Location = new System.Drawing.Point(7, 19);
            GroupBox4.Name = "GroupBox4";
            GroupBox4.Size = new System.Drawing.Size(268, 308);
            GroupBox4.TabIndex = 70;
            GroupBox4.TabStop = false;
            GroupBox4.Text = "Mandatory ReScan Windows";
            // 
            // Grace_Minutes
            // 
            Grace_Minutes.Location = new System.Drawing.Point(83, 282);
            Grace_Minutes.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            Grace_Minutes.Name = "Grace_Minutes";
            Grace_Minutes.Size = new System.Drawing.Size(47, 20);
            Grace_Minutes.TabIndex = 112;
            Grace_Minutes.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // Label8
            // 
            Label8.AutoSize = true;
            Label8.Location = new System.Drawing.Point(6, 286);
            Label8.Name = "Label8";
            Label8.Size = new System.Drawing.Size(76, 13);
            Label8.TabIndex = 111;
            Label8.Text = "Grace Minutes";
            // 
            // Grace_Count
            // 
            Grace_Count.Location = new System.Drawing.Point(83, 259);
            Grace_Count.Maximum = new decimal(new int[] { 99, 0, 0, 0 });
            Grace_Count.Name = "Grace_Count";
            Grace_Count.Size = new System.Drawing.Size(47, 20);
            Grace_Count.TabIndex = 110;
            // 
            // Label7
            // 
            Label7.AutoSize = true;
            Label7.Location = new System.Drawing.Point(6, 262);
            Label7.Name = "Label7";
            Label7.Size = new System.Drawing.Size(66, 13);
            Label7.TabIndex = 109;
            Label7.Text = "Grace count";
            // 
            // Sunday_DW_End_Time
            // 
            Sunday_DW_End_Time.CustomFormat = "HH:mm";
            Sunday_DW_End_Time.Enabled = false;
            Sunday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Sunday_DW_End_Time.Location = new System.Drawing.Point(167, 215);
            Sunday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Sunday_DW_End_Time.Name = "Sunday_DW_End_Time";
            Sunday_DW_End_Time.ShowUpDown = true;
            Sunday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Sunday_DW_End_Time.TabIndex = 108;
            Sunday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Sunday_DW_Start_Time
            // 
            Sunday_DW_Start_Time.CustomFormat = "HH:mm";
            Sunday_DW_Start_Time.Enabled = false;
            Sunday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Sunday_DW_Start_Time.Location = new System.Drawing.Point(83, 215);
            Sunday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Sunday_DW_Start_Time.Name = "Sunday_DW_Start_Time";
            Sunday_DW_Start_Time.ShowUpDown = true;
            Sunday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Sunday_DW_Start_Time.TabIndex = 107;
            Sunday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Saturday_DW_End_Time
            // 
            Saturday_DW_End_Time.CustomFormat = "HH:mm";
            Saturday_DW_End_Time.Enabled = false;
            Saturday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Saturday_DW_End_Time.Location = new System.Drawing.Point(167, 189);
            Saturday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Saturday_DW_End_Time.Name = "Saturday_DW_End_Time";
            Saturday_DW_End_Time.ShowUpDown = true;
            Saturday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Saturday_DW_End_Time.TabIndex = 106;
            Saturday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Saturday_DW_Start_Time
            // 
            Saturday_DW_Start_Time.CustomFormat = "HH:mm";
            Saturday_DW_Start_Time.Enabled = false;
            Saturday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Saturday_DW_Start_Time.Location = new System.Drawing.Point(83, 189);
            Saturday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Saturday_DW_Start_Time.Name = "Saturday_DW_Start_Time";
            Saturday_DW_Start_Time.ShowUpDown = true;
            Saturday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Saturday_DW_Start_Time.TabIndex = 105;
            Saturday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Friday_DW_End_Time
            // 
            Friday_DW_End_Time.CustomFormat = "HH:mm";
            Friday_DW_End_Time.Enabled = false;
            Friday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Friday_DW_End_Time.Location = new System.Drawing.Point(167, 165);
            Friday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Friday_DW_End_Time.Name = "Friday_DW_End_Time";
            Friday_DW_End_Time.ShowUpDown = true;
            Friday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Friday_DW_End_Time.TabIndex = 104;
            Friday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Friday_DW_Start_Time
            // 
            Friday_DW_Start_Time.CustomFormat = "HH:mm";
            Friday_DW_Start_Time.Enabled = false;
            Friday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Friday_DW_Start_Time.Location = new System.Drawing.Point(83, 165);
            Friday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Friday_DW_Start_Time.Name = "Friday_DW_Start_Time";
            Friday_DW_Start_Time.ShowUpDown = true;
            Friday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Friday_DW_Start_Time.TabIndex = 103;
            Friday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Thursday_DW_End_Time
            // 
            Thursday_DW_End_Time.CustomFormat = "HH:mm";
            Thursday_DW_End_Time.Enabled = false;
            Thursday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Thursday_DW_End_Time.Location = new System.Drawing.Point(167, 139);
            Thursday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Thursday_DW_End_Time.Name = "Thursday_DW_End_Time";
            Thursday_DW_End_Time.ShowUpDown = true;
            Thursday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Thursday_DW_End_Time.TabIndex = 102;
            Thursday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Thursday_DW_Start_Time
            // 
            Thursday_DW_Start_Time.CustomFormat = "HH:mm";
            Thursday_DW_Start_Time.Enabled = false;
            Thursday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Thursday_DW_Start_Time.Location = new System.Drawing.Point(83, 139);
            Thursday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Thursday_DW_Start_Time.Name = "Thursday_DW_Start_Time";
            Thursday_DW_Start_Time.ShowUpDown = true;
            Thursday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Thursday_DW_Start_Time.TabIndex = 101;
            Thursday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Wednsday_DW_End_Time
            // 
            Wednsday_DW_End_Time.CustomFormat = "HH:mm";
            Wednsday_DW_End_Time.Enabled = false;
            Wednsday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Wednsday_DW_End_Time.Location = new System.Drawing.Point(167, 113);
            Wednsday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Wednsday_DW_End_Time.Name = "Wednsday_DW_End_Time";
            Wednsday_DW_End_Time.ShowUpDown = true;
            Wednsday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Wednsday_DW_End_Time.TabIndex = 100;
            Wednsday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Wednsday_DW_Start_Time
            // 
            Wednsday_DW_Start_Time.CustomFormat = "HH:mm";
            Wednsday_DW_Start_Time.Enabled = false;
            Wednsday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Wednsday_DW_Start_Time.Location = new System.Drawing.Point(83, 113);
            Wednsday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Wednsday_DW_Start_Time.Name = "Wednsday_DW_Start_Time";
            Wednsday_DW_Start_Time.ShowUpDown = true;
            Wednsday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Wednsday_DW_Start_Time.TabIndex = 99;
            Wednsday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Tuesday_DW_End_Time
            // 
            Tuesday_DW_End_Time.CustomFormat = "HH:mm";
            Tuesday_DW_End_Time.Enabled = false;
            Tuesday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Tuesday_DW_End_Time.Location = new System.Drawing.Point(167, 87);
            Tuesday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Tuesday_DW_End_Time.Name = "Tuesday_DW_End_Time";
            Tuesday_DW_End_Time.ShowUpDown = true;
            Tuesday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Tuesday_DW_End_Time.TabIndex = 98;
            Tuesday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Tuesday_DW_Start_Time
            // 
            Tuesday_DW_Start_Time.CustomFormat = "HH:mm";
            Tuesday_DW_Start_Time.Enabled = false;
            Tuesday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Tuesday_DW_Start_Time.Location = new System.Drawing.Point(83, 87);
            Tuesday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Tuesday_DW_Start_Time.Name = "Tuesday_DW_Start_Time";
            Tuesday_DW_Start_Time.ShowUpDown = true;
            Tuesday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Tuesday_DW_Start_Time.TabIndex = 97;
            Tuesday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Monday_DW_End_Time
            // 
            Monday_DW_End_Time.CustomFormat = "HH:mm";
            Monday_DW_End_Time.Enabled = false;
            Monday_DW_End_Time.Format = DateTimePickerFormat.Custom;
            Monday_DW_End_Time.Location = new System.Drawing.Point(167, 61);
            Monday_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Monday_DW_End_Time.Name = "Monday_DW_End_Time";
            Monday_DW_End_Time.ShowUpDown = true;
            Monday_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            Monday_DW_End_Time.TabIndex = 96;
            Monday_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Monday_DW_Start_Time
            // 
            Monday_DW_Start_Time.CustomFormat = "HH:mm";
            Monday_DW_Start_Time.Enabled = false;
            Monday_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            Monday_DW_Start_Time.Location = new System.Drawing.Point(83, 61);
            Monday_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            Monday_DW_Start_Time.Name = "Monday_DW_Start_Time";
            Monday_DW_Start_Time.ShowUpDown = true;
            Monday_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            Monday_DW_Start_Time.TabIndex = 95;
            Monday_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // All_DW_End_Time
            // 
            All_DW_End_Time.CustomFormat = "HH:mm";
            All_DW_End_Time.Format = DateTimePickerFormat.Custom;
            All_DW_End_Time.Location = new System.Drawing.Point(167, 35);
            All_DW_End_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            All_DW_End_Time.Name = "All_DW_End_Time";
            All_DW_End_Time.ShowUpDown = true;
            All_DW_End_Time.Size = new System.Drawing.Size(78, 20);
            All_DW_End_Time.TabIndex = 94;
            All_DW_End_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // All_DW_Start_Time
            // 
            All_DW_Start_Time.CustomFormat = "HH:mm";
            All_DW_Start_Time.Format = DateTimePickerFormat.Custom;
            All_DW_Start_Time.Location = new System.Drawing.Point(83, 35);
            All_DW_Start_Time.MinDate = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            All_DW_Start_Time.Name = "All_DW_Start_Time";
            All_DW_Start_Time.ShowUpDown = true;
            All_DW_Start_Time.Size = new System.Drawing.Size(78, 20);
            All_DW_Start_Time.TabIndex = 93;
            All_DW_Start_Time.Value = new DateTime(1900, 1, 1, 0, 0, 0, 0);
            // 
            // Tuesday_DW_CheckBox
            // 
            Tuesday_DW_CheckBox.AutoSize = true;
            Tuesday_DW_CheckBox.Location = new System.Drawing.Point(8, 90);
            Tuesday_DW_CheckBox.Name = "Tuesday_DW_CheckBox";
            Tuesday_DW_CheckBox.Size = new System.Drawing.Size(67, 17);
            Tuesday_DW_CheckBox.TabIndex = 75;
            Tuesday_DW_CheckBox.Text = "Tuesday";
            Tuesday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Monday_DW_CheckBox
            // 
            Monday_DW_CheckBox.AutoSize = true;
            Monday_DW_CheckBox.Location = new System.Drawing.Point(8, 66);
            Monday_DW_CheckBox.Name = "Monday_DW_CheckBox";
            Monday_DW_CheckBox.Size = new System.Drawing.Size(64, 17);
            Monday_DW_CheckBox.TabIndex = 72;
            Monday_DW_CheckBox.Text = "Monday";
            Monday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Wednsday_DW_CheckBox
            // 
            Wednsday_DW_CheckBox.AutoSize = true;
            Wednsday_DW_CheckBox.Location = new System.Drawing.Point(8, 116);
            Wednsday_DW_CheckBox.Name = "Wednsday_DW_CheckBox";
            Wednsday_DW_CheckBox.Size = new System.Drawing.Size(77, 17);
            Wednsday_DW_CheckBox.TabIndex = 78;
            Wednsday_DW_CheckBox.Text = "Wednsday";
            Wednsday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // All_DW_CheckBox
            // 
            All_DW_CheckBox.AutoSize = true;
            All_DW_CheckBox.Checked = true;
            All_DW_CheckBox.CheckState = CheckState.Checked;
            All_DW_CheckBox.Location = new System.Drawing.Point(8, 38);
            All_DW_CheckBox.Name = "All_DW_CheckBox";
            All_DW_CheckBox.Size = new System.Drawing.Size(37, 17);
            All_DW_CheckBox.TabIndex = 91;
            All_DW_CheckBox.Text = "All";
            All_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Thursday_DW_CheckBox
            // 
            Thursday_DW_CheckBox.AutoSize = true;
            Thursday_DW_CheckBox.Location = new System.Drawing.Point(8, 144);
            Thursday_DW_CheckBox.Name = "Thursday_DW_CheckBox";
            Thursday_DW_CheckBox.Size = new System.Drawing.Size(70, 17);
            Thursday_DW_CheckBox.TabIndex = 81;
            Thursday_DW_CheckBox.Text = "Thursday";
            Thursday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Sunday_DW_CheckBox
            // 
            Sunday_DW_CheckBox.AutoSize = true;
            Sunday_DW_CheckBox.Location = new System.Drawing.Point(8, 220);
            Sunday_DW_CheckBox.Name = "Sunday_DW_CheckBox";
            Sunday_DW_CheckBox.Size = new System.Drawing.Size(62, 17);
            Sunday_DW_CheckBox.TabIndex = 90;
            Sunday_DW_CheckBox.Text = "Sunday";
            Sunday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Friday_DW_CheckBox
            // 
            Friday_DW_CheckBox.AutoSize = true;
            Friday_DW_CheckBox.Location = new System.Drawing.Point(8, 168);
            Friday_DW_CheckBox.Name = "Friday_DW_CheckBox";
            Friday_DW_CheckBox.Size = new System.Drawing.Size(54, 17);
            Friday_DW_CheckBox.TabIndex = 84;
            Friday_DW_CheckBox.Text = "Friday";
            Friday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Saturday_DW_CheckBox
            // 
            Saturday_DW_CheckBox.AutoSize = true;
            Saturday_DW_CheckBox.Location = new System.Drawing.Point(8, 194);
            Saturday_DW_CheckBox.Name = "Saturday_DW_CheckBox";
            Saturday_DW_CheckBox.Size = new System.Drawing.Size(68, 17);
            Saturday_DW_CheckBox.TabIndex = 87;
            Saturday_DW_CheckBox.Text = "Saturday";
            Saturday_DW_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new System.Drawing.Point(476, 341);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new System.Drawing.Size(75, 23);
            Apply_Button.TabIndex = 143;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new System.Drawing.Point(3, 346);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 144;
            Status_Label.Text = "STATUS LABEL";
            // 
            // Maint_Window_Control
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox3);
            Margin = new Padding(0);
            Name = "Maint_Window_Control";
            Size = new System.Drawing.Size(554, 372);
            GroupBox3.ResumeLayout(false);
            GroupBox5.ResumeLayout(false);
            GroupBox5.PerformLayout();
            GroupBox4.ResumeLayout(false);
            GroupBox4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)Grace_Minutes).EndInit();
            ((System.ComponentModel.ISupportInitialize)Grace_Count).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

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

        internal virtual GroupBox GroupBox5
        {
            get
            {
                return _GroupBox5;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox5 = value;
            }
        }

        internal virtual DateTimePicker Sunday_WOL_End_Time
        {
            get
            {
                return _Sunday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(sunday_WOL_end_Time_ValueChanged);
                if (_Sunday_WOL_End_Time != null)
                {
                    _Sunday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Sunday_WOL_End_Time = value;
                if (_Sunday_WOL_End_Time != null)
                {
                    _Sunday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Sunday_WOL_Start_Time
        {
            get
            {
                return _Sunday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Sunday_WOL_Start_Time_ValueChanged);
                if (_Sunday_WOL_Start_Time != null)
                {
                    _Sunday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Sunday_WOL_Start_Time = value;
                if (_Sunday_WOL_Start_Time != null)
                {
                    _Sunday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Saturday_WOL_End_Time
        {
            get
            {
                return _Saturday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(saturday_WOL_end_Time_ValueChanged);
                if (_Saturday_WOL_End_Time != null)
                {
                    _Saturday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Saturday_WOL_End_Time = value;
                if (_Saturday_WOL_End_Time != null)
                {
                    _Saturday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Saturday_WOL_Start_Time
        {
            get
            {
                return _Saturday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Saturday_WOL_Start_Time_ValueChanged);
                if (_Saturday_WOL_Start_Time != null)
                {
                    _Saturday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Saturday_WOL_Start_Time = value;
                if (_Saturday_WOL_Start_Time != null)
                {
                    _Saturday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Friday_WOL_End_Time
        {
            get
            {
                return _Friday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(friday_WOL_end_Time_ValueChanged);
                if (_Friday_WOL_End_Time != null)
                {
                    _Friday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Friday_WOL_End_Time = value;
                if (_Friday_WOL_End_Time != null)
                {
                    _Friday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Friday_WOL_Start_Time
        {
            get
            {
                return _Friday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Friday_WOL_Start_Time_ValueChanged);
                if (_Friday_WOL_Start_Time != null)
                {
                    _Friday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Friday_WOL_Start_Time = value;
                if (_Friday_WOL_Start_Time != null)
                {
                    _Friday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Thursday_WOL_End_Time
        {
            get
            {
                return _Thursday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(thursday_WOL_end_Time_ValueChanged);
                if (_Thursday_WOL_End_Time != null)
                {
                    _Thursday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Thursday_WOL_End_Time = value;
                if (_Thursday_WOL_End_Time != null)
                {
                    _Thursday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Thursday_WOL_Start_Time
        {
            get
            {
                return _Thursday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Thursday_WOL_Start_Time_ValueChanged);
                if (_Thursday_WOL_Start_Time != null)
                {
                    _Thursday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Thursday_WOL_Start_Time = value;
                if (_Thursday_WOL_Start_Time != null)
                {
                    _Thursday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Wednsday_WOL_End_Time
        {
            get
            {
                return _Wednsday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(wednsday_WOL_end_Time_ValueChanged);
                if (_Wednsday_WOL_End_Time != null)
                {
                    _Wednsday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Wednsday_WOL_End_Time = value;
                if (_Wednsday_WOL_End_Time != null)
                {
                    _Wednsday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Wednsday_WOL_Start_Time
        {
            get
            {
                return _Wednsday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Wednsday_WOL_Start_Time_ValueChanged);
                if (_Wednsday_WOL_Start_Time != null)
                {
                    _Wednsday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Wednsday_WOL_Start_Time = value;
                if (_Wednsday_WOL_Start_Time != null)
                {
                    _Wednsday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Tuesday_WOL_End_Time
        {
            get
            {
                return _Tuesday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(tuesday_WOL_end_Time_ValueChanged);
                if (_Tuesday_WOL_End_Time != null)
                {
                    _Tuesday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Tuesday_WOL_End_Time = value;
                if (_Tuesday_WOL_End_Time != null)
                {
                    _Tuesday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Tuesday_WOL_Start_Time
        {
            get
            {
                return _Tuesday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Tuesday_WOL_Start_Time_ValueChanged);
                if (_Tuesday_WOL_Start_Time != null)
                {
                    _Tuesday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Tuesday_WOL_Start_Time = value;
                if (_Tuesday_WOL_Start_Time != null)
                {
                    _Tuesday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Monday_WOL_End_Time
        {
            get
            {
                return _Monday_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Monday_WOL_end_Time_ValueChanged);
                if (_Monday_WOL_End_Time != null)
                {
                    _Monday_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Monday_WOL_End_Time = value;
                if (_Monday_WOL_End_Time != null)
                {
                    _Monday_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Monday_WOL_Start_Time
        {
            get
            {
                return _Monday_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Monday_WOL_Start_Time_ValueChanged);
                if (_Monday_WOL_Start_Time != null)
                {
                    _Monday_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Monday_WOL_Start_Time = value;
                if (_Monday_WOL_Start_Time != null)
                {
                    _Monday_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker All_WOL_End_Time
        {
            get
            {
                return _All_WOL_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(All_WOL_End_Time_ValueChanged);
                if (_All_WOL_End_Time != null)
                {
                    _All_WOL_End_Time.ValueChanged -= handlerValueChanged;
                }

                _All_WOL_End_Time = value;
                if (_All_WOL_End_Time != null)
                {
                    _All_WOL_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker All_WOL_Start_Time
        {
            get
            {
                return _All_WOL_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(All_WOL_Start_Time_ValueChanged);
                if (_All_WOL_Start_Time != null)
                {
                    _All_WOL_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _All_WOL_Start_Time = value;
                if (_All_WOL_Start_Time != null)
                {
                    _All_WOL_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual CheckBox Tuesday_WOL_CheckBox
        {
            get
            {
                return _Tuesday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Tuesday_WOL_CheckBox_CheckStateChanged);
                if (_Tuesday_WOL_CheckBox != null)
                {
                    _Tuesday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Tuesday_WOL_CheckBox = value;
                if (_Tuesday_WOL_CheckBox != null)
                {
                    _Tuesday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Monday_WOL_CheckBox
        {
            get
            {
                return _Monday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Monday_WOL_CheckBox_CheckStateChanged);
                if (_Monday_WOL_CheckBox != null)
                {
                    _Monday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Monday_WOL_CheckBox = value;
                if (_Monday_WOL_CheckBox != null)
                {
                    _Monday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Wednsday_WOL_CheckBox
        {
            get
            {
                return _Wednsday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Wednsday_WOL_CheckBox_CheckStateChanged);
                if (_Wednsday_WOL_CheckBox != null)
                {
                    _Wednsday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Wednsday_WOL_CheckBox = value;
                if (_Wednsday_WOL_CheckBox != null)
                {
                    _Wednsday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox All_WOL_CheckBox
        {
            get
            {
                return _All_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(All_WOL_CheckBox_CheckStateChanged);
                if (_All_WOL_CheckBox != null)
                {
                    _All_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _All_WOL_CheckBox = value;
                if (_All_WOL_CheckBox != null)
                {
                    _All_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Thursday_WOL_CheckBox
        {
            get
            {
                return _Thursday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Thursday_WOL_CheckBox_CheckStateChanged);
                if (_Thursday_WOL_CheckBox != null)
                {
                    _Thursday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Thursday_WOL_CheckBox = value;
                if (_Thursday_WOL_CheckBox != null)
                {
                    _Thursday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Sunday_WOL_CheckBox
        {
            get
            {
                return _Sunday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Sunday_WOL_CheckBox_CheckStateChanged);
                if (_Sunday_WOL_CheckBox != null)
                {
                    _Sunday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Sunday_WOL_CheckBox = value;
                if (_Sunday_WOL_CheckBox != null)
                {
                    _Sunday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Friday_WOL_CheckBox
        {
            get
            {
                return _Friday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Friday_WOL_CheckBox_CheckStateChanged);
                if (_Friday_WOL_CheckBox != null)
                {
                    _Friday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Friday_WOL_CheckBox = value;
                if (_Friday_WOL_CheckBox != null)
                {
                    _Friday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Saturday_WOL_CheckBox
        {
            get
            {
                return _Saturday_WOL_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Saturday_WOL_CheckBox_CheckStateChanged);
                if (_Saturday_WOL_CheckBox != null)
                {
                    _Saturday_WOL_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Saturday_WOL_CheckBox = value;
                if (_Saturday_WOL_CheckBox != null)
                {
                    _Saturday_WOL_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual GroupBox GroupBox4
        {
            get
            {
                return _GroupBox4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox4 = value;
            }
        }

        internal virtual DateTimePicker Sunday_DW_End_Time
        {
            get
            {
                return _Sunday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(sunday_DW_end_Time_ValueChanged);
                if (_Sunday_DW_End_Time != null)
                {
                    _Sunday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Sunday_DW_End_Time = value;
                if (_Sunday_DW_End_Time != null)
                {
                    _Sunday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Sunday_DW_Start_Time
        {
            get
            {
                return _Sunday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Sunday_DW_Start_Time_ValueChanged);
                if (_Sunday_DW_Start_Time != null)
                {
                    _Sunday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Sunday_DW_Start_Time = value;
                if (_Sunday_DW_Start_Time != null)
                {
                    _Sunday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Saturday_DW_End_Time
        {
            get
            {
                return _Saturday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(saturday_DW_end_Time_ValueChanged);
                if (_Saturday_DW_End_Time != null)
                {
                    _Saturday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Saturday_DW_End_Time = value;
                if (_Saturday_DW_End_Time != null)
                {
                    _Saturday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Saturday_DW_Start_Time
        {
            get
            {
                return _Saturday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Saturday_DW_Start_Time_ValueChanged);
                if (_Saturday_DW_Start_Time != null)
                {
                    _Saturday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Saturday_DW_Start_Time = value;
                if (_Saturday_DW_Start_Time != null)
                {
                    _Saturday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Friday_DW_End_Time
        {
            get
            {
                return _Friday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(friday_DW_end_Time_ValueChanged);
                if (_Friday_DW_End_Time != null)
                {
                    _Friday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Friday_DW_End_Time = value;
                if (_Friday_DW_End_Time != null)
                {
                    _Friday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Friday_DW_Start_Time
        {
            get
            {
                return _Friday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Friday_DW_Start_Time_ValueChanged);
                if (_Friday_DW_Start_Time != null)
                {
                    _Friday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Friday_DW_Start_Time = value;
                if (_Friday_DW_Start_Time != null)
                {
                    _Friday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Thursday_DW_End_Time
        {
            get
            {
                return _Thursday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(thursday_DW_end_Time_ValueChanged);
                if (_Thursday_DW_End_Time != null)
                {
                    _Thursday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Thursday_DW_End_Time = value;
                if (_Thursday_DW_End_Time != null)
                {
                    _Thursday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Thursday_DW_Start_Time
        {
            get
            {
                return _Thursday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Thursday_DW_Start_Time_ValueChanged);
                if (_Thursday_DW_Start_Time != null)
                {
                    _Thursday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Thursday_DW_Start_Time = value;
                if (_Thursday_DW_Start_Time != null)
                {
                    _Thursday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Wednsday_DW_End_Time
        {
            get
            {
                return _Wednsday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(wednsday_DW_end_Time_ValueChanged);
                if (_Wednsday_DW_End_Time != null)
                {
                    _Wednsday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Wednsday_DW_End_Time = value;
                if (_Wednsday_DW_End_Time != null)
                {
                    _Wednsday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Wednsday_DW_Start_Time
        {
            get
            {
                return _Wednsday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Wednsday_DW_Start_Time_ValueChanged);
                if (_Wednsday_DW_Start_Time != null)
                {
                    _Wednsday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Wednsday_DW_Start_Time = value;
                if (_Wednsday_DW_Start_Time != null)
                {
                    _Wednsday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Tuesday_DW_End_Time
        {
            get
            {
                return _Tuesday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(tuesday_DW_end_Time_ValueChanged);
                if (_Tuesday_DW_End_Time != null)
                {
                    _Tuesday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Tuesday_DW_End_Time = value;
                if (_Tuesday_DW_End_Time != null)
                {
                    _Tuesday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Tuesday_DW_Start_Time
        {
            get
            {
                return _Tuesday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Tuesday_DW_Start_Time_ValueChanged);
                if (_Tuesday_DW_Start_Time != null)
                {
                    _Tuesday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Tuesday_DW_Start_Time = value;
                if (_Tuesday_DW_Start_Time != null)
                {
                    _Tuesday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Monday_DW_End_Time
        {
            get
            {
                return _Monday_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Monday_DW_end_Time_ValueChanged);
                if (_Monday_DW_End_Time != null)
                {
                    _Monday_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _Monday_DW_End_Time = value;
                if (_Monday_DW_End_Time != null)
                {
                    _Monday_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker Monday_DW_Start_Time
        {
            get
            {
                return _Monday_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(Monday_DW_Start_Time_ValueChanged);
                if (_Monday_DW_Start_Time != null)
                {
                    _Monday_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _Monday_DW_Start_Time = value;
                if (_Monday_DW_Start_Time != null)
                {
                    _Monday_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker All_DW_End_Time
        {
            get
            {
                return _All_DW_End_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(All_DW_End_Time_ValueChanged);
                if (_All_DW_End_Time != null)
                {
                    _All_DW_End_Time.ValueChanged -= handlerValueChanged;
                }

                _All_DW_End_Time = value;
                if (_All_DW_End_Time != null)
                {
                    _All_DW_End_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual DateTimePicker All_DW_Start_Time
        {
            get
            {
                return _All_DW_Start_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerValueChanged = new EventHandler(All_DW_Start_Time_ValueChanged);
                if (_All_DW_Start_Time != null)
                {
                    _All_DW_Start_Time.ValueChanged -= handlerValueChanged;
                }

                _All_DW_Start_Time = value;
                if (_All_DW_Start_Time != null)
                {
                    _All_DW_Start_Time.ValueChanged += handlerValueChanged;
                }
            }
        }

        internal virtual CheckBox Tuesday_DW_CheckBox
        {
            get
            {
                return _Tuesday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Tuesday_DW_CheckBox_CheckStateChanged);
                if (_Tuesday_DW_CheckBox != null)
                {
                    _Tuesday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Tuesday_DW_CheckBox = value;
                if (_Tuesday_DW_CheckBox != null)
                {
                    _Tuesday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Monday_DW_CheckBox
        {
            get
            {
                return _Monday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Monday_DW_CheckBox_CheckedChanged);
                if (_Monday_DW_CheckBox != null)
                {
                    _Monday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Monday_DW_CheckBox = value;
                if (_Monday_DW_CheckBox != null)
                {
                    _Monday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Wednsday_DW_CheckBox
        {
            get
            {
                return _Wednsday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Wednsday_DW_CheckBox_CheckStateChanged);
                if (_Wednsday_DW_CheckBox != null)
                {
                    _Wednsday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Wednsday_DW_CheckBox = value;
                if (_Wednsday_DW_CheckBox != null)
                {
                    _Wednsday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox All_DW_CheckBox
        {
            get
            {
                return _All_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(All_DW_CheckBox_CheckStateChanged);
                if (_All_DW_CheckBox != null)
                {
                    _All_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _All_DW_CheckBox = value;
                if (_All_DW_CheckBox != null)
                {
                    _All_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Thursday_DW_CheckBox
        {
            get
            {
                return _Thursday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Thursday_DW_CheckBox_CheckStateChanged);
                if (_Thursday_DW_CheckBox != null)
                {
                    _Thursday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Thursday_DW_CheckBox = value;
                if (_Thursday_DW_CheckBox != null)
                {
                    _Thursday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Sunday_DW_CheckBox
        {
            get
            {
                return _Sunday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Sunday_DW_CheckBox_CheckStateChanged);
                if (_Sunday_DW_CheckBox != null)
                {
                    _Sunday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Sunday_DW_CheckBox = value;
                if (_Sunday_DW_CheckBox != null)
                {
                    _Sunday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Friday_DW_CheckBox
        {
            get
            {
                return _Friday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Friday_DW_CheckBox_CheckStateChanged);
                if (_Friday_DW_CheckBox != null)
                {
                    _Friday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Friday_DW_CheckBox = value;
                if (_Friday_DW_CheckBox != null)
                {
                    _Friday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox Saturday_DW_CheckBox
        {
            get
            {
                return _Saturday_DW_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var handlerCheckStateChanged = new EventHandler(Saturday_DW_CheckBox_CheckStateChanged);
                if (_Saturday_DW_CheckBox != null)
                {
                    _Saturday_DW_CheckBox.CheckStateChanged -= handlerCheckStateChanged;
                }

                _Saturday_DW_CheckBox = value;
                if (_Saturday_DW_CheckBox != null)
                {
                    _Saturday_DW_CheckBox.CheckStateChanged += handlerCheckStateChanged;
                }
            }
        }

        internal virtual CheckBox WOL_Power_Off_CheckBox
        {
            get
            {
                return _WOL_Power_Off_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _WOL_Power_Off_CheckBox = value;
            }
        }

        internal virtual NumericUpDown Grace_Minutes
        {
            get
            {
                return _Grace_Minutes;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Grace_Minutes = value;
            }
        }

        internal virtual Label Label8
        {
            get
            {
                return _Label8;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label8 = value;
            }
        }

        internal virtual NumericUpDown Grace_Count
        {
            get
            {
                return _Grace_Count;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Grace_Count = value;
            }
        }

        internal virtual Label Label7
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

        internal virtual CheckBox CheckBox1
        {
            get
            {
                return _CheckBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CheckBox1 = value;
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
                var handlerClick = new EventHandler(Apply_Button_Click);
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click -= handlerClick;
                }

                _Apply_Button = value;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click += handlerClick;
                }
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
        private System.ComponentModel.IContainer components;
        private GroupBox _GroupBox3;
        private GroupBox _GroupBox5;
        private DateTimePicker _Sunday_WOL_End_Time;
        private DateTimePicker _Sunday_WOL_Start_Time;
        private DateTimePicker _Saturday_WOL_End_Time;
        private DateTimePicker _Saturday_WOL_Start_Time;
        private DateTimePicker _Friday_WOL_End_Time;
        private DateTimePicker _Friday_WOL_Start_Time;
        private DateTimePicker _Thursday_WOL_End_Time;
        private DateTimePicker _Thursday_WOL_Start_Time;
        private DateTimePicker _Wednsday_WOL_End_Time;
        private DateTimePicker _Wednsday_WOL_Start_Time;
        private DateTimePicker _Tuesday_WOL_End_Time;
        private DateTimePicker _Tuesday_WOL_Start_Time;
        private DateTimePicker _Monday_WOL_End_Time;
        private DateTimePicker _Monday_WOL_Start_Time;
        private DateTimePicker _All_WOL_End_Time;
        private DateTimePicker _All_WOL_Start_Time;
        private CheckBox _Tuesday_WOL_CheckBox;
        private CheckBox _Monday_WOL_CheckBox;
        private CheckBox _Wednsday_WOL_CheckBox;
        private CheckBox _All_WOL_CheckBox;
        private CheckBox _Thursday_WOL_CheckBox;
        private CheckBox _Sunday_WOL_CheckBox;
        private CheckBox _Friday_WOL_CheckBox;
        private CheckBox _Saturday_WOL_CheckBox;
        private GroupBox _GroupBox4;
        private DateTimePicker _Sunday_DW_End_Time;
        private DateTimePicker _Sunday_DW_Start_Time;
        private DateTimePicker _Saturday_DW_End_Time;
        private DateTimePicker _Saturday_DW_Start_Time;
        private DateTimePicker _Friday_DW_End_Time;
        private DateTimePicker _Friday_DW_Start_Time;
        private DateTimePicker _Thursday_DW_End_Time;
        private DateTimePicker _Thursday_DW_Start_Time;
        private DateTimePicker _Wednsday_DW_End_Time;
        private DateTimePicker _Wednsday_DW_Start_Time;
        private DateTimePicker _Tuesday_DW_End_Time;
        private DateTimePicker _Tuesday_DW_Start_Time;
        private DateTimePicker _Monday_DW_End_Time;
        private DateTimePicker _Monday_DW_Start_Time;
        private DateTimePicker _All_DW_End_Time;
        private DateTimePicker _All_DW_Start_Time;
        private CheckBox _Tuesday_DW_CheckBox;
        private CheckBox _Monday_DW_CheckBox;
        private CheckBox _Wednsday_DW_CheckBox;
        private CheckBox _All_DW_CheckBox;
        private CheckBox _Thursday_DW_CheckBox;
        private CheckBox _Sunday_DW_CheckBox;
        private CheckBox _Friday_DW_CheckBox;
        private CheckBox _Saturday_DW_CheckBox;
        private CheckBox _WOL_Power_Off_CheckBox;
        private NumericUpDown _Grace_Minutes;
        private Label _Label8;
        private NumericUpDown _Grace_Count;
        private Label _Label7;
        private CheckBox _CheckBox1;
        private Button _Apply_Button;
        private Label _Status_Label;
        private bool _Flag_System_Task;
        private string _The_Task;
        private string _The_Task_Item;
        private string _The_User;
        private string _The_System;
        private string _The_Ini;
    }
}
