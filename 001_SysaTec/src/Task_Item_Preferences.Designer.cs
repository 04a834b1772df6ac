using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class Task_Item_Preferences : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerNonUserCode()]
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

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Task_Item_Preferences));
            this.SubHeader_Label = new System.Windows.Forms.Label();
            this.Header_Label = new System.Windows.Forms.Label();
            this.ToolTip = new System.Windows.Forms.ToolTip(this.components);
            this.Exit_Button = new System.Windows.Forms.Button();
            this.Apply_Button = new System.Windows.Forms.Button();
            this.Task_Items_ListView = new System.Windows.Forms.ListView();
            this.Contribution_Value = (System.Windows.Forms.ColumnHeader)new System.Windows.Forms.ColumnHeader();
            this.Subtask_Name = (System.Windows.Forms.ColumnHeader)new System.Windows.Forms.ColumnHeader();
            this.Description = (System.Windows.Forms.ColumnHeader)new System.Windows.Forms.ColumnHeader();
            this.Delete_Button = new System.Windows.Forms.Button();
            this.System_User_TabControl = new System.Windows.Forms.TabControl();
            this.TabPage1 = new System.Windows.Forms.TabPage();
            this.System_Task_Item_GroupBox = new System.Windows.Forms.GroupBox();
            this.System_Select_Task_Item = new System.Windows.Forms.ComboBox();
            this.System_Task_GroupBox = new System.Windows.Forms.GroupBox();
            this.System_Select_Task = new System.Windows.Forms.ComboBox();
            this.TabPage2 = new System.Windows.Forms.TabPage();
            this.User_Task_Item_GroupBox = new System.Windows.Forms.GroupBox();
            this.User_Select_Task_Item = new System.Windows.Forms.ComboBox();
            this.User_Task_GroupBox = new System.Windows.Forms.GroupBox();
            this.User_Select_Task = new System.Windows.Forms.ComboBox();
            this.System_User_TabControl.SuspendLayout();
            this.TabPage1.SuspendLayout();
            this.System_Task_Item_GroupBox.SuspendLayout();
            this.System_Task_GroupBox.SuspendLayout();
            this.TabPage2.SuspendLayout();
            this.User_Task_Item_GroupBox.SuspendLayout();
            this.User_Task_GroupBox.SuspendLayout();
            this.SuspendLayout();
            //
            //SubHeader_Label
            //
            this.SubHeader_Label.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.SubHeader_Label.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.SubHeader_Label.Location = new System.Drawing.Point(12, 37);
            this.SubHeader_Label.Name = "SubHeader_Label";
            this.SubHeader_Label.Size = new System.Drawing.Size(567, 26);
            this.SubHeader_Label.TabIndex = 52;
            this.SubHeader_Label.Text = "What the end user will see when SOLMEREN-Deploy is idle or working" + Constants.vbCrLf + "Control behaveure of the taskbar icon and balloon";
            //
            //Header_Label
            //
            this.Header_Label.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            this.Header_Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte(0));
            this.Header_Label.Location = new System.Drawing.Point(12, 2);
            this.Header_Label.Name = "Header_Label";
            this.Header_Label.Size = new System.Drawing.Size(567, 25);
            this.Header_Label.TabIndex = 51;
            this.Header_Label.Text = "End User Experience";
            this.Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            //
            //Exit_Button
            //
            this.Exit_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            this.Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Exit_Button.Location = new System.Drawing.Point(504, 464);
            this.Exit_Button.Name = "Exit_Button";
            this.Exit_Button.Size = new System.Drawing.Size(75, 23);
            this.Exit_Button.TabIndex = 102;
            this.Exit_Button.Text = "Exit";
            this.Exit_Button.UseVisualStyleBackColor = true;
            //
            //Apply_Button
            //
            this.Apply_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            this.Apply_Button.Location = new System.Drawing.Point(423, 464);
            this.Apply_Button.Name = "Apply_Button";
            this.Apply_Button.Size = new System.Drawing.Size(75, 23);
            this.Apply_Button.TabIndex = 101;
            this.Apply_Button.Text = "Apply";
            this.Apply_Button.UseVisualStyleBackColor = true;
            //
            //Task_Items_ListView
            //
            this.Task_Items_ListView.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.Task_Items_ListView.CausesValidation = false;
            this.Task_Items_ListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { this.Contribution_Value, this.Subtask_Name, this.Description });
            this.Task_Items_ListView.Enabled = false;
            this.Task_Items_ListView.FullRowSelect = true;
            this.Task_Items_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.Task_Items_ListView.Location = new System.Drawing.Point(273, 449);
            this.Task_Items_ListView.MultiSelect = false;
            this.Task_Items_ListView.Name = "Task_Items_ListView";
            this.Task_Items_ListView.ShowGroups = false;
            this.Task_Items_ListView.Size = new System.Drawing.Size(58, 10);
            this.Task_Items_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.Task_Items_ListView.TabIndex = 57;
            this.Task_Items_ListView.TabStop = false;
            this.Task_Items_ListView.UseCompatibleStateImageBehavior = false;
            this.Task_Items_ListView.View = System.Windows.Forms.View.List;
            this.Task_Items_ListView.Visible = false;
            //
            //Contribution_Value
            //
            this.Contribution_Value.Text = "Contribution Value";
            this.Contribution_Value.Width = 20;
            //
            //Subtask_Name
            //
            this.Subtask_Name.Tag = "Task Item Name";
            this.Subtask_Name.Text = "Name";
            this.Subtask_Name.Width = 200;
            //
            //Description
            //
            this.Description.Tag = "Task Item Description";
            this.Description.Text = "Description";
            this.Description.Width = 200;
            //
            //Delete_Button
            //
            this.Delete_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            this.Delete_Button.Enabled = false;
            this.Delete_Button.Location = new System.Drawing.Point(342, 464);
            this.Delete_Button.Name = "Delete_Button";
            this.Delete_Button.Size = new System.Drawing.Size(75, 23);
            this.Delete_Button.TabIndex = 100;
            this.Delete_Button.Text = "Delete";
            this.Delete_Button.UseVisualStyleBackColor = true;
            //
            //System_User_TabControl
            //
            this.System_User_TabControl.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.System_User_TabControl.Controls.Add(this.TabPage1);
            this.System_User_TabControl.Controls.Add(this.TabPage2);
            this.System_User_TabControl.Location = new System.Drawing.Point(12, 77);
            this.System_User_TabControl.Name = "System_User_TabControl";
            this.System_User_TabControl.SelectedIndex = 0;
            this.System_User_TabControl.Size = new System.Drawing.Size(567, 380);
            this.System_User_TabControl.TabIndex = 106;
            //
            //TabPage1
            //
            this.TabPage1.BackColor = System.Drawing.SystemColors.Control;
            this.TabPage1.Controls.Add(this.System_Task_Item_GroupBox);
            this.TabPage1.Controls.Add(this.System_Task_GroupBox);
            this.TabPage1.Location = new System.Drawing.Point(4, 22);
            this.TabPage1.Name = "TabPage1";
            this.TabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.TabPage1.Size = new System.Drawing.Size(559, 354);
            this.TabPage1.TabIndex = 0;
            this.TabPage1.Text = "System Tasks";
            //
            //System_Task_Item_GroupBox
            //
            this.System_Task_Item_GroupBox.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.System_Task_Item_GroupBox.BackColor = System.Drawing.Color.White;
            this.System_Task_Item_GroupBox.Controls.Add(this.System_Select_Task_Item);
            this.System_Task_Item_GroupBox.Location = new System.Drawing.Point(3, 60);
            this.System_Task_Item_GroupBox.Name = "System_Task_Item_GroupBox";
            this.System_Task_Item_GroupBox.Size = new System.Drawing.Size(553, 55);
            this.System_Task_Item_GroupBox.TabIndex = 60;
            this.System_Task_Item_GroupBox.TabStop = false;
            this.System_Task_Item_GroupBox.Text = "Task Item";
            //
            //System_Select_Task_Item
            //
            this.System_Select_Task_Item.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.System_Select_Task_Item.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.System_Select_Task_Item.FormattingEnabled = true;
            this.System_Select_Task_Item.Location = new System.Drawing.Point(7, 19);
            this.System_Select_Task_Item.Name = "System_Select_Task_Item";
            this.System_Select_Task_Item.Size = new System.Drawing.Size(534, 21);
            this.System_Select_Task_Item.TabIndex = 3;
            //
            //System_Task_GroupBox
            //
            this.System_Task_GroupBox.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.System_Task_GroupBox.BackColor = System.Drawing.Color.White;
            this.System_Task_GroupBox.Controls.Add(this.System_Select_Task);
            this.System_Task_GroupBox.Location = new System.Drawing.Point(3, 6);
            this.System_Task_GroupBox.Name = "System_Task_GroupBox";
            this.System_Task_GroupBox.Size = new System.Drawing.Size(553, 55);
            this.System_Task_GroupBox.TabIndex = 59;
            this.System_Task_GroupBox.TabStop = false;
            this.System_Task_GroupBox.Text = "Task";
            //
            //System_Select_Task
            //
            this.System_Select_Task.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.System_Select_Task.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.System_Select_Task.FormattingEnabled = true;
            this.System_Select_Task.Location = new System.Drawing.Point(7, 19);
            this.System_Select_Task.Name = "System_Select_Task";
            this.System_Select_Task.Size = new System.Drawing.Size(534, 21);
            this.System_Select_Task.Sorted = true;
            this.System_Select_Task.TabIndex = 2;
            //
            //TabPage2
            //
            this.TabPage2.BackColor = System.Drawing.SystemColors.Control;
            this.TabPage2.Controls.Add(this.User_Task_Item_GroupBox);
            this.TabPage2.Controls.Add(this.User_Task_GroupBox);
            this.TabPage2.Location = new System.Drawing.Point(4, 22);
            this.TabPage2.Name = "TabPage2";
            this.TabPage2.Padding = new System.Windows.Forms.Padding(3);
            this.TabPage2.Size = new System.Drawing.Size(559, 354);
            this.TabPage2.TabIndex = 1;
            this.TabPage2.Text = "User Tasks";
            //
            //User_Task_Item_GroupBox
            //
            this.User_Task_Item_GroupBox.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.User_Task_Item_GroupBox.BackColor = System.Drawing.Color.White;
            this.User_Task_Item_GroupBox.Controls.Add(this.User_Select_Task_Item);
            this.User_Task_Item_GroupBox.Location = new System.Drawing.Point(3, 60);
            this.User_Task_Item_GroupBox.Name = "User_Task_Item_GroupBox";
            this.User_Task_Item_GroupBox.Size = new System.Drawing.Size(553, 55);
            this.User_Task_Item_GroupBox.TabIndex = 62;
            this.User_Task_Item_GroupBox.TabStop = false;
            this.User_Task_Item_GroupBox.Text = "Task Item";
            //
            //User_Select_Task_Item
            //
            this.User_Select_Task_Item.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.User_Select_Task_Item.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.User_Select_Task_Item.FormattingEnabled = true;
            this.User_Select_Task_Item.Location = new System.Drawing.Point(7, 19);
            this.User_Select_Task_Item.Name = "User_Select_Task_Item";
            this.User_Select_Task_Item.Size = new System.Drawing.Size(534, 21);
            this.User_Select_Task_Item.TabIndex = 3;
            //
            //User_Task_GroupBox
            //
            this.User_Task_GroupBox.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.User_Task_GroupBox.BackColor = System.Drawing.Color.White;
            this.User_Task_GroupBox.Controls.Add(this.User_Select_Task);
            this.User_Task_GroupBox.Location = new System.Drawing.Point(3, 6);
            this.User_Task_GroupBox.Name = "User_Task_GroupBox";
            this.User_Task_GroupBox.Size = new System.Drawing.Size(553, 55);
            this.User_Task_GroupBox.TabIndex = 61;
            this.User_Task_GroupBox.TabStop = false;
            this.User_Task_GroupBox.Text = "Task";
            //
            //User_Select_Task
            //
            this.User_Select_Task.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            this.User_Select_Task.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.User_Select_Task.FormattingEnabled = true;
            this.User_Select_Task.Location = new System.Drawing.Point(7, 19);
            this.User_Select_Task.Name = "User_Select_Task";
            this.User_Select_Task.Size = new System.Drawing.Size(534, 21);
            this.User_Select_Task.Sorted = true;
            this.User_Select_Task.TabIndex = 2;
            //
            //Task_Item_Preferences
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.Exit_Button;
            this.ClientSize = new System.Drawing.Size(591, 490);
            this.Controls.Add(this.System_User_TabControl);
            this.Controls.Add(this.Delete_Button);
            this.Controls.Add(this.Task_Items_ListView);
            this.Controls.Add(this.SubHeader_Label);
            this.Controls.Add(this.Header_Label);
            this.Controls.Add(this.Exit_Button);
            this.Controls.Add(this.Apply_Button);
            this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            this.Name = "Task_Item_Preferences";
            this.Text = "SOLMEREN-Deploy    End User Experience";
            this.System_User_TabControl.ResumeLayout(false);
            this.TabPage1.ResumeLayout(false);
            this.System_Task_Item_GroupBox.ResumeLayout(false);
            this.System_Task_GroupBox.ResumeLayout(false);
            this.TabPage2.ResumeLayout(false);
            this.User_Task_Item_GroupBox.ResumeLayout(false);
            this.User_Task_GroupBox.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.Label _SubHeader_Label;

        internal virtual System.Windows.Forms.Label SubHeader_Label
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

        private System.Windows.Forms.Label _Header_Label;

        internal virtual System.Windows.Forms.Label Header_Label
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

        private System.Windows.Forms.ToolTip _ToolTip;

        internal virtual System.Windows.Forms.ToolTip ToolTip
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

        private System.Windows.Forms.Button _Exit_Button;

        internal virtual System.Windows.Forms.Button Exit_Button
        {
            get
            {
                return _Exit_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Exit_Button_Click;
                if (_Exit_Button != null)
                {
                    _Exit_Button.Click -= value_Click;
                }

                _Exit_Button = value;
                if (_Exit_Button != null)
                {
                    _Exit_Button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.Button _Apply_Button;

        internal virtual System.Windows.Forms.Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Apply_Button_Click;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click -= value_Click;
                }

                _Apply_Button = value;
                if (_Apply_Button != null)
                {
                    _Apply_Button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.ListView _Task_Items_ListView;

        internal virtual System.Windows.Forms.ListView Task_Items_ListView
        {
            get
            {
                return _Task_Items_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Task_Items_ListView = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _Subtask_Name;

        internal virtual System.Windows.Forms.ColumnHeader Subtask_Name
        {
            get
            {
                return _Subtask_Name;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Subtask_Name = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _Description;

        internal virtual System.Windows.Forms.ColumnHeader Description
        {
            get
            {
                return _Description;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Description = value;
            }
        }

        private System.Windows.Forms.ColumnHeader _Contribution_Value;

        internal virtual System.Windows.Forms.ColumnHeader Contribution_Value
        {
            get
            {
                return _Contribution_Value;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Contribution_Value = value;
            }
        }

        private System.Windows.Forms.Button _Delete_Button;

        internal virtual System.Windows.Forms.Button Delete_Button
        {
            get
            {
                return _Delete_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Delete_Button_Click;
                if (_Delete_Button != null)
                {
                    _Delete_Button.Click -= value_Click;
                }

                _Delete_Button = value;
                if (_Delete_Button != null)
                {
                    _Delete_Button.Click += value_Click;
                }
            }
        }

        private System.Windows.Forms.TabControl _System_User_TabControl;

        internal virtual System.Windows.Forms.TabControl System_User_TabControl
        {
            get
            {
                return _System_User_TabControl;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedIndexChanged = System_User_TabControl_SelectedIndexChanged;
                if (_System_User_TabControl != null)
                {
                    _System_User_TabControl.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _System_User_TabControl = value;
                if (_System_User_TabControl != null)
                {
                    _System_User_TabControl.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        private System.Windows.Forms.TabPage _TabPage1;

        internal virtual System.Windows.Forms.TabPage TabPage1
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

        private System.Windows.Forms.TabPage _TabPage2;

        internal virtual System.Windows.Forms.TabPage TabPage2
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

        private System.Windows.Forms.GroupBox _System_Task_Item_GroupBox;

        internal virtual System.Windows.Forms.GroupBox System_Task_Item_GroupBox
        {
            get
            {
                return _System_Task_Item_GroupBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Task_Item_GroupBox = value;
            }
        }

        private System.Windows.Forms.ComboBox _System_Select_Task_Item;

        internal virtual System.Windows.Forms.ComboBox System_Select_Task_Item
        {
            get
            {
                return _System_Select_Task_Item;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedValueChanged = System_Select_Task_Item_SelectedValueChanged;
                if (_System_Select_Task_Item != null)
                {
                    _System_Select_Task_Item.SelectedValueChanged -= value_SelectedValueChanged;
                }

                _System_Select_Task_Item = value;
                if (_System_Select_Task_Item != null)
                {
                    _System_Select_Task_Item.SelectedValueChanged += value_SelectedValueChanged;
                }
            }
        }

        private System.Windows.Forms.GroupBox _System_Task_GroupBox;

        internal virtual System.Windows.Forms.GroupBox System_Task_GroupBox
        {
            get
            {
                return _System_Task_GroupBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Task_GroupBox = value;
            }
        }

        private System.Windows.Forms.ComboBox _System_Select_Task;

        internal virtual System.Windows.Forms.ComboBox System_Select_Task
        {
            get
            {
                return _System_Select_Task;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedValueChanged = System_Select_Task_SelectedValueChanged;
                if (_System_Select_Task != null)
                {
                    _System_Select_Task.SelectedValueChanged -= value_SelectedValueChanged;
                }

                _System_Select_Task = value;
                if (_System_Select_Task != null)
                {
                    _System_Select_Task.SelectedValueChanged += value_SelectedValueChanged;
                }
            }
        }

        private System.Windows.Forms.GroupBox _User_Task_Item_GroupBox;

        internal virtual System.Windows.Forms.GroupBox User_Task_Item_GroupBox
        {
            get
            {
                return _User_Task_Item_GroupBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _User_Task_Item_GroupBox = value;
            }
        }

        private System.Windows.Forms.ComboBox _User_Select_Task_Item;

        internal virtual System.Windows.Forms.ComboBox User_Select_Task_Item
        {
            get
            {
                return _User_Select_Task_Item;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedValueChanged = User_Select_Task_Item_SelectedValueChanged;
                if (_User_Select_Task_Item != null)
                {
                    _User_Select_Task_Item.SelectedValueChanged -= value_SelectedValueChanged;
                }

                _User_Select_Task_Item = value;
                if (_User_Select_Task_Item != null)
                {
                    _User_Select_Task_Item.SelectedValueChanged += value_SelectedValueChanged;
                }
            }
        }

        private System.Windows.Forms.GroupBox _User_Task_GroupBox;

        internal virtual System.Windows.Forms.GroupBox User_Task_GroupBox
        {
            get
            {
                return _User_Task_GroupBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _User_Task_GroupBox = value;
            }
        }

        private System.Windows.Forms.ComboBox _User_Select_Task;

        internal virtual System.Windows.Forms.ComboBox User_Select_Task
        {
            get
            {
                return _User_Select_Task;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedValueChanged = User_Select_Task_SelectedValueChanged;
                if (_User_Select_Task != null)
                {
                    _User_Select_Task.SelectedValueChanged -= value_SelectedValueChanged;
                }

                _User_Select_Task = value;
                if (_User_Select_Task != null)
                {
                    _User_Select_Task.SelectedValueChanged += value_SelectedValueChanged;
                }
            }
        }
    }
}
