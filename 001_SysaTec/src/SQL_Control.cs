/*
 * Edits the SQL connection settings and prepares the database they point to. Load_Data fills the
 * fields from the ini section when its marker key exists, and otherwise from Module1's current
 * values. Save_Data clears and rewrites the six keys, reads them back into Module1, rebuilds
 * Module1.cn's connection string and then calls DB_Ensure_Update. DB_Ensure_Update splits the
 * embedded Schema.sql at GO lines, runs each table batch whose table is absent and each trigger
 * batch, and records the outcome in DB_Status. The ini path is fixed once in the constructor and
 * shared by every method.
 */
using System;
using System.Data.SqlClient;
using System.IO;
using System.Text.RegularExpressions;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// The SQL page of Global_Preferences: where the inventory database is and how to log in,
    /// kept in System.Ini (Deploy-Product-Information), the password encrypted. DB_Ensure_Update
    /// creates the tables and triggers of Schema.sql that the database lacks.
    /// </summary>
    public partial class SQL_Control
    {
        // The key Preferences_Class decrypts the stored password with.
        private const string Password_Key = "SQL_PASSWORD_KEY_PLACEHOLDER";
        // The database form the agent writes in full (Profile columns, systems by name).
        private const string DB_Version = "8.2.5";

        /// <summary>
        /// Save_Data copies this into Status_Label. It keeps its previous text when
        /// DB_Ensure_Update returns early because no settings are stored.
        /// </summary>
        public string DB_Status = "";

        public SQL_Control()
        {
            Load += Control_Load;
            // This must be set before Load_Data runs below, because every ini read goes through
            // it.
            The_Ini = Module1.System_Ini;
            InitializeComponent();
            Load_Data();
            Status_Label.Text = "";
        }

        private void Control_Load(object sender, EventArgs e)
        {
            // Loading again when the control is shown picks up values written since it was
            // constructed.
            Load_Data();
        }

        public bool Load_Data()
        {
            // Saved values when the marker key exists, otherwise the values the program started with.
            if (Data_Exist())
            {
                SQL_Instance_TextBox.Text = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Instance, "", The_Ini);
                SQL_DB_TextBox.Text = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_DB, "", The_Ini);
                // The comparison ignores case, so "sql" also selects SQL authentication. Any other
                // text, including empty, means Windows.
                SQL_Authentication_RadioButton.Checked = Operators.CompareString(Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Authentication, "", The_Ini), "SQL", true) == 0;
                SQL_UserName_TextBox.Text = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_UserName, "", The_Ini);
                // Save_Data encrypts with the same Password_Key, so the two calls must keep the
                // same key.
                SQL_Password_TextBox.Text = Crypto.i.DecryptTripleDES(Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Password, "", The_Ini), Password_Key);
            }
            else
            {
                SQL_Instance_TextBox.Text = Module1.SQL_Instance;
                SQL_DB_TextBox.Text = Module1.SQL_DB;
                SQL_Authentication_RadioButton.Checked = Operators.CompareString(Module1.SQL_AuthenticationType, "SQL", true) == 0;
                SQL_UserName_TextBox.Text = Module1.SQL_UserName;
                SQL_Password_TextBox.Text = Module1.SQL_Password;
            }
            // Only the SQL button's CheckedChanged is handled, so the user name and password boxes
            // are enabled exactly when SQL authentication is checked.
            Windows_Authentication_RadioButton.Checked = !SQL_Authentication_RadioButton.Checked;
            return true;
        }

        public bool Data_Exist()
        {
            // JUNK is the fallback, so data counts as present only when the marker's value differs
            // from JUNK, compared without case.
            return Operators.CompareString("JUNK", Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Properties_Set, "JUNK", The_Ini), true) != 0;
        }

        /// <summary>
        /// Writes the keys, then points the console at the database the way the preferences do at
        /// start (SQL_Data_OK, the connection, the adapters' connection string) and makes sure
        /// of its tables.
        /// </summary>
        public bool Save_Data()
        {
            bool Data_Saved_bool = true;
            // Creates the ini's folder if needed before any write.
            Directory.CreateDirectory(new FileInfo(The_Ini).DirectoryName);
            Delete();
            // The marker comes first. The loop stops at the first failed Put_Ini: if the database
            // key fails, the authentication, user name and password keys stay deleted and the
            // method returns false.
            string[,] Keys = {
                { Module1.Product_Information_SQL_Properties_Set, "True" },
                { Module1.Product_Information_SQL_Instance, SQL_Instance_TextBox.Text },
                { Module1.Product_Information_SQL_DB, SQL_DB_TextBox.Text },
                { Module1.Product_Information_SQL_Authentication, SQL_Authentication_RadioButton.Checked ? "SQL" : "Windows" },
                { Module1.Product_Information_SQL_UserName, SQL_UserName_TextBox.Text },
                { Module1.Product_Information_SQL_Password, Crypto.i.EncryptTripleDES(SQL_Password_TextBox.Text, Password_Key) } };
            for (int i = 0; i < Keys.GetLength(0) && Data_Saved_bool; i++)
            {
                Data_Saved_bool = SysaTec.Save_Data.Put_Ini(Module1.Product_Information, Keys[i, 0], Keys[i, 1], The_Ini);
            }

            // Values are read back from the file, not the text boxes. After a failed write,
            // missing keys fall back to localhost and SOLMEREN-Deploy.
            Module1.SQL_Instance = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Instance, "localhost", The_Ini);
            Module1.SQL_DB = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_DB, "SOLMEREN-Deploy", The_Ini);
            Module1.SQL_AuthenticationType = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Authentication, "", The_Ini);
            Module1.SQL_UserName = Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_UserName, "", The_Ini);
            Module1.SQL_Password = Crypto.i.DecryptTripleDES(Module1.Get_Ini(Module1.Product_Information, Module1.Product_Information_SQL_Password, "", The_Ini), Password_Key);
            Module1.SQL_Data_OK = Data_Exist();
            // SqlConnection allows ConnectionString to change only while closed.
            Module1.cn.Close();
            // SQL authentication gives "integrated security=no" and anything else gives yes; User
            // ID and Password are included either way. For example, instance "srv" with database
            // "Inv" under Windows gives "server=srv;integrated security=yes;User
            // ID=;Password=;database=Inv".
            Module1.cn.ConnectionString = "server=" + Module1.SQL_Instance + ";integrated security=" + (Operators.CompareString(Module1.SQL_AuthenticationType, "SQL", true) == 0 ? "no" : "yes")
                + ";User ID=" + Module1.SQL_UserName + ";Password=" + Module1.SQL_Password + ";database=" + Module1.SQL_DB;
            My.MySettingsProperty.Settings.RunTimeConnectionString = Module1.cn.ConnectionString;

            // Runs synchronously here, so Status_Label shows the outcome of this run.
            DB_Ensure_Update();
            Status_Label.Text = DB_Status;
            return Data_Saved_bool;
        }

        public bool Delete()
        {
            // Writes null to each key. Once one write fails, the remaining keys are not attempted.
            bool Data_Deleted_bool = true;
            foreach (string Key in new[] { Module1.Product_Information_SQL_Properties_Set, Module1.Product_Information_SQL_Instance, Module1.Product_Information_SQL_DB,
                Module1.Product_Information_SQL_Authentication, Module1.Product_Information_SQL_UserName, Module1.Product_Information_SQL_Password })
            {
                if (Data_Deleted_bool)
                    Data_Deleted_bool = SysaTec.Save_Data.Put_Ini(Module1.Product_Information, Key, null, The_Ini);
            }
            return Data_Deleted_bool;
        }

        /// <summary>
        /// Creates each table and trigger of Schema.sql that the database lacks, and the Metadata row when
        /// there is none. Runs on its own connection (Load_ALL starts it on a thread) whenever SQL
        /// is set, also when a panel found the tables missing at start and turned SQL_Data_OK off;
        /// afterwards SQL_Data_OK is on again. The result is left in DB_Status.
        /// </summary>
        public void DB_Ensure_Update()
        {
            // Nothing is done until settings are saved.
            if (!Data_Exist())
            {
                return;
            }
            try
            {
                string Schema;
                // If the resource is not embedded under this name, the StreamReader throws, and
                // the catch below turns that into DB_Status.
                using (var Reader = new StreamReader(typeof(SQL_Control).Assembly.GetManifestResourceStream("SysaTec.Schema.sql")))
                {
                    Schema = Reader.ReadToEnd();
                }
                int Created = 0;
                // A separate connection built from cn's string, so Module1.cn stays untouched.
                using (var Connection = new SqlConnection(Module1.cn.ConnectionString))
                {
                    Connection.Open();
                    // Multiline lets ^ and $ match per line, so a line holding only GO in any case
                    // separates batches.
                    foreach (string Batch in Regex.Split(Schema, @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                    {
                        // Only the first bracketed CREATE TABLE name counts: "CREATE TABLE
                        // [Systems]" checks Systems. Batches with neither a table nor a trigger
                        // never run.
                        Match Table = Regex.Match(Batch, @"CREATE\s+TABLE\s+\[(\w+)\]", RegexOptions.IgnoreCase);
                        if (Table.Success && !Table_Exists(Connection, Table.Groups[1].Value))
                        {
                            new SqlCommand(Batch, Connection).ExecuteNonQuery();
                            Created++;
                        }
                        else if (Regex.IsMatch(Batch, @"CREATE\s+TRIGGER", RegexOptions.IgnoreCase))
                        {
                            // Trigger batches run on every call. Error 2714 leaves an existing
                            // trigger as it is, while any other SQL error reaches the outer catch
                            // and ends the run.
                            try
                            {
                                new SqlCommand(Batch, Connection).ExecuteNonQuery();
                            }
                            catch (SqlException ex) when (ex.Number == 2714)   // There is already an object named ...
                            {
                            }
                        }
                    }
                    // The fixed values below are inserted only while Metadata is empty.
                    if (Convert.ToInt32(new SqlCommand("SELECT COUNT(*) FROM Metadata", Connection).ExecuteScalar()) == 0)
                    {
                        var Insert = new SqlCommand("INSERT INTO Metadata (DBVersion, Update_Type, Update_Source, Update_Age) VALUES (@DBVersion, @Update_Type, @Update_Source, @Update_Age)", Connection);
                        Insert.Parameters.AddWithValue("@DBVersion", DB_Version);
                        Insert.Parameters.AddWithValue("@Update_Type", 1);
                        Insert.Parameters.AddWithValue("@Update_Source", 3);
                        Insert.Parameters.AddWithValue("@Update_Age", 30);
                        Insert.ExecuteNonQuery();
                    }
                }
                // Reached only if nothing threw, so a failed run leaves SQL_Data_OK as it was.
                Module1.SQL_Data_OK = true;
                // Three new tables give "SQL database OK, 3 tables created".
                DB_Status = Created == 0 ? "SQL database OK" : "SQL database OK, " + Created + " tables created";
            }
            catch (Exception ex)
            {
                // Tables created before the failure remain.
                DB_Status = "SQL Error: " + ex.Message;
            }
        }

        private static bool Table_Exists(SqlConnection Connection, string Name)
        {
            try
            {
                // WHERE 1 = 0 returns no rows, so the query only probes whether the name resolves.
                new SqlCommand("SELECT COUNT(*) FROM [" + Name + "] WHERE 1 = 0", Connection).ExecuteScalar();
                return true;
            }
            catch (SqlException ex) when (ex.Number == 208)
            {
                // Error 208 means the object name is invalid. Other SQL errors propagate to the
                // caller.
                return false;
            }
        }

        private void Data_Changed(object sender, EventArgs e)
        {
            // As on the other preference pages: an edit enables the Apply button of Global_Preferences.
            if (ParentForm is Global_Preferences Preferences)
            {
                Preferences.Apply_Button.Enabled = true;
            }
        }

        private void Authentication_Changed(object sender, EventArgs e)
        {
            SQL_UserName_TextBox.Enabled = SQL_Authentication_RadioButton.Checked;
            SQL_Password_TextBox.Enabled = SQL_Authentication_RadioButton.Checked;
            Data_Changed(sender, e);
        }

        private void Apply_Button_Click(object sender, EventArgs e)
        {
            // Save_Data has already put DB_Status into Status_Label; on failure this message
            // replaces it.
            if (!Save_Data())
                Status_Label.Text = "Data save Error. Not saved";
        }

        /// <summary>
        /// Set once in the constructor from Module1.System_Ini.
        /// </summary>
        private string The_Ini;
    }
}
