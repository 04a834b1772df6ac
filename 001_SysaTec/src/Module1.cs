/*
 * Holds the shared state of the deployment console: INI section and key names, file names, paths
 * under the deploy share, one SQL connection, and helper methods that the forms call. Paths are
 * built from Deploy_Share_Gbl, which starts as the program's folder. Most task and schedule
 * helpers take a System_Task flag that picks System.Ini or User.Ini, then read that file through
 * the GetPrivateProfileString wrappers Get_Ini, Get_Ini_Keys and Get_Ini_Sections. Load_ALL fills
 * the task, schedule object and assignment lists, and oLoad_Clients.Load_Clients fills the client
 * trees either from SQL, when SQL_Data_OK is set, or from the per-client folders under Status. The
 * remaining helpers copy and delete folder trees, set ACLs, write a property into the agent MSI,
 * and export or search DataGridViews.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Management;
using System.IO;
using System.Diagnostics;
using System.Drawing;
using System.Security.AccessControl;
using System.DirectoryServices;
using System.Data.SqlClient;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;
using SysaTec.My;
using System.Collections.Specialized;
using System.ServiceProcess;
using SysaTec.My.Resources;
using System.ComponentModel;


namespace SysaTec
{
    
    internal static partial class Module1
    {


        public const string Registry_Root = @"HKLM\SOFTWARE\SOLMEREN-Deploy";


        /// <summary>
        /// User_Settings is a struct held in a static field, so assigning it to a local copies
        /// every field; edits made to such a copy are not kept, and only changes written through
        /// Module1.User_Settings itself remain.
        /// </summary>
        public static User_Settings_Type User_Settings;


        #region File Names

        /// <summary>
        /// These are bare file names; full paths are formed by joining them onto Deploy_Share_Gbl
        /// in the fields and Get_* helpers below.
        /// </summary>
        public const string Audit_Filename = @"Audit.csv";

        public const string User_Ini_Filename = @"User.Ini";
        public const string System_Ini_Filename = @"System.Ini";

        public const string Remote_Ini_Filename = @"Remote_Control.Ini";

        public const string Blacklist_System_Ini_Filename = @"BlackList.Ini";
        public const string Blacklist_User_Ini_Filename = @"BlackList_User.Ini";

        /// <summary>
        /// These five constants share one value, so agent, technician, SMTP, SQL and remote
        /// settings all resolve to the same Agent_Properties.Ini name in whatever folder they are
        /// joined to.
        /// </summary>
        public const string Agent_Properties_Ini_FileName = @"Agent_Properties.Ini";
        public const string Technicians_Ini_FileName = @"Agent_Properties.Ini";
        public const string SMTP_Properties_Ini_FileName = @"Agent_Properties.Ini";
        public const string SQL_Properties_Ini_FileName = @"Agent_Properties.Ini";
        public const string Remote_Properties_Ini_FileName = @"Agent_Properties.Ini";

        public const string Deployment_Windows_Ini_FileName = @"Deployment_Windows.Ini";

        // RegEdit utility
        public const string RegEdit_FileName = "SOLMEREN-RegEdit.Exe";

        // Remote_Control utility
        public const string Remote_Control_FileName = "SOLMEREN-Remote_Control.Bat";

        #endregion File Names


        #region Globals

        // locations of files, initilaized with production directories
        public static string Deploy_Share_Gbl = Application.StartupPath;
        /// <summary>
        /// Local_Deploy_Share and the result of Remote_Deploy_Share name the same folder under
        /// Program Files, one on this machine and one reached through the C$ share of another
        /// machine.
        /// </summary>
        public static string Local_Deploy_Share = @"C:\Program Files\SOLMEREN-Deploy";

        /// <summary>
        /// Static initializers run in the order written, so Deploy_Share_Gbl already holds the
        /// startup folder here. These derived paths are computed only once; if Deploy_Share_Gbl is
        /// reassigned later, Audit_File, Deploy_Status_Dir_Gbl, User_Ini, System_Ini and the
        /// blacklist paths keep the old folder, while the Get_* methods read Deploy_Share_Gbl
        /// afresh on every call.
        /// </summary>
        public static string Audit_File = Deploy_Share_Gbl + @"\Schedule\" + Audit_Filename;

        public static string Deploy_Status_Dir_Gbl = Deploy_Share_Gbl + @"\Status";
        public static string Deploy_ACL_Dir_Gbl = Deploy_Share_Gbl + @"\ACL";

        public static string User_Ini = Deploy_Share_Gbl + @"\Schedule\" + User_Ini_Filename;
        public static string System_Ini = Deploy_Share_Gbl + @"\Schedule\" + System_Ini_Filename;

        public static string BlackList_System_Ini = Deploy_Share_Gbl + @"\Schedule\" + Blacklist_System_Ini_Filename;
        public static string BlackList_User_Ini = Deploy_Share_Gbl + @"\Schedule\" + Blacklist_User_Ini_Filename;

        public static string SystemName_Gbl = "";

        public static string DB_Version = "";

        public static string SOLMEREN_Forest = "";
        public static string LDAP_Prefix = "";

        public static int Max_Email_Lines = 100;

        // agent files
        public static string Agent_Install_Bat = Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Install.Bat";
        public static string Agent_Uninstall_Bat = Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent UnInstall.Bat";
        public static string Agent_Restart_Bat = Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Agent Restart.Bat";
        /// <summary>
        /// The agent MSI that Agent_MSI_Write opens and edits in place; like the other fields here
        /// it is fixed when the class is initialized.
        /// </summary>
        public static string Agent_MSI = Deploy_Share_Gbl + @"\Tasks\System\SOLMEREN-Deploy Agent\Setup\SOLMEREN-Deploy Agent.Msi";

        // blacklisting
        public static string[] BlackList_System_Ini_Cache;
        /// <summary>
        /// Both caches hold the raw lines of the blacklist files as Load_Clients reads them;
        /// Is_BlackListed treats a cache that was never loaded (null) as an empty list.
        /// </summary>
        public static string[] BlackList_User_Ini_Cache;

        // RegEdit utility
        public static object RegEdit = Deploy_Share_Gbl + @"\Library\SOLMEREN-RegEdit.Exe";

        // Remote_Control utility
        public static object Remote_Control_Command = Deploy_Share_Gbl + @"\Library\SOLMEREN-Remote_Control.Bat";

        #endregion Globals


        #region Inventory Stuff

        // Inventory
        public const string Inventory_Properties = "Inventory";
        public const string Keyword_Inventory_SW_Interval = "SW_Interval";
        public const string Keyword_Inventory_HW_Interval = "HW_Interval";
        public const string Keyword_Inventory_WSUS_Interval = "WSUS_Interval";
        public const string Keyword_Inventory_SYSTEMAFFINITY_Interval = "SYSTEMAFFINITY_Interval";
        public const string Keyword_Inventory_SW_Enabled = "SW_Enabled";
        public const string Keyword_Inventory_HW_Enabled = "HW_Enabled";
        public const string Keyword_Inventory_WSUS_Enabled = "WSUS_Enabled";
        public const string Keyword_Inventory_SYSTEMAFFINITY_Enabled = "SYSTEMAFFINITY_Enabled";

        #endregion WMI Stuff


        #region TrayIcon Stuff

        // Tray_Icon
        public const string TrayIcon_Properties = "TrayIcon_Properties";
        public const string TrayIcon_Properties_Set = "Tray_Set";
        public const string TrayIcon_Idle_Style = "TrayIcon_Idle_Style";
        public const string TrayIcon_Work_Style = "TrayIcon_Work_Style";
        /// <summary>
        /// Several tray icon constants share the texts Visible and Hidden, so a stored value reads
        /// the same whichever of these constants was used to write it.
        /// </summary>
        public const string TrayIcon_Visible = "Visible";
        public const string TrayIcon_Hidden = "Hidden";
        public const string TrayIcon_Flashing = "Flashing";
        public const string TrayIcon_Window = "Window";

        public const string TrayIcon_Idle_ToolTip_Style = "TrayIcon_Idle_ToolTip_Style";
        public const string TrayIcon_Work_ToolTip_Style = "TrayIcon_Work_ToolTip_Style";
        public const string TrayIcon_Idle_ToolTip_Text = "TrayIcon_Idle_ToolTip_Text";
        public const string TrayIcon_Work_ToolTip_Text = "TrayIcon_Work_ToolTip_Text";
        public const string TrayIcon_ToolTip_Visible = "Visible";
        public const string TrayIcon_ToolTip_Hidden = "Hidden";

        public const string TrayIcon_Idle_Balloon_Style = "TrayIcon_Idle_Balloon_Style";
        public const string TrayIcon_Work_Balloon_Style = "TrayIcon_Work_Balloon_Style";
        public const string TrayIcon_Idle_Balloon_Text = "TrayIcon_Idle_Balloon_Text";
        public const string TrayIcon_Work_Balloon_Text = "TrayIcon_Work_Balloon_Text";
        public const string TrayIcon_Balloon_Visible = "Visible";
        public const string TrayIcon_Balloon_Hidden = "Hidden";
        public const string TrayIcon_Idle_Balloon_Seconds = "TrayIcon_Idle_Balloon_Seconds";
        public const string TrayIcon_Work_Balloon_Seconds = "TrayIcon_Work_Balloon_Seconds";

        #endregion TrayIcon Stuff


        #region Technician Email/DisplayName

        public const string Technicians_DisplayName_Section = "Technicians-DisplayName";
        public const string Technicians_Email_Section = "Technicians-Email";

        #endregion Technician Email/Displayname

        #region eMail Stuff

        //eMail
        public const string eMail_Properties = "eMail";
        public const string eMail_Properties_Set = "Email_Set";
        public const string Error_Enabled = "Error_Enabled";
        public const string Error_From = "Error_From";
        public const string Error_To = "Error_To";
        public const string Error_Subject = "Error_Subject";
        public const string Error_Priority = "Error_Priority";
        /// <summary>
        /// The stored key texts differ from the constant names here: Error_After_Errors_Count is
        /// stored as Error_Count and Error_After_Minutes as Error_Minutes, so search the INI files
        /// by the texts, not the names.
        /// </summary>
        public const string Error_After_Errors_Count = "Error_Count";
        public const string Error_After_Minutes = "Error_Minutes";
        public const string Success_Enabled = "Success_Enabled";
        public const string Success_From = "Success_From";
        public const string Success_To = "Success_To";
        public const string Success_Subject = "Success_Subject";
        public const string Success_Priority = "Success_Priority";

        #endregion eMail Stuff

        #region Maint Windows Stuff

        // Maintanance Windows
        public const string Maint_Windows = "Maintanance Windows";
        public const string Maint_Windows_Set = "Maintanance Windows Set";

        /// <summary>
        /// Keys come in Start/End pairs for every weekday plus an All pair, one set for Deploy and
        /// one for WOL. The stored texts are spelled exactly as given here, including Wednsday, so
        /// code reading them should use these constants rather than retyping day names.
        /// </summary>
        public const string Maint_Win_All_Deploy_Start = "All_Deploy_Start";
        public const string Maint_Win_All_Deploy_End = "All_Deploy_End";
        public const string Maint_Win_Monday_Deploy_Start = "Monday_Deploy_Start";
        public const string Maint_Win_Monday_Deploy_End = "Monday_Deploy_End";
        public const string Maint_Win_Tuesday_Deploy_Start = "Tuesday_Deploy_Start";
        public const string Maint_Win_Tuesday_Deploy_End = "Tuesday_Deploy_End";
        public const string Maint_Win_Wednsday_Deploy_Start = "Wednsday_Deploy_Start";
        public const string Maint_Win_Wednsday_Deploy_End = "Wednsday_Deploy_End";
        public const string Maint_Win_Thursday_Deploy_Start = "Thursday_Deploy_Start";
        public const string Maint_Win_Thursday_Deploy_End = "Thursday_Deploy_End";
        public const string Maint_Win_Friday_Deploy_Start = "Friday_Deploy_Start";
        public const string Maint_Win_Friday_Deploy_End = "Friday_Deploy_End";
        public const string Maint_Win_Saturday_Deploy_Start = "Saturday_Deploy_Start";
        public const string Maint_Win_Saturday_Deploy_End = "Saturday_Deploy_End";
        public const string Maint_Win_Sunday_Deploy_Start = "Sunday_Deploy_Start";
        public const string Maint_Win_Sunday_Deploy_End = "Sunday_Deploy_End";

        public const string Maint_Win_All_WOL_Start = "All_WOL_Start";
        public const string Maint_Win_All_WOL_End = "All_WOL_End";
        public const string Maint_Win_Monday_WOL_Start = "Monday_WOL_Start";
        public const string Maint_Win_Monday_WOL_End = "Monday_WOL_End";
        public const string Maint_Win_Tuesday_WOL_Start = "Tuesday_WOL_Start";
        public const string Maint_Win_Tuesday_WOL_End = "Tuesday_WOL_End";
        public const string Maint_Win_Wednsday_WOL_Start = "Wednsday_WOL_Start";
        public const string Maint_Win_Wednsday_WOL_End = "Wednsday_WOL_End";
        public const string Maint_Win_Thursday_WOL_Start = "Thursday_WOL_Start";
        public const string Maint_Win_Thursday_WOL_End = "Thursday_WOL_End";
        public const string Maint_Win_Friday_WOL_Start = "Friday_WOL_Start";
        public const string Maint_Win_Friday_WOL_End = "Friday_WOL_End";
        public const string Maint_Win_Saturday_WOL_Start = "Saturday_WOL_Start";
        public const string Maint_Win_Saturday_WOL_End = "Saturday_WOL_End";
        public const string Maint_Win_Sunday_WOL_Start = "Sunday_WOL_Start";
        public const string Maint_Win_Sunday_WOL_End = "Sunday_WOL_End";

        public const string Maint_Win_Grace_Count = "Grace_Count";
        public const string Maint_Win_Grace_Minutes = "Grace_Minutes";
        public const string Maint_Win_Shutdown_If_WOL = "WOL_Shutdown";

        #endregion Maint Windows

        #region SMTP Stuff

        public const string SMTP_Properties_Set = "SMTP Properties Set";

        public const string SMTP_Server = "SMTP Server";
        public const string SMTP_UserName = "SMTP UserName";
        public const string SMTP_Password = "SMTP Password";

        #endregion SMTP Stuff


        #region Product Information Stuff

        public const string Product_Information_SQL_Properties_Set = "SQL Properties Set";

        // SQL
        public const string Product_Information_SQL_DB = "SQL_DB";
        public const string Product_Information_SQL_Instance = "SQL_Instance";
        public const string Product_Information_SQL_Authentication = "SQL_Authentication";
        public const string Product_Information_SQL_UserName = "SQL_UserName";
        public const string Product_Information_SQL_Password = "SQL_Password";
        /// <summary>
        /// One SqlConnection shared by every SQL path in this class and handed to the form's
        /// TableAdapterManager in Load_ALL. Get_Network and Load_Clients open and close it around
        /// each query, so it is expected to be closed between calls.
        /// </summary>
        public static SqlConnection cn = new SqlConnection();
        /// <summary>
        /// Chooses the data source: when true, Get_Network and Load_Clients query SQL; when false
        /// they read the INI files and the Status folders instead.
        /// </summary>
        public static bool SQL_Data_OK;
        public static string SQL_DB = ""; // name of database within above SQL Instance
        public static string SQL_Instance = ""; // name[.domain]:port of SQL Instance for database above
        public static string SQL_AuthenticationType = "SQL"; // if Integrated, then Use Windows crendtials; otherwise use SQL_UserName, SQL_Password below
        public static string SQL_UserName = ""; // user name for above SQL database
        public static string SQL_Password = ""; // password for above SQL database


        public const string Product_Information_LDAP_Properties_Set = "LDAP Properties Set";
        public const string Product_Information_LDAP_Computers = "LDAP_Computers";
        public const string Product_Information_LDAP_Users = "LDAP_Users";
        public const string Product_Information_LDAP_Groups = "LDAP_Groups";
        public const string Product_Information_LDAP_OU = "LDAP_OU";

        // LDAP Searching
        public static object LDAP_Computers = "";
        public static object LDAP_Users = "";
        public static object LDAP_Groups = "";
        public static object LDAP_OU = "";

        // SOLMEREN_DP (Deployment Point)
        public const string Product_Information_SOLMEREN_DP = "SOLMEREN-DP";

        // VNC
        public const string VNC_Internet_Information = "VNC_Internet";
        public const string VNC_LAN_Information = "VNC_LAN";
        public const string VNC_Agent_Phane = "VNC_Agent_Phane";
        public const string VNC_Repeater_Name = "Repeater";
        public const string VNC_Repeater_ViewerPort = "Viewer";
        public const string VNC_Repeater_ServerPort = "Server";

        /// <summary>
        /// Section name that Is_Reserved also guards; it holds the Client_Count key that
        /// Load_Clients reads at the start and writes at the end.
        /// </summary>
        public const string Product_Information = "Deploy-Product-Information";
        public const string Product_Information_Domain = "Deploy_Domain";
        public const string Product_Information_Share = "Deploy_Share";
        public const string Product_Information_Primary_URL = "Deploy_Primary_URL";
        public const string Product_Information_Secondary_URL = "Deploy_Secondary_URL";
        public const string Product_Information_Agent_Install = "Agent_Install";
        public const string Product_Information_Agent_Uninstall = "Agent_UnInstall";
        public const string Product_Information_Agent_Restart = "Agent_Restart";
        public const string Product_Information_Max_Concurrent_Program = "Max_Concurrent_Program";
        public const string Product_Information_LogFile = "Logfile";

        public const string Product_Information_BlackList = "BlackList";
        public const string Product_Information_BlackList_User = "BlackList_User";

        public const string Product_Information_Script_FileName = "Script_FileName";

        // License (all of the following keys are constructed by SOLMEREN-Forest and should not be modified)
        public const string Product_Information_License_Key = "License_Key";
        public const string Product_Information_License_Type = "License_Type";
        public const string Product_Information_License_Count_Key = "License_Count";

        // number of clients ever to see SOLMEREN Deploy on current deploy_share
        public const string Product_Information_Clients_Seen_Count_Key = "Client_Count";

        // number of clients seen in last 30 days
        public const string Product_Information_Actice_Clients_Seen_Count_Key = "Client_Active_Count";


        #endregion Product Information Stuff


        #region Schedule Translation

        /// <summary>
        /// A schedule object is stored as one key per object name in four sections: its value in
        /// Schedule_Translation, plus same-named keys in the available-values, type and description
        /// sections. Load_Schedule_Objects reads all four and removes all four together.
        /// </summary>
        public const string Schedule_Translation = "Schedule_Translation";
        public const string Schedule_Translation_Available_Values = "Schedule_Translation_Available_Values";
        public const string Schedule_Translation_Type = "Schedule_Translation_Type";
        public const string Schedule_Translation_Description = "Schedule_Translation_Description";

        // these are loaded into the Schedule objects upon program startup
        // also needed for backwards compatibility with version 5.0
        public const string Schedule_Type_Environment = "Environment Variable";
        /// <summary>
        /// These type texts are the values written into the type section.
        /// Schedule_Type_Group_Machine and Schedule_Type_Group_User have the same text, so a stored
        /// type of Domain Group compares equal to both.
        /// </summary>
        public const string Schedule_Type_Command = "Program Output";
        public const string Schedule_Type_Group_Machine = "Domain Group";
        public const string Schedule_Type_Group_User = "Domain Group";
        public const string Schedule_Type_OU_Machine = "Domain Organizational Unit";
        public const string Schedule_Type_OU_User = "Domain OU (User)";
        public const string Schedule_Type_Registry = "Registry Value";
        public const string Schedule_Type_Installed_Task = "Installed Task";
        public const string Schedule_Type_Installed_Software = "Installed Software";

        #endregion Schedule Translation


        #region Task Stuff

        public static bool TaskIsDirty
        {
            get
            {
                return _TaskIsDirty;
            }
            set
            {
                _TaskIsDirty = value;
            }
        }
        private static bool _TaskIsDirty = false;

        public enum Task_Action_Types
        {
            Add,
            Modify,
            Import
        }

        /// <summary>
        /// Tasks is the section that lists task names as keys. Each task also has its own section,
        /// named after the task, holding Description, Status, Index and the _SubTask_ keys read by
        /// the task helpers further down.
        /// </summary>
        public const string Tasks = "Tasks";
        public const string Task_Description = "Description";
        public const string Task_Status = "Status";
        public const string Task_Index = "Index";
        public const string Task_Max_Value_Ever = "Max_Value_Ever";


        /// <summary>
        /// Item keys inside a task section are these prefixes followed by further text;
        /// Get_Task_Item_Count, Get_All_Task_Items and Task_Item_Exist recognise items only through
        /// the _SubTask_Name_ prefix.
        /// </summary>
        public const string Task_SubTask_Item_Prefix = "_SubTask_";
        public const string Task_SubTask_Name_Prefix = "_SubTask_Name_";
        public const string Task_SubTask_Action_Prefix = "_SubTask_Action_";
        public const string Task_SubTask_Type_Prefix = "_SubTask_Type_";
        public const string Task_SubTask_Description_Prefix = "_SubTask_Description_";
        public const string Task_SubTask_Command_Line_Options_Prefix = "_SubTask_Options_";
        public const string Task_Local_Copy = "_Local_Copy";
        public const string Task_Keep_Local_Copy = "_Keep_Local_Copy";


        // base index for task-steps 
        public const int Task_Base_Value = 1000000;

        // Option for Microsoft MSIs, Mostly Windows Installer.
        public const string Task_SubTask_MSI_Options_Prefix = "_SubTask_Windows_Installer_Options_";
        public const string MSI_Option_Install = "Install";
        public const string MSI_Options_Repair = "Repair";
        public const string MSI_Options_Uninstall = "Uninstall";

        // Options for Error Processing 
        public const string Task_SubTask_Error_Options_Prefix = "_SubTask_Error_Options_";

        // Options for Error Processing 
        public const string Task_SubTask_Error2_Options_Prefix = "_SubTask_Error2_Options_";
        public const string Error_Options_Check_Values = "0 , 1641, 3010, 17025, 17028";

        // Options for LOG Processing
        public const string Task_SubTask_LOG_Options_Prefix = "_SubTask_Log_Options_";

        // Options for NewProfile Processing 
        public const string Task_SubTask_NewProfile_Options_Prefix = "_SubTask_NewProfile_Options_";

        #endregion Task Stuff

        #region Client Stuff

        public const string Task_Max_Concurrent = "Max_Concurrent";
        public const string System_Log_Name = "System.Log";
        /// <summary>
        /// Both prefixes are User_, so each user has User_&lt;name&gt;.Ini and
        /// User_&lt;name&gt;.Log side by side in the client's Status folder, as Get_Client_User_Ini
        /// and Get_Client_User_log build them.
        /// </summary>
        public const string User_Log_Prefix = "User_";
        public const string User_Ini_Prefix = "User_";

        public static bool Flag_System_Task = true;
        public static bool Flag_Task_Item_Add = true;

        public static bool Flag_Add_Schedule_Object = true;
        public static bool Flag_System_Schedule_Object = true;

        public static string Flag_Redeploy_Type = "undefined";

        public static string Flag_Client_Type = "undefined";



        // Client-Type for right-click menu
        public const string Client_Type_System = "Client_Type_System";
        public const string Client_Type_User = "Client_Type_User";
        public const string Client_Type_Ad = "Client_Type_AD";

        public const string Client_Type_Inventory_Systems = "Client_Type_Inventory_Systems";

        public const string Client_Type_Inventory_SwSys = "Client_Type_Inventory_SW_Systems";
        public const string Client_Type_Inventory_SysSW = "Client_Type_Inventory_Systems_SW";
        public const string Client_Type_Inventory_UpdMIS = "Client_Type_Inventory_UpdMIS";
        public const string Client_Type_Inventory_UpdCat = "Client_Type_Inventory_UpdCat";
        public const string Client_Type_Inventory_UpdSys = "Client_Type_Inventory_UpdSys";
        public const string Client_Type_Inventory_UpdKB = "Client_Type_Inventory_UpdKB";
        public const string Client_Type_Inventory_WinVer = "Client_Type_Inventory_Windows_Versions";
        public const string Client_Type_Inventory_SysTasks = "Client_Type_Inventory_SysTasks";
        public const string Client_Type_Inventory_TasksSys = "Client_Type_Inventory_TasksSys";


        /// <summary>
        /// Inventory.Ini in each client's Status folder holds the network keys that Get_Network
        /// reads when SQL is not in use.
        /// </summary>
        public static string Inventory_Ini_Filename = "Inventory.Ini";
        public static string Inventory_Section = Inventory_Properties;
        public static string Inventory_MAC_Value = "Net_MAC";
        public static string Inventory_IP_Value = "Net_IP";
        public static string Inventory_IP_Subnet_Value = "Net_IP_Subnet";
        
        #endregion Client Stuff


        #region  Copy/Paste Stuff

        // Copy-Paste
        public static string Client_Copy_System_Source = "";
        public static string Client_Paste_System_Destination = "";

        public static string Client_Copy_User_Source = "";
        public static string Client_Copy_User_Destination = "";

        #endregion Copy/Paste



        public static ImageList Clients_ImageList = new ImageList();



        #region User_Settings_Type Structures

        /// <summary>
        /// Per-user interface state kept as plain fields; as in any struct, string fields that were
        /// never set are null, the bools false and the int 0.
        /// </summary>
        public struct User_Settings_Type
        {
            public bool Changes;  // true to save user_settings in registry on program close

            public string Columns_SystemsDatagridview;
            public string Columns_SW_Installations_1DataGridView;
            public string Columns_SW_Installations_1DataGridView1;
            public string Columns_ManufacturersDataGridView;
            public string Columns_VendorsDataGridView;
            public string Columns_CostCentersDataGridView;
            public string Columns_PurchasesDataGridView;

            public string Columns_Sys_WU_DataGridView;
            public string Columns_WU_Missing_DataGridView;
            public string Columns_WU_Title_DataGridView;
            public string Columns_WU_Category_DataGridView;
            public string Columns_WU_KB_DataGridView;

            public string Columns_TaskActions_Systems_DataGridView;
            public string Columns_Systems_TaskActions_DataGridView;

            public int Systems_Inventory_Button;
            public string Last_System;
            public string Last_User;
            public string Last_AD_Object;
            public string Last_System_Task;
            public string Last_User_Task;
        }

        #endregion User_Settings_Type Structures
        
        /// <summary>
        /// Appends one line to System.Log in the machine's Status folder, opening and closing the
        /// file on every call. Any failure, such as a missing folder or a file held by another
        /// process, is swallowed and that line is simply lost.
        /// </summary>
        public static void Log(string Machine, string LogString)
        {
            try
            {
                StreamWriter _Streamwriter = new StreamWriter(Get_Client_System_Log(Machine), true);
                _Streamwriter.Write(DateAndTime.Now.ToString("yyyy-MM-dd hh:mm:ss") + " " + LogString + "\r\n");
                _Streamwriter.Close();
            }
            catch(Exception A_Ex)
            {
            }
        }

        #region TreeView stuff

        // Implement NodeSorter sorting delegate in a class
        private class NodeTagSorter : System.Collections.IComparer
        {
            /// <summary>
            /// Orders tree nodes by the text of their Tag using culture-aware String.Compare. A
            /// node whose Tag is null gets an empty string written into its Tag, so it sorts before
            /// any node with a non-empty Tag; Load_Clients stores a time span as text there to
            /// order child nodes by scan time.
            /// </summary>
            int System.Collections.IComparer.Compare(object x, object y)
            {
                TreeNode tx = (TreeNode)x;
                TreeNode ty = (TreeNode)y;


                if (Information.IsNothing(tx.Tag))
                    tx.Tag = "";

                if (Information.IsNothing(ty.Tag))
                    ty.Tag = "";

                return String.Compare(tx.Tag.ToString(), ty.Tag.ToString());
            }
        }


        /// <summary>
        /// The comparer stays set on the TreeView after this call; Load_Clients sets
        /// TreeViewNodeSorter back to null before its plain text sort, since otherwise Sort would
        /// use this comparer again.
        /// </summary>
        public static void Treeview_Tag_Sorter(TreeView The_TreeView)
        {
            The_TreeView.TreeViewNodeSorter = new NodeTagSorter();
            The_TreeView.Sort();
        }

        #endregion TreeView stuff


        #region XML file load

        /// <summary>
        /// Writes the given share path into the DEPLOYSHARE property of the MSI at Agent_MSI
        /// through the Windows Installer automation object. A SELECT decides between updating the
        /// existing row and inserting a new one, the value goes in through a one-field record bound
        /// to the ? marker, and Commit saves the change. Every error, including a missing or locked
        /// MSI, is swallowed, so the caller gets no sign of failure.
        /// </summary>
        public static void Agent_MSI_Write(string The_DeployShare)
        {
            try
            {
                const string Property_deployShare = "DEPLOYSHARE";

                string deployShare = The_DeployShare;
            

                WindowsInstaller.View view = null;
                WindowsInstaller.Installer installer = (WindowsInstaller.Installer)Interaction.CreateObject("WindowsInstaller.Installer", "");
                WindowsInstaller.Database database = installer.OpenDatabase(Agent_MSI, 1);
                // Only the property name, a constant, is placed in the query text; the share path
                // itself never appears in SQL and reaches the database only through the record
                // below.
                view = database.OpenView("SELECT * FROM `Property` WHERE `Property` = '" + Property_deployShare + "'");
                view.Execute(null);
                // Fetch returns null when no row matched, which picks INSERT; otherwise the
                // existing row is changed with UPDATE.
                if (view.Fetch() != null)
                {
                    view = database.OpenView("UPDATE Property SET Value = ? WHERE Property = '" + Property_deployShare + "'");
                }
                else
                {
                    view = database.OpenView("INSERT INTO Property(Property.Property, Property.Value) VALUES('" + Property_deployShare + "', ?)");
                }
                // Record fields are 1-based: field 1 fills the single ? in whichever statement was
                // chosen above.
                WindowsInstaller.Record values = installer.CreateRecord(1);
                values.set_StringData(1, deployShare);
                view.Execute(values);
                // Close/commit the database
                view.Close();
                database.Commit();
                try
                {
                    // ReleaseComObject returns the remaining reference count, so the loop ends
                    // once the runtime wrapper for the installer holds no more references.
                    while (Marshal.ReleaseComObject(installer) > 0)
                    {
                    }
                }
                catch(Exception A_Ex)
                {
                }
                finally
                {
                    installer = null;
                }
                view = null;
                database = null;
                // view and database are only set to null, not released explicitly; the collect,
                // wait-for-finalizers, collect sequence lets their wrappers be finalized so their
                // COM references are dropped.
                GC.Collect();
                GC.WaitForPendingFinalizers();
                GC.Collect();
            }
            catch(Exception A_Ex)
            {
            }
        }

        #endregion XML File Load



        #region File_System

        //# Assistance Subroutines
        public static string[] FileToMemory(string path)
        {
            // Reads every line at once; exceptions from File.ReadAllLines, such as a missing file,
            // reach the caller.
            string[] fileLines = File.ReadAllLines(path);
            return fileLines;
        }

        /// <summary>
        /// Builds the administrative C$ path on another machine: for Machine PC1 the result begins
        /// \\PC1\C$\Program Files\ followed by the same folder name as Local_Deploy_Share.
        /// </summary>
        public static string Remote_Deploy_Share(string Machine)
        {
            string _Share = @"\\" + Machine + @"\C$\Program Files\SOLMEREN-Deploy";
            return _Share;
        }

        /// <summary>
        /// True when the word equals, ignoring case, one of the five section names
        /// Product_Information, Schedule_Translation, Schedule_Translation_Type,
        /// Schedule_Translation_Description or Tasks. Task names become section names in System.Ini
        /// and User.Ini, so a task named Tasks, for example, would share the section that lists all
        /// tasks.
        /// </summary>
        public static bool Is_Reserved(string The_Word)
        {
            bool _Is_Word = (Strings.StrComp(The_Word, Product_Information, CompareMethod.Text) == 0) | (Strings.StrComp(The_Word, Schedule_Translation, CompareMethod.Text) == 0) | (Strings.StrComp(The_Word, Schedule_Translation_Type, CompareMethod.Text) == 0) | (Strings.StrComp(The_Word, Schedule_Translation_Description, CompareMethod.Text) == 0) | (Strings.StrComp(The_Word, Tasks, CompareMethod.Text) == 0);
            return _Is_Word;
        }

        /// <summary>
        /// Adds an Allow rule granting FullControl to the named account on a directory or a file,
        /// keeping the rules already there. The rule is built without inheritance flags, so on a
        /// directory it applies to that directory only, not to the files and folders inside.
        /// Returns false on any exception, for instance an account name that cannot be resolved or
        /// no right to change the ACL.
        /// </summary>
        public static bool AddFullControlAcl(string FileOrDir, string AD_Object, bool Directory)
        {
            bool results = true;
            // Create the security record 
            try
            {
                if (Directory)
                {
                    DirectorySecurity secInfo = System.IO.Directory.GetAccessControl(FileOrDir);
                    FileSystemAccessRule fileAcl = new FileSystemAccessRule(AD_Object, FileSystemRights.FullControl, AccessControlType.Allow);
                    secInfo.AddAccessRule(fileAcl);
                    System.IO.Directory.SetAccessControl(FileOrDir, secInfo);
                }
                else
                {
                    FileSecurity secInfo = File.GetAccessControl(FileOrDir);
                    FileSystemAccessRule fileAcl = new FileSystemAccessRule(AD_Object, FileSystemRights.FullControl, AccessControlType.Allow);
                    secInfo.AddAccessRule(fileAcl);
                    File.SetAccessControl(FileOrDir, secInfo);
                }
            }
            catch(Exception A_Ex)
            {
                results = false;
            }
            return results;
        }

        /// <summary>
        /// Opens Explorer on the task's folder under Tasks\System or Tasks\User, creating it first;
        /// Directory.CreateDirectory does nothing when the folder exists and also creates any
        /// missing parent folders.
        /// </summary>
        public static void Task_Explore(bool System_Task, string Task_Name)
        {
            string _DeployPath = Get_Task_Production_Location(System_Task, Task_Name);

            Directory.CreateDirectory(_DeployPath + "\\");
            if (FileOrDirExists(_DeployPath))
            {
                // The /n, switch makes Explorer open a new window on the path that follows it.
                Process.Start("explorer.exe", ("/n," + _DeployPath));
            }
            else
            {
                Interaction.MsgBox("Unable to open deploy share" + "\r\r" + "The directory: " + _DeployPath + " Does not exist, or is unavailable", Microsoft.VisualBasic.MsgBoxStyle.Critical, null);
            }
        }

        /// <summary>
        /// Same as Task_Explore one level deeper: the folder of a single item inside the task's
        /// folder, created first when absent.
        /// </summary>
        public static void Task_Item_Explore(bool System_Task, string Task_Name, string Task_Item_Name)
        {
            string _DeployPath = Get_Task_Production_Location(System_Task, Task_Name) + "\\" + Task_Item_Name;

            Directory.CreateDirectory(_DeployPath + "\\");
            if (FileOrDirExists(_DeployPath))
            {
                Process.Start("explorer.exe", ("/n," + _DeployPath));
            }
            else
            {
                Interaction.MsgBox("Unable to open deploy share" + "\r\r" + "The directory: " + _DeployPath + " Does not exist, or is unavailable", Microsoft.VisualBasic.MsgBoxStyle.Critical, null);
            }
        }

        /// <summary>
        /// Recursive wildcard match with 1-based positions: Wild_Start and String_Start point at
        /// the next pattern and source characters, and each Count is how many remain, 0 once a
        /// start has passed the end. * matches any run of characters, including none, % matches any
        /// one character, # matches one digit, and any other pattern character must equal the
        /// source character exactly, case included.
        /// </summary>
        private static bool Match(ref string Wild, int Wild_Start, ref string Source_String, int String_Start)
        {
            bool Match_Flag = false;
            int Wild_Count = Wild.Length - Wild_Start + 1;
            int String_Count = Source_String.Length - String_Start + 1;
            int i = 0;
            // Both exhausted means everything so far matched. Pattern left with no source fails
            // unless the rest is all *, each of which can match nothing; source left with no
            // pattern falls through both branches and fails.
            if ((Wild_Count == 0) & (String_Count == 0))
            {
                Match_Flag = true;
            }
            else if (Wild_Count > 0)
            {
                if ((Strings.StrComp(Conversions.ToString(Wild[Wild_Start - 1]), "*", CompareMethod.Text) == 0))
                {
                    // For * the rest of the pattern is tried after skipping 0, 1, 2 and so on up
                    // to all remaining source characters, stopping at the first success. Example:
                    // PC* against PC12 reaches * with 12 left; i = 0 and i = 1 fail because source
                    // remains, and i = 2 succeeds when both are used up.
                    for (i = 0; i <= String_Count && !(Match_Flag); i++)
                        Match_Flag = Match(ref Wild, Wild_Start + 1, ref Source_String, String_Start + i);
                }
                else if ((String_Count > 0 && (Strings.StrComp(Conversions.ToString(Wild[Wild_Start - 1]), "%", CompareMethod.Text) == 0 | Strings.StrComp(Conversions.ToString(Wild[Wild_Start - 1]), "#", CompareMethod.Text) == 0 & Versioned.IsNumeric(Source_String[String_Start - 1]) | Wild[Wild_Start - 1] == Source_String[String_Start - 1])))
                {
                    // In C# & binds tighter than |, so this test reads: the pattern character is
                    // %, or it is # and the source character is numeric, or the two characters are
                    // equal; a source character must remain for any of these to apply.
                    Match_Flag = Match(ref Wild, Wild_Start + 1, ref Source_String, String_Start + 1);
                }
            }
            return Match_Flag;
        }

        public static bool Match_Str(string Wild, string source_string)
        {
            Strings.Trim(Wild);
            Strings.Trim(source_string);
            // Match expects 1-based positions, so both strings start at 1.
            bool MatchFlag = Match(ref Wild, 1, ref source_string, 1);
            return MatchFlag;
        }

        #endregion File_System

        #region INI_File_Stuff

        // Windows API call
        [DllImport("Kernel32", EntryPoint = "GetPrivateProfileStringA", SetLastError = true, CharSet = CharSet.Ansi, ExactSpelling = true)]
        private static extern int GetPrivateProfileString(string lpApplicationName, string lpKeyName, string lpDefault, [MarshalAs(UnmanagedType.VBByRefStr)]ref string lpReturnedString, int nSize, string lpFileName);

        // retrieve a "Value"
        public static string Get_Ini(string sSection, string sKeyName, string sDefValue, string sInifile)
        {
            // Returns the value of one key, or sDefValue when the key or file is missing, because
            // the API then copies the default into the buffer. The buffer is a string of spaces
            // that the API overwrites through VBByRefStr marshaling, and the return value is the
            // number of characters copied, not counting the ending NUL.
            int lenBuffer = 0;
            string sBuffer;
            int n;
            int i = default(int);

            // Start out with a 4K buffer.
            do
            {
                lenBuffer += 1024 * 4;
                sBuffer = Strings.Space(lenBuffer);
                lenBuffer = Strings.Len(sBuffer);

                // Retrieve the string from the INI file.
                n = GetPrivateProfileString(sSection, sKeyName, sDefValue, ref sBuffer, lenBuffer, sInifile);

            } while (!(((lenBuffer + 2) > n) | n == 0));

            if (n > 0)
            {
                // Left keeps only the copied characters and drops the remaining space padding.
                // Example: a stored value Enabled gives n = 7 and returns Enabled; a present but
                // empty value, or a missing key with an empty default, gives n = 0 and "".
                return Strings.Left(sBuffer, n);
            }
            else
            {
                return "";
            }
        }

        //retrieve a "list" of keynames within a "section"
        public static int Get_Ini_Keys(string sSection, ref StringCollection Keys, string sDefValue, string sInifile)
        {
            // Fills Keys with every key name in one section and returns how many were added. Keys
            // is cleared first, so for a missing section or file the caller gets an empty
            // collection and 0.
            Keys.Clear();

            int lenBuffer = 0;
            string sBuffer;
            string sKeyName = null;
            int n;
            int i = default(int);

            // Start out with a 4K buffer.
            do
            {
                // When the list does not fit, the API returns the buffer size minus 2, so n + 2 <
                // lenBuffer fails and another pass runs with 4096 more characters. Example: a 4096
                // buffer that is too small returns 4094; 4094 + 2 is not below 4096, so the next
                // pass uses 8192.
                lenBuffer += 1024 * 4;

                sBuffer = Strings.Space(lenBuffer);
                lenBuffer = Strings.Len(sBuffer);
                sKeyName = null;

                // Retrieve the string from the INI file.
                // (A NULL value for sKeyName says to return all the keys in the section, in a list separated by chr$(0))
                n = GetPrivateProfileString(sSection, sKeyName, sDefValue, ref sBuffer, lenBuffer, sInifile);
            } while (!(((n + 2) < lenBuffer) | n == 0));

            // return the list of strings in the string collection
            if (n > 0)
            {
                string Current_String = "";

                int NumberOfKeyNames = 0;
                int LowCount = 0;
                int HighCount = n;

                // Walks indices 0 to n inclusive, collecting characters up to each NUL. A NUL
                // before index n ends a name and adds it; the NUL at index n ends the whole list
                // and adds nothing. Example: a, NUL, bc, NUL, NUL gives n = 5 and adds a and bc.
                for (i = LowCount; i <= HighCount; i++)
                {
                    if ((Strings.StrComp(Conversions.ToString(sBuffer[i]), "\0", CompareMethod.Text) != 0))
                        Current_String = Current_String + Conversions.ToString(sBuffer[i]);
                    else if (i < n)
                    {
                        Keys.Add(Current_String);
                        Current_String = "";
                        NumberOfKeyNames = NumberOfKeyNames + 1;
                    }
                }
                return NumberOfKeyNames;
            }
            else
            {
                return 0;
            }
        }

        //retrieve a "list" of "sections" within a file
        public static int Get_Ini_Sections(ref StringCollection Sections, string sInifile)
        {
            // Same buffer growth and NUL-list parsing as Get_Ini_Keys, but with a null section as
            // well, which makes the API list the section names of the file. Sections is cleared
            // first, and a missing or empty file returns 0.
            Sections.Clear();

            int lenBuffer = 0;
            string sBuffer;
            string sSection = null;
            string sKeyName = null;
            string sDefValue = null;
            int n;
            int i = default(int);

            // Start out with a 4K buffer.
            do
            {
                lenBuffer += 1024 * 4;
                sBuffer = Strings.Space(lenBuffer);
                lenBuffer = Strings.Len(sBuffer);
                sSection = null; sKeyName = null; sDefValue = null;

                // Retrieve the string from the INI file for all sections (A NULL sSection and two NULLs sDefualtValue will return a list of Sections seperated by  )
                n = GetPrivateProfileString(sSection, sKeyName, sDefValue, ref sBuffer, lenBuffer, sInifile);
            } while (!(((n + 2) < lenBuffer) | n == 0));

            if (n > 0)
            {
                // pass each item in list to string collection
                string Current_String = "";
                int NumberOfSections = 0;
                int LowCount = 0;
                int HighCount = n;

                for (i = LowCount; i <= HighCount; i++)
                {
                    if ((Strings.StrComp(Conversions.ToString(sBuffer[i]), "\0", CompareMethod.Text) != 0))
                        Current_String = Current_String + Conversions.ToString(sBuffer[i]);
                    else if (i < n)
                    {
                        Sections.Add(Current_String);
                        Current_String = "";
                        NumberOfSections = NumberOfSections + 1;
                    }
                }
                return NumberOfSections;
            }
            else
            {
                return 0;
            }
        }

        /// <summary>
        /// Path helpers: per-client files live in Status\&lt;computer&gt;\ under the share,
        /// per-user agent and window files in Status\User\&lt;user&gt;\, and per-task files in
        /// Tasks\System\&lt;task&gt; or Tasks\User\&lt;task&gt;. Each call reads Deploy_Share_Gbl
        /// afresh, and none of the helpers checks that the file exists.
        /// </summary>
        public static string Get_Client_Inventory_Ini(string ComputerName)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\" + ComputerName + @"\" + Inventory_Ini_Filename;
            return _Ini_full_filename;
        }

        public static string Get_Client_System_Ini(string ComputerName)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\" + ComputerName + @"\" + System_Ini_Filename;
            return _Ini_full_filename;
        }

        public static string Get_Client_System_Log(string ComputerName)
        {
            string _Log_full_filename = Deploy_Share_Gbl + @"\Status\" + ComputerName + @"\" + System_Log_Name;
            return _Log_full_filename;
        }

        /// <summary>
        /// Example: computer PC1 and user jdoe give &lt;share&gt;\Status\PC1\User_jdoe.Ini; the log
        /// helper below gives User_jdoe.Log in the same folder.
        /// </summary>
        public static string Get_Client_User_Ini(string ComputerName, string UserName)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\" + ComputerName + @"\" + User_Ini_Prefix + UserName + ".Ini";
            return _Ini_full_filename;
        }

        public static string Get_Client_User_log(string ComputerName, string UserName)
        {
            string _Log_full_filename = Deploy_Share_Gbl + @"\Status\" + ComputerName + @"\" + User_Log_Prefix + UserName + ".Log";
            return _Log_full_filename;
        }


        /// <summary>
        /// The global SMTP, remote and technician helpers, and Get_Global_Agent_Properties_Ini when
        /// System_Task is true, all resolve to the same Schedule\System_Agent_Properties.Ini.
        /// </summary>
        public static string Get_Global_SMTP_Properties_Ini()
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Schedule\System_Agent_Properties.Ini";
            return _Ini_full_filename;
        }

        public static string Get_Global_Remote_Properties_Ini()
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Schedule\System_Agent_Properties.Ini";
            return _Ini_full_filename;
        }

        /// <summary>
        /// System_Task picks System_Agent_Properties.Ini or User_Agent_Properties.Ini, both in the
        /// Schedule folder.
        /// </summary>
        public static string Get_Global_Agent_Properties_Ini(bool System_Task)
        {

            string _Ini_full_filename;
            if (System_Task)
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Schedule\System_Agent_Properties.Ini";
            }
            else
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Schedule\User_Agent_Properties.Ini";
            }
            return _Ini_full_filename;
        }

        public static string Get_Technicians_Ini()
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Schedule\System_Agent_Properties.Ini";
            return _Ini_full_filename;
        }

        public static string Get_System_Agent_Properties_Ini(string System)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\" + System + @"\" + Agent_Properties_Ini_FileName;
            return _Ini_full_filename;
        }

        public static string Get_User_Agent_Properties_Ini(string User)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\User\" + User + @"\" + Agent_Properties_Ini_FileName;
            return _Ini_full_filename;
        }

        public static string Get_Task_Agent_Properties_Ini(bool System_Task, string Task)
        {
            string _Ini_full_filename;
            if (System_Task)
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\System\" + Task + @"\" + Agent_Properties_Ini_FileName;
            }
            else
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\User\" + Task + @"\" + Agent_Properties_Ini_FileName;
            }
            return _Ini_full_filename;
        }

        public static string Get_Task_Item_Agent_Properties_Ini(bool System_Task, string Task, string Item)
        {
            string _Ini_full_filename;
            if (System_Task)
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\System\" + Task + @"\" + Item + @"\" + Agent_Properties_Ini_FileName;
            }
            else
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\User\" + Task + @"\" + Item + @"\" + Agent_Properties_Ini_FileName;
            }
            return _Ini_full_filename;
        }

        /// <summary>
        /// Deployment window files exist at four levels, global, per system, per user, and per task
        /// or task item, and every one of them is named Deployment_Windows.Ini.
        /// </summary>
        public static string Get_Global_Deployment_Windows_Ini()
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Schedule\Deployment_Windows.Ini";
            return _Ini_full_filename;
        }

        public static string Get_System_Deployment_Windows_Ini(string System)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\" + System + @"\Deployment_Windows.Ini";
            return _Ini_full_filename;
        }

        public static string Get_User_Deployment_Windows_Ini(string User)
        {
            string _Ini_full_filename = Deploy_Share_Gbl + @"\Status\User\" + User + @"\Deployment_Windows.Ini";
            return _Ini_full_filename;
        }

        public static string Get_Task_Deployment_Windows_Ini(bool System_Task, string Task)
        {
            string _Ini_full_filename;
            if (System_Task == true)
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\System\" + Task + @"\Deployment_Windows.Ini";
            }
            else
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\User\" + Task + @"\Deployment_Windows.Ini";
            }
            return _Ini_full_filename;
        }

        public static string Get_Task_Item_Deployment_Windows_Ini(bool System_Task, string Task, string Item)
        {
            string _Ini_full_filename;
            if (System_Task == true)
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\System\" + Task + @"\" + Item + @"\Deployment_Windows.Ini";
            }
            else
            {
                _Ini_full_filename = Deploy_Share_Gbl + @"\Tasks\User\" + Task + @"\" + Item + @"\Deployment_Windows.Ini";
            }
            return _Ini_full_filename;
        }

        #endregion INI_File_Stuff



        #region Schedules_Stuff

        /// <summary>
        /// Assumes a file name of "User_&lt;name&gt;" plus a 4-character extension. Example:
        /// "...\PC1\User_solmeren.Ini" starts 6 characters after the last backslash and drops the
        /// 4-character ".Ini", which gives "solmeren".
        /// </summary>
        public static string Get_User_From_Ini(string The_Ini)
        {
            string _User = The_Ini.Substring(The_Ini.LastIndexOf(@"\") + 1 + User_Ini_Prefix.Length, The_Ini.Length - The_Ini.LastIndexOf(@"\") - User_Ini_Prefix.Length - 5);
            return _User;
        }

        /// <summary>
        /// Maps the node's image index to a type name: 1 OU, 2 System, 3 User, 4 Group, anything
        /// else Home. Load_Clients gives systems image 2 and users 3, but users placed under a
        /// system from SQL get 10, 12 or 14 and therefore come back as Home.
        /// </summary>
        public static string Get_Client_Type(TreeNode The_Node)
        {
            string _Type = "Home";

            if (The_Node.ImageIndex == 1)
                _Type = "OU";

            if (The_Node.ImageIndex == 2)
                _Type = "System";

            if (The_Node.ImageIndex == 3)
                _Type = "User";

            if (The_Node.ImageIndex == 4)
                _Type = "Group";

            return _Type;
        }

        /// <summary>
        /// Returns one entry per network adapter, each as MAC|IP|subnet. With SQL_Data_OK it
        /// queries the adapter table joined to the systems table by system name; otherwise it reads
        /// the three Net_* keys from the client's Inventory.Ini and returns exactly one entry.
        /// </summary>
        public static StringCollection Get_Network(string The_Client)
        {
            StringCollection Data_Row = new StringCollection();


            if (SQL_Data_OK)
            {
                try
                {
                    // The system name is sent as a parameter, with null replaced by an empty
                    // string, so it is never spliced into the SQL text.
                    SqlCommand cmd = new SqlCommand(@"SELECT  MAC,IPv4_Address,IPv4_Subnet  FROM HW_NetworkAdapters join systems on HW_NetworkAdapters.Systems_ID = Systems.Systems_ID where systemname = @SystemName", cn);
                    cmd.Parameters.AddWithValue("@SystemName", The_Client ?? "");

                    // Open is called on the shared cn without a check, so cn must be closed on
                    // entry; Close is repeated in the catch so that a failed read still leaves it
                    // closed for the next caller.
                    cn.Open();
                    SqlDataReader reader = cmd.ExecuteReader();
                    while (reader.Read())
                    {
                        // The column objects are concatenated as text, and a DBNull column becomes
                        // an empty part, as in mac|| when IP and subnet are null.
                        Data_Row.Add(reader.GetValue(0) + "|" + reader.GetValue(1) + "|" + reader.GetValue(2));
                    }
                    cn.Close();
                    return Data_Row;
                }
                catch(Exception A_Ex)
                {
                    cn.Close();
                    Interaction.MsgBox("Error getting MAC address for system " + The_Client + " " + A_Ex.Message, MsgBoxStyle.OkOnly);
                }
                    // After an error the user sees a message and gets whatever rows were read
                    // before the failure, possibly none; the INI reading below is not tried.
                    return Data_Row;
            }

            // Loccal (Machine Specific Locations)
            // "Net_MAC=00:14:D1:FF:FA:C3"    Net_IP="10.1.1.4"    Net_IP_Subnet="255.255.255.0" 
            Data_Row.Add(Get_Ini(Inventory_Section, Inventory_MAC_Value, "", Get_Client_Inventory_Ini(The_Client)) + "|" + Get_Ini(Inventory_Section, Inventory_IP_Value, "", Get_Client_Inventory_Ini(The_Client)) + "|" + Get_Ini(Inventory_Section, Inventory_IP_Subnet_Value, "", Get_Client_Inventory_Ini(The_Client)));
            // Each of the three Get_Ini calls builds the Inventory.Ini path again; a missing file
            // yields three empty parts, so the single entry is ||.
            return Data_Row;
        }

        /// <summary>
        /// Looks a name up in the cached blacklist lines: the name is upper-cased, trimmed and
        /// given =TRUE, and each cached line is upper-cased and trimmed before a case-insensitive
        /// compare. Example: " pc1 " becomes PC1=TRUE and matches a line Pc1=True, but not PC1 =
        /// TRUE with spaces around the equals sign. System picks the system or the user cache.
        /// </summary>
        public static bool Is_BlackListed(string The_Object, bool System)
        {
            The_Object = The_Object.ToUpper().Trim() + "=TRUE";
            bool _Is_BlackListed = false;

            if (System)
            {
                if (Information.IsNothing(BlackList_System_Ini_Cache) == false)
                {
                    foreach (string _item in BlackList_System_Ini_Cache)
                    {
                        if (Strings.StrComp((_item as string).ToUpper().Trim(), The_Object, CompareMethod.Text) == 0)
                        {
                            _Is_BlackListed = true;
                        }
                    }
                }
            }
            else
            {
                if (Information.IsNothing(BlackList_User_Ini_Cache) == false)
                {
                    foreach (string _item in BlackList_User_Ini_Cache)
                    {
                        if (Strings.StrComp((_item as string).ToUpper().Trim(), The_Object, CompareMethod.Text) == 0)
                        {
                            _Is_BlackListed = true;
                        }
                    }
                }
            }
            return _Is_BlackListed;
        }

        /// <summary>
        /// Full paths of every User_*.Ini in the computer's Status folder; a folder that does not
        /// exist gives an empty collection.
        /// </summary>
        public static StringCollection Get_All_User_Ini(string ComputerName)
        {
            StringCollection User_Inis = new StringCollection();
            DirectoryInfo Client_Dir = new DirectoryInfo(Deploy_Share_Gbl + @"\Status\" + ComputerName);

            if (Client_Dir.Exists)
            {
                foreach (FileInfo User_File in Client_Dir.GetFiles(User_Ini_Prefix + "*.Ini"))
                {
                    User_Inis.Add(User_File.FullName);
                }
            }
            return User_Inis;
        }

        /// <summary>
        /// Same search as Get_All_User_Ini, but returns bare user names: the file name up to its
        /// first dot, less the User_ prefix. Example: User_jdoe.Ini gives jdoe.
        /// </summary>
        public static StringCollection Get_All_Users_Comp(string ComputerName)
        {
            StringCollection User_Names = new StringCollection();
            DirectoryInfo Client_Dir = new DirectoryInfo(Deploy_Share_Gbl + @"\Status\" + ComputerName);

            if (Client_Dir.Exists)
            {
                foreach (FileInfo User_File in Client_Dir.GetFiles(User_Ini_Prefix + "*.Ini"))
                {
                    string _User = "";
                    _User = User_File.Name.Split('.')[0];
                    _User = _User.Substring(User_Ini_Prefix.Length);
                    User_Names.Add(_User);
                }
            }
            return User_Names;
        }

        /// <summary>
        /// Writes strData over the whole file, creating it when absent, and returns true on
        /// success; on failure it shows a message box naming the file and returns false.
        /// </summary>
        public static bool SaveTextToFile(string strData, string FullPath, string ErrInfo = "")
        {
            bool bAns = false;
            try
            {
                StreamWriter objReader = new StreamWriter(FullPath);
                objReader.Write(strData);
                objReader.Close();
                bAns = true;
            }
            catch (Exception Ex)
            {
                ErrInfo = Ex.Message;
                Interaction.MsgBox("Error saving file\"" + FullPath + "\"", MsgBoxStyle.Critical);
            }
            return bAns;
        }



        /// <summary>
        /// True when the path names an existing file or folder.
        /// </summary>
        public static bool FileOrDirExists(string Path_Name)
        {
            return File.Exists(Path_Name) || Directory.Exists(Path_Name);
        }

        /// <summary>
        /// Sets the rtf property of a new RTFtoHTML instance and returns what its html property
        /// gives back.
        /// </summary>
        public static string RTF_To_HTML(string sRTF)
        {
            RTFtoHTML _rtf = new RTFtoHTML();

            _rtf.rtf = sRTF;
            string _html = _rtf.html;
            return _html;
            

        }

        /// <summary>
        /// Returns the part after the last backslash. Example: C:\a\b.txt has its last backslash at
        /// index 4 and length 10, so Right takes 10 - 4 - 1 = 5 characters, b.txt. With no
        /// backslash LastIndexOf gives -1 and the whole string comes back; a trailing backslash
        /// gives "".
        /// </summary>
        public static string ParseFileName(string PathIn)
        {
            string Ans_str;

            if (Strings.StrComp(PathIn, "", CompareMethod.Text) == 0)
            {
                Ans_str = PathIn;
            }
            else
            {
                int PosLoc = PathIn.LastIndexOf("\\");
                if (PosLoc != PathIn.Length)
                {
                    Ans_str = Strings.Right(PathIn, PathIn.Length - PosLoc - 1);
                }
                else
                {
                    Ans_str = PathIn;
                }
            }
            return Ans_str;
        }

        /// <summary>
        /// Returns everything before the last backslash or colon. The loop scans back from the last
        /// character to index 1; index 0 is never tested, so when no separator is found i ends at 0
        /// and the result is "". Example: C:\a\b.txt stops at the backslash at index 4 and returns
        /// C:\a; C:\b.txt stops at index 2 and returns C:.
        /// </summary>
        public static string ParsePathName(string PathIn)
        {
            string Ans_str;
            int i = 0;
            if (Strings.StrComp(PathIn, "", CompareMethod.Text) == 0)
            {
                Ans_str = PathIn;
            }
            else
            {
                for (i = Strings.Len(PathIn) - 1; i >= 1; i += -1)
                {
                    if (Strings.StrComp("\\", Conversions.ToString(PathIn[i]), CompareMethod.Text) == 0 || Strings.StrComp(":", Conversions.ToString(PathIn[i]), CompareMethod.Text) == 0)
                    {
                        break;
                    }
                }
                Ans_str = Strings.Left(PathIn, i);
            }
            return Ans_str;
        }

        /// <summary>
        /// Tests a name by really creating and then deleting a file of that name in the folder
        /// given by the Temp environment variable. Any exception, from invalid characters, a name
        /// Windows refuses, a missing Temp variable or no write access, gives false.
        /// </summary>
        public static bool Valid_FileName(string The_Name)
        {
            Information.Err().Clear();
            try
            {
                FileStream fs = new FileStream(Environment.GetEnvironmentVariable("Temp") + @"\" + The_Name, FileMode.Create);
                fs.Close();
                fs.Dispose();
                File.Delete(Environment.GetEnvironmentVariable("Temp") + @"\" + The_Name);
                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }
        }

        /// <summary>
        /// Copies a folder tree into DestDir, creating folders as needed. Subfolders are copied
        /// first, by recursion over Directory.GetDirectories, and the folder's own files afterwards
        /// through the VB Dir function. Dir keeps one search state for the whole process, so
        /// recursing while the file loop runs would restart that search; finishing all subfolders
        /// first keeps the two apart. Any exception stops the copy, shows a message box and returns
        /// false.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        public static bool CopyTree(string SourceDir, string DestDir)
        {
            Information.Err().Clear();
            try
            {
                bool Copy_Result;
                Copy_Result = true;
                DirectoryInfo di;
                // Trailing separators let names be joined by plain concatenation below, as in
                // DestDir + di2.Name and SourceDir + f.
                if (!SourceDir.EndsWith(Path.DirectorySeparatorChar.ToString()))
                    SourceDir += Path.DirectorySeparatorChar;

                if (!DestDir.EndsWith(Path.DirectorySeparatorChar.ToString()))
                    DestDir += Path.DirectorySeparatorChar;

                di = new DirectoryInfo(DestDir);
                if (!di.Exists)
                    di.Create();
                di = null;

                foreach (string dir in Directory.GetDirectories(SourceDir))
                {
                    DirectoryInfo di2 = new DirectoryInfo(dir);
                    string Dest = DestDir + di2.Name;
                    di = new DirectoryInfo(Dest);
                    if (!di.Exists)
                        di.Create();
                    Copy_Result = CopyTree(di2.FullName, di.FullName);
                    di2 = null;
                    di = null;
                }
                // Dir with FileAttribute.Normal lists plain files; hidden and system files are not
                // returned and so are not copied. The first call takes the pattern, each later
                // Dir() with no arguments returns the next name, and an empty string ends the
                // list.
                string f = FileSystem.Dir(SourceDir + "*.*", FileAttribute.Normal);
                do
                {
                    if ((Operators.CompareString(f, "", false) == 0) || (Operators.CompareString(f, null, false) == 0))
                        break;
                    else
                    {
                        string Dest = DestDir + f;
                        FileSystem.FileCopy(SourceDir + f, Dest);
                        f = FileSystem.Dir();
                    }
                } while (true);
                return Copy_Result;
            }
            catch (Exception Ex)
            {
                Interaction.MsgBox(Information.Err().Description, MsgBoxStyle.Exclamation, "Cannot Copy File(s)!");
            }
                        return false;
        }

        /// <summary>
        /// Deletes a folder tree bottom up: its files, then each subfolder by recursion, then,
        /// after a 5 ms pause, the folder itself. Every error is swallowed, so a file that cannot
        /// be deleted, read-only or in use for example, leaves its folder and all parent folders in
        /// place; the result depends only on whether the path still exists at the end.
        /// </summary>
        public static bool DelTree(string Dir_Path)
        {
            bool _del_tree = true;
            try
            {
                foreach (string _file in Directory.GetFiles(Dir_Path))
                {
                    File.Delete(_file); 
                }
            }
            catch(Exception A_Ex)
            {
            }
            try
            {
                foreach (string _subdir in Directory.GetDirectories(Dir_Path))
                {
                    DelTree(_subdir);
                }
            }
            catch(Exception A_Ex)
            {
            }
            System.Threading.Thread.Sleep(5);
            try
            {
                
                // Directory.Delete without the recursive flag removes only an empty folder, so it
                // succeeds only when every step above managed to delete its part.
                Directory.Delete(Dir_Path);
            }
            catch(Exception A_Ex)
            {
            }
            if (FileOrDirExists(Dir_Path))
            {
                _del_tree = false;
            }
            else
            {
                _del_tree = true;
            }
            return _del_tree;
        }


        #region Task_Stuff

        /// <summary>
        /// Folder of a task on the share: Tasks\System\&lt;name&gt; or Tasks\User\&lt;name&gt;.
        /// Task_Explore and Task_Item_Explore open this folder.
        /// </summary>
        public static string Get_Task_Production_Location(bool System_Task, string Task_Name)
        {
            string Production_Location;
            if (System_Task)
            {
                Production_Location = Deploy_Share_Gbl + @"\Tasks\System\" + Task_Name;
            }
            else
            {
                Production_Location = Deploy_Share_Gbl + @"\Tasks\User\" + Task_Name;
            }
            return Production_Location;
        }

        public static string Get_Task_Item_Description(bool System_Task, string Task_Name, string Item_Name)
        {
            StringCollection Keys = new StringCollection();
            string The_Ini;
            string The_Task_Item_Name;




            int Item_Number = 0;
            string _item_name = "";

            _item_name = Task_SubTask_Description_Prefix + Item_Name;
            if (System_Task == true)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            Get_Ini_Keys(Task_Name, ref Keys, "", The_Ini);

            foreach (string state in Keys)
            {
                if ((state as string).StartsWith(_item_name))
                {
                    Item_Number = Conversions.ToInteger((state as string).Substring(Task_SubTask_Name_Prefix.Length + Item_Name.Length));
                }
            }

            foreach (string state in Keys)
            {
                if ((state as string).StartsWith(Task_SubTask_Name_Prefix + Item_Name))
                {
                    The_Task_Item_Name = Get_Ini(Task_Name, Conversions.ToString(Conversions.ToDouble(Task_SubTask_Name_Prefix + Item_Name + "_") + Item_Number), "", The_Ini);
                }
            }
            The_Task_Item_Name = "";

            return The_Task_Item_Name;
        }

        /// <summary>
        /// Counts the items of a task as the keys in its section that start with _SubTask_Name_,
        /// ignoring case. Example: keys _SubTask_Name_1, _SubTask_Action_1 and _SubTask_Name_2 give
        /// 2; a missing section gives 0.
        /// </summary>
        public static int Get_Task_Item_Count(string The_Ini, string Task_Name)
        {
            // all items within a "task" in a "Task file"
            StringCollection Keys = new StringCollection();
            int Task_Item_Count = 0;
            Get_Ini_Keys(Task_Name, ref Keys, "", The_Ini);

            // Cycle through the ini keys adding any items to the table
            foreach (string state in Keys)
            {
                if ((state as string).ToUpper().StartsWith(Task_SubTask_Name_Prefix.ToUpper()))
                {
                    Task_Item_Count = Task_Item_Count + 1;
                }
            }
            return Task_Item_Count;
        }

        /// <summary>
        /// Same filter as Get_Task_Item_Count, but returns the matching key names themselves rather
        /// than their values.
        /// </summary>
        public static StringCollection Get_All_Task_Items(string The_Ini, string Task_Name)
        {
            // all items within a "task" in a "Task file"
            StringCollection TheStringCollection = new StringCollection();
            StringCollection Keys = new StringCollection();

            // Cycle through the Task ini and gather the keys
            Get_Ini_Keys(Task_Name, ref Keys, "", The_Ini);

            // Cycle through the ini keys adding any items to the table
            foreach (string state in Keys)
            {
                if ((state as string).ToUpper().StartsWith(Task_SubTask_Name_Prefix.ToUpper()))
                {
                    TheStringCollection.Add(state as string);
                }
            }
            return TheStringCollection;
        }


        /// <summary>
        /// Builds a detached ListView with one row per assignment key in the task's section. A key
        /// counts when _Exclude_ or _Include_ appears after its first character; Exclude rows read
        /// Deny on pink, Include rows Allow on green.
        /// </summary>
        public static ListView Get_All_Task_Assignments(string The_Ini, string Task_Name)
        {
            // all assignments within a "task" in a "Task file"

            ListView List_View_Items = new ListView();


            // Cycle through the Task ini and gather the keys
            StringCollection Keys = new StringCollection();
            Get_Ini_Keys(Task_Name, ref Keys, "", The_Ini);

            // Cycle through the ini keys adding any items to the table
            foreach (string state in Keys)
            {
                bool _Exc = state.IndexOf("_Exclude_") > 0;
                bool _Inc = state.IndexOf("_Include_") > 0;
                if (_Exc | _Inc)
                {
                    // Both markers are 9 characters long, so the value starts 9 past the first
                    // underscore and the type is the text before that underscore. Example:
                    // Group_Include_Sales has its first underscore at 5, giving type Group and
                    // value Sales.
                    string _Item_Value = state.Substring(state.IndexOf("_") + 9, (state.Length - state.IndexOf("_") - 9));
                    string _Item_Type = state.Substring(0, state.IndexOf("_"));
                    // The key's own value, or * when it is missing, fills the fourth column.
                    string _Item_FQDN = Get_Ini(Task_Name, state, "*", The_Ini);

                    ListViewItem _Item = new ListViewItem(_Item_Type);
                    if (_Exc)
                    {
                        _Item.SubItems.Add("Deny");
                        _Item.BackColor = Color.LightPink;
                    }
                    else
                    {
                        _Item.SubItems.Add("Allow");
                        _Item.BackColor = Color.LightGreen;
                    }
                    _Item.SubItems.Add(_Item_Value);
                    _Item.SubItems.Add(_Item_FQDN);
                    _Item.UseItemStyleForSubItems = false;

                    List_View_Items.Items.Add(_Item);
                }
            }
            return List_View_Items;
        }


        /// <summary>
        /// True when the object has a key in Schedule_Translation. "@" is the default, so a missing
        /// key reads back as @ while a present key, even one with an empty value, reads as
        /// something else; a stored value of exactly @ therefore counts as missing.
        /// </summary>
        public static bool Schedule_Object_Exist(bool system_Schedule_Object, string Sch_Obj_Name)
        {
            string The_Ini;
            if (system_Schedule_Object)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            bool is_found = (Strings.StrComp("@", Get_Ini(Schedule_Translation, Sch_Obj_Name, "@", The_Ini), CompareMethod.Text) != 0);
            return is_found;
        }

        /// <summary>
        /// Creates a schedule object with default settings when Schedule_Object_Exist finds no key
        /// for it. Domain Name and the names PC_ComputerName and UserName become Environment
        /// Variable objects reading UserDnsDomain, COMPUTERNAME or USERNAME; the OU, group and
        /// installed-task names get their own type as type. The save itself is done by
        /// Save_Data.Save_Sch_Obj.
        /// </summary>
        public static bool Ensure_Schedule_Object_Exist(bool System_Schedule_Object, string Sch_Obj_Name)
        {
            string _Value = "";
            string _Description = "";
            string _Type = "";
            TextBox _Available_Values = new TextBox();
            bool is_ok = false;

            if (!Schedule_Object_Exist(System_Schedule_Object, Sch_Obj_Name))
            {
                if (Strings.StrComp(Sch_Obj_Name, "Domain Name", CompareMethod.Text) == 0)
                {
                    if (System_Schedule_Object)
                    {
                        _Description = "The Windows domain where Machine is member";
                    }
                    else
                    {
                        _Description = "The Windows domain where User is member";
                    }
                    _Type = Schedule_Type_Environment;
                    _Value = "UserDnsDomain";
                }
                else if (Strings.StrComp(Sch_Obj_Name, Schedule_Type_OU_Machine, CompareMethod.Text) == 0)
                {
                    _Description = "Domain OU where Machine is member";
                    _Type = Schedule_Type_OU_Machine;
                    _Value = "OU Member (Machine)";
                }
                else if (Strings.StrComp(Sch_Obj_Name, Schedule_Type_Group_Machine, CompareMethod.Text) == 0)
                {
                    _Description = "Windows AD Group where Machine is member";
                    _Type = Schedule_Type_Group_Machine;
                    _Value = "Domain Group";
                }
                else if (Strings.StrComp(Sch_Obj_Name, "PC_ComputerName", CompareMethod.Text) == 0)
                {
                    _Description = "PC ComputerName";
                    _Type = Schedule_Type_Environment;
                    _Value = "COMPUTERNAME";
                }
                else if (Strings.StrComp(Sch_Obj_Name, "UserName", CompareMethod.Text) == 0)
                {
                    _Description = "Name of logged on user";
                    _Type = Schedule_Type_Environment;
                    _Value = "USERNAME";
                }
                else if (Strings.StrComp(Sch_Obj_Name, Schedule_Type_Installed_Task, CompareMethod.Text) == 0)
                {
                    _Description = "True if task is installed";
                    _Type = Schedule_Type_Installed_Task;
                    _Value = "SOLMEREN-Deploy Native Task Check";
                }

                // A name matching none of the branches is still saved, with empty description,
                // type and value. The available values are the Lines of a new empty TextBox, so
                // that list is empty.
                Save_Data.Save_Sch_Obj(System_Schedule_Object, Sch_Obj_Name, _Description, _Type, _Value, _Available_Values.Lines);
            }
            return is_ok;
        }

        /// <summary>
        /// Reads the object's semicolon-separated list of allowed values. Example: Yes;No gives two
        /// entries. An absent key gives "", and VB Split of an empty string returns one empty entry
        /// rather than an empty array.
        /// </summary>
        public static string[] Get_Sch_Obj_Available_Values(bool System_Task, string Schedule_Object_Name)
        {
            string The_Ini;
            if (System_Task)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            string[] _Values = Strings.Split(Get_Ini(Schedule_Translation_Available_Values, Schedule_Object_Name, "", The_Ini), ";", -1, CompareMethod.Text);
            return _Values;
        }

        /// <summary>
        /// True only when the name contains IS INSTALLED in any case and its Schedule_Translation
        /// value is empty or missing; every other name gives false.
        /// </summary>
        public static bool Is_System_Defined_Schedule_Object(bool System_Task, string Schedule_Object_Name)
        {
            bool is_found;
            string The_Ini;
            if (System_Task == true)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            is_found = false;


            if (Schedule_Object_Name.ToUpper().IndexOf("IS INSTALLED") != -1)
            {
                is_found = (Strings.StrComp("", Get_Ini(Schedule_Translation, Schedule_Object_Name, "", The_Ini), CompareMethod.Text) == 0);
            }
            return is_found;
        }
        /// <summary>
        /// A task exists when its name is a key in the Tasks section with a non-empty value; a key
        /// present with an empty value counts as absent.
        /// </summary>
        public static bool Task_Exist(bool System_Task, string Task_Name)
        {
            bool is_found;
            string The_Ini;
            if (System_Task)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            is_found = (Strings.StrComp("", Get_Ini(Tasks, Task_Name, "", The_Ini), CompareMethod.Text) != 0);
            return is_found;
        }

        /// <summary>
        /// Looks through the task's section for keys that begin exactly with _SubTask_Name_, case
        /// included, and compares each such value with SubTask_Name ignoring case. The !is_found
        /// test skips further INI reads once a match is seen, though the loop still runs to the
        /// end.
        /// </summary>
        public static bool Task_Item_Exist(bool System_Task, string Task_Name, string SubTask_Name)
        {
            StringCollection Keys = new StringCollection();
            bool is_found = false;
            string The_Ini;
            if (System_Task)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            Get_Ini_Keys(Task_Name, ref Keys, "", The_Ini);

            foreach (string state in Keys)
            {
                if (!is_found && (state as string).IndexOf(Task_SubTask_Name_Prefix) == 0)
                {
                    is_found = (Strings.StrComp(SubTask_Name.ToUpper(), (Get_Ini(Task_Name, (state as string), "", The_Ini)).ToUpper(), CompareMethod.Text) == 0);
                }
            }
            return is_found;
        }





        #endregion Task_Stuff


        /// <summary>
        /// Rewrites the whole file with every occurrence of SearchFor replaced, matching without
        /// regard to case because of CompareMethod.Text. Example: replacing abc with X also turns
        /// ABC and Abc into X. Returns true or false boxed as object, false on any read or write
        /// error. The file is read fully and closed before it is reopened for writing, so one path
        /// serves as both source and target.
        /// </summary>
        public static object In_File_Replace(string The_File, string SearchFor, string ReplaceWith)
        {
            string readFile = "";
            try
            {
                StreamReader sr1 = new StreamReader(The_File);
                readFile = sr1.ReadToEnd();
                sr1.Close();
                sr1.Dispose();
                readFile = Strings.Replace(readFile, SearchFor, ReplaceWith, 1, (-1), CompareMethod.Text);
                StreamWriter sw1 = new StreamWriter(The_File);
                sw1.Write(readFile);
                sw1.Close();
                sw1.Dispose();
                return true;
            }
            catch (Exception Ex)
            {
                return false;
            }
        }





        #endregion Schedules_Stuff

        #region DataGridView_Stuff

        /// <summary>
        /// Opens a link read from the inventory. Only http and https addresses are started, so a
        /// value that a client stored cannot start a local program.
        /// </summary>
        public static void Open_Web_Link(object The_Url)
        {
            if (Uri.TryCreate(Conversions.ToString(The_Url), UriKind.Absolute, out Uri The_Uri) && (The_Uri.Scheme == Uri.UriSchemeHttp || The_Uri.Scheme == Uri.UriSchemeHttps))
                Process.Start(The_Uri.AbsoluteUri);
        }

        /// <summary>
        /// Writes the visible columns and all rows of the grid to an XML spreadsheet file in the
        /// temp folder, then starts Excel.Exe on it. Every value is written as a String cell, the
        /// header row uses style 1, bold Courier New, and column widths and row heights are copied
        /// from the grid.
        /// </summary>
        public static void Export_DatagridView_Excel(DataGridView DG)
        {
            // A new GUID in every file name keeps each export from overwriting earlier ones that
            // may still be open.
            string Fname = Path.GetTempPath().ToString() + @"\SOLMEREN-" + Guid.NewGuid().ToString() + ".xml";
            try
            {
                StreamWriter oStreamWriter;
                oStreamWriter = new StreamWriter(Fname, false);


                oStreamWriter.WriteLine("<?xml version=\"1.0\"?>");
                oStreamWriter.WriteLine("<?mso-application progid=\"Excel.Sheet\"?>");

                oStreamWriter.WriteLine("<ss:Workbook xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\">");

                // Style Section
                oStreamWriter.WriteLine("    <ss:Styles>");
                oStreamWriter.WriteLine("        <ss:Style ss:ID=\"1\">");
                oStreamWriter.WriteLine("           <ss:Font ss:Bold=\"1\" ss:FontName=\"Courier New\"/>");
                oStreamWriter.WriteLine("        </ss:Style>");
                oStreamWriter.WriteLine("    </ss:Styles>");
                oStreamWriter.WriteLine("    <ss:Worksheet ss:Name=\"Sheet1\">");
                oStreamWriter.WriteLine("        <ss:Table>");
                //This is the number of columns in the table
                int i = 0;
                // Column entries and cells are written only for visible columns, in the same
                // order, so every row has as many cells as there are Column entries.
                for (i = 0; i <= DG.Columns.Count - 1; i++)
                {
                    if (DG.Columns[i].Visible)
                    {
                        oStreamWriter.WriteLine("            <ss:Column ss:Width=\"{0}\"/>", DG.Columns[i].Width);
                    }
                }
                // Header Section
                oStreamWriter.WriteLine("            <ss:Row ss:StyleID=\"1\">");
                for (i = 0; i <= DG.Columns.Count - 1; i++)
                {
                    if (DG.Columns[i].Visible)
                    {
                        oStreamWriter.WriteLine("                <ss:Cell>");
                        oStreamWriter.WriteLine("                   <ss:Data ss:Type=\"String\">{0}</ss:Data>", DG.Columns[i].HeaderText);
                        oStreamWriter.WriteLine("</ss:Cell>");
                    }
                }

                oStreamWriter.WriteLine("            </ss:Row>");
                // Data Section

                int j = 0;
                for (j = 0; j <= DG.RowCount - 1; j++)
                {
                    // The grid's row height is written unchanged as the row's ss:Height.
                    oStreamWriter.WriteLine("            <ss:Row ss:Height =\"{0}\">", DG.Rows[j].Height);

                    for (i = 0; i <= DG.Columns.Count - 1; i++)
                    {
                        if (DG.Columns[i].Visible)
                        {
                            oStreamWriter.WriteLine("                <ss:Cell>");
                            string Val;
                            Val = "";
                            // A missing cell or a null value becomes an empty String cell, which
                            // keeps the later cells in their columns.
                            if ((DG[i, j]) != null && (DG[i, j].Value) != null)
                            {
                                Val = DG[i, j].Value.ToString();
                                // & must be replaced first; doing it later would turn the & of an
                                // earlier &lt; into &amp;lt;. Example: a<b&c becomes a&lt;b&amp;c.
                                Val = Val.Replace("&", "&amp;");
                                Val = Val.Replace("<", "&lt;");
                                Val = Val.Replace(">", "&gt;");
                                Val = Val.Replace("'", "&apos;");
                                Val = Val.Replace("\"", "&quot;");
                            }

                            oStreamWriter.WriteLine("                   <ss:Data ss:Type=\"String\">{0}</ss:Data>", Val);
                            oStreamWriter.WriteLine("                </ss:Cell>");
                        }

                    }
                    oStreamWriter.WriteLine("            </ss:Row>");

                }
                oStreamWriter.WriteLine("        </ss:Table>");
                oStreamWriter.WriteLine("    </ss:Worksheet>");
                oStreamWriter.WriteLine("</ss:Workbook>");

                oStreamWriter.Close();
                oStreamWriter.Dispose();
                oStreamWriter = null;
            }
            catch (Exception Ex)
            {
                MessageBox.Show("Error While Exporting Data To Excel. Error : " + Ex.Message);
            }
            try
            {
                // The path is quoted so spaces in the temp folder do not split it into several
                // arguments.
                Process.Start("Excel.Exe", "\"" + Fname + "\"");
            }
            catch (Exception Ex)
            {
                Interaction.MsgBox("Unable to load the file \r\n or Excel not installed\r\n" + Ex.Message, MsgBoxStyle.OkOnly);
            }
        }

        /// <summary>
        /// Searches rows for the first visible cell whose text contains Find.Text, ignoring case.
        /// Forward scans from Cur_Index to the last row, backward from Cur_Index down to row 0,
        /// both including Cur_Index and checking cells left to right. A hit selects the row, makes
        /// that cell current and colours the box light green; empty search text only resets the box
        /// to white. Any exception is swallowed and gives false.
        /// </summary>
        public static bool Gridview_Find(DataGridView The_GridView, ToolStripTextBox Find, int Cur_Index, bool Forward)
        {

            bool found = false;
            try
            {
                if (Strings.StrComp(Find.Text.Trim(), "", CompareMethod.Text) == 0)
                {
                    Find.BackColor = Color.White;
                }
                else if (Forward)
                {
                    int i = Cur_Index;
                    for (i = Cur_Index; i <= The_GridView.Rows.Count - 1; i++)
                    {
                        int j = 0;
                        for (j = 0; j <= The_GridView.Rows[i].Cells.Count - 1; j++)
                        {
                            if (The_GridView[j, i].Value != null && The_GridView[j, i].Visible && The_GridView[j, i].Value.ToString().ToLower().Contains(Find.Text.ToLower()))
                            {
                                The_GridView.Rows[i].Selected = true;
                                // Tag keeps the row index of the hit; when nothing matches, Tag
                                // and the box colour are left as they were.
                                The_GridView.Tag = i;
                                The_GridView.CurrentCell = The_GridView.Rows[i].Cells[j];
                                Find.BackColor = Color.LightGreen;
                                found = true;
                                return found;
                            }
                        }
                    }
                }
                else
                {
                    int i = Cur_Index;
                    for (i = Cur_Index; i >= 0; i += -1)
                    {
                        int j = 0;
                        for (j = 0; j <= The_GridView.Rows[i].Cells.Count - 1; j++)
                        {
                            if (The_GridView[j, i].Visible && The_GridView[j, i].Value != null && The_GridView[j, i].Value.ToString().ToLower().Contains(Find.Text.ToLower()))
                            {
                                The_GridView.Rows[i].Selected = true;
                                The_GridView.Tag = i;
                                The_GridView.CurrentCell = The_GridView.Rows[i].Cells[j];
                                Find.BackColor = Color.LightGreen;
                                found = true;
                                return found;
                            }
                        }
                    }
                }
            }
            catch(Exception A_Ex)
            {
            }
            return found;
        }

        #endregion DataGridView_Stuff

        /// <summary>
        /// Load_Clients reads Force_Load, so set it before the call.
        /// </summary>
        public class oLoad_Clients
        {


            /// <summary>
            /// True forces a reload even when the systems tree already has nodes and is not tagged
            /// AD-Prestage.
            /// </summary>
            public bool Force_Load;

            /// <summary>
            /// Rebuilds the Systems and Users trees of the main form. It loads the blacklist
            /// caches, reloads only when the systems tree is empty, is tagged AD-Prestage or
            /// Force_Load is set, and then reads clients either from SQL or from the folders under
            /// Status. Afterwards it stores the active-system count and shows it on the form. The
            /// trees stay disabled and in BeginUpdate until the end.
            /// </summary>
            public void Load_Clients()
            {
                int Client_Count = 0;
                DateTime _Last_Scan_Account_Time = default(DateTime);

                int Active_System_Count = 0;
                MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
                // The caches that Is_BlackListed reads are filled from the blacklist files here, so
                // blacklisted clients show grey from the start, not only after a toggle.
                if (File.Exists(BlackList_System_Ini))
                    BlackList_System_Ini_Cache = File.ReadAllLines(BlackList_System_Ini);
                if (File.Exists(BlackList_User_Ini))
                    BlackList_User_Ini_Cache = File.ReadAllLines(BlackList_User_Ini);
                int Clients_Seen_Count;
                // The Client_Count stored at the end of the previous load becomes the progress
                // bar's Maximum; a missing key gives 0, and Conversions.ToInteger throws on a
                // non-numeric value.
                Clients_Seen_Count = Conversions.ToInteger(Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_Clients_Seen_Count_Key, "0", Module1.System_Ini));

                MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Visible = true;
                MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Maximum = Clients_Seen_Count;
                MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Value = 0;
                MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Enabled = false;
                MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Enabled = false;
                // Each BeginUpdate here is matched by an EndUpdate at the end of the method,
                // including the AD tree's, which is not otherwise touched in this method.
                MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.BeginUpdate();
                MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.BeginUpdate();
                MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.BeginUpdate();
                MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Sorted = true;
                MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Sorted = true;

                // The true argument makes the Tag compare ignore case, so ad-prestage also
                // triggers a reload.
                if ((MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Count < 1 || Operators.ConditionalCompareObjectEqual(MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Tag, "AD-Prestage", true)) | Force_Load)
                {
                    // Marking the tree File-Load means a later call skips the reload unless the
                    // tree is empty again or Force_Load is set.
                    MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Tag = "File-Load";
                    
                    bool _SQL_or_LDAP_Complete = false;
                    if (SQL_Data_OK)
                    {

                        try
                        {
                            // Full outer joins keep systems without users and users without
                            // systems; ordering by system name keeps each system's rows together.
                            // reader[0] to reader[7] below are read by position, so the column
                            // order here must stay as it is.
                            SqlCommand cmd = new SqlCommand(@"SELECT Systems.Systemname, 
                                                                         Users.UserName, 
                                                                         Systems.Blacklist, 
                                                                         Users.Blacklist, 
                                                                         Systems_Users.Blacklist, 
                                                                         Systems.Last_ScanTime, 
                                                                         Systems_Users.Affinity_Time,
                                                                         Systems_Users.Affinity_Code
                                                                         FROM Users
                                                                         FULL OUTER JOIN Systems_Users ON Users.Users_ID = Systems_Users.Users_ID  
                                                                         FULL OUTER JOIN Systems ON Systems.Systems_ID = Systems_Users.Systems_ID 
                                                                         ORDER BY SystemName,Affinity_Code,Username");
                            cmd.Connection = cn;
                            try
                            {
                                // An exception from Open is ignored: ExecuteReader then runs if cn
                                // was already open, or throws into the outer catch if it was not.
                                cn.Open();
                            }
                            catch(Exception A_Ex)
                            {
                            }
                            SqlDataReader reader = cmd.ExecuteReader();
                            MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Tag = "File-Load";
                            // The trees are cleared only after ExecuteReader succeeded, so a
                            // failed query leaves the previous trees in place.
                            MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Clear();
                            MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Clear();

                            while (reader.Read())
                            {
                                string _System = "";
                                string _User = "";
                                bool _System_Blacklist = false;
                                bool _User_Blacklist = false;
                                bool _System_User_Blacklist = false;
                                // Defaults for NULL columns: 1 January 1900 lies far outside the
                                // 30-day window, so a system without a scan time is never shown as
                                // active; an absent affinity code stays "0", which the switch
                                // below handles like the default case.
                                DateTime _System_Last_Scan_Time = Conversions.ToDate("#1900-1-1#");
                                DateTime _Affinity_Time = Conversions.ToDate("#1900-1-1#");
                                string _Affinity_Code = "0";

                                if (Information.IsDBNull(reader[0]) == false)
                                {
                                    _System = Conversions.ToString(reader[0]);
                                }

                                if (Information.IsDBNull(reader[1]) == false)
                                {
                                    _User = Conversions.ToString(reader[1]);
                                }

                                if (Information.IsDBNull(reader[2]) == false)
                                {
                                    _System_Blacklist = Conversions.ToBoolean(reader[2]);
                                }

                                if (Information.IsDBNull(reader[3]) == false)
                                {
                                    _User_Blacklist = Conversions.ToBoolean(reader[3]);
                                }

                                if (Information.IsDBNull(reader[4]) == false)
                                {
                                    _System_User_Blacklist = Conversions.ToBoolean(reader[4]);
                                }

                                if (Information.IsDBNull(reader[5]) == false)
                                {
                                    _System_Last_Scan_Time = Conversions.ToDate(reader[5]);
                                }

                                if (Information.IsDBNull(reader[6]) == false)
                                {
                                    _Affinity_Time = Conversions.ToDate(reader[6]);
                                }

                                if (Information.IsDBNull(reader[7]) == false)
                                {
                                    _Affinity_Code = Conversions.ToString(reader[7]);
                                }


                                // Rows with no system name, users without a system from the outer
                                // join, add nothing to either tree.
                                if (Strings.StrComp(_System, "", CompareMethod.Text) != 0)
                                {
                                    TreeNode System_Client = new TreeNode();
                                    System_Client.Text = _System;
                                    System_Client.Name = _System;
                                    System_Client.ImageIndex = 2;
                                    System_Client.SelectedImageIndex = 2;

                                    // Nodes are looked up by Name, so each system is added once,
                                    // on its first row, and later rows reuse the node already in
                                    // the tree; Client_Count therefore counts distinct systems.
                                    if (!MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.ContainsKey(_System))
                                    {
                                        Client_Count += 1;
                                        // Green means scanned within the last 30 days and not
                                        // blacklisted, and only those count as active; a
                                        // blacklisted system is grey whatever its scan time.
                                        if ((DateTime.Compare(_System_Last_Scan_Time, (DateAndTime.Now.AddDays(-30))) > 0) & !_System_Blacklist)
                                        {
                                            System_Client.BackColor = Color.LightGreen;
                                            Active_System_Count = Active_System_Count + 1;
                                        }

                                        if (_System_Blacklist)
                                        {
                                            System_Client.BackColor = Color.Gray;
                                        }
                                        // A clone goes into the tree, so the template
                                        // System_Client stays outside it and only supplies Name,
                                        // Text and colour later in this row.
                                        MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Add((TreeNode)System_Client.Clone());
                                    }
                                    else
                                    {
                                        System_Client = MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Find(_System, false)[0];
                                    }

                                    if (Strings.StrComp(_User.Trim(), "", CompareMethod.Text) != 0)
                                    {
                                        TreeNode User_Client = new TreeNode();
                                        User_Client.Name = _User;
                                        User_Client.Text = _User;
                                        User_Client.ImageIndex = 3;
                                        User_Client.SelectedImageIndex = 3;

                                        // A user is added to the Users tree once, on first sight,
                                        // with the user image 3 (as from the Status folders), for
                                        // which Clients_Buttons_Check enables the user actions. The
                                        // affinity image chosen below only reaches the copy placed
                                        // under the system.
                                        if (!MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.ContainsKey(_User))
                                        {
                                            MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Add((TreeNode)User_Client.Clone());
                                        }

                                        // The affinity code picks the image of the user copy under
                                        // the system: 1 gives image 10, 2 gives 12, and 3 or
                                        // anything else, including the "0" default, gives 14.
                                        switch (_Affinity_Code)
                                        {
                                            case "1":
                                                User_Client.ImageIndex = 10;
                                                User_Client.SelectedImageIndex = 10;
                                                break;
                                            case "2":
                                                User_Client.ImageIndex = 12;
                                                User_Client.SelectedImageIndex = 12;
                                                break;
                                            case "3":
                                                User_Client.ImageIndex = 14;
                                                User_Client.SelectedImageIndex = 14;
                                                break;
                                            default:
                                                User_Client.ImageIndex = 14;
                                                User_Client.SelectedImageIndex = 14;
                                                break;
                                        }

                                        // Grey when the user itself or this particular system-user
                                        // pairing is blacklisted.
                                        if (_User_Blacklist | _System_User_Blacklist)
                                        {
                                            User_Client.BackColor = Color.Gray;
                                        }

                                        // Pad_Width becomes the name length rounded up to a multiple of
                                        // 15, at least 15, so names line up before " --> ".
                                        // Example: a 20-character name pads to 30, a 9-character
                                        // name to 15.
                                        int Pad_Width = 15;
                                        for (; Pad_Width < _User.Length; Pad_Width += 15)
                                        {

                                        }
                                        User_Client.Text = _User.PadRight(Pad_Width) + " --> " + Conversions.ToString(_Affinity_Time);
                                        try
                                        {
                                            // Find by the system's Name returns the node in the
                                            // tree whether it was added on this row or an earlier
                                            // one; any failure to add the child is ignored.
                                            MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Find(_System, false)[0].Nodes.Add((TreeNode)User_Client.Clone());
                                        }
                                        catch(Exception A_Ex)
                                        {
                                        }

                                        Pad_Width = 15;
                                        for (; Pad_Width < _System.Length; Pad_Width += 15)
                                        {

                                        }
                                        // Switches User_Client to the node already in the Users
                                        // tree, added on this user's first row, so every system of
                                        // this user becomes a child of that one node.
                                        User_Client = MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Find(User_Client.Name, false)[0];

                                        TreeNode System_Client2 = new TreeNode();

                                        System_Client2.Name = System_Client.Name;
                                        System_Client2.Text = System_Client.Text.PadRight(Pad_Width) + " --> " + Conversions.ToString(_Affinity_Time);
                                        // Tag holds DateTime.MaxValue minus the time as text, the
                                        // key that NodeTagSorter compares.
                                        System_Client2.Tag = (DateTime.MaxValue - _Last_Scan_Account_Time).ToString();
                                        System_Client2.BackColor = System_Client.BackColor;
                                        System_Client2.ImageIndex = 2;
                                        System_Client2.SelectedImageIndex = 2;
                                        User_Client.Nodes.Add((TreeNode)System_Client2.Clone());

                                    }

                                }

                            }
                            cn.Close();
                        }
                        catch(Exception A_Ex)
                        {
                            Interaction.MsgBox(A_Ex.Message, MsgBoxStyle.OkOnly);
                            cn.Close();
                        }
                        // Set whether the query succeeded or failed, so with SQL in use the Status
                        // folder scan below is not run.
                        _SQL_or_LDAP_Complete = true;
                    }

                    if (_SQL_or_LDAP_Complete == false)
                    {
                        MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Visible = false;

                        // A Status folder that cannot be listed leaves the empty array, so both
                        // trees end up cleared and empty.
                        string[] Client_Dirs = new string[0];
                        try
                        {
                            Client_Dirs = Directory.GetDirectories(Deploy_Status_Dir_Gbl, "*.*", SearchOption.TopDirectoryOnly);
                        }
                        catch (Exception A_Ex)
                        {
                        }



                        MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Clear();
                        MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Clear();

                        // Counters restart for this branch; Active_System_Count is the figure
                        // saved at the end.
                        Active_System_Count = 0;
                        Client_Count = 0;
                        int i = -1;
                        foreach (string Client_Dir in Client_Dirs)
                        {
                            Application.DoEvents();
                            string Client_DirectoryName;

                            // Strips the Status path and its backslash to leave the folder name.
                            // Example: <share>\Status\PC1 gives PC1.
                            Client_DirectoryName = Client_Dir.Substring(Deploy_Status_Dir_Gbl.Length + 1, Client_Dir.Length - Deploy_Status_Dir_Gbl.Length - 1);
                            // Folders named DFSRPRIVATE or MAX_CONCURRENT, in any case, are not
                            // treated as clients.
                            if (Strings.StrComp(Client_DirectoryName.ToUpper(), "DFSRPRIVATE", CompareMethod.Text) != 0 & Strings.StrComp(Client_DirectoryName.ToUpper(), "MAX_CONCURRENT", CompareMethod.Text) != 0)
                            {
                                i = i + 1;

                                TreeNode System_Client = new TreeNode();
                                System_Client.Text = Client_DirectoryName;
                                System_Client.Name = Client_DirectoryName;

                                System_Client.ImageIndex = 2;
                                System_Client.SelectedImageIndex = 2;
                                // Activity is the last write time of the client's System.Ini. For
                                // a missing file File.GetLastWriteTime returns 1 January 1601 as
                                // local time, so such a client never counts as active.
                                _Last_Scan_Account_Time = System.IO.File.GetLastWriteTime(Get_Client_System_Ini(Client_DirectoryName));
                                // In this branch every system written within 30 days adds to
                                // Active_System_Count, blacklisted or not; only the ones not
                                // blacklisted turn green, add to Client_Count and move the
                                // progress bar, which stops at its Maximum.
                                if ((DateTime.Compare(_Last_Scan_Account_Time, (DateAndTime.Now.AddDays(-30))) > 0))
                                {
                                    Active_System_Count = Active_System_Count + 1;

                                    if (Is_BlackListed(Client_DirectoryName, true))
                                    {
                                        System_Client.BackColor = Color.Gray;
                                    }
                                    else
                                    {
                                        System_Client.BackColor = Color.LightGreen;
                                        Client_Count = Client_Count + 1;

                                        if (Client_Count <= MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Maximum)
                                        {
                                            MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Value = Client_Count;
                                        }
                                    }
                                }
                                else if (Is_BlackListed(Client_DirectoryName, true))
                                {
                                    System_Client.BackColor = Color.Gray;
                                }
                                else
                                {
                                    System_Client.BackColor = Color.White;
                                }
                                MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Add(System_Client);

                                // A client folder whose files cannot be listed gives that system
                                // no user nodes.
                                var _UserClients = new string[0];
                                try
                                {
                                    _UserClients = Directory.GetFiles(Client_Dir, User_Ini_Prefix + "*.Ini", SearchOption.TopDirectoryOnly);
                                }
                                catch (Exception A_Ex)
                                {
                                }
                                // First pass: Max_Char_Width starts at 10 and grows in steps of 5
                                // until it reaches the longest user name on this system. Example:
                                // names of 12 and 7 characters give 15, so all user rows under
                                // this system line up before " --> ".
                                int Max_Char_Width = 10;
                                foreach (string The_UserFileName in _UserClients)
                                {
                                    // Example: for Client_Dir "\\srv\d\Status\PC1" and file
                                    // "\\srv\d\Status\PC1\User_solmeren.Ini", skipping the folder,
                                    // the backslash and "User_" and dropping ".Ini" leaves
                                    // "solmeren".
                                    string The_User = The_UserFileName.Substring(Client_Dir.Length + User_Ini_Prefix.Length + 1, The_UserFileName.Length - Client_Dir.Length - User_Ini_Prefix.Length - ".Ini".Length - 1);
                                    for (; Max_Char_Width < The_User.Length; Max_Char_Width += 5)
                                    {

                                    }
                                }

                                //pass2
                                foreach (string The_UserName in _UserClients)
                                {
                                    // Second pass uses the same name extraction as the first; a
                                    // name that is blank after trimming is skipped.
                                    string The_User = The_UserName.Substring(Client_Dir.Length + User_Ini_Prefix.Length + 1, The_UserName.Length - Client_Dir.Length - User_Ini_Prefix.Length - ".Ini".Length - 1);
                                    if (Strings.StrComp(The_User.Trim(), "", CompareMethod.Text) != 0)
                                    {

                                        TreeNode User_Client = new TreeNode();
                                        User_Client.Text = The_User;
                                        User_Client.Name = The_User;
                                        User_Client.ImageIndex = 3;
                                        User_Client.SelectedImageIndex = 3;

                                        // User activity is the write time of that user's INI on
                                        // this system, with the path rebuilt from the folder and
                                        // user names.
                                        _Last_Scan_Account_Time = System.IO.File.GetLastWriteTime(Get_Client_User_Ini(Client_DirectoryName, The_User));
                                        if ((DateTime.Compare(_Last_Scan_Account_Time, DateAndTime.Now.AddDays(-30)) > 0))
                                        {
                                            if (Is_BlackListed(The_User, false))
                                            {
                                                User_Client.BackColor = Color.Gray;
                                            }
                                            else
                                            {
                                                User_Client.BackColor = Color.LightGreen;
                                            }
                                        }
                                        else if (Is_BlackListed(Client_DirectoryName, false))
                                        {
                                            User_Client.BackColor = Color.Gray;
                                        }
                                        else
                                        {
                                            User_Client.BackColor = Color.White;
                                        }

                                        // The row placed under the system is a new node labelled
                                        // name --> time; User_Client itself may be added to the
                                        // Users tree below.
                                        TreeNode User_Client2 = new TreeNode();
                                        User_Client2.Text = User_Client.Text.PadRight(Max_Char_Width) + " --> " + _Last_Scan_Account_Time;
                                        User_Client2.Name = User_Client.Name;
                                        // Tag is (DateTime.MaxValue - time) as text. For ordinary
                                        // dates these spans have the same number of day digits, so
                                        // text order equals time order, newest first. Example: a
                                        // scan one day later gives a span one day shorter, which
                                        // sorts ahead.
                                        User_Client2.Tag = (DateTime.MaxValue - _Last_Scan_Account_Time).ToString();
                                        User_Client2.BackColor = User_Client.BackColor;
                                        User_Client2.ImageIndex = 3;
                                        User_Client2.SelectedImageIndex = 3;

                                        System_Client.Nodes.Add(User_Client2);
                                        // A user seen on several systems appears once in the Users
                                        // tree; when this system shows the user green, the
                                        // existing node is turned green, so green wins over white
                                        // or grey.
                                        if (!MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.ContainsKey(User_Client.Name))
                                        {
                                            MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Add(User_Client);
                                        }
                                        else if (User_Client.BackColor == Color.LightGreen)
                                        {
                                            MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Find(User_Client.Name, false)[0].BackColor = Color.LightGreen;
                                        }

                                        // Rounds the system column up to a multiple of 10, at
                                        // least 10, in the same way as Pad_Width above.
                                        int System_Pad_Width = 10;
                                        for (; System_Pad_Width < User_Client.Text.Length; System_Pad_Width += 10)
                                        {

                                        }
                                        // Re-fetches the Users-tree node, which may be the one
                                        // just added or one from an earlier system, and adds this
                                        // system under it.
                                        User_Client = MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Find(User_Client.Name, false)[0];
                                        TreeNode System_Client2 = new TreeNode();

                                        System_Client2.Name = System_Client.Name;
                                        System_Client2.Text = System_Client.Text.PadRight(System_Pad_Width) + " --> " + _Last_Scan_Account_Time;
                                        System_Client2.Tag = (DateTime.MaxValue - _Last_Scan_Account_Time).ToString();
                                        System_Client2.BackColor = System_Client.BackColor;
                                        System_Client2.ImageIndex = 2;
                                        System_Client2.SelectedImageIndex = 2;


                                        User_Client.Nodes.Add(System_Client2);
                                        if (System_Client2.BackColor == Color.LightGreen & User_Client.BackColor == Color.White)
                                        {
                                            System_Client.BackColor = System_Client2.BackColor;
                                        }

                                    }

                                }

                            }

                        }

                        // Setting the node sorter to null makes Sort order by Text;
                        // Treeview_Tag_Sorter then sorts again with the Tag comparer, which orders
                        // child nodes newest scan first. Root system nodes carry no Tag, so that
                        // comparer treats them as equal.
                        MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.TreeViewNodeSorter = null;
                        MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Sort();
                        Module1.Treeview_Tag_Sorter(MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView);

                        MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.TreeViewNodeSorter = null;
                        MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Sort();
                        Module1.Treeview_Tag_Sorter(MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView);
                    }

                    // A zero count is not saved, so a load that found no active systems keeps the
                    // previously stored Client_Count.
                    if (Active_System_Count != 0)
                    {
                        // Written to both System.Ini and User.Ini; the next load reads it back
                        // from System.Ini as the progress bar's Maximum.
                        Save_Data.Put_Ini(Module1.Product_Information, Module1.Product_Information_Clients_Seen_Count_Key, Active_System_Count.ToString(), Module1.System_Ini);
                        Save_Data.Put_Ini(Module1.Product_Information, Module1.Product_Information_Clients_Seen_Count_Key, Active_System_Count.ToString(), Module1.User_Ini);

                        MyProject.Forms.SOLMEREN_Deploy_Form.Active_Clients.Text = "Active Clients: " + Active_System_Count.ToString();
                        // Conversion.Val turns a non-numeric license count into 0, in which case
                        // any active system marks the title as exceeded.
                        if (Active_System_Count > Conversion.Val(MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Count))
                        {
                            MyProject.Forms.SOLMEREN_Deploy_Form.Text = "SOLMEREN-Deploy (License Exceeded)";
                        }

                    }
                }

                // These run on every path through the method, reload or not, undoing the
                // disabling, the BeginUpdate calls and the wait cursor from the start.
                MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Enabled = true;
                MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Enabled = true;
                MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.EndUpdate();
                MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.EndUpdate();
                MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.EndUpdate();

                MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
                MyProject.Forms.SOLMEREN_Deploy_Form.Clients_ProgressBar.Visible = false;

            }

        }

        /// <summary>
        /// Fills the list with one row per key in the Tasks section: name, Description (default No
        /// Description), Status (default Enabled; green when it reads Enabled in any case, pink
        /// otherwise) and Index (default 0). UseItemStyleForSubItems false lets the status cell
        /// keep its own colour.
        /// </summary>
        public static void Load_Tasks(bool System_Task, ref ListView The_ListView)
        {
            StringCollection Keys = new StringCollection();
            string The_Ini;
            if (System_Task)
            {
                The_Ini = System_Ini;
            }
            else
            {
                The_Ini = User_Ini;
            }

            The_ListView.Items.Clear();
            Get_Ini_Keys(Tasks, ref Keys, "", The_Ini);
            foreach (string Key in Keys)
            {

                ListViewItem Line1 = new ListViewItem(Key);

                string Temp_Str = Get_Ini(Key, Task_Description, "No Description", The_Ini);
                Line1.SubItems.Add(Temp_Str);
                Line1.UseItemStyleForSubItems = false;

                Temp_Str = Get_Ini(Key, Task_Status, "Enabled", The_Ini);
                if (Strings.StrComp(Temp_Str, "Enabled", CompareMethod.Text) == 0)
                {
                    Line1.SubItems.Add(Temp_Str).BackColor = Color.LightGreen;
                }
                else
                {
                    Line1.SubItems.Add(Temp_Str).BackColor = Color.LightPink;
                }
                Temp_Str = Get_Ini(Key, Task_Index, "0", The_Ini);
                Line1.SubItems.Add(Temp_Str);
                The_ListView.Items.Add(Line1);
            }
        }

        /// <summary>
        /// Makes sure three default schedule objects exist, then lists every key of
        /// Schedule_Translation in the system or user panel. Keys ending in _Installed are never
        /// shown; instead they are removed from all four schedule sections when no task section
        /// refers to them through an _Exclude_ or _Include_ key.
        /// </summary>
        public static void Load_Schedule_Objects(bool System_Task)
        {
            StringCollection Keys = new StringCollection();

            string The_Ini;
            ListView The_ListView = new ListView();
            if (System_Task)
            {
                The_Ini = System_Ini;
                The_ListView = MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView;
            }
            else
            {
                The_Ini = User_Ini;
                The_ListView = MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView;
            }

            // Both branches ensure the same three names, Schedule_Type_OU_Machine,
            // Schedule_Type_Group_Machine and Schedule_Type_Installed_Task, each in its own file,
            // System or User.
            if (System_Task)
            {
                Ensure_Schedule_Object_Exist(true, Schedule_Type_OU_Machine);
                Ensure_Schedule_Object_Exist(true, Schedule_Type_Group_Machine);
                Ensure_Schedule_Object_Exist(true, Schedule_Type_Installed_Task);
            }
            else
            {
                Ensure_Schedule_Object_Exist(false, Schedule_Type_OU_Machine);
                Ensure_Schedule_Object_Exist(false, Schedule_Type_Group_Machine);
                Ensure_Schedule_Object_Exist(false, Schedule_Type_Installed_Task);
            }


            The_ListView.Items.Clear();
            Get_Ini_Keys(Schedule_Translation, ref Keys, "", The_Ini);

            foreach (string Key in Keys)
            {
                if (!(Key.EndsWith("_Installed")))
                {
                    string Temp_Str = Get_Ini(Schedule_Translation_Description, Key, "No Description", The_Ini);
                    ListViewItem Line1 = new ListViewItem(Key);
                    Line1.SubItems.Add(Temp_Str);
                    // Rows go into the group whose key is User_Defined; the type defaults to
                    // Environment Variable and a missing value shows an error text.
                    Line1.Group = The_ListView.Groups["User_Defined"];
                    Line1.SubItems.Add(Get_Ini(Schedule_Translation_Type, Key, Schedule_Type_Environment, The_Ini));
                    Line1.SubItems.Add(Get_Ini(Schedule_Translation, Key, "Error - Nothing defined", The_Ini));
                    The_ListView.Items.Add(Line1);
                }
                else
                {
                    // clear 
                    bool Found = false;
                    StringCollection KeyTasks = new StringCollection();
                    // Each task name from the Tasks section is also a section name; every key of
                    // every task is checked for the object name following an _Exclude_ or
                    // _Include_ marker at a position above 0.
                    Get_Ini_Keys("Tasks", ref KeyTasks, "", The_Ini);
                    foreach (string SubKey in KeyTasks)
                    {
                        StringCollection SubKeyTasks = new StringCollection();
                        Get_Ini_Keys(SubKey, ref SubKeyTasks, "", The_Ini);
                        foreach (string SubItem in SubKeyTasks)
                        {
                            if ((SubItem.IndexOf("_Exclude_" + Key) > 0) | (SubItem.IndexOf("_Include_" + Key) > 0))
                            {
                                Found = true;
                            }
                        }
                    }
                    if (!Found)
                    {
                        // Put_Ini is called with a null value for this key in each of the four
                        // sections that describe a schedule object.
                        Save_Data.Put_Ini(Schedule_Translation, Key, null, The_Ini);
                        Save_Data.Put_Ini(Schedule_Translation_Description, Key, null, The_Ini);
                        Save_Data.Put_Ini(Schedule_Translation_Type, Key, null, The_Ini);
                        Save_Data.Put_Ini(Schedule_Translation_Available_Values, Key, null, The_Ini);
                    }
                }
            }
        }

        /// <summary>
        /// Loads the main form's lists at startup: a background thread runs DB_Ensure_Update while
        /// this thread fills the task lists, schedule objects and assignment lists, and the form's
        /// TableAdapterManager is finally pointed at the shared cn.
        /// </summary>
        public static void Load_ALL()
        {
            SQL_Control _SQL_Control = new SQL_Control();
            System.Threading.Thread _DB_Thread = new System.Threading.Thread(new System.Threading.ThreadStart(_SQL_Control.DB_Ensure_Update));
            // IsBackground lets the process exit without waiting for the database thread to
            // finish.
            _DB_Thread.IsBackground = true;
            _DB_Thread.Start();

            Tasks_Class _System_Tasks_Panel = MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel;
            // A property can't be passed by ref in C#, so the panel's Task_ListView is copied to a
            // local, passed, and assigned back.
            ListView _Task_ListView = _System_Tasks_Panel.Task_ListView;
            Load_Tasks(true, ref _Task_ListView);
            _System_Tasks_Panel.Task_ListView = _Task_ListView;

            Tasks_Class _User_Tasks_Panel = MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel;
            _Task_ListView = _User_Tasks_Panel.Task_ListView;
            Load_Tasks(false, ref _Task_ListView);
            _User_Tasks_Panel.Task_ListView = _Task_ListView;

            // User schedule objects load before system ones; each call may first create default
            // objects in its own INI file.
            Load_Schedule_Objects(false);
            Load_Schedule_Objects(true);
            MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Assignments_Task();
            MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Assignments_Task();
            MyProject.Forms.SOLMEREN_Deploy_Form.TableAdapterManager.Connection = cn;
        }

    }
}
