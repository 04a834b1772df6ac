/*
 * Lists schedule objects in a grouped list view and lets the user add, edit or delete them through
 * a toolbar, a context menu, double-click or the Insert and Delete keys. The constructor flag
 * chooses whether the control works on the system or the user ini file, and the same flag is
 * handed to Module1 before the shared Schedule_Form is shown for adding or editing. Deleting first
 * scans each task listed in that ini file for a key that refers to the focused object; only when
 * none does is the object removed from storage and from the list, after which the matching
 * assignment panel reloads its tasks. Selection changes keep the toolbar and menu commands enabled
 * or disabled together.
 */
using System;
using System.Collections;
using System.Collections.Specialized;
using System.Data;
using System.ServiceProcess;
using System.Windows.Forms;
using global::Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic;

namespace SysaTec
{
    public partial class Schedule_Object_Class : UserControl
    {

        /// <summary>
        /// Is_System_Object picks the ini file; The_Ini is only set here, so changing System_Object
        /// later does not switch the file, though it does change the flag passed on add, edit and
        /// delete.
        /// </summary>
        public Schedule_Object_Class(bool Is_System_Object)
        {
            InitializeComponent();
            // The key handler is attached in code rather than in the designer's property setter,
            // so it has to come after InitializeComponent has created the list.
            Schedule_Obj_ListView.KeyDown += Schedule_Obj_ListView_KeyDown;
            // A click gives the list the focus for its keys; under Mono it only made the list the
            // panel's active control.
            Schedule_Obj_ListView.MouseDown += (sender, e) => Schedule_Obj_ListView.Focus();
            // Clears the designer's placeholder text.
            Status_Label.Text = "";
            System_Object = Is_System_Object;
            if (System_Object)
            {
                The_Ini = Module1.System_Ini;
            }
            else
            {
                The_Ini = Module1.User_Ini;
            }
        }

        private void System_Schedule_Obj_ListView_Resize(object sender, EventArgs e)
        {
            Schedule_Obj_ListView.BeginUpdate();
            // The Type column keeps a fixed 80 pixels and the other three share the rest equally;
            // for a width of 1160 each gets (1160 - 80) / 3 = 360. Math.Round rounds a half to the
            // even neighbour.
            int Column_Width = checked((int)Math.Round((double)(Schedule_Obj_ListView.Width - 80) / 3d));
            Schedule_Obj_ListView.Columns[0].Width = Column_Width;
            Schedule_Obj_ListView.Columns[1].Width = Column_Width;
            Schedule_Obj_ListView.Columns[2].Width = 80;
            Schedule_Obj_ListView.Columns[3].Width = Column_Width;
            Schedule_Obj_ListView.EndUpdate();
        }

        private void Add_Schedule_Object()
        {
            // These flags live in Module1 and are shared, so they are written before the form is
            // made visible; true marks an add rather than an edit.
            Module1.Flag_Add_Schedule_Object = true;
            Module1.Flag_System_Schedule_Object = System_Object;
            SysaTec.My.MyProject.Forms.Schedule_Form.Visible = true;
            SysaTec.My.MyProject.Forms.Schedule_Form.Select();
        }

        private void edit_Schedule_Object()
        {
            // The flags are written even with no selection, but the form is only shown when an
            // item is selected.
            Module1.Flag_Add_Schedule_Object = false;
            Module1.Flag_System_Schedule_Object = System_Object;
            if (Schedule_Obj_ListView.SelectedItems.Count != 0)
            {
                SysaTec.My.MyProject.Forms.Schedule_Form.Visible = true;
                SysaTec.My.MyProject.Forms.Schedule_Form.Select();
            }
        }

