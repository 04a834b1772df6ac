/*
 * Edits four LDAP search-root strings (computers, users, groups, OUs) kept in the
 * "Deploy-Product-Information" section of the INI file named by Module1.System_Ini. Load_Data
 * fills the text boxes from that file when the "LDAP Properties Set" marker key is present, and
 * otherwise from the LDAP values Module1 already holds. Save_Data clears the five keys through
 * Delete, writes them again, and then reloads Module1's LDAP values from the file. Editing any box
 * enables the Apply button on the Global_Preferences form, and this control's own Apply button
 * saves and reports the result in Status_Label.
 */
using System;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace SysaTec
{
    public partial class LDAP_Control
    {
        /// <summary>
        /// The INI path is captured before InitializeComponent and Load_Data because Load_Data
        /// reads through The_Ini; the Load handler reads the data again when the control is first
        /// shown.
        /// </summary>
        public LDAP_Control()
        {
            Load += Control_Load;
            The_Ini = Module1.System_Ini;
            SQL_Tested = false;
            InitializeComponent();
            Load_Data();
            // Replaces the designer's "STATUS LABEL" placeholder so that no status shows until an
            // action runs.
            Status_Label.Text = "";
        }

        private void Control_Load(object sender, EventArgs e)
        {
            Load_Data();
        }

        /// <summary>
        /// Returns true on both branches. SQL_Tested is set to true only when the values came from
        /// the INI file.
        /// </summary>
        public bool Load_Data()
        {
            bool Data_Read_bool = true;

            if (Data_Exist())
            {
                LDAP_Computers_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Computers", "", The_Ini);
                LDAP_Users_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Users", "", The_Ini);
                LDAP_Groups_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Groups", "", The_Ini);
                LDAP_OU_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "LDAP_OU", "", The_Ini);
                SQL_Tested = true;
            }
            else
            {
                // With no marker key, the boxes show the values Module1 currently holds.
                LDAP_Computers_TextBox.Text = Conversions.ToString(Module1.LDAP_Computers);
                LDAP_Users_TextBox.Text = Conversions.ToString(Module1.LDAP_Users);
                LDAP_Groups_TextBox.Text = Conversions.ToString(Module1.LDAP_Groups);
                LDAP_OU_TextBox.Text = Conversions.ToString(Module1.LDAP_OU);
                SQL_Tested = false;
            }

            return Data_Read_bool;
        }

        public bool Data_Exist()
        {
            // Get_Ini is given "JUNK" as its default, so any returned value other than "JUNK"
            // (ignoring case) counts as saved data. For example, "True" gives true, while a result
            // of "JUNK" gives false.
            bool Data_Exist_bool = Operators.CompareString("JUNK", Module1.Get_Ini("Deploy-Product-Information", "LDAP Properties Set", "JUNK", The_Ini), true) != 0;
            return Data_Exist_bool;
        }

        public bool Save_Data()
        {
            bool Data_Saved_bool = true;

            // Creates the INI file's folder before any writes; CreateDirectory does nothing if the
            // folder already exists.
            System.IO.Directory.CreateDirectory(new System.IO.FileInfo(The_Ini).DirectoryName);

            // The result of Delete is not checked, so the writes below run either way.
            Delete();

            // Each write runs only if every earlier write succeeded, so the first failure skips
            // the rest and becomes the return value. The marker key is written before the values.
            if (Data_Saved_bool == true)
                Data_Saved_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP Properties Set", "True", The_Ini);
            if (Data_Saved_bool == true)
                Data_Saved_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_Computers", LDAP_Computers_TextBox.Text, The_Ini);
            if (Data_Saved_bool == true)
                Data_Saved_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_Users", LDAP_Users_TextBox.Text, The_Ini);
            if (Data_Saved_bool == true)
                Data_Saved_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_Groups", LDAP_Groups_TextBox.Text, The_Ini);
            if (Data_Saved_bool == true)
                Data_Saved_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_OU", LDAP_OU_TextBox.Text, The_Ini);

            // Module1 is refreshed from the file rather than from the text boxes, so its values
            // match what was actually stored, even after a partial save.
            Module1.LDAP_Computers = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Computers", "", The_Ini);
            Module1.LDAP_Users = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Users", "", The_Ini);
            Module1.LDAP_Groups = Module1.Get_Ini("Deploy-Product-Information", "LDAP_Groups", "", The_Ini);
            Module1.LDAP_OU = Module1.Get_Ini("Deploy-Product-Information", "LDAP_OU", "", The_Ini);

            return Data_Saved_bool;
        }

        /// <summary>
        /// Calls Put_Ini with a null value for each of the five keys, marker first, and stops at
        /// the first call that fails.
        /// </summary>
        public bool Delete()
        {
            bool Data_Deleted_bool = true;

            if (Data_Deleted_bool == true)
                Data_Deleted_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP Properties Set", null, The_Ini);
            if (Data_Deleted_bool == true)
                Data_Deleted_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_Computers", null, The_Ini);
            if (Data_Deleted_bool == true)
                Data_Deleted_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_Users", null, The_Ini);
            if (Data_Deleted_bool == true)
                Data_Deleted_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_Groups", null, The_Ini);
            if (Data_Deleted_bool == true)
                Data_Deleted_bool = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "LDAP_OU", null, The_Ini);

            return Data_Deleted_bool;
        }

        /// <summary>
        /// Enables the Apply button on the Global_Preferences form, not the one on this control. It
        /// also fires when Load_Data assigns a different value to a box.
        /// </summary>
        private void LDAP_Computers_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void LDAP_Users_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void LDAP_Groups_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        private void LDAP_OU_TextBox_TextChanged(object sender, EventArgs e)
        {
            My.MyProject.Forms.Global_Preferences.Apply_Button.Enabled = true;
        }

        /// <summary>
        /// Reloads the boxes from their source. Load_Data returns true, so this branch reports
        /// "Data read OK".
        /// </summary>
        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            if (Load_Data() == true)
                Status_Label.Text = "Data read OK";
            else
                Status_Label.Text = "Data read Error";
        }

        /// <summary>
        /// The status shown reflects only the chain of writes; the result of Delete and the Module1
        /// refresh do not affect it.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (Save_Data() == true)
                Status_Label.Text = "Data save OK";
            else
                Status_Label.Text = "Data save Error. Not saved";
        }

        /// <summary>
        /// Holds the INI file path, set from Module1.System_Ini in the constructor.
        /// </summary>
        private string _The_Ini;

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

        private bool SQL_Tested;
        private void Label3_Click(object sender, EventArgs e)
        {
        }
    }
}
