/*
 * Edits the "Maintanance Windows" section of an agent properties ini file: deploy windows per day,
 * wake-up (WOL) windows per day, a grace count, grace minutes and a WOL power-off flag. Load_Data
 * chooses the file by which of The_Task, The_Task_Item, The_User and The_System are set, and shows
 * a parent file's values when that level has none of its own. Save_Data first calls Delete to
 * clear every key, then writes back only the rows that are on. Each panel has an All row and seven
 * day rows. CheckStateChanged handlers switch a panel between All mode, where the days are
 * Indeterminate and follow All, and per-day mode. ValueChanged handlers keep every start no later
 * than its end.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace SysaTec
{
    public partial class Maint_Window_Control : UserControl
    {
        /// <summary>
        /// Builds the controls, then loads once with every level unset, so the panel starts from
        /// the global file. InitializeComponent must come before Load_Data, because Load_Data reads
        /// and sets the controls it creates. The designer property setters also attach every event
        /// handler, so the loads fire the panel handlers.
        /// </summary>
        public Maint_Window_Control()
        {
            // Subscribed before the controls exist. The handler runs when the control is first
            // loaded, after a caller has had the chance to set the level fields that follow
            // construction, so those fields take effect then.
            Load += UserRoles_Control_Load;

            // With all four level fields null, Load_Data uses the global file. Flag_System_Task
            // reaches only the global, task and task item path helpers; the user and system
            // helpers never see it.
            Flag_System_Task = true;
            The_Task = null;
            The_Task_Item = null;
            The_User = null;
            The_System = null;
            // Holds no real path until Load_Data replaces it. Save_Data, Delete and Data_Exist all
            // act on whatever file this names when they run.
            The_Ini = "";

            // This call is required by the Windows Form Designer.
            InitializeComponent();
            // Add any initialization after the InitializeComponent() call.

            _ = Load_Data();

            // Cleared after loading so the designer's placeholder text does not appear. Only the
            // button handlers further down write to it again.
            Status_Label.Text = "";
        }

        /// <summary>
        /// Reloads on the Load event. By this point any level fields set after construction are in
        /// place, so this pass can pick a task, task item, user or system file instead of the
        /// global one. The result is discarded, as in the constructor.
        /// </summary>
        private void UserRoles_Control_Load(object sender, EventArgs e)
        {
            _ = Load_Data();
        }

        /// <summary>
        /// Chooses the file for the most specific level that is set, updates the caption, then
        /// fills the controls from the file the caption names; The_Ini, which Save_Data writes,
        /// is this level's file again afterwards. Exit_Code is never changed, so this returns
        /// true, and problems surface as exceptions.
        /// </summary>
        public bool Load_Data()
        {
            bool Exit_Code = true;

            // Levels are tested from least to most specific, and each one that is set overwrites
            // The_Ini, so the last match wins. Example: with The_Task and The_User both set, the
            // user file is chosen. CompareString treats null and an empty string alike, so either
            // value leaves a level unset.
            The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
            if (Operators.CompareString(The_Task, null, true) != 0)
            {
                // Task level: the file depends on the task name and on the system-task flag.
                The_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
            }
            if (Operators.CompareString(The_Task_Item, null, true) != 0)
            {
                // Task item level: the helper is also given The_Task, so both fields decide which
                // file is used.
                The_Ini = Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, The_Task, The_Task_Item);
            }
            if (Operators.CompareString(The_User, null, true) != 0)
            {
                // User level: the file depends only on the user name.
                The_Ini = Module1.Get_User_Agent_Properties_Ini(The_User);
            }
            if (Operators.CompareString(The_System, null, true) != 0)
            {
                // System level is tested last, so it overrides every other field that is also set.
                The_Ini = Module1.Get_System_Agent_Properties_Ini(The_System);
            }

            // Kept so the level's own file can be put back at the end. From here on The_Ini may
            // point at a parent file whose values are only shown, never written.
            string Own_Ini = The_Ini;
            // Data_Exist reads The_Ini, which at this point still names the level's own file. The
            // test is therefore whether this level has saved windows of its own.
            if (Data_Exist())
            {
                GroupBox3.Text = "Maintanance Windows";
            }
            else if (Operators.CompareString(The_Task_Item, null, true) != 0) // task case
            {
                // A task item with no data of its own looks one level up. It reads the task file's
                // marker directly, without going through The_Ini, and switches to that file only
                // when the marker is there.
                if (Operators.CompareString("JUNK", Module1.Get_Ini("Maintanance Windows", "Maintanance Windows Set", "JUNK", Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task)), true) != 0)
                {
                    The_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);

                    GroupBox3.Text = "Maintanance Windows - Inherited from Task";
                }
                else
                {
                    // The task has no marker either, so the task item falls back two levels, to
                    // the global file.
                    The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);

                    GroupBox3.Text = "Maintanance Windows - Inherited from Global setting";
                }
            }
            else if (Operators.CompareString(The_Task, null, true) != 0 | Operators.CompareString(The_User, null, true) != 0 | Operators.CompareString(The_System, null, true) != 0)
            {
                // Task, user and system levels with no data of their own inherit straight from the
                // global file. When no level field is set, this branch is skipped: The_Ini stays
                // on the global file and the caption keeps its earlier text.
                The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);

                GroupBox3.Text = "Maintanance Windows - Inherited from Global setting";
            }
            // Putting All into Checked first means the Unchecked assignment below always changes
            // state and fires its handler. If All was unchecked from an earlier edit, this line
            // runs the All handler's Checked case. The two Text assignments then reset All to
            // midnight, and through its ValueChanged handlers they reset every day picker as well.
            All_DW_CheckBox.Checked = true;
            All_DW_Start_Time.Text = "00:00";
            All_DW_End_Time.Text = "00:00";
            // Leaving All mode turns every day on, so each day below goes off only when its key is
            // missing.
            All_DW_CheckBox.CheckState = CheckState.Unchecked;
            // Each CheckState assignment below fires that day box's CheckStateChanged handler (a
            // Checked assignment does not under Mono). DW_Day_Checked disables a missing day's
            // pickers and, once no day is left on, puts the panel back in All mode. A day counts as
            // set only when its Start key exists. Because the compare ignores case, a stored
            // "missing" also reads as absent.
            Monday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Monday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            // Times are read only for a day whose box ended up Checked. A missing day keeps
            // whatever its pickers held, and those pickers are disabled. The Text setter parses
            // the stored "HH:mm" string into the picker's Value.
            if (Monday_DW_CheckBox.Checked)
            {
                // The Start key is present here, because it decided the day. The End key is read
                // without checking whether it exists.
                Monday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Monday_Deploy_Start", "", The_Ini);
                Monday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Monday_Deploy_End", "", The_Ini);
            }
            Tuesday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Tuesday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Tuesday_DW_CheckBox.Checked)
            {
                Tuesday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Tuesday_Deploy_Start", "", The_Ini);
                Tuesday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Tuesday_Deploy_End", "", The_Ini);
            }
            // Key names must match the ones Save_Data and Delete use character for character,
            // Wednsday spelling included. Otherwise a saved day reads back as missing.
            Wednsday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Wednsday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Wednsday_DW_CheckBox.Checked)
            {
                Wednsday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Wednsday_Deploy_Start", "", The_Ini);
                Wednsday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Wednsday_Deploy_End", "", The_Ini);
            }
            Thursday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Thursday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Thursday_DW_CheckBox.Checked)
            {
                Thursday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Thursday_Deploy_Start", "", The_Ini);
                Thursday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Thursday_Deploy_End", "", The_Ini);
            }
            // Friday and the days after it are handled like Monday. Each CheckState assignment
            // runs DW_Day_Checked before the time lines that follow it.
            Friday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Friday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Friday_DW_CheckBox.Checked)
            {
                Friday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Friday_Deploy_Start", "", The_Ini);
                Friday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Friday_Deploy_End", "", The_Ini);
            }
            Saturday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Saturday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Saturday_DW_CheckBox.Checked)
            {
                Saturday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Saturday_Deploy_Start", "", The_Ini);
                Saturday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Saturday_Deploy_End", "", The_Ini);
            }
            // Sunday is the last day assigned. If every earlier day was missing, Sunday's
            // Unchecked state is the one that finds no day on and puts the panel back in All mode.
            Sunday_DW_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Sunday_Deploy_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Sunday_DW_CheckBox.Checked)
            {
                Sunday_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Sunday_Deploy_Start", "", The_Ini);
                Sunday_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Sunday_Deploy_End", "", The_Ini);
            }
            // This runs after the days, so a stored All window is applied last. Checking All, or
            // setting its times, copies them into every day picker. When only day keys exist, All
            // stays off.
            if (Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "All_Deploy_Start", "Missing", The_Ini), true) != 0)
            {
                All_DW_CheckBox.CheckState = CheckState.Checked;
                // Example: stored All 22:00 to 23:00. Start becomes 22:00 and, being after the
                // midnight end, pushes the end to 22:00; the end then becomes 23:00. With no End
                // key, the midnight default pulls the start back, so the window ends up 00:00 to
                // 00:00.
                All_DW_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "All_Deploy_Start", "00:00", The_Ini);
                All_DW_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "All_Deploy_End", "00:00", The_Ini);
            }

            // Same reset as for the deploy panel: checking All first makes sure the Unchecked
            // assignment below always fires, so the day clearing always runs.
            All_WOL_CheckBox.Checked = true;
            All_WOL_Start_Time.Text = "00:00";
            All_WOL_End_Time.Text = "00:00";
            // Leaving All mode clears every WOL day, so each day below goes on only when its key is
            // set.
            All_WOL_CheckBox.CheckState = CheckState.Unchecked;
            // A set WOL day fires WOL_Day_Checked, which unlocks its pickers. A missing day is
            // already Unchecked after the clearing, so nothing fires. Unlike the deploy panel,
            // when no WOL day is found the panel is left with nothing on instead of returning to
            // All mode.
            Monday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Monday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Monday_WOL_CheckBox.Checked)
            {
                Monday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Monday_WOL_Start", "", The_Ini);
                Monday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Monday_WOL_End", "", The_Ini);
            }
            Tuesday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Tuesday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Tuesday_WOL_CheckBox.Checked)
            {
                Tuesday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Tuesday_WOL_Start", "", The_Ini);
                Tuesday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Tuesday_WOL_End", "", The_Ini);
            }
            Wednsday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Wednsday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Wednsday_WOL_CheckBox.Checked)
            {
                Wednsday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Wednsday_WOL_Start", "", The_Ini);
                Wednsday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Wednsday_WOL_End", "", The_Ini);
            }
            Thursday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Thursday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Thursday_WOL_CheckBox.Checked)
            {
                Thursday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Thursday_WOL_Start", "", The_Ini);
                Thursday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Thursday_WOL_End", "", The_Ini);
            }
            Friday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Friday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Friday_WOL_CheckBox.Checked)
            {
                Friday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Friday_WOL_Start", "", The_Ini);
                Friday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Friday_WOL_End", "", The_Ini);
            }
            Saturday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Saturday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Saturday_WOL_CheckBox.Checked)
            {
                Saturday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Saturday_WOL_Start", "", The_Ini);
                Saturday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Saturday_WOL_End", "", The_Ini);
            }
            Sunday_WOL_CheckBox.CheckState = Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "Sunday_WOL_Start", "Missing", The_Ini), true) != 0 ? CheckState.Checked : CheckState.Unchecked;
            if (Sunday_WOL_CheckBox.Checked)
            {
                Sunday_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "Sunday_WOL_Start", "", The_Ini);
                Sunday_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "Sunday_WOL_End", "", The_Ini);
            }
            // Same last-wins order as the deploy All keys. A stored All WOL window overrides any
            // WOL day keys, which the All handler turns Indeterminate.
            if (Operators.CompareString("Missing", Module1.Get_Ini("Maintanance Windows", "All_WOL_Start", "Missing", The_Ini), true) != 0)
            {
                All_WOL_CheckBox.CheckState = CheckState.Checked;
                // Setting these Text values runs All's WOL ValueChanged handlers, which copy the
                // times into all seven WOL day pickers.
                All_WOL_Start_Time.Text = Module1.Get_Ini("Maintanance Windows", "All_WOL_Start", "00:00", The_Ini);
                All_WOL_End_Time.Text = Module1.Get_Ini("Maintanance Windows", "All_WOL_End", "00:00", The_Ini);
            }

            // decimal.Parse uses the current culture and throws on text it cannot parse.
            // NumericUpDown throws ArgumentOutOfRangeException for a value below 0 or above its
            // Maximum, which is 99 here and 9999 for minutes. Missing keys give 0 and 10, the
            // designer's defaults.
            Grace_Count.Value = decimal.Parse(Module1.Get_Ini("Maintanance Windows", "Grace_Count", "0", The_Ini));
            Grace_Minutes.Value = decimal.Parse(Module1.Get_Ini("Maintanance Windows", "Grace_Minutes", "10", The_Ini));

            // "True" in any letter case turns the box on. Any other stored text, or a missing key,
            // leaves it off.
            WOL_Power_Off_CheckBox.Checked = Operators.CompareString("True", Module1.Get_Ini("Maintanance Windows", "WOL_Shutdown", "False", The_Ini), true) == 0;
            The_Ini = Own_Ini;

            return Exit_Code;
        }

        /// <summary>
        /// Reports whether The_Ini holds the marker key, with "JUNK" as the not-found default. Any
        /// other stored value counts as set; a stored "junk" in any letter case does not. Save_Data
        /// writes "True" to the marker and Delete writes null to it. Because it reads The_Ini as it
        /// is at call time, calls made outside Load_Data test the level's own file.
        /// </summary>
        public bool Data_Exist()
        {
            bool Exit_Code = Operators.CompareString("JUNK", Module1.Get_Ini("Maintanance Windows", "Maintanance Windows Set", "JUNK", The_Ini), true) != 0;

            return Exit_Code;
        }

        /// <summary>
        /// Rewrites this level's section: it creates the file's folder, clears every key with
        /// Delete, writes the marker, then writes only the rows that are on. Each Put_Ini runs only
        /// while every earlier one has returned true, so the first failure ends the sequence and is
        /// returned. Keys written before that failure stay in the file.
        /// </summary>
        public bool Save_Data()
        {
            bool Exit_Code = true;

            // FileInfo gives the folder of The_Ini. CreateDirectory does nothing when the folder
            // already exists, and is needed before the first write to a level file in a folder
            // that is not there yet.
            System.IO.Directory.CreateDirectory(new System.IO.FileInfo(The_Ini).DirectoryName);
            // The result is discarded, so a failed clear does not stop the save. Clearing first is
            // what removes a day that is now off, since the writes below touch Checked rows only.
            _ = Delete();

            if (Exit_Code)
            {
                // The marker is written first. Once it is in the file, Load_Data shows this
                // level's own values instead of inheriting them, even when no window row is on.
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Maintanance Windows Set", "True", The_Ini);
            }

            // The All deploy keys are written only in All mode. Load_Data applies them after the
            // day keys, so they override any day keys that were also written.
            if (All_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_Deploy_Start", All_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_Deploy_End", All_DW_End_Time.Text, The_Ini);
                }
            }

            // Days in All mode are Indeterminate, not Checked, so they are skipped and only the
            // All keys stand for them. A Checked day writes its pickers' Text, which the "HH:mm"
            // custom format renders as a 24-hour time such as "08:30".
            if (Monday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_Deploy_Start", Monday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_Deploy_End", Monday_DW_End_Time.Text, The_Ini);
                }
            }
            if (Tuesday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_Deploy_Start", Tuesday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_Deploy_End", Tuesday_DW_End_Time.Text, The_Ini);
                }
            }
            // The Wednsday key spelling here must match the one Load_Data and Delete use.
            if (Wednsday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_Deploy_Start", Wednsday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_Deploy_End", Wednsday_DW_End_Time.Text, The_Ini);
                }
            }
            if (Thursday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_Deploy_Start", Thursday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_Deploy_End", Thursday_DW_End_Time.Text, The_Ini);
                }
            }
            if (Friday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_Deploy_Start", Friday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_Deploy_End", Friday_DW_End_Time.Text, The_Ini);
                }
            }
            if (Saturday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_Deploy_Start", Saturday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_Deploy_End", Saturday_DW_End_Time.Text, The_Ini);
                }
            }
            // Sunday is the last deploy row. Seven Checked days plus the marker and the three
            // fixed keys make eleven deploy-side writes at most.
            if (Sunday_DW_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_Deploy_Start", Sunday_DW_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_Deploy_End", Sunday_DW_End_Time.Text, The_Ini);
                }
            }
            // WOL All keys, written only in All mode. With All off and no day Checked, no WOL
            // window key is written, so Load_Data later finds every WOL day missing and the panel
            // comes back with nothing on.
            if (All_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_WOL_Start", All_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_WOL_End", All_WOL_End_Time.Text, The_Ini);
                }
            }

            // Per-day WOL rows follow the same Checked-only rule; Indeterminate days under All are
            // left out.
            if (Monday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_WOL_Start", Monday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_WOL_End", Monday_WOL_End_Time.Text, The_Ini);
                }
            }
            if (Tuesday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_WOL_Start", Tuesday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_WOL_End", Tuesday_WOL_End_Time.Text, The_Ini);
                }
            }
            if (Wednsday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_WOL_Start", Wednsday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_WOL_End", Wednsday_WOL_End_Time.Text, The_Ini);
                }
            }
            if (Thursday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_WOL_Start", Thursday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_WOL_End", Thursday_WOL_End_Time.Text, The_Ini);
                }
            }
            if (Friday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_WOL_Start", Friday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_WOL_End", Friday_WOL_End_Time.Text, The_Ini);
                }
            }
            if (Saturday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_WOL_Start", Saturday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_WOL_End", Saturday_WOL_End_Time.Text, The_Ini);
                }
            }
            if (Sunday_WOL_CheckBox.CheckState == CheckState.Checked)
            {
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_WOL_Start", Sunday_WOL_Start_Time.Text, The_Ini);
                }
                if (Exit_Code)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_WOL_End", Sunday_WOL_End_Time.Text, The_Ini);
                }
            }

            if (Exit_Code)
            {
                // Stored as text, to be read back by Load_Data with decimal.Parse.
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Grace_Count", Conversions.ToString(Grace_Count.Value), The_Ini);
            }

            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Grace_Minutes", Conversions.ToString(Grace_Minutes.Value), The_Ini);
            }


            if (Exit_Code)
            {
                // Either "True" or "False" is written, so after a save that gets this far the key
                // is always present.
                if (WOL_Power_Off_CheckBox.Checked)
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "WOL_Shutdown", "True", The_Ini);
                }
                else
                {
                    Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "WOL_Shutdown", "False", The_Ini);
                }
            }
            return Exit_Code;
        }

        /// <summary>
        /// Writes null for each of the 36 keys Save_Data can write (the marker, 2 + 14 deploy keys,
        /// 2 + 14 WOL keys and 3 fixed keys), stopping at the first failed Put_Ini and returning
        /// false. It acts on The_Ini only and leaves the controls as they are.
        /// </summary>
        public bool Delete()
        {
            bool Exit_Code = true;

            if (Exit_Code)
            {
                // The marker is cleared first. The window and grace keys follow in the order
                // Save_Data writes them.
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Maintanance Windows Set", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_Deploy_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_Deploy_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_Deploy_End", null, The_Ini);
            }
            // WOL keys come after the deploy keys, in the same order as in Save_Data.
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "All_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Monday_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Tuesday_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Wednsday_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Thursday_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Friday_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Saturday_WOL_End", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_WOL_Start", null, The_Ini);
            }
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Sunday_WOL_End", null, The_Ini);
            }

            // Grace and power-off keys come last; Save_Data writes all three on every run that
            // reaches them.
            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Grace_Count", null, The_Ini);
            }

            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "Grace_Minutes", null, The_Ini);
            }

            if (Exit_Code)
            {
                Exit_Code = SysaTec.Save_Data.Put_Ini("Maintanance Windows", "WOL_Shutdown", null, The_Ini);
            }
            return Exit_Code;
        }

        /// <summary>
        /// Switches the deploy panel between its two modes. Unchecked gives per-day mode with every
        /// day on. Checked gives All mode, where the days follow All and are shown as
        /// Indeterminate.
        /// </summary>
        private void All_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            switch (All_DW_CheckBox.CheckState)
            {
                case CheckState.Unchecked:
                    {
                        // Each assignment that changes a box runs DW_Day_Checked's Checked case,
                        // which unlocks that day's pickers. All is already Unchecked at this
                        // point, so the All assignment inside that method fires nothing and the
                        // cascade does not loop. A box that was already Checked fires nothing and
                        // keeps its picker state.
                        Monday_DW_CheckBox.CheckState = CheckState.Checked;
                        Tuesday_DW_CheckBox.CheckState = CheckState.Checked;
                        Wednsday_DW_CheckBox.CheckState = CheckState.Checked;
                        Thursday_DW_CheckBox.CheckState = CheckState.Checked;
                        Friday_DW_CheckBox.CheckState = CheckState.Checked;
                        Saturday_DW_CheckBox.CheckState = CheckState.Checked;
                        Sunday_DW_CheckBox.CheckState = CheckState.Checked;

                        // All's own pickers are locked while per-day mode is active.
                        All_DW_Start_Time.Enabled = false;
                        All_DW_End_Time.Enabled = false;

                        Monday_DW_CheckBox.Enabled = true;
                        Tuesday_DW_CheckBox.Enabled = true;
                        Wednsday_DW_CheckBox.Enabled = true;
                        Thursday_DW_CheckBox.Enabled = true;
                        Friday_DW_CheckBox.Enabled = true;
                        Saturday_DW_CheckBox.Enabled = true;
                        Sunday_DW_CheckBox.Enabled = true;

                        break;
                    }

                case CheckState.Checked:
                    {
                        // Each day takes All's pair first, so switching back to per-day mode
                        // starts every day from the All window. These assignments also run the day
                        // pickers' own ordering handlers. Since All's pair is already in order,
                        // each day ends up equal to it.
                        Monday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Monday_DW_End_Time.Value = All_DW_End_Time.Value;
                        Tuesday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Tuesday_DW_End_Time.Value = All_DW_End_Time.Value;
                        Wednsday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Wednsday_DW_End_Time.Value = All_DW_End_Time.Value;
                        Thursday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Thursday_DW_End_Time.Value = All_DW_End_Time.Value;
                        Friday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Friday_DW_End_Time.Value = All_DW_End_Time.Value;
                        Saturday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Saturday_DW_End_Time.Value = All_DW_End_Time.Value;
                        Sunday_DW_Start_Time.Value = All_DW_Start_Time.Value;
                        Sunday_DW_End_Time.Value = All_DW_End_Time.Value;

                        // Day boxes stay enabled so that a click on one can take the panel out of
                        // All mode; DW_Day_Checked shows that path.
                        All_DW_Start_Time.Enabled = true;
                        All_DW_End_Time.Enabled = true;
                        Monday_DW_CheckBox.Enabled = true;
                        Tuesday_DW_CheckBox.Enabled = true;
                        Wednsday_DW_CheckBox.Enabled = true;
                        Thursday_DW_CheckBox.Enabled = true;
                        Friday_DW_CheckBox.Enabled = true;
                        Saturday_DW_CheckBox.Enabled = true;
                        Sunday_DW_CheckBox.Enabled = true;

                        // Indeterminate marks the days All covers. DW_Day_Checked ignores this
                        // state, and Save_Data skips it because it is not Checked.
                        Monday_DW_CheckBox.CheckState = CheckState.Indeterminate;
                        Tuesday_DW_CheckBox.CheckState = CheckState.Indeterminate;
                        Wednsday_DW_CheckBox.CheckState = CheckState.Indeterminate;
                        Thursday_DW_CheckBox.CheckState = CheckState.Indeterminate;
                        Friday_DW_CheckBox.CheckState = CheckState.Indeterminate;
                        Saturday_DW_CheckBox.CheckState = CheckState.Indeterminate;
                        Sunday_DW_CheckBox.CheckState = CheckState.Indeterminate;

                        // Day pickers are locked, because All's ValueChanged handlers now drive
                        // them.
                        Monday_DW_Start_Time.Enabled = false;
                        Monday_DW_End_Time.Enabled = false;
                        Tuesday_DW_Start_Time.Enabled = false;
                        Tuesday_DW_End_Time.Enabled = false;
                        Wednsday_DW_Start_Time.Enabled = false;
                        Wednsday_DW_End_Time.Enabled = false;
                        Thursday_DW_Start_Time.Enabled = false;
                        Thursday_DW_End_Time.Enabled = false;
                        Friday_DW_Start_Time.Enabled = false;
                        Friday_DW_End_Time.Enabled = false;
                        Saturday_DW_Start_Time.Enabled = false;
                        Saturday_DW_End_Time.Enabled = false;
                        Sunday_DW_Start_Time.Enabled = false;
                        Sunday_DW_End_Time.Enabled = false;
                        break;
                    }

                // Nothing in this class sets All to Indeterminate, so this case does nothing.
                case CheckState.Indeterminate:
                    {
                        break;
                    }
            }
        }

        /// <summary>
        /// Same two modes as the deploy handler, except that leaving All mode clears every WOL day
        /// instead of checking it. WOL then stays off until a day is checked.
        /// </summary>
        private void All_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            switch (All_WOL_CheckBox.CheckState)
            {
                case CheckState.Unchecked:
                    {
                        // Each box that changes runs WOL_Day_Checked's Unchecked case, which locks
                        // that day's pickers. Its own All assignment finds All already Unchecked
                        // and fires nothing.
                        Monday_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Tuesday_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Wednsday_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Thursday_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Friday_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Saturday_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Sunday_WOL_CheckBox.CheckState = CheckState.Unchecked;

                        All_WOL_Start_Time.Enabled = false;
                        All_WOL_End_Time.Enabled = false;

                        Monday_WOL_CheckBox.Enabled = true;
                        Tuesday_WOL_CheckBox.Enabled = true;
                        Wednsday_WOL_CheckBox.Enabled = true;
                        Thursday_WOL_CheckBox.Enabled = true;
                        Friday_WOL_CheckBox.Enabled = true;
                        Saturday_WOL_CheckBox.Enabled = true;
                        Sunday_WOL_CheckBox.Enabled = true;

                        break;
                    }

                case CheckState.Checked:
                    {
                        // Mirrors the deploy copy. Because leaving All mode clears the days, these
                        // copied times survive only as the starting values of days checked
                        // afterwards.
                        Monday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Monday_WOL_End_Time.Value = All_WOL_End_Time.Value;
                        Tuesday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Tuesday_WOL_End_Time.Value = All_WOL_End_Time.Value;
                        Wednsday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Wednsday_WOL_End_Time.Value = All_WOL_End_Time.Value;
                        Thursday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Thursday_WOL_End_Time.Value = All_WOL_End_Time.Value;
                        Friday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Friday_WOL_End_Time.Value = All_WOL_End_Time.Value;
                        Saturday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Saturday_WOL_End_Time.Value = All_WOL_End_Time.Value;
                        Sunday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
                        Sunday_WOL_End_Time.Value = All_WOL_End_Time.Value;

                        All_WOL_Start_Time.Enabled = true;
                        All_WOL_End_Time.Enabled = true;
                        Monday_WOL_CheckBox.Enabled = true;
                        Tuesday_WOL_CheckBox.Enabled = true;
                        Wednsday_WOL_CheckBox.Enabled = true;
                        Thursday_WOL_CheckBox.Enabled = true;
                        Friday_WOL_CheckBox.Enabled = true;
                        Saturday_WOL_CheckBox.Enabled = true;
                        Sunday_WOL_CheckBox.Enabled = true;

                        // Save_Data skips Indeterminate days, so in this mode only the All WOL
                        // keys are stored.
                        Monday_WOL_CheckBox.CheckState = CheckState.Indeterminate;
                        Tuesday_WOL_CheckBox.CheckState = CheckState.Indeterminate;
                        Wednsday_WOL_CheckBox.CheckState = CheckState.Indeterminate;
                        Thursday_WOL_CheckBox.CheckState = CheckState.Indeterminate;
                        Friday_WOL_CheckBox.CheckState = CheckState.Indeterminate;
                        Saturday_WOL_CheckBox.CheckState = CheckState.Indeterminate;
                        Sunday_WOL_CheckBox.CheckState = CheckState.Indeterminate;

                        Monday_WOL_Start_Time.Enabled = false;
                        Monday_WOL_End_Time.Enabled = false;
                        Tuesday_WOL_Start_Time.Enabled = false;
                        Tuesday_WOL_End_Time.Enabled = false;
                        Wednsday_WOL_Start_Time.Enabled = false;
                        Wednsday_WOL_End_Time.Enabled = false;
                        Thursday_WOL_Start_Time.Enabled = false;
                        Thursday_WOL_End_Time.Enabled = false;
                        Friday_WOL_Start_Time.Enabled = false;
                        Friday_WOL_End_Time.Enabled = false;
                        Saturday_WOL_Start_Time.Enabled = false;
                        Saturday_WOL_End_Time.Enabled = false;
                        Sunday_WOL_Start_Time.Enabled = false;
                        Sunday_WOL_End_Time.Enabled = false;
                        break;
                    }

                case CheckState.Indeterminate:
                    {
                        break;
                    }
            }
        }

        /// <summary>
        /// Shared by the seven deploy day handlers, and re-entered during the All cascades.
        /// Example: in All mode, a click turns an Indeterminate day Unchecked, because its Checked
        /// property reads true. The All handler then checks all seven days, this day is unchecked
        /// again, and per-day mode results with six days on.
        /// </summary>
        public void DW_Day_Checked(CheckBox Day_DW_CheckBox, DateTimePicker Day_DW_Start_Time, DateTimePicker Day_DW_End_Time)
        {
            switch (Day_DW_CheckBox.CheckState)
            {
                case CheckState.Unchecked:
                    {
                        All_DW_CheckBox.Enabled = true;
                        // If All was checked, this runs the All handler. That handler sets every
                        // day box Checked and re-enters this method once per day, so this day is
                        // unchecked again after that cascade has finished.
                        All_DW_CheckBox.CheckState = CheckState.Unchecked;
                        // This assignment re-enters the method. The inner pass finds All and the
                        // day already Unchecked, so it only repeats the picker locks and the
                        // count.
                        Day_DW_CheckBox.CheckState = CheckState.Unchecked;
                        Day_DW_Start_Time.Enabled = false;
                        Day_DW_End_Time.Enabled = false;

                        bool Not_Any_Checked;

                        // True when at least one day box reads Checked; an Indeterminate box also
                        // counts, because its Checked property is true. Example: per-day mode with
                        // only Friday on; when Friday is unchecked no box is on, so All is checked
                        // again.
                        Not_Any_Checked = Monday_DW_CheckBox.Checked || Tuesday_DW_CheckBox.Checked || Wednsday_DW_CheckBox.Checked || Thursday_DW_CheckBox.Checked || Friday_DW_CheckBox.Checked || Saturday_DW_CheckBox.Checked || Sunday_DW_CheckBox.Checked;

                        if (!Not_Any_Checked)
                        {
                            // Runs the All handler's Checked case, which copies All's times to
                            // every day and marks the days Indeterminate.
                            All_DW_CheckBox.CheckState = CheckState.Checked;
                        }

                        break;
                    }

                case CheckState.Checked:
                    {
                        // Fires only when All was Checked, reaching the All handler's Unchecked
                        // case, which checks every day. When this method runs from inside that
                        // cascade, All is already Unchecked and nothing fires.
                        All_DW_CheckBox.CheckState = CheckState.Unchecked;
                        All_DW_CheckBox.Enabled = true;
                        Day_DW_Start_Time.Enabled = true;
                        Day_DW_End_Time.Enabled = true;
                        break;
                    }

                case CheckState.Indeterminate:
                    {
                        break;
                    }
            }
        }

        /// <summary>
        /// WOL counterpart of DW_Day_Checked, without the return to All mode: unchecking the last
        /// day leaves WOL with no window. Example: in WOL All mode a click turns Tuesday Unchecked.
        /// All then goes Unchecked, its handler clears all seven days, and the panel ends with
        /// nothing on.
        /// </summary>
        public void WOL_Day_Checked(CheckBox Day_WOL_CheckBox, DateTimePicker Day_WOL_Start_Time, DateTimePicker Day_WOL_End_Time)
        {
            switch (Day_WOL_CheckBox.CheckState)
            {
                case CheckState.Unchecked:
                    {
                        All_WOL_CheckBox.Enabled = true;
                        // From All mode this runs the All handler, which unchecks every day and
                        // re-enters this method once for each day whose state changes.
                        All_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        Day_WOL_Start_Time.Enabled = false;
                        Day_WOL_End_Time.Enabled = false;
                        break;
                    }

                case CheckState.Checked:
                    {
                        // Only fires when All was Checked. In the panel's own flows a day reaches
                        // Checked only in per-day mode, where All is already Unchecked.
                        All_WOL_CheckBox.CheckState = CheckState.Unchecked;
                        All_WOL_CheckBox.Enabled = true;
                        Day_WOL_Start_Time.Enabled = true;
                        Day_WOL_End_Time.Enabled = true;
                        break;
                    }

                case CheckState.Indeterminate:
                    {
                        break;
                    }
            }
        }

        /// <summary>
        /// The Monday_DW_CheckBox setter attaches this to CheckStateChanged, the same event the
        /// other six deploy days use.
        /// </summary>
        private void Monday_DW_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            DW_Day_Checked(Monday_DW_CheckBox, Monday_DW_Start_Time, Monday_DW_End_Time);
        }

        private void Tuesday_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            // Each forwarder passes its own box and pickers, so DW_Day_Checked changes only that
            // day's pickers, plus the All box.
            DW_Day_Checked(Tuesday_DW_CheckBox, Tuesday_DW_Start_Time, Tuesday_DW_End_Time);
        }

        private void Wednsday_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            DW_Day_Checked(Wednsday_DW_CheckBox, Wednsday_DW_Start_Time, Wednsday_DW_End_Time);
        }

        private void Thursday_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            DW_Day_Checked(Thursday_DW_CheckBox, Thursday_DW_Start_Time, Thursday_DW_End_Time);
        }

        private void Friday_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            DW_Day_Checked(Friday_DW_CheckBox, Friday_DW_Start_Time, Friday_DW_End_Time);
        }

        private void Saturday_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            DW_Day_Checked(Saturday_DW_CheckBox, Saturday_DW_Start_Time, Saturday_DW_End_Time);
        }

        private void Sunday_DW_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            DW_Day_Checked(Sunday_DW_CheckBox, Sunday_DW_Start_Time, Sunday_DW_End_Time);
        }

        private void Monday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            // The WOL forwarders pair each box with its own pickers in the same way, for
            // WOL_Day_Checked.
            WOL_Day_Checked(Monday_WOL_CheckBox, Monday_WOL_Start_Time, Monday_WOL_End_Time);
        }

        private void Tuesday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            WOL_Day_Checked(Tuesday_WOL_CheckBox, Tuesday_WOL_Start_Time, Tuesday_WOL_End_Time);
        }

        private void Wednsday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            WOL_Day_Checked(Wednsday_WOL_CheckBox, Wednsday_WOL_Start_Time, Wednsday_WOL_End_Time);
        }

        private void Thursday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            WOL_Day_Checked(Thursday_WOL_CheckBox, Thursday_WOL_Start_Time, Thursday_WOL_End_Time);
        }

        private void Friday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            WOL_Day_Checked(Friday_WOL_CheckBox, Friday_WOL_Start_Time, Friday_WOL_End_Time);
        }

        private void Saturday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            WOL_Day_Checked(Saturday_WOL_CheckBox, Saturday_WOL_Start_Time, Saturday_WOL_End_Time);
        }

        private void Sunday_WOL_CheckBox_CheckStateChanged(object sender, EventArgs e)
        {
            WOL_Day_Checked(Sunday_WOL_CheckBox, Sunday_WOL_Start_Time, Sunday_WOL_End_Time);
        }

        /// <summary>
        /// Keeps All's start no later than its end by raising the end, then copies the start to
        /// every day. Raising the end runs All_DW_End_Time_ValueChanged, which copies the new end
        /// to the days before the starts are copied. Example: All 08:00 to 10:00 with the start
        /// moved to 11:00 gives an end of 11:00, day ends of 11:00, then day starts of 11:00.
        /// </summary>
        private void All_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            // Only TimeOfDay is compared, because designer values carry a 1900 date while
            // Text-parsed values carry another date.
            if (All_DW_Start_Time.Value.TimeOfDay > All_DW_End_Time.Value.TimeOfDay)
            {
                All_DW_End_Time.Value = All_DW_Start_Time.Value;
            }

            // The copy runs whether or not All is checked. In per-day mode All's pickers are
            // locked, so only code reaches this handler then.
            Monday_DW_Start_Time.Value = All_DW_Start_Time.Value;
            Tuesday_DW_Start_Time.Value = All_DW_Start_Time.Value;
            Wednsday_DW_Start_Time.Value = All_DW_Start_Time.Value;
            Thursday_DW_Start_Time.Value = All_DW_Start_Time.Value;
            Friday_DW_Start_Time.Value = All_DW_Start_Time.Value;
            Saturday_DW_Start_Time.Value = All_DW_Start_Time.Value;
            Sunday_DW_Start_Time.Value = All_DW_Start_Time.Value;
        }

        /// <summary>
        /// Mirror of the start handler: it lowers the start when the end drops below it, then
        /// copies the end to every day. Example: All 08:00 to 10:00 with the end moved to 07:00
        /// gives a start of 07:00, copied to the day starts, then day ends of 07:00.
        /// </summary>
        private void All_DW_End_Time_ValueChanged(object sender, EventArgs e)
        {
            if (All_DW_Start_Time.Value.TimeOfDay > All_DW_End_Time.Value.TimeOfDay)
            {
                All_DW_Start_Time.Value = All_DW_End_Time.Value;
            }

            // Day end pickers get the same date part as All's, so later TimeOfDay comparisons
            // between a day's pair behave as they do for All's.
            Monday_DW_End_Time.Value = All_DW_End_Time.Value;
            Tuesday_DW_End_Time.Value = All_DW_End_Time.Value;
            Wednsday_DW_End_Time.Value = All_DW_End_Time.Value;
            Thursday_DW_End_Time.Value = All_DW_End_Time.Value;
            Friday_DW_End_Time.Value = All_DW_End_Time.Value;
            Saturday_DW_End_Time.Value = All_DW_End_Time.Value;
            Sunday_DW_End_Time.Value = All_DW_End_Time.Value;
        }

        /// <summary>
        /// WOL copy of the All start rule, feeding the seven WOL day start pickers.
        /// </summary>
        private void All_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (All_WOL_Start_Time.Value.TimeOfDay > All_WOL_End_Time.Value.TimeOfDay)
            {
                All_WOL_End_Time.Value = All_WOL_Start_Time.Value;
            }

            Monday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
            Tuesday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
            Wednsday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
            Thursday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
            Friday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
            Saturday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
            Sunday_WOL_Start_Time.Value = All_WOL_Start_Time.Value;
        }

        /// <summary>
        /// WOL copy of the All end rule, feeding the seven WOL day end pickers.
        /// </summary>
        private void All_WOL_End_Time_ValueChanged(object sender, EventArgs e)
        {
            if (All_WOL_Start_Time.Value.TimeOfDay > All_WOL_End_Time.Value.TimeOfDay)
            {
                All_WOL_Start_Time.Value = All_WOL_End_Time.Value;
            }

            Monday_WOL_End_Time.Value = All_WOL_End_Time.Value;
            Tuesday_WOL_End_Time.Value = All_WOL_End_Time.Value;
            Wednsday_WOL_End_Time.Value = All_WOL_End_Time.Value;
            Thursday_WOL_End_Time.Value = All_WOL_End_Time.Value;
            Friday_WOL_End_Time.Value = All_WOL_End_Time.Value;
            Saturday_WOL_End_Time.Value = All_WOL_End_Time.Value;
            Sunday_WOL_End_Time.Value = All_WOL_End_Time.Value;
        }

        /// <summary>
        /// Day rows apply the same ordering rule but copy nothing. Raising the end fires that day's
        /// end handler, which then finds the two times equal and stops, so the pair never loops.
        /// </summary>
        private void Monday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Monday_DW_Start_Time.Value.TimeOfDay > Monday_DW_End_Time.Value.TimeOfDay)
            {
                Monday_DW_End_Time.Value = Monday_DW_Start_Time.Value;
            }
        }

        /// <summary>
        /// Same rule for Tuesday; a start equal to the end is allowed and left as is.
        /// </summary>
        private void Tuesday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Tuesday_DW_Start_Time.Value.TimeOfDay > Tuesday_DW_End_Time.Value.TimeOfDay)
            {
                Tuesday_DW_End_Time.Value = Tuesday_DW_Start_Time.Value;
            }
        }

        private void Wednsday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Wednsday_DW_Start_Time.Value.TimeOfDay > Wednsday_DW_End_Time.Value.TimeOfDay)
            {
                Wednsday_DW_End_Time.Value = Wednsday_DW_Start_Time.Value;
            }
        }

        private void Thursday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Thursday_DW_Start_Time.Value.TimeOfDay > Thursday_DW_End_Time.Value.TimeOfDay)
            {
                Thursday_DW_End_Time.Value = Thursday_DW_Start_Time.Value;
            }
        }

        private void Friday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Friday_DW_Start_Time.Value.TimeOfDay > Friday_DW_End_Time.Value.TimeOfDay)
            {
                Friday_DW_End_Time.Value = Friday_DW_Start_Time.Value;
            }
        }

        private void Saturday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Saturday_DW_Start_Time.Value.TimeOfDay > Saturday_DW_End_Time.Value.TimeOfDay)
            {
                Saturday_DW_End_Time.Value = Saturday_DW_Start_Time.Value;
            }
        }

        private void Sunday_DW_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Sunday_DW_Start_Time.Value.TimeOfDay > Sunday_DW_End_Time.Value.TimeOfDay)
            {
                Sunday_DW_End_Time.Value = Sunday_DW_Start_Time.Value;
            }
        }

        /// <summary>
        /// End handlers lower the start instead. Example: Monday 09:00 to 17:00 with the end set to
        /// 08:00 gives 08:00 to 08:00. Because start never passes end within one day, a window
        /// cannot run past midnight.
        /// </summary>
        private void Monday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Monday_DW_Start_Time.Value.TimeOfDay > Monday_DW_End_Time.Value.TimeOfDay)
            {
                Monday_DW_Start_Time.Value = Monday_DW_End_Time.Value;
            }
        }

        /// <summary>
        /// Same rule for Tuesday. When All copies its ends into the days, this handler can pull a
        /// day's start down before the start copy arrives.
        /// </summary>
        private void tuesday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Tuesday_DW_Start_Time.Value.TimeOfDay > Tuesday_DW_End_Time.Value.TimeOfDay)
            {
                Tuesday_DW_Start_Time.Value = Tuesday_DW_End_Time.Value;
            }
        }

        private void wednsday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Wednsday_DW_Start_Time.Value.TimeOfDay > Wednsday_DW_End_Time.Value.TimeOfDay)
            {
                Wednsday_DW_Start_Time.Value = Wednsday_DW_End_Time.Value;
            }
        }

        private void thursday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Thursday_DW_Start_Time.Value.TimeOfDay > Thursday_DW_End_Time.Value.TimeOfDay)
            {
                Thursday_DW_Start_Time.Value = Thursday_DW_End_Time.Value;
            }
        }

        private void friday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Friday_DW_Start_Time.Value.TimeOfDay > Friday_DW_End_Time.Value.TimeOfDay)
            {
                Friday_DW_Start_Time.Value = Friday_DW_End_Time.Value;
            }
        }

        private void saturday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Saturday_DW_Start_Time.Value.TimeOfDay > Saturday_DW_End_Time.Value.TimeOfDay)
            {
                Saturday_DW_Start_Time.Value = Saturday_DW_End_Time.Value;
            }
        }

        private void sunday_DW_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Sunday_DW_Start_Time.Value.TimeOfDay > Sunday_DW_End_Time.Value.TimeOfDay)
            {
                Sunday_DW_Start_Time.Value = Sunday_DW_End_Time.Value;
            }
        }

        /// <summary>
        /// WOL day pairs follow the same start-raises-end rule as the deploy days.
        /// </summary>
        private void Monday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Monday_WOL_Start_Time.Value.TimeOfDay > Monday_WOL_End_Time.Value.TimeOfDay)
            {
                Monday_WOL_End_Time.Value = Monday_WOL_Start_Time.Value;
            }
        }

        private void Tuesday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Tuesday_WOL_Start_Time.Value.TimeOfDay > Tuesday_WOL_End_Time.Value.TimeOfDay)
            {
                Tuesday_WOL_End_Time.Value = Tuesday_WOL_Start_Time.Value;
            }
        }

        private void Wednsday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Wednsday_WOL_Start_Time.Value.TimeOfDay > Wednsday_WOL_End_Time.Value.TimeOfDay)
            {
                Wednsday_WOL_End_Time.Value = Wednsday_WOL_Start_Time.Value;
            }
        }

        private void Thursday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Thursday_WOL_Start_Time.Value.TimeOfDay > Thursday_WOL_End_Time.Value.TimeOfDay)
            {
                Thursday_WOL_End_Time.Value = Thursday_WOL_Start_Time.Value;
            }
        }

        private void Friday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Friday_WOL_Start_Time.Value.TimeOfDay > Friday_WOL_End_Time.Value.TimeOfDay)
            {
                Friday_WOL_End_Time.Value = Friday_WOL_Start_Time.Value;
            }
        }

        private void Saturday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Saturday_WOL_Start_Time.Value.TimeOfDay > Saturday_WOL_End_Time.Value.TimeOfDay)
            {
                Saturday_WOL_End_Time.Value = Saturday_WOL_Start_Time.Value;
            }
        }

        private void Sunday_WOL_Start_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Sunday_WOL_Start_Time.Value.TimeOfDay > Sunday_WOL_End_Time.Value.TimeOfDay)
            {
                Sunday_WOL_End_Time.Value = Sunday_WOL_Start_Time.Value;
            }
        }

        /// <summary>
        /// WOL end handlers lower the start, as the deploy ones do. Example: Monday WOL 01:00 to
        /// 05:00 with the end set to 00:30 gives 00:30 to 00:30.
        /// </summary>
        private void Monday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Monday_WOL_Start_Time.Value.TimeOfDay > Monday_WOL_End_Time.Value.TimeOfDay)
            {
                Monday_WOL_Start_Time.Value = Monday_WOL_End_Time.Value;
            }
        }

        private void tuesday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Tuesday_WOL_Start_Time.Value.TimeOfDay > Tuesday_WOL_End_Time.Value.TimeOfDay)
            {
                Tuesday_WOL_Start_Time.Value = Tuesday_WOL_End_Time.Value;
            }
        }

        private void wednsday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Wednsday_WOL_Start_Time.Value.TimeOfDay > Wednsday_WOL_End_Time.Value.TimeOfDay)
            {
                Wednsday_WOL_Start_Time.Value = Wednsday_WOL_End_Time.Value;
            }
        }

        private void thursday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Thursday_WOL_Start_Time.Value.TimeOfDay > Thursday_WOL_End_Time.Value.TimeOfDay)
            {
                Thursday_WOL_Start_Time.Value = Thursday_WOL_End_Time.Value;
            }
        }

        private void friday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Friday_WOL_Start_Time.Value.TimeOfDay > Friday_WOL_End_Time.Value.TimeOfDay)
            {
                Friday_WOL_Start_Time.Value = Friday_WOL_End_Time.Value;
            }
        }

        private void saturday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Saturday_WOL_Start_Time.Value.TimeOfDay > Saturday_WOL_End_Time.Value.TimeOfDay)
            {
                Saturday_WOL_Start_Time.Value = Saturday_WOL_End_Time.Value;
            }
        }

        private void sunday_WOL_end_Time_ValueChanged(object sender, EventArgs e)
        {
            if (Sunday_WOL_Start_Time.Value.TimeOfDay > Sunday_WOL_End_Time.Value.TimeOfDay)
            {
                Sunday_WOL_Start_Time.Value = Sunday_WOL_End_Time.Value;
            }
        }

        /// <summary>
        /// Rereads this level's settings, dropping unsaved edits, and reports the outcome on
        /// Status_Label.
        /// </summary>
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

        /// <summary>
        /// Saves to this level's own file and reports the outcome. Controls and caption are not
        /// reloaded, so a level that was showing inherited values keeps its "Inherited" caption
        /// until Load_Data runs again, even though its own file now holds the marker.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (Save_Data())
            {
                Status_Label.Text = "Data save OK";
            }
            else
            {
                // Shown when any Put_Ini returned false. Keys written before that call, and the
                // clearing done by Delete, remain in the file.
                Status_Label.Text = "Data save Error. Not saved";
            }
        }
    }
}
