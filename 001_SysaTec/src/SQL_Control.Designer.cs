using System.Windows.Forms;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class SQL_Control : System.Windows.Forms.UserControl
    {
        // UserControl overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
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

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            GroupBox1 = new GroupBox();
            Instance_Label = new Label();
            SQL_Instance_TextBox = new TextBox();
            DB_Label = new Label();
            SQL_DB_TextBox = new TextBox();
            SQL_Authentication_RadioButton = new RadioButton();
            Windows_Authentication_RadioButton = new RadioButton();
            UserName_Label = new Label();
            SQL_UserName_TextBox = new TextBox();
            Password_Label = new Label();
            SQL_Password_TextBox = new TextBox();
            Apply_Button = new Button();
            Status_Label = new Label();
            GroupBox1.SuspendLayout();
            SuspendLayout();
            // 
            // GroupBox1
            // 
            GroupBox1.Controls.AddRange(new Control[] { Instance_Label, SQL_Instance_TextBox, DB_Label, SQL_DB_TextBox, SQL_Authentication_RadioButton,
                Windows_Authentication_RadioButton, UserName_Label, SQL_UserName_TextBox, Password_Label, SQL_Password_TextBox });
            GroupBox1.Location = new System.Drawing.Point(0, 0);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new System.Drawing.Size(550, 190);
            GroupBox1.TabIndex = 0;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "SQL Server database";
            // 
            // Instance_Label, SQL_Instance_TextBox
            // 
            Instance_Label.AutoSize = true;
            Instance_Label.Location = new System.Drawing.Point(6, 28);
            Instance_Label.Name = "Instance_Label";
            Instance_Label.Text = "SQL Instance :";
            SQL_Instance_TextBox.Location = new System.Drawing.Point(120, 25);
            SQL_Instance_TextBox.Name = "SQL_Instance_TextBox";
            SQL_Instance_TextBox.Size = new System.Drawing.Size(410, 20);
            SQL_Instance_TextBox.TabIndex = 0;
            SQL_Instance_TextBox.TextChanged += Data_Changed;
            // 
            // DB_Label, SQL_DB_TextBox
            // 
            DB_Label.AutoSize = true;
            DB_Label.Location = new System.Drawing.Point(6, 54);
            DB_Label.Name = "DB_Label";
            DB_Label.Text = "Database :";
            SQL_DB_TextBox.Location = new System.Drawing.Point(120, 51);
            SQL_DB_TextBox.Name = "SQL_DB_TextBox";
            SQL_DB_TextBox.Size = new System.Drawing.Size(410, 20);
            SQL_DB_TextBox.TabIndex = 1;
            SQL_DB_TextBox.TextChanged += Data_Changed;
            // 
            // SQL_Authentication_RadioButton, Windows_Authentication_RadioButton
            // 
            SQL_Authentication_RadioButton.AutoSize = true;
            SQL_Authentication_RadioButton.Location = new System.Drawing.Point(120, 80);
            SQL_Authentication_RadioButton.Name = "SQL_Authentication_RadioButton";
            SQL_Authentication_RadioButton.TabIndex = 2;
            SQL_Authentication_RadioButton.Text = "SQL authentication";
            SQL_Authentication_RadioButton.CheckedChanged += Authentication_Changed;
            Windows_Authentication_RadioButton.AutoSize = true;
            Windows_Authentication_RadioButton.Location = new System.Drawing.Point(300, 80);
            Windows_Authentication_RadioButton.Name = "Windows_Authentication_RadioButton";
            Windows_Authentication_RadioButton.TabIndex = 3;
            Windows_Authentication_RadioButton.Text = "Windows authentication";
            // 
            // UserName_Label, SQL_UserName_TextBox
            // 
            UserName_Label.AutoSize = true;
            UserName_Label.Location = new System.Drawing.Point(6, 112);
            UserName_Label.Name = "UserName_Label";
            UserName_Label.Text = "User name :";
            SQL_UserName_TextBox.Location = new System.Drawing.Point(120, 109);
            SQL_UserName_TextBox.Name = "SQL_UserName_TextBox";
            SQL_UserName_TextBox.Size = new System.Drawing.Size(410, 20);
            SQL_UserName_TextBox.TabIndex = 4;
            SQL_UserName_TextBox.TextChanged += Data_Changed;
            // 
            // Password_Label, SQL_Password_TextBox
            // 
            Password_Label.AutoSize = true;
            Password_Label.Location = new System.Drawing.Point(6, 138);
            Password_Label.Name = "Password_Label";
            Password_Label.Text = "Password :";
            SQL_Password_TextBox.Location = new System.Drawing.Point(120, 135);
            SQL_Password_TextBox.Name = "SQL_Password_TextBox";
            SQL_Password_TextBox.PasswordChar = '*';
            SQL_Password_TextBox.Size = new System.Drawing.Size(410, 20);
            SQL_Password_TextBox.TabIndex = 5;
            SQL_Password_TextBox.TextChanged += Data_Changed;
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new System.Drawing.Point(476, 196);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new System.Drawing.Size(75, 23);
            Apply_Button.TabIndex = 6;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            Apply_Button.Click += Apply_Button_Click;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new System.Drawing.Point(6, 201);
            Status_Label.Name = "Status_Label";
            Status_Label.Text = "";
            // 
            // SQL_Control
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox1);
            Margin = new Padding(0);
            Name = "SQL_Control";
            Size = new System.Drawing.Size(554, 224);
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual GroupBox GroupBox1 { get; set; }
        internal virtual Label Instance_Label { get; set; }
        internal virtual TextBox SQL_Instance_TextBox { get; set; }
        internal virtual Label DB_Label { get; set; }
        internal virtual TextBox SQL_DB_TextBox { get; set; }
        internal virtual RadioButton SQL_Authentication_RadioButton { get; set; }
        internal virtual RadioButton Windows_Authentication_RadioButton { get; set; }
        internal virtual Label UserName_Label { get; set; }
        internal virtual TextBox SQL_UserName_TextBox { get; set; }
        internal virtual Label Password_Label { get; set; }
        internal virtual TextBox SQL_Password_TextBox { get; set; }
        internal virtual Button Apply_Button { get; set; }
        internal virtual Label Status_Label { get; set; }
    }
}
