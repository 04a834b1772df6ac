/*
 * Shows and edits affinity links between one target and its counterparts: when Target_Is_System is
 * true the target is a computer and the counterparts are users, otherwise the target is a user and
 * the counterparts are computers. Callers set Target and Target_Is_System before the form loads,
 * because Form_Load reads both to build the layout and then calls Load_Affinity. Load_Affinity
 * fills the right-hand list from the main form's AD caches and the left-hand list from
 * Systems_Users rows with Affinity_Code '1'. The arrow buttons call User_Affinity_Add or
 * User_Affinity_Remove for each selected and checked item, then reload. Each SQL step opens and
 * closes the shared Module1.cn connection itself.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    public partial class User_Affinity_Form
    {
        /// <summary>
        /// Normalised target name; computer name in system mode, user name otherwise.
        /// </summary>
        private string The_Target;
        /// <summary>
        /// Chooses between system and user mode; the constructor sets it to false, so callers must
        /// set it before the form loads.
        /// </summary>
        private bool The_Target_Is_System;
        private string The_Ini;

        /// <summary>
        /// Write-only; the stored value is cut down in three passes, each working on the previous
        /// result.
        /// </summary>
        public string Target
        {
            set
            {
                The_Target = value;
                // Keeps only the text before the first "-->", e.g. "PC01 --> Lab" becomes "PC01";
                // Trim removes spaces only, not tabs.
                if (The_Target.IndexOf("-->") != -1)
                    The_Target = The_Target.Substring(0, The_Target.IndexOf("-->")).Trim(new[] { ' ' });
                // Keeps only the segment between the first and second "/CN=", e.g.
                // "a/CN=Bob/OU=Sales" becomes "CN=Bob/OU=Sales"; IndexOf matches case-sensitively
                // while the split ignores case.
                if (The_Target.IndexOf("/CN=") != -1)
                    The_Target = "CN=" + Strings.Split(The_Target, "/CN=", -1, CompareMethod.Text)[1];
                // Runs on the result of the CN step, so "CN=Bob/OU=Sales" becomes "OU=Sales".
                if (The_Target.IndexOf("/OU=") != -1)
                    The_Target = "OU=" + Strings.Split(The_Target, "/OU=", -1, CompareMethod.Text)[1];
            }
        }


        /// <summary>
        /// Read by Form_Load, Load_Affinity, the resize handler and both button handlers, so it
        /// only takes effect if set before the form is shown.
        /// </summary>
        public bool Target_Is_System
        {
            set
            {
                The_Target_Is_System = value;
            }
        }

        private void Direct_Assign_FormClosing(object sender, FormClosingEventArgs e)
        {
        }

        /// <summary>
        /// Rebuilds both lists; it needs Target and mode already set, and does nothing but set a
        /// status message when SQL data is unavailable.
        /// </summary>
        private bool Load_Affinity()
        {
            bool load_Affinity = default;
            if (Module1.SQL_Data_OK)
            {
                // Shows the wait cursor on this form and the main form until the reload ends.
                Cursor = Cursors.WaitCursor;
                My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
                Affinity_ListView.BeginUpdate();
                No_Affinity_ListView.BeginUpdate();
                // Detaches any custom comparer while the lists are cleared and refilled; it is put
                // back before the explicit Sort calls.
                var Old_Sorter = No_Affinity_ListView.ListViewItemSorter;
                No_Affinity_ListView.ListViewItemSorter = null;
                No_Affinity_ListView.Items.Clear();
                Affinity_ListView.Items.Clear();
                if (The_Target_Is_System)
                {
                    // Every non-blank cached user is offered; column 2 of the cache item supplies
                    // the display name, so cache items need at least three columns.
                    foreach (ListViewItem User_LVI in My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.Items)
                    {
                        if (Operators.CompareString(User_LVI.Text.Trim(), "", true) != 0)
                        {
                            var New_LVI = new ListViewItem(User_LVI.Text);
                            New_LVI.SubItems.Add(User_LVI.SubItems[2].Text);
                            No_Affinity_ListView.Items.Add(New_LVI);
                        }
                    }
                }
                else
                {
                    // Computer mode uses a single column, the cached computer name.
                    foreach (ListViewItem Computer_LVI in My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Computer_Cache.Items)
                    {
                        if (Operators.CompareString(Computer_LVI.Text.Trim(), "", true) != 0)
                        {
                            var New_LVI = new ListViewItem(Computer_LVI.Text);
                            No_Affinity_ListView.Items.Add(New_LVI);
                        }
                    }
                }
                Affinity_ListView.Items.Clear();
                if (The_Target_Is_System)
                {
                    string UserName = "";
                    try
                    {
                        // Uses a query parameter, so the target text is never spliced into the
                        // SQL.
                        var cmd = new System.Data.SqlClient.SqlCommand("SELECT Username FROM Systems_Users WHERE Affinity_Code='1' AND SystemName = @System", Module1.cn);
                        cmd.Parameters.AddWithValue("@System", The_Target);
                        Module1.cn.Open();
                        var myReader3 = cmd.ExecuteReader();
                        while (myReader3.Read())
                        {
                            var LVI = new ListViewItem();
                            LVI.Text = Conversions.ToString(myReader3.GetValue(0));
                            // FindItemWithText returns the first cache item whose text starts with
                            // the username, so a shorter name can match a longer one; with an
                            // empty cache the display name stays empty.
                            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.Items.Count > 0)
                            {
                                var Found_LVI = My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.FindItemWithText(LVI.Text);
                                UserName = Found_LVI is object ? Found_LVI.SubItems[2].Text : "";
                            }
                            LVI.SubItems.Add(UserName);
                            Affinity_ListView.Items.Add(LVI);
                        }
                        Module1.cn.Close();
                    }
                    catch (Exception ex)
                    {
                        // Closes the shared connection here too, because a later Open on an
                        // already open connection would throw.
                        Module1.cn.Close();
                        Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
                    }
                }
                else
                {
                    try
                    {
                        var cmd = new System.Data.SqlClient.SqlCommand("SELECT SystemName FROM Systems_Users WHERE Affinity_Code='1' AND UserName = @User", Module1.cn);
                        cmd.Parameters.AddWithValue("@User", The_Target);
                        Module1.cn.Open();
                        var myReader3 = cmd.ExecuteReader();
                        while (myReader3.Read())
                        {
                            // Late binding picks the Add overload from the runtime type of the
                            // column value, adding the system name as a one-column item.
                            NewLateBinding.LateCall(Affinity_ListView.Items, null, "Add", new[] { myReader3.GetValue(0) }, null, null, null, true);
                        }

                        Module1.cn.Close();
                    }
                    catch (Exception ex)
                    {
                        Module1.cn.Close();
                        Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
                    }
                }

                // Alphabetize the views . . .
                No_Affinity_ListView.ListViewItemSorter = Old_Sorter;
                // The lists use ascending Sorting, so these calls order both views by their first
                // column.
                Affinity_ListView.Sort();
                No_Affinity_ListView.Sort();
                Affinity_ListView.EndUpdate();
                No_Affinity_ListView.EndUpdate();
                // Refreshes this form's dataset through the main form's table adapter, not this
                // form's own.
                My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_UsersTableAdapter.Fill(Asset_Dataset.Systems_Users);
                Cursor = Cursors.Default;
                My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
            }
            else
                StatusStrip.Items[0].Text = "SQL data not available";
            // Runs in both branches, so the form is raised even when SQL is unavailable.
            BringToFront();
            return load_Affinity;
        }

        /// <summary>
        /// The OK button is the form's CancelButton, so pressing Esc also lands here.
        /// </summary>
        private void Exit_Button_Click(object sender, EventArgs e)
        {
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel is object)
            {
                try
                {
                    // Asks the main form to redraw its affinity and user views; any error is
                    // swallowed so the form still closes.
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel.SQL_Affinity_Refresh();
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.Refresh_User();
                }
                catch (Exception ex)
                {
                }
            }

            Close();
        }

        /// <summary>
        /// Fills the dataset, positions the form, sets up the mode-specific columns and layout,
        /// then loads the data.
        /// </summary>
        private void Form_Load(object sender, EventArgs e)
        {
            if (Module1.SQL_Data_OK)
                Systems_UsersTableAdapter.Fill(Asset_Dataset.Systems_Users);
            else
                StatusStrip.Items[0].Text = "SQL data not available";
            if (My.MyProject.Forms.SOLMEREN_Deploy_Form.Visible)
            {
                // Places the form 30 pixels below the main form's top edge, aligned on its left
                // edge.
                Top = My.MyProject.Forms.SOLMEREN_Deploy_Form.Top + 30;
                Left = My.MyProject.Forms.SOLMEREN_Deploy_Form.Left;
            }

            if (The_Target_Is_System)
            {
                Header_Label.Text = "Users with affinity for System: " + The_Target;
                Availiable_Label.Text = "Available Users";
            }
            else
            {
                Header_Label.Text = "Systems with affinity from user: " + The_Target;
                Availiable_Label.Text = "Available Computers";
                // Disposing a ColumnHeader removes it from its ListView, so after this only the
                // name column remains and only Columns[0] is used later in computer mode.
                Affinity_ListView.Columns[1].Dispose();
                Affinity_ListView.Columns[0].Width = Affinity_ListView.Width;
                No_Affinity_ListView.Columns[1].Dispose();
                // The available list takes its width from Affinity_ListView, which matches because
                // both lists are sized equally just below.
                No_Affinity_ListView.Columns[0].Width = Affinity_ListView.Width;
                Affinity_ListView.Columns[0].Text = "Computername";
                No_Affinity_ListView.Columns[0].Text = "Computername";
            }

            if (The_Target_Is_System)
            {
                // Fits both lists around the arrow buttons; with the designer values the width is
                // 264 - 6 - 3 = 255, columns are round(85) = 85 and round(169) = 169, and the
                // right list starts at 264 + 21 + 3 = 288.
                Affinity_ListView.Width = Assign_Allow_Add_Button.Location.X - Affinity_ListView.Location.X - 3;
                No_Affinity_ListView.Width = Affinity_ListView.Width;
                Affinity_ListView.Columns[0].Width = (int)Math.Round(Affinity_ListView.Width / 3.0d);
                Affinity_ListView.Columns[1].Width = (int)Math.Round(Affinity_ListView.Width / 3.0d * 2.0d - 1.0d);
                No_Affinity_ListView.Left = Assign_Allow_Add_Button.Left + Assign_Allow_Add_Button.Width + 3;
                No_Affinity_ListView.Columns[0].Width = Affinity_ListView.Columns[0].Width;
                No_Affinity_ListView.Columns[1].Width = Affinity_ListView.Columns[1].Width;
            }
            else
            {
                Affinity_ListView.Width = Assign_Allow_Add_Button.Location.X - Affinity_ListView.Location.X - 3;
                Affinity_ListView.Columns[0].Width = Affinity_ListView.Width;
                No_Affinity_ListView.Width = Affinity_ListView.Width;
                No_Affinity_ListView.Left = Assign_Allow_Add_Button.Left + Assign_Allow_Add_Button.Width + 3;
                No_Affinity_ListView.Columns[0].Width = No_Affinity_ListView.Width;
            }

            // Load_Affinity needs the header and columns set above, and the target taken from the
            // Target setter.
            Load_Affinity();
            Visible = true;
            Focus();
        }

        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            BringToFront();
            Focus();
        }

        /// <summary>
        /// The arrow buttons are anchored only to the top, so their X shifts when the form is
        /// resized; this repeats the Form_Load layout to keep both lists beside them.
        /// </summary>
        private void Assign_Direct_form_Resize(object sender, EventArgs e)
        {
            if (The_Target_Is_System)
            {
                Affinity_ListView.Width = Assign_Allow_Add_Button.Location.X - Affinity_ListView.Location.X - 3;
                No_Affinity_ListView.Width = Affinity_ListView.Width;
                Affinity_ListView.Columns[0].Width = (int)Math.Round(Affinity_ListView.Width / 3.0d);
                Affinity_ListView.Columns[1].Width = (int)Math.Round(Affinity_ListView.Width / 3.0d * 2.0d - 1.0d);
                No_Affinity_ListView.Left = Assign_Allow_Add_Button.Left + Assign_Allow_Add_Button.Width + 3;
                No_Affinity_ListView.Columns[0].Width = Affinity_ListView.Columns[0].Width;
                No_Affinity_ListView.Columns[1].Width = Affinity_ListView.Columns[1].Width;
            }
            else
            {
                Affinity_ListView.Width = Assign_Allow_Add_Button.Location.X - Affinity_ListView.Location.X - 3;
                Affinity_ListView.Columns[0].Width = Affinity_ListView.Width;
                No_Affinity_ListView.Width = Affinity_ListView.Width;
                No_Affinity_ListView.Left = Assign_Allow_Add_Button.Left + Assign_Allow_Add_Button.Width + 3;
                No_Affinity_ListView.Columns[0].Width = No_Affinity_ListView.Width;
            }
        }

        /// <summary>
        /// The event handlers are attached before InitializeComponent builds the controls.
        /// </summary>
        public User_Affinity_Form()
        {
            FormClosing += Direct_Assign_FormClosing;
            Load += Form_Load;
            Shown += Assign_Direct_Form_Shown;
            Resize += Assign_Direct_form_Resize;
            The_Target_Is_System = false;
            The_Ini = "";
            InitializeComponent();
        }

        /// <summary>
        /// Writes one affinity link in four statements on one command, which keeps its parameters;
        /// only a failure of the final insert makes it return false.
        /// </summary>
        private bool User_Affinity_Add(string ComputerName, string UserName)
        {
            bool status = true;
            if (Module1.SQL_Data_OK)
            {
                // A blank user or computer name skips every write and still returns true.
                if (Operators.CompareString(UserName.Trim(), "", true) != 0 & Operators.CompareString(ComputerName.Trim(), "", true) != 0)
                {
                    Cursor = Cursors.WaitCursor;
                    StatusStrip.Items[0].Text = "SQL Write";
                    // Makes sure a user row exists for the name under the current account's
                    // domain; errors, including one from Open, are ignored here.
                    var sqlCommand = new System.Data.SqlClient.SqlCommand("INSERT INTO Users (UserName, DomainName, First_ScanTime, Last_ScanTime) VALUES(@UserName, @DomainName, CURRENT_TIMESTAMP, CURRENT_TIMESTAMP)", Module1.cn);
                    sqlCommand.Parameters.AddWithValue("@SystemName", ComputerName);
                    sqlCommand.Parameters.AddWithValue("@UserName", UserName);
                    sqlCommand.Parameters.AddWithValue("@DomainName", Environment.UserDomainName);
                    try
                    {
                        Module1.cn.Open();
                        sqlCommand.ExecuteNonQuery();
                    }
                    catch (Exception ex)
                    {
                    }

                    // Makes sure a system row exists; any error is ignored.
                    sqlCommand.CommandText = "INSERT INTO Systems (SystemName) VALUES (@SystemName)";
                    try
                    {
                        sqlCommand.ExecuteNonQuery();
                    }
                    catch (Exception ex)
                    {
                    }

                    try
                    {
                        // Removes any existing link between the pair first, so the insert below
                        // leaves one link per pair; both ids are looked up by name, with the user
                        // also matched on domain.
                        sqlCommand.CommandText = "DECLARE @Systems_ID INT; SELECT @Systems_Id = Systems_Id FROM Systems WHERE SystemName = @SystemName; DECLARE @Users_Id INT ; SELECT @Users_Id = Users_Id FROM Users WHERE UserName = @UserName And DomainName = @DomainName; DELETE From Systems_Users Where Users_ID = @Users_ID And Systems_ID = @Systems_ID";
                        sqlCommand.ExecuteNonQuery();
                    }
                    catch (Exception ex)
                    {
                    }

                    try
                    {
                        // Inserts the link with Affinity_Code '1', the value Load_Affinity filters
                        // on; if Open failed earlier, this is the statement that reports it.
                        sqlCommand.CommandText = "DECLARE @Systems_ID INT; SELECT @Systems_Id = Systems_Id FROM Systems WHERE SystemName = @SystemName; DECLARE @Users_Id INT ; SELECT @Users_Id = Users_Id FROM Users WHERE UserName = @UserName And DomainName = @DomainName ; INSERT INTO Systems_Users (Systems_ID, Users_ID, Affinity_Code, Affinity_Time, First_ScanTime, Last_ScanTime) VALUES(@Systems_ID, @Users_ID, '1', CURRENT_TIMESTAMP, CURRENT_TIMESTAMP, CURRENT_TIMESTAMP)";
                        sqlCommand.ExecuteNonQuery();
                    }
                    catch (Exception ex)
                    {
                        status = false;
                        StatusStrip.Items[0].Text = "SQL Error: " + ex.Message;
                    }

                    try
                    {
                        Module1.cn.Close();
                    }
                    catch (Exception ex)
                    {
                    }

                    Cursor = Cursors.Default;
                    if (status)
                        StatusStrip.Items[0].Text = "Data Saved";
                    // Re-enables the form after the write.
                    Enabled = true;
                }
            }

            bool user_Affinity_Add = status;
            return user_Affinity_Add;
        }

        /// <summary>
        /// Deletes the link for the pair in one batch; an error is shown in a message box and makes
        /// it return false, and blank names are not checked.
        /// </summary>
        private bool User_Affinity_Remove(string ComputerName, string UserName)
        {
            bool status = true;
            if (Module1.SQL_Data_OK)
            {
                Cursor = Cursors.WaitCursor;
                StatusStrip.Items[0].Text = "SQL Write";
                try
                {
                    var sqlCommand = new System.Data.SqlClient.SqlCommand("DECLARE @Systems_ID INT; SELECT @Systems_Id = Systems_Id FROM Systems WHERE SystemName = @SystemName; DECLARE @Users_Id INT ; SELECT @Users_Id = Users_Id FROM Users WHERE UserName = @UserName and DomainName = @DomainName; DELETE FROM Systems_Users WHERE Users_ID = @Users_ID and Systems_ID = @Systems_ID", Module1.cn);
                    sqlCommand.Parameters.AddWithValue("@SystemName", ComputerName);
                    sqlCommand.Parameters.AddWithValue("@UserName", UserName);
                    sqlCommand.Parameters.AddWithValue("@DomainName", Environment.UserDomainName);
                    Module1.cn.Open();
                    sqlCommand.ExecuteNonQuery();
                }
                catch (Exception ex)
                {
                    Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
                    status = false;
                }

                // Close is tried separately so a failed delete still leaves the shared connection
                // closed.
                try
                {
                    Module1.cn.Close();
                }
                catch (Exception ex)
                {
                }

                Cursor = Cursors.Default;
                if (status)
                    StatusStrip.Items[0].Text = "Data Saved";
            }

            bool user_Affinity_Remove = status;
            return user_Affinity_Remove;
        }

        /// <summary>
        /// Processes selected items and then checked items; one that is both is added twice, but
        /// the delete-then-insert in User_Affinity_Add leaves a single link.
        /// </summary>
        private void Assign_Allow_Add_Button_Click(object sender, EventArgs e)
        {
            foreach (object LVI in No_Affinity_ListView.SelectedItems)
            {
                // In system mode the target goes in as the computer and the list text as the user;
                // in user mode the order is swapped.
                if (The_Target_Is_System)
                    User_Affinity_Add(The_Target, Conversions.ToString(NewLateBinding.LateGet(LVI, null, "text", new object[] { }, null, null, null)));
                else
                    User_Affinity_Add(Conversions.ToString(NewLateBinding.LateGet(LVI, null, "text", new object[] { }, null, null, null)), The_Target);
            }

            foreach (object LVI in No_Affinity_ListView.CheckedItems)
            {
                if (The_Target_Is_System)
                    User_Affinity_Add(The_Target, Conversions.ToString(NewLateBinding.LateGet(LVI, null, "text", new object[] { }, null, null, null)));
                else
                    User_Affinity_Add(Conversions.ToString(NewLateBinding.LateGet(LVI, null, "text", new object[] { }, null, null, null)), The_Target);
            }

            // Reloads both lists so they show the links now in the database.
            Load_Affinity();
        }

        /// <summary>
        /// Processes selected and then checked entries of the affinity list; an entry that is both
        /// is deleted twice, and the second delete finds nothing.
        /// </summary>
        private void Assign_Remove_Button_Click(object sender, EventArgs e)
        {
            foreach (object LVI in Affinity_ListView.SelectedItems)
            {
                if (The_Target_Is_System)
                    User_Affinity_Remove(The_Target, Conversions.ToString(NewLateBinding.LateGet(LVI, null, "text", new object[] { }, null, null, null)));
                else
                    User_Affinity_Remove(Conversions.ToString(NewLateBinding.LateGet(LVI, null, "text", new object[] { }, null, null, null)), The_Target);
            }

            var withBlock = Affinity_ListView;
            foreach (ListViewItem LVI in withBlock.CheckedItems)
            {
                if (The_Target_Is_System)
                    User_Affinity_Remove(The_Target, LVI.Text);
                else
                    User_Affinity_Remove(LVI.Text, The_Target);
            }

            // Reloads both lists once, after all deletes have run.
            Load_Affinity();
        }
    }
}
