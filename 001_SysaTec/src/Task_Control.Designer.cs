using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace SysaTec
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Task_Control : UserControl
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

        internal Label Task_Name_Label;
        internal TextBox Task_Name_TextBox;
        internal Label Description_Label;
        internal TextBox Description_TextBox;
        internal Label Status_Label;
        internal ComboBox Status_ComboBox;
        internal Label Max_Concurrent_Label;
        internal NumericUpDown Max_Concurrent_NumericUpDown;
        internal CheckBox Local_Copy_CheckBox;
        internal CheckBox Keep_Local_Copy_CheckBox;
        internal Button Item_Add_Button;
        internal Button Item_Edit_Button;
        internal Button Item_Delete_Button;
        internal Button Item_Explore_Button;
        internal ListView Task_Items_ListView;
        internal Button Task_eMail_Button;
        internal Button Task_User_Exp_Button;
        internal Button Task_Windows_Button;
        internal Button Save_Button;
        internal Button Close_Button;
        internal Label Info_Label;

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Task_Name_Label = new Label();
            Task_Name_TextBox = new TextBox();
            Description_Label = new Label();
            Description_TextBox = new TextBox();
            Status_Label = new Label();
            Status_ComboBox = new ComboBox();
            Max_Concurrent_Label = new Label();
            Max_Concurrent_NumericUpDown = new NumericUpDown();
            Local_Copy_CheckBox = new CheckBox();
            Keep_Local_Copy_CheckBox = new CheckBox();
            Item_Add_Button = new Button();
            Item_Edit_Button = new Button();
            Item_Delete_Button = new Button();
            Item_Explore_Button = new Button();
            Task_Items_ListView = new ListView();
            Task_eMail_Button = new Button();
            Task_User_Exp_Button = new Button();
            Task_Windows_Button = new Button();
            Save_Button = new Button();
            Close_Button = new Button();
            Info_Label = new Label();
            ((System.ComponentModel.ISupportInitialize)Max_Concurrent_NumericUpDown).BeginInit();
            SuspendLayout();
            // 
            // Task_Name_Label, Task_Name_TextBox
            // 
            Task_Name_Label.Location = new Point(8, 11);
            Task_Name_Label.Size = new Size(100, 17);
            Task_Name_Label.Text = "Task Name";
            Task_Name_TextBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Task_Name_TextBox.Location = new Point(110, 8);
            Task_Name_TextBox.Name = "Task_Name_TextBox";
            Task_Name_TextBox.Size = new Size(262, 20);
            Task_Name_TextBox.TabIndex = 0;
            Task_Name_TextBox.TextChanged += Task_Value_Changed;
            // 
            // Description_Label, Description_TextBox
            // 
            Description_Label.Location = new Point(8, 37);
            Description_Label.Size = new Size(100, 17);
            Description_Label.Text = "Description";
            Description_TextBox.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Description_TextBox.Location = new Point(110, 34);
            Description_TextBox.Name = "Description_TextBox";
            Description_TextBox.Size = new Size(262, 20);
            Description_TextBox.TabIndex = 1;
            Description_TextBox.TextChanged += Task_Value_Changed;
            // 
            // Status_Label, Status_ComboBox
            // 
            Status_Label.Location = new Point(8, 63);
            Status_Label.Size = new Size(100, 17);
            Status_Label.Text = "Status";
            Status_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            Status_ComboBox.Items.AddRange(new object[] { "Enabled", "Disabled" });
            Status_ComboBox.Location = new Point(110, 60);
            Status_ComboBox.Name = "Status_ComboBox";
            Status_ComboBox.Size = new Size(100, 21);
            Status_ComboBox.TabIndex = 2;
            Status_ComboBox.SelectedIndexChanged += Task_Value_Changed;
            // 
            // Max_Concurrent_Label, Max_Concurrent_NumericUpDown
            // 
            Max_Concurrent_Label.Location = new Point(220, 63);
            Max_Concurrent_Label.Size = new Size(95, 17);
            Max_Concurrent_Label.Text = "Max concurrent";
            Max_Concurrent_NumericUpDown.Location = new Point(318, 60);
            Max_Concurrent_NumericUpDown.Maximum = new decimal(100000);
            Max_Concurrent_NumericUpDown.Name = "Max_Concurrent_NumericUpDown";
            Max_Concurrent_NumericUpDown.Size = new Size(55, 20);
            Max_Concurrent_NumericUpDown.TabIndex = 3;
            Max_Concurrent_NumericUpDown.ValueChanged += Task_Value_Changed;
            // 
            // Local_Copy_CheckBox, Keep_Local_Copy_CheckBox
            // 
            Local_Copy_CheckBox.Location = new Point(110, 86);
            Local_Copy_CheckBox.Name = "Local_Copy_CheckBox";
            Local_Copy_CheckBox.Size = new Size(262, 20);
            Local_Copy_CheckBox.TabIndex = 4;
            Local_Copy_CheckBox.Text = "Copy the task to the client before it runs";
            Local_Copy_CheckBox.CheckedChanged += Task_Value_Changed;
            Keep_Local_Copy_CheckBox.Location = new Point(110, 108);
            Keep_Local_Copy_CheckBox.Name = "Keep_Local_Copy_CheckBox";
            Keep_Local_Copy_CheckBox.Size = new Size(262, 20);
            Keep_Local_Copy_CheckBox.TabIndex = 5;
            Keep_Local_Copy_CheckBox.Text = "Keep the local copy afterwards";
            Keep_Local_Copy_CheckBox.CheckedChanged += Task_Value_Changed;
            // 
            // Item buttons
            // 
            Item_Add_Button.Image = My.Resources.Resources.Add_Transparant;
            Item_Add_Button.ImageAlign = ContentAlignment.MiddleLeft;
            Item_Add_Button.Location = new Point(8, 136);
            Item_Add_Button.Name = "Item_Add_Button";
            Item_Add_Button.Size = new Size(85, 24);
            Item_Add_Button.TabIndex = 6;
            Item_Add_Button.Text = "Add Item";
            Item_Add_Button.Click += Item_Add_Button_Click;
            Item_Edit_Button.Image = My.Resources.Resources.Tools;
            Item_Edit_Button.ImageAlign = ContentAlignment.MiddleLeft;
            Item_Edit_Button.Location = new Point(97, 136);
            Item_Edit_Button.Name = "Item_Edit_Button";
            Item_Edit_Button.Size = new Size(85, 24);
            Item_Edit_Button.TabIndex = 7;
            Item_Edit_Button.Text = "Edit Item";
            Item_Edit_Button.Click += Item_Edit_Button_Click;
            Item_Delete_Button.Image = My.Resources.Resources.Delete_Transparant;
            Item_Delete_Button.ImageAlign = ContentAlignment.MiddleLeft;
            Item_Delete_Button.Location = new Point(186, 136);
            Item_Delete_Button.Name = "Item_Delete_Button";
            Item_Delete_Button.Size = new Size(85, 24);
            Item_Delete_Button.TabIndex = 8;
            Item_Delete_Button.Text = "Delete Item";
            Item_Delete_Button.Click += Item_Delete_Button_Click;
            Item_Explore_Button.Image = My.Resources.Resources.folder;
            Item_Explore_Button.ImageAlign = ContentAlignment.MiddleLeft;
            Item_Explore_Button.Location = new Point(275, 136);
            Item_Explore_Button.Name = "Item_Explore_Button";
            Item_Explore_Button.Size = new Size(98, 24);
            Item_Explore_Button.TabIndex = 9;
            Item_Explore_Button.Text = "Open Folder";
            Item_Explore_Button.Click += Item_Explore_Button_Click;
            // 
            // Task_Items_ListView
            // 
            Task_Items_ListView.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            Task_Items_ListView.Columns.Add("Task Item", 130);
            Task_Items_ListView.Columns.Add("Type", 110);
            Task_Items_ListView.Columns.Add("Description", 170);
            Task_Items_ListView.FullRowSelect = true;
            Task_Items_ListView.HideSelection = false;
            Task_Items_ListView.Location = new Point(8, 166);
            Task_Items_ListView.MultiSelect = false;
            Task_Items_ListView.Name = "Task_Items_ListView";
            Task_Items_ListView.Size = new Size(364, 225);
            Task_Items_ListView.TabIndex = 10;
            Task_Items_ListView.View = View.Details;
            Task_Items_ListView.SelectedIndexChanged += Task_Items_ListView_SelectedIndexChanged;
            Task_Items_ListView.DoubleClick += Item_Edit_Button_Click;
            // 
            // Task preference buttons
            // 
            Task_eMail_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Task_eMail_Button.Location = new Point(8, 397);
            Task_eMail_Button.Name = "Task_eMail_Button";
            Task_eMail_Button.Size = new Size(60, 24);
            Task_eMail_Button.TabIndex = 11;
            Task_eMail_Button.Text = "eMail...";
            Task_eMail_Button.Click += Task_eMail_Button_Click;
            Task_User_Exp_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Task_User_Exp_Button.Location = new Point(71, 397);
            Task_User_Exp_Button.Name = "Task_User_Exp_Button";
            Task_User_Exp_Button.Size = new Size(70, 24);
            Task_User_Exp_Button.TabIndex = 12;
            Task_User_Exp_Button.Text = "End User...";
            Task_User_Exp_Button.Click += Task_User_Exp_Button_Click;
            Task_Windows_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Task_Windows_Button.Location = new Point(144, 397);
            Task_Windows_Button.Name = "Task_Windows_Button";
            Task_Windows_Button.Size = new Size(68, 24);
            Task_Windows_Button.TabIndex = 12;
            Task_Windows_Button.Text = "Windows...";
            Task_Windows_Button.Click += Task_Windows_Button_Click;
            // 
            // Save_Button, Close_Button
            // 
            Save_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Save_Button.Location = new Point(216, 397);
            Save_Button.Name = "Save_Button";
            Save_Button.Size = new Size(75, 24);
            Save_Button.TabIndex = 13;
            Save_Button.Text = "Save";
            Save_Button.Click += Save_Button_Click;
            Close_Button.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Close_Button.Location = new Point(297, 397);
            Close_Button.Name = "Close_Button";
            Close_Button.Size = new Size(75, 24);
            Close_Button.TabIndex = 14;
            Close_Button.Text = "Close";
            Close_Button.Click += Close_Button_Click;
            // 
            // Info_Label
            // 
            Info_Label.Anchor = AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            Info_Label.Location = new Point(8, 427);
            Info_Label.Name = "Info_Label";
            Info_Label.Size = new Size(364, 17);
            // 
            // Task_Control
            // 
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            Controls.AddRange(new Control[] { Task_Name_Label, Task_Name_TextBox, Description_Label, Description_TextBox, Status_Label, Status_ComboBox, Max_Concurrent_Label, Max_Concurrent_NumericUpDown, Local_Copy_CheckBox, Keep_Local_Copy_CheckBox, Item_Add_Button, Item_Edit_Button, Item_Delete_Button, Item_Explore_Button, Task_Items_ListView, Task_eMail_Button, Task_User_Exp_Button, Task_Windows_Button, Save_Button, Close_Button, Info_Label });
            Name = "Task_Control";
            Size = new Size(380, 450);
            ((System.ComponentModel.ISupportInitialize)Max_Concurrent_NumericUpDown).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
