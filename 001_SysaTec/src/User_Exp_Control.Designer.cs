using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class User_Exp_Control : System.Windows.Forms.UserControl
    {
        // UserControl overrides dispose to clean up the component list.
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

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.GroupBox3 = new System.Windows.Forms.GroupBox();
            this.Deploying_GroupBox = new System.Windows.Forms.GroupBox();
            this.Work_Window_RadioButton = new System.Windows.Forms.RadioButton();
            this.Work_Balloon_TextBox = new System.Windows.Forms.TextBox();
            this.Work_ToolTip_TextBox = new System.Windows.Forms.TextBox();
            this.Label6 = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Work_Balloon_Seconds = new System.Windows.Forms.NumericUpDown();
            this.Work_Balloon_CheckBox = new System.Windows.Forms.CheckBox();
            this.Label5 = new System.Windows.Forms.Label();
            this.Work_Flashing_RadioButton = new System.Windows.Forms.RadioButton();
            this.Work_Visible_RadioButton = new System.Windows.Forms.RadioButton();
            this.Work_Hidden_RadioButton = new System.Windows.Forms.RadioButton();
            this.Work_ToolTip_CheckBox = new System.Windows.Forms.CheckBox();
            this.Idle_GroupBox = new System.Windows.Forms.GroupBox();
            this.Idle_Window_RadioButton = new System.Windows.Forms.RadioButton();
            this.Idle_Balloon_TextBox = new System.Windows.Forms.TextBox();
            this.Idle_ToolTip_TextBox = new System.Windows.Forms.TextBox();
            this.Idle_Flashing_RadioButton = new System.Windows.Forms.RadioButton();
            this.Label7 = new System.Windows.Forms.Label();
            this.Idle_ToolTip_CheckBox = new System.Windows.Forms.CheckBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.Idle_Balloon_Seconds = new System.Windows.Forms.NumericUpDown();
            this.Idle_Balloon_CheckBox = new System.Windows.Forms.CheckBox();
            this.Label1 = new System.Windows.Forms.Label();
            this.Idle_Visible_RadioButton = new System.Windows.Forms.RadioButton();
            this.Idle_Hidden_RadioButton = new System.Windows.Forms.RadioButton();
            this.Apply_Button = new System.Windows.Forms.Button();
            this.Status_Label = new System.Windows.Forms.Label();
            this.Label3 = new System.Windows.Forms.Label();
            this.GroupBox3.SuspendLayout();
            this.Deploying_GroupBox.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.Work_Balloon_Seconds).BeginInit();
            this.Idle_GroupBox.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)this.Idle_Balloon_Seconds).BeginInit();
            this.SuspendLayout();
            // GroupBox3
            // 
            this.GroupBox3.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.GroupBox3.Controls.Add(this.Label3);
            this.GroupBox3.Controls.Add(this.Deploying_GroupBox);
            this.GroupBox3.Controls.Add(this.Idle_GroupBox);
            this.GroupBox3.Location = new System.Drawing.Point(0, 0);
            this.GroupBox3.Name = "GroupBox3";
            this.GroupBox3.Size = new System.Drawing.Size(550, 374);
            this.GroupBox3.TabIndex = 56;
            this.GroupBox3.TabStop = false;
            this.GroupBox3.Text = "Taskbar Icon - Options";
            // 
            // Deploying_GroupBox
            // 
            this.Deploying_GroupBox.Controls.Add(this.Work_Window_RadioButton);
            this.Deploying_GroupBox.Controls.Add(this.Work_Balloon_TextBox);
            this.Deploying_GroupBox.Controls.Add(this.Work_ToolTip_TextBox);
            this.Deploying_GroupBox.Controls.Add(this.Label6);
            this.Deploying_GroupBox.Controls.Add(this.Label2);
            this.Deploying_GroupBox.Controls.Add(this.Work_Balloon_Seconds);
            this.Deploying_GroupBox.Controls.Add(this.Work_Balloon_CheckBox);
            this.Deploying_GroupBox.Controls.Add(this.Label5);
            this.Deploying_GroupBox.Controls.Add(this.Work_Flashing_RadioButton);
            this.Deploying_GroupBox.Controls.Add(this.Work_Visible_RadioButton);
            this.Deploying_GroupBox.Controls.Add(this.Work_Hidden_RadioButton);
            this.Deploying_GroupBox.Controls.Add(this.Work_ToolTip_CheckBox);
            this.Deploying_GroupBox.Location = new System.Drawing.Point(278, 115);
            this.Deploying_GroupBox.Name = "Deploying_GroupBox";
            this.Deploying_GroupBox.Size = new System.Drawing.Size(265, 252);
            this.Deploying_GroupBox.TabIndex = 2;
            this.Deploying_GroupBox.TabStop = false;
            this.Deploying_GroupBox.Text = "While Deploying";
            // 
            // Work_Window_RadioButton
            // 
            this.Work_Window_RadioButton.AutoSize = true;
            this.Work_Window_RadioButton.Location = new System.Drawing.Point(195, 28);
            this.Work_Window_RadioButton.Name = "Work_Window_RadioButton";
            this.Work_Window_RadioButton.Size = new System.Drawing.Size(64, 30);
            this.Work_Window_RadioButton.TabIndex = 13;
            this.Work_Window_RadioButton.Text = "Status\r\nWindow";
            this.Work_Window_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Work_Balloon_TextBox
            // 
            this.Work_Balloon_TextBox.Location = new System.Drawing.Point(6, 226);
            this.Work_Balloon_TextBox.MaxLength = 255;
            this.Work_Balloon_TextBox.Multiline = true;
            this.Work_Balloon_TextBox.Name = "Work_Balloon_TextBox";
            this.Work_Balloon_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.Work_Balloon_TextBox.Size = new System.Drawing.Size(253, 20);
            this.Work_Balloon_TextBox.TabIndex = 18;
            this.Work_Balloon_TextBox.Text = "SOLMEREN-Deploy - Active\r\n\r\nInstalling software or profiles to your PC\r\nFollow activ" + "ity by clicking this balloon";
            this.Work_Balloon_TextBox.WordWrap = false;
            // 
            // Work_ToolTip_TextBox
            // 
            this.Work_ToolTip_TextBox.Location = new System.Drawing.Point(6, 119);
            this.Work_ToolTip_TextBox.MaxLength = 128;
            this.Work_ToolTip_TextBox.Multiline = true;
            this.Work_ToolTip_TextBox.Name = "Work_ToolTip_TextBox";
            this.Work_ToolTip_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.Work_ToolTip_TextBox.Size = new System.Drawing.Size(253, 20);
            this.Work_ToolTip_TextBox.TabIndex = 15;
            this.Work_ToolTip_TextBox.Text = "SOLMEREN-Deploy - Active\r\nClick here for details";
            this.Work_ToolTip_TextBox.WordWrap = false;
            // 
            // Label6
            // 
            this.Label6.AutoSize = true;
            this.Label6.Location = new System.Drawing.Point(6, 103);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(65, 13);
            this.Label6.TabIndex = 32;
            this.Label6.Text = "Tool tip text:";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(6, 210);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(65, 13);
            this.Label2.TabIndex = 28;
            this.Label2.Text = "Balloon text:";
            // 
            // Work_Balloon_Seconds
            // 
            this.Work_Balloon_Seconds.Location = new System.Drawing.Point(127, 190);
            this.Work_Balloon_Seconds.Maximum = new decimal(new int[] {
            60,
            0,
            0,
            0});
            this.Work_Balloon_Seconds.Minimum = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.Work_Balloon_Seconds.Name = "Work_Balloon_Seconds";
            this.Work_Balloon_Seconds.Size = new System.Drawing.Size(47, 20);
            this.Work_Balloon_Seconds.TabIndex = 17;
            this.Work_Balloon_Seconds.Value = new decimal(new int[] {
            60,
            0,
            0,
            0});
            // 
            // Work_Balloon_CheckBox
            // 
            this.Work_Balloon_CheckBox.AutoSize = true;
            this.Work_Balloon_CheckBox.Checked = true;
            this.Work_Balloon_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
            this.Work_Balloon_CheckBox.Location = new System.Drawing.Point(9, 172);
            this.Work_Balloon_CheckBox.Name = "Work_Balloon_CheckBox";
            this.Work_Balloon_CheckBox.Size = new System.Drawing.Size(82, 17);
            this.Work_Balloon_CheckBox.TabIndex = 16;
            this.Work_Balloon_CheckBox.Text = "Info Balloon";
            this.Work_Balloon_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Label5
            // 
            this.Label5.AutoSize = true;
            this.Label5.Location = new System.Drawing.Point(6, 192);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(117, 13);
            this.Label5.TabIndex = 27;
            this.Label5.Text = "Balloon visible seconds";
            // 
            // Work_Flashing_RadioButton
            // 
            this.Work_Flashing_RadioButton.AutoSize = true;
            this.Work_Flashing_RadioButton.Location = new System.Drawing.Point(125, 28);
            this.Work_Flashing_RadioButton.Name = "Work_Flashing_RadioButton";
            this.Work_Flashing_RadioButton.Size = new System.Drawing.Size(64, 30);
            this.Work_Flashing_RadioButton.TabIndex = 12;
            this.Work_Flashing_RadioButton.Text = "Flashing\r\nIcon";
            this.Work_Flashing_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Work_Visible_RadioButton
            // 
            this.Work_Visible_RadioButton.AutoSize = true;
            this.Work_Visible_RadioButton.Checked = true;
            this.Work_Visible_RadioButton.Location = new System.Drawing.Point(67, 28);
            this.Work_Visible_RadioButton.Name = "Work_Visible_RadioButton";
            this.Work_Visible_RadioButton.Size = new System.Drawing.Size(55, 30);
            this.Work_Visible_RadioButton.TabIndex = 11;
            this.Work_Visible_RadioButton.TabStop = true;
            this.Work_Visible_RadioButton.Text = "Visible\r\nIcon";
            this.Work_Visible_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Work_Hidden_RadioButton
            // 
            this.Work_Hidden_RadioButton.AutoSize = true;
            this.Work_Hidden_RadioButton.Location = new System.Drawing.Point(6, 35);
            this.Work_Hidden_RadioButton.Name = "Work_Hidden_RadioButton";
            this.Work_Hidden_RadioButton.Size = new System.Drawing.Size(59, 17);
            this.Work_Hidden_RadioButton.TabIndex = 10;
            this.Work_Hidden_RadioButton.Text = "Hidden";
            this.Work_Hidden_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Work_ToolTip_CheckBox
            // 
            this.Work_ToolTip_CheckBox.AutoSize = true;
            this.Work_ToolTip_CheckBox.Checked = true;
            this.Work_ToolTip_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
            this.Work_ToolTip_CheckBox.Location = new System.Drawing.Point(6, 83);
            this.Work_ToolTip_CheckBox.Name = "Work_ToolTip_CheckBox";
            this.Work_ToolTip_CheckBox.Size = new System.Drawing.Size(158, 17);
            this.Work_ToolTip_CheckBox.TabIndex = 14;
            this.Work_ToolTip_CheckBox.Text = "Tool tip when \"mouse over\"";
            this.Work_ToolTip_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Idle_GroupBox
            // 
            this.Idle_GroupBox.Controls.Add(this.Idle_Window_RadioButton);
            this.Idle_GroupBox.Controls.Add(this.Idle_Balloon_TextBox);
            this.Idle_GroupBox.Controls.Add(this.Idle_ToolTip_TextBox);
            this.Idle_GroupBox.Controls.Add(this.Idle_Flashing_RadioButton);
            this.Idle_GroupBox.Controls.Add(this.Label7);
            this.Idle_GroupBox.Controls.Add(this.Idle_ToolTip_CheckBox);
            this.Idle_GroupBox.Controls.Add(this.Label4);
            this.Idle_GroupBox.Controls.Add(this.Idle_Balloon_Seconds);
            this.Idle_GroupBox.Controls.Add(this.Idle_Balloon_CheckBox);
            this.Idle_GroupBox.Controls.Add(this.Label1);
            this.Idle_GroupBox.Controls.Add(this.Idle_Visible_RadioButton);
            this.Idle_GroupBox.Controls.Add(this.Idle_Hidden_RadioButton);
            this.Idle_GroupBox.Location = new System.Drawing.Point(7, 115);
            this.Idle_GroupBox.Name = "Idle_GroupBox";
            this.Idle_GroupBox.Size = new System.Drawing.Size(265, 252);
            this.Idle_GroupBox.TabIndex = 1;
            this.Idle_GroupBox.TabStop = false;
            this.Idle_GroupBox.Text = "While Idle";
            // 
            // Idle_Window_RadioButton
            // 
            this.Idle_Window_RadioButton.AutoSize = true;
            this.Idle_Window_RadioButton.Location = new System.Drawing.Point(195, 28);
            this.Idle_Window_RadioButton.Name = "Idle_Window_RadioButton";
            this.Idle_Window_RadioButton.Size = new System.Drawing.Size(64, 30);
            this.Idle_Window_RadioButton.TabIndex = 4;
            this.Idle_Window_RadioButton.Text = "Status\r\nWindow";
            this.Idle_Window_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Idle_Balloon_TextBox
            // 
            this.Idle_Balloon_TextBox.Enabled = false;
            this.Idle_Balloon_TextBox.Location = new System.Drawing.Point(6, 226);
            this.Idle_Balloon_TextBox.MaxLength = 255;
            this.Idle_Balloon_TextBox.Multiline = true;
            this.Idle_Balloon_TextBox.Name = "Idle_Balloon_TextBox";
            this.Idle_Balloon_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.Idle_Balloon_TextBox.Size = new System.Drawing.Size(253, 20);
            this.Idle_Balloon_TextBox.TabIndex = 9;
            this.Idle_Balloon_TextBox.Text = "SOLMEREN-Deploy - Idle\r\nWaiting for update requests";
            this.Idle_Balloon_TextBox.WordWrap = false;
            // 
            // Idle_ToolTip_TextBox
            // 
            this.Idle_ToolTip_TextBox.Enabled = false;
            this.Idle_ToolTip_TextBox.Location = new System.Drawing.Point(6, 119);
            this.Idle_ToolTip_TextBox.MaxLength = 128;
            this.Idle_ToolTip_TextBox.Multiline = true;
            this.Idle_ToolTip_TextBox.Name = "Idle_ToolTip_TextBox";
            this.Idle_ToolTip_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.Idle_ToolTip_TextBox.Size = new System.Drawing.Size(253, 20);
            this.Idle_ToolTip_TextBox.TabIndex = 6;
            this.Idle_ToolTip_TextBox.Text = "SOLMEREN-Deploy - Idle";
            this.Idle_ToolTip_TextBox.WordWrap = false;
            // 
            // Idle_Flashing_RadioButton
            // 
            this.Idle_Flashing_RadioButton.AutoSize = true;
            this.Idle_Flashing_RadioButton.Location = new System.Drawing.Point(125, 28);
            this.Idle_Flashing_RadioButton.Name = "Idle_Flashing_RadioButton";
            this.Idle_Flashing_RadioButton.Size = new System.Drawing.Size(64, 30);
            this.Idle_Flashing_RadioButton.TabIndex = 3;
            this.Idle_Flashing_RadioButton.Text = "Flashing\r\nIcon";
            this.Idle_Flashing_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Label7
            // 
            this.Label7.AutoSize = true;
            this.Label7.Location = new System.Drawing.Point(6, 103);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(65, 13);
            this.Label7.TabIndex = 35;
            this.Label7.Text = "Tool tip text:";
            // 
            // Idle_ToolTip_CheckBox
            // 
            this.Idle_ToolTip_CheckBox.AutoSize = true;
            this.Idle_ToolTip_CheckBox.Location = new System.Drawing.Point(6, 83);
            this.Idle_ToolTip_CheckBox.Name = "Idle_ToolTip_CheckBox";
            this.Idle_ToolTip_CheckBox.Size = new System.Drawing.Size(158, 17);
            this.Idle_ToolTip_CheckBox.TabIndex = 5;
            this.Idle_ToolTip_CheckBox.Text = "Tool tip when \"mouse over\"";
            this.Idle_ToolTip_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(6, 210);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(65, 13);
            this.Label4.TabIndex = 22;
            this.Label4.Text = "Balloon text:";
            // 
            // Idle_Balloon_Seconds
            // 
            this.Idle_Balloon_Seconds.Enabled = false;
            this.Idle_Balloon_Seconds.Location = new System.Drawing.Point(127, 190);
            this.Idle_Balloon_Seconds.Maximum = new decimal(new int[] {
            60,
            0,
            0,
            0});
            this.Idle_Balloon_Seconds.Minimum = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.Idle_Balloon_Seconds.Name = "Idle_Balloon_Seconds";
            this.Idle_Balloon_Seconds.Size = new System.Drawing.Size(47, 20);
            this.Idle_Balloon_Seconds.TabIndex = 8;
            this.Idle_Balloon_Seconds.Value = new decimal(new int[] {
            60,
            0,
            0,
            0});
            // 
            // Idle_Balloon_CheckBox
            // 
            this.Idle_Balloon_CheckBox.AutoSize = true;
            this.Idle_Balloon_CheckBox.Location = new System.Drawing.Point(9, 172);
            this.Idle_Balloon_CheckBox.Name = "Idle_Balloon_CheckBox";
            this.Idle_Balloon_CheckBox.Size = new System.Drawing.Size(82, 17);
            this.Idle_Balloon_CheckBox.TabIndex = 7;
            this.Idle_Balloon_CheckBox.Text = "Info Balloon";
            this.Idle_Balloon_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(6, 192);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(117, 13);
            this.Label1.TabIndex = 21;
            this.Label1.Text = "Balloon visible seconds";
            // 
            // Idle_Visible_RadioButton
            // 
            this.Idle_Visible_RadioButton.AutoSize = true;
            this.Idle_Visible_RadioButton.Location = new System.Drawing.Point(67, 28);
            this.Idle_Visible_RadioButton.Name = "Idle_Visible_RadioButton";
            this.Idle_Visible_RadioButton.Size = new System.Drawing.Size(55, 30);
            this.Idle_Visible_RadioButton.TabIndex = 2;
            this.Idle_Visible_RadioButton.Text = "Visible\r\nIcon";
            this.Idle_Visible_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Idle_Hidden_RadioButton
            // 
            this.Idle_Hidden_RadioButton.AutoSize = true;
            this.Idle_Hidden_RadioButton.Checked = true;
            this.Idle_Hidden_RadioButton.Location = new System.Drawing.Point(6, 35);
            this.Idle_Hidden_RadioButton.Name = "Idle_Hidden_RadioButton";
            this.Idle_Hidden_RadioButton.Size = new System.Drawing.Size(59, 17);
            this.Idle_Hidden_RadioButton.TabIndex = 1;
            this.Idle_Hidden_RadioButton.TabStop = true;
            this.Idle_Hidden_RadioButton.Text = "Hidden";
            this.Idle_Hidden_RadioButton.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            this.Apply_Button.Location = new System.Drawing.Point(475, 380);
            this.Apply_Button.Name = "Apply_Button";
            this.Apply_Button.Size = new System.Drawing.Size(75, 23);
            this.Apply_Button.TabIndex = 140;
            this.Apply_Button.Text = "Apply";
            this.Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            this.Status_Label.AutoSize = true;
            this.Status_Label.Location = new System.Drawing.Point(13, 385);
            this.Status_Label.Name = "Status_Label";
            this.Status_Label.Size = new System.Drawing.Size(86, 13);
            this.Status_Label.TabIndex = 141;
            this.Status_Label.Text = "STATUS LABEL";
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(13, 33);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(371, 52);
            this.Label3.TabIndex = 3;
            this.Label3.Text = "What the end user will see when SOLMEREN-Deploy is idle or when deploying.\r\nControl ap" + "pearance of the taskbar icon \r\n\r\nThis is the system wide setting. Can also be defi" + "ned individually for each task.\r\n";
            // 
            // User_Exp_Control
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.Controls.Add(this.Apply_Button);
            this.Controls.Add(this.Status_Label);
            this.Controls.Add(this.GroupBox3);
            this.Location = new System.Drawing.Point(30, 30);
            this.Margin = new System.Windows.Forms.Padding(0);
            this.Name = "User_Exp_Control";
            this.Size = new System.Drawing.Size(554, 438);
            this.GroupBox3.ResumeLayout(false);
            this.GroupBox3.PerformLayout();
            this.Deploying_GroupBox.ResumeLayout(false);
            this.Deploying_GroupBox.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.Work_Balloon_Seconds).EndInit();
            this.Idle_GroupBox.ResumeLayout(false);
            this.Idle_GroupBox.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)this.Idle_Balloon_Seconds).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal virtual System.Windows.Forms.GroupBox GroupBox3 { get; set; }
        internal virtual System.Windows.Forms.GroupBox Deploying_GroupBox { get; set; }
        internal virtual System.Windows.Forms.Label Label6 { get; set; }
        internal virtual System.Windows.Forms.Label Label2 { get; set; }
        private NumericUpDown withEventsField_Work_Balloon_Seconds;

        internal virtual NumericUpDown Work_Balloon_Seconds
        {
            get
            {
                return withEventsField_Work_Balloon_Seconds;
            }
            set
            {
                if (withEventsField_Work_Balloon_Seconds != null)
                {
                    withEventsField_Work_Balloon_Seconds.ValueChanged -= Work_Balloon_Seconds_ValueChanged;
                }

                withEventsField_Work_Balloon_Seconds = value;
                if (withEventsField_Work_Balloon_Seconds != null)
                {
                    withEventsField_Work_Balloon_Seconds.ValueChanged += Work_Balloon_Seconds_ValueChanged;
                }
            }
        }

        private TextBox withEventsField_Work_Balloon_TextBox;

        internal virtual TextBox Work_Balloon_TextBox
        {
            get
            {
                return withEventsField_Work_Balloon_TextBox;
            }
            set
            {
                if (withEventsField_Work_Balloon_TextBox != null)
                {
                    withEventsField_Work_Balloon_TextBox.MouseEnter -= Work_Balloon_TextBox_MouseEnter;
                    withEventsField_Work_Balloon_TextBox.MouseLeave -= Work_Balloon_TextBox_MouseLeave;
                    withEventsField_Work_Balloon_TextBox.GotFocus -= Work_Balloon_TextBox_GotFocus;
                    withEventsField_Work_Balloon_TextBox.LostFocus -= Work_Balloon_TextBox_LostFocus;
                    withEventsField_Work_Balloon_TextBox.TextChanged -= Work_balloon_TextBox_TextChanged;
                }

                withEventsField_Work_Balloon_TextBox = value;
                if (withEventsField_Work_Balloon_TextBox != null)
                {
                    withEventsField_Work_Balloon_TextBox.MouseEnter += Work_Balloon_TextBox_MouseEnter;
                    withEventsField_Work_Balloon_TextBox.MouseLeave += Work_Balloon_TextBox_MouseLeave;
                    withEventsField_Work_Balloon_TextBox.GotFocus += Work_Balloon_TextBox_GotFocus;
                    withEventsField_Work_Balloon_TextBox.LostFocus += Work_Balloon_TextBox_LostFocus;
                    withEventsField_Work_Balloon_TextBox.TextChanged += Work_balloon_TextBox_TextChanged;
                }
            }
        }

        private CheckBox withEventsField_Work_Balloon_CheckBox;

        internal virtual CheckBox Work_Balloon_CheckBox
        {
            get
            {
                return withEventsField_Work_Balloon_CheckBox;
            }
            set
            {
                if (withEventsField_Work_Balloon_CheckBox != null)
                {
                    withEventsField_Work_Balloon_CheckBox.CheckedChanged -= Work_Balloon_CheckBox_CheckedChanged;
                }

                withEventsField_Work_Balloon_CheckBox = value;
                if (withEventsField_Work_Balloon_CheckBox != null)
                {
                    withEventsField_Work_Balloon_CheckBox.CheckedChanged += Work_Balloon_CheckBox_CheckedChanged;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label5 { get; set; }
        private TextBox withEventsField_Work_ToolTip_TextBox;

        internal virtual TextBox Work_ToolTip_TextBox
        {
            get
            {
                return withEventsField_Work_ToolTip_TextBox;
            }
            set
            {
                if (withEventsField_Work_ToolTip_TextBox != null)
                {
                    withEventsField_Work_ToolTip_TextBox.MouseEnter -= Work_ToolTip_TextBox_MouseEnter;
                    withEventsField_Work_ToolTip_TextBox.MouseLeave -= Work_ToolTip_TextBox_MouseLeave;
                    withEventsField_Work_ToolTip_TextBox.GotFocus -= Work_ToolTip_TextBox_GotFocus;
                    withEventsField_Work_ToolTip_TextBox.LostFocus -= Work_ToolTip_TextBox_LostFocus;
                    withEventsField_Work_ToolTip_TextBox.TextChanged -= Work_ToolTip_TextBox_TextChanged;
                }

                withEventsField_Work_ToolTip_TextBox = value;
                if (withEventsField_Work_ToolTip_TextBox != null)
                {
                    withEventsField_Work_ToolTip_TextBox.MouseEnter += Work_ToolTip_TextBox_MouseEnter;
                    withEventsField_Work_ToolTip_TextBox.MouseLeave += Work_ToolTip_TextBox_MouseLeave;
                    withEventsField_Work_ToolTip_TextBox.GotFocus += Work_ToolTip_TextBox_GotFocus;
                    withEventsField_Work_ToolTip_TextBox.LostFocus += Work_ToolTip_TextBox_LostFocus;
                    withEventsField_Work_ToolTip_TextBox.TextChanged += Work_ToolTip_TextBox_TextChanged;
                }
            }
        }

        internal virtual System.Windows.Forms.RadioButton Work_Flashing_RadioButton { get; set; }
        internal virtual System.Windows.Forms.RadioButton Work_Visible_RadioButton { get; set; }
        private RadioButton withEventsField_Work_Hidden_RadioButton;

        internal virtual RadioButton Work_Hidden_RadioButton
        {
            get
            {
                return withEventsField_Work_Hidden_RadioButton;
            }
            set
            {
                if (withEventsField_Work_Hidden_RadioButton != null)
                {
                    withEventsField_Work_Hidden_RadioButton.CheckedChanged -= Work_Hidden_RadioButton_CheckedChanged;
                }

                withEventsField_Work_Hidden_RadioButton = value;
                if (withEventsField_Work_Hidden_RadioButton != null)
                {
                    withEventsField_Work_Hidden_RadioButton.CheckedChanged += Work_Hidden_RadioButton_CheckedChanged;
                }
            }
        }

        private CheckBox withEventsField_Work_ToolTip_CheckBox;

        internal virtual CheckBox Work_ToolTip_CheckBox
        {
            get
            {
                return withEventsField_Work_ToolTip_CheckBox;
            }
            set
            {
                if (withEventsField_Work_ToolTip_CheckBox != null)
                {
                    withEventsField_Work_ToolTip_CheckBox.CheckedChanged -= Work_ToolTip_CheckBox_CheckedChanged;
                }

                withEventsField_Work_ToolTip_CheckBox = value;
                if (withEventsField_Work_ToolTip_CheckBox != null)
                {
                    withEventsField_Work_ToolTip_CheckBox.CheckedChanged += Work_ToolTip_CheckBox_CheckedChanged;
                }
            }
        }

        internal virtual System.Windows.Forms.GroupBox Idle_GroupBox { get; set; }
        internal virtual System.Windows.Forms.Label Label7 { get; set; }
        private TextBox withEventsField_Idle_ToolTip_TextBox;

        internal virtual TextBox Idle_ToolTip_TextBox
        {
            get
            {
                return withEventsField_Idle_ToolTip_TextBox;
            }
            set
            {
                if (withEventsField_Idle_ToolTip_TextBox != null)
                {
                    withEventsField_Idle_ToolTip_TextBox.MouseEnter -= Idle_ToolTip_TextBox_MouseEnter;
                    withEventsField_Idle_ToolTip_TextBox.MouseLeave -= Idle_ToolTip_TextBox_MouseLeave;
                    withEventsField_Idle_ToolTip_TextBox.GotFocus -= Idle_ToolTip_TextBox_GotFocus;
                    withEventsField_Idle_ToolTip_TextBox.LostFocus -= Idle_ToolTip_TextBox_LostFocus;
                    withEventsField_Idle_ToolTip_TextBox.TextChanged -= Idle_ToolTip_TextBox_TextChanged;
                }

                withEventsField_Idle_ToolTip_TextBox = value;
                if (withEventsField_Idle_ToolTip_TextBox != null)
                {
                    withEventsField_Idle_ToolTip_TextBox.MouseEnter += Idle_ToolTip_TextBox_MouseEnter;
                    withEventsField_Idle_ToolTip_TextBox.MouseLeave += Idle_ToolTip_TextBox_MouseLeave;
                    withEventsField_Idle_ToolTip_TextBox.GotFocus += Idle_ToolTip_TextBox_GotFocus;
                    withEventsField_Idle_ToolTip_TextBox.LostFocus += Idle_ToolTip_TextBox_LostFocus;
                    withEventsField_Idle_ToolTip_TextBox.TextChanged += Idle_ToolTip_TextBox_TextChanged;
                }
            }
        }

        private CheckBox withEventsField_Idle_ToolTip_CheckBox;

        internal virtual CheckBox Idle_ToolTip_CheckBox
        {
            get
            {
                return withEventsField_Idle_ToolTip_CheckBox;
            }
            set
            {
                if (withEventsField_Idle_ToolTip_CheckBox != null)
                {
                    withEventsField_Idle_ToolTip_CheckBox.CheckedChanged -= Idle_ToolTip_CheckBox_CheckedChanged;
                }

                withEventsField_Idle_ToolTip_CheckBox = value;
                if (withEventsField_Idle_ToolTip_CheckBox != null)
                {
                    withEventsField_Idle_ToolTip_CheckBox.CheckedChanged += Idle_ToolTip_CheckBox_CheckedChanged;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label4 { get; set; }
        private NumericUpDown withEventsField_Idle_Balloon_Seconds;

        internal virtual NumericUpDown Idle_Balloon_Seconds
        {
            get
            {
                return withEventsField_Idle_Balloon_Seconds;
            }
            set
            {
                if (withEventsField_Idle_Balloon_Seconds != null)
                {
                    withEventsField_Idle_Balloon_Seconds.ValueChanged -= Idle_Balloon_Seconds_ValueChanged;
                }

                withEventsField_Idle_Balloon_Seconds = value;
                if (withEventsField_Idle_Balloon_Seconds != null)
                {
                    withEventsField_Idle_Balloon_Seconds.ValueChanged += Idle_Balloon_Seconds_ValueChanged;
                }
            }
        }

        private TextBox withEventsField_Idle_Balloon_TextBox;

        internal virtual TextBox Idle_Balloon_TextBox
        {
            get
            {
                return withEventsField_Idle_Balloon_TextBox;
            }
            set
            {
                if (withEventsField_Idle_Balloon_TextBox != null)
                {
                    withEventsField_Idle_Balloon_TextBox.MouseEnter -= Idle_Balloon_TextBox_MouseEnter;
                    withEventsField_Idle_Balloon_TextBox.MouseLeave -= Idle_Balloon_TextBox_MouseLeave;
                    withEventsField_Idle_Balloon_TextBox.GotFocus -= Idle_Balloon_TextBox_GotFocus;
                    withEventsField_Idle_Balloon_TextBox.LostFocus -= Idle_Balloon_TextBox_LostFocus;
                    withEventsField_Idle_Balloon_TextBox.TextChanged -= Idle_balloon_TextBox_TextChanged;
                }

                withEventsField_Idle_Balloon_TextBox = value;
                if (withEventsField_Idle_Balloon_TextBox != null)
                {
                    withEventsField_Idle_Balloon_TextBox.MouseEnter += Idle_Balloon_TextBox_MouseEnter;
                    withEventsField_Idle_Balloon_TextBox.MouseLeave += Idle_Balloon_TextBox_MouseLeave;
                    withEventsField_Idle_Balloon_TextBox.GotFocus += Idle_Balloon_TextBox_GotFocus;
                    withEventsField_Idle_Balloon_TextBox.LostFocus += Idle_Balloon_TextBox_LostFocus;
                    withEventsField_Idle_Balloon_TextBox.TextChanged += Idle_balloon_TextBox_TextChanged;
                }
            }
        }

        private CheckBox withEventsField_Idle_Balloon_CheckBox;

        internal virtual CheckBox Idle_Balloon_CheckBox
        {
            get
            {
                return withEventsField_Idle_Balloon_CheckBox;
            }
            set
            {
                if (withEventsField_Idle_Balloon_CheckBox != null)
                {
                    withEventsField_Idle_Balloon_CheckBox.CheckedChanged -= Idle_Balloon_CheckBox_CheckedChanged;
                }

                withEventsField_Idle_Balloon_CheckBox = value;
                if (withEventsField_Idle_Balloon_CheckBox != null)
                {
                    withEventsField_Idle_Balloon_CheckBox.CheckedChanged += Idle_Balloon_CheckBox_CheckedChanged;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Label1 { get; set; }
        internal virtual System.Windows.Forms.RadioButton Idle_Visible_RadioButton { get; set; }
        private RadioButton withEventsField_Idle_Hidden_RadioButton;

        internal virtual RadioButton Idle_Hidden_RadioButton
        {
            get
            {
                return withEventsField_Idle_Hidden_RadioButton;
            }
            set
            {
                if (withEventsField_Idle_Hidden_RadioButton != null)
                {
                    withEventsField_Idle_Hidden_RadioButton.CheckedChanged -= Idle_Hidden_RadioButton_CheckedChanged;
                }

                withEventsField_Idle_Hidden_RadioButton = value;
                if (withEventsField_Idle_Hidden_RadioButton != null)
                {
                    withEventsField_Idle_Hidden_RadioButton.CheckedChanged += Idle_Hidden_RadioButton_CheckedChanged;
                }
            }
        }

        internal virtual System.Windows.Forms.RadioButton Idle_Flashing_RadioButton { get; set; }
        internal virtual System.Windows.Forms.RadioButton Work_Window_RadioButton { get; set; }
        internal virtual System.Windows.Forms.RadioButton Idle_Window_RadioButton { get; set; }
        private Button withEventsField_Apply_Button;

        internal virtual Button Apply_Button
        {
            get
            {
                return withEventsField_Apply_Button;
            }
            set
            {
                if (withEventsField_Apply_Button != null)
                {
                    withEventsField_Apply_Button.Click -= Apply_Button_Click;
                }

                withEventsField_Apply_Button = value;
                if (withEventsField_Apply_Button != null)
                {
                    withEventsField_Apply_Button.Click += Apply_Button_Click;
                }
            }
        }

        internal virtual System.Windows.Forms.Label Status_Label { get; set; }
        internal virtual System.Windows.Forms.Label Label3 { get; set; }
    }
}