        private void Delete_Schedule_Object()
        {
            var TaskList = new StringCollection();
            var SectionList = new StringCollection();
            string Action_List = "";
            if (Schedule_Obj_ListView.SelectedItems.Count != 0)
            {
                // Reads every key of the Tasks section, then for each task reads the keys of the
                // section named after it.
                Module1.Get_Ini_Keys("Tasks", ref TaskList, "", The_Ini);
                StringEnumerator TaskList_Enumerator = TaskList.GetEnumerator();
                while (TaskList_Enumerator.MoveNext())
                {
                    string TaskList_Entry = Conversions.ToString(TaskList_Enumerator.Current);
                    bool IsUsed = false;
                    Module1.Get_Ini_Keys(TaskList_Entry, ref SectionList, "", The_Ini);
                    StringEnumerator SectionList_Enumerator = SectionList.GetEnumerator();
                    while (SectionList_Enumerator.MoveNext())
                    {
                        string SectionList_Entry = Conversions.ToString(SectionList_Enumerator.Current);
                        // A task counts as using the schedule when one of its keys ends with
                        // "_Exclude_" or "_Include_" plus the focused item's name. Example: with
                        // the name Night, the key A_Include_Nightly does not match.
                        if (SectionList_Entry.EndsWith("_Exclude_" + Schedule_Obj_ListView.FocusedItem.SubItems[0].Text, StringComparison.Ordinal) | SectionList_Entry.EndsWith("_Include_" + Schedule_Obj_ListView.FocusedItem.SubItems[0].Text, StringComparison.Ordinal))
                        {
                            IsUsed = true;
                        }
                    }

                    if (IsUsed)
                    {
                        // Each using task goes on its own indented line; with tasks A and B the
                        // list becomes "\r    A\r    B", shown below the message's heading line.
                        Action_List = Action_List + "\r    " + TaskList_Entry;
                    }
                }

                // A non-empty list blocks the delete and only reports the tasks; neither storage
                // nor the list is changed.
                if (Operators.CompareString(Action_List, "", true) != 0)
                {
                    if (System_Object)
                    {
                        Interaction.MsgBox("The Schedule Object " + Schedule_Obj_ListView.FocusedItem.SubItems[0].Text + "\r" + " is used for assigning the system task(s):\r" + Action_List + "\r\r" + @"Remove the assignments before deleting the Schedule Object");
                    }
                    else
                    {
                        Interaction.MsgBox("The Schedule Object " + Schedule_Obj_ListView.FocusedItem.SubItems[0].Text + "\r" + " is used for assigning the user task(s):\r" + Action_List + "\r\r" + @"Remove the assignments before deleting the Schedule Object");
                    }
                }
                else
                {
                    // Storage is updated before the item is removed, because the name is read from
                    // the focused item that Remove takes out of the list.
                    Save_Data.Save_Sch_Obj_Delete(System_Object, Schedule_Obj_ListView.FocusedItem.SubItems[0].Text);
                    Schedule_Obj_ListView.FocusedItem.Remove();
                    // The system or user assignment panel reloads its task assignments once the
                    // object is gone.
                    if (System_Object)
                        SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Assignments_Task();
                    else
                        SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Assignments_Task();
                }
            }
        }
        private void Schedule_Obj_ListView_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Insert)
            {
                Add_Schedule_Object();
            }
            else if (e.KeyCode == Keys.Delete)
            {
                // Delete_Schedule_Object checks the selection as well; Insert adds with or without
                // a selection.
                if (Schedule_Obj_ListView.SelectedItems.Count != 0)
                {
                    Delete_Schedule_Object();
                }
            }
        }

        private void Schedule_Obj_ListView_DoubleClick(object sender, EventArgs e)
        {
            edit_Schedule_Object();
        }

        private void Schedule_Obj_ListView_SelectedIndexChanged(object sender, EventArgs e)
        {
            Buttoms_Check();
        }

        /// <summary>
        /// Details and Delete act on the selected object, so they are enabled only while one is
        /// selected; Add always is.
        /// </summary>
        public void Buttoms_Check()
        {
            // Toolbar buttons and context menu items are set together so both entry points agree.
            bool Selected = Schedule_Obj_ListView.SelectedItems.Count > 0;
            Sch_Obj_Add.Enabled = true;
            Sch_Obj_Details.Enabled = Selected;
            Sch_Obj_Delete.Enabled = Selected;
            Sch_Obj_Add_ToolStripMenuItem.Enabled = true;
            Sch_Obj_Details_ToolStripMenuItem.Enabled = Selected;
            Sch_Obj_Delete_ToolStripMenuItem.Enabled = Selected;
        }

        /// <summary>
        /// Each toolbar button and its context menu item call the same method, so the result is the
        /// same whichever is used.
        /// </summary>
        private void Sch_Obj_Add_Click(object sender, EventArgs e)
        {
            Add_Schedule_Object();
        }

        private void Sch_Obj_Add_ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Add_Schedule_Object();
        }

        private void Sch_Obj_Details_Click(object sender, EventArgs e)
        {
            edit_Schedule_Object();
        }

        private void Sch_Obj_Details_ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            edit_Schedule_Object();
        }

        private void Sch_Obj_Delete_Click(object sender, EventArgs e)
        {
            Delete_Schedule_Object();
        }

        private void Sch_Obj_Delete_ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Delete_Schedule_Object();
        }
    }
}
