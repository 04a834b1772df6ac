/*
 * Loads the deployment preferences from INI files into the text boxes, derives share-relative
 * paths into Module1's shared static fields, works out the license type and client count from the
 * key and domain, and builds the SQL connection string and LDAP defaults. The constructor runs
 * this whole load sequence once, and when a domain is known it also saves straight away through
 * Preferences_Apply. Preferences_Apply recomputes the same globals from the current text and
 * passes them to Save_Preferences, which checks them and writes one set of keys to four INI
 * targets. The text-box handlers trim input and refresh the license display, and
 * Preferences_Buttoms_Check decides whether Apply can be clicked. InitializeComponent wires these
 * handlers through the designer property setters, so every Text assignment in the constructor that
 * changes a value already runs them.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace SysaTec
{
    public partial class Preferences_Class : UserControl
    {

        /// <summary>
        /// Runs the load steps in a fixed order: share, derived paths, domain, license key, license
        /// type and count, optional save, SQL settings, LDAP defaults, then the button state. The
        /// license checks decrypt with the domain text, so the domain must be loaded before the key
        /// is looked at.
        /// </summary>
        public Preferences_Class()
        {
            InitializeComponent();
            // Assigning Text here raises Deploy_Share_TextBox_TextChanged, which trims the value
            // and updates the Apply button.
            Deploy_Share_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "Deploy_Share", "", Module1.System_Ini);
            // An empty result from Get_Ini (the default passed in) means no share is stored, so
            // the folder the program started from is used instead.
            if (Operators.CompareString(Deploy_Share_TextBox.Text, "", true) == 0)
            {
                Deploy_Share_TextBox.Text = Application.StartupPath;
            }

            // The shared share path is only replaced when the folder exists; otherwise
            // Deploy_Share_Gbl keeps whatever value it already had.
            if (Module1.FileOrDirExists(Deploy_Share_TextBox.Text))
            {
                Module1.Deploy_Share_Gbl = Deploy_Share_TextBox.Text;
            }

            // The blacklist paths below use the text box, while the status, ACL and agent paths
            // use Deploy_Share_Gbl, so the two groups differ when the existence check above
            // failed. For a share of D:\Deploy the system blacklist becomes
            // D:\Deploy\Schedule\BlackList.Ini.
            Deploy_Share = Deploy_Share_TextBox.Text;
            Module1.BlackList_System_Ini = Deploy_Share_TextBox.Text + @"\Schedule\BlackList.Ini";
            Module1.BlackList_User_Ini = Deploy_Share_TextBox.Text + @"\Schedule\BlackList_User.Ini";
            Module1.Deploy_Status_Dir_Gbl = Module1.Deploy_Share_Gbl + @"\Status";
            Module1.Deploy_ACL_Dir_Gbl = Module1.Deploy_Share_Gbl + @"\ACL";
            Module1.Agent_Install_Bat = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Install.Bat";
            Module1.Agent_Uninstall_Bat = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent UnInstall.Bat";
            Module1.Agent_Restart_Bat = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Restart.Bat";
            Module1.Agent_MSI = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Deploy Agent.Msi";
            // Setting the domain raises Deploy_Domain_TextChanged, which re-evaluates the license
            // display against whatever key the key box holds at this moment.
            Deploy_Domain_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "Deploy_Domain", "", Module1.System_Ini);
            // If no domain is stored, the current user's DNS domain from the environment is used;
            // outside a domain this leaves the box empty, and the save step further down is then
            // skipped.
            if (Operators.CompareString(Deploy_Domain_TextBox.Text, "", true) == 0)
            {
                Deploy_Domain_TextBox.Text = Environment.GetEnvironmentVariable("UserDnsDomain");
            }

            Deploy_Domain = Deploy_Domain_TextBox.Text;
            // Setting the key raises License_Key_TextChanged when the stored key differs from the
            // current text, which fills the type and count boxes before the code below overrides
            // the count.
            License_Key_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "License_Key", "", Module1.System_Ini);
            // An empty stored key is treated as the demo key.
            if (Operators.CompareString(License_Key_TextBox.Text.ToUpper(), "", true) == 0)
            {
                License_Key_TextBox.Text = "DEMO";
            }

            // The demo key is always shown with 30 licensed clients.
            if (Operators.CompareString(License_Key_TextBox.Text.ToUpper(), "DEMO", true) == 0)
            {
                License_Count_TextBox.Text = Conversions.ToString(30);
            }

            // The count for STD and PRO is the decrypted key text itself, using the same
            // domain-based key that Get_License_Type matched. PRO30 always shows 30. INVENTORY and
            // INVENTORYDEMO keep the count that the key handler put in the box.
            License_Type = Get_License_Type();
            if (License_Type == License_Types.STD)
            {
                License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "FREE" + Deploy_Domain_TextBox.Text.ToUpper());
            }

            if (License_Type == License_Types.PRO30)
            {
                License_Count_TextBox.Text = Conversions.ToString(30);
            }

            if (License_Type == License_Types.PRO)
            {
                License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, Deploy_Domain_TextBox.Text.ToUpper());
            }

            // Conversions.ToInteger requires numeric count text and throws otherwise. The count is
            // written back to both the system and the user INI on every load.
            License_Count = Conversions.ToInteger(License_Count_TextBox.Text);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Count", License_Count_TextBox.Text, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Count", License_Count_TextBox.Text, Module1.User_Ini);
            // Saving and the ACL batch run only happen when a domain is known. Preferences_Apply
            // may show a message box here if Save_Preferences rejects the values.
            if (Operators.CompareString(Deploy_Domain_TextBox.Text, "", true) != 0)
            {
                Preferences_Apply();
                // SetACL.Bat is started hidden and not waited for, and only while its log file is
                // absent, so it runs at most until that log exists. Any exception from launching
                // it is caught so that loading continues.
                if (!Module1.FileOrDirExists(Deploy_Share_TextBox.Text + @"\Agent\bin\SetACL.Log"))
                {
                    try
                    {
                        Interaction.Shell(Deploy_Share_TextBox.Text + @"\Agent\bin\SetACL.Bat", AppWinStyle.Hide, false, 1);
                    }
                    catch (Exception ex)
                    {
                    }
                }

            }

            // The SQL settings fall back to localhost and a fixed database name when they are not
            // set.
            Module1.SQL_Instance = Module1.Get_Ini("Deploy-Product-Information", "SQL_Instance", "localhost", Module1.System_Ini);
            Module1.SQL_DB = Module1.Get_Ini("Deploy-Product-Information", "SQL_DB", "SOLMEREN-Deploy", Module1.System_Ini);
            Module1.SQL_AuthenticationType = Module1.Get_Ini("Deploy-Product-Information", "SQL_Authentication", "", Module1.System_Ini);
            Module1.SQL_UserName = Module1.Get_Ini("Deploy-Product-Information", "SQL_UserName", "", Module1.System_Ini);
            Module1.SQL_Password = Module1.Get_Ini("Deploy-Product-Information", "SQL_Password", "", Module1.System_Ini);
            // The flag is true only when Get_Ini returns something other than the "JUNK" default
            // passed in, that is, when a value for this key is stored.
            Module1.SQL_Data_OK = Operators.CompareString("JUNK", Module1.Get_Ini("Deploy-Product-Information", "SQL Properties Set", "JUNK", Module1.System_Ini), true) != 0;
            // The stored password is decrypted with a fixed key before it goes into the connection
            // string.
            Module1.SQL_Password = Crypto.i.DecryptTripleDES(Module1.SQL_Password, "SQL_PASSWORD_KEY_PLACEHOLDER");

            // Only an authentication type of "SQL" (compared without regard to case) turns
            // integrated security off. Any other value, including empty, turns it on. Both strings
            // include the user name and password.
            if (Operators.CompareString(Module1.SQL_AuthenticationType, "SQL", true) == 0)
            {
                Module1.cn.ConnectionString = "server=" + Module1.SQL_Instance + ";integrated security=no;User ID=" + Module1.SQL_UserName + ";Password=" + Module1.SQL_Password + ";database=" + Module1.SQL_DB;
            }
            else
            {
                Module1.cn.ConnectionString = "server=" + Module1.SQL_Instance + ";integrated security=yes;User ID=" + Module1.SQL_UserName + ";Password=" + Module1.SQL_Password + ";database=" + Module1.SQL_DB;
            }

            // Copies the connection string into the application settings so that the settings hold
            // the same value as Module1.cn.
            SysaTec.My.MySettingsProperty.Settings.RunTimeConnectionString = Module1.cn.ConnectionString;
            // Asks the directory's RootDSE for defaultNamingContext (for example DC=corp,DC=local)
            // as the default for the four LDAP keys. If the query fails, the prefix stays empty.
            string LDAP_prefix = "";
            try
            {
                var root = new System.DirectoryServices.DirectoryEntry("LDAP://RootDSE");
                LDAP_prefix = Conversions.ToString(root.Properties["defaultNamingContext"].Value);
                root.Dispose();
            }
            catch (Exception ex)
            {
            }

            Module1.LDAP_Computers = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Computers", LDAP_prefix, Module1.System_Ini);
            Module1.LDAP_Users = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Users", LDAP_prefix, Module1.System_Ini);
            Module1.LDAP_Groups = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Groups", LDAP_prefix, Module1.System_Ini);
            Module1.LDAP_OU = Module1.Get_Ini("Deploy-Product-Information", "LDAP_OU", LDAP_prefix, Module1.System_Ini);
            // Apply starts out disabled, and Preferences_Buttoms_Check then turns it on again when
            // both domain and share are filled. The status text is cleared because the save above
            // sets it to "Preferences saved".
            Apply_Button.Enabled = false;
            Preferences_Buttoms_Check();
            Status_Label.Text = "";
        }

        /// <summary>
        /// License kinds that Get_License_Type tells apart; the constructor uses the result to
        /// choose how the client count is filled in.
        /// </summary>
        public enum License_Types
        {
            DEMO,
            STD,
            PRO30,
            PRO,
            INVENTORY,
            INVENTORYDEMO
        }

        /// <summary>
        /// Set only by the constructor through Get_License_Type. The key handlers change only the
        /// display box, so Save_Preferences writes the type worked out at load time.
        /// </summary>
        public License_Types License_Type;

        /// <summary>
        /// Filled from the count box by the constructor and by Preferences_Apply.
        /// </summary>
        public int License_Count;

        /// <summary>
        /// The domain as last loaded or applied, which can differ from the text box while the user
        /// is editing.
        /// </summary>
        public string Deploy_Domain;

        /// <summary>
        /// The share as last loaded or applied, updated together with Deploy_Domain.
        /// </summary>
        public string Deploy_Share;

        /// <summary>
        /// Tries each candidate key in turn and takes the first one whose decrypted text converts
        /// to a nonzero number: literal DEMO, then "INVENTORY", "INVENTORYDEMO", "FREE" and
        /// "PRO(30)" each followed by the upper-cased domain, and finally the bare domain. If
        /// nothing matches, the result is DEMO. For example, with domain corp.local, a key that
        /// decrypts under FREECORP.LOCAL to 25 gives STD. This order differs from the text-changed
        /// handlers, which try the bare domain first.
        /// </summary>
        private License_Types Get_License_Type()
        {
            License_Types License_Type_Local = License_Types.DEMO;
            if (Operators.CompareString(License_Key_TextBox.Text.ToUpper(), "DEMO", true) == 0)
            {
                License_Type_Local = License_Types.DEMO;
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "INVENTORY" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Type_Local = License_Types.INVENTORY;
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "INVENTORYDEMO" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Type_Local = License_Types.INVENTORYDEMO;
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "FREE" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Type_Local = License_Types.STD;
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "PRO(30)" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Type_Local = License_Types.PRO30;
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Type_Local = License_Types.PRO;
            }

            return License_Type_Local;
        }

        /// <summary>
        /// Recomputes every share-derived global from the current share text, saves through
        /// Save_Preferences, and then refreshes the public fields. Unlike the constructor, it sets
        /// Deploy_Share_Gbl without checking that the folder exists.
        /// </summary>
        private void Preferences_Apply()
        {
            Module1.BlackList_System_Ini = Deploy_Share_TextBox.Text + @"\Schedule\BlackList.Ini";
            Module1.BlackList_User_Ini = Deploy_Share_TextBox.Text + @"\Schedule\BlackList_User.Ini";
            Module1.Deploy_Share_Gbl = Deploy_Share_TextBox.Text;
            Module1.Deploy_Status_Dir_Gbl = Module1.Deploy_Share_Gbl + @"\Status";
            Module1.Deploy_ACL_Dir_Gbl = Module1.Deploy_Share_Gbl + @"\ACL";
            Module1.Agent_Install_Bat = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Install.Bat";
            Module1.Agent_Uninstall_Bat = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent UnInstall.Bat";
            Module1.Agent_Restart_Bat = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Restart.Bat";
            Module1.Agent_MSI = Module1.Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Deploy Agent.Msi";
            // These paths keep %ComputerName% and %UserName% as literal tokens inside the saved
            // strings; nothing here expands them.
            string Logfile_System = Deploy_Share_TextBox.Text + @"\Status\%ComputerName%\System.Log";
            string Script_FileName_System = Deploy_Share_TextBox.Text + @"\Status\%Computername%\Temp\System.Bat";
            string Logfile_User = Deploy_Share_TextBox.Text + @"\Status\%ComputerName%\User_%UserName%.Log";
            string Script_FileName_User = Deploy_Share_TextBox.Text + @"\Status\%Computername%\Temp\User_%UserName%.Bat";
            string Max_Concurrent_Program = Deploy_Share_TextBox.Text + @"\Library\Max_Concurrent.Exe";
            Save_Preferences(Deploy_Share_TextBox.Text, Deploy_Domain_TextBox.Text, Module1.Agent_Install_Bat, Module1.Agent_Uninstall_Bat, Module1.Agent_Restart_Bat, Max_Concurrent_Program, Logfile_System, Script_FileName_System, Logfile_User, Script_FileName_User, License_Key_TextBox.Text);
            // Save_Preferences returns nothing, so the status text and the field updates below run
            // whether or not it actually wrote anything.
            Status_Label.Text = "Preferences saved";
            License_Count = Conversions.ToInteger(License_Count_TextBox.Text);
            Deploy_Domain = Deploy_Domain_TextBox.Text;
            Deploy_Share = Deploy_Share_TextBox.Text;
            Module1.Agent_MSI_Write(Deploy_Share_TextBox.Text);
        }

        /// <summary>
        /// Rejects the save with a message box if any of six required values is empty or if the
        /// share has no Schedule\System.Ini. Otherwise it writes the same keys to the system INI,
        /// the user INI, and the two files returned by Get_Global_Agent_Properties_Ini for true and
        /// false.
        /// </summary>
        private void Save_Preferences(string Deploy_Share, string Domain, string Agent_Install, string Agent_UnInstall, string Agent_Restart, string Max_Concurrent_Program, string System_LogFile, string System_Script_FileName, string User_LogFile, string User_Script_FileName, string License_Key)
        {
            // The non-short-circuit | evaluates every comparison. The maximum-concurrency path and
            // the log and script paths are not checked, because the caller always builds them as
            // non-empty strings.
            if (Operators.CompareString(Deploy_Share, "", true) == 0 | Operators.CompareString(Domain, "", true) == 0 | Operators.CompareString(Agent_Install, "", true) == 0 | Operators.CompareString(Agent_UnInstall, "", true) == 0 | Operators.CompareString(Agent_Restart, "", true) == 0 | Operators.CompareString(License_Key, "", true) == 0)
            {
                Interaction.MsgBox("Unable to save Preferences. \nMissing data", MsgBoxStyle.Critical, "Preferences not saved");
                return;
            }

            // A folder counts as a valid share only if it contains Schedule\System.Ini, so an
            // existing but unrelated folder is rejected here before anything is written.
            if (!Module1.FileOrDirExists(Deploy_Share + @"\Schedule\System.Ini"))
            {
                Interaction.MsgBox("Unable to save Preferences. \n\n" + Deploy_Share + "\r\r Does not point to a valid SOLMEREN-Deploy share", MsgBoxStyle.Critical, "Preferences not saved");
                return;
            }

            // The blacklist and status globals are set again from the parameter before they are
            // written out as INI values.
            Module1.BlackList_System_Ini = Deploy_Share + @"\Schedule\BlackList.Ini";
            Module1.BlackList_User_Ini = Deploy_Share + @"\Schedule\BlackList_User.Ini";
            Module1.Deploy_Status_Dir_Gbl = Deploy_Share + @"\Status";
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Domain", Domain, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Share", Deploy_Share, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Install", Agent_Install, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_UnInstall", Agent_UnInstall, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Restart", Agent_Restart, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Max_Concurrent_Program", Max_Concurrent_Program, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Logfile", System_LogFile, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "BlackList", Module1.BlackList_System_Ini, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Script_FileName", System_Script_FileName, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Key", License_Key, Module1.System_Ini);
            // The count is read from the text box, not from a parameter, so it is whatever the
            // license handlers or the constructor last put there.
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Count", License_Count_TextBox.Text, Module1.System_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Type", License_Type.ToString(), Module1.System_Ini);
            // The user INI gets the user log and script paths plus BlackList_User; the system INI
            // above gets the system variants.
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Domain", Domain, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Share", Deploy_Share, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Install", Agent_Install, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_UnInstall", Agent_UnInstall, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Restart", Agent_Restart, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Max_Concurrent_Program", Max_Concurrent_Program, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Logfile", User_LogFile, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "BlackList_User", Module1.BlackList_User_Ini, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "BlackList", Module1.BlackList_System_Ini, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "Script_FileName", User_Script_FileName, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Key", License_Key, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Count", License_Count_TextBox.Text, Module1.User_Ini);
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Type", License_Type.ToString(), Module1.User_Ini);
            // The agent properties file for true receives the same values as the system INI.
            // Get_Global_Agent_Properties_Ini is called again for every key.
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Domain", Domain, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Share", Deploy_Share, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Install", Agent_Install, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_UnInstall", Agent_UnInstall, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Restart", Agent_Restart, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Max_Concurrent_Program", Max_Concurrent_Program, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Logfile", System_LogFile, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "BlackList", Module1.BlackList_System_Ini, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "Script_FileName", System_Script_FileName, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Key", License_Key, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Count", License_Count_TextBox.Text, Module1.Get_Global_Agent_Properties_Ini(true));
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Type", License_Type.ToString(), Module1.Get_Global_Agent_Properties_Ini(true));
            // The agent properties file for false mirrors the user INI, including BlackList_User
            // and the per-user log and script names.
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Domain", Domain, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Deploy_Share", Deploy_Share, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Install", Agent_Install, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_UnInstall", Agent_UnInstall, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Agent_Restart", Agent_Restart, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Max_Concurrent_Program", Max_Concurrent_Program, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Logfile", User_LogFile, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "BlackList_User", Module1.BlackList_User_Ini, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "BlackList", Module1.BlackList_System_Ini, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "Script_FileName", User_Script_FileName, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Key", License_Key, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Count", License_Count_TextBox.Text, Module1.Get_Global_Agent_Properties_Ini(false));
            Save_Data.Put_Ini("Deploy-Product-Information", "License_Type", License_Type.ToString(), Module1.Get_Global_Agent_Properties_Ini(false));
        }

        /// <summary>
        /// Apply is always made visible and is enabled only when both domain and share are
        /// non-empty after trimming; the license key plays no part. The &amp; evaluates both
        /// comparisons.
        /// </summary>
        private void Preferences_Buttoms_Check()
        {
            Apply_Button.Visible = true;
            if (Operators.CompareString(Deploy_Domain_TextBox.Text, "", true) != 0  &  Operators.CompareString(Deploy_Share_TextBox.Text, "", true) != 0)
            {
                Apply_Button.Enabled = true;
            }
            else
            {
                Apply_Button.Enabled = false;
            }
        }

        /// <summary>
        /// Writing the trimmed text raises TextChanged once more only if whitespace was removed;
        /// the second pass finds nothing to change and stops.
        /// </summary>
        private void Deploy_Share_TextBox_TextChanged(object sender, EventArgs e)
        {
            Deploy_Share_TextBox.Text = Deploy_Share_TextBox.Text.Trim();
            Preferences_Buttoms_Check();
        }

        /// <summary>
        /// Trims again when focus leaves the domain box and updates the Apply button.
        /// </summary>
        private void Deploy_Domain_Leave(object sender, EventArgs e)
        {
            Deploy_Domain_TextBox.Text = Deploy_Domain_TextBox.Text.Trim();
            Preferences_Buttoms_Check();
        }

        /// <summary>
        /// Repeats the trim on leaving the share box, in addition to the trim done on every text
        /// change.
        /// </summary>
        private void Deploy_Share_TextBox_Leave(object sender, EventArgs e)
        {
            Deploy_Share_TextBox.Text = Deploy_Share_TextBox.Text.Trim();
            Preferences_Buttoms_Check();
        }

        /// <summary>
        /// Resets the display to 0 and "Invalid" first, so a key that matches nothing keeps showing
        /// that. It then tries DEMO, the bare domain (PRO), "PRO(30)", "FREE" and "INVENTORY" as
        /// prefixes, and the first nonzero decryption fills the count with the decrypted text.
        /// There is no INVENTORYDEMO branch, so such keys show as Invalid here.
        /// </summary>
        private void License_Key_TextChanged(object sender, EventArgs e)
        {
            License_Key_TextBox.Text = License_Key_TextBox.Text.Trim();
            License_Count_TextBox.Text = Conversions.ToString(0);
            License_Type_TextBox.Text = "Invalid";
            if (Operators.CompareString(License_Key_TextBox.Text.ToUpper(), "DEMO", true) == 0)
            {
                License_Count_TextBox.Text = Conversions.ToString(30);
                License_Type_TextBox.Text = "DEMO License";
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, Deploy_Domain_TextBox.Text.ToUpper());
                License_Type_TextBox.Text = "PRO License";
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "PRO(30)" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "PRO(30)" + Deploy_Domain_TextBox.Text.ToUpper());
                License_Type_TextBox.Text = "PRO(30) License";
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "FREE" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "FREE" + Deploy_Domain_TextBox.Text.ToUpper());
                License_Type_TextBox.Text = "FREE License";
            }
            else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "INVENTORY" + Deploy_Domain_TextBox.Text.ToUpper())))
            {
                License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "INVENTORY" + Deploy_Domain_TextBox.Text.ToUpper());
                License_Type_TextBox.Text = "INVENTORY License";
            }

            Preferences_Buttoms_Check();
        }

        /// <summary>
        /// The license decryption depends on the domain, so editing the domain re-runs the same
        /// check ladder as the key handler. The try block means a failure in decryption or
        /// conversion leaves the reset display of 0 and "Invalid".
        /// </summary>
        private void Deploy_Domain_TextChanged(object sender, EventArgs e)
        {
            Deploy_Domain_TextBox.Text = Deploy_Domain_TextBox.Text.Trim();
            License_Count_TextBox.Text = Conversions.ToString(0);
            License_Type_TextBox.Text = "Invalid";
            try
            {
                if (Operators.CompareString(License_Key_TextBox.Text.ToUpper(), "DEMO", true) == 0)
                {
                    License_Count_TextBox.Text = Conversions.ToString(30);
                    License_Type_TextBox.Text = "DEMO License";
                }
                else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, Deploy_Domain_TextBox.Text.ToUpper())))
                {
                    License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, Deploy_Domain_TextBox.Text.ToUpper());
                    License_Type_TextBox.Text = "PRO License";
                }
                else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "PRO(30)" + Deploy_Domain_TextBox.Text.ToUpper())))
                {
                    License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "PRO(30)" + Deploy_Domain_TextBox.Text.ToUpper());
                    License_Type_TextBox.Text = "PRO(30) License";
                }
                else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "FREE" + Deploy_Domain_TextBox.Text.ToUpper())))
                {
                    License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "FREE" + Deploy_Domain_TextBox.Text.ToUpper());
                    License_Type_TextBox.Text = "FREE License";
                }
                else if (0d != Conversions.ToDouble(Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "INVENTORY" + Deploy_Domain_TextBox.Text.ToUpper())))
                {
                    License_Count_TextBox.Text = Crypto.i.DecryptTripleDES(License_Key_TextBox.Text, "INVENTORY" + Deploy_Domain_TextBox.Text.ToUpper());
                    License_Type_TextBox.Text = "INVENTORY License";
                }
            }
            catch (Exception ex)
            {
            }

            Preferences_Buttoms_Check();
        }

        /// <summary>
        /// Apply has no checks of its own; Save_Preferences shows any rejection.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            Preferences_Apply();
        }

        /// <summary>
        /// The link target is kept in the LinkLabel's Tag, which the designer sets, and is handed
        /// to Process.Start as text.
        /// </summary>
        private void Link_CompareVersions_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start(Link_CompareVersions.Tag.ToString());
        }

        /// <summary>
        /// Works like the compare-versions link, using this label's own Tag.
        /// </summary>
        private void Link_AcquireLicense_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            System.Diagnostics.Process.Start(Link_AcquireLicense.Tag.ToString());
        }
    }
}
