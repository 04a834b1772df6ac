using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace SysaTec
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Task_Details_Form : Form
    {
        // Form overrides dispose to clean up the component list.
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

        internal Label Header_Label;
        internal Label Item_Name_Label;
        internal TextBox Item_Name_TextBox;
        internal Label Type_Label;
        internal ComboBox Type_ComboBox;
        internal Label Action_Label;
        internal TextBox Action_TextBox;
        internal Label Options_Label;
        internal TextBox Options_TextBox;
        internal Label Description_Label;
        internal TextBox Description_TextBox;
        internal Label Msi_Label;
        internal ComboBox Msi_ComboBox;
        internal Label Error_Label;
        internal ComboBox Error_ComboBox;
        internal CheckBox NewProfile_CheckBox;
        internal Button Item_eMail_Button;
        internal Button Item_User_Exp_Button;
        internal Button Item_Windows_Button;
        internal Button OK_Button;
        internal Button Cancel_Button;

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            Header_Label = new Label();
            Item_Name_Label = new Label();
            Item_Name_TextBox = new TextBox();
            Type_Label = new Label();
            Type_ComboBox = new ComboBox();
            Action_Label = new Label();
            Action_TextBox = new TextBox();
            Options_Label = new Label();
            Options_TextBox = new TextBox();
            Description_Label = new Label();
            Description_TextBox = new TextBox();
            Msi_Label = new Label();
            Msi_ComboBox = new ComboBox();
            Error_Label = new Label();
            Error_ComboBox = new ComboBox();
            NewProfile_CheckBox = new CheckBox();
            Item_eMail_Button = new Button();
            Item_User_Exp_Button = new Button();
            Item_Windows_Button = new Button();
            OK_Button = new Button();
            Cancel_Button = new Button();
            SuspendLayout();
            // 
            // Header_Label
            // 
            Header_Label.BackColor = SystemColors.GradientActiveCaption;
            Header_Label.Location = new Point(12, 4);
            Header_Label.Name = "Header_Label";
            Header_Label.Size = new Size(440, 22);
            Header_Label.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // Fields: a label at x 12, the field at x 150, one row each 28 px
            // 
            Item_Name_Label.Location = new Point(12, 39);
            Item_Name_Label.Size = new Size(135, 17);
            Item_Name_Label.Text = "Task Item Name";
            Item_Name_TextBox.Location = new Point(150, 36);
            Item_Name_TextBox.Name = "Item_Name_TextBox";
            Item_Name_TextBox.Size = new Size(302, 20);
            Item_Name_TextBox.TabIndex = 0;
            Type_Label.Location = new Point(12, 67);
            Type_Label.Size = new Size(135, 17);
            Type_Label.Text = "Type";
            Type_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            Type_ComboBox.Items.AddRange(new object[] { "Any", "Command", "PowerShell Script", "Registry Script", "VB Script", "Windows Installer", "Windows Update Stand Alone" });
            Type_ComboBox.Location = new Point(150, 64);
            Type_ComboBox.Name = "Type_ComboBox";
            Type_ComboBox.Size = new Size(200, 21);
            Type_ComboBox.TabIndex = 1;
            Type_ComboBox.SelectedIndexChanged += Type_ComboBox_SelectedIndexChanged;
            Action_Label.Location = new Point(12, 95);
            Action_Label.Size = new Size(135, 17);
            Action_Label.Text = "Command / File";
            Action_TextBox.Location = new Point(150, 92);
            Action_TextBox.Name = "Action_TextBox";
            Action_TextBox.Size = new Size(302, 20);
            Action_TextBox.TabIndex = 2;
            Options_Label.Location = new Point(12, 123);
            Options_Label.Size = new Size(135, 17);
            Options_Label.Text = "Command line options";
            Options_TextBox.Location = new Point(150, 120);
            Options_TextBox.Name = "Options_TextBox";
            Options_TextBox.Size = new Size(302, 20);
            Options_TextBox.TabIndex = 3;
            Description_Label.Location = new Point(12, 151);
            Description_Label.Size = new Size(135, 17);
            Description_Label.Text = "Description";
            Description_TextBox.Location = new Point(150, 148);
            Description_TextBox.Name = "Description_TextBox";
            Description_TextBox.Size = new Size(302, 20);
            Description_TextBox.TabIndex = 4;
            Msi_Label.Location = new Point(12, 179);
            Msi_Label.Size = new Size(135, 17);
            Msi_Label.Text = "Windows Installer action";
            Msi_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            Msi_ComboBox.Items.AddRange(new object[] { Module1.MSI_Option_Install, Module1.MSI_Options_Repair, Module1.MSI_Options_Uninstall });
            Msi_ComboBox.Location = new Point(150, 176);
            Msi_ComboBox.Name = "Msi_ComboBox";
            Msi_ComboBox.Size = new Size(120, 21);
            Msi_ComboBox.TabIndex = 5;
            Error_Label.Location = new Point(12, 207);
            Error_Label.Size = new Size(135, 17);
            Error_Label.Text = "Exit codes counted as OK";
            Error_ComboBox.Items.AddRange(new object[] { Module1.Error_Options_Check_Values, "ANY" });
            Error_ComboBox.Location = new Point(150, 204);
            Error_ComboBox.Name = "Error_ComboBox";
            Error_ComboBox.Size = new Size(200, 21);
            Error_ComboBox.TabIndex = 6;
            NewProfile_CheckBox.Location = new Point(150, 232);
            NewProfile_CheckBox.Name = "NewProfile_CheckBox";
            NewProfile_CheckBox.Size = new Size(302, 20);
            NewProfile_CheckBox.TabIndex = 7;
            NewProfile_CheckBox.Text = "Run again for new user profiles";
            // 
            // Buttons
            // 
            Item_eMail_Button.Location = new Point(12, 266);
            Item_eMail_Button.Name = "Item_eMail_Button";
            Item_eMail_Button.Size = new Size(70, 24);
            Item_eMail_Button.TabIndex = 8;
            Item_eMail_Button.Text = "eMail...";
            Item_eMail_Button.Click += Item_eMail_Button_Click;
            Item_User_Exp_Button.Location = new Point(86, 266);
            Item_User_Exp_Button.Name = "Item_User_Exp_Button";
            Item_User_Exp_Button.Size = new Size(110, 24);
            Item_User_Exp_Button.TabIndex = 9;
            Item_User_Exp_Button.Text = "User Experience...";
            Item_User_Exp_Button.Click += Item_User_Exp_Button_Click;
            Item_Windows_Button.Location = new Point(200, 266);
            Item_Windows_Button.Name = "Item_Windows_Button";
            Item_Windows_Button.Size = new Size(80, 24);
            Item_Windows_Button.TabIndex = 9;
            Item_Windows_Button.Text = "Windows...";
            Item_Windows_Button.Click += Item_Windows_Button_Click;
            OK_Button.Location = new Point(296, 266);
            OK_Button.Name = "OK_Button";
            OK_Button.Size = new Size(75, 24);
            OK_Button.TabIndex = 10;
            OK_Button.Text = "OK";
            OK_Button.Click += OK_Button_Click;
            Cancel_Button.DialogResult = DialogResult.Cancel;
            Cancel_Button.Location = new Point(377, 266);
            Cancel_Button.Name = "Cancel_Button";
            Cancel_Button.Size = new Size(75, 24);
            Cancel_Button.TabIndex = 11;
            Cancel_Button.Text = "Cancel";
            Cancel_Button.Click += Cancel_Button_Click;
            // 
            // Task_Details_Form
            // 
            AcceptButton = OK_Button;
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = Cancel_Button;
            ClientSize = new Size(464, 302);
            Controls.AddRange(new Control[] { Header_Label, Item_Name_Label, Item_Name_TextBox, Type_Label, Type_ComboBox, Action_Label, Action_TextBox, Options_Label, Options_TextBox, Description_Label, Description_TextBox, Msi_Label, Msi_ComboBox, Error_Label, Error_ComboBox, NewProfile_CheckBox, Item_eMail_Button, Item_User_Exp_Button, Item_Windows_Button, OK_Button, Cancel_Button });
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "Task_Details_Form";
            StartPosition = FormStartPosition.CenterParent;
            Text = "SOLMEREN-Deploy    Task Item";
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
