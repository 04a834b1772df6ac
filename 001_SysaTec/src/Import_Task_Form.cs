/*
 * Fetches the task library's index files and a chosen task's Task.Zip into a folder under the
 * user's Temp, downloading when the library field holds an address with "://" and copying files
 * otherwise. Connect reads the licence names from License.Ini, and picking a licence reads its
 * available_tasks.Ini and lists the tasks flagged for this form's kind. Import unpacks the archive
 * into the task's production folder, merges the packed ini into System.Ini or User.Ini, and
 * reloads the main window's task list and both assignment panels. System_Task decides the kind at
 * every step: the library folder, the flag read, the target ini and the panel refreshed.
 */
using System;
using System.Collections.Specialized;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Ionic.Zip;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// Imports a task from the task library that Export_Task_Form fills: License.Ini lists the
    /// licences, &lt;licence&gt;/available_tasks.Ini the tasks, and
    /// &lt;licence&gt;/System|User/&lt;task&gt;/Task.Zip holds the task's files with its System.Ini or
    /// User.Ini at the root. The task is unpacked into the share and its section merged into the
    /// production ini, the share placeholder turned back into this share.
    /// </summary>
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Import_Task_Form : Form
    {
        private Label Library_Label = new Label();
        internal TextBox Library_TextBox = new TextBox();
        internal Button Connect_Button = new Button();
        internal ComboBox License_ComboBox = new ComboBox();
        internal ListBox Tasks_ListBox = new ListBox();
        internal Button Import_Button = new Button();
        internal Label Info_Label = new Label();
        /// <summary>
        /// Starts true; the task panel sets it through System_Task. Every step that chooses between
        /// System and User reads it.
        /// </summary>
        private bool The_System_Task = true;
        private string The_Local_Path;

        public Import_Task_Form()
        {
            Library_Label.SetBounds(12, 12, 90, 17);
            Library_Label.Text = "Task library";
            Library_TextBox.SetBounds(105, 9, 270, 20);
            Library_TextBox.Text = "https://taskshare.example/files/tasks";
            Connect_Button.SetBounds(380, 8, 75, 23);
            Connect_Button.Text = "Connect";
            Connect_Button.Click += Connect_Button_Click;
            License_ComboBox.SetBounds(105, 37, 270, 21);
            License_ComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            License_ComboBox.SelectedIndexChanged += License_ComboBox_SelectedIndexChanged;
            Tasks_ListBox.SetBounds(105, 65, 270, 160);
            Import_Button.SetBounds(380, 202, 75, 23);
            Import_Button.Text = "Import";
            Import_Button.Click += Import_Button_Click;
            Info_Label.SetBounds(12, 232, 443, 34);
            Controls.AddRange(new Control[] { Library_Label, Library_TextBox, Connect_Button, License_ComboBox, Tasks_ListBox, Import_Button, Info_Label });
            ClientSize = new Size(467, 272);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            StartPosition = FormStartPosition.CenterScreen;
            // Every fetched file lands below this folder in the library's own layout, so a
            // licence's available_tasks.Ini and a task's Task.Zip each get a separate place.
            The_Local_Path = Environment.GetEnvironmentVariable("Temp") + @"\SOLMEREN-Deploy\Import_Tasks";
            // This goes through the property rather than the field so that the window title is
            // already set at construction.
            System_Task = true;
        }

        /// <summary>
        /// Which kind of task the import makes; the task panel sets it after showing the form.
        /// </summary>
        public bool System_Task
        {
            get { return The_System_Task; }
            set
            {
                The_System_Task = value;
                Text = "SOLMEREN-Deploy    Import " + (value ? "System" : "User") + " Task";
            }
        }

        private string Task_Type
        {
            // This gives both the library folder under the licence and the name of the ini packed
            // in the zip. For example, System gives <licence>/System/<task>/Task.Zip holding
            // System.Ini.
            get { return System_Task ? "System" : "User"; }
        }

        /// <summary>
        /// Copies one library file to the local folder: a web address or a folder path.
        /// </summary>
        private bool Fetch(string Remote_Name, string Local_File)
        {
            // Any failure, such as a missing folder, a download error or an absent file, puts the
            // exception message in the info line and returns false, so callers simply stop.
            try
            {
                Directory.CreateDirectory(Path.GetDirectoryName(Local_File));
                // Trailing separators are trimmed so that joining never doubles them. For example,
                // a library of C:\Lib\ and the name X/available_tasks.Ini copy
                // C:\Lib\X\available_tasks.Ini.
                string Library = Library_TextBox.Text.TrimEnd('/', '\\');
                if (Library.Contains("://"))
                {
                    using (var Client = new System.Net.WebClient())
                        Client.DownloadFile(Library + "/" + Remote_Name, Local_File);
                }
                else
                {
                    // The copy overwrites an earlier one, so each fetch reads the library's
                    // current file.
                    File.Copy(Library + @"\" + Remote_Name.Replace("/", @"\"), Local_File, true);
                }
                return true;
            }
            catch (Exception ex)
            {
                Info_Label.Text = ex.Message;
                return false;
            }
        }

        private void Connect_Button_Click(object sender, EventArgs e)
        {
            var Licenses = new StringCollection();
            // Both lists are cleared before the fetch, so a failed connection leaves them empty,
            // with Fetch's message shown in the info line.
            License_ComboBox.Items.Clear();
            Tasks_ListBox.Items.Clear();
            string Local_License_Ini = The_Local_Path + @"\License.Ini";
            if (!Fetch("License.Ini", Local_License_Ini))
                return;
            // The licence names are the keys of the Export_Task_Form.License section of the
            // fetched file.
            Module1.Get_Ini_Keys(Export_Task_Form.License, ref Licenses, "", Local_License_Ini);
            foreach (string License in Licenses)
                License_ComboBox.Items.Add(License);
            // Setting the index raises SelectedIndexChanged, which fetches the first licence's
            // task list. The Clear above left no selection, so this fires even when 0 was chosen
            // before.
            if (License_ComboBox.Items.Count > 0)
                License_ComboBox.SelectedIndex = 0;
            Info_Label.Text = License_ComboBox.Items.Count + " licence type(s) in the library.";
        }

        /// <summary>
        /// Lists the tasks of the licence that have a task of this panel's kind.
        /// </summary>
        private void License_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            var Tasks = new StringCollection();
            Tasks_ListBox.Items.Clear();
            // Each licence gets its own local subfolder, so the task lists of different licences
            // do not overwrite each other.
            string Local_Tasks_Ini = The_Local_Path + @"\" + License_ComboBox.Text + @"\available_tasks.Ini";
            if (!Fetch(License_ComboBox.Text + "/available_tasks.Ini", Local_Tasks_Ini))
                return;
            Module1.Get_Ini_Keys(Module1.Tasks, ref Tasks, "", Local_Tasks_Ini);
            foreach (string Task in Tasks)
            {
                // A task is listed only when its flag for this kind reads True in any letter case.
                // A missing flag reads as empty and leaves the task out.
                if (Operators.CompareString(Module1.Get_Ini(Task, System_Task ? Export_Task_Form.Has_System_Task : Export_Task_Form.Has_User_Task, "", Local_Tasks_Ini), "True", true) == 0)
                    Tasks_ListBox.Items.Add(Task);
            }
        }

        private void Import_Button_Click(object sender, EventArgs e)
        {
            if (Tasks_ListBox.SelectedItem == null)
                return;
            string Task = Conversions.ToString(Tasks_ListBox.SelectedItem);
            // Task_Exist is checked first, so a new task imports without a prompt. An existing
            // task of the same kind is replaced only when the user answers Yes.
            if (Module1.Task_Exist(System_Task, Task) && Interaction.MsgBox("Task \"" + Task + "\" exists. Replace it?", MsgBoxStyle.YesNo | MsgBoxStyle.Question, "SOLMEREN-Deploy") != MsgBoxResult.Yes)
                return;
            if (Import_Task(License_ComboBox.Text, Task))
                Info_Label.Text = "Task \"" + Task + "\" imported.";
        }

        /// <summary>
        /// Unpacks the library's Task.Zip into the task's folder and merges the task's [Tasks] entry
        /// and section from the packed ini into System.Ini or User.Ini.
        /// </summary>
        public bool Import_Task(string License, string Task)
        {
            string Local_Zip = The_Local_Path + @"\" + License + @"\" + Task_Type + @"\" + Task + @"\Task.Zip";
            if (!Fetch(License + "/" + Task_Type + "/" + Task + "/Task.Zip", Local_Zip))
                return false;
            string Destination = Module1.Get_Task_Production_Location(System_Task, Task);
            // The packed ini sits at the archive's root, so after extraction it lies directly in
            // the production folder as System.Ini or User.Ini.
            string Packed_Ini = Destination + @"\" + Task_Type + ".Ini";
            try
            {
                // Files already in the folder are overwritten without asking. An archive that
                // cannot be read or extracted stops the import with its message shown, before
                // either ini is touched.
                using (ZipFile The_Task_Archive = ZipFile.Read(Local_Zip))
                    The_Task_Archive.ExtractAll(Destination, ExtractExistingFileAction.OverwriteSilently);
            }
            catch (Exception ex)
            {
                Info_Label.Text = ex.Message;
                return false;
            }
            string The_Ini = System_Task ? Module1.System_Ini : Module1.User_Ini;
            var Keys = new StringCollection();
            // Save_Task_Delete for this task runs on the target ini before any of the package's
            // keys are written into it.
            Save_Data.Save_Task_Delete(The_Ini, Task);
            Module1.Get_Ini_Keys(Task, ref Keys, "", Packed_Ini);
            // Each value has the share placeholder replaced by this installation's share path, so
            // paths packed elsewhere point at this share.
            foreach (string Key in Keys)
                Save_Data.Put_Ini(Task, Key, Module1.Get_Ini(Task, Key, "", Packed_Ini).Replace("%SOLMEREN-Deploy_Share%", Module1.Deploy_Share_Gbl), The_Ini);
            // The task's [Tasks] entry comes from the package, falling back to Task_Base_Value
            // when the package has none.
            Save_Data.Put_Ini(Module1.Tasks, Task, Module1.Get_Ini(Module1.Tasks, Task, Module1.Task_Base_Value.ToString(), Packed_Ini), The_Ini);
            // The packed ini is removed once it is merged, so it does not stay among the task's
            // files.
            File.Delete(Packed_Ini);
            var Main = My.MyProject.Forms.SOLMEREN_Deploy_Form;
            Tasks_Class Panel = System_Task ? Main.Tasks_System_Panel : Main.Tasks_User_Panel;
            var The_ListView = Panel.Task_ListView;
            // The list of this kind's tasks and both assignment panels are reloaded, so the main
            // window shows the imported task.
            Module1.Load_Tasks(System_Task, ref The_ListView);
            Main.Assign_System_Panel.Load_Assignments_Task();
            Main.Assign_User_Panel.Load_Assignments_Task();
            return true;
        }
    }
}
