using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace SysaTec
{
    [DesignerGenerated()]
    public class SMTP_Control : System.Windows.Forms.UserControl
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
        private IContainer components;

        [AccessedThroughProperty("GroupBox3")]
        private GroupBox _GroupBox3;
        [AccessedThroughProperty("Label4")]
        private Label _Label4;
        [AccessedThroughProperty("SMTP_Logon_CheckBox")]
        private CheckBox _SMTP_Logon_CheckBox;
        [AccessedThroughProperty("SMTP_Password_TextBox")]
        private TextBox _SMTP_Password_TextBox;
        [AccessedThroughProperty("Label2")]
        private Label _Label2;
        [AccessedThroughProperty("SMTP_Username_TextBox")]
        private TextBox _SMTP_Username_TextBox;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        [AccessedThroughProperty("SMTP_Server_TextBox")]
        private TextBox _SMTP_Server_TextBox;
        [AccessedThroughProperty("Label3")]
        private Label _Label3;
        [AccessedThroughProperty("Apply_Button")]
        private Button _Apply_Button;
        [AccessedThroughProperty("Status_Label")]
        private Label _Status_Label;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            GroupBox3 = new GroupBox();
            Label3 = new Label();
            SMTP_Password_TextBox = new TextBox();
            Label2 = new Label();
            SMTP_Username_TextBox = new TextBox();
            Label1 = new Label();
            SMTP_Server_TextBox = new TextBox();
            Label4 = new Label();
            SMTP_Logon_CheckBox = new CheckBox();
            Apply_Button = new Button();
            Status_Label = new Label();
            GroupBox3.SuspendLayout();
            SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.BackColor = SystemColors.ControlLightLight;
            GroupBox3.Controls.Add(Label3);
            GroupBox3.Controls.Add(SMTP_Password_TextBox);
            GroupBox3.Controls.Add(Label2);
            GroupBox3.Controls.Add(SMTP_Username_TextBox);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(SMTP_Server_TextBox);
            GroupBox3.Controls.Add(Label4);
            GroupBox3.Controls.Add(SMTP_Logon_CheckBox);
            GroupBox3.Location = new Point(0, 0);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new Size(550, 236);
            GroupBox3.TabIndex = 56;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "eMail send - Options";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new Point(13, 33);
            Label3.Name = "Label3";
            Label3.Size = new Size(294, 52);
            Label3.TabIndex = 65;
            Label3.Text = "The SOLMEREN-Deploy Agents can send status messages by e-mail\r\n\r\nThe Agent has a build in e-mail client, and do not require\r\n the client computer to have a mail program installed";
            // 
            // SMTP_Password_TextBox
            // 
            SMTP_Password_TextBox.Enabled = false;
            SMTP_Password_TextBox.Location = new Point(98, 206);
            SMTP_Password_TextBox.Name = "SMTP_Password_TextBox";
            SMTP_Password_TextBox.PasswordChar = '*';
            SMTP_Password_TextBox.Size = new Size(368, 20);
            SMTP_Password_TextBox.TabIndex = 6;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new Point(14, 209);
            Label2.Name = "Label2";
            Label2.Size = new Size(53, 13);
            Label2.TabIndex = 61;
            Label2.Text = "Password";
            // 
            // SMTP_Username_TextBox
            // 
            SMTP_Username_TextBox.Enabled = false;
            SMTP_Username_TextBox.Location = new Point(98, 180);
            SMTP_Username_TextBox.Name = "SMTP_Username_TextBox";
            SMTP_Username_TextBox.Size = new Size(368, 20);
            SMTP_Username_TextBox.TabIndex = 5;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new Point(14, 183);
            Label1.Name = "Label1";
            Label1.Size = new Size(55, 13);
            Label1.TabIndex = 59;
            Label1.Text = "Username";
            // 
            // SMTP_Server_TextBox
            // 
            SMTP_Server_TextBox.Location = new Point(98, 115);
            SMTP_Server_TextBox.Name = "SMTP_Server_TextBox";
            SMTP_Server_TextBox.Size = new Size(368, 20);
            SMTP_Server_TextBox.TabIndex = 3;
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new Point(14, 118);
            Label4.Name = "Label4";
            Label4.Size = new Size(71, 13);
            Label4.TabIndex = 57;
            Label4.Text = "SMTP Server";
            // 
            // SMTP_Logon_CheckBox
            // 
            SMTP_Logon_CheckBox.AutoSize = true;
            SMTP_Logon_CheckBox.Location = new Point(17, 157);
            SMTP_Logon_CheckBox.Name = "SMTP_Logon_CheckBox";
            SMTP_Logon_CheckBox.Size = new Size(198, 17);
            SMTP_Logon_CheckBox.TabIndex = 4;
            SMTP_Logon_CheckBox.Text = "My SMTP server require me to logon";
            SMTP_Logon_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new Point(475, 242);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new Size(75, 23);
            Apply_Button.TabIndex = 140;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new Point(13, 247);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(86, 13);
            Status_Label.TabIndex = 141;
            Status_Label.Text = "STATUS LABEL";
            // 
            // SMTP_Control
            // 
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.ControlLightLight;
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Controls.Add(GroupBox3);
            Location = new Point(30, 30);
            Margin = new Padding(0);
            Name = "SMTP_Control";
            Size = new Size(554, 284);
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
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

        internal virtual Label Label4
        {
            get
            {
                return _Label4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        internal virtual CheckBox SMTP_Logon_CheckBox
        {
            get
            {
                return _SMTP_Logon_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = SMTP_Logon_CheckBox_CheckedChanged;
                if (_SMTP_Logon_CheckBox != null)
                {
                    _SMTP_Logon_CheckBox.CheckedChanged -= eventHandler;
                }

                _SMTP_Logon_CheckBox = value;
                if (_SMTP_Logon_CheckBox != null)
                {
                    _SMTP_Logon_CheckBox.CheckedChanged += eventHandler;
                }
            }
        }

        internal virtual TextBox SMTP_Password_TextBox
        {
            get
            {
                return _SMTP_Password_TextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = SMTP_Password_TextBox_TextChanged;
                if (_SMTP_Password_TextBox != null)
                {
                    _SMTP_Password_TextBox.TextChanged -= eventHandler;
                }

                _SMTP_Password_TextBox = value;
                if (_SMTP_Password_TextBox != null)
                {
                    _SMTP_Password_TextBox.TextChanged += eventHandler;
                }
            }
        }

        internal virtual Label Label2
        {
            get
            {
                return _Label2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        internal virtual TextBox SMTP_Username_TextBox
        {
            get
            {
                return _SMTP_Username_TextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = SMTP_Username_TextBox_TextChanged;
                if (_SMTP_Username_TextBox != null)
                {
                    _SMTP_Username_TextBox.TextChanged -= eventHandler;
                }

                _SMTP_Username_TextBox = value;
                if (_SMTP_Username_TextBox != null)
                {
                    _SMTP_Username_TextBox.TextChanged += eventHandler;
                }
            }
        }

        internal virtual Label Label1
        {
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

        internal virtual TextBox SMTP_Server_TextBox
        {
            get
            {
                return _SMTP_Server_TextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler eventHandler = SMTP_Server_TextBox_TextChanged;
                if (_SMTP_Server_TextBox != null)
                {
                    _SMTP_Server_TextBox.TextChanged -= eventHandler;
                }

                _SMTP_Server_TextBox = value;
                if (_SMTP_Server_TextBox != null)
                {
                    _SMTP_Server_TextBox.TextChanged += eventHandler;
                }
            }
        }

        internal virtual Label Label3
        {
            get
            {
                return _Label3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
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

        private bool _Flag_System_Task;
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

        private string _The_Task;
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

        private string _The_Task_Item;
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

        private string _The_User;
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

        public SMTP_Control()
        {
            Load += UserRoles_Control_Load;
            Flag_System_Task = true;
            The_Task = null;
            The_Task_Item = null;
            The_User = null;
            The_System = null;
            The_Ini = "";
            InitializeComponent();
            Load_Data();
            Status_Label.Text = "";
        }

        private void UserRoles_Control_Load(object sender, EventArgs e)
        {
            Load_Data();
        }

        public bool Load_Data()
        {
            var retval = true;
            The_Ini = Module1.Get_Global_SMTP_Properties_Ini();
            if (Module1.FileOrDirExists(The_Ini))
            {
                SMTP_Logon_CheckBox.Checked = Operators.CompareString("", Module1.Get_Ini("Deploy-Product-Information", "SMTP Password", "", The_Ini), true) != 0;
                SMTP_Username_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "SMTP UserName", "", The_Ini);
                SMTP_Password_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "SMTP Password", "", The_Ini);
                SMTP_Server_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "SMTP Server", "", The_Ini);
            }

            return retval;
        }

        public bool Data_Exist()
        {
            var retval = Operators.CompareString("JUNK", Module1.Get_Ini("Deploy-Product-Information", "SMTP Properties Set", "JUNK", The_Ini), true) != 0;
            return retval;
        }

        public bool Save_Data()
        {
            var retval = true;
            System.IO.FileInfo TempFile = new System.IO.FileInfo(The_Ini);
            System.IO.Directory.CreateDirectory(TempFile.DirectoryName);

            Delete();
            retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP Properties Set", "True", The_Ini);
            if (retval)
            {
                retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP Server", SMTP_Server_TextBox.Text, The_Ini);
            }

            if (SMTP_Logon_CheckBox.Checked)
            {
                if (retval)
                {
                    retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP UserName", SMTP_Username_TextBox.Text, The_Ini);
                }

                if (retval)
                {
                    retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP Password", SMTP_Password_TextBox.Text, The_Ini);
                }
            }

            return retval;
        }

        public bool Delete()
        {
            var retval = true;
            if (retval)
            {
                retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP Properties Set", null, The_Ini);
            }

            if (retval)
            {
                retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP Server", null, The_Ini);
            }

            if (retval)
            {
                retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP UserName", null, The_Ini);
            }

            if (retval)
            {
                retval = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SMTP Password", null, The_Ini);
            }

            return retval;
        }

        private void SMTP_Logon_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            if (SMTP_Logon_CheckBox.Checked)
            {
                SMTP_Username_TextBox.Enabled = true;
                SMTP_Password_TextBox.Enabled = true;
            }
            else
            {
                SMTP_Username_TextBox.Enabled = false;
                SMTP_Password_TextBox.Enabled = false;
            }

            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void SMTP_Server_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void SMTP_Username_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void SMTP_Password_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            if (Load_Data())
            {
                Status_Label.Text = "Data read OK";
            }
            else
            {
                Status_Label.Text = "Data read Error";
            }
        }

        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (this.Save_Data())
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
