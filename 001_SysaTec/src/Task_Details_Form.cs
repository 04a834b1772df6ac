/*
 * Edits one task item in the ini: Load_Item fills the fields from the item's _SubTask keys, or
 * from defaults when the number is "", and Save_Item checks the input, picks a number for a new
 * item, writes the keys through Save_Data and creates the item's production folder.
 * The_Item_Number is the shared state: "" means an unsaved item, and after a save it holds the new
 * number, so a second OK rewrites the same item. The owning Task_Control is reloaded after each
 * save so its list shows the change.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// One task item: the _SubTask_*_&lt;number&gt; keys of a task section. Task_Control opens the
    /// shared instance; Task_Item_Preferences takes it as its calling form while it is shown.
    /// </summary>
    public partial class Task_Details_Form
    {
        private Task_Control The_Owner;
        private bool Flag_System_Task = true;
        private string The_Task = "";
        private string The_Item_Number = "";
        private string The_Ini = "";

        public Task_Details_Form()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Shows the item with this number, or a blank new item for "".
        /// </summary>
        public void Load_Item(Task_Control Owner, bool System_Task, string Task, string Item_Number)
        {
            The_Owner = Owner;
            Flag_System_Task = System_Task;
            The_Task = Task;
            The_Item_Number = Item_Number;
            The_Ini = System_Task ? Module1.System_Ini : Module1.User_Ini;
            Header_Label.Text = (Item_Number == "" ? "New item of task \"" : "Item of task \"") + Task + "\"";
            Item_Name_TextBox.Text = Get_Item_Value(Module1.Task_SubTask_Name_Prefix, "");
            Type_ComboBox.Text = Get_Item_Value(Module1.Task_SubTask_Type_Prefix, "Command");
            Action_TextBox.Text = Get_Item_Value(Module1.Task_SubTask_Action_Prefix, "");
            Options_TextBox.Text = Get_Item_Value(Module1.Task_SubTask_Command_Line_Options_Prefix, "");
            Description_TextBox.Text = Get_Item_Value(Module1.Task_SubTask_Description_Prefix, "");
            Msi_ComboBox.Text = Get_Item_Value(Module1.Task_SubTask_MSI_Options_Prefix, Module1.MSI_Option_Install);
            Error_ComboBox.Text = Get_Item_Value(Module1.Task_SubTask_Error2_Options_Prefix, Module1.Error_Options_Check_Values);
            NewProfile_CheckBox.Checked = Operators.CompareString(Get_Item_Value(Module1.Task_SubTask_NewProfile_Options_Prefix, "No"), "Yes", true) == 0;
            // Once saved the name stays fixed, since the production folder and the item
            // preferences are both reached by this name.
            Item_Name_TextBox.ReadOnly = Item_Number != "";
            // The preference buttons need a saved item; they stay off for a new one, as Load_Item
            // is not called again after its first save.
            Item_eMail_Button.Enabled = Item_Number != "";
            Item_User_Exp_Button.Enabled = Item_Number != "";
            Item_Windows_Button.Enabled = Item_Number != "";
        }

        /// <summary>
        /// For a new item nothing is read and the default is returned, so a blank item shows
        /// Command, the install action and the default exit-code check.
        /// </summary>
        private string Get_Item_Value(string Prefix, string Default)
        {
            return The_Item_Number == "" ? Default : Module1.Get_Ini(The_Task, Prefix + The_Item_Number, Default, The_Ini);
        }

        private void Type_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Save_Item writes the MSI action only while this box is enabled; for every other type
            // it writes "".
            Msi_ComboBox.Enabled = Type_ComboBox.Text == "Windows Installer";
        }

        /// <summary>
        /// Writes the item. A new item gets the number above the task's highest so far, and the
        /// task's [Tasks] value moves up to it, so clients that ran the task run the new item.
        /// </summary>
        public bool Save_Item()
        {
            string Name = Item_Name_TextBox.Text.Trim();
            if (Name == "" || Action_TextBox.Text.Trim() == "" || !Module1.Valid_FileName(Name))
            {
                Interaction.MsgBox("A task item needs a valid name and a command or file.", MsgBoxStyle.Exclamation, "SOLMEREN-Deploy");
                return false;
            }
            string Number = The_Item_Number;
            if (Number == "")
            {
                // Duplicates are found by comparing each item's name value with the new name,
                // ignoring case.
                foreach (string Key in Module1.Get_All_Task_Items(The_Ini, The_Task))
                {
                    if (Operators.CompareString(Module1.Get_Ini(The_Task, Key, "", The_Ini), Name, true) == 0)
                    {
                        Interaction.MsgBox("Task item \"" + Name + "\" already exists.", MsgBoxStyle.Exclamation, "SOLMEREN-Deploy");
                        return false;
                    }
                }
                // The larger of Max_Value_Ever and the task's [Tasks] value is taken, so a number
                // is never reused: with Max_Value_Ever 1005 and a [Tasks] value of 1007, Top is
                // 1007 and the new item gets 1008.
                double Top = Math.Max(Conversion.Val(Module1.Get_Ini(The_Task, Module1.Task_Max_Value_Ever, Module1.Task_Base_Value.ToString(), The_Ini)), Conversion.Val(Module1.Get_Ini(Module1.Tasks, The_Task, "0", The_Ini)));
                Number = (Top + 1).ToString();
            }
            Save_Data.Save_Task_Item(The_Ini, The_Task, Number, Name, Action_TextBox.Text.Trim(), Type_ComboBox.Text, Description_TextBox.Text.Trim(), Options_TextBox.Text.Trim(), Msi_ComboBox.Enabled ? Msi_ComboBox.Text : "", Error_ComboBox.Text.Trim(), NewProfile_CheckBox.Checked ? "Yes" : "No");
            // Only a new item moves the task's [Tasks] value up to its number.
            if (The_Item_Number == "")
                Save_Data.Save_Task_Value(Flag_System_Task, The_Task, Number);
            // The item's folder sits under the task's production folder; CreateDirectory leaves an
            // existing one as it is.
            Directory.CreateDirectory(Module1.Get_Task_Production_Location(Flag_System_Task, The_Task) + @"\" + Name + @"\");
            The_Item_Number = Number;
            // The shared form can outlive the editor that opened it, so a disposed owner is
            // skipped.
            if (The_Owner != null && !The_Owner.IsDisposed)
                The_Owner.Load_Items();
            return true;
        }

        private void OK_Button_Click(object sender, EventArgs e)
        {
            // A failed check keeps the form open with what was typed.
            if (Save_Item())
                Close();
        }

        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Item-level settings: Tasks\System|User\&lt;task&gt;\&lt;item&gt;\Agent_Properties.Ini.
        /// </summary>
        private void Open_Item_Preferences(Task_Item_Preferences.Content_Types Content)
        {
            // The item is named by the text box, which is read-only for a saved item, so it
            // matches the stored name.
            var Preferences = new Task_Item_Preferences(Content, The_Task, Item_Name_TextBox.Text, this);
            Preferences.Flag_System_Task = Flag_System_Task;
            Preferences.Show();
        }

        private void Item_eMail_Button_Click(object sender, EventArgs e)
        {
            Open_Item_Preferences(Task_Item_Preferences.Content_Types.eMail);
        }

        private void Item_User_Exp_Button_Click(object sender, EventArgs e)
        {
            Open_Item_Preferences(Task_Item_Preferences.Content_Types.User_Experience);
        }

        private void Item_Windows_Button_Click(object sender, EventArgs e)
        {
            Open_Item_Preferences(Task_Item_Preferences.Content_Types.Windows);
        }
    }
}
