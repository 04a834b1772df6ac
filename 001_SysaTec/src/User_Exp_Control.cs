/*
 * Edits tray icon settings for an idle state and a deploying state at one configuration level,
 * stored as keys in the TrayIcon_Properties section of an ini file. Load_Data turns the level
 * properties into a path held in The_Ini, then fills the controls from that file, from an
 * inherited file or from built-in defaults. Apply runs Save_Data, which clears the keys through
 * Delete and writes the current choices to The_Ini. Handlers toggle dependent controls, cap
 * tooltip and balloon text, enlarge text boxes on hover or focus and enable the Global_Preferences
 * Apply button. Set the level properties before Load, because saving uses the path from the last
 * load.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace SysaTec
{
    public partial class User_Exp_Control : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Builds the control and runs a first load with every level property empty, so the global
        /// settings are shown straight away. The host can set The_Task, The_Task_Item, The_User or
        /// The_System afterwards; the Load handler runs Load_Data again, so the values in place at
        /// that moment decide which file is shown and later saved.
        /// </summary>
        public User_Exp_Control()
        {
            // Hooked here rather than in the designer file, so that UserRoles_Control_Load repeats
            // the load once the host has set the level properties.
            Load += UserRoles_Control_Load;
            KeyDown += User_Exp_Control_KeyDown;
            // With the flag true and every level null, the Load_Data call below resolves only the
            // global system-task file.
            Flag_System_Task = true;
            The_Task = null;
            The_Task_Item = null;
            The_User = null;
            The_System = null;
            // Holds an empty path until Load_Data picks a real one; Save_Data and Delete both
            // write to whatever path is held here.
            The_Ini = "";
            InitializeComponent();
            // Runs before the host can set any level, so it shows global data only. It also fires
            // the CheckedChanged and TextChanged handlers, which enable the Global_Preferences
            // Apply button as a side effect.
            Load_Data();
            // Clears the "STATUS LABEL" placeholder set by the designer, so no status shows until
            // Apply or a reload writes one.
            Status_Label.Text = "";
        }

        private bool _Flag_System_Task;
        /// <summary>
        /// Chooses between the system-task and user-task variants of the global, task and task-item
        /// ini paths. It also selects which default deploying balloon text Load_Data writes. It is
        /// not passed to the user-level or system-level path helpers.
        /// </summary>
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
        /// <summary>
        /// Task name for task-level settings. Operators.CompareString treats null as an empty
        /// string, so null and "" both mean "not at task level" in every test in Load_Data.
        /// </summary>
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
        /// <summary>
        /// Item name below The_Task. Load_Data always passes it together with The_Task and the
        /// system flag, so it picks a file only within that task.
        /// </summary>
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
        /// <summary>
        /// When non-empty, this outranks any task or task-item choice made in Load_Data, because
        /// its test runs later and overwrites The_Ini.
        /// </summary>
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
        /// <summary>
        /// Checked last in Load_Data, so a non-empty value here wins over every other level.
        /// </summary>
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
        /// <summary>
        /// Private path to the ini file for the current level. It is recomputed on each Load_Data
        /// call and read by Data_Exist, Save_Data and Delete, so changing a level property has no
        /// effect on saving until Load_Data runs again.
        /// </summary>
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

        /// <summary>
        /// Load handler. It re-reads the data so that level properties set after the constructor,
        /// but before the control appears, decide the file.
        /// </summary>
        private void UserRoles_Control_Load(object sender, EventArgs e)
        {
            // Any unsaved edits in the controls are replaced by the file values or the defaults.
            Load_Data();
        }

        // Read the data for this level from the ini file
        public bool Load_Data()
        {
            // Stays null unless one of the branches below picks a file. The read block further
            // down tests whether this path exists, so a null value means the defaults are kept.
            string Source_Ini = null;
            string Ini_Text;
            bool Load_Data_Err;

            // Never assigned again, so Load_Data returns true on every path that does not throw.
            // Callers therefore cannot use the result to detect a missing or unreadable file.
            Load_Data_Err = true;

            // Where are we supposed to store the data, global or task ?
            The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
            // Each non-empty level below overwrites The_Ini, so the last matching test wins. For
            // example, with The_Task "T1" and The_User "U1", the path first becomes the T1 task
            // file and is then replaced by the U1 user file.
            if (Operators.CompareString(The_Task, null, true) != 0 // This is the Task level
            )
            {
                The_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
            }

            // Uses The_Task as well, so an item name with an empty task still produces a call with
            // an empty task name.
            if (Operators.CompareString(The_Task_Item, null, true) != 0)
            {
                The_Ini = Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, The_Task, The_Task_Item);
            }

            // Or, this is supposed to store at the User level
            if (Operators.CompareString(The_User, null, true) != 0)
            {
                The_Ini = Module1.Get_User_Agent_Properties_Ini(The_User);
            }

            // As the final test, a non-empty system name replaces whatever path the earlier tests
            // chose.
            if (Operators.CompareString(The_System, null, true) != 0)
            {
                The_Ini = Module1.Get_System_Agent_Properties_Ini(The_System);
            }

            // The condition is true when either The_Task or The_Task_Item is non-empty. For
            // example, The_Task "T1" with an empty item gives false & true, then negated to true,
            // which disables the idle group box. Nothing shown here enables it again on a later
            // load.
            if (!(Operators.CompareString(The_Task, "", true) == 0 & Operators.CompareString(The_Task_Item, "", true) == 0))
            {
                // tasks can not have idle settings
                Idle_GroupBox.Enabled = false;
            }

            // Tests only the file just chosen for this level. If it holds the Tray_Set marker, its
            // own values are used and nothing is inherited.
            if (Data_Exist())
            {
                // Do not use inherited values
                Source_Ini = The_Ini;
                // A heading without an "Inherited" suffix tells the user that the values belong to
                // this level.
                GroupBox3.Text = "Taskbar Icon Options";
            }
            // Task Item options defaults to Task options, if set
            else if (Operators.CompareString(The_Task_Item, null, true) != 0)
            {
                // If not set on task item, then we check out the task options
                if (Operators.CompareString("JUNK", Module1.Get_Ini("TrayIcon_Properties", "Tray_Set", "JUNK", Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task)), true) != 0)
                {
                    // Uses the same "JUNK" sentinel test as Data_Exist, but applies it to the
                    // parent task file, so a task item inherits the task settings only when that
                    // task has saved them.
                    Source_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
                    GroupBox3.Text = "Taskbar Icon Options - Inherited from Task";
                }
                else
                {
                    // and if not set, then go for the global settings
                    Source_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
                    // Reached when neither the item nor its task holds the marker, so global
                    // settings shown for an item skip the task level.
                    GroupBox3.Text = "Taskbar Icon Options - Inherited from Global setting";
                }
            }

            // User and System options never inherits from Task
            else if (Operators.CompareString(The_Task, null, true) != 0
               | Operators.CompareString(The_User, null, true) != 0
               | Operators.CompareString(The_System, null, true) != 0)
            {
                // This branch is reached by a task, user or system level without data of its own.
                // When no branch applies, which means the global level with no data, Source_Ini stays
                // null and the heading keeps its designer text.
                Source_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
                GroupBox3.Text = "Taskbar Icon Options - Inherited from Global setting";
            }

            // Set all to default value
            Idle_Visible_RadioButton.Checked = true;
            // Checking a Visible button unchecks Hidden in the same group box. Hidden's
            // CheckedChanged handler then re-enables the tooltip and balloon checkboxes before
            // they are checked below.
            Work_Visible_RadioButton.Checked = true;
            // Each assignment in this default block can fire a CheckedChanged, ValueChanged or
            // TextChanged handler, and every one of those enables the Global_Preferences Apply
            // button. A plain reload can therefore leave that button enabled.
            Idle_ToolTip_CheckBox.Checked = true;
            Work_ToolTip_CheckBox.Checked = true;
            Idle_ToolTip_TextBox.Text = "SOLMEREN-Deploy - Idle";
            Work_ToolTip_TextBox.Text = "SOLMEREN-Deploy - Active";
            // Unchecks the idle balloon by default while the deploying balloon stays on. Its
            // CheckedChanged handler also disables the idle seconds and text boxes.
            Idle_Balloon_CheckBox.Checked = default;
            Work_Balloon_CheckBox.Checked = true;
            // 60 is the Maximum set on both spinners in the designer, and it is also the default
            // Load_Data uses when a file lacks a seconds key.
            Idle_Balloon_Seconds.Value = new decimal(60);
            Work_Balloon_Seconds.Value = new decimal(60);
            Idle_Balloon_TextBox.Text = "SOLMEREN-Deploy - Idle\r\nWaiting for update requests";
            // The deploying balloon default differs between system tasks and user profile
            // management, and this flag is the only thing that chooses between the two texts.
            if (Flag_System_Task)
            {
                Work_Balloon_TextBox.Text = "SOLMEREN-Deploy is performing system management tasks\r\nInstalling software on your PC.\r\n\r\nClick here to view detailed information.";
            }
            else
            {
                // User profile management
                Work_Balloon_TextBox.Text = "SOLMEREN-Deploy is performing user management tasks\r\nUpdating user settings on your PC.\r\n\r\nClick here to view detailed information.";
            }

            // Nothing is read unless the chosen file exists. Source_Ini is null when no branch above
            // picked a file.
            if (Module1.FileOrDirExists(Source_Ini))
            {
                // Read all data from the ini file
                Idle_Hidden_RadioButton.Checked = Operators.CompareString("Hidden", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Hidden", Source_Ini), true) == 0;
                // Each idle button compares the stored TrayIcon_Idle_Style with its own name, and
                // passes that name as the default, so only a button whose name matches ends up
                // checked. For a stored "Flashing", Hidden, Visible and Window get false and
                // Flashing gets true. If the key is absent, every comparison matches its own
                // default. Each button is then checked in turn, unchecking the one before, and
                // Window, set last, stays checked.
                Idle_Visible_RadioButton.Checked = Operators.CompareString("Visible", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Visible", Source_Ini), true) == 0;
                Idle_Flashing_RadioButton.Checked = Operators.CompareString("Flashing", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Flashing", Source_Ini), true) == 0;
                Idle_Window_RadioButton.Checked = Operators.CompareString("Window", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Window", Source_Ini), true) == 0;
                // The deploying style is read the same way from TrayIcon_Work_Style, with the same
                // outcome when the key is missing: Work_Window_RadioButton stays checked.
                Work_Hidden_RadioButton.Checked = Operators.CompareString("Hidden", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Hidden", Source_Ini), true) == 0;
                Work_Visible_RadioButton.Checked = Operators.CompareString("Visible", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Visible", Source_Ini), true) == 0;
                Work_Flashing_RadioButton.Checked = Operators.CompareString("Flashing", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Flashing", Source_Ini), true) == 0;
                Work_Window_RadioButton.Checked = Operators.CompareString("Window", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Window", Source_Ini), true) == 0;
                // The default here is "", not "Visible", so a file without this key unchecks the
                // tooltip even though the default block checked it. Only a stored "Visible",
                // compared case-insensitively, checks it.
                Idle_ToolTip_CheckBox.Checked = Operators.CompareString("Visible", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Style", "", Source_Ini), true) == 0;
                Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_0", null, Source_Ini);
                if (Operators.CompareString(Ini_Text, null, true) != 0)
                {
                    Idle_ToolTip_TextBox.Text = Ini_Text;
                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_1", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Idle_ToolTip_TextBox.AppendText("\r\n" + Ini_Text);
                    }
                }

                // The deploying tooltip follows the idle logic exactly, using the
                // TrayIcon_Work_ToolTip_* keys.
                Work_ToolTip_CheckBox.Checked = Operators.CompareString("Visible", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Style", "", Source_Ini), true) == 0;
                Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_0", null, Source_Ini);
                if (Operators.CompareString(Ini_Text, null, true) != 0)
                {
                    Work_ToolTip_TextBox.Text = Ini_Text;
                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_1", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Work_ToolTip_TextBox.AppendText("\r\n" + Ini_Text);
                    }
                }

                // As with the tooltips, a missing style key means unchecked, which also disables
                // the seconds and text boxes through the CheckedChanged handler.
                Idle_Balloon_CheckBox.Checked = Operators.CompareString("Visible", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Style", "", Source_Ini), true) == 0;
                // decimal.Parse throws FormatException for non-numeric text. Assigning a value
                // outside the designer range of 10 to 60 throws ArgumentOutOfRangeException, so a
                // stored "5" or "90" stops the load at this line.
                Idle_Balloon_Seconds.Value = decimal.Parse(Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Seconds", "60", Source_Ini));
                Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_0", null, Source_Ini);
                if (Operators.CompareString(Ini_Text, null, true) != 0)
                {
                    Idle_Balloon_TextBox.Text = Ini_Text;
                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_1", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Idle_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    // Each later line is tested on its own, so gaps close up. If _Text_2 is
                    // missing but _Text_3 holds "C", the box reads line0, line1, C.
                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_2", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Idle_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_3", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Idle_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_4", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Idle_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_5", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Idle_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }
                }

                // The deploying balloon mirrors the idle block with TrayIcon_Work_Balloon_* keys,
                // including the "" style default and the 10 to 60 range on the seconds value.
                Work_Balloon_CheckBox.Checked = Operators.CompareString("Visible", Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Style", "", Source_Ini), true) == 0;
                Work_Balloon_Seconds.Value = decimal.Parse(Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Seconds", "60", Source_Ini));
                // Six lines at most are read, matching the six that
                // Work_balloon_TextBox_TextChanged allows and Save_Data writes.
                Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_0", null, Source_Ini);
                if (Operators.CompareString(Ini_Text, null, true) != 0)
                {
                    Work_Balloon_TextBox.Text = Ini_Text;
                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_1", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Work_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_2", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Work_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_3", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Work_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_4", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Work_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }

                    Ini_Text = Module1.Get_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_5", null, Source_Ini);
                    if (Operators.CompareString(Ini_Text, null, true) != 0)
                    {
                        Work_Balloon_TextBox.AppendText("\r\n" + Ini_Text);
                    }
                }
            } // Data found

            // Always true here; see the assignment at the top of the method.
            return Load_Data_Err;
        }

        /// <summary>
        /// Reports whether the file in The_Ini holds the Tray_Set marker, which Save_Data writes
        /// and Delete clears. Load_Data uses it to choose between own and inherited values, so call
        /// it only after Load_Data has set The_Ini.
        /// </summary>
        public bool Data_Exist()
        {
            bool Data_Exist;
            // The result is true whenever Get_Ini returns something other than the "JUNK" default
            // passed to it, compared case-insensitively. A stored "True" gives true, while a
            // stored "junk" counts the same as a missing key.
            Data_Exist = Operators.CompareString("JUNK", Module1.Get_Ini("TrayIcon_Properties", "Tray_Set", "JUNK", The_Ini), true) != 0;
            return Data_Exist;
        }

        // Sve the data to the ini file
        public bool Save_Data()
        {
            // Creates the folder for The_Ini before any write, since levels such as a new task may
            // not have a folder yet. FileInfo.DirectoryName gives the parent folder of the path.
            Directory.CreateDirectory(new FileInfo(The_Ini).DirectoryName);
            bool Save_Data_Err;
            // The whole method is one chain: each write runs only while every earlier write
            // returned true. The first false stops all later writes and becomes the result.
            Save_Data_Err = true;
            // Clears every known key so that stale values from earlier saves do not linger. Its
            // return value is ignored, so the writes below go ahead even if some deletes failed.
            Delete();
            if (Save_Data_Err)
            {
                // The marker is written before any value. If a later write fails, Data_Exist still
                // reports data for this level, and Load_Data reads the partial file rather than
                // inheriting.
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Tray_Set", "True", The_Ini);
            }

            if (Save_Data_Err)
            {
                // Exactly one button in the group normally holds the check, so only one style is
                // written. If none were checked, no style key would be written and the chain would
                // carry on.
                if (Idle_Hidden_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Hidden", The_Ini);
                }
                else if (Idle_Visible_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Visible", The_Ini);
                }
                else if (Idle_Flashing_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Flashing", The_Ini);
                }
                else if (Idle_Window_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", "Window", The_Ini);
                }
            }

            if (Save_Data_Err)
            {
                if (Work_Hidden_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Hidden", The_Ini);
                }
                else if (Work_Visible_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Visible", The_Ini);
                }
                else if (Work_Flashing_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Flashing", The_Ini);
                }
                else if (Work_Window_RadioButton.Checked)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", "Window", The_Ini);
                }
            }

            if (Save_Data_Err)
            {
                // Both tooltip line keys are written with null first, as Delete does, before any
                // new text is written. With the tooltip off, or with only one line, the key not
                // rewritten below is left holding that null instead of its old content.
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_0", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_1", null, The_Ini);
            }

            // When checked, the style and up to two lines are written. When unchecked, only the
            // style "Hidden" is written and the text keys keep their null.
            if (Idle_ToolTip_CheckBox.Checked)
            {
                // Idle Tooltip set
                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Style", "Visible", The_Ini);
                }

                if (Save_Data_Err & Idle_ToolTip_TextBox.Lines.Length > 0)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_0", Idle_ToolTip_TextBox.Lines[0], The_Ini);
                }

                if (Save_Data_Err & Idle_ToolTip_TextBox.Lines.Length > 1)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_1", Idle_ToolTip_TextBox.Lines[1], The_Ini);
                }
            }
            else if (Save_Data_Err)
            {
                // Saving "Hidden" makes Load_Data uncheck the box, since it checks only when the
                // stored value is "Visible".
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Style", "Hidden", The_Ini);
            }

            if (Save_Data_Err)
            {
                // The deploying tooltip repeats the idle steps, first writing null to its two text
                // keys and then writing the style and up to two lines.
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_0", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_1", null, The_Ini);
            }

            if (Work_ToolTip_CheckBox.Checked)
            {
                // Work Tooltip set
                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Style", "Visible", The_Ini);
                }

                if (Save_Data_Err & Work_ToolTip_TextBox.Lines.Length > 0)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_0", Work_ToolTip_TextBox.Lines[0], The_Ini);
                }

                if (Save_Data_Err & Work_ToolTip_TextBox.Lines.Length > 1)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_1", Work_ToolTip_TextBox.Lines[1], The_Ini);
                }
            }
            else if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Style", "Hidden", The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_0", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_1", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_2", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_3", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_4", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_5", null, The_Ini);
            }

            // When checked, the style, up to six lines and the seconds are written. When
            // unchecked, the style becomes "Hidden" and the seconds key is written with null.
            if (Idle_Balloon_CheckBox.Checked)
            {
                // Idle Balloon set
                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Style", "Visible", The_Ini);
                }

                if (Save_Data_Err & Idle_Balloon_TextBox.Lines.Length > 0)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_0", Idle_Balloon_TextBox.Lines[0], The_Ini);
                }

                if (Save_Data_Err & Idle_Balloon_TextBox.Lines.Length > 1)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_1", Idle_Balloon_TextBox.Lines[1], The_Ini);
                }

                if (Save_Data_Err & Idle_Balloon_TextBox.Lines.Length > 2)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_2", Idle_Balloon_TextBox.Lines[2], The_Ini);
                }

                if (Save_Data_Err & Idle_Balloon_TextBox.Lines.Length > 3)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_3", Idle_Balloon_TextBox.Lines[3], The_Ini);
                }

                if (Save_Data_Err & Idle_Balloon_TextBox.Lines.Length > 4)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_4", Idle_Balloon_TextBox.Lines[4], The_Ini);
                }

                if (Save_Data_Err & Idle_Balloon_TextBox.Lines.Length > 5)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_5", Idle_Balloon_TextBox.Lines[5], The_Ini);
                }

                if (Save_Data_Err)
                {
                    // Conversions.ToString turns the decimal into plain text, for example 45 into
                    // "45", which Load_Data reads back with decimal.Parse.
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Seconds", Conversions.ToString(Idle_Balloon_Seconds.Value), The_Ini);
                }
            }
            else
            {
                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Style", "Hidden", The_Ini);
                }

                if (Save_Data_Err)
                {
                    // With the seconds key given null, a later load asks Get_Ini for the "60"
                    // default, so the spinner shows 60 again.
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Seconds", null, The_Ini);
                }
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_0", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_1", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_2", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_3", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_4", null, The_Ini);
            }

            if (Save_Data_Err)
            {
                Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_5", null, The_Ini);
            }

            // This is the last block in the chain. Any failed write before it skips every
            // remaining write here.
            if (Work_Balloon_CheckBox.Checked)
            {
                // Work Balloon set
                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Style", "Visible", The_Ini);
                }

                if (Save_Data_Err & Work_Balloon_TextBox.Lines.Length > 0)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_0", Work_Balloon_TextBox.Lines[0], The_Ini);
                }

                if (Save_Data_Err & Work_Balloon_TextBox.Lines.Length > 1)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_1", Work_Balloon_TextBox.Lines[1], The_Ini);
                }

                if (Save_Data_Err & Work_Balloon_TextBox.Lines.Length > 2)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_2", Work_Balloon_TextBox.Lines[2], The_Ini);
                }

                if (Save_Data_Err & Work_Balloon_TextBox.Lines.Length > 3)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_3", Work_Balloon_TextBox.Lines[3], The_Ini);
                }

                if (Save_Data_Err & Work_Balloon_TextBox.Lines.Length > 4)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_4", Work_Balloon_TextBox.Lines[4], The_Ini);
                }

                if (Save_Data_Err & Work_Balloon_TextBox.Lines.Length > 5)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_5", Work_Balloon_TextBox.Lines[5], The_Ini);
                }

                if (Save_Data_Err)
                {
                    // The spinner's Minimum and Maximum keep the saved value between 10 and 60,
                    // inside the range Load_Data can assign back without throwing.
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Seconds", Conversions.ToString(Work_Balloon_Seconds.Value), The_Ini);
                }
            }
            else
            {
                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Style", "Hidden", The_Ini);
                }

                if (Save_Data_Err)
                {
                    Save_Data_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Seconds", null, The_Ini);
                }
            }

            // False means some write failed and every write after it was skipped.
            // Apply_Button_Click reports that as "not saved", though the writes before the failure
            // have already reached the file.
            return Save_Data_Err;
        }

        // Delete the data
        public bool Delete()
        {
            // Writes null to a fixed list of TrayIcon_Properties keys in The_Ini, stopping at the
            // first write that returns false. Save_Data calls it first, so Delete and Save_Data
            // must cover the same keys.
            bool Delete_Err;
            Delete_Err = true;
            if (Delete_Err)
            {
                // Tray_Set goes first. Even if a later write fails, Data_Exist then reports no
                // data for this level, and Load_Data shows inherited values.
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Tray_Set", null, The_Ini);
            }

            if (Delete_Err)
            {
                // Style keys follow the marker. After them comes a list of keys named after style
                // values, which Save_Data does not write itself.
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Style", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Style", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Visible", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Hidden", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Flashing", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Window", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Style", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Style", null, The_Ini);
            }

            if (Delete_Err)
            {
                // Tooltip and balloon line keys follow, with the same names and counts that
                // Save_Data writes: two per tooltip and six per balloon.
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_0", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_ToolTip_Text_1", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_0", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_ToolTip_Text_1", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Visible", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Hidden", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Style", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Style", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_0", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_1", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_2", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_3", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_4", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Text_5", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_0", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_1", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_2", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_3", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_4", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Text_5", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Visible", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "Hidden", null, The_Ini);
            }

            if (Delete_Err)
            {
                // The seconds keys come last, so a failure earlier in the list leaves them
                // untouched.
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Idle_Balloon_Seconds", null, The_Ini);
            }

            if (Delete_Err)
            {
                Delete_Err = SysaTec.Save_Data.Put_Ini("TrayIcon_Properties", "TrayIcon_Work_Balloon_Seconds", null, The_Ini);
            }

            // True only when every write in the list returned true.
            return Delete_Err;
        }

        // if any checkbox are checked, then enable apply button
        private void Idle_ToolTip_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // The text box follows the checkbox, so tooltip text can only be edited while the
            // tooltip is on.
            Idle_ToolTip_TextBox.Enabled = Idle_ToolTip_CheckBox.Checked;
            // This enables the Apply button on the Global_Preferences form, reached through the VB
            // My.Forms instance, not this control's own Apply_Button. Every change handler below
            // does the same.
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Work_ToolTip_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            Work_ToolTip_TextBox.Enabled = Work_ToolTip_CheckBox.Checked;
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Idle_Balloon_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // The seconds and text boxes follow the checkbox together, matching Save_Data, which
            // writes seconds and text only when the balloon is on.
            Idle_Balloon_Seconds.Enabled = Idle_Balloon_CheckBox.Checked;
            Idle_Balloon_TextBox.Enabled = Idle_Balloon_CheckBox.Checked;
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Work_Balloon_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            Work_Balloon_Seconds.Enabled = Work_Balloon_CheckBox.Checked;
            Work_Balloon_TextBox.Enabled = Work_Balloon_CheckBox.Checked;
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        /// <summary>
        /// CheckedChanged fires both when Hidden becomes checked and when another button in the
        /// group takes the check, so this handler covers both directions.
        /// </summary>
        private void Idle_Hidden_RadioButton_CheckedChanged(object sender, EventArgs e)
        {
            if (Idle_Hidden_RadioButton.Checked)
            {
                Idle_ToolTip_CheckBox.Enabled = false;
                Idle_Balloon_CheckBox.Enabled = false;
                // Unchecking these boxes runs their own handlers, which also disable the tooltip
                // and balloon text boxes and the seconds spinner. A hidden icon therefore saves
                // "Hidden" for tooltip and balloon.
                Idle_ToolTip_CheckBox.Checked = default;
                Idle_Balloon_CheckBox.Checked = default;
            }
            else
            {
                // Leaving Hidden re-enables the checkboxes but does not check them, so the user
                // has to turn the tooltip or balloon back on.
                Idle_ToolTip_CheckBox.Enabled = true;
                Idle_Balloon_CheckBox.Enabled = true;
            }

            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        /// <summary>
        /// Mirrors the idle handler for the deploying group, clearing and disabling the tooltip and
        /// balloon checkboxes while Hidden is chosen.
        /// </summary>
        private void Work_Hidden_RadioButton_CheckedChanged(object sender, EventArgs e)
        {
            if (Work_Hidden_RadioButton.Checked)
            {
                Work_ToolTip_CheckBox.Enabled = false;
                Work_Balloon_CheckBox.Enabled = false;
                Work_ToolTip_CheckBox.Checked = default;
                Work_Balloon_CheckBox.Checked = default;
            }
            else
            {
                Work_ToolTip_CheckBox.Enabled = true;
                Work_Balloon_CheckBox.Enabled = true;
            }

            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        /// <summary>
        /// Any key pressed while the control itself has focus counts as a change and enables the
        /// Global_Preferences Apply button.
        /// </summary>
        private void User_Exp_Control_KeyDown(object sender, KeyEventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        // make idle tooltip box higher when it gets focus or mouse enter it
        private void Idle_ToolTip_TextBox_MouseEnter(object sender, EventArgs e)
        {
            // Height 20 is the collapsed size set in the designer, and the test makes the handler
            // run once. MouseEnter and GotFocus both call it, and only the first of them grows the
            // box.
            if (Idle_ToolTip_TextBox.Height == 20)
            {
                // The four handlers are detached while Height, Top and BorderStyle change and
                // attached again afterwards. Events raised by these changes cannot re-enter the
                // handlers, and each handler stays attached exactly once.
                Idle_ToolTip_TextBox.MouseLeave -= Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter -= Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus -= Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus -= Idle_ToolTip_TextBox_LostFocus;
                // Growing by 14 and moving up by 14 keeps the bottom edge fixed. From the designer
                // top of 119, the box spans 105 to 139 instead of 119 to 139, overlapping the
                // controls above it.
                Idle_ToolTip_TextBox.Height = 34;
                Idle_ToolTip_TextBox.Top -= 14;
                Idle_ToolTip_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Idle_ToolTip_TextBox.MouseLeave += Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter += Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus += Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus += Idle_ToolTip_TextBox_LostFocus;
            }
        }

        private void Idle_ToolTip_TextBox_MouseLeave(object sender, EventArgs e)
        {
            // Any height other than 20 is treated as expanded. Moving the mouse away collapses the
            // box even while it still has keyboard focus.
            if (Idle_ToolTip_TextBox.Height != 20)
            {
                // Height is reset before the handlers are detached, unlike the focus handler, but
                // the height guard still stops a second collapse.
                Idle_ToolTip_TextBox.Height = 20;
                Idle_ToolTip_TextBox.MouseLeave -= Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter -= Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus -= Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus -= Idle_ToolTip_TextBox_LostFocus;
                // Moving down by 14 undoes the shift made on expansion, putting the top back at
                // 119.
                Idle_ToolTip_TextBox.Top += 14;
                Idle_ToolTip_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Idle_ToolTip_TextBox.MouseLeave += Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter += Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus += Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus += Idle_ToolTip_TextBox_LostFocus;
            }
        }

        /// <summary>
        /// Focus from the keyboard expands the box just as the mouse does, so tabbing into it also
        /// shows the taller view.
        /// </summary>
        private void Idle_ToolTip_TextBox_GotFocus(object sender, EventArgs e)
        {
            if (Idle_ToolTip_TextBox.Height == 20)
            {
                Idle_ToolTip_TextBox.MouseLeave -= Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter -= Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus -= Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus -= Idle_ToolTip_TextBox_LostFocus;
                Idle_ToolTip_TextBox.Height = 34;
                Idle_ToolTip_TextBox.Top -= 14;
                Idle_ToolTip_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Idle_ToolTip_TextBox.MouseLeave += Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter += Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus += Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus += Idle_ToolTip_TextBox_LostFocus;
            }
        }

        private void Idle_ToolTip_TextBox_LostFocus(object sender, EventArgs e)
        {
            // Losing focus collapses the box and restores the 3D border. A later MouseLeave then
            // finds height 20 and does nothing.
            if (Idle_ToolTip_TextBox.Height != 20)
            {
                Idle_ToolTip_TextBox.MouseLeave -= Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter -= Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus -= Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus -= Idle_ToolTip_TextBox_LostFocus;
                Idle_ToolTip_TextBox.Height = 20;
                Idle_ToolTip_TextBox.Top += 14;
                Idle_ToolTip_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Idle_ToolTip_TextBox.MouseLeave += Idle_ToolTip_TextBox_MouseLeave;
                Idle_ToolTip_TextBox.MouseEnter += Idle_ToolTip_TextBox_MouseEnter;
                Idle_ToolTip_TextBox.GotFocus += Idle_ToolTip_TextBox_GotFocus;
                Idle_ToolTip_TextBox.LostFocus += Idle_ToolTip_TextBox_LostFocus;
            }
        }

        // make idle balloon box higher when it gets focus or mouse enter it
        private void Idle_Balloon_TextBox_MouseEnter(object sender, EventArgs e)
        {
            // Balloon text needs room for six lines, so this box grows from 20 to 90.
            if (Idle_Balloon_TextBox.Height == 20)
            {
                Idle_Balloon_TextBox.MouseLeave -= Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter -= Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus -= Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus -= Idle_Balloon_TextBox_LostFocus;
                // Growing by 70 and moving up by 70 keeps the bottom edge at 246. From the
                // designer top of 226, the box spans 156 to 246 and covers the checkbox, seconds
                // spinner and labels above it.
                Idle_Balloon_TextBox.Height = 90;
                Idle_Balloon_TextBox.Top -= 70;
                Idle_Balloon_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Idle_Balloon_TextBox.MouseLeave += Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter += Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus += Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus += Idle_Balloon_TextBox_LostFocus;
            }
        }

        private void Idle_Balloon_TextBox_MouseLeave(object sender, EventArgs e)
        {
            // The collapse puts the box back to height 20 and top 226 and restores the 3D border,
            // with the handlers detached during the change.
            if (Idle_Balloon_TextBox.Height != 20)
            {
                Idle_Balloon_TextBox.MouseLeave -= Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter -= Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus -= Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus -= Idle_Balloon_TextBox_LostFocus;
                Idle_Balloon_TextBox.Height = 20;
                Idle_Balloon_TextBox.Top += 70;
                Idle_Balloon_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Idle_Balloon_TextBox.MouseLeave += Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter += Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus += Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus += Idle_Balloon_TextBox_LostFocus;
            }
        }

        private void Idle_Balloon_TextBox_GotFocus(object sender, EventArgs e)
        {
            // Expands on focus with the same 90 and 70 figures as MouseEnter, guarded by the
            // height test so only one expansion happens.
            if (Idle_Balloon_TextBox.Height == 20)
            {
                Idle_Balloon_TextBox.MouseLeave -= Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter -= Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus -= Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus -= Idle_Balloon_TextBox_LostFocus;
                Idle_Balloon_TextBox.Height = 90;
                Idle_Balloon_TextBox.Top -= 70;
                Idle_Balloon_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Idle_Balloon_TextBox.MouseLeave += Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter += Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus += Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus += Idle_Balloon_TextBox_LostFocus;
            }
        }

        private void Idle_Balloon_TextBox_LostFocus(object sender, EventArgs e)
        {
            // Collapses on focus loss. The shared height test keeps MouseLeave and LostFocus from
            // moving the box down twice.
            if (Idle_Balloon_TextBox.Height != 20)
            {
                Idle_Balloon_TextBox.MouseLeave -= Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter -= Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus -= Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus -= Idle_Balloon_TextBox_LostFocus;
                Idle_Balloon_TextBox.Height = 20;
                Idle_Balloon_TextBox.Top += 70;
                Idle_Balloon_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Idle_Balloon_TextBox.MouseLeave += Idle_Balloon_TextBox_MouseLeave;
                Idle_Balloon_TextBox.MouseEnter += Idle_Balloon_TextBox_MouseEnter;
                Idle_Balloon_TextBox.GotFocus += Idle_Balloon_TextBox_GotFocus;
                Idle_Balloon_TextBox.LostFocus += Idle_Balloon_TextBox_LostFocus;
            }
        }

        // make working tooltip box higher when it gets focus or mouse enter it
        private void Work_ToolTip_TextBox_MouseEnter(object sender, EventArgs e)
        {
            // The deploying tooltip box uses the same numbers as the idle one: from 20 to 34 high,
            // moved up 14 from top 119.
            if (Work_ToolTip_TextBox.Height == 20)
            {
                Work_ToolTip_TextBox.MouseLeave -= Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter -= Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus -= Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus -= Work_ToolTip_TextBox_LostFocus;
                Work_ToolTip_TextBox.Height = 34;
                Work_ToolTip_TextBox.Top -= 14;
                Work_ToolTip_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Work_ToolTip_TextBox.MouseLeave += Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter += Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus += Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus += Work_ToolTip_TextBox_LostFocus;
            }
        }

        private void Work_ToolTip_TextBox_MouseLeave(object sender, EventArgs e)
        {
            // Sets Height before detaching the handlers, as the idle tooltip MouseLeave does. The
            // height guard prevents a double collapse.
            if (Work_ToolTip_TextBox.Height != 20)
            {
                Work_ToolTip_TextBox.Height = 20;
                Work_ToolTip_TextBox.MouseLeave -= Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter -= Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus -= Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus -= Work_ToolTip_TextBox_LostFocus;
                Work_ToolTip_TextBox.Top += 14;
                Work_ToolTip_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Work_ToolTip_TextBox.MouseLeave += Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter += Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus += Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus += Work_ToolTip_TextBox_LostFocus;
            }
        }

        private void Work_ToolTip_TextBox_GotFocus(object sender, EventArgs e)
        {
            // Expands on keyboard focus with the same 34 and 14 figures, skipped when the box is
            // already expanded.
            if (Work_ToolTip_TextBox.Height == 20)
            {
                Work_ToolTip_TextBox.MouseLeave -= Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter -= Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus -= Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus -= Work_ToolTip_TextBox_LostFocus;
                Work_ToolTip_TextBox.Height = 34;
                Work_ToolTip_TextBox.Top -= 14;
                Work_ToolTip_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Work_ToolTip_TextBox.MouseLeave += Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter += Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus += Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus += Work_ToolTip_TextBox_LostFocus;
            }
        }

        private void Work_ToolTip_TextBox_LostFocus(object sender, EventArgs e)
        {
            // Collapses back to height 20 at top 119 when focus leaves.
            if (Work_ToolTip_TextBox.Height != 20)
            {
                Work_ToolTip_TextBox.MouseLeave -= Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter -= Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus -= Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus -= Work_ToolTip_TextBox_LostFocus;
                Work_ToolTip_TextBox.Height = 20;
                Work_ToolTip_TextBox.Top += 14;
                Work_ToolTip_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Work_ToolTip_TextBox.MouseLeave += Work_ToolTip_TextBox_MouseLeave;
                Work_ToolTip_TextBox.MouseEnter += Work_ToolTip_TextBox_MouseEnter;
                Work_ToolTip_TextBox.GotFocus += Work_ToolTip_TextBox_GotFocus;
                Work_ToolTip_TextBox.LostFocus += Work_ToolTip_TextBox_LostFocus;
            }
        }

        // make working balloon box higher when it gets focus or mouse enter it
        private void Work_Balloon_TextBox_MouseEnter(object sender, EventArgs e)
        {
            // The deploying balloon box uses the idle balloon numbers: from 20 to 90 high, moved
            // up 70 from top 226.
            if (Work_Balloon_TextBox.Height == 20)
            {
                Work_Balloon_TextBox.MouseLeave -= Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter -= Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus -= Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus -= Work_Balloon_TextBox_LostFocus;
                Work_Balloon_TextBox.Height = 90;
                Work_Balloon_TextBox.Top -= 70;
                Work_Balloon_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Work_Balloon_TextBox.MouseLeave += Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter += Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus += Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus += Work_Balloon_TextBox_LostFocus;
            }
        }

        private void Work_Balloon_TextBox_MouseLeave(object sender, EventArgs e)
        {
            // Restores height 20, top 226 and the 3D border when the mouse leaves.
            if (Work_Balloon_TextBox.Height != 20)
            {
                Work_Balloon_TextBox.MouseLeave -= Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter -= Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus -= Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus -= Work_Balloon_TextBox_LostFocus;
                Work_Balloon_TextBox.Height = 20;
                Work_Balloon_TextBox.Top += 70;
                Work_Balloon_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Work_Balloon_TextBox.MouseLeave += Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter += Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus += Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus += Work_Balloon_TextBox_LostFocus;
            }
        }

        private void Work_Balloon_TextBox_GotFocus(object sender, EventArgs e)
        {
            // Expands on keyboard focus unless MouseEnter already did so.
            if (Work_Balloon_TextBox.Height == 20)
            {
                Work_Balloon_TextBox.MouseLeave -= Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter -= Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus -= Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus -= Work_Balloon_TextBox_LostFocus;
                Work_Balloon_TextBox.Height = 90;
                Work_Balloon_TextBox.Top -= 70;
                Work_Balloon_TextBox.BorderStyle = BorderStyle.FixedSingle;
                Work_Balloon_TextBox.MouseLeave += Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter += Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus += Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus += Work_Balloon_TextBox_LostFocus;
            }
        }

        private void Work_Balloon_TextBox_LostFocus(object sender, EventArgs e)
        {
            // Collapses on focus loss unless MouseLeave already did so.
            if (Work_Balloon_TextBox.Height != 20)
            {
                Work_Balloon_TextBox.MouseLeave -= Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter -= Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus -= Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus -= Work_Balloon_TextBox_LostFocus;
                Work_Balloon_TextBox.Height = 20;
                Work_Balloon_TextBox.Top += 70;
                Work_Balloon_TextBox.BorderStyle = BorderStyle.Fixed3D;
                Work_Balloon_TextBox.MouseLeave += Work_Balloon_TextBox_MouseLeave;
                Work_Balloon_TextBox.MouseEnter += Work_Balloon_TextBox_MouseEnter;
                Work_Balloon_TextBox.GotFocus += Work_Balloon_TextBox_GotFocus;
                Work_Balloon_TextBox.LostFocus += Work_Balloon_TextBox_LostFocus;
            }
        }

        // make sure tool tips are max 2 lines
        private void Idle_ToolTip_TextBox_TextChanged(object sender, EventArgs e)
        {
            string Line_0;
            string Line_1;
            // TextBox.Lines counts a trailing line break as an extra empty line. Pressing Enter at
            // the end of line two ("A\r\nB\r\n") gives three lines and triggers the message.
            if (Idle_ToolTip_TextBox.Lines.Length > 2)
            {
                // The first two lines are saved before the box is cleared, because clearing
                // empties Lines.
                Line_0 = Idle_ToolTip_TextBox.Lines[0];
                Line_1 = Idle_ToolTip_TextBox.Lines[1];
                Interaction.MsgBox("Max 2 lines allowed in ToolTips", MsgBoxStyle.Information);
                // Setting Lines to null empties the box. AppendText then writes the two saved
                // lines and puts the caret at the end. Both steps raise TextChanged again, but
                // with at most two lines the handler only enables the Apply button, so nothing
                // loops.
                Idle_ToolTip_TextBox.Lines = null;
                Idle_ToolTip_TextBox.AppendText(Line_0 + "\r\n" + Line_1);
            }

            // This also runs for text set in code, such as the assignments in Load_Data, not only
            // for typing.
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Work_ToolTip_TextBox_TextChanged(object sender, EventArgs e)
        {
            string Line_0;
            string Line_1;
            // Same two-line cap for the deploying tooltip, matching the two keys Save_Data writes
            // for it.
            if (Work_ToolTip_TextBox.Lines.Length > 2)
            {
                Line_0 = Work_ToolTip_TextBox.Lines[0];
                Line_1 = Work_ToolTip_TextBox.Lines[1];
                Interaction.MsgBox("Max 2 lines allowed in ToolTips", MsgBoxStyle.Information);
                Work_ToolTip_TextBox.Lines = null;
                Work_ToolTip_TextBox.AppendText(Line_0 + "\r\n" + Line_1);
            }

            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Idle_balloon_TextBox_TextChanged(object sender, EventArgs e)
        {
            string Line_0;
            string Line_1;
            string Line_2;
            string Line_3;
            string Line_4;
            string Line_5;
            // Balloons allow six lines, matching keys _Text_0 to _Text_5. A seventh line,
            // including an empty one left by a trailing Enter, triggers the trim.
            if (Idle_Balloon_TextBox.Lines.Length > 6)
            {
                Line_0 = Idle_Balloon_TextBox.Lines[0];
                Line_1 = Idle_Balloon_TextBox.Lines[1];
                Line_2 = Idle_Balloon_TextBox.Lines[2];
                Line_3 = Idle_Balloon_TextBox.Lines[3];
                Line_4 = Idle_Balloon_TextBox.Lines[4];
                Line_5 = Idle_Balloon_TextBox.Lines[5];
                Interaction.MsgBox("Max 6 lines allowed in Balloons", MsgBoxStyle.Information);
                // The box is cleared and the six saved lines rejoined with CRLF. The TextChanged
                // raised by this then sees six lines and does not trim again.
                Idle_Balloon_TextBox.Lines = null;
                Idle_Balloon_TextBox.AppendText(Line_0 + "\r\n" + Line_1 + "\r\n" + Line_2 + "\r\n" + Line_3 + "\r\n" + Line_4 + "\r\n" + Line_5);
            }

            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Work_balloon_TextBox_TextChanged(object sender, EventArgs e)
        {
            string Line_0;
            string Line_1;
            string Line_2;
            string Line_3;
            string Line_4;
            string Line_5;
            // Same six-line cap for the deploying balloon.
            if (Work_Balloon_TextBox.Lines.Length > 6)
            {
                Line_0 = Work_Balloon_TextBox.Lines[0];
                Line_1 = Work_Balloon_TextBox.Lines[1];
                Line_2 = Work_Balloon_TextBox.Lines[2];
                Line_3 = Work_Balloon_TextBox.Lines[3];
                Line_4 = Work_Balloon_TextBox.Lines[4];
                Line_5 = Work_Balloon_TextBox.Lines[5];
                Interaction.MsgBox("Max 6 lines allowed in Balloons", MsgBoxStyle.Information);
                Work_Balloon_TextBox.Lines = null;
                Work_Balloon_TextBox.AppendText(Line_0 + "\r\n" + Line_1 + "\r\n" + Line_2 + "\r\n" + Line_3 + "\r\n" + Line_4 + "\r\n" + Line_5);
            }

            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        /// <summary>
        /// Spinner changes, including the value assignments in Load_Data, count as edits and enable
        /// the Global_Preferences Apply button.
        /// </summary>
        private void Idle_Balloon_Seconds_ValueChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void Work_Balloon_Seconds_ValueChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        // Cancel - go back to initial values
        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            // Reloading discards the edits by running Load_Data again on the current level
            // properties. Since Load_Data returns true unless it throws, the OK message is the one
            // that appears.
            if (Load_Data())
            {
                Status_Label.Text = "Data read OK";
            }
            else
            {
                Status_Label.Text = "Data read Error";
            }
        }

        // Save new values
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            // Writes to The_Ini as chosen by the last Load_Data. A false result means the write
            // chain stopped early, after Delete had already cleared the keys.
            if (Save_Data())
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
