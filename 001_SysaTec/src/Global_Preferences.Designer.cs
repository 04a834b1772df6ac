using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace SysaTec
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Global_Preferences : System.Windows.Forms.Form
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

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Global_Preferences));
            SubHeader_Label = new System.Windows.Forms.Label();
            Header_Label = new System.Windows.Forms.Label();
            ToolTip = new System.Windows.Forms.ToolTip(components);
            Exit_Button = new System.Windows.Forms.Button();
            Apply_Button = new System.Windows.Forms.Button();
            System_User_TabControl = new System.Windows.Forms.TabControl();
            TabPage1 = new System.Windows.Forms.TabPage();
            TabPage2 = new System.Windows.Forms.TabPage();
            System_User_TabControl.SuspendLayout();
            SuspendLayout();
            // 
            // SubHeader_Label
            // 
            SubHeader_Label.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            SubHeader_Label.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            SubHeader_Label.Location = new System.Drawing.Point(12, 40);
            SubHeader_Label.Name = "SubHeader_Label";
            SubHeader_Label.Size = new System.Drawing.Size(567, 60);
            SubHeader_Label.TabIndex = 52;
            SubHeader_Label.Text = "What the end user will see when SOLMEREN-Deploy is idle or working\r\nControl behaveure " + "of the taskbar icon and balloon";
            // 
            // Header_Label
            // 
            Header_Label.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            Header_Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            Header_Label.Location = new System.Drawing.Point(12, 2);
            Header_Label.Name = "Header_Label";
            Header_Label.Size = new System.Drawing.Size(567, 25);
            Header_Label.TabIndex = 51;
            Header_Label.Text = "End User Experience";
            Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Exit_Button
            // 
            Exit_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            Exit_Button.Location = new System.Drawing.Point(504, 464);
            Exit_Button.Name = "Exit_Button";
            Exit_Button.Size = new System.Drawing.Size(75, 23);
            Exit_Button.TabIndex = 102;
            Exit_Button.Text = "Exit";
            Exit_Button.UseVisualStyleBackColor = true;
            // 
            // Apply_Button
            // 
            Apply_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            Apply_Button.Location = new System.Drawing.Point(423, 464);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new System.Drawing.Size(75, 23);
            Apply_Button.TabIndex = 100;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // System_User_TabControl
            // 
            System_User_TabControl.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            System_User_TabControl.Controls.Add(TabPage1);
            System_User_TabControl.Controls.Add(TabPage2);
            System_User_TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            System_User_TabControl.Location = new System.Drawing.Point(12, 103);
            System_User_TabControl.Name = "System_User_TabControl";
            System_User_TabControl.SelectedIndex = 0;
            System_User_TabControl.Size = new System.Drawing.Size(567, 354);
            System_User_TabControl.TabIndex = 108;
            // 
            // TabPage1
            // 
            TabPage1.BackColor = System.Drawing.SystemColors.ControlLightLight;
            TabPage1.Location = new System.Drawing.Point(4, 22);
            TabPage1.Name = "TabPage1";
            TabPage1.Padding = new System.Windows.Forms.Padding(3);
            TabPage1.Size = new System.Drawing.Size(559, 328);
            TabPage1.TabIndex = 0;
            TabPage1.Text = "System Tasks";
            // 
            // TabPage2
            // 
            TabPage2.BackColor = System.Drawing.SystemColors.ControlLightLight;
            TabPage2.Location = new System.Drawing.Point(4, 22);
            TabPage2.Name = "TabPage2";
            TabPage2.Padding = new System.Windows.Forms.Padding(3);
            TabPage2.Size = new System.Drawing.Size(559, 328);
            TabPage2.TabIndex = 1;
            TabPage2.Text = "User Tasks";
            // 
            // Global_Preferences
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            BackColor = System.Drawing.SystemColors.ControlLightLight;
            CancelButton = Exit_Button;
            ClientSize = new System.Drawing.Size(591, 490);
            Controls.Add(System_User_TabControl);
            Controls.Add(SubHeader_Label);
            Controls.Add(Header_Label);
            Controls.Add(Exit_Button);
            Controls.Add(Apply_Button);
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            Name = "Global_Preferences";
            Text = "SOLMEREN-Deploy    End User Experience";
            System_User_TabControl.ResumeLayout(false);
            ResumeLayout(false);
        }

        private Label _SubHeader_Label;

        internal virtual Label SubHeader_Label
        {
            get
            {
                return _SubHeader_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SubHeader_Label = value;
            }
        }

        private Label _Header_Label;

        internal virtual Label Header_Label
        {
            get
            {
                return _Header_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Header_Label = value;
            }
        }

        private ToolTip _ToolTip;

        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private Button _Exit_Button;

        internal virtual Button Exit_Button
        {
            get
            {
                return _Exit_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Exit_Button_Click;
                var ent = _Exit_Button;
                if (ent != null)
                {
                    ent.Click -= value_Click;
                }

                _Exit_Button = value;
                ent = _Exit_Button;
                if (ent != null)
                {
                    ent.Click += value_Click;
                }
            }
        }

        private Button _Apply_Button;

        internal virtual Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Apply_Button_Click;
                var ent = _Apply_Button;
                if (ent != null)
                {
                    ent.Click -= value_Click;
                }

                _Apply_Button = value;
                ent = _Apply_Button;
                if (ent != null)
                {
                    ent.Click += value_Click;
                }
            }
        }

        private TabControl _System_User_TabControl;

        internal virtual TabControl System_User_TabControl
        {
            get
            {
                return _System_User_TabControl;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedIndexChanged = System_User_TabControl_SelectedIndexChanged;
                var ent = _System_User_TabControl;
                if (ent != null)
                {
                    ent.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _System_User_TabControl = value;
                ent = _System_User_TabControl;
                if (ent != null)
                {
                    ent.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        private TabPage _TabPage1;

        internal virtual TabPage TabPage1
        {
            get
            {
                return _TabPage1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TabPage1 = value;
            }
        }

        private TabPage _TabPage2;

        internal virtual TabPage TabPage2
        {
            get
            {
                return _TabPage2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TabPage2 = value;
            }
        }

        public bool Flag_System_Task;
        public Content_Types Content;
        private object System_Info_Content;
        private object User_Info_Content;
        public enum Content_Types
        {
            Windows,
            SMTP,
            eMail,
            User_Experience,
            Remote_Control,
            SQL,
            LDAP,
            UserRoles,
            UserAffinity
        }

        private System.Windows.Forms.Form Opened_By;

        private void Exit_Button_Click(object sender, System.EventArgs e)
        {
            Close();
        }

        private void Global_User_Exp_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            Opened_By.Enabled = true;
        }

        public Global_Preferences()
        {
            FormClosing += Global_User_Exp_FormClosing;
            Load += User_Info_Class_Load;
            Flag_System_Task = true;
            InitializeComponent();
        }

        private void User_Info_Class_Load(object sender, EventArgs e)
        {
            switch (Content)
            {
                case Content_Types.Windows:
                    {
                        Text = "SOLMEREN-Deploy    Maintanance Windows";
                        Header_Label.Text = "Maintanance Windows";
                        SubHeader_Label.Text = "Agent scans is always done at boot time, and at logon time.\rIn addition ReScans are repeated in the maintanance windows defined here";
                        System_Info_Content = new Maint_Window_Control();
                        User_Info_Content = new Maint_Window_Control();
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }
                case Content_Types.SMTP:
                    {
                        Text = "SOLMEREN-Deploy    SMTP Properties";
                        Header_Label.Text = "SMTP Properties";
                        SubHeader_Label.Text = "\rMail server properties\rDefiens how notification mails are to be send from clients";
                        System_Info_Content = new SMTP_Control();
                        User_Info_Content = new SMTP_Control();
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }

                case Content_Types.eMail:
                    {
                        Text = "SOLMEREN-Deploy    eMail setup";
                        Header_Label.Text = "eMail settings";
                        SubHeader_Label.Text = "\rDefine when clients must send notification eMails\r ";
                        System_Info_Content = new Mail_Control();
                        User_Info_Content = new Mail_Control();
                        System_User_TabControl.Visible = true;
                        System_User_TabControl.Enabled = true;
                        break;
                    }

                case Content_Types.User_Experience:
                    {
                        Text = "SOLMEREN-Deploy    End User Experience";
                        Header_Label.Text = "End User Experience";
                        SubHeader_Label.Text = "\rWhat the end user will see when SOLMEREN-Deploy is idle, or during deployments\rControl behaveure of the taskbar icon";
                        System_Info_Content = new User_Exp_Control();
                        User_Info_Content = new User_Exp_Control();
                        System_User_TabControl.Visible = true;
                        System_User_TabControl.Enabled = true;
                        break;
                    }

                case Content_Types.Remote_Control:
                    {
                        Text = "SOLMEREN-Deploy    Remote Control";
                        Header_Label.Text = "Remote Control";
                        SubHeader_Label.Text = "\rRemote control sessions that end users may start\rVNC repeaters and ports the agent uses";
                        // The page is the Visual Basic control of App.dll, which is built on this
                        // assembly, so it is made by its full name from the program's folder.
                        System_Info_Content = Activator.CreateInstance(Type.GetType("SysaTec.Remote_Control_Control, App", true));
                        User_Info_Content = Activator.CreateInstance(Type.GetType("SysaTec.Remote_Control_Control, App", true));
                        NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }

                case Content_Types.SQL:
                    {
                        Text = "SOLMEREN-Deploy    SQL Properties";
                        Header_Label.Text = "SQL Properties";
                        SubHeader_Label.Text = "\rSQL database path and login information";
                        System_Info_Content = new SQL_Control();
                        User_Info_Content = new SQL_Control();
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }
                case Content_Types.LDAP:
                    {
                        Text = "SOLMEREN-Deploy    LDAP Properties";
                        Header_Label.Text = "LDAP Properties";
                        SubHeader_Label.Text = "Root node where LDAP start search.\rExample: OU=users,OU=Europe,DC=mycomain,DC=com\rUseful when working in domains where only part of the domain tree is relevant.";
                        System_Info_Content = new LDAP_Control();
                        User_Info_Content = new LDAP_Control();
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }
                case Content_Types.UserRoles:
                    {
                        Text = "SOLMEREN-Deploy    User Roles";
                        Header_Label.Text = "User Roles";
                        SubHeader_Label.Text = "Add user roles to Windows AD users and groups.";
                        System_Info_Content = new UserRoles_Control();
                        User_Info_Content = new UserRoles_Control();
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }
                case Content_Types.UserAffinity:
                    {
                        Text = "SOLMEREN-Deploy    User Affinity";
                        Header_Label.Text = "User Affinity";
                        SubHeader_Label.Text = "Determine relationship between users and computers.";
                        System_Info_Content = new UserAffinity_Control();
                        User_Info_Content = new UserAffinity_Control();
                        System_User_TabControl.Visible = false;
                        System_User_TabControl.Enabled = false;
                        break;
                    }
            }

            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
            {
                Opened_By = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            }

            Top = (int)(Opened_By.Top + 30);
            Left = Opened_By.Left;
            Opened_By.Enabled = false;
            if (System_User_TabControl.Visible)
            {
                System_User_TabControl.Height = (int)Conversions.ToInteger(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] { }, null, null, null), 30));
                Height = (int)Conversions.ToInteger(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] { }, null, null, null), 210));
                if (Flag_System_Task)
                {
                    System_User_TabControl.SelectTab(0);
                    NewLateBinding.LateCall(System_Info_Content, null, "Select", new object[] { }, null, null, null, true);
                }
                else
                {
                    System_User_TabControl.SelectTab(1);
                    NewLateBinding.LateCall(User_Info_Content, null, "Select", new object[] { }, null, null, null, true);
                }

                NewLateBinding.LateSet(System_Info_Content, null, "Parent", new object[] { TabPage1 }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "Left", new object[] { 3 }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "Top", new object[] { 3 }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "Parent", new object[] { TabPage2 }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "Left", new object[] { 3 }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "Top", new object[] { 3 }, null, null);
            }
            else
            {
                Height = (int)Conversions.ToInteger(Operators.AddObject(NewLateBinding.LateGet(System_Info_Content, null, "height", new object[] { }, null, null, null), 160));
                NewLateBinding.LateSet(System_Info_Content, null, "Parent", new object[] { this }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "Left", new object[] { 12 }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "Top", new object[] { 100 }, null, null);
            }
        }

        private void Apply_Button_Click(object sender, System.EventArgs e)
        {
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type != Preferences_Class.License_Types.STD)
            {
                if (Flag_System_Task)
                {
                    if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(System_Info_Content, null, "Save_Data", new object[] { }, null, null, null))))
                    {
                        Interaction.MsgBox("Error saving preference settings to: " + Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                    }
                    else
                    {
                        NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                    }
                }
                else if (Conversions.ToBoolean(Operators.NotObject(NewLateBinding.LateGet(User_Info_Content, null, "Save_Data", new object[] { }, null, null, null))))
                {
                    Interaction.MsgBox("Error saving user experience settings to: " + Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task), MsgBoxStyle.Critical, "SOLMEREN-Deploy Save Error");
                }
                else
                {
                    NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                }
            }
            else
            {
                My.MyProject.Forms.License.Visible = true;
            }

            Apply_Button.Enabled = false;
        }

        private void TabControl_Load()
        {
            Flag_System_Task = System_User_TabControl.SelectedIndex == 0;
            if (Flag_System_Task)
            {
                NewLateBinding.LateSet(System_Info_Content, null, "Flag_System_Task", new object[] { Flag_System_Task }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_Task", new object[] { null }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_Task_Item", new object[] { null }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_System", new object[] { null }, null, null);
                NewLateBinding.LateSet(System_Info_Content, null, "The_System", new object[] { null }, null, null);
                NewLateBinding.LateCall(System_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                NewLateBinding.LateSet(System_Info_Content, null, "Enabled", new object[] { true }, null, null);
            }
            else
            {
                NewLateBinding.LateSet(User_Info_Content, null, "Flag_System_Task", new object[] { Flag_System_Task }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_Task", new object[] { null }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_Task_Item", new object[] { null }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_System", new object[] { null }, null, null);
                NewLateBinding.LateSet(User_Info_Content, null, "The_User", new object[] { null }, null, null);
                NewLateBinding.LateCall(User_Info_Content, null, "Load_Data", new object[] { }, null, null, null, true);
                NewLateBinding.LateSet(User_Info_Content, null, "Enabled", new object[] { true }, null, null);
            }
        }

        private void System_User_TabControl_SelectedIndexChanged(object sender, EventArgs e)
        {
            TabControl_Load();
        }
    }
}
