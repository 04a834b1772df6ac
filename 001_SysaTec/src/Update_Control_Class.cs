/*
 * Loads three report-filter values (update type, update source and maximum data age) from the
 * Metadata table into two pairs of check boxes and a track bar, and writes them back when Apply is
 * pressed. DB_Get_Data runs from the constructor and again on Load, using the shared connection
 * Module1.cn, and only when Module1.SQL_Data_OK is set. Save_Data reverses the mapping from the
 * controls and issues one UPDATE. Both methods rebuild the public DataSet_Text summary from the
 * same three values. The CheckedChanged handlers keep at least one box of each pair checked, and
 * the track bar's Scroll handler keeps its label in step with its value.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Text;
using System.Data.SqlClient;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;

namespace SysaTec
{
    /// <summary>
    /// The control lays out its own widgets in InitializeComponent and keeps each one behind a
    /// property, so assigning a control through its property is also what attaches that control's
    /// event handler.
    /// </summary>
    [DesignerGenerated()]
    public class Update_Control_Class : UserControl
    {
        /// <summary>
        /// Order matters here. InitializeComponent must run before DB_Get_Data, because DB_Get_Data
        /// writes to Status_Label, the check boxes and the track bar. The last line clears the
        /// status text, including any "SQL Error" message left by this constructor-time read.
        /// </summary>
        public Update_Control_Class()
        {
            // The values are read twice: once in this constructor and again in Control_Load when
            // the control first loads, so the Load read replaces the constructor's with whatever
            // the table holds at that moment.
            Load += Control_Load;
            // The string is taken from Module1.System_Ini once, at construction; a later
            // reassignment of Module1.System_Ini is not seen here.
            The_Ini = Module1.System_Ini;
            SQL_Tested = false;
            // These defaults (Software only, both sources, 30 days) are what DB_Get_Data's
            // switches apply when the Metadata query returns no rows.
            Update_type = 1;
            Update_Source = 3;
            Update_Age = 30;
            // Stays empty if Module1.SQL_Data_OK is false, because DB_Get_Data builds the summary
            // only inside that branch.
            DataSet_Text = "";
            InitializeComponent();
            DB_Get_Data();
            Status_Label.Text = "";
        }

        // UserControl reikalauja nustatyti Dispose, t.k. kad butu UI elementai isvalyti (objektai uzdaryti)
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes sure base.Dispose still runs even if disposing the container
            // throws.
            try
            {
                // The container is disposed only on an explicit Dispose call (disposing true), and
                // only when one exists.
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Reikalinga UserControl
        private IContainer components; // Sis objektas saugo visu sioje klaseje esanciu objektu atminti. Naikinant sis objektas, salinami ir visi kiti

        // Pastaba: Ši procedūra reikalinga UserControl

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Update_Control_Class));
            GroupBox3 = new GroupBox();
            Label7 = new Label();
            Label6 = new Label();
            Label4 = new Label();
            Label1 = new Label();
            Oldest_Include_Label = new Label();
            Oldest_TrackBar = new TrackBar();
            Update_Source_WSUS_CheckBox = new CheckBox();
            Update_Source_MS_CheckBox = new CheckBox();
            Update_Type_Drivers_CheckBox = new CheckBox();
            Update_Type_SoftWare_CheckBox = new CheckBox();
            Label5 = new Label();
            Label2 = new Label();
            Label3 = new Label();
            Apply_Button = new Button();
            Status_Label = new Label();
            GroupBox3.SuspendLayout();
            (((ISupportInitialize)Oldest_TrackBar)).BeginInit();
            SuspendLayout();
            // 
            // GroupBox3
            // 
            GroupBox3.Controls.Add(Label7);
            GroupBox3.Controls.Add(Label6);
            GroupBox3.Controls.Add(Label4);
            GroupBox3.Controls.Add(Label1);
            GroupBox3.Controls.Add(Oldest_Include_Label);
            GroupBox3.Controls.Add(Oldest_TrackBar);
            GroupBox3.Controls.Add(Update_Source_WSUS_CheckBox);
            GroupBox3.Controls.Add(Update_Source_MS_CheckBox);
            GroupBox3.Controls.Add(Update_Type_Drivers_CheckBox);
            GroupBox3.Controls.Add(Update_Type_SoftWare_CheckBox);
            GroupBox3.Controls.Add(Label5);
            GroupBox3.Controls.Add(Label2);
            GroupBox3.Controls.Add(Label3);
            GroupBox3.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            GroupBox3.Location = new Point(0, 0);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new Size(546, 439);
            GroupBox3.TabIndex = 56;
            GroupBox3.TabStop = false;
            GroupBox3.Text = "Update/Patch Data Parameters";
            // 
            // Label7
            // 
            Label7.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Label7.AutoSize = true;
            Label7.Location = new Point(13, 420);
            Label7.Name = "Label7";
            Label7.Size = new Size(55, 16);
            Label7.TabIndex = 191;
            Label7.Text = "Forever";
            // 
            // Label6
            // 
            Label6.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Label6.AutoSize = true;
            Label6.Location = new Point(497, 420);
            Label6.Name = "Label6";
            Label6.Size = new Size(48, 16);
            Label6.TabIndex = 190;
            Label6.Text = "Today";
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label4.Location = new Point(13, 188);
            Label4.Name = "Label4";
            Label4.Size = new Size(428, 48);
            Label4.TabIndex = 189;
            Label4.Text = resources.GetString("Label4.Text");
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label1.Location = new Point(13, 329);
            Label1.Name = "Label1";
            Label1.Size = new Size(473, 32);
            Label1.TabIndex = 188;
            Label1.Text = "Reporting older observations of missing updates is often not regarded relevant\r\nand can be omitted from Update reports and dashboards";
            // 
            // Oldest_Include_Label
            // 
            Oldest_Include_Label.AutoSize = true;
            Oldest_Include_Label.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Oldest_Include_Label.Location = new Point(13, 371);
            Oldest_Include_Label.Name = "Oldest_Include_Label";
            Oldest_Include_Label.Size = new Size(161, 16);
            Oldest_Include_Label.TabIndex = 185;
            Oldest_Include_Label.Text = "Oldest  PC data to include";
            // 
            // Oldest_TrackBar
            // 
            Oldest_TrackBar.Location = new Point(6, 390);
            Oldest_TrackBar.Maximum = 100;
            Oldest_TrackBar.Name = "Oldest_TrackBar";
            Oldest_TrackBar.RightToLeft = RightToLeft.Yes;
            Oldest_TrackBar.Size = new Size(534, 45);
            Oldest_TrackBar.TabIndex = 184;
            Oldest_TrackBar.Value = 30;
            // 
            // Update_Source_WSUS_CheckBox
            // 
            Update_Source_WSUS_CheckBox.AutoSize = true;
            Update_Source_WSUS_CheckBox.Checked = true;
            Update_Source_WSUS_CheckBox.CheckState = CheckState.Checked;
            Update_Source_WSUS_CheckBox.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Update_Source_WSUS_CheckBox.Location = new Point(134, 122);
            Update_Source_WSUS_CheckBox.Name = "Update_Source_WSUS_CheckBox";
            Update_Source_WSUS_CheckBox.Size = new Size(68, 20);
            Update_Source_WSUS_CheckBox.TabIndex = 182;
            Update_Source_WSUS_CheckBox.Text = "WSUS";
            Update_Source_WSUS_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Update_Source_MS_CheckBox
            // 
            Update_Source_MS_CheckBox.AutoSize = true;
            Update_Source_MS_CheckBox.Checked = true;
            Update_Source_MS_CheckBox.CheckState = CheckState.Checked;
            Update_Source_MS_CheckBox.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Update_Source_MS_CheckBox.Location = new Point(16, 122);
            Update_Source_MS_CheckBox.Name = "Update_Source_MS_CheckBox";
            Update_Source_MS_CheckBox.Size = new Size(95, 20);
            Update_Source_MS_CheckBox.TabIndex = 181;
            Update_Source_MS_CheckBox.Text = "MS Update";
            Update_Source_MS_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Update_Type_Drivers_CheckBox
            // 
            Update_Type_Drivers_CheckBox.AutoSize = true;
            Update_Type_Drivers_CheckBox.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Update_Type_Drivers_CheckBox.Location = new Point(134, 264);
            Update_Type_Drivers_CheckBox.Name = "Update_Type_Drivers_CheckBox";
            Update_Type_Drivers_CheckBox.Size = new Size(70, 20);
            Update_Type_Drivers_CheckBox.TabIndex = 180;
            Update_Type_Drivers_CheckBox.Text = "Drivers";
            Update_Type_Drivers_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Update_Type_SoftWare_CheckBox
            // 
            Update_Type_SoftWare_CheckBox.AutoSize = true;
            Update_Type_SoftWare_CheckBox.Checked = true;
            Update_Type_SoftWare_CheckBox.CheckState = CheckState.Checked;
            Update_Type_SoftWare_CheckBox.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Update_Type_SoftWare_CheckBox.Location = new Point(16, 264);
            Update_Type_SoftWare_CheckBox.Name = "Update_Type_SoftWare_CheckBox";
            Update_Type_SoftWare_CheckBox.Size = new Size(79, 20);
            Update_Type_SoftWare_CheckBox.TabIndex = 178;
            Update_Type_SoftWare_CheckBox.Text = "Software";
            Update_Type_SoftWare_CheckBox.UseVisualStyleBackColor = true;
            // 
            // Label5
            // 
            Label5.AutoSize = true;
            Label5.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label5.Location = new Point(13, 102);
            Label5.Name = "Label5";
            Label5.Size = new Size(129, 16);
            Label5.TabIndex = 174;
            Label5.Text = "MS Update Sources";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label2.Location = new Point(13, 244);
            Label2.Name = "Label2";
            Label2.Size = new Size(95, 16);
            Label2.TabIndex = 170;
            Label2.Text = "Update Types";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label3.Location = new Point(13, 47);
            Label3.Name = "Label3";
            Label3.Size = new Size(501, 48);
            Label3.TabIndex = 74;
            Label3.Text = "When reporting about missing or installed updates, you can chose to check against \r\nMS Update or to check against a local WSUS server if such a server is in use, \r\nOr check against both sources.";
            // 
            // Apply_Button
            // 
            Apply_Button.Location = new Point(471, 444);
            Apply_Button.Name = "Apply_Button";
            Apply_Button.Size = new Size(75, 23);
            Apply_Button.TabIndex = 140;
            Apply_Button.Text = "Apply";
            Apply_Button.UseVisualStyleBackColor = true;
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Location = new Point(3, 449);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(86, 13);
            Status_Label.TabIndex = 141;
            Status_Label.Text = "STATUS LABEL";
            // 
            // Update_Control_Class
            // 
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.ControlLightLight;
            Controls.Add(GroupBox3);
            Controls.Add(Apply_Button);
            Controls.Add(Status_Label);
            Location = new Point(30, 30);
            Margin = new Padding(0);
            Name = "Update_Control";
            Size = new Size(550, 470);
            GroupBox3.ResumeLayout(false);
            GroupBox3.PerformLayout();
            (((ISupportInitialize)Oldest_TrackBar)).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Every control property with a handler follows one pattern. The setter detaches the
        /// handler from the old control, stores the new one, and attaches the handler to it, so
        /// replacing a control never leaves the handler on both. The Synchronized attribute makes
        /// each setter lock on the instance.
        /// </summary>
        internal virtual GroupBox GroupBox3
        {
            get
            {
                return _GroupBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Enter = GroupBox3_Enter;
                if (_GroupBox3 is object)
                {
                    _GroupBox3.Enter -= value_Enter;
                }

                _GroupBox3 = value;
                if (_GroupBox3 is object)
                {
                    _GroupBox3.Enter += value_Enter;
                }
            }
        }

        private GroupBox _GroupBox3;

        /// <summary>
        /// Apply_Button_Click is hooked only through this setter; the assignment in
        /// InitializeComponent makes the first connection.
        /// </summary>
        internal virtual Button Apply_Button
        {
            get
            {
                return _Apply_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Apply_Button_Click;
                if (_Apply_Button is object)
                {
                    _Apply_Button.Click -= value_Click;
                }

                _Apply_Button = value;
                if (_Apply_Button is object)
                {
                    _Apply_Button.Click += value_Click;
                }
            }
        }

        private Button _Apply_Button;
        /// <summary>
        /// Labels have no handler to move, so their setters only store the field.
        /// </summary>
        internal virtual Label Status_Label
        {
            get
            {
                return _Status_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Status_Label = value;
            }
        }

        private Label _Status_Label;
        internal virtual Label Label3
        {
            get
            {
                return _Label3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        private Label _Label3;
        internal virtual Label Label2
        {
            get
            {
                return _Label2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        private Label _Label2;
        internal virtual Label Label5
        {
            get
            {
                return _Label5;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label5 = value;
            }
        }

        private Label _Label5;
        /// <summary>
        /// CheckedChanged fires on programmatic changes too, so DB_Get_Data's assignments to
        /// Checked run these handlers as well as user clicks do.
        /// </summary>
        internal virtual CheckBox Update_Type_SoftWare_CheckBox
        {
            get
            {
                return _Update_Type_SoftWare_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = Update_Type_SoftWare_CheckBox_CheckedChanged;
                if (_Update_Type_SoftWare_CheckBox is object)
                {
                    _Update_Type_SoftWare_CheckBox.CheckedChanged -= value_CheckedChanged;
                }

                _Update_Type_SoftWare_CheckBox = value;
                if (_Update_Type_SoftWare_CheckBox is object)
                {
                    _Update_Type_SoftWare_CheckBox.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private CheckBox _Update_Type_SoftWare_CheckBox;
        internal virtual CheckBox Update_Type_Drivers_CheckBox
        {
            get
            {
                return _Update_Type_Drivers_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = Update_Type_Drivers_CheckBox_CheckedChanged;
                if (_Update_Type_Drivers_CheckBox is object)
                {
                    _Update_Type_Drivers_CheckBox.CheckedChanged -= value_CheckedChanged;
                }

                _Update_Type_Drivers_CheckBox = value;
                if (_Update_Type_Drivers_CheckBox is object)
                {
                    _Update_Type_Drivers_CheckBox.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private CheckBox _Update_Type_Drivers_CheckBox;
        internal virtual CheckBox Update_Source_WSUS_CheckBox
        {
            get
            {
                return _Update_Source_WSUS_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = Update_Source_WSUS_CheckBox_CheckedChanged;
                if (_Update_Source_WSUS_CheckBox is object)
                {
                    _Update_Source_WSUS_CheckBox.CheckedChanged -= value_CheckedChanged;
                }

                _Update_Source_WSUS_CheckBox = value;
                if (_Update_Source_WSUS_CheckBox is object)
                {
                    _Update_Source_WSUS_CheckBox.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private CheckBox _Update_Source_WSUS_CheckBox;
        internal virtual CheckBox Update_Source_MS_CheckBox
        {
            get
            {
                return _Update_Source_MS_CheckBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckedChanged = Update_Source_MS_CheckBox_CheckedChanged;
                if (_Update_Source_MS_CheckBox is object)
                {
                    _Update_Source_MS_CheckBox.CheckedChanged -= value_CheckedChanged;
                }

                _Update_Source_MS_CheckBox = value;
                if (_Update_Source_MS_CheckBox is object)
                {
                    _Update_Source_MS_CheckBox.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        private CheckBox _Update_Source_MS_CheckBox;
        internal virtual Label Oldest_Include_Label
        {
            get
            {
                return _Oldest_Include_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Oldest_Include_Label = value;
            }
        }

        private Label _Oldest_Include_Label;
        /// <summary>
        /// Scroll is raised by mouse or keyboard movement, not by setting Value in code, so
        /// DB_Get_Data updates Oldest_Include_Label itself.
        /// </summary>
        internal virtual TrackBar Oldest_TrackBar
        {
            get
            {
                return _Oldest_TrackBar;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Scroll = Oldest_TrackBar_Scroll;
                if (_Oldest_TrackBar is object)
                {
                    _Oldest_TrackBar.Scroll -= value_Scroll;
                }

                _Oldest_TrackBar = value;
                if (_Oldest_TrackBar is object)
                {
                    _Oldest_TrackBar.Scroll += value_Scroll;
                }
            }
        }

        private TrackBar _Oldest_TrackBar;
        internal virtual Label Label4
        {
            get
            {
                return _Label4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        private Label _Label4;
        internal virtual Label Label1
        {
            get
            {
                return _Label1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private Label _Label1;
        internal virtual Label Label7
        {
            get
            {
                return _Label7;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label7 = value;
            }
        }

        private Label _Label7;
        internal virtual Label Label6
        {
            get
            {
                return _Label6;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label6 = value;
            }
        }

        private Label _Label6;
        private string _The_Ini;

        /// <summary>
        /// Private pass-through over _The_Ini, set only by the constructor.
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

        private bool SQL_Tested;
        /// <summary>
        /// Type and source are two-bit sums: 1 and 2 each name one box of a pair, and 3 means both.
        /// These are the same sums Save_Data computes from the check boxes.
        /// </summary>
        private int Update_type; // Default 1: software. 2: Drivers, 3: both
        private int Update_Source;  // Default 3: MS, WSUS. 1: MS. 2: local WSUS
        /// <summary>
        /// Stored ages are 0 to 99 days or 32000; the track bar's top value 100 is saved as 32000,
        /// never as 100.
        /// </summary>
        private int Update_Age;     // Default 30: Counted in days. 0: today, 32000: forever

        /// <summary>
        /// Rebuilt by both DB_Get_Data and Save_Data. The order of parts differs: reading gives
        /// type, source, age, while saving gives source, type, age.
        /// </summary>
        public string DataSet_Text;

        /// <summary>
        /// The return value is discarded, so a failed read shows only through Status_Label.
        /// </summary>
        private void Control_Load(object sender, EventArgs e)
        {
            DB_Get_Data();
        }

        /// <summary>
        /// Reads Update_Type, Update_Source and Update_Age from Metadata. It then sets the
        /// checkboxes, trackbar and label, and builds DataSet_Text from them. Setting Checked here
        /// fires the CheckedChanged handlers, which re-check a box when both boxes of a pair are
        /// false, so each pair's box is checked before the other one is cleared.
        /// </summary>
        public bool DB_Get_Data() // ----------------------------------------------------------  SQL database data READ  -----------------------------------------------------
        {
            // The flag becomes true once any row is read, and also when an exception is caught. It
            // stays false when SQL_Data_OK is off or the query returns no rows. Both shown callers
            // discard it.
            bool DB_Get_Data_Error = false;
            Status_Label.Text = "Reading from SQL";
            // When this is false, nothing is read and the controls keep their current state; only
            // the status text is cleared at the end.
            if (Module1.SQL_Data_OK)
            {
                try
                {
                    // Module1.cn is shared, so it is closed first if it is in any other state,
                    // because Open on a SqlConnection that is not closed throws.
                    if (Module1.cn.State != ConnectionState.Closed) { Module1.cn.Close(); }
                    Module1.cn.Open();
                    SqlCommand cmd = Module1.cn.CreateCommand();
                    cmd.CommandText = "Select Update_Type, Update_Source, Update_Age FROM Metadata";
                    cmd.Transaction = Module1.cn.BeginTransaction();
                    SqlDataReader reader = cmd.ExecuteReader();
                    // Each row overwrites all three fields, so with several rows the last row's
                    // values win. With no rows, the constructor defaults or earlier values remain.
                    // A value Conversions.ToInteger cannot convert throws into the catch below.
                    while (reader.Read())
                    {
                        Update_type = Conversions.ToInteger(reader[0]);
                        Update_Source = Conversions.ToInteger(reader[1]);
                        Update_Age = Conversions.ToInteger(reader[2]);
                        DB_Get_Data_Error = true;
                    }

                    reader.Close();
                    Module1.cn.Close();
                }
                catch (Exception ex)
                {
                    // This early return leaves the error message on Status_Label and leaves the
                    // controls and DataSet_Text as they were before the call.
                    Status_Label.Text = "SQL Error: " + ex.Message;
                    DB_Get_Data_Error = true;
                    return DB_Get_Data_Error;
                }

                // The summary is reset only after a successful read, then the type, source and age
                // parts are appended in that order.
                DataSet_Text = "DataFilter used:    ";

                // Adjust SW/Drivers type checkboxes as per Database data
                switch (Update_type)
                {
                    // A type outside 1 to 3 (0, for example) matches no case, so the boxes keep
                    // their current state and the summary gets no type part.
                    case 1  // Default 1: software. 2: Drivers, 3: both
           :
                        {
                            Update_Type_SoftWare_CheckBox.Checked = true;
                            Update_Type_Drivers_CheckBox.Checked = false;
                            DataSet_Text += "Update Type: Software   ";
                            break;
                        }

                    case 2:
                        {
                            Update_Type_Drivers_CheckBox.Checked = true;
                            Update_Type_SoftWare_CheckBox.Checked = false;
                            DataSet_Text += "Update Type: Drivers   ";
                            break;
                        }

                    case 3:
                        {
                            Update_Type_SoftWare_CheckBox.Checked = true;
                            Update_Type_Drivers_CheckBox.Checked = true;
                            DataSet_Text += "Update Type: Software, Drivers   ";
                            break;
                        }
                }

                // Adjust MS vs WSUS update source checkboxes as per Database data
                switch (Update_Source) // Default 3: MS, WSUS. 1: MS. 2: local WSUS
                {
                    // Same rule as the type switch: a source outside 1 to 3 changes no box and
                    // adds no source text.
                    case 1:
                        {
                            Update_Source_MS_CheckBox.Checked = true;
                            Update_Source_WSUS_CheckBox.Checked = false;
                            DataSet_Text += "Update Source: MS Update   ";
                            break;
                        }

                    case 2:
                        {
                            Update_Source_WSUS_CheckBox.Checked = true;
                            Update_Source_MS_CheckBox.Checked = false;
                            DataSet_Text += "Update Source: WSUS   ";
                            break;
                        }

                    case 3:
                        {
                            Update_Source_MS_CheckBox.Checked = true;
                            Update_Source_WSUS_CheckBox.Checked = true;
                            DataSet_Text += "Update Source MS Update, WSUS   ";
                            break;
                        }
                }

                // Adjust Oldes data trackbar as per Database data
                switch (Update_Age) // Default 30: Counted in days. 0: today, 32000: forever
                {
                    // 0 and 32000 are the two end values and map to the bar's Minimum and Maximum
                    // of 0 and 100; everything else goes to the default branch.
                    case 0:
                        {
                            Oldest_TrackBar.Value = 0;
                            Oldest_Include_Label.Text = "Oldest data to include: Today";
                            DataSet_Text += "Data max age: Today";
                            break;
                        }

                    case 32000:
                        {
                            Oldest_TrackBar.Value = 100;
                            Oldest_Include_Label.Text = "Oldest data to include: Forever";
                            DataSet_Text += "Data max age: Forever";
                            break;
                        }

                    default:
                        {
                            // Only ages 1 to 99 are applied. For example, 45 sets the bar to 45
                            // and the label to "Oldest data to include: 45 days ago". A stored 100
                            // or 365 changes nothing, so the bar stays where it was and the
                            // summary has no age part.
                            if (Update_Age < 100 & Update_Age > 0)
                            {
                                Oldest_TrackBar.Value = Update_Age;
                                Oldest_Include_Label.Text = "Oldest data to include: " + Update_Age.ToString() + " days ago";
                                DataSet_Text += "Data max age: " + Update_Age.ToString() + " days";
                            }

                            break;
                        }
                }
            }

            // Reached on every path without an exception, including when SQL_Data_OK is off.
            Status_Label.Text = "";
            return DB_Get_Data_Error;
        }

        /// <summary>
        /// Returns true unless the database write throws. It derives the three values from the
        /// controls and builds DataSet_Text before touching the connection, so the fields and
        /// summary change even when the write then fails.
        /// </summary>
        public bool Save_Data()
        {
            bool DB_Get_Data_Error = true;
            // The values written are those the check boxes and the track bar show, coded as
            // DB_Get_Data reads them.
            Update_type = (Update_Type_SoftWare_CheckBox.Checked ? 1 : 0) + (Update_Type_Drivers_CheckBox.Checked ? 2 : 0);
            // Each checked box adds its own bit: MS adds 1 and WSUS adds 2, so both checked gives
            // 3, matching DB_Get_Data's cases. The if blocks below arrive at the same numbers
            // while adding the summary text.
            Update_Source = (Update_Source_MS_CheckBox.Checked ? 1 : 0) + (Update_Source_WSUS_CheckBox.Checked ? 2 : 0);
            // The bar's top value 100 is saved as 32000; any other value 0 to 99 is saved as that
            // many days.
            Update_Age = Oldest_TrackBar.Value == 100 ? 32000 : Oldest_TrackBar.Value;
            // Apply_Button_Click replaces this text as soon as Save_Data returns.
            Status_Label.Text = "Writing to SQl";
            // Source is written before type here, the reverse of DB_Get_Data's order.
            DataSet_Text = "DataFilter used:    ";
            // Determine update source. Update_Source_MS_CheckBox.CheckState = MS updates
            if (Update_Source_MS_CheckBox.Checked == true & Update_Source_WSUS_CheckBox.Checked == false) // Default 3: MS, WSUS. 1: MS. 2: local WSUS
            {
                Update_Source = 1;
                DataSet_Text += "Update Source: MS Update   ";
            }

            if (Update_Source_MS_CheckBox.Checked == false & Update_Source_WSUS_CheckBox.Checked == true) // Default 3: MS, WSUS. 1: MS. 2: local WSUS
            {
                Update_Source = 2;
                DataSet_Text += "Update Source: WSUS   ";
            }

            if (Update_Source_MS_CheckBox.Checked == true & Update_Source_WSUS_CheckBox.Checked == true) // Default 3: MS, WSUS. 1: MS. 2: local WSUS
            {
                Update_Source = 3;
                DataSet_Text += "Update Source MS Update, WSUS   ";
            }

            // Determine update type: Software, Drivers, both
            if (Update_Type_SoftWare_CheckBox.Checked == true & Update_Type_Drivers_CheckBox.Checked == false) // Default 1: software. 2: Drivers, 3: both
            {
                Update_type = 1;
                DataSet_Text += "Update Type: Software   ";
            }

            if (Update_Type_SoftWare_CheckBox.Checked == false & Update_Type_Drivers_CheckBox.Checked == true) // Default 1: software. 2: Drivers, 3: both
            {
                Update_type = 2;
                DataSet_Text += "Update Type: Drivers   ";
            }

            if (Update_Type_SoftWare_CheckBox.Checked == true & Update_Type_Drivers_CheckBox.Checked == true) // Default 1: software. 2: Drivers, 3: both
            {
                Update_type = 3;
                DataSet_Text += "Update Type: Software, Drivers   ";
            }

            // Determine oldest data to include in repors. 0=Today, 30=One Month, 32000:Forever
            if (Oldest_TrackBar.Value == 100) // Default 30: Counted in days. 0: today, 32000: forever
            {
                // For example, a bar value of 100 gives Update_Age 32000 and "Data max age:
                // Forever", which DB_Get_Data reads back as its 32000 case.
                Update_Age = 32000;
                DataSet_Text += "Data max age: Forever";
            }
            else if (Oldest_TrackBar.Value == 0)
            {
                Update_Age = Oldest_TrackBar.Value;
                DataSet_Text += "Data max age: Today";
            }
            else
            {
                Update_Age = Oldest_TrackBar.Value;
                DataSet_Text += "Data max age: " + Update_Age.ToString() + " days";
            }

            try
            {
                // Same close-before-open step as DB_Get_Data, for the shared connection.
                if (Module1.cn.State != ConnectionState.Closed) { Module1.cn.Close(); }
                Module1.cn.Open();
                SqlCommand cmd = Module1.cn.CreateCommand();
                // The statement has no WHERE clause, so it writes these three columns in every row
                // of MetaData. DB_Get_Data keeps the last row it reads, which all hold the same
                // values after this update.
                cmd.CommandText = "UPDATE [MetaData] SET [Update_Type] = @Update_Type"
                                + ", [Update_Source] = @Update_Source"
                                + ", [Update_Age] = @Update_Age";
                // AddWithValue takes the SQL type from the C# int values, and the parameters keep
                // the numbers out of the command text.
                cmd.Parameters.AddWithValue("@Update_Type", Update_type);
                cmd.Parameters.AddWithValue("@Update_Source", Update_Source);
                cmd.Parameters.AddWithValue("@Update_Age", Update_Age);
                cmd.ExecuteNonQuery();
                Module1.cn.Close();
            }
            catch (Exception ex)
            {
                // Apply_Button_Click overwrites this exception text with its own error message
                // right after Save_Data returns false.
                Status_Label.Text = "SQL Error: " + ex.Message;
                DB_Get_Data_Error = false;
            }

            return DB_Get_Data_Error;
        }

        /// <summary>
        /// Both source handlers restore MS, whichever box was cleared last. With WSUS already off,
        /// unchecking MS turns MS straight back on. Setting Checked raises this handler again, and
        /// there the condition is false, so it stops after one step.
        /// </summary>
        private void Update_Source_MS_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // If both boxes are unchecked
            if (Update_Source_MS_CheckBox.Checked == false & Update_Source_WSUS_CheckBox.Checked == false)
            {
                // Dont stay with empty result
                Update_Source_MS_CheckBox.Checked = true;
            }
        }

        /// <summary>
        /// With MS already off, unchecking WSUS also ends with MS checked and WSUS unchecked, so
        /// the source never becomes 0.
        /// </summary>
        private void Update_Source_WSUS_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // If both boxes are unchecked
            if (Update_Source_MS_CheckBox.Checked == false & Update_Source_WSUS_CheckBox.Checked == false)
            {
                // Dont stay with empty result
                Update_Source_MS_CheckBox.Checked = true;
            }
        }

        /// <summary>
        /// The type pair follows the same rule, with Software as the box that is always restored,
        /// so Update_type never sums to 0 in Save_Data.
        /// </summary>
        private void Update_Type_SoftWare_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // If both boxes are unchecked
            if (Update_Type_SoftWare_CheckBox.Checked == false & Update_Type_Drivers_CheckBox.Checked == false)
            {
                // Dont stay with empty result
                Update_Type_SoftWare_CheckBox.Checked = true;
            }
        }

        /// <summary>
        /// For example, with Software off, unchecking Drivers leaves Software checked and Drivers
        /// unchecked, giving type 1.
        /// </summary>
        private void Update_Type_Drivers_CheckBox_CheckedChanged(object sender, EventArgs e)
        {
            // If both boxes are unchecked
            if (Update_Type_SoftWare_CheckBox.Checked == false & Update_Type_Drivers_CheckBox.Checked == false)
            {
                // Dont stay with empty result
                Update_Type_SoftWare_CheckBox.Checked = true;
            }
        }

        /// <summary>
        /// Uses the same wording as DB_Get_Data. For example, a value of 45 shows "Oldest data to
        /// include: 45 days ago", and 100 shows "Forever", which Save_Data stores as 32000.
        /// </summary>
        private void Oldest_TrackBar_Scroll(object sender, EventArgs e)
        {
            switch (Oldest_TrackBar.Value)
            {
                case 0:
                    {
                        Oldest_Include_Label.Text = "Oldest data to include: Today";
                        break;
                    }

                case 100:
                    {
                        Oldest_Include_Label.Text = "Oldest data to include: Forever";
                        break;
                    }

                default:
                    {
                        Oldest_Include_Label.Text = "Oldest data to include: " + Oldest_TrackBar.Value + " days ago";
                        break;
                    }
            }
        }

        /// <summary>
        /// Save_Data's own status text is replaced here. The controls are not re-read after saving;
        /// DataSet_Text was already rebuilt by Save_Data.
        /// </summary>
        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (Save_Data() == true)
            {
                Status_Label.Text = "Data save OK";
            }
            else
            {
                Status_Label.Text = "Data save Error. Not saved";
            }
        }

        /// <summary>
        /// Attached through the GroupBox3 setter; the body is empty, so entering the group does
        /// nothing.
        /// </summary>
        private void GroupBox3_Enter(object sender, EventArgs e)
        {
        }
    }
}
