using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;

namespace SysaTec
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class Redeploy_Dialog : Form
	{

		[DebuggerNonUserCode()]
		public Redeploy_Dialog()
		{
			// These handlers are hooked before InitializeComponent, so they are attached before
			// any event can fire.
			Load += new EventHandler(Redeploy_Dialog_Load);
			Shown += new EventHandler(Assign_Direct_Form_Shown);
			InitializeComponent();
		}

		//Form overrides dispose to clean up the component list.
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

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Redeploy_Dialog));
			Cancel_Button = new Button();
			Current_Item_Button = new Button();
			Label1 = new Label();
			Whole_Task_Button = new Button();
			Current_And_Subsequent_Button = new Button();
			SuspendLayout();
			// 
			// Cancel_Button
			// 
			Cancel_Button.Anchor = AnchorStyles.None;
			Cancel_Button.DialogResult = DialogResult.Cancel;
			Cancel_Button.Location = new Point(317, 110);
			Cancel_Button.Name = "Cancel_Button";
			Cancel_Button.Size = new Size(97, 35);
			Cancel_Button.TabIndex = 0;
			Cancel_Button.Text = "Cancel";
			// 
			// Current_Item_Button
			// 
			Current_Item_Button.Location = new Point(111, 110);
			Current_Item_Button.Name = "Current_Item_Button";
			Current_Item_Button.Size = new Size(97, 35);
			Current_Item_Button.TabIndex = 2;
			Current_Item_Button.Text = "Current Item";
			Current_Item_Button.UseVisualStyleBackColor = true;
			// 
			// Label1
			// 
			Label1.AutoSize = true;
			Label1.Location = new Point(5, 18);
			Label1.Name = "Label1";
			Label1.Size = new Size(325, 78);
			Label1.TabIndex = 2;
			Label1.Text = resources.GetString("Label1.Text");
			// 
			// Whole_Task_Button
			// 
			Whole_Task_Button.Location = new Point(8, 110);
			Whole_Task_Button.Name = "Whole_Task_Button";
			Whole_Task_Button.Size = new Size(97, 35);
			Whole_Task_Button.TabIndex = 1;
			Whole_Task_Button.Text = "Whole task";
			Whole_Task_Button.UseVisualStyleBackColor = true;
			// 
			// Current_And_Subsequent_Button
			// 
			Current_And_Subsequent_Button.Location = new Point(215, 110);
			Current_And_Subsequent_Button.Name = "Current_And_Subsequent_Button";
			Current_And_Subsequent_Button.Size = new Size(96, 35);
			Current_And_Subsequent_Button.TabIndex = 3;
			Current_And_Subsequent_Button.Text = "Current and\r\nSubsequent";
			Current_And_Subsequent_Button.UseVisualStyleBackColor = true;
			// 
			// Redeploy_Dialog
			// 
			AutoScaleDimensions = new SizeF(6f, 13f);
			AutoScaleMode = AutoScaleMode.Font;
			CancelButton = Cancel_Button;
			ClientSize = new Size(420, 155);
			Controls.Add(Current_And_Subsequent_Button);
			Controls.Add(Whole_Task_Button);
			Controls.Add(Cancel_Button);
			Controls.Add(Label1);
			Controls.Add(Current_Item_Button);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			Icon = (Icon)resources.GetObject("$this.Icon");
			MaximizeBox = false;
			MinimizeBox = false;
			Name = "Redeploy_Dialog";
			ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterParent;
			Text = "SOLMEREN-Deploy    Redeploy Task or Task item(s)";
			ResumeLayout(false);
			PerformLayout();
		}

		private Button _Cancel_Button;

		internal virtual Button Cancel_Button
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Cancel_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Assigning the button in InitializeComponent is what hooks its Click handler. The
				// old control is unhooked first, so a replaced button never fires the handler
				// twice.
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

		private Button _Current_Item_Button;

		internal virtual Button Current_Item_Button
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Current_Item_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value_Click = Current_Item_Button_Click;
				if (_Current_Item_Button != null)
				{
					_Current_Item_Button.Click -= value_Click;
				}
				_Current_Item_Button = value;
				if (_Current_Item_Button != null)
				{
					_Current_Item_Button.Click += value_Click;
				}
			}
		}

		private Label _Label1;

		internal virtual Label Label1
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Label1;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label1 = value;
			}
		}

		private Button _Whole_Task_Button;

		internal virtual Button Whole_Task_Button
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Whole_Task_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value_Click = Whole_Task_Button_Click;
				if (_Whole_Task_Button != null)
				{
					_Whole_Task_Button.Click -= value_Click;
				}
				_Whole_Task_Button = value;
				if (_Whole_Task_Button != null)
				{
					_Whole_Task_Button.Click += value_Click;
				}
			}
		}

		private Button _Current_And_Subsequent_Button;

		internal virtual Button Current_And_Subsequent_Button
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			get
			{
				return _Current_And_Subsequent_Button;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler value_Click = Current_And_Subsequent_Button_Click;
				if (_Current_And_Subsequent_Button != null)
				{
					_Current_And_Subsequent_Button.Click -= value_Click;
				}
				_Current_And_Subsequent_Button = value;
				if (_Current_And_Subsequent_Button != null)
				{
					_Current_And_Subsequent_Button.Click += value_Click;
				}
			}
		}

		public ListView The_TaskItems_ListView;


		public string The_Task;

		private void Cancel_Button_Click(System.Object sender, EventArgs e)
		{
			// 
			// This Sub is the event handler for the CancelButton
			//
			DialogResult = System.Windows.Forms.DialogResult.Cancel;
			// Escape also lands here, because this button is the form's CancelButton. The flag is
			// reset so a later run of Redeploy does nothing.
			Module1.Flag_Redeploy_Type = "Undefined";
			Close();
		}

		private void Redeploy_Whole_Task(string Task_Name, string Task_SubItem)
		{
			double Max_Value_Ever_Valuable = 0.0;
			double Max_Value_From_Ini_File = 0.0;
			double Max_Value_From_Task_Items = 0.0;
			string The_Ini_File_To_Use;
			// 
			// First find out where the Task ini file resides
			//
			if (Module1.Flag_System_Task)
			{
				The_Ini_File_To_Use = Module1.System_Ini;
			}
			else
			{
				The_Ini_File_To_Use = Module1.User_Ini;
			}
			//
			// Lets see what it says in the Max_Value_Ever keys
			//
			Max_Value_From_Ini_File = Conversions.ToDouble(Module1.Get_Ini(Task_Name, "Max_Value_Ever", Conversions.ToString(0), The_Ini_File_To_Use));
			//
			//
			// Lets see what its in the Task_Array Sort by Task SubItem index
			//
			if (The_TaskItems_ListView.Items.Count > 0)
			{
				// The list is expected to be sorted ascending on column 3, so the last row's
				// priority is taken as the highest in use. With an empty list this stays 0 and
				// only the ini value counts.
				Max_Value_From_Task_Items = Conversions.ToDouble(The_TaskItems_ListView.Items[The_TaskItems_ListView.Items.Count - 1].SubItems[3].Text);
			}
			//
			// *************************************
			// ***  NOW Deploy Whole Task Again  ***
			// *************************************
			//
			// Now see which value is the biggest Ini file Or Task_Array
			// To know what ValueEver number to use from that
			// The Value ever number must be higher than any other ever numbers
			//
			if (Max_Value_From_Task_Items > Max_Value_From_Ini_File)
			{
				Max_Value_Ever_Valuable = Max_Value_From_Task_Items;
			}
			else
			{
				Max_Value_Ever_Valuable = Max_Value_From_Ini_File;
			}
			//
			// Get Next ValueEver number to use
			//
			Max_Value_Ever_Valuable = Max_Value_Ever_Valuable + 1;
			//
			// Set the new Priority numbers in the_Task_Array
			//
			int loopTo = The_TaskItems_ListView.Items.Count - 1;
			for (int n = 0; n <= loopTo; n++)
				The_TaskItems_ListView.Items[n].SubItems[3].Text = Conversions.ToString(Max_Value_Ever_Valuable + n);
			//
			// Sort The list on priority with 1-10 on top
			//
			ListViewColumnSorter lvwColumnSorter = new ListViewColumnSorter(); // Create an instance of a ListView column sorter and assign it
			// The next redeploy reads the last row as the highest priority, so this sort on column
			// 3, ascending, must stay in place after any renumbering.
			lvwColumnSorter.SortColumn = 3;
			// to the ListView
			lvwColumnSorter.Order = SortOrder.Ascending;
			// Assign the Column Sorter to the ListView
			// Lets Sort on Priority column
			The_TaskItems_ListView.ListViewItemSorter = lvwColumnSorter;
			//Perform the sort with these new sort options.
			The_TaskItems_ListView.Sort();
		}

		private void Redeploy_Task_Item(string Task_Name, string Task_SubItem)
		{
			double Max_Value_Ever_Valuable = 0.0;
			double Max_Value_From_Ini_File = 0.0;
			double Max_Value_From_Task_Items = 0.0;
			string The_Ini_File_To_Use;
			// 
			// First find out where the Task ini file resides
			//
			if (Module1.Flag_System_Task)
			{
				The_Ini_File_To_Use = Module1.System_Ini;
			}
			else
			{
				The_Ini_File_To_Use = Module1.User_Ini;
			}
			//
			// Lets see what it says in the Max_Value_Ever keys
			//
			Max_Value_From_Ini_File = Conversions.ToDouble(Module1.Get_Ini(Task_Name, "Max_Value_Ever", Conversions.ToString(0), The_Ini_File_To_Use));
			//
			//
			// Lets see what its in the Task_Array Sort by Task SubItem index
			//
			if (The_TaskItems_ListView.Items.Count > 0)
			{
				Max_Value_From_Task_Items = Conversions.ToDouble(The_TaskItems_ListView.Items[The_TaskItems_ListView.Items.Count - 1].SubItems[3].Text);
			}
			//
			// Now see which value is the biggest Ini file Or Task_Array
			// To know what ValueEver number to use from that
			// The Value ever number must be higher than any other ever numbers
			//
			if (Max_Value_From_Task_Items > Max_Value_From_Ini_File)
			{
				Max_Value_Ever_Valuable = Max_Value_From_Task_Items;
			}
			else
			{
				Max_Value_Ever_Valuable = Max_Value_From_Ini_File;
			}
			//
			// Change priority number for this task item to the next ValueEver number
			// 
			The_TaskItems_ListView.FocusedItem.SubItems[3].Text = Conversions.ToString(Max_Value_Ever_Valuable + 1);
			//
			// Sort The list on priority with 1-10 on top
			//
			ListViewColumnSorter lvwColumnSorter = new ListViewColumnSorter(); // Create an instance of a ListView column sorter and assign it
			lvwColumnSorter.SortColumn = 3;
			// to the ListView
			lvwColumnSorter.Order = SortOrder.Ascending;
			// Assign the Column Sorter to the ListView
			// Lets Sort on Priority column
			The_TaskItems_ListView.ListViewItemSorter = lvwColumnSorter;
			//Perform the sort with these new sort options.
			The_TaskItems_ListView.Sort();
		}

		private void Redeploy_Task_Item_And_SubItems(string Task_Name, string Task_SubItem)
		{
			double Max_Value_Ever_Valuable = 0.0;
			double Max_Value_From_Ini_File = 0.0;
			double Max_Value_From_Task_Items = 0.0;
			string The_Ini_File_To_Use;
			// 
			// First find out where the Task ini file resides
			//
			if (Module1.Flag_System_Task)
			{
				The_Ini_File_To_Use = Module1.System_Ini;
			}
			else
			{
				The_Ini_File_To_Use = Module1.User_Ini;
			}
			//
			// Lets see what it says in the Max_Value_Ever keys
			//
			Max_Value_From_Ini_File = Conversions.ToDouble(Module1.Get_Ini(Task_Name, "Max_Value_Ever", Conversions.ToString(0), The_Ini_File_To_Use));
			//
			//
			// Lets see what its in the Task_Array Sort by Task SubItem index
			//
			if (The_TaskItems_ListView.Items.Count > 0)
			{
				Max_Value_From_Task_Items = Conversions.ToDouble(The_TaskItems_ListView.Items[The_TaskItems_ListView.Items.Count - 1].SubItems[3].Text);
			}
			//
			// Now see which value is the biggest Ini file Or Task_Array
			// To know what ValueEver number to use from that
			// The Value ever number must be higher than any other ever numbers
			//
			if (Max_Value_From_Task_Items > Max_Value_From_Ini_File)
			{
				Max_Value_Ever_Valuable = Max_Value_From_Task_Items;
			}
			else
			{
				Max_Value_Ever_Valuable = Max_Value_From_Ini_File;
			}
			//
			// Get Next ValueEver number to use
			//
			Max_Value_Ever_Valuable = Max_Value_Ever_Valuable + 1;
			//
			// Change priority number for seleceted task item and all task items beneath
			// 
			int The_Index_To_Start = The_TaskItems_ListView.FocusedItem.Index;
			//
			// Lets make Schedule_value number unique by incrementing it
			// with the old total
			// Set the new Priority numbers in the_Task_Array
			//
			int loopTo = The_TaskItems_ListView.Items.Count - 1;
			// Numbering adds the row index, not the offset from the start row. With a base of 13
			// and the focused row at index 2, rows 2, 3 and 4 get 15, 16 and 17, which is still
			// above every earlier number.
			for (int n = The_Index_To_Start; n <= loopTo; n++)
				The_TaskItems_ListView.Items[n].SubItems[3].Text = Conversions.ToString(Max_Value_Ever_Valuable + n);
			//
			// Sort The list on priority with 1-10 on top
			//
			ListViewColumnSorter lvwColumnSorter = new ListViewColumnSorter(); // Create an instance of a ListView column sorter and assign it
			lvwColumnSorter.SortColumn = 3;
			// to the ListView
			lvwColumnSorter.Order = SortOrder.Ascending;
			// Assign the Column Sorter to the ListView
			// Lets Sort on Priority column
			The_TaskItems_ListView.ListViewItemSorter = lvwColumnSorter;
			//Perform the sort with these new sort options.
			The_TaskItems_ListView.Sort();
		}

		private void Redeploy(string Task_Name, string Task_SubItem)
		{
			// The comparison ignores case, so "Undefined" and "undefined" both match no branch and
			// nothing is renumbered.
			if (Operators.CompareString(Module1.Flag_Redeploy_Type, "Whole Task", true) == 0)
			{
				Redeploy_Whole_Task(Task_Name, Task_SubItem);
			}
			else if (Operators.CompareString(Module1.Flag_Redeploy_Type, "Current Task Item", true) == 0)
			{
				Redeploy_Task_Item(Task_Name, Task_SubItem);
			}
			else if (Operators.CompareString(Module1.Flag_Redeploy_Type, "Current And Subsequent", true) == 0)
			{
				Redeploy_Task_Item_And_SubItems(Task_Name, Task_SubItem);
			}

		}
		private void Whole_Task_Button_Click(object sender, EventArgs e)
		{
			Module1.Flag_Redeploy_Type = "Whole Task";
			// FocusedItem may be unset, since the whole-task path does not use the row. The caller
			// must fill The_TaskItems_ListView and The_Task before showing the dialog.
			Redeploy(The_Task, The_TaskItems_ListView.FocusedItem == null ? "" : The_TaskItems_ListView.FocusedItem.SubItems[6].Text);
			Interaction.MsgBox("Task: " + The_Task + "\r\r This task is beeing deployed again\r" + "Deployment will target all assigned computers or users", MsgBoxStyle.Information, "SOLMEREN-Deploy" + "   Task Redeployment");
			Close();
		}

		private void Current_Item_Button_Click(object sender, EventArgs e)
		{
			Module1.Flag_Redeploy_Type = "Current Task Item";
			Redeploy(The_Task, The_TaskItems_ListView.FocusedItem.SubItems[6].Text);
			Interaction.MsgBox("Task: " + The_Task + "\rTask Item: " + The_TaskItems_ListView.FocusedItem.SubItems[6].Text + "\r\rThis task item is beeing deployed again\r" + "Deployment will target all assigned computers or users", MsgBoxStyle.Information, "SOLMEREN-Deploy" + "   Task Redeployment");
			Close();
		}

		private void Current_And_Subsequent_Button_Click(object sender, EventArgs e)
		{
			Module1.Flag_Redeploy_Type = "Current And Subsequent";
			Redeploy(The_Task, The_TaskItems_ListView.FocusedItem.SubItems[6].Text);
			Interaction.MsgBox("Task: " + The_Task + "\rTask Item: " + The_TaskItems_ListView.FocusedItem.SubItems[6].Text + "\r\rThis task item is beeing deployed again\r" + "Also any subsequent task items is beeing deployed again\r" + "Deployment will target all assigned computers or users", MsgBoxStyle.Information, "SOLMEREN-Deploy" + "   Task Redeployment");
			Close();
		}

		private void Redeploy_Dialog_Load(object sender, EventArgs e)
		{
			// Resetting on every load stops a choice from an earlier showing from carrying over.
			Module1.Flag_Redeploy_Type = "undefined";
		}

		private void Assign_Direct_Form_Shown(object sender, EventArgs e)
		{
			// Run on Shown rather than Load, because the window has to be visible before it can be
			// raised and focused.
			BringToFront();
			Focus();
		}
	}
}
