using System;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class LDAP_Control : System.Windows.Forms.UserControl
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

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(LDAP_Control));
            GroupBox3 = new GroupBox();
            Label3 = new Label();
            LDAP_Users_TextBox = new TextBox();
            LDAP_Users_TextBox.TextChanged += new EventHandler(LDAP_Users_TextBox_TextChanged);
            Label2 = new Label();
            LDAP_Groups_TextBox = new TextBox();
            LDAP_Groups_TextBox.TextChanged += new EventHandler(LDAP_Groups_TextBox_TextChanged);
            Label10 = new Label();
            Label1 = new Label();
            Label6 = new Label();
            LDAP_Computers_TextBox = new TextBox();
            LDAP_Computers_TextBox.TextChanged += new EventHandler(LDAP_Computers_TextBox_TextChanged);
            LDAP_OU_TextBox = new TextBox();
            LDAP_OU_TextBox.TextChanged += new EventHandler(LDAP_OU_TextBox_TextChanged);
            Apply_Button = new Button();
            Apply_Button.Click += new EventHandler(Apply_Button_Click);
            Status_Label = new Label();
            GroupBox3.SuspendLayout();
            SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.Controls.Add(Label3);
            GroupBox3.Controls.Add(LDAP_Users_TextBox);
            GroupBox3.Controls.Add(Label2);
            GroupBox3.Controls.Add(LDAP_Groups_TextBox);
            GroupBox3.Controls.Add(Label10);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(Label6);
            GroupBox3.Controls.Add(LDAP_Computers_TextBox);
            GroupBox3.Controls.Add(LDAP_OU_TextBox);
            GroupBox3.Location = new System.Drawing.Point(0, 0);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new System.Drawing.Size(550, 280);
            GroupBox3.TabIndex = 56;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "LDAP - Search roots";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new System.Drawing.Point(13, 33);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(511, 91);
            Label3.TabIndex = 74;
            Label3.Text = resources.GetString("Label3.Text");
            Label3.Click += new EventHandler(Label3_Click);
            // 
            // LDAP_Users_TextBox
            // 
            LDAP_Users_TextBox.Location = new System.Drawing.Point(96, 195);
            LDAP_Users_TextBox.Name = "LDAP_Users_TextBox";
            LDAP_Users_TextBox.Size = new System.Drawing.Size(435, 20);
            LDAP_Users_TextBox.TabIndex = 1;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(6, 198);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(40, 13);
            Label2.TabIndex = 73;
            Label2.Text = "Users :";
            // 
            // LDAP_Groups_TextBox
            // 
            LDAP_Groups_TextBox.Location = new System.Drawing.Point(96, 221);
            LDAP_Groups_TextBox.Name = "LDAP_Groups_TextBox";
            LDAP_Groups_TextBox.Size = new System.Drawing.Size(435, 20);
            LDAP_Groups_TextBox.TabIndex = 2;
            // 
            // Label10
            // 
            Label10.AutoSize = true;
            Label10.Location = new System.Drawing.Point(6, 250);
            Label10.Name = "Label10";
            Label10.Size = new System.Drawing.Size(54, 13);
            Label10.TabIndex = 52;
            Label10.Text = "AD OU\'s :";
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(6, 224);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(62, 13);
            Label1.TabIndex = 71;
            Label1.Text = "AD Groups:";
            // 
            // Label6
            // 
            Label6.AutoSize = true;
            Label6.Location = new System.Drawing.Point(6, 172);
            Label6.Name = "Label6";
            Label6.Size = new System.Drawing.Size(63, 13);
            Label6.TabIndex = 53;
            Label6.Text = "Computers :";
            // 
            // LDAP_Computers_TextBox
            // 
            LDAP_Computers_TextBox.Location = new System.Drawing.Point(96, 169);
            LDAP_Computers_TextBox.Name = "LDAP_Computers_TextBox";
            LDAP_Computers_TextBox.Size = new System.Drawing.Size(435, 20);
            LDAP_Computers_TextBox.TabIndex = 0;
            // 
            // LDAP_OU_TextBox
            // 
            LDAP_OU_TextBox.Location = new System.Drawing.Point(96, 247);
            LDAP_OU_TextBox.Name = "LDAP_OU_TextBox";
            LDAP_OU_TextBox.Size = new System.Drawing.Size(435, 20);
            LDAP_OU_TextBox.TabIndex = 3;
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new System.Drawing.Point(476, 286);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new System.Drawing.Size(75, 23);
            Apply_Button.TabIndex = 140;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new System.Drawing.Point(6, 291);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 141;
            Status_Label.Text = "STATUS LABEL";
            // 
            // LDAP_Control
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox3);
            Location = new System.Drawing.Point(30, 30);
            Margin = new Padding(0);
            Name = "LDAP_Control";
            Size = new System.Drawing.Size(554, 312);
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            ResumeLayout(false);
            PerformLayout();

        }

        internal virtual GroupBox GroupBox3 { get; set; }
        internal virtual TextBox LDAP_Computers_TextBox { get; set; }
        internal virtual Label Label6 { get; set; }
        internal virtual TextBox LDAP_Groups_TextBox { get; set; }
        internal virtual Label Label1 { get; set; }
        internal virtual TextBox LDAP_Users_TextBox { get; set; }
        internal virtual Label Label2 { get; set; }
        internal virtual Label Label10 { get; set; }
        internal virtual TextBox LDAP_OU_TextBox { get; set; }
        internal virtual Button Apply_Button { get; set; }
        internal virtual Label Status_Label { get; set; }
        internal virtual Label Label3 { get; set; }
    }
}
