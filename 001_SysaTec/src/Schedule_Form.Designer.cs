using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Schedule_Form : System.Windows.Forms.Form
    {
        public Schedule_Form()
        {
            FormClosing += Schedule_Form_FormClosing;
            Load += Schedule_Form_Load;
            InitializeComponent();
        }

        // Form overrides dispose to clean up the component list.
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
        private System.Windows.Forms.ToolTip _ToolTip;

        internal virtual System.Windows.Forms.ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private System.Windows.Forms.Label _Label4;

        internal virtual System.Windows.Forms.Label Label4
        {
            get
            {
                return _Label4;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        private System.Windows.Forms.TextBox _Sch_Description_TextBox;

        internal virtual System.Windows.Forms.TextBox Sch_Description_TextBox
        {
            get
            {
                return _Sch_Description_TextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Sch_Description_TextBox = value;
            }
        }

        private System.Windows.Forms.Button _Cancel_Button;

        internal virtual System.Windows.Forms.Button Cancel_Button
        {
            get
            {
                return _Cancel_Button;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = Cancel_Button_Click;
                if (_Cancel_Button != null)
                {
                    _Cancel_Button.Click -= obj;
                }

                _Cancel_Button = value;
                if (_Cancel_Button != null)
                {
                    _Cancel_Button.Click += obj;
                }
            }
        }

        private System.Windows.Forms.Button _OK_Button;

        internal virtual System.Windows.Forms.Button OK_Button
        {
            get
            {
                return _OK_Button;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = OK_Button_Click;
                if (_OK_Button != null)
                {
                    _OK_Button.Click -= obj;
                }

                _OK_Button = value;
                if (_OK_Button != null)
                {
                    _OK_Button.Click += obj;
                }
            }
        }

        private System.Windows.Forms.Label _Defenition_Text;

        internal virtual System.Windows.Forms.Label Defenition_Text
        {
            get
            {
                return _Defenition_Text;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Defenition_Text = value;
            }
        }

        private System.Windows.Forms.Label _Label2;

        internal virtual System.Windows.Forms.Label Label2
        {
            get
            {
                return _Label2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        private System.Windows.Forms.Label _Label1;

        internal virtual System.Windows.Forms.Label Label1
        {
            get
            {
                return _Label1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private System.Windows.Forms.TextBox _Sch_Definition_Textbox;

        internal virtual System.Windows.Forms.TextBox Sch_Definition_Textbox
        {
            get
            {
                return _Sch_Definition_Textbox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Sch_Definition_Textbox = value;
            }
        }

        private System.Windows.Forms.ComboBox _Sch_Type_ComboBox;

        internal virtual System.Windows.Forms.ComboBox Sch_Type_ComboBox
        {
            get
            {
                return _Sch_Type_ComboBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = Sch_Type_ComboBox_SelectedIndexChanged;
                if (_Sch_Type_ComboBox != null)
                {
                    _Sch_Type_ComboBox.SelectedIndexChanged -= obj;
                }

                _Sch_Type_ComboBox = value;
                if (_Sch_Type_ComboBox != null)
                {
                    _Sch_Type_ComboBox.SelectedIndexChanged += obj;
                }
            }
        }

        private System.Windows.Forms.Label _Sch_Headline_Label;

        internal virtual System.Windows.Forms.Label Sch_Headline_Label
        {
            get
            {
                return _Sch_Headline_Label;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Sch_Headline_Label = value;
            }
        }

        private System.Windows.Forms.TextBox _Sch_Name_TextBox;

        internal virtual System.Windows.Forms.TextBox Sch_Name_TextBox
        {
            get
            {
                return _Sch_Name_TextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Sch_Name_TextBox = value;
            }
        }

        private System.Windows.Forms.OpenFileDialog _OpenFileDialog1;

        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1
        {
            get
            {
                return _OpenFileDialog1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _OpenFileDialog1 = value;
            }
        }

        private System.Windows.Forms.Button _Browse_Button;

        internal virtual System.Windows.Forms.Button Browse_Button
        {
            get
            {
                return _Browse_Button;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler obj = Select_Schedule_Program_Button_Click;
                if (_Browse_Button != null)
                {
                    _Browse_Button.Click -= obj;
                }

                _Browse_Button = value;
                if (_Browse_Button != null)
                {
                    _Browse_Button.Click += obj;
                }
            }
        }

        private System.Windows.Forms.Label _Label3;

        internal virtual System.Windows.Forms.Label Label3
        {
            get
            {
                return _Label3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        private System.Windows.Forms.TextBox _Available_Values_TextBox;

        internal virtual System.Windows.Forms.TextBox Available_Values_TextBox
        {
            get
            {
                return _Available_Values_TextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Available_Values_TextBox = value;
            }
        }

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Schedule_Form));
            this.ToolTip = new System.Windows.Forms.ToolTip(this.components);
            this.Available_Values_TextBox = new System.Windows.Forms.TextBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.Sch_Description_TextBox = new System.Windows.Forms.TextBox();
            this.Cancel_Button = new System.Windows.Forms.Button();
            this.OK_Button = new System.Windows.Forms.Button();
            this.Defenition_Text = new System.Windows.Forms.Label();
            this.Label2 = new System.Windows.Forms.Label();
            this.Label1 = new System.Windows.Forms.Label();
            this.Sch_Definition_Textbox = new System.Windows.Forms.TextBox();
            this.Sch_Type_ComboBox = new System.Windows.Forms.ComboBox();
            this.Sch_Headline_Label = new System.Windows.Forms.Label();
            this.Sch_Name_TextBox = new System.Windows.Forms.TextBox();
            this.OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.Browse_Button = new System.Windows.Forms.Button();
            this.Label3 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // Available_Values_TextBox
            // 
            this.Available_Values_TextBox.AcceptsReturn = true;
            this.Available_Values_TextBox.AllowDrop = true;
            this.Available_Values_TextBox.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.Available_Values_TextBox.Location = new System.Drawing.Point(77, 207);
            this.Available_Values_TextBox.Multiline = true;
            this.Available_Values_TextBox.Name = "Available_Values_TextBox";
            this.Available_Values_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.Available_Values_TextBox.Size = new System.Drawing.Size(367, 84);
            this.Available_Values_TextBox.TabIndex = 6;
            this.ToolTip.SetToolTip(this.Available_Values_TextBox, "Values for user to choose from when assigning tasks");
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Location = new System.Drawing.Point(11, 72);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(60, 13);
            this.Label4.TabIndex = 46;
            this.Label4.Text = "Description";
            // 
            // Sch_Description_TextBox
            // 
            this.Sch_Description_TextBox.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.Sch_Description_TextBox.Location = new System.Drawing.Point(77, 69);
            this.Sch_Description_TextBox.Name = "Sch_Description_TextBox";
            this.Sch_Description_TextBox.Size = new System.Drawing.Size(367, 20);
            this.Sch_Description_TextBox.TabIndex = 2;
            // 
            // Cancel_Button
            // 
            this.Cancel_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
            this.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Cancel_Button.Location = new System.Drawing.Point(288, 297);
            this.Cancel_Button.Name = "Cancel_Button";
            this.Cancel_Button.Size = new System.Drawing.Size(75, 23);
            this.Cancel_Button.TabIndex = 7;
            this.Cancel_Button.Text = "Cancel";
            this.Cancel_Button.UseVisualStyleBackColor = true;
            // 
            // OK_Button
            // 
            this.OK_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
            this.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.OK_Button.Location = new System.Drawing.Point(369, 297);
            this.OK_Button.Name = "OK_Button";
            this.OK_Button.Size = new System.Drawing.Size(75, 23);
            this.OK_Button.TabIndex = 8;
            this.OK_Button.Text = "OK";
            this.OK_Button.UseVisualStyleBackColor = true;
            // 
            // Defenition_Text
            // 
            this.Defenition_Text.AutoSize = true;
            this.Defenition_Text.Location = new System.Drawing.Point(74, 134);
            this.Defenition_Text.Name = "Defenition_Text";
            this.Defenition_Text.Size = new System.Drawing.Size(51, 13);
            this.Defenition_Text.TabIndex = 44;
            this.Defenition_Text.Text = "Definition";
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Location = new System.Drawing.Point(11, 98);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(31, 13);
            this.Label2.TabIndex = 43;
            this.Label2.Text = "Type";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(11, 46);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(35, 13);
            this.Label1.TabIndex = 42;
            this.Label1.Text = "Name";
            // 
            // Sch_Definition_Textbox
            // 
            this.Sch_Definition_Textbox.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.Sch_Definition_Textbox.Location = new System.Drawing.Point(77, 150);
            this.Sch_Definition_Textbox.Name = "Sch_Definition_Textbox";
            this.Sch_Definition_Textbox.Size = new System.Drawing.Size(367, 20);
            this.Sch_Definition_Textbox.TabIndex = 5;
            // 
            // Sch_Type_ComboBox
            // 
            this.Sch_Type_ComboBox.AutoCompleteCustomSource.AddRange(new string[] { "Any", "Windows Installer", "Registry Script" });
            this.Sch_Type_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append;
            this.Sch_Type_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
            this.Sch_Type_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.Sch_Type_ComboBox.FormattingEnabled = true;
            this.Sch_Type_ComboBox.Items.AddRange(new object[] { "Environment Variable", "Program Output", "Registry Value" });
            this.Sch_Type_ComboBox.Location = new System.Drawing.Point(77, 95);
            this.Sch_Type_ComboBox.Name = "Sch_Type_ComboBox";
            this.Sch_Type_ComboBox.Size = new System.Drawing.Size(167, 21);
            this.Sch_Type_ComboBox.Sorted = true;
            this.Sch_Type_ComboBox.TabIndex = 3;
            // 
            // Sch_Headline_Label
            // 
            this.Sch_Headline_Label.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.Sch_Headline_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.Sch_Headline_Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            this.Sch_Headline_Label.Location = new System.Drawing.Point(11, 9);
            this.Sch_Headline_Label.Name = "Sch_Headline_Label";
            this.Sch_Headline_Label.Size = new System.Drawing.Size(433, 25);
            this.Sch_Headline_Label.TabIndex = 41;
            this.Sch_Headline_Label.Text = "Assignment Object Details";
            this.Sch_Headline_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // Sch_Name_TextBox
            // 
            this.Sch_Name_TextBox.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.Sch_Name_TextBox.Location = new System.Drawing.Point(77, 43);
            this.Sch_Name_TextBox.Name = "Sch_Name_TextBox";
            this.Sch_Name_TextBox.Size = new System.Drawing.Size(367, 20);
            this.Sch_Name_TextBox.TabIndex = 1;
            // 
            // OpenFileDialog1
            // 
            this.OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // Browse_Button
            // 
            this.Browse_Button.Location = new System.Drawing.Point(369, 95);
            this.Browse_Button.Name = "Browse_Button";
            this.Browse_Button.Size = new System.Drawing.Size(75, 23);
            this.Browse_Button.TabIndex = 4;
            this.Browse_Button.Text = "Browse";
            this.Browse_Button.UseVisualStyleBackColor = true;
            // 
            // Label3
            // 
            this.Label3.AutoSize = true;
            this.Label3.Location = new System.Drawing.Point(74, 191);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(85, 13);
            this.Label3.TabIndex = 51;
            this.Label3.Text = "Available Values";
            // 
            // Schedule_Form
            // 
            this.AcceptButton = this.OK_Button;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.Cancel_Button;
            this.ClientSize = new System.Drawing.Size(456, 328);
            this.Controls.Add(this.Available_Values_TextBox);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.Browse_Button);
            this.Controls.Add(this.Sch_Name_TextBox);
            this.Controls.Add(this.Label4);
            this.Controls.Add(this.Sch_Description_TextBox);
            this.Controls.Add(this.Cancel_Button);
            this.Controls.Add(this.OK_Button);
            this.Controls.Add(this.Defenition_Text);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.Label1);
            this.Controls.Add(this.Sch_Definition_Textbox);
            this.Controls.Add(this.Sch_Type_ComboBox);
            this.Controls.Add(this.Sch_Headline_Label);
            this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            this.IsMdiContainer = true;
            this.MaximizeBox = false;
            this.Name = "Schedule_Form";
            this.Text = "SOLMEREN-Deploy    Assignment Object Details";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private int m_ChildFormNumber = 0;

        private void ShowNewForm(object sender, EventArgs e)
        {
            // Create a new instance of the child form.
            var ChildForm = new System.Windows.Forms.Form();
            // Make it a child of this MDI form before showing it.
            ChildForm.MdiParent = this;
            m_ChildFormNumber += 1;
            ChildForm.Text = "Window " + Conversions.ToString(m_ChildFormNumber);
            ChildForm.Show();
        }

        private void OpenFile(object sender, EventArgs e)
        {
            var OpenFileDialog = new System.Windows.Forms.OpenFileDialog();
            OpenFileDialog.InitialDirectory = My.MyProject.Computer.FileSystem.SpecialDirectories.MyDocuments;
            OpenFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*";
            if (OpenFileDialog.ShowDialog(this) == System.Windows.Forms.DialogResult.OK)
            {
                string FileName = OpenFileDialog.FileName;
            }
        }

        private void Schedule_Form_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = true;
        }

        private void Schedule_Form_Load(object sender, EventArgs e)
        {
            var lView = new System.Windows.Forms.ListView();
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
            {
                Top = My.MyProject.Forms.SOLMEREN_Deploy_Form.Top + 30;
                Left = My.MyProject.Forms.SOLMEREN_Deploy_Form.Left;
                My.MyProject.Forms.SOLMEREN_Deploy_Form.Enabled = false;
            }

            string formText;
            if (Module1.Flag_System_Schedule_Object == true)
            {
                formText = "System Assignment Object Details";
                lView = My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView;
            }
            else
            {
                formText = "User Assignment Object Details";
                lView = My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView;
            }

            if (Module1.Flag_Add_Schedule_Object == true)
            {
                Sch_Headline_Label.Text = "Add " + formText;
                Browse_Button.Visible = false;
                Sch_Type_ComboBox.Text = "Environment Variable";
                Sch_Name_TextBox.Enabled = true;
                Sch_Name_TextBox.Text = "";
                Sch_Name_TextBox.Focus();
            }
            else
            {
                Sch_Headline_Label.Text = "Edit " + formText;
                Sch_Description_TextBox.Focus();
                Sch_Name_TextBox.Enabled = false;
                if (Operators.CompareString(Sch_Name_TextBox.Text, "", true) == 0 & lView.Items.Count > 0)
                {
                    if (lView.FocusedItem.SubItems.Count > 0)
                        Sch_Name_TextBox.Text = lView.FocusedItem.SubItems[0].Text;
                    if (lView.FocusedItem.SubItems.Count > 1)
                        Sch_Description_TextBox.Text = lView.FocusedItem.SubItems[1].Text;
                    if (lView.FocusedItem.SubItems.Count > 2)
                        Sch_Type_ComboBox.Text = lView.FocusedItem.SubItems[2].Text;
                    if (lView.FocusedItem.SubItems.Count > 3)
                        Sch_Definition_Textbox.Text = lView.FocusedItem.SubItems[3].Text;
                }

                if (Operators.CompareString(Sch_Name_TextBox.Text, "Domain Group", true) == 0 | Operators.CompareString(Sch_Name_TextBox.Text, "Domain Group", true) == 0)
                {
                    Sch_Type_ComboBox.Text = "Native Control";
                    Sch_Type_ComboBox.Enabled = false;
                    Browse_Button.Enabled = false;
                    Sch_Definition_Textbox.Text = "SOLMEREN-Deploy native group control";
                    Sch_Definition_Textbox.Enabled = false;
                    Available_Values_TextBox.Enabled = false;
                }

                if (Operators.CompareString(Sch_Name_TextBox.Text, "Domain Organizational Unit", true) == 0)
                {
                    Sch_Type_ComboBox.Text = "Native control";
                    Sch_Type_ComboBox.Enabled = false;
                    Browse_Button.Enabled = false;
                    Sch_Definition_Textbox.Text = "SOLMEREN-Deploy native OU control";
                    Sch_Definition_Textbox.Enabled = false;
                    Available_Values_TextBox.Enabled = false;
                }

                if (Module1.Is_System_Defined_Schedule_Object(Module1.Flag_System_Schedule_Object, Sch_Name_TextBox.Text))
                    Available_Values_TextBox.Lines = new string[] { "False", "True" };
                else
                {
                    Available_Values_TextBox.Lines = Module1.Get_Sch_Obj_Available_Values(Module1.Flag_System_Schedule_Object, Sch_Name_TextBox.Text);
                }
            }
        }

        private void OK_Button_Click(object sender, EventArgs e)
        {
            // test for duplicate
            if (Module1.Schedule_Object_Exist(Module1.Flag_System_Schedule_Object, Sch_Name_TextBox.Text) & Module1.Flag_Add_Schedule_Object)
            {
                if (Module1.Flag_System_Schedule_Object == true)
                {
                    string argprompt = "Error creating new System Assignment Object\r" + "\"" + Sch_Name_TextBox.Text + "\"" + "\r" + "Name already exists";
                    Interaction.MsgBox(argprompt, MsgBoxStyle.Critical, "Duplicate Name");
                }
                else
                {
                    string argprompt1 = "Error creating new User Assignment Object\r" + "\"" + Sch_Name_TextBox.Text + "\"" + "\r" + "Name already exists";
                    Interaction.MsgBox(argprompt1, MsgBoxStyle.Critical, "Duplicate Name");
                }
            }
            // test for invalid name
            else if (Operators.CompareString(Sch_Name_TextBox.Text.Trim(), "", true) == 0)
            {
                if (Module1.Flag_System_Schedule_Object == true)
                {
                    string argprompt2 = "Error creating new System Assignment Object\r" + "\"" + Sch_Name_TextBox.Text + "\"" + "\r" + "Name Invalid";
                    Interaction.MsgBox(argprompt2, MsgBoxStyle.Critical, "Invalid Name");
                }
                else
                {
                    string argprompt3 = "Error creating new User Assignment Object\r" + "\"" + Sch_Name_TextBox.Text + "\"" + "\r" + "Name Invalid";
                    Interaction.MsgBox(argprompt3, MsgBoxStyle.Critical, "Invalid Name");
                }
            }
            // test for empty Definition
            else if (Operators.CompareString(Sch_Definition_Textbox.Text, "", true) == 0)
            {
                if (Module1.Flag_System_Schedule_Object == true)
                {
                    string argprompt4 = "Error creating new System Assignment Object\r" + "\"" + Sch_Name_TextBox.Text + "\"" + "\r" + "Definition cannon be empty";
                    Interaction.MsgBox(argprompt4, MsgBoxStyle.Critical, "Definition");
                }
                else
                {
                    string argprompt5 = "Error creating new User Assignment Object\r" + "\"" + Sch_Name_TextBox.Text + "\"" + "\r" + "Definition cannot be empty";
                    Interaction.MsgBox(argprompt5, MsgBoxStyle.Critical, "Definition");
                }
            }
            else
            {
                // ok its valid, go ahead and add it
                string Name;
                string Def;
                string Type;
                string Description;
                Name = Sch_Name_TextBox.Text;
                Def = Sch_Definition_Textbox.Text;
                Type = Sch_Type_ComboBox.Text;
                Description = Sch_Description_TextBox.Text;
                var ListviewItem = new System.Windows.Forms.ListViewItem(Name);
                ListviewItem.SubItems.Add(Description);
                ListviewItem.SubItems.Add(Type);
                ListviewItem.SubItems.Add(Def);
                if (Module1.Flag_System_Schedule_Object == true)
                {
                    ListviewItem.Group = My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView.Groups["User_Defined"];
                    if (Module1.Flag_Add_Schedule_Object == false)
                        My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView.FocusedItem.Remove();
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView.Items.Add(ListviewItem);
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView.Sort();
                }
                else
                {
                    ListviewItem.Group = My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView.Groups["User_Defined"];
                    if (Module1.Flag_Add_Schedule_Object == false)
                        My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView.FocusedItem.Remove();
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView.Items.Add(ListviewItem);
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView.Sort();
                }

                Save_Data.Save_Sch_Obj(Module1.Flag_System_Schedule_Object, Name, Description, Type, Def, Available_Values_TextBox.Lines);
                // As after a delete, the assignment panel of this kind reloads and offers the object.
                if (Module1.Flag_System_Schedule_Object)
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Assignments_Task();
                else
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Assignments_Task();
                Close();
            }
        }

        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void Sch_Type_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            Browse_Button.Visible = false;
            Available_Values_TextBox.Clear();
            if (Operators.CompareString(Sch_Type_ComboBox.Text, "Registry Value", true) == 0)
                Defenition_Text.Text = "Registry value to check :";
            if (Operators.CompareString(Sch_Type_ComboBox.Text, "Environment Variable", true) == 0)
                Defenition_Text.Text = "Environment Variable to check :";
            if (Operators.CompareString(Sch_Type_ComboBox.Text, "Program Output", true) == 0)
            {
                Defenition_Text.Text = "Check against output from this program or command :";
                Browse_Button.Visible = true;
            }
        }

        private void Select_Schedule_Program_Button_Click(object sender, EventArgs e)
        {
            OpenFileDialog1.InitialDirectory = My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Share + @"\Library";
            OpenFileDialog1.FileName = (string)null;
            OpenFileDialog1.Title = "Select Program";
            OpenFileDialog1.DefaultExt = "*";
            OpenFileDialog1.Filter = "Programs|*.exe;*.bat;*.com";
            var ret = OpenFileDialog1.ShowDialog();

            if (ret == System.Windows.Forms.DialogResult.OK)
            {
                string selectedFile = OpenFileDialog1.FileName;
                try
                {
                    var my_file = OpenFileDialog1.OpenFile(); // if the code can acess the file, set the Textbox VALUE
                    Sch_Definition_Textbox.Text = selectedFile;
                    my_file.Close();
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    System.Windows.Forms.MessageBox.Show("An error occurred checking access to the file. The error is:" + Environment.NewLine + ex.ToString() + Environment.NewLine);
                    ProjectData.ClearProjectError();
                }
                Invalidate();
            }
        }
    }
}
