/*
 * Runs a five-step wizard (welcome, pick task, export details, upload, summary) that exports a
 * deployment task from the local ini files and task share to a remote task-sharing server.
 * Next_Button_Click drives it. Leaving Welcome downloads the remote License.Ini and each license's
 * available_tasks.Ini into a temp staging folder, and leaving Select_Task fills the license list
 * and the default export name. Entering Upload converts the description and EULA to HTML, rewrites
 * the task list, writes renamed System.Ini and User.Ini copies, and zips each task folder. It then
 * posts the files in a chain that stops at the first failure. Set_Wizard_State is the single place
 * that switches panels and stores Wizard_Status, and the staging folder is deleted on load and on
 * close.
 */
using Ionic.Zip;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.FileIO;
using System;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace SysaTec
{
	/// <summary>
	/// All five step panels sit at the same location inside SplitContainer1.Panel2 and overlap, so
	/// only the one made visible by Set_Wizard_State is seen. Panel1 holds the step labels that
	/// mark the current step.
	/// </summary>
	[DesignerGenerated()]
	public class Export_Task_Form : System.Windows.Forms.Form
	{
		
		//Form Remplaces Dispose to clean up the component list.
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
				// Runs in finally so the base form still releases its handle and child controls
				// even if disposing the component container throws.
				base.Dispose(disposing);
			}
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		
		#region " Windows Form Designer generated code "
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Export_Task_Form));
			Wizard_State_Label_Select_Expor_Details = new Label();
			Wizard_State_Label_Welcome = new Label();
			Welcome_Panel = new Panel();
			Welcome_RichTextBox = new RichTextBox();
			Wizard_State_Label_Summary = new Label();
			Wizard_State_Label_Select_Task = new Label();
			Summary_Panel = new Panel();
			Summary_RichTextBox = new RichTextBox();
			Wizard_State_Label_Upload = new Label();
			Label6 = new Label();
			GroupBox1 = new GroupBox();
			Label2 = new Label();
			Version_TextBox = new TextBox();
			Label5 = new Label();
			Export_As_TextBox = new TextBox();
			Import_Method_Task_Exist_GroupBox = new GroupBox();
			Append_Task_RadioButton = new RadioButton();
			OverWrite_Task_RadioButton = new RadioButton();
			Select_Task_Panel = new Panel();
			EULA_RichTextBox = new RichTextBox();
			Description_RichTextBox = new RichTextBox();
			Select_Task_ComboBox = new ComboBox();
			Label1 = new Label();
			EULA_Label = new Label();
			Description_Label = new Label();
			Export_Details_Panel = new Panel();
			License_GroupBox = new GroupBox();
			License_ComboBox = new ComboBox();
			Next_Button = new Button();
			Label = new Label();
			ProgressBar = new ProgressBar();
			Previous_Button = new Button();
			Progress_Label = new Label();
			SplitContainer1 = new SplitContainer();
			Cancel_Button = new Button();
			Upload_Panel = new Panel();
			Upload_RichTextBox = new RichTextBox();
			Welcome_Panel.SuspendLayout();
			Summary_Panel.SuspendLayout();
			GroupBox1.SuspendLayout();
			Import_Method_Task_Exist_GroupBox.SuspendLayout();
			Select_Task_Panel.SuspendLayout();
			Export_Details_Panel.SuspendLayout();
			License_GroupBox.SuspendLayout();
			((ISupportInitialize)SplitContainer1).BeginInit();
			SplitContainer1.Panel1.SuspendLayout();
			SplitContainer1.Panel2.SuspendLayout();
			SplitContainer1.SuspendLayout();
			Upload_Panel.SuspendLayout();
			this.SuspendLayout();
			//
			// Wizard_State_Label_Select_Expor_Details
			//
			Wizard_State_Label_Select_Expor_Details.Location = new Point(21, 107);
			Wizard_State_Label_Select_Expor_Details.Name = "Wizard_State_Label_Select_Expor_Details";
			Wizard_State_Label_Select_Expor_Details.Size = new Size(105, 17);
			Wizard_State_Label_Select_Expor_Details.TabIndex = 53;
			Wizard_State_Label_Select_Expor_Details.Text = "Select Export Details";
			//
			// Wizard_State_Label_Welcome
			//
			Wizard_State_Label_Welcome.BackColor = SystemColors.GradientActiveCaption;
			Wizard_State_Label_Welcome.Location = new Point(21, 27);
			Wizard_State_Label_Welcome.Name = "Wizard_State_Label_Welcome";
			Wizard_State_Label_Welcome.Size = new Size(105, 17);
			Wizard_State_Label_Welcome.TabIndex = 52;
			Wizard_State_Label_Welcome.Text = "Welcome";
			//
			// Welcome_Panel
			//
			Welcome_Panel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Welcome_Panel.Controls.Add(Welcome_RichTextBox);
			Welcome_Panel.Location = new Point(0, 0);
			Welcome_Panel.Name = "Welcome_Panel";
			Welcome_Panel.Size = new Size(753, 521);
			Welcome_Panel.TabIndex = 47;
			//
			// Welcome_RichTextBox
			//
			Welcome_RichTextBox.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Welcome_RichTextBox.BackColor = SystemColors.Control;
			Welcome_RichTextBox.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			Welcome_RichTextBox.Location = new Point(47, 27);
			Welcome_RichTextBox.Name = "Welcome_RichTextBox";
			Welcome_RichTextBox.ReadOnly = true;
			Welcome_RichTextBox.Size = new Size(659, 470);
			Welcome_RichTextBox.TabIndex = 0;
			Welcome_RichTextBox.Text = resources.GetString("Welcome_RichTextBox.Text");
			//
			// Wizard_State_Label_Summary
			//
			Wizard_State_Label_Summary.Location = new Point(21, 186);
			Wizard_State_Label_Summary.Name = "Wizard_State_Label_Summary";
			Wizard_State_Label_Summary.Size = new Size(105, 17);
			Wizard_State_Label_Summary.TabIndex = 51;
			Wizard_State_Label_Summary.Text = "Summary";
			//
			// Wizard_State_Label_Select_Task
			//
			Wizard_State_Label_Select_Task.Location = new Point(21, 67);
			Wizard_State_Label_Select_Task.Name = "Wizard_State_Label_Select_Task";
			Wizard_State_Label_Select_Task.Size = new Size(105, 17);
			Wizard_State_Label_Select_Task.TabIndex = 50;
			Wizard_State_Label_Select_Task.Text = "Select Task";
			//
			// Summary_Panel
			//
			Summary_Panel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Summary_Panel.Controls.Add(Summary_RichTextBox);
			Summary_Panel.Location = new Point(0, 0);
			Summary_Panel.Name = "Summary_Panel";
			Summary_Panel.Size = new Size(753, 521);
			Summary_Panel.TabIndex = 1;
			//
			// Summary_RichTextBox
			//
			Summary_RichTextBox.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Summary_RichTextBox.BackColor = SystemColors.Control;
			Summary_RichTextBox.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			Summary_RichTextBox.Location = new Point(47, 27);
			Summary_RichTextBox.Name = "Summary_RichTextBox";
			Summary_RichTextBox.ReadOnly = true;
			Summary_RichTextBox.Size = new Size(659, 470);
			Summary_RichTextBox.TabIndex = 1;
			Summary_RichTextBox.Text = resources.GetString("Summary_RichTextBox.Text");
			//
			// Wizard_State_Label_Upload
			//
			Wizard_State_Label_Upload.Font = new Font("SansSerif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			Wizard_State_Label_Upload.Location = new Point(21, 147);
			Wizard_State_Label_Upload.Name = "Wizard_State_Label_Upload";
			Wizard_State_Label_Upload.Size = new Size(105, 17);
			Wizard_State_Label_Upload.TabIndex = 48;
			Wizard_State_Label_Upload.Text = "Perform the Export";
			//
			// Label6
			//
			Label6.AutoSize = true;
			Label6.Location = new Point(158, 39);
			Label6.Name = "Label6";
			Label6.Size = new Size(332, 39);
			Label6.TabIndex = 8;
			Label6.Text = "Set a taskname of your own choice\r\n\r\nChoose Export method if taskname already exist in upload destination";
			//
			// GroupBox1
			//
			GroupBox1.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			GroupBox1.Controls.Add(Label2);
			GroupBox1.Controls.Add(Version_TextBox);
			GroupBox1.Controls.Add(Label5);
			GroupBox1.Controls.Add(Export_As_TextBox);
			GroupBox1.Location = new Point(161, 107);
			GroupBox1.Name = "GroupBox1";
			GroupBox1.Size = new Size(498, 169);
			GroupBox1.TabIndex = 7;
			GroupBox1.TabStop = false;
			GroupBox1.Text = "Export as";
			//
			// Label2
			//
			Label2.AutoSize = true;
			Label2.Location = new Point(27, 92);
			Label2.Name = "Label2";
			Label2.Size = new Size(42, 13);
			Label2.TabIndex = 3;
			Label2.Text = Version;
			//
			// Version_TextBox
			//
			Version_TextBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Version_TextBox.Location = new Point(30, 108);
			Version_TextBox.Name = "Version_TextBox";
			Version_TextBox.Size = new Size(440, 20);
			Version_TextBox.TabIndex = 1;
			//
			// Label5
			//
			Label5.AutoSize = true;
			Label5.Location = new Point(27, 32);
			Label5.Name = "Label5";
			Label5.Size = new Size(62, 13);
			Label5.TabIndex = 1;
			Label5.Text = "Task Name";
			//
			// Export_As_TextBox
			//
			Export_As_TextBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Export_As_TextBox.Location = new Point(30, 48);
			Export_As_TextBox.Name = "Export_As_TextBox";
			Export_As_TextBox.Size = new Size(440, 20);
			Export_As_TextBox.TabIndex = 0;
			//
			// Import_Method_Task_Exist_GroupBox
			//
			Import_Method_Task_Exist_GroupBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Import_Method_Task_Exist_GroupBox.Controls.Add(Append_Task_RadioButton);
			Import_Method_Task_Exist_GroupBox.Controls.Add(OverWrite_Task_RadioButton);
			Import_Method_Task_Exist_GroupBox.Enabled = false;
			Import_Method_Task_Exist_GroupBox.Location = new Point(161, 304);
			Import_Method_Task_Exist_GroupBox.Name = "Import_Method_Task_Exist_GroupBox";
			Import_Method_Task_Exist_GroupBox.Size = new Size(498, 98);
			Import_Method_Task_Exist_GroupBox.TabIndex = 5;
			Import_Method_Task_Exist_GroupBox.TabStop = false;
			Import_Method_Task_Exist_GroupBox.Text = "Export Method";
			//
			// Append_Task_RadioButton
			//
			Append_Task_RadioButton.AutoSize = true;
			Append_Task_RadioButton.Location = new Point(30, 56);
			Append_Task_RadioButton.Name = "Append_Task_RadioButton";
			Append_Task_RadioButton.Size = new Size(140, 17);
			Append_Task_RadioButton.TabIndex = 3;
			Append_Task_RadioButton.Text = "Append to Existing Task";
			Append_Task_RadioButton.UseVisualStyleBackColor = true;
			//
			// OverWrite_Task_RadioButton
			//
			OverWrite_Task_RadioButton.AutoSize = true;
			OverWrite_Task_RadioButton.Checked = true;
			OverWrite_Task_RadioButton.Location = new Point(30, 33);
			OverWrite_Task_RadioButton.Name = "OverWrite_Task_RadioButton";
			OverWrite_Task_RadioButton.Size = new Size(139, 17);
			OverWrite_Task_RadioButton.TabIndex = 2;
			OverWrite_Task_RadioButton.TabStop = true;
			OverWrite_Task_RadioButton.Text = "OverWrite Existing Task";
			OverWrite_Task_RadioButton.UseVisualStyleBackColor = true;
			//
			// Select_Task_Panel
			//
			Select_Task_Panel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Select_Task_Panel.Controls.Add(EULA_RichTextBox);
			Select_Task_Panel.Controls.Add(Description_RichTextBox);
			Select_Task_Panel.Controls.Add(Select_Task_ComboBox);
			Select_Task_Panel.Controls.Add(Label1);
			Select_Task_Panel.Controls.Add(EULA_Label);
			Select_Task_Panel.Controls.Add(Description_Label);
			Select_Task_Panel.Location = new Point(0, 0);
			Select_Task_Panel.Name = "Select_Task_Panel";
			Select_Task_Panel.Size = new Size(753, 521);
			Select_Task_Panel.TabIndex = 48;
			//
			// EULA_RichTextBox
			//
			EULA_RichTextBox.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			EULA_RichTextBox.Location = new Point(6, 369);
			EULA_RichTextBox.Name = "EULA_RichTextBox";
			EULA_RichTextBox.Size = new Size(747, 138);
			EULA_RichTextBox.TabIndex = 3;
			EULA_RichTextBox.Text = "";
			//
			// Description_RichTextBox
			//
			Description_RichTextBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Description_RichTextBox.Location = new Point(6, 83);
			Description_RichTextBox.Name = "Description_RichTextBox";
			Description_RichTextBox.Size = new Size(747, 215);
			Description_RichTextBox.TabIndex = 2;
			Description_RichTextBox.Text = "";
			//
			// Select_Task_ComboBox
			//
			Select_Task_ComboBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Select_Task_ComboBox.AutoCompleteMode = AutoCompleteMode.Suggest;
			Select_Task_ComboBox.AutoCompleteSource = AutoCompleteSource.ListItems;
			Select_Task_ComboBox.DropDownHeight = 200;
			Select_Task_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
			Select_Task_ComboBox.FormattingEnabled = true;
			Select_Task_ComboBox.IntegralHeight = false;
			Select_Task_ComboBox.Location = new Point(0, 24);
			Select_Task_ComboBox.MaxDropDownItems = 15;
			Select_Task_ComboBox.Name = "Select_Task_ComboBox";
			Select_Task_ComboBox.Size = new Size(753, 21);
			Select_Task_ComboBox.Sorted = true;
			Select_Task_ComboBox.TabIndex = 1;
			//
			// Label1
			//
			Label1.AutoSize = true;
			Label1.Location = new Point(3, 6);
			Label1.Name = "Label1";
			Label1.Size = new Size(112, 13);
			Label1.TabIndex = 46;
			Label1.Text = "Select Task for Export";
			//
			// EULA_Label
			//
			EULA_Label.Anchor = AnchorStyles.Left;
			EULA_Label.AutoSize = true;
			EULA_Label.Location = new Point(3, 353);
			EULA_Label.Name = "EULA_Label";
			EULA_Label.Size = new Size(182, 13);
			EULA_Label.TabIndex = 42;
			EULA_Label.Text = "End User License Agreement (EULA)";
			//
			// Description_Label
			//
			Description_Label.AutoSize = true;
			Description_Label.Location = new Point(3, 67);
			Description_Label.Name = "Description_Label";
			Description_Label.Size = new Size(87, 13);
			Description_Label.TabIndex = 43;
			Description_Label.Text = "Task Description";
			//
			// Export_Details_Panel
			//
			Export_Details_Panel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Export_Details_Panel.Controls.Add(License_GroupBox);
			Export_Details_Panel.Controls.Add(Label6);
			Export_Details_Panel.Controls.Add(GroupBox1);
			Export_Details_Panel.Controls.Add(Import_Method_Task_Exist_GroupBox);
			Export_Details_Panel.Location = new Point(0, 0);
			Export_Details_Panel.Name = "Export_Details_Panel";
			Export_Details_Panel.Size = new Size(753, 521);
			Export_Details_Panel.TabIndex = 1;
			//
			// License_GroupBox
			//
			License_GroupBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			License_GroupBox.Controls.Add(License_ComboBox);
			License_GroupBox.Location = new Point(161, 430);
			License_GroupBox.Name = "License_GroupBox";
			License_GroupBox.Size = new Size(498, 67);
			License_GroupBox.TabIndex = 9;
			License_GroupBox.TabStop = false;
			License_GroupBox.Text = "Download License required";
			//
			// License_ComboBox
			//
			License_ComboBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			License_ComboBox.AutoCompleteMode = AutoCompleteMode.Suggest;
			License_ComboBox.AutoCompleteSource = AutoCompleteSource.ListItems;
			License_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
			License_ComboBox.FormattingEnabled = true;
			License_ComboBox.Location = new Point(30, 32);
			License_ComboBox.Name = "License_ComboBox";
			License_ComboBox.Size = new Size(440, 21);
			License_ComboBox.TabIndex = 4;
			//
			// Next_Button
			//
			Next_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Next_Button.Location = new Point(585, 527);
			Next_Button.Name = "Next_Button";
			Next_Button.Size = new Size(74, 23);
			Next_Button.TabIndex = 6;
			Next_Button.Text = "Next";
			Next_Button.UseVisualStyleBackColor = true;
			//
			// Label
			//
			Label.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			Label.BackColor = SystemColors.GradientActiveCaption;
			Label.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			Label.Location = new Point(12, 10);
			Label.Name = "Label";
			Label.Size = new Size(906, 25);
			Label.TabIndex = 47;
			Label.Text = "Task Export Wizard";
			Label.TextAlign = ContentAlignment.MiddleCenter;
			//
			// ProgressBar
			//
			ProgressBar.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			ProgressBar.Location = new Point(3, 553);
			ProgressBar.Name = "ProgressBar";
			ProgressBar.Size = new Size(746, 10);
			ProgressBar.TabIndex = 39;
			//
			// Previous_Button
			//
			Previous_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Previous_Button.Location = new Point(505, 527);
			Previous_Button.Name = "Previous_Button";
			Previous_Button.Size = new Size(74, 23);
			Previous_Button.TabIndex = 5;
			Previous_Button.TabStop = false;
			Previous_Button.Text = "Previous";
			Previous_Button.UseVisualStyleBackColor = true;
			//
			// Progress_Label
			//
			Progress_Label.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			Progress_Label.AutoSize = true;
			Progress_Label.Location = new Point(3, 537);
			Progress_Label.Name = "Progress_Label";
			Progress_Label.Size = new Size(80, 13);
			Progress_Label.TabIndex = 40;
			Progress_Label.Text = "Progress_Label";
			//
			// SplitContainer1
			//
			SplitContainer1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			SplitContainer1.Location = new Point(15, 38);
			SplitContainer1.Name = "SplitContainer1";
			//
			// SplitContainer1.Panel1
			//
			SplitContainer1.Panel1.BackColor = SystemColors.GradientActiveCaption;
			SplitContainer1.Panel1.Controls.Add(Wizard_State_Label_Select_Expor_Details);
			SplitContainer1.Panel1.Controls.Add(Wizard_State_Label_Welcome);
			SplitContainer1.Panel1.Controls.Add(Wizard_State_Label_Summary);
			SplitContainer1.Panel1.Controls.Add(Wizard_State_Label_Select_Task);
			SplitContainer1.Panel1.Controls.Add(Wizard_State_Label_Upload);
			//
			// SplitContainer1.Panel2
			//
			SplitContainer1.Panel2.BackColor = SystemColors.ControlLight;
			SplitContainer1.Panel2.Controls.Add(Previous_Button);
			SplitContainer1.Panel2.Controls.Add(Cancel_Button);
			SplitContainer1.Panel2.Controls.Add(Next_Button);
			SplitContainer1.Panel2.Controls.Add(ProgressBar);
			SplitContainer1.Panel2.Controls.Add(Progress_Label);
			SplitContainer1.Panel2.Controls.Add(Select_Task_Panel);
			SplitContainer1.Panel2.Controls.Add(Export_Details_Panel);
			SplitContainer1.Panel2.Controls.Add(Upload_Panel);
			SplitContainer1.Panel2.Controls.Add(Summary_Panel);
			SplitContainer1.Panel2.Controls.Add(Welcome_Panel);
			SplitContainer1.Size = new Size(903, 566);
			SplitContainer1.SplitterDistance = 146;
			SplitContainer1.TabIndex = 48;
			//
			// Cancel_Button
			//
			Cancel_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			Cancel_Button.DialogResult = DialogResult.Cancel;
			Cancel_Button.Location = new Point(675, 527);
			Cancel_Button.Name = "Cancel_Button";
			Cancel_Button.Size = new Size(74, 23);
			Cancel_Button.TabIndex = 7;
			Cancel_Button.Text = "Cancel";
			Cancel_Button.UseVisualStyleBackColor = true;
			//
			// Upload_Panel
			//
			Upload_Panel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Upload_Panel.Controls.Add(Upload_RichTextBox);
			Upload_Panel.Location = new Point(0, 0);
			Upload_Panel.Name = "Upload_Panel";
			Upload_Panel.Size = new Size(753, 521);
			Upload_Panel.TabIndex = 50;
			//
			// Upload_RichTextBox
			//
			Upload_RichTextBox.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			Upload_RichTextBox.BackColor = SystemColors.Control;
			Upload_RichTextBox.Font = new Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
			Upload_RichTextBox.Location = new Point(47, 27);
			Upload_RichTextBox.Name = "Upload_RichTextBox";
			Upload_RichTextBox.ReadOnly = true;
			Upload_RichTextBox.Size = new Size(659, 470);
			Upload_RichTextBox.TabIndex = 1;
			Upload_RichTextBox.Text = "You are uploading";
			//
			// Export_Task_Form
			//
			this.AutoScaleDimensions = new SizeF(6F, 13F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.CancelButton = Cancel_Button;
			this.ClientSize = new Size(930, 615);
			this.Controls.Add(SplitContainer1);
			this.Controls.Add(Label);
			this.Icon = (Icon)resources.GetObject("$this.Icon");
			this.Name = "Export_Task_Form";
			this.Text = "Export_Task_Form";
			Welcome_Panel.ResumeLayout(false);
			Summary_Panel.ResumeLayout(false);
			GroupBox1.ResumeLayout(false);
			GroupBox1.PerformLayout();
			Import_Method_Task_Exist_GroupBox.ResumeLayout(false);
			Import_Method_Task_Exist_GroupBox.PerformLayout();
			Select_Task_Panel.ResumeLayout(false);
			Select_Task_Panel.PerformLayout();
			Export_Details_Panel.ResumeLayout(false);
			Export_Details_Panel.PerformLayout();
			License_GroupBox.ResumeLayout(false);
			SplitContainer1.Panel1.ResumeLayout(false);
			SplitContainer1.Panel2.ResumeLayout(false);
			SplitContainer1.Panel2.PerformLayout();
			((ISupportInitialize)SplitContainer1).EndInit();
			SplitContainer1.ResumeLayout(false);
			Upload_Panel.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion


		public Export_Task_Form()
		{
			// The resize and load handlers are named Import_Task_Form_*, but they are attached
			// here to this form.
			this.Resize += new System.EventHandler(Import_Task_Form_Resize);
			this.Load += new System.EventHandler(Import_Task_Form_Load);
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(Export_Task_Form_FormClosed);

			// The methods that take a System_Task argument use their own parameter, which shadows
			// this field inside them.
			System_Task = true;
			The_Remote_Path = "https://taskshare.example/files/tasks";
			// The license list lives directly under the remote task path. Per-license lists are
			// built by The_Remote_Available_Tasks_Ini with forward slashes because these are URLs.
			The_Remote_License_Ini = The_Remote_Path + "/License.Ini";
			// If Temp is unset, the null concatenates as empty, and the path becomes
			// "\SOLMEREN-Deploy\ExPort_Tasks" on the root of the current drive.
			The_Local_Path = Environment.GetEnvironmentVariable("Temp") + @"\SOLMEREN-Deploy\ExPort_Tasks";
			// Local copy of the license list, placed beside the per-license folders that
			// Next_Button_Click creates under The_Local_Path.
			The_Local_License_Ini = The_Local_Path + @"\License.Ini";
			// Only records the starting step. Panels are switched by Set_Wizard_State from the
			// Load handler, because the controls do not exist until InitializeComponent below.
			Wizard_Status = Wizard_States.Welcome;

			// This call is required by the Windows Form Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Values must stay consecutive from 0 to 4. Previous_Button_Click and Next_Button_Click
		/// move by subtracting or adding 1 to the integer value, and Set_Wizard_State converts that
		/// integer back, so gaps or reordering would send navigation to the wrong panel or to the
		/// fallback branch.
		/// </summary>
		private enum Wizard_States
		{
			Welcome = 0,
			Select_Task = 1,
			Select_Export_Details = 2,
			Upload = 3,
			Summary = 4
		}

		/// <summary>
		/// Controls are stored in private fields behind internal virtual properties with
		/// synchronized setters. Only the three button properties do more than store the value.
		/// </summary>
		private Label _Wizard_State_Label_Select_Expor_Details;

		internal virtual Label Wizard_State_Label_Select_Expor_Details { get => _Wizard_State_Label_Select_Expor_Details; [MethodImpl(MethodImplOptions.Synchronized)] set => _Wizard_State_Label_Select_Expor_Details = value; }

		private Label _Wizard_State_Label_Welcome;

		internal virtual Label Wizard_State_Label_Welcome { get => _Wizard_State_Label_Welcome; [MethodImpl(MethodImplOptions.Synchronized)] set => _Wizard_State_Label_Welcome = value; }

		private Panel _Welcome_Panel;

		internal virtual Panel Welcome_Panel { get => _Welcome_Panel; [MethodImpl(MethodImplOptions.Synchronized)] set => _Welcome_Panel = value; }

		private RichTextBox _Welcome_RichTextBox;

		internal virtual RichTextBox Welcome_RichTextBox { get => _Welcome_RichTextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Welcome_RichTextBox = value; }

		private Label _Wizard_State_Label_Summary;

		internal virtual Label Wizard_State_Label_Summary { get => _Wizard_State_Label_Summary; [MethodImpl(MethodImplOptions.Synchronized)] set => _Wizard_State_Label_Summary = value; }

		private Label _Wizard_State_Label_Select_Task;

		internal virtual Label Wizard_State_Label_Select_Task { get => _Wizard_State_Label_Select_Task; [MethodImpl(MethodImplOptions.Synchronized)] set => _Wizard_State_Label_Select_Task = value; }

		private Panel _Summary_Panel;

		internal virtual Panel Summary_Panel { get => _Summary_Panel; [MethodImpl(MethodImplOptions.Synchronized)] set => _Summary_Panel = value; }

		private RichTextBox _Summary_RichTextBox;

		internal virtual RichTextBox Summary_RichTextBox { get => _Summary_RichTextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Summary_RichTextBox = value; }

		private Label _Wizard_State_Label_Upload;

		internal virtual Label Wizard_State_Label_Upload { get => _Wizard_State_Label_Upload; [MethodImpl(MethodImplOptions.Synchronized)] set => _Wizard_State_Label_Upload = value; }

		private Label _Label6;

		internal virtual Label Label6 { get => _Label6; [MethodImpl(MethodImplOptions.Synchronized)] set => _Label6 = value; }

		private GroupBox _GroupBox1;

		internal virtual GroupBox GroupBox1 { get => _GroupBox1; [MethodImpl(MethodImplOptions.Synchronized)] set => _GroupBox1 = value; }

		private Label _Label5;

		internal virtual Label Label5 { get => _Label5; [MethodImpl(MethodImplOptions.Synchronized)] set => _Label5 = value; }

		private TextBox _Export_As_TextBox;

		internal virtual TextBox Export_As_TextBox { get => _Export_As_TextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Export_As_TextBox = value; }

		private GroupBox _Import_Method_Task_Exist_GroupBox;

		internal virtual GroupBox Import_Method_Task_Exist_GroupBox { get => _Import_Method_Task_Exist_GroupBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Import_Method_Task_Exist_GroupBox = value; }

		private RadioButton _Append_Task_RadioButton;

		internal virtual RadioButton Append_Task_RadioButton { get => _Append_Task_RadioButton; [MethodImpl(MethodImplOptions.Synchronized)] set => _Append_Task_RadioButton = value; }

		private RadioButton _OverWrite_Task_RadioButton;

		internal virtual RadioButton OverWrite_Task_RadioButton { get => _OverWrite_Task_RadioButton; [MethodImpl(MethodImplOptions.Synchronized)] set => _OverWrite_Task_RadioButton = value; }

		private Panel _Select_Task_Panel;

		internal virtual Panel Select_Task_Panel { get => _Select_Task_Panel; [MethodImpl(MethodImplOptions.Synchronized)] set => _Select_Task_Panel = value; }

		private Label _Label1;

		internal virtual Label Label1 { get => _Label1; [MethodImpl(MethodImplOptions.Synchronized)] set => _Label1 = value; }

		private Label _EULA_Label;

		internal virtual Label EULA_Label { get => _EULA_Label; [MethodImpl(MethodImplOptions.Synchronized)] set => _EULA_Label = value; }

		private Label _Description_Label;

		internal virtual Label Description_Label { get => _Description_Label; [MethodImpl(MethodImplOptions.Synchronized)] set => _Description_Label = value; }

		private Panel _Export_Details_Panel;

		internal virtual Panel Export_Details_Panel { get => _Export_Details_Panel; [MethodImpl(MethodImplOptions.Synchronized)] set => _Export_Details_Panel = value; }

		private Button _Next_Button;

		internal virtual Button Next_Button
		{
			get
			{
				return _Next_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Reassigning the button moves the Click handler: it is detached from the old
				// instance so it cannot fire twice, then attached to the new one, and null on
				// either side is skipped. The assignment in InitializeComponent is what first
				// wires Next_Button_Click.
				EventHandler value_Click = Next_Button_Click;
				if (_Next_Button != null)
				{
					_Next_Button.Click -= value_Click;
				}
				_Next_Button = value;
				if (_Next_Button != null)
				{
					_Next_Button.Click += value_Click;
				}
			}
		}

		private Label _Label;

		internal virtual Label Label { get => _Label; [MethodImpl(MethodImplOptions.Synchronized)] set => _Label = value; }

		private ProgressBar _ProgressBar;

		internal virtual ProgressBar ProgressBar { get => _ProgressBar; [MethodImpl(MethodImplOptions.Synchronized)] set => _ProgressBar = value; }

		private Button _Previous_Button;

		internal virtual Button Previous_Button
		{
			get
			{
				return _Previous_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Same rewiring as Next_Button: Previous_Button_Click follows whichever button is
				// assigned here.
				EventHandler value_Click = Previous_Button_Click;
				if (_Previous_Button != null)
				{
					_Previous_Button.Click -= value_Click;
				}
				_Previous_Button = value;
				if (_Previous_Button != null)
				{
					_Previous_Button.Click += value_Click;
				}
			}
		}

		private Label _Progress_Label;

		internal virtual Label Progress_Label { get => _Progress_Label; [MethodImpl(MethodImplOptions.Synchronized)] set => _Progress_Label = value; }

		private SplitContainer _SplitContainer1;

		internal virtual SplitContainer SplitContainer1 { get => _SplitContainer1; [MethodImpl(MethodImplOptions.Synchronized)] set => _SplitContainer1 = value; }

		private Button _Cancel_Button;

		internal virtual Button Cancel_Button
		{
			get
			{
				return _Cancel_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Because Cancel_Button is also the form's CancelButton, pressing Escape clicks it
				// too and reaches Cancel_Button_Click.
				EventHandler value_Click = Cancel_Button_Click;
				if (_Cancel_Button != null)
				{
					_Cancel_Button.Click -= value_Click;
				}
				_Cancel_Button = value;
				if (_Cancel_Button != null)
				{
					_Cancel_Button.Click += value_Click;
				}
			}
		}

		private Label _Label2;

		internal virtual Label Label2 { get => _Label2; [MethodImpl(MethodImplOptions.Synchronized)] set => _Label2 = value; }

		private TextBox _Version_TextBox;

		internal virtual TextBox Version_TextBox { get => _Version_TextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Version_TextBox = value; }

		private ComboBox _Select_Task_ComboBox;

		internal virtual ComboBox Select_Task_ComboBox { get => _Select_Task_ComboBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Select_Task_ComboBox = value; }

		private GroupBox _License_GroupBox;

		internal virtual GroupBox License_GroupBox { get => _License_GroupBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _License_GroupBox = value; }

		private ComboBox _License_ComboBox;

		internal virtual ComboBox License_ComboBox { get => _License_ComboBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _License_ComboBox = value; }

		private Panel _Upload_Panel;

		internal virtual Panel Upload_Panel { get => _Upload_Panel; [MethodImpl(MethodImplOptions.Synchronized)] set => _Upload_Panel = value; }

		private RichTextBox _Upload_RichTextBox;

		internal virtual RichTextBox Upload_RichTextBox { get => _Upload_RichTextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Upload_RichTextBox = value; }

		private RichTextBox _EULA_RichTextBox;

		internal virtual RichTextBox EULA_RichTextBox { get => _EULA_RichTextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _EULA_RichTextBox = value; }

		private RichTextBox _Description_RichTextBox;

		internal virtual RichTextBox Description_RichTextBox { get => _Description_RichTextBox; [MethodImpl(MethodImplOptions.Synchronized)] set => _Description_RichTextBox = value; }

		public bool System_Task;
		/// <summary>
		/// Version, License, Has_System_Task and Has_User_Task are ini key names.
		/// Update_Available_Tasks writes them under the exported task's section, and
		/// Load_License_Types and Next_Button_Click read the keys of the section named by License.
		/// Label2 also uses Version as its caption.
		/// </summary>
		public const string Version = "Version";
		public const string License = "License";
		public const string Has_System_Task = "System_Task";
		public const string Has_User_Task = "User_Task";
		public const string Free_Users = "FREE";
		public const string Registered_Users_Only = "REGISTERED";
		public const string Subscription_Users_Only = "SUBSCRIPTION";
		public const string Private_Users_Only = "PRIVATE";
		/// <summary>
		/// Upload endpoint base; File_Upload appends /Upload/Upload.Aspx to it.
		/// </summary>
		private const string Remote_Server = "https://taskshare.example";
		private string The_Remote_Path;
		private string The_Remote_License_Ini;
		private string The_Local_Path;
		private string The_Local_License_Ini;
		/// <summary>
		/// Current step, written only at the end of Set_Wizard_State, so it changes after the
		/// panels have been switched.
		/// </summary>
		private Wizard_States Wizard_Status;

		private bool Is_Inside_Local_Path(string Name)
		{
			try
			{
				// Both paths get a trailing backslash before resolution so a name is compared as a
				// folder: for "Free", the base ...\ExPort_Tasks\ is compared against
				// ...\ExPort_Tasks\Free\.
				string Base_Path = Path.GetFullPath(The_Local_Path + @"\");
				string Target_Path = Path.GetFullPath(The_Local_Path + @"\" + Name + @"\");
				// Requires a strictly longer path that starts with the base, ignoring case. "Free"
				// passes, while ".." or "a\..\.." resolve to the parent of The_Local_Path and
				// fail.
				return Target_Path.Length > Base_Path.Length && Target_Path.StartsWith(Base_Path, StringComparison.OrdinalIgnoreCase);
			}
			catch (Exception)
			{
				// Any exception from path resolution, such as a name with invalid path characters,
				// counts as outside, and callers skip that entry.
				return false;
			}
		}

		public string The_Local_Available_Tasks_Ini(string License)
		{
			// Per-license task list: license "Free" gives
			// <The_Local_Path>\Free\available_tasks.Ini. Next_Button_Click creates that folder
			// before downloading into it.
			string Ini_Path = The_Local_Path + @"\" + License + @"\available_tasks.Ini";
			return Ini_Path;
		}

		public string The_Remote_Available_Tasks_Ini(string License)
		{
			// Remote counterpart of the local list, joined with "/" because it is a URL.
			string Ini_Path = The_Remote_Path + @"/" + License + @"/available_tasks.Ini";
			return Ini_Path;
		}

		public string The_Local_Ini(bool System_Task, string Task_Name)
		{
			string Ini_Path;

			// System and user tasks are kept in separate folders with matching ini names: user
			// task "Foo" gives <The_Local_Path>\User\Foo\User.Ini. This path has no license
			// folder, unlike the paths built during export.
			if (System_Task)
				Ini_Path = The_Local_Path + @"\System\" + Task_Name + @"\System.Ini";
			else
				Ini_Path = The_Local_Path + @"\User\" + Task_Name + @"\User.Ini";
			return Ini_Path;
		}

		public string The_Production_Ini(bool System_Task)
		{
			string Ini_Path;

			// Picks the live ini held by Module1 that the export reads from.
			if (System_Task)
				Ini_Path = Module1.System_Ini;
			else
				Ini_Path = Module1.User_Ini;
			return Ini_Path;
		}

		public bool File_Download(string The_Source, string The_Destination)
		{
			bool File_Is_Downloaded = false;

			try
			{
				// Plain GET. A non-success status makes GetResponse throw, which lands in the
				// catch below and returns false.
				System.Net.HttpWebResponse WebResponse = (System.Net.HttpWebResponse)((System.Net.HttpWebRequest)System.Net.WebRequest.Create(The_Source)).GetResponse();
				System.IO.Stream WebStream = WebResponse.GetResponseStream();

				// Update forces a repaint because the download runs on the UI thread and no
				// messages are pumped during the loop.
				Progress_Label.Visible = true;
				Progress_Label.Text = "Downloading from https://taskshare.example";
				Progress_Label.Update();

				// Set the progress bar Maximum to the file size
				ProgressBar.Visible = true;
				// A ContentLength of -1 (length not sent) is rejected by the Maximum setter, which
				// throws and sends control to the catch.
				ProgressBar.Maximum = (int)WebResponse.ContentLength;
				ProgressBar.Value = 0;

				// Create a byte array as large as the file size
				byte[] The_Bytes = new byte[(int)(WebResponse.ContentLength + 1)];
				// The buffer is one byte longer than the announced length. For ContentLength 100
				// the buffer holds 101 bytes, and the first Read asks for up to 101.
				int BytesLeftToRead = The_Bytes.Length;
				int BytesRead = 0;

				// Keep reading until there are no bytes left
				while (BytesLeftToRead > 0)
				{
					int chunkBytesRead = WebStream.Read(The_Bytes, BytesRead, BytesLeftToRead);

					// Read returning 0 means end of stream, which is the usual exit when the
					// server sends exactly ContentLength bytes.
					if (chunkBytesRead == 0)
						break;

					BytesRead += chunkBytesRead;
					BytesLeftToRead -= chunkBytesRead;
					// Success means at least one chunk arrived; an empty body leaves the result
					// false.
					File_Is_Downloaded = true;
					ProgressBar.Value = BytesRead;
				}

				// Write the bytes out to the destination file
				System.IO.FileStream NewWebFile = new FileStream(The_Destination, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write);
				// Only the bytes actually read are written, not the whole buffer.
				NewWebFile.Write(The_Bytes, 0, BytesRead);

				// Close file streams after they've been used and dispose the objects
				WebStream.Close();
				NewWebFile.Close();
				WebStream.Dispose();
				NewWebFile.Dispose();
				WebStream = null;
			}
			catch (Exception ex)
			{
				// Any failure, whether network, size or file, is shown to the user and returns
				// false; the caller decides whether to continue.
				File_Is_Downloaded = false;
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}

			// The label is hidden on both paths; the progress bar stays visible.
			Progress_Label.Visible = false;
			return File_Is_Downloaded;
		}

		public bool File_Upload(string The_Source, bool Clean_First, string Task_Type)
		{
			// Returns True if File_Upload checks OK
			bool result = true;

			// A missing source file skips the upload and still returns true, so a chain of uploads
			// continues past absent files.
			if (File.Exists(The_Source))
			{
				try
				{
					// Create a new WebClient instance
					System.Net.WebClient The_WebClient = new System.Net.WebClient();

					// Set the upload credentials
					The_WebClient.Credentials = new System.Net.NetworkCredential("Export", "<upload-password>");
					// Header values are the strings "True" and "False". Next_Button_Click sends
					// True only with the first file of an export, the Description upload.
					if (Clean_First)
						The_WebClient.Headers.Add("Clean_First", "True");
					else
						The_WebClient.Headers.Add("Clean_First", "False");

					// Task name and license are read straight from the form's controls, so they
					// must hold the values chosen on the details step when this runs.
					The_WebClient.Headers.Add("Task_Name", Export_As_TextBox.Text);
					The_WebClient.Headers.Add("Task_Type", Task_Type);
					The_WebClient.Headers.Add("License_Type", License_ComboBox.Text);

					// Upload File.
					The_WebClient.UploadFile(Remote_Server + "/Upload/Upload.Aspx", "POST", The_Source);
				}
				catch (Exception ex)
				{
					// Failure shows a critical message box and returns false, which stops the
					// upload chain in Next_Button_Click.
					result = false;
					Interaction.MsgBox(ex.Message, MsgBoxStyle.Critical);
				}
			}

			return result;
		}

		public void Load_Tasks()
		{
			StringCollection TaskList = new StringCollection();
			// Reads the key names of the [Tasks] section of the production System ini.
			// Select_Task_ComboBox is sorted, so they appear alphabetically whatever their order
			// in the ini.
			Module1.Get_Ini_Keys("Tasks", ref TaskList, "No tasks available to export",
								 The_Production_Ini(true));
			foreach (string itemString in TaskList)
			{
				var item = new ListViewItem(itemString);
				// Only the text is added; the ListViewItem just wraps the string and is not kept.
				Select_Task_ComboBox.Items.Add(item.Text);
			}
		}

		public void Load_License_Types()
		{
			StringCollection LicenseList = new StringCollection();
			// Reads the keys of the section named by the License constant from the downloaded
			// License.Ini.
			Module1.Get_Ini_Keys(License, ref LicenseList,
								 "No license types available", The_Local_License_Ini);
			foreach(string itemString in LicenseList)
			{
				// Only names that resolve to a subfolder of the staging folder are offered,
				// because the chosen license becomes a folder name in later paths.
				if (!Is_Inside_Local_Path(itemString))
					continue;
				var item = new ListViewItem(itemString);
				License_ComboBox.Items.Add(item.Text);
				// Setting index 0 after each add leaves the first item selected. If no license is
				// valid, nothing is selected and License_ComboBox.Text stays empty.
				License_ComboBox.SelectedIndex = 0;
			}
		}

		public void Create_Task_Ini(string From_Ini, string To_Ini)
		{
			// Every read uses the selected source task's section; the defaults apply only when a
			// key is missing.
			string Description = Module1.Get_Ini(Select_Task_ComboBox.Text, "Description", "No Description", From_Ini);
			// The default for Status is the form's own Enabled property as a string, normally
			// "True".
			string Status = Module1.Get_Ini(Select_Task_ComboBox.Text, "Status", Conversions.ToString(Enabled), From_Ini);
			string Index = Module1.Get_Ini(Select_Task_ComboBox.Text, "Index", "1", From_Ini);
			string Max_Concurrent = Module1.Get_Ini(Select_Task_ComboBox.Text, "Max_Concurrent", "0", From_Ini);
			string Max_Value_Ever = Module1.Get_Ini(Select_Task_ComboBox.Text, "Max_Value_Ever", Conversions.ToString(1000000), From_Ini);
			string _Local_Copy = Module1.Get_Ini(Select_Task_ComboBox.Text, "_Local_Copy", "No", From_Ini);
			string _Keep_Local_Copy = Module1.Get_Ini(Select_Task_ComboBox.Text, "_Keep_Local_Copy", "No", From_Ini);

			// The source name and the export name are both removed from the target ini first, so
			// only the renamed copy remains even if the target already held either.
			Save_Data.Save_Task_Delete(To_Ini, Select_Task_ComboBox.Text);
			Save_Data.Save_Task_Delete(To_Ini, Export_As_TextBox.Text);

			// The copy flags become booleans: "yes", "Yes" or "YES" give true, and anything else
			// gives false.
			Save_Data.Save_Task(To_Ini, Export_As_TextBox.Text, Description, Status, Index, Max_Concurrent, Max_Value_Ever, String.Compare(_Local_Copy.ToUpper(), "YES", true) == 0, String.Compare(_Keep_Local_Copy.ToUpper(), "YES", true) == 0,
								Max_Value_Ever);


			// Get SubTasks
			StringEnumerator itemEnumerator = Module1.Get_All_Task_Items(From_Ini, Select_Task_ComboBox.Text).GetEnumerator();

			while (itemEnumerator.MoveNext())
			{
				string itemString = itemEnumerator.Current;
				// Each item string ends in "_<n>", and n is read after the last underscore.
				// "_SubTask_Name_3" gives 3, which then reads _SubTask_Action_3 and the other keys
				// for that subtask. A non-numeric tail makes ToInteger throw.
				int Index_Of_Task = Conversions.ToInteger(itemString.Substring(itemString.LastIndexOf("_") + 1));
				// Missing subtask keys read as "Error", except the log options, which default to
				// empty.
				string _SubTask_Name = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Name_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Options = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Options_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Error2_Options = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Error2_Options_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Windows_Installer_Options = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Windows_Installer_Options_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_NewProfile_Options = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_NewProfile_Options_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Action = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Action_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Description = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Description_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Type = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Type_" + Index_Of_Task, "Error", From_Ini);
				string _SubTask_Log_Options = Module1.Get_Ini(Select_Task_ComboBox.Text, "_SubTask_Log_Options_" + Index_Of_Task, "", From_Ini);

				// Replaces the local share prefix in action paths with the %SOLMEREN-Deploy_Share%
				// token, so the exported action does not carry this machine's share path.
				// String.Replace is case-sensitive, so a prefix in different casing stays as it
				// is.
				_SubTask_Action = _SubTask_Action.Replace(Module1.Deploy_Share_Gbl + @"\Tasks\System\", "%SOLMEREN-Deploy_Share%\\Tasks\\System\\");
				_SubTask_Action = _SubTask_Action.Replace(Module1.Deploy_Share_Gbl + @"\Tasks\User\", "%SOLMEREN-Deploy_Share%\\Tasks\\User\\");

				// Subtasks keep their original index numbers in the exported ini.
				Save_Data.Save_Task_Item(To_Ini, Export_As_TextBox.Text, Conversions.ToString(Index_Of_Task),
										 _SubTask_Name, _SubTask_Action, _SubTask_Type, _SubTask_Description, _SubTask_Options, _SubTask_Windows_Installer_Options, _SubTask_Error2_Options,
										 _SubTask_NewProfile_Options);
			}
		}

		private void Update_Available_Tasks()
		{
			// Same remove-then-write pattern as Create_Task_Ini, applied to the selected license's
			// available_tasks.Ini.
			Save_Data.Save_Task_Delete(The_Local_Available_Tasks_Ini(License_ComboBox.Text), Select_Task_ComboBox.Text);
			Save_Data.Save_Task_Delete(The_Local_Available_Tasks_Ini(License_ComboBox.Text), Export_As_TextBox.Text);
			// Registers the export name as a key with an empty value under [Tasks], then writes
			// its metadata into a section named after it.
			Save_Data.Put_Ini("Tasks", Export_As_TextBox.Text, "", The_Local_Available_Tasks_Ini(License_ComboBox.Text));
			Save_Data.Put_Ini(Export_As_TextBox.Text, Version, Version_TextBox.Text, The_Local_Available_Tasks_Ini(License_ComboBox.Text));
			Save_Data.Put_Ini(Export_As_TextBox.Text, License, License_ComboBox.Text, The_Local_Available_Tasks_Ini(License_ComboBox.Text));
			// Both flags are written as "True" because each export in Next_Button_Click packs both
			// a System and a User archive.
			Save_Data.Put_Ini(Export_As_TextBox.Text, Has_System_Task, "True", The_Local_Available_Tasks_Ini(License_ComboBox.Text));
			Save_Data.Put_Ini(Export_As_TextBox.Text, Has_User_Task, "True", The_Local_Available_Tasks_Ini(License_ComboBox.Text));
		}

		public bool Pack_Task(bool System_Task, string From_Task, string To_Task)
		{
			bool result = true;

			try
			{
				using (ZipFile The_Task_Archive = new ZipFile())
				{
					var withBlock = The_Task_Archive;
					string The_Task_Type;
					if (System_Task)
						The_Task_Type = "System";
					else
						The_Task_Type = "User";
					// The source is <Deploy_Share_Gbl>\Tasks\<System|User>\<From_Task>. If it is
					// missing, the archive holds at most the generated ini.
					if (Directory.Exists(Module1.Deploy_Share_Gbl + @"\Tasks\" + The_Task_Type + @"\" + From_Task))
					{
						string[] The_Task_Files = Directory.GetFiles(Module1.Deploy_Share_Gbl + @"\Tasks\" + The_Task_Type + @"\" + From_Task);
						int i = 0;
						while (i < The_Task_Files.Length)
						{
							string The_Task_File = The_Task_Files[i];
							// Adds the top-level files of the task folder.
							withBlock.AddFile(The_Task_File);
							i += 1;
						}

						// Get list of Task record directories
						string[] The_Task_Directories = Directory.GetDirectories(Module1.Deploy_Share_Gbl + @"\Tasks\" + The_Task_Type + @"\" + From_Task);
						int j = 0;
						while (j < The_Task_Directories.Length)
						{
							string The_Task_Directory = The_Task_Directories[j];
							// Subfolders whose full path contains DFSRPRIVATE in any case are left
							// out; every other subfolder is added recursively under its leaf name.
							// For example, ...\Tasks\System\Foo\Bin goes into the archive as
							// folder Bin.
							if (The_Task_Directory.ToUpper().IndexOf("DFSRPRIVATE") == -1)
								withBlock.UpdateDirectory(The_Task_Directory,
														  The_Task_Directory.Substring(The_Task_Directory.LastIndexOf(@"\") + 1, The_Task_Directory.Length - The_Task_Directory.LastIndexOf(@"\") - 1));
							j += 1;
						}
					}

					// The generated ini is read from the staging path that Create_Task_Ini writes
					// in Next_Button_Click, so that call must come first. The ini is placed at the
					// archive root.
					if (File.Exists(The_Local_Path + @"\" + License_ComboBox.Text + @"\" + The_Task_Type + @"\" + To_Task + @"\" + The_Task_Type + ".Ini"))
					{
						// Include new generated .Ini
						withBlock.AddFile(The_Local_Path + @"\" + License_ComboBox.Text + @"\" + The_Task_Type + @"\" + To_Task + @"\" + The_Task_Type + ".Ini", @"\");
					}
					// Task.Zip is written next to that ini, one per task type, and is what
					// File_Upload later sends.
					withBlock.Save(The_Local_Path + @"\" + License_ComboBox.Text + @"\" + The_Task_Type + @"\" + To_Task + @"\Task.Zip");
				}
			}
			catch (Exception ex)
			{
				// Errors show a message and return false. Next_Button_Click does not check this
				// result and moves on to the uploads.
				result = false;
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly);
			}

			return result;
		}

		private void Previous_Button_Click(System.Object sender, System.EventArgs e)
		{
			// At Welcome this closes the wizard; otherwise it steps back by one, which relies on
			// the enum values being consecutive.
			if (Wizard_Status != 0)
				Set_Wizard_State((int)Wizard_Status - 1);
			else
			Close();
		}
		private void Next_Button_Click(System.Object sender, System.EventArgs e)
		{
			// Works in order: first the step being left, then the state change, then the step just
			// entered.
			var Leaving_State = Wizard_Status;
			switch (Leaving_State)
			{
				case Wizard_States.Welcome:
					{
						// If the license list cannot be downloaded, nothing is loaded, but the
						// wizard still advances.
						if (File_Download(The_Remote_License_Ini, The_Local_License_Ini))
						{
							StringCollection LicenseList = new StringCollection();
							Module1.Get_Ini_Keys(License, ref LicenseList,
												 "No Licenses", The_Local_License_Ini);
							foreach (string itemsString in LicenseList)
							{
								if (!Is_Inside_Local_Path(itemsString))
									continue;
								// Each license gets its own staging folder before its task list is
								// downloaded into it. A failed download is shown but does not stop
								// the loop.
								Directory.CreateDirectory(The_Local_Path + @"\" + itemsString + @"\");
								File_Download(The_Remote_Available_Tasks_Ini(itemsString), The_Local_Available_Tasks_Ini(itemsString));
							}

							Load_Tasks();
							// Selecting the first task fills Select_Task_ComboBox.Text, which
							// every later step uses as the source section name.
							Select_Task_ComboBox.SelectedIndex = 0;
						}

						break;
					}

				case Wizard_States.Select_Task:
					{
						Load_License_Types();
						// Defaults the export name to the source task name; the user can change it
						// on the details step.
						Export_As_TextBox.Text = Conversions.ToString(Select_Task_ComboBox.SelectedItem);
						break;
					}

				case Wizard_States.Select_Export_Details:
					{
						break;
					}

				case Wizard_States.Upload:
					{
						break;
					}

				case Wizard_States.Summary:
					{
						break;
					}
			}
			// From Summary, Next closes the form instead of advancing.
			if (Wizard_Status != Wizard_States.Summary)
				Set_Wizard_State((int)Wizard_Status + 1);
			else
				Close();
			var Entered_State = Wizard_Status;
			switch (Entered_State)
			{
				case Wizard_States.Upload:
					{
						Progress_Label.Visible = true;
						Next_Button.Enabled = false;
						Previous_Button.Enabled = false;
						// Clears earlier staging output for this license and export name, then
						// recreates both folders that the ini writes and Pack_Task expect.
						Module1.DelTree(The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\");
						Module1.DelTree(The_Local_Path + @"\" + License_ComboBox.Text + @"\User\" + Export_As_TextBox.Text + @"\");
						Directory.CreateDirectory(The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\");
						Directory.CreateDirectory(The_Local_Path + @"\" + License_ComboBox.Text + @"\User\" + Export_As_TextBox.Text + @"\");

						Progress_Label.Text = "Converting Description and EULA to HTML";
						// Description and EULA are converted from the rich text boxes' RTF, and
						// both go only into the System folder.
						Module1.SaveTextToFile(Module1.RTF_To_HTML(Description_RichTextBox.Rtf),
											   The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\Description.htm", "");
						Module1.SaveTextToFile(Module1.RTF_To_HTML(EULA_RichTextBox.Rtf),
											   The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\EULA.htm", "");

						Progress_Label.Text = "Writing Available TaskList";
						// Runs after the staging folders exist and before the uploads, since the
						// last upload sends this file.
						Update_Available_Tasks();

						Progress_Label.Text = "Writing System.Ini";
						Create_Task_Ini(Module1.System_Ini,
										The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\System.Ini");

						Progress_Label.Text = "Writing User.Ini";
						Create_Task_Ini(Module1.User_Ini,
										The_Local_Path + @"\" + License_ComboBox.Text + @"\User\" + Export_As_TextBox.Text + @"\User.Ini");

						Progress_Label.Text = "Packing System Task to .ZIP archive";
						// Source folders are found by the original task name, while output goes
						// under the export name.
						Pack_Task(true, Select_Task_ComboBox.Text, Export_As_TextBox.Text);

						Progress_Label.Text = "Packing User Task to .ZIP archive";
						Pack_Task(false, Select_Task_ComboBox.Text, Export_As_TextBox.Text);

						Progress_Label.Text = "Uploading Description to https://taskshare.example";
						// Each upload runs only if the previous one returned true. Clean_First is
						// true for this first file only.
						if (File_Upload(The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\Description.htm", 
							true, "System"))
							{
								Progress_Label.Text = "Uploading EULA to https://taskshare.example";
								if (File_Upload(The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\EULA.htm",
									false, "System"))
								{
									Progress_Label.Text = "Uploading System Task to https://taskshare.example";
									if (File_Upload(The_Local_Path + @"\" + License_ComboBox.Text + @"\System\" + Export_As_TextBox.Text + @"\Task.Zip",
										false, "System"))
									{

										Progress_Label.Text = "Uploading User Task to https://taskshare.example";
										if (File_Upload(The_Local_Path + @"\" + License_ComboBox.Text + @"\User\" + Export_As_TextBox.Text + @"\Task.Zip",
											false, "User"))
										{

											Progress_Label.Text = "Uploading Available TaskList to https://taskshare.example";
											// The task list goes last, typed "Root", so it is
											// published only after every task file has been sent.
											File_Upload(The_Local_Available_Tasks_Ini(License_ComboBox.Text),
												false, "Root");
										}
									}
								}
							}
						// Set whichever way the chain ended; failures show only through
						// File_Upload's message boxes. Next is re-enabled so the user can reach
						// Summary, while Previous stays disabled.
						Progress_Label.Text = "Upload OK";
						Next_Button.Enabled = true;
						break;
					}
			}
		}

		private void Import_Task_Form_Resize(System.Object sender, System.EventArgs e)
		{
			// Keeps the description and EULA boxes just below their labels, with equal heights.
			// With the designer positions (labels at Y 67 and Y 353), both boxes get height 353 -
			// 67 - 32 = 254 and start at Y 83 and Y 369.
			Point New_Point = new Point();
			New_Point.Y = Description_Label.Location.Y + 16;
			New_Point.X = Description_Label.Location.X;

			Point New_Point2 = new Point();
			New_Point2.Y = EULA_Label.Location.Y + 16;
			New_Point2.X = EULA_Label.Location.X;
			EULA_RichTextBox.Location = New_Point2;

			Description_RichTextBox.Location = New_Point;
			Description_RichTextBox.Height = EULA_Label.Location.Y - Description_Label.Location.Y - 32;
			EULA_RichTextBox.Height = Description_RichTextBox.Height;
		}

		/// <summary>
		/// Takes an object so callers can pass an enum value or the int from Wizard_Status plus or
		/// minus 1. The comparisons below match either form because they compare numerically.
		/// </summary>
		public void Set_Wizard_State(object Wizard_State)
		{

			// Set all panel/label values to "whitespace"/hidden
			Welcome_Panel.Visible = false;
			// Every panel and step label is reset first, so exactly one panel is visible after the
			// branch below.
			Select_Task_Panel.Visible = false;
			Export_Details_Panel.Visible = false;
			Upload_Panel.Visible = false;
			Summary_Panel.Visible = false;

			Wizard_State_Label_Welcome.Enabled = false;
			Wizard_State_Label_Select_Task.Enabled = false;
			Wizard_State_Label_Select_Expor_Details.Enabled = false;
			Wizard_State_Label_Upload.Enabled = false;
			Wizard_State_Label_Summary.Enabled = false;

			Wizard_State_Label_Welcome.BorderStyle = BorderStyle.None;
			Wizard_State_Label_Select_Task.BorderStyle = BorderStyle.None;
			Wizard_State_Label_Select_Expor_Details.BorderStyle = BorderStyle.None;
			Wizard_State_Label_Upload.BorderStyle = BorderStyle.None;
			Wizard_State_Label_Summary.BorderStyle = BorderStyle.None;

			// All step labels are rebuilt from the Welcome label's font, so they share its family
			// and size. The Upload label's own designer font is replaced on the first call.
			Wizard_State_Label_Welcome.Font = new Font(Wizard_State_Label_Welcome.Font, FontStyle.Regular);
			Wizard_State_Label_Select_Task.Font = new Font(Wizard_State_Label_Welcome.Font, FontStyle.Regular);
			Wizard_State_Label_Select_Expor_Details.Font = new Font(Wizard_State_Label_Welcome.Font, FontStyle.Regular);
			Wizard_State_Label_Upload.Font = new Font(Wizard_State_Label_Welcome.Font, FontStyle.Regular);
			Wizard_State_Label_Summary.Font = new Font(Wizard_State_Label_Welcome.Font, FontStyle.Regular);

			Label T_Label;
			Panel T_Panel;

			// Set buttons state
			var Target_State = Wizard_State;
			// Set tagged Label color, bold and border
			// Reveal tagged panel
			if (Operators.ConditionalCompareObjectEqual(Target_State, Wizard_States.Welcome, false))
			{
				T_Label = Wizard_State_Label_Welcome;
				T_Panel = Welcome_Panel;
				Previous_Button.Enabled = false;
				Next_Button.Enabled = true;
				Cancel_Button.Enabled = true;
			}
			else if (Operators.ConditionalCompareObjectEqual(Target_State, Wizard_States.Select_Task, false))
			{
				T_Label = Wizard_State_Label_Select_Task;
				T_Panel = Select_Task_Panel;
				Previous_Button.Enabled = true;
				Next_Button.Enabled = true;
				Cancel_Button.Enabled = true;
			}
			else if (Operators.ConditionalCompareObjectEqual(Target_State, Wizard_States.Select_Export_Details, false))
			{
				T_Label = Wizard_State_Label_Select_Expor_Details;
				T_Panel = Export_Details_Panel;
				Previous_Button.Enabled = true;
				Next_Button.Enabled = true;
				Cancel_Button.Enabled = true;
			}
			else if (Operators.ConditionalCompareObjectEqual(Target_State, Wizard_States.Upload, false))
			{
				T_Label = Wizard_State_Label_Upload;
				T_Panel = Upload_Panel;
				Previous_Button.Enabled = true;
				Next_Button.Enabled = true;
				Cancel_Button.Enabled = true;
			}
			else if (Operators.ConditionalCompareObjectEqual(Target_State, Wizard_States.Summary, false))
			{
				T_Label = Wizard_State_Label_Summary;
				T_Panel = Summary_Panel;
				// Summary disables Previous, so after the export the wizard can only be finished
				// or cancelled.
				Previous_Button.Enabled = false;
				Next_Button.Enabled = true;
				Cancel_Button.Enabled = true;
			}
			else
			{
				// Any other value shows the Welcome panel without changing button states, yet
				// Wizard_Status below still takes the given number.
				T_Label = Wizard_State_Label_Welcome;
				T_Panel = Welcome_Panel;
			}

			T_Label.Visible = true;
			T_Label.Enabled = true;
			// The current step's label gets bold and a border. It is derived from Welcome's font,
			// which was just reset to regular.
			T_Label.Font = new Font(Wizard_State_Label_Welcome.Font, FontStyle.Bold);
			T_Label.BorderStyle = BorderStyle.FixedSingle;

			T_Panel.Visible = true;

			// Stored last: an int argument converts directly, and an enum converts through its
			// underlying value.
			Wizard_Status = (Wizard_States)Conversions.ToInteger(Wizard_State);
		}

		private void Import_Task_Form_Load(System.Object sender, System.EventArgs e)
		{
			Set_Wizard_State(Wizard_States.Welcome);

			// Setting Position and disabling mainform if any
			if (SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
			{
				// Places the wizard 30 pixels below the main form's top-left corner and disables
				// the main form while the wizard is open; FormClosed re-enables it.
				this.Top = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Top + 30;
				this.Left = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Left;
				SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = false;
			}

			Progress_Label.Visible = false;
			ProgressBar.Visible = false;

			// Starts from an empty staging folder: leftovers from an earlier run are deleted
			// permanently, and a failure is shown but does not stop the load.
			if (Module1.FileOrDirExists(The_Local_Path))
			{
				try
				{
					SysaTec.My.MyProject.Computer.FileSystem.DeleteDirectory(The_Local_Path, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently);
				}
				catch (Exception ex)
				{
					Interaction.MsgBox(ex.Message, MsgBoxStyle.Critical);
				}
			}

			// Created again whether or not the deletion succeeded.
			Directory.CreateDirectory(The_Local_Path + @"\");
		}

		private void Cancel_Button_Click(System.Object sender, System.EventArgs e)
		{
			// Closing raises FormClosed, which does the cleanup.
			Close();
		}

		private void Export_Task_Form_FormClosed(System.Object sender, System.Windows.Forms.FormClosedEventArgs e)
		{
			// Wizard is closed
			// Enabling mainform
			SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = true;
			// Staging files are removed on every close, including after a successful upload.
			if (Module1.FileOrDirExists(The_Local_Path))
			{
				try
				{
					SysaTec.My.MyProject.Computer.FileSystem.DeleteDirectory(The_Local_Path, UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently);
				}
				catch (Exception ex)
				{
					Interaction.MsgBox(ex.Message, MsgBoxStyle.Critical);
				}
			}
			// Called last, after the main form is re-enabled and staging is cleaned up.
			Module1.Load_ALL();
		}
	}
}
