/*
 * Edits the eMail settings stored in one ini file: whether mail is sent on success and on error or
 * timeout, the From, To, Subject and priority of each, and the error-count and minutes thresholds.
 * Load_Data picks the ini for the level being edited, with the last set name winning in the order
 * task, task item, user, system. When that ini has no eMail data, it reads an inherited file
 * instead and fills the controls from it. Save_Data always writes to the level's own ini. The name
 * properties must be set before Load_Data runs, which happens in the constructor and again on the
 * Load event; every edit handler enables the Apply button of the Global_Preferences form.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec;

public partial class Mail_Control
{

    /// <summary>
    /// True selects the system variant of the global, task and task item ini paths and the system
    /// default subjects; false selects the user variant. The constructor sets it to true.
    /// </summary>
    private bool _Flag_System_Task;
    private string _The_Task;
    private string _The_Task_Item;
    private string _The_User;
    private string _The_System;
    /// <summary>
    /// Ini of the level being edited, set by Load_Data and used by Data_Exist, Save_Data and
    /// Delete. It can differ from the file Load_Data actually reads when settings are inherited.
    /// </summary>
    private string _The_Ini;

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
    /// Load_Data runs here while all four names are null, so it reads the global ini. Names the
    /// caller sets after construction take effect only when Load_Data runs again from the Load
    /// event.
    /// </summary>
    public Mail_Control()
    {
        Load += UserRoles_Control_Load;

        // Default is System Task
        Flag_System_Task = true;
        The_Task = null;
        The_Task_Item = null;
        The_User = null;
        The_System = null;

        The_Ini = "";

        // This call is required by the designer.
        InitializeComponent();

        // Must follow InitializeComponent because it sets control values. The change handlers are
        // already attached at this point, so they fire during this load too.
        Load_Data();

        // Clears the designer placeholder text; Load_Data itself never writes this label.
        Status_Label.Text = "";

    }

    /// <summary>
    /// Reloads with whatever The_Task, The_Task_Item, The_User and The_System hold when the control
    /// is first loaded.
    /// </summary>
    private void UserRoles_Control_Load(object sender, EventArgs e)
    {

        Load_Data();
    }

    /// <summary>
    /// Returns true in every path. Ini and conversion errors are not caught here, so they reach the
    /// caller.
    /// </summary>
    public bool Load_Data()
    {
        string The_File = null;
        string Temp_String;
        bool The_Return = true;

        // Build ini file name
        The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);

        // Each later non-empty name replaces the earlier choice, so the precedence is system, then
        // user, then task item, then task, then global. For example, task A plus user u ends on
        // the user ini.
        if (!string.IsNullOrEmpty(The_Task))
        {
            The_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
        }

        // The task item path is built from both The_Task and The_Task_Item.
        if (!string.IsNullOrEmpty(The_Task_Item))
        {
            The_Ini = Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, The_Task, The_Task_Item);
        }

        if (!string.IsNullOrEmpty(The_User))
        {
            // The user and system paths do not depend on Flag_System_Task.
            The_Ini = Module1.Get_User_Agent_Properties_Ini(The_User);
        }

        if (!string.IsNullOrEmpty(The_System))
        {
            The_Ini = Module1.Get_System_Agent_Properties_Ini(The_System);
        }

        // Does it exist, this one
        if (Data_Exist())
        {
            // The level has its own eMail data, so it is read directly and the title carries no
            // inherited note.
            The_File = The_Ini;
            GroupBox3.Text = "eMail Options";
        }
        else
        {
            // A task item without its own data inherits from its task when the task ini has
            // Email_Set, and otherwise from the global ini.
            if (!string.IsNullOrEmpty(The_Task_Item))
            {
                // Signals if there are email set up for this task item
                Temp_String = Module1.Get_Ini("eMail", "Email_Set", "JUNK", Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task));

                if (!string.Equals(Temp_String, "JUNK", StringComparison.CurrentCultureIgnoreCase))
                {
                    The_File = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
                    GroupBox3.Text = "eMail Options - Inherited from Task";
                }
                else
                {
                    The_File = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
                    GroupBox3.Text = "eMail Options - Inherited from Global setting";
                }
            }
            else if (!string.IsNullOrEmpty(The_Task) || !string.IsNullOrEmpty(The_User) || !string.IsNullOrEmpty(The_System))
            {
                // Task, user and system levels inherit straight from the global ini. At global
                // level with no Email_Set, none of these branches runs and The_File stays null.
                The_File = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
                GroupBox3.Text = "eMail Options - Inherited from Global setting";
            }
        }

        // Resets every control before reading, so values from an earlier load do not carry over. A
        // count of 1 and 60 minutes lie within the designer ranges of 1 to 1000 and 1 to 240.
        Mail_On_Success_CheckBox.Checked = false;
        Mail_On_Error_CheckBox.Checked = false;
        Success_To_TextBox.Text = "";
        Error_To_TextBox.Text = "";
        Mail_After_CheckBox.Checked = false;
        Not_Finished_CheckBox.Checked = false;
        Mail_After_Count.Value = 1;
        Mail_After_Minutes.Value = 60;


        // Define default From, Subject
        if (Flag_System_Task)
        {
            // Default From and Subject, replaced below only when the matching mail type is enabled
            // in the file. The percent tokens stay literal text; nothing in this file substitutes
            // them.
            Success_From_TextBox.Text = "SOLMEREN-Deploy@SOLMEREN-Deploy.example";
            Error_From_TextBox.Text = "SOLMEREN-Deploy@SOLMEREN-Deploy.example";
            Success_Subject_TextBox.Text = "SOLMEREN-Deploy System Success %Computername%.%UserDNSdomain%";
            Error_Subject_TextBox.Text = "SOLMEREN-Deploy System Error %Computername%.%UserDNSdomain%";
        }
        else
        {
            Success_From_TextBox.Text = "SOLMEREN-Deploy@SOLMEREN-Deploy.example";
            Error_From_TextBox.Text = "SOLMEREN-Deploy@SOLMEREN-Deploy.example";
            Success_Subject_TextBox.Text = "SOLMEREN-Deploy User Success %Computername%.%UserDNSdomain%\\%UserName%";
            Error_Subject_TextBox.Text = "SOLMEREN-Deploy User Error %Computername%.%UserDNSdomain%\\%UserName%";
        }

        // Can we read file ?
        if (Module1.FileOrDirExists(The_File))
        {

            // Only the text True, ignoring case, enables a mail type. A missing key or any other
            // value leaves it off.
            if (string.Equals(Module1.Get_Ini("eMail", "Success_Enabled", null, The_File), "True", StringComparison.CurrentCultureIgnoreCase))
            {
                Mail_On_Success_CheckBox.Checked = true;
            }
            else
            {
                Mail_On_Success_CheckBox.Checked = false;
            }

            if (string.Equals(Module1.Get_Ini("eMail", "Error_Enabled", null, The_File), "True", StringComparison.CurrentCultureIgnoreCase))
            {
                Mail_On_Error_CheckBox.Checked = true;
            }
            else
            {
                Mail_On_Error_CheckBox.Checked = false;
            }

            // Setting Checked above already fired the CheckedChanged handlers, so the fields are
            // enabled before these reads. A disabled type keeps the default From and Subject and
            // an empty To.
            if (Mail_On_Success_CheckBox.Checked)
            {
                Success_From_TextBox.Text = Module1.Get_Ini("eMail", "Success_From", null, The_File);
                Success_To_TextBox.Text = Module1.Get_Ini("eMail", "Success_To", null, The_File);
                Success_Subject_TextBox.Text = Module1.Get_Ini("eMail", "Success_Subject", null, The_File);

            }

            if (Mail_On_Error_CheckBox.Checked)
            {
                Error_From_TextBox.Text = Module1.Get_Ini("eMail", "Error_From", null, The_File);
                Error_To_TextBox.Text = Module1.Get_Ini("eMail", "Error_To", null, The_File);
                Error_Subject_TextBox.Text = Module1.Get_Ini("eMail", "Error_Subject", null, The_File);
                // Save_Data writes Error_Count only when its checkbox is checked, so a missing key
                // reads as 0 and means off. These reads come after Mail_On_Error_CheckBox became
                // checked, and that handler forces the count box on and the minutes box off; the
                // values read here override those settings.
                Temp_String = Module1.Get_Ini("eMail", "Error_Count", "0", The_File);

                if (Conversions.ToDouble(Temp_String) == 0)
                {
                    Mail_After_CheckBox.Checked = false;
                }
                else
                {
                    Mail_After_CheckBox.Checked = true;
                }

                // Only values at or above Minimum are applied. A value above Maximum (1000) still
                // reaches NumericUpDown.Value, which throws ArgumentOutOfRangeException.
                if (Conversions.ToDouble(Temp_String) >= Convert.ToDouble(Mail_After_Count.Minimum))
                {
                    Mail_After_Count.Value = Conversions.ToDecimal(Temp_String);
                }


                // Minutes follow the same rule. A value of 0 or a missing key leaves the box off
                // and the value at 60, while 45 checks the box and sets 45; a value above 240
                // makes the setter throw.
                Temp_String = Module1.Get_Ini("eMail", "Error_Minutes", "0", The_File);

                if (Conversions.ToDouble(Temp_String) == 0)
                {
                    Not_Finished_CheckBox.Checked = false;
                }
                else
                {
                    Not_Finished_CheckBox.Checked = true;
                }

                if (Conversions.ToDouble(Temp_String) >= Convert.ToDouble(Mail_After_Minutes.Minimum))
                {
                    Mail_After_Minutes.Value = Conversions.ToDecimal(Temp_String);
                }
            }

            // Success priority is read even when success mail is off. A value other than Low,
            // Normal or High, ignoring case, leaves the radio buttons as they were.
            Temp_String = Module1.Get_Ini("eMail", "Success_Priority", "Normal", The_File);

            if (string.Equals(Temp_String, "Low", StringComparison.CurrentCultureIgnoreCase))
            {
                Succes_Priority_Low_RadioButton.Checked = true;
                Succes_Priority_Normal_RadioButton.Checked = false;
                Succes_Priority_High_RadioButton.Checked = false;
            }
            else if (string.Equals(Temp_String, "Normal", StringComparison.CurrentCultureIgnoreCase))
            {
                Succes_Priority_Low_RadioButton.Checked = false;
                Succes_Priority_Normal_RadioButton.Checked = true;
                Succes_Priority_High_RadioButton.Checked = false;
            }
            else if (string.Equals(Temp_String, "High", StringComparison.CurrentCultureIgnoreCase))
            {
                Succes_Priority_Low_RadioButton.Checked = false;
                Succes_Priority_Normal_RadioButton.Checked = false;
                Succes_Priority_High_RadioButton.Checked = true;
            }

            // Unlike success priority, error priority is read only when error mail is enabled.
            if (Mail_On_Error_CheckBox.Checked)
            {
                Temp_String = Module1.Get_Ini("eMail", "Error_Priority", "Normal", The_File);

                if (string.Equals(Temp_String, "Low", StringComparison.CurrentCultureIgnoreCase))
                {
                    Error_Priority_Low_RadioButton.Checked = true;
                    Error_Priority_Normal_RadioButton.Checked = false;
                    Error_Priority_High_RadioButton.Checked = false;
                }
                else if (string.Equals(Temp_String, "Normal", StringComparison.CurrentCultureIgnoreCase))
                {
                    Error_Priority_Low_RadioButton.Checked = false;
                    Error_Priority_Normal_RadioButton.Checked = true;
                    Error_Priority_High_RadioButton.Checked = false;
                }
                else if (string.Equals(Temp_String, "High", StringComparison.CurrentCultureIgnoreCase))
                {
                    Error_Priority_Low_RadioButton.Checked = false;
                    Error_Priority_Normal_RadioButton.Checked = false;
                    Error_Priority_High_RadioButton.Checked = true;
                }
            }
        }

        return The_Return;

    }

    /// <summary>
    /// True when the eMail section of The_Ini has an Email_Set key. JUNK is the default that marks
    /// the key as absent, so a stored value equal to JUNK in any case also counts as absent.
    /// </summary>
    public bool Data_Exist()
    {
        bool The_Return;
        string Temp_String;

        // Data exist in this table
        Temp_String = Module1.Get_Ini("eMail", "Email_Set", "JUNK", The_Ini);

        if (!string.Equals(Temp_String, "JUNK", StringComparison.CurrentCultureIgnoreCase))
        {
            The_Return = true;
        }
        else
        {
            The_Return = false;
        }

        return The_Return;

    }

    /// <summary>
    /// Writes to The_Ini, the level's own file, even when Load_Data showed inherited values. Saving
    /// therefore gives an inherited level its own data, and the next load drops the inherited note.
    /// Load_Data must have set The_Ini first.
    /// </summary>
    public bool Save_Data()
    {

        bool The_Return = true;

        System.IO.FileInfo FileInfo = new System.IO.FileInfo(The_Ini);

        // Be sure directory exist
        System.IO.Directory.CreateDirectory(FileInfo.DirectoryName);

        // Delete writes null to every key this method can write, and keys of an unchecked section
        // are not written again. Its result is not checked, so The_Return is still true here.
        Delete();

        // This table/section name is not empty, so there is some data in this File
        if (The_Return)
        {
            // Each write runs only while the earlier ones succeeded, so the first failing Put_Ini
            // stops the rest and leaves the earlier writes in place. Email_Set is the key
            // Data_Exist looks for.
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Email_Set", "True", The_Ini);
        }

        // Do we have to enable this
        if (Mail_On_Success_CheckBox.Checked)
        {

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Enabled", "True", The_Ini);
            }

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_From", Success_From_TextBox.Text, The_Ini);
            }

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_To", Success_To_TextBox.Text, The_Ini);
            }

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Subject", Success_Subject_TextBox.Text, The_Ini);
            }

            // Only one radio button of the group can be checked, so at most one priority is
            // written. The & operator evaluates both sides, which changes nothing here.
            if (Succes_Priority_Low_RadioButton.Checked & The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Priority", "Low", The_Ini);
            }

            if (Succes_Priority_Normal_RadioButton.Checked & The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Priority", "Normal", The_Ini);
            }

            if (Succes_Priority_High_RadioButton.Checked & The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Priority", "High", The_Ini);
            }

        }

        // Do we have to enable this
        if (Mail_On_Error_CheckBox.Checked)
        {

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Enabled", "True", The_Ini);
            }

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_From", Error_From_TextBox.Text, The_Ini);
            }

            if (The_Return)
            {
                if (The_Return)
                {
                    The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_To", Error_To_TextBox.Text, The_Ini);
                }
            }

            if (The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Subject", Error_Subject_TextBox.Text, The_Ini);
            }

            if (Error_Priority_Low_RadioButton.Checked & The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Priority", "Low", The_Ini);
            }

            if (Error_Priority_Normal_RadioButton.Checked & The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Priority", "Normal", The_Ini);
            }

            if (Error_Priority_High_RadioButton.Checked & The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Priority", "High", The_Ini);
            }

            // Check this now, for how many errors and or time
            if (Mail_After_CheckBox.Checked && The_Return)
            {
                // Unchecked thresholds are not written, and Load_Data reads them back as 0,
                // meaning off. Conversions.ToString turns a value of 5 into 5.
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Count", Conversions.ToString(Mail_After_Count.Value), The_Ini);
            }

            if (Not_Finished_CheckBox.Checked && The_Return)
            {
                The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Minutes", Conversions.ToString(Mail_After_Minutes.Value), The_Ini);
            }

        }

        return The_Return;

    }

    /// <summary>
    /// Writes null to all thirteen eMail keys in a chain that stops at the first failed write, and
    /// then returns false.
    /// </summary>
    public bool Delete()
    {

        bool The_Return = true;

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Email_Set", null, The_Ini);
        }

        // Delete all possible errors Values

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Enabled", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_From", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_To", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Subject", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Priority", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Count", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Error_Minutes", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Enabled", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_From", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_To", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Subject", null, The_Ini);
        }

        if (The_Return)
        {
            The_Return = SysaTec.Save_Data.Put_Ini("eMail", "Success_Priority", null, The_Ini);
        }



        return The_Return;

    }

    /// <summary>
    /// Enables or disables the whole error group. Turning it on also checks the error-count box and
    /// clears the minutes box, so a new error setup starts with the count threshold. Load_Data
    /// reads the stored thresholds only after this handler has run.
    /// </summary>
    private void Mail_On_Error_CheckBox_CheckedChanged(object sender, EventArgs e)
    {
        if (Mail_On_Error_CheckBox.Checked)
        {
            Error_From_TextBox.Enabled = true;
            Error_To_TextBox.Enabled = true;
            Error_Subject_TextBox.Enabled = true;
            Error_Priority_Low_RadioButton.Enabled = true;
            Error_Priority_Normal_RadioButton.Enabled = true;
            Error_Priority_High_RadioButton.Enabled = true;
            Mail_After_CheckBox.Enabled = true;
            Mail_After_CheckBox.Checked = true;
            Mail_After_Count.Enabled = true;
            Not_Finished_CheckBox.Enabled = true;
            Not_Finished_CheckBox.Checked = false;
            // Minutes stay disabled because Not_Finished_CheckBox was just unchecked; that box's
            // own handler enables them when it is checked.
            Mail_After_Minutes.Enabled = false;

        }
        else
        {
            Error_From_TextBox.Enabled = false;
            Error_To_TextBox.Enabled = false;
            Error_Subject_TextBox.Enabled = false;
            Error_Priority_Low_RadioButton.Enabled = false;
            Error_Priority_Normal_RadioButton.Enabled = false;
            Error_Priority_High_RadioButton.Enabled = false;
            Mail_After_CheckBox.Enabled = false;
            Mail_After_CheckBox.Checked = false;
            Mail_After_Count.Enabled = false;
            Not_Finished_CheckBox.Enabled = false;
            Not_Finished_CheckBox.Checked = false;
            Mail_After_Minutes.Enabled = false;
        }
        // Marks pending changes on the Global_Preferences form through the project's default form
        // instance. This also happens while Load_Data sets values.
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;

    }

    /// <summary>
    /// Works like the error handler, but for the success group, which has no threshold controls.
    /// </summary>
    private void Mail_On_Success_CheckBox_CheckedChanged(object sender, EventArgs e)
    {
        if (Mail_On_Success_CheckBox.Checked)
        {
            Success_From_TextBox.Enabled = true;
            Success_To_TextBox.Enabled = true;
            Success_Subject_TextBox.Enabled = true;
            Succes_Priority_Low_RadioButton.Enabled = true;
            Succes_Priority_Normal_RadioButton.Enabled = true;
            Succes_Priority_High_RadioButton.Enabled = true;
        }
        else
        {
            Success_From_TextBox.Enabled = false;
            Success_To_TextBox.Enabled = false;
            Success_Subject_TextBox.Enabled = false;
            Succes_Priority_Low_RadioButton.Enabled = false;
            Succes_Priority_Normal_RadioButton.Enabled = false;
            Succes_Priority_High_RadioButton.Enabled = false;
        }
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Mail_After_CheckBox_CheckedChanged(object sender, EventArgs e)
    {
        Mail_After_Count.Enabled = Mail_After_CheckBox.Checked;
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Not_Finished_CheckBox_CheckedChanged(object sender, EventArgs e)
    {
        if (Not_Finished_CheckBox.Checked)
        {
            Mail_After_Minutes.Enabled = true;

        }
        else
        {
            Mail_After_Minutes.Enabled = false;
        }
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    /// <summary>
    /// Sends one real test mail with the chosen group's current From, To and Subject and a fixed
    /// body. The outcome is shown only in a message box; the returned value is true in every path.
    /// </summary>
    private bool Mail_Test(bool Success)
    {

        bool The_Return = true;

        string The_From = "";
        string The_To = "";
        string The_Subject = "";
        string The_Msg = "";

        string The_SMTP_Server;
        string The_SMTP_UserName;
        string The_SMTP_Password;

        // The server and credentials always come from the system-level global ini, whatever
        // Flag_System_Task holds.
        The_SMTP_Server = Module1.Get_Ini("Deploy-Product-Information", "SMTP Server", "", Module1.Get_Global_Agent_Properties_Ini(true));
        The_SMTP_UserName = Module1.Get_Ini("Deploy-Product-Information", "SMTP UserName", "", Module1.Get_Global_Agent_Properties_Ini(true));
        The_SMTP_Password = Module1.Get_Ini("Deploy-Product-Information", "SMTP Password", "", Module1.Get_Global_Agent_Properties_Ini(true));

        if (Success)
        {
            The_From = Success_From_TextBox.Text;
            The_To = Success_To_TextBox.Text;
            The_Subject = Success_Subject_TextBox.Text;
            The_Msg = "SOLMEREN-Deploy Test Mail";
        }
        else
        {
            The_From = Error_From_TextBox.Text;
            The_To = Error_To_TextBox.Text;
            The_Subject = Error_Subject_TextBox.Text;
            The_Msg = "SOLMEREN-Deploy Test Mail";
        }

        try
        {

            // MailAddress rejects an invalid From with FormatException, which the catch below
            // handles like any send failure.
            System.Net.Mail.MailMessage eMail = new System.Net.Mail.MailMessage();

            eMail.From = new System.Net.Mail.MailAddress(The_From);

            // MailAddressCollection.Add parses the text, so several recipients can be given
            // separated by commas.
            eMail.To.Add(The_To);
            eMail.Subject = The_Subject;

            if (The_Msg.ToLower().Contains("<html>"))
            {
                eMail.IsBodyHtml = true;
            }

            eMail.Body = The_Msg;

            // The port is fixed at 25, and credentials are set even when user name and password
            // are empty. With a user name they are sent only after STARTTLS.
            System.Net.Mail.SmtpClient SmtpServer = new System.Net.Mail.SmtpClient(The_SMTP_Server, 25);
            SmtpServer.EnableSsl = The_SMTP_UserName != "";

            SmtpServer.Credentials = new System.Net.NetworkCredential(The_SMTP_UserName, The_SMTP_Password);

            SmtpServer.Send(eMail);

            Interaction.MsgBox("Your Mail has been sent successfully", MsgBoxStyle.OkOnly);
        }

        catch (Exception ex)
        {
            // Shows the full exception text, including the stack trace.
            Interaction.MsgBox("send Faliure :" + "\r\n" + ex.ToString(), MsgBoxStyle.OkOnly);

        }

        return The_Return;

    }

    /// <summary>
    /// Both test buttons start disabled in the designer and are enabled only by the From and To
    /// handlers.
    /// </summary>
    private void Mail_Test_Success_Button_Click(object sender, EventArgs e)
    {
        Mail_Test(true);

    }

    private void Mail_Test_Error_Button_Click(object sender, EventArgs e)
    {
        Mail_Test(false);

    }


    /// <summary>
    /// The test button is enabled only while both From and To hold text. The check runs again on
    /// each edit of either box.
    /// </summary>
    private void error_From_TextBox_TextChanged(object sender, EventArgs e)
    {
        Mail_Test_Error_Button.Enabled = Error_From_TextBox.Text != "" & Error_To_TextBox.Text != "";
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void error_to_TextBox_TextChanged(object sender, EventArgs e)
    {
        Mail_Test_Error_Button.Enabled = Error_From_TextBox.Text != "" & Error_To_TextBox.Text != "";
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Success_From_TextBox_TextChanged(object sender, EventArgs e)
    {
        Mail_Test_Success_Button.Enabled = Success_From_TextBox.Text != "" & Success_To_TextBox.Text != "";
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Success_to_TextBox_TextChanged(object sender, EventArgs e)
    {
        Mail_Test_Success_Button.Enabled = Success_From_TextBox.Text != "" & Success_To_TextBox.Text != "";
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }


    /// <summary>
    /// Subject, priority and threshold edits only mark pending changes; none of them affect the
    /// test buttons.
    /// </summary>
    private void Success_Subject_TextBox_TextChanged(object sender, EventArgs e)
    {
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Succes_Priority_Low_RadioButton_CheckedChanged(object sender, EventArgs e)
    {
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Error_Subject_TextBox_TextChanged(object sender, EventArgs e)
    {
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Error_Priority_Low_RadioButton_CheckedChanged(object sender, EventArgs e)
    {
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Mail_After_Count_ValueChanged(object sender, EventArgs e)
    {
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }

    private void Mail_After_Minutes_ValueChanged(object sender, EventArgs e)
    {
        My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
    }


    /// <summary>
    /// Discards unsaved edits by rereading the file and reports the result in Status_Label.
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
    /// Saves to this level's ini and reports the result in this control's own status label. After a
    /// failed write, only the keys written before the failure are set.
    /// </summary>
    private void Apply_Button_Click(object sender, EventArgs e)
    {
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
