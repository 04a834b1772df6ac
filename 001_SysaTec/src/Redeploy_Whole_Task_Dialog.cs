/*
 * Shows a confirmation dialog for redeploying the task that is focused in the system or user task
 * list of the main form. Module1.Flag_System_Task chooses the list and the ini file, and
 * Flag_Redeploy_Type records the outcome. On OK, the task's subtask keys are renumbered above the
 * stored maximum and the new task value is saved.
 */
using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [DesignerGenerated()]
    public class Redeploy_Whole_Task_Dialog : System.Windows.Forms.Form
    {
        /// <summary>
        /// Holds designer components; released in Dispose when disposing is true.
        /// </summary>
        private IContainer components;

        public Redeploy_Whole_Task_Dialog()
        {
            Load += Redeploy_Dialog_Load;
            this.Shown += Assign_Direct_Form_Shown;
            this.InitializeComponent();
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && (components != null))
                    components.Dispose();
            }
            finally
            {
                // Runs in finally so the base form is released even if disposing the components
                // throws.
                base.Dispose(disposing);
            }
        }

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new ComponentResourceManager(typeof(Redeploy_Whole_Task_Dialog));
            this.Cancel_Button = new Button();
            this.Label1 = new Label();
            this.Whole_Task_Button = new Button();
            SuspendLayout();
            // 
            // Cancel_Button
            // 
            this.Cancel_Button.Anchor = AnchorStyles.None;
            this.Cancel_Button.DialogResult = DialogResult.Cancel;
            this.Cancel_Button.Location = new System.Drawing.Point(185, 108);
            this.Cancel_Button.Name = "Cancel_Button";
            this.Cancel_Button.Size = new System.Drawing.Size(97, 35);
            this.Cancel_Button.TabIndex = 0;
            this.Cancel_Button.Text = "Cancel";
            // 
            // Label1
            // 
            this.Label1.AutoSize = true;
            this.Label1.Location = new System.Drawing.Point(6, 33);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(276, 39);
            this.Label1.TabIndex = 2;
            this.Label1.Text = "Redeploy selected Task to all assigned Systems or Users\r\n\r\nOK ?";
            // 
            // Whole_Task_Button
            // 
            this.Whole_Task_Button.Location = new System.Drawing.Point(82, 108);
            this.Whole_Task_Button.Name = "Whole_Task_Button";
            this.Whole_Task_Button.Size = new System.Drawing.Size(97, 35);
            this.Whole_Task_Button.TabIndex = 1;
            this.Whole_Task_Button.Text = "OK";
            this.Whole_Task_Button.UseVisualStyleBackColor = true;
            // 
            // Redeploy_Whole_Task_Dialog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.CancelButton = this.Cancel_Button;
            this.ClientSize = new System.Drawing.Size(286, 155);
            this.Controls.Add(this.Whole_Task_Button);
            this.Controls.Add(this.Cancel_Button);
            this.Controls.Add(this.Label1);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Icon = (Icon)resources.GetObject("$this.Icon");
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Redeploy_Whole_Task_Dialog";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "SOLMEREN-Deploy    Redeploy Task";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// Setting this property moves the Click handler from the old button to the new one. The
        /// assignment in InitializeComponent is what wires Cancel_Button_Click.
        /// </summary>
        internal virtual Button Cancel_Button
        {
            get
            {
                return _Cancel_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Cancel_Button_Click;
                {
                    var withBlock = _Cancel_Button;
                    if (withBlock is object)
                    {
                        withBlock.Click -= value_Click;
                    }
                }

                _Cancel_Button = value;
                {
                    var withBlock = _Cancel_Button;
                    if (withBlock is object)
                    {
                        withBlock.Click += value_Click;
                    }
                }
            }
        }

        [AccessedThroughProperty("Cancel_Button")]
        private Button _Cancel_Button;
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

        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        /// <summary>
        /// Like Cancel_Button, the setter detaches Whole_Task_Button_Click from the previous button
        /// and attaches it to the assigned one.
        /// </summary>
        internal virtual Button Whole_Task_Button
        {
            get
            {
                return _Whole_Task_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Whole_Task_Button_Click;
                {
                    var withBlock = _Whole_Task_Button;
                    if (withBlock is object)
                    {
                        withBlock.Click -= value_Click;
                    }
                }

                _Whole_Task_Button = value;
                {
                    var withBlock = _Whole_Task_Button;
                    if (withBlock is object)
                    {
                        withBlock.Click += value_Click;
                    }
                }
            }
        }

        [AccessedThroughProperty("Whole_Task_Button")]
        private Button _Whole_Task_Button;

        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            // Records the cancelled outcome for other code reading Module1.Flag_Redeploy_Type.
            Module1.Flag_Redeploy_Type = "Undefined";
            Close();
        }

        private void Redeploy_Whole_Task(string Task_Name)
        {
            var Key_Names = new StringCollection();
            var Key_Name = "";
            double Value_Temp = 0.0;
            double Item_Count = 0.0;
            double Item_Num = 0.0;
            double Item_Count_New = 0.0;

            // A system task reads and writes System_Ini, and any other task uses User_Ini. The
            // same file is used for every read and write below.
            var ini_file_to_use = Module1.Flag_System_Task ? Module1.System_Ini : Module1.User_Ini;
            Item_Count = Module1.Get_Task_Item_Count(ini_file_to_use, Task_Name);
            Value_Temp = Conversions.ToDouble(Module1.Get_Ini(Task_Name, "Max_Value_Ever", Conversions.ToString(0), ini_file_to_use));
            ArrayList List_Task_SubItems = new ArrayList();
            Module1.Get_Ini_Keys(Task_Name, ref Key_Names, "", ini_file_to_use);
            foreach (string Key_Name_Loopvariable in Key_Names)
            {
                Key_Name = Key_Name_Loopvariable;
                // Collects the numeric suffix after the last underscore of each "_SubTask_Name_"
                // key.
                if (Key_Name.ToUpper().StartsWith("_SubTask_Name_".ToUpper()))
                {
                    Item_Num = Conversions.ToDouble(Key_Name.Substring(Key_Name.LastIndexOf("_") + 1));
                    List_Task_SubItems.Add(Item_Num);
                }
            }

            // Sorting and then reversing gives descending order, so the highest old number has
            // index 0.
            List_Task_SubItems.Sort();
            List_Task_SubItems.Reverse();
            Module1.Get_Ini_Keys(Task_Name, ref Key_Names, "", ini_file_to_use);
            foreach (string Key_Name_Loopvariable in Key_Names)
            {
                Key_Name = Key_Name_Loopvariable;
                if (Key_Name.ToUpper().StartsWith("_SubTask_".ToUpper()))
                {
                    Item_Num = Conversions.ToDouble(Key_Name.Substring(Key_Name.LastIndexOf("_") + 1));
                    // For example, with Max_Value_Ever 5, Item_Count 3 and subtask numbers 1, 2
                    // and 4, the list is [4, 2, 1]. Number 4 becomes 8, 2 becomes 7 and 1 becomes
                    // 6. Every "_SubTask_" key sharing a number moves together.
                    Item_Count_New = Value_Temp + Item_Count - List_Task_SubItems.IndexOf(Item_Num);
                    Key_Name = Key_Name.Substring(0, Key_Name.LastIndexOf("_") + 1) + Item_Count_New.ToString();
                    // Copies the value to the renamed key before clearing the old key with null.
                    // Reversing these two steps would read an already cleared value.
                    Save_Data.Put_Ini(Task_Name, Key_Name, Module1.Get_Ini(Task_Name, Key_Name_Loopvariable, "", ini_file_to_use), ini_file_to_use);
                    Save_Data.Put_Ini(Task_Name, Key_Name_Loopvariable, null, ini_file_to_use);
                }
            }

            // Saves the new highest subtask number, Max_Value_Ever plus Item_Count, as the task's
            // value.
            Save_Data.Save_Task_Value(Module1.Flag_System_Task, Task_Name, Conversions.ToString(Value_Temp + Item_Count));
        }

        private void Redeploy(string Task_Name)
        {
            Redeploy_Whole_Task(Task_Name);
        }

        private void Whole_Task_Button_Click(object sender, EventArgs e)
        {
            // Marks the outcome before redeploying. The redeploy needs a focused item in the
            // chosen list, since FocusedItem.Text is read with no null check.
            Module1.Flag_Redeploy_Type = "Whole Task";
            if (Module1.Flag_System_Task)
            {
                Interaction.MsgBox("Task: " + SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView.FocusedItem.Text
                                  + "\r" + "\r" + " This task is being deployed again" + "\r" + "Deployment will target all assigned computers", MsgBoxStyle.Information, "SOLMEREN-Deploy   Task Redeployment");
                Redeploy(SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView.FocusedItem.Text);
            }
            else
            {
                Interaction.MsgBox("Task: " + SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel.Task_ListView.FocusedItem.Text
                                  + "\r" + "\r" + " This task is being deployed again" + "\r" + "Deployment will target all assigned users", MsgBoxStyle.Information, "SOLMEREN-Deploy   Task Redeployment");
                Redeploy(SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel.Task_ListView.FocusedItem.Text);
            }

            // Closes the dialog after the task section has been rewritten.
            Close();
        }

        private void Redeploy_Dialog_Load(object sender, EventArgs e)
        {
            // Resets the outcome each time the dialog loads, so an earlier choice does not carry
            // over.
            Module1.Flag_Redeploy_Type = "undefined";
            if (Module1.Flag_System_Task)
            {
                // Replaces the designer text with the focused task's name and the target kind. A
                // system task targets computers, and a user task targets users.
                Label1.Text = "Redeploy Task: \"" + SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView.FocusedItem.Text + "\"" + "\r" + "\r" + "\r" + "\r" + "Redeploy to all assigned computers  ?";
            }
            else
            {
                Label1.Text = "Redeploy Task: \"" + SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel.Task_ListView.FocusedItem.Text + "\"" + "\r" + "\r" + "\r" + "\r" + "Redeploy to all assigned users  ?";
            }
        }

        /// <summary>
        /// Brings the dialog to the front and gives it focus once it is first shown.
        /// </summary>
        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            BringToFront();
            Focus();
        }
    }
}
