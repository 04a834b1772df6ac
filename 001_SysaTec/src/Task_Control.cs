using System;
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// The task editor: the task's own values and its items, as kept in System.Ini or User.Ini.
    /// Task_Form hosts it for Add and Modify; the task panels show it beside the task list.
    /// </summary>
    public partial class Task_Control
    {
        /// <summary>
        /// Task_Form casts its own enum to this one by number, so the order stays Add, Modify,
        /// Import.
        /// </summary>
        public enum Task_Action_Types : int
        {
            Add,
            Modify,
            Import
        }

        private bool Flag_System_Task;
        private Task_Action_Types The_Action_Type;
        private string The_Task;
        private Form The_Calling_Form;
        private string The_Ini;
        private bool Loading;

        public Task_Control(bool System_Task, Task_Action_Types Action_Type, string Task, Form Calling_Form)
        {
            Flag_System_Task = System_Task;
            The_Action_Type = Action_Type;
            The_Task = Task ?? "";
            The_Calling_Form = Calling_Form;
            The_Ini = System_Task ? Module1.System_Ini : Module1.User_Ini;
            InitializeComponent();
            // Only Task_Form has a Close; beside the task list the editor stays.
            Close_Button.Visible = Calling_Form is Task_Form;
            Load_Task();
        }

        /// <summary>
        /// Fills the fields from the task's section; a new task starts enabled with no items.
        /// </summary>
        public void Load_Task()
        {
            Loading = true;
            bool Is_New = The_Action_Type == Task_Action_Types.Add;
            Task_Name_TextBox.Text = The_Task;
            Task_Name_TextBox.ReadOnly = !Is_New;
            Description_TextBox.Text = Is_New ? "" : Module1.Get_Ini(The_Task, Module1.Task_Description, "", The_Ini);
            Status_ComboBox.Text = Is_New ? "Enabled" : Module1.Get_Ini(The_Task, Module1.Task_Status, "Enabled", The_Ini);
            if (Status_ComboBox.SelectedIndex == -1)
                Status_ComboBox.SelectedIndex = 1;
            Max_Concurrent_NumericUpDown.Value = (decimal)Conversion.Val(Is_New ? "0" : Module1.Get_Ini(The_Task, Module1.Task_Max_Concurrent, "0", The_Ini));
            Local_Copy_CheckBox.Checked = !Is_New && Operators.CompareString(Module1.Get_Ini(The_Task, Module1.Task_Local_Copy, "No", The_Ini), "Yes", true) == 0;
            Keep_Local_Copy_CheckBox.Checked = !Is_New && Operators.CompareString(Module1.Get_Ini(The_Task, Module1.Task_Keep_Local_Copy, "No", The_Ini), "Yes", true) == 0;
            Load_Items();
            Loading = false;
            Save_Button.Enabled = Is_New;
            Info_Label.Text = Is_New ? "Name the task and save it, then add its items." : "";
        }

        /// <summary>
        /// Lists the items in the order they run, by the number after the last underscore of their
        /// keys; each row's Tag holds that number.
        /// </summary>
        public void Load_Items()
        {
            var Numbers = new List<long>();
            if (The_Action_Type != Task_Action_Types.Add)
            {
                foreach (string Key in Module1.Get_All_Task_Items(The_Ini, The_Task))
                    Numbers.Add((long)Conversion.Val(Key.Substring(Key.LastIndexOf("_") + 1)));
            }
            Numbers.Sort();
            Task_Items_ListView.BeginUpdate();
            Task_Items_ListView.Items.Clear();
            foreach (long Number in Numbers)
            {
                var Item = new ListViewItem(Module1.Get_Ini(The_Task, Module1.Task_SubTask_Name_Prefix + Number, "", The_Ini));
                Item.SubItems.Add(Module1.Get_Ini(The_Task, Module1.Task_SubTask_Type_Prefix + Number, "", The_Ini));
                Item.SubItems.Add(Module1.Get_Ini(The_Task, Module1.Task_SubTask_Description_Prefix + Number, "", The_Ini));
                Item.Tag = Number.ToString();
                Task_Items_ListView.Items.Add(Item);
            }
            Task_Items_ListView.EndUpdate();
            Buttons_Check();
        }

        private void Buttons_Check()
        {
            bool Saved = The_Action_Type != Task_Action_Types.Add;
            bool Selected = Saved && Task_Items_ListView.SelectedItems.Count > 0;
            Item_Add_Button.Enabled = Saved;
            Item_Edit_Button.Enabled = Selected;
            Item_Delete_Button.Enabled = Selected;
            Item_Explore_Button.Enabled = Saved;
            Task_eMail_Button.Enabled = Saved;
            Task_User_Exp_Button.Enabled = Saved;
            Task_Windows_Button.Enabled = Saved;
        }

        private void Task_Value_Changed(object sender, EventArgs e)
        {
            if (!Loading)
                Save_Button.Enabled = true;
        }

        private void Task_Items_ListView_SelectedIndexChanged(object sender, EventArgs e)
        {
            Buttons_Check();
        }

        /// <summary>
        /// Writes the task's section and its [Tasks] entry. A new task goes last in deployment
        /// order, with the item numbers starting above Task_Base_Value; a saved one keeps its
        /// order, its [Tasks] value and Max_Value_Ever.
        /// </summary>
        public bool Save_Task()
        {
            string Name = Task_Name_TextBox.Text.Trim();
            if (The_Action_Type == Task_Action_Types.Add)
            {
                if (Name == "" || !Module1.Valid_FileName(Name) || Module1.Is_Reserved(Name))
                {
                    Interaction.MsgBox("\"" + Name + "\" is not a valid task name.", MsgBoxStyle.Exclamation, "SOLMEREN-Deploy");
                    return false;
                }
                if (Module1.Task_Exist(Flag_System_Task, Name))
                {
                    Interaction.MsgBox("Task \"" + Name + "\" already exists.", MsgBoxStyle.Exclamation, "SOLMEREN-Deploy");
                    return false;
                }
            }
            var Tasks = new System.Collections.Specialized.StringCollection();
            Module1.Get_Ini_Keys(Module1.Tasks, ref Tasks, "", The_Ini);
            string Base = Module1.Task_Base_Value.ToString();
            string Index = Module1.Get_Ini(Name, Module1.Task_Index, Tasks.Count.ToString(), The_Ini);
            string Max_Value_Ever = Module1.Get_Ini(Name, Module1.Task_Max_Value_Ever, Base, The_Ini);
            string Task_Value = Module1.Get_Ini(Module1.Tasks, Name, Max_Value_Ever, The_Ini);
            Save_Data.Save_Task(The_Ini, Name, Description_TextBox.Text, Status_ComboBox.Text, Index, Max_Concurrent_NumericUpDown.Value.ToString(), Max_Value_Ever, Local_Copy_CheckBox.Checked, Keep_Local_Copy_CheckBox.Checked, Task_Value);
            Directory.CreateDirectory(Module1.Get_Task_Production_Location(Flag_System_Task, Name) + @"\");
            The_Task = Name;
            The_Action_Type = Task_Action_Types.Modify;
            Task_Name_TextBox.ReadOnly = true;
            Save_Button.Enabled = false;
            Info_Label.Text = "Task \"" + Name + "\" saved.";
            Buttons_Check();
            Refresh_Task_Lists();
            return true;
        }

        /// <summary>
        /// Reloads the task list of this kind and the task choices of both assignment panels, as
        /// after a delete.
        /// </summary>
        private void Refresh_Task_Lists()
        {
            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Tasks_Class Panel = Flag_System_Task ? Main.Tasks_System_Panel : Main.Tasks_User_Panel;
            // The list is reloaded only when this editor does not stand beside it: the reload
            // clears the selection, which would rebuild this very editor.
            if (Parent == null || !ReferenceEquals(Parent, Panel.SplitContainer1.Panel2))
            {
                var The_ListView = Panel.Task_ListView;
                Module1.Load_Tasks(Flag_System_Task, ref The_ListView);
                Panel.Task_Listview_Sort(Panel.Name_Sort_RadioButton.Checked ? 0 : 3);
            }
            else
            {
                foreach (ListViewItem Row in Panel.Task_ListView.Items)
                {
                    if (Row.Text == The_Task)
                    {
                        Row.SubItems[1].Text = Description_TextBox.Text.Trim();
                        Row.SubItems[2].Text = Status_ComboBox.Text;
                        Row.SubItems[2].BackColor = Status_ComboBox.Text == "Enabled" ? System.Drawing.Color.LightGreen : System.Drawing.Color.LightPink;
                    }
                }
            }
            Main.Assign_System_Panel.Load_Assignments_Task();
            Main.Assign_User_Panel.Load_Assignments_Task();
        }

        /// <summary>
        /// Opens the item editor, the shared Task_Details_Form, on a new item or the chosen one.
        /// </summary>
        private void Edit_Item(string Item_Number)
        {
            var Details = My.MyProject.Forms.Task_Details_Form;
            Details.Load_Item(this, Flag_System_Task, The_Task, Item_Number);
            Details.Show();
            Details.BringToFront();
        }

        /// <summary>
        /// The number the chosen item has now in the file: a redeploy renumbers the items while
        /// this list stands.
        /// </summary>
        private string Selected_Item_Number()
        {
            string Name = Task_Items_ListView.SelectedItems[0].Text;
            foreach (string Key in Module1.Get_All_Task_Items(The_Ini, The_Task))
            {
                if (Operators.CompareString(Module1.Get_Ini(The_Task, Key, "", The_Ini), Name, true) == 0)
                    return Key.Substring(Key.LastIndexOf("_") + 1);
            }
            return Conversions.ToString(Task_Items_ListView.SelectedItems[0].Tag);
        }

        private void Item_Add_Button_Click(object sender, EventArgs e)
        {
            Edit_Item("");
        }

        private void Item_Edit_Button_Click(object sender, EventArgs e)
        {
            if (Task_Items_ListView.SelectedItems.Count > 0)
                Edit_Item(Selected_Item_Number());
        }

        private void Item_Delete_Button_Click(object sender, EventArgs e)
        {
            if (Task_Items_ListView.SelectedItems.Count == 0)
                return;
            ListViewItem Item = Task_Items_ListView.SelectedItems[0];
            if (Interaction.MsgBox("Delete task item \"" + Item.Text + "\" ?", MsgBoxStyle.YesNo | MsgBoxStyle.Question, "SOLMEREN-Deploy") != MsgBoxResult.Yes)
                return;
            Save_Data.Save_Delete_Task_Item(Flag_System_Task, The_Task, Selected_Item_Number());
            Load_Items();
        }

        private void Item_Explore_Button_Click(object sender, EventArgs e)
        {
            if (Task_Items_ListView.SelectedItems.Count > 0)
                Module1.Task_Item_Explore(Flag_System_Task, The_Task, Task_Items_ListView.SelectedItems[0].Text);
            else
                Module1.Task_Explore(Flag_System_Task, The_Task);
        }

        /// <summary>
        /// Task-level settings: Tasks\System|User\&lt;task&gt;\Agent_Properties.Ini.
        /// </summary>
        private void Open_Task_Preferences(Task_Preferences.Content_Types Content)
        {
            var Preferences = new Task_Preferences(Content, The_Task, FindForm());
            Preferences.Flag_System_Task = Flag_System_Task;
            Preferences.Show();
        }

        private void Task_eMail_Button_Click(object sender, EventArgs e)
        {
            Open_Task_Preferences(Task_Preferences.Content_Types.eMail);
        }

        private void Task_User_Exp_Button_Click(object sender, EventArgs e)
        {
            Open_Task_Preferences(Task_Preferences.Content_Types.User_Experience);
        }

        private void Task_Windows_Button_Click(object sender, EventArgs e)
        {
            Open_Task_Preferences(Task_Preferences.Content_Types.Windows);
        }

        private void Save_Button_Click(object sender, EventArgs e)
        {
            Save_Task();
        }

        private void Close_Button_Click(object sender, EventArgs e)
        {
            The_Calling_Form.Close();
        }
    }
}
