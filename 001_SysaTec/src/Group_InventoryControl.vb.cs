/*
 * Shows read-only details of one Active Directory group as a column of label and text box rows
 * inside a scrolling panel. The constructor only stores the group path. When the control loads, it
 * binds a DirectoryEntry to that path and calls DATA_Out once per value, appending a row to
 * GroupBox_1. Every DATA_Out call reads and advances the shared Count_in_Group, so rows stack in
 * call order and the group box grows with each one. Parent groups come from the memberOf
 * attribute, sorted, one per row.
 */
namespace SysaTec
{
    using System;
    using System.Collections;
    using System.Collections.Specialized;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.DirectoryServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.Drawing;
    using System.Timers;

    [DesignerGenerated()]
    public class Group_InventoryControl : UserControl
    {

        // UserControl overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block guarantees the base UserControl is disposed even when disposing
            // the component container throws.
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer

        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            GroupBox_1 = new System.Windows.Forms.GroupBox();
            Panel1 = new System.Windows.Forms.Panel();
            Legend_Label = new System.Windows.Forms.Label();
            ImageList1 = new System.Windows.Forms.ImageList(components);
            Header_Label = new System.Windows.Forms.Label();
            OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            ToolTip = new ToolTip(components);
            Panel1.SuspendLayout();
            SuspendLayout();
            // 
            // GroupBox_1
            // 
            GroupBox_1.Anchor = (AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            GroupBox_1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            GroupBox_1.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, Conversions.ToByte("0"));
            GroupBox_1.Location = new System.Drawing.Point(12, 43);
            GroupBox_1.Name = "GroupBox_1";
            GroupBox_1.Size = new System.Drawing.Size(358, 19);
            GroupBox_1.TabIndex = 40;
            GroupBox_1.TabStop = false;
            GroupBox_1.Text = "AD Group";
            // 
            // Panel1
            // 
            Panel1.AutoScroll = true;
            Panel1.AutoSize = true;
            Panel1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Panel1.BackColor = System.Drawing.SystemColors.Window;
            Panel1.Controls.Add(GroupBox_1);
            Panel1.Dock = DockStyle.Fill;
            Panel1.Location = new System.Drawing.Point(0, 0);
            Panel1.Name = "Panel1";
            Panel1.Size = new System.Drawing.Size(383, 700);
            Panel1.TabIndex = 49;
            // 
            // Legend_Label
            // 
            Legend_Label.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Legend_Label.AutoSize = true;
            Legend_Label.BackColor = System.Drawing.SystemColors.Control;
            Legend_Label.ForeColor = System.Drawing.SystemColors.InfoText;
            Legend_Label.Location = new System.Drawing.Point(-3, 674);
            Legend_Label.Name = "Legend_Label";
            Legend_Label.Size = new System.Drawing.Size(0, 13);
            Legend_Label.TabIndex = 50;
            // 
            // ImageList1
            // 
            ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
            ImageList1.ImageSize = new System.Drawing.Size(16, 16);
            ImageList1.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // Header_Label
            // 
            Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
            Header_Label.Dock = DockStyle.Top;
            Header_Label.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, Conversions.ToByte("0"));
            Header_Label.Location = new System.Drawing.Point(0, 0);
            Header_Label.Margin = new System.Windows.Forms.Padding(0);
            Header_Label.Name = "Header_Label";
            Header_Label.Size = new System.Drawing.Size(383, 25);
            Header_Label.TabIndex = 47;
            Header_Label.Text = "AD Group Information";
            Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // OpenFileDialog1
            // 
            OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // Group_InventoryControl
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            AutoScroll = true;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Controls.Add(Header_Label);
            Controls.Add(Legend_Label);
            Controls.Add(Panel1);
            Name = "Group_InventoryControl";
            Size = new System.Drawing.Size(383, 700);
            Panel1.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();

        }

        internal virtual System.Windows.Forms.GroupBox GroupBox_1
        {
            get
            {
                return _GroupBox_1;
            }

            // Synchronized locks this instance for the duration of the setter, as for the other
            // control setters here.
            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox_1 = value;
            }
        }

        private System.Windows.Forms.GroupBox _GroupBox_1;
        internal virtual System.Windows.Forms.Panel Panel1
        {
            get
            {
                return _Panel1;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel1 = value;
            }
        }

        private System.Windows.Forms.Panel _Panel1;
        internal virtual System.Windows.Forms.Label Legend_Label
        {
            get
            {
                return _Legend_Label;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Legend_Label = value;
            }
        }

        private System.Windows.Forms.Label _Legend_Label;
        internal virtual System.Windows.Forms.ImageList ImageList1
        {
            get
            {
                return _ImageList1;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ImageList1 = value;
            }
        }

        private System.Windows.Forms.ImageList _ImageList1;
        internal virtual System.Windows.Forms.Label Header_Label
        {
            get
            {
                return _Header_Label;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Header_Label = value;
            }
        }

        private System.Windows.Forms.Label _Header_Label;
        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1
        {
            get
            {
                return _OpenFileDialog1;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OpenFileDialog1 = value;
            }
        }

        private System.Windows.Forms.OpenFileDialog _OpenFileDialog1;
        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            [System.Runtime.CompilerServices.MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private ToolTip _ToolTip;

        private string _The_Group;
        /// <summary>
        /// Holds the path later passed to the DirectoryEntry constructor, so it must be a path
        /// DirectoryEntry accepts.
        /// </summary>
        private string The_Group
        {
            get
            {
                return _The_Group;
            }

            set
            {
                _The_Group = value;
            }
        }

        private int Count_in_Group;
        /// <summary>
        /// Count_in_Group starts at 1, so the first row DATA_Out places sits below the group box
        /// caption.
        /// </summary>
        public Group_InventoryControl(string GroupName)
        {
            // Attached before InitializeComponent; all directory reads happen in this Load
            // handler, not in the constructor.
            Load += Domain_Info_Form_Visible_Changed;
            The_Group = "";
            Count_in_Group = 1;

            // This call is required by the designer.
            InitializeComponent();

            // Add any initialization after the InitializeComponent() call.                 
            The_Group = GroupName;
        }

        /// <summary>
        /// Inserts large text block ReadOnly TextBox
        /// </summary>
        public void DATA_Out(string The_Value, string Label, bool isdate, GroupBox GroupBox)
        {
            // Both controls are parented to Panel1 first, then moved into the group box once
            // filled in; they stay hidden until then.
            var the_textBox = new TextBox();
            var the_label = new Label();
            the_textBox.Parent = Panel1;
            the_label.Parent = Panel1;
            // The box grows by the text box's default height plus 18 before the Height = 18
            // assignment below, so each row adds that much room.
            GroupBox.Height = GroupBox.Height + the_textBox.Height + 18;
            // Any exception in this block is swallowed, so the row is still added, keeping
            // whatever properties were set before the failure.
            try
            {
                {
                    var withBlock = the_label;
                    withBlock.Text = Label;
                    // Top is 24 × Count_in_Group + 6, so row 1 sits at 30, row 2 at 54 and row 3
                    // at 78, spaced 24 apart.
                    withBlock.Top = Count_in_Group * 18 + Count_in_Group * 6 + 6;
                    withBlock.Anchor = AnchorStyles.Top | AnchorStyles.Left;
                }

                the_label.Left = 15;
                the_label.Width = 90;
                the_label.Height = 18;
                the_label.Visible = false;
                {
                    var withBlock1 = the_textBox;
                    // Parent here is this control's own parent, not the text box's, so the box
                    // matches the background around this control.
                    withBlock1.BackColor = Parent.BackColor;
                    withBlock1.Top = Count_in_Group * 18 + Count_in_Group * 6 + 6;
                    // With the label at Left 15 and Width 90, the text box starts at 15 + 15 + 90
                    // = 120.
                    withBlock1.Left = 15 + the_label.Left + the_label.Width;
                    // Width is GroupBox.Width minus 135; for the designed width of 358 that gives
                    // 223, and the right anchor then tracks later resizes.
                    withBlock1.Width = GroupBox.Width - 15 - 15 - the_label.Left - the_label.Width;
                    withBlock1.Height = 18;
                    withBlock1.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
                    withBlock1.BorderStyle = BorderStyle.FixedSingle;
                    withBlock1.ReadOnly = true;
                    withBlock1.WordWrap = false;
                    withBlock1.Visible = false;
                    withBlock1.Text = "";
                    // Date values arrive as a FileTime number string; text that will not convert
                    // throws and leaves the box empty.
                    if (isdate)
                    {
                        withBlock1.AppendText(System.DateTime.FromFileTimeUtc(Conversions.ToLong(The_Value)).ToLocalTime().ToString());
                        // A FileTime of 0 converts to a date in 1601, so an unset value shows as
                        // blank; any formatted date containing "1601" is cleared as well.
                        if (withBlock1.Text.ToString().Contains("1601"))
                        {
                            withBlock1.Text = "";
                        }
                    }
                    else
                    {
                        withBlock1.AppendText(The_Value);
                    }
                }
            }
            catch (Exception ex)
            {
                // Records and immediately clears the VB error state, so a failed row produces no
                // message.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // Advanced outside the try, so the next row moves down even when this one failed.
            Count_in_Group += 1;
            // Adding to the group box moves both controls out of Panel1, so they are positioned
            // relative to the group box.
            GroupBox.Controls.Add(the_label);
            GroupBox.Controls.Add(the_textBox);
            // XOR with FontStyle.Regular, which is zero, leaves the style unchanged, so rows take
            // the group box's bold font.
            the_label.Font = new Font(GroupBox.Font, GroupBox.Font.Style ^ FontStyle.Regular);
            the_label.Visible = true;
            the_textBox.Font = new Font(GroupBox.Font, GroupBox.Font.Style ^ FontStyle.Regular);
            the_textBox.Visible = true;
        }

        private void Domain_Info_Form_Visible_Changed(object sender, EventArgs e)
        {
            var stringCollection = new StringCollection();
            // The panel is hidden and layout suspended while rows are added, so the rows are not
            // drawn one by one.
            Cursor = Cursors.WaitCursor;
            Panel1.Hide();
            Panel1.Visible = false;
            SuspendLayout();
            Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // Appends the raw group path in brackets to the designer header text.
            Header_Label.Text = Header_Label.Text + "  (" + The_Group + ")";
            try
            {

                // Get the group's directory entry
                var myEntry = new DirectoryEntry(The_Group);
                // Rows appear in the order of these calls: name, group type, description, mail,
                // info, managed by, then parent groups.
                DATA_Out(Conversions.ToString(myEntry.Properties["name"].Value), "Name", false, GroupBox_1);
                // Only these six GroupType values get a Group Type row; any other value adds none.
                switch (Conversions.ToInteger(myEntry.Properties["GroupType"].Value))
                {
                    case -2147483646:
                        {
                            DATA_Out("Domain Global Security Group", "Group Type", false, GroupBox_1);
                            break;
                        }

                    case -2147483644:
                        {
                            DATA_Out("Domain local Security Group", "Group Type", false, GroupBox_1);
                            break;
                        }

                    case -2147483640:
                        {
                            DATA_Out("Universal Security Group", "Group Type", false, GroupBox_1);
                            break;
                        }

                    case 2:
                        {
                            DATA_Out("Domain Global Distribution Group", "Group Type", false, GroupBox_1);
                            break;
                        }

                    case 4:
                        {
                            DATA_Out("Domain local Distribution Group", "Group Type", false, GroupBox_1);
                            break;
                        }

                    case 8:
                        {
                            DATA_Out("Universal Distribution Group", "Group Type", false, GroupBox_1);
                            break;
                        }
                }

                // Populate all of the group information gathered from AD
                DATA_Out(Conversions.ToString(myEntry.Properties["description"].Value), "Description", false, GroupBox_1);
                DATA_Out(Conversions.ToString(myEntry.Properties["mail"].Value), "E-Mail", false, GroupBox_1);
                DATA_Out(Conversions.ToString(myEntry.Properties["info"].Value), "Info", false, GroupBox_1);
                DATA_Out(Conversions.ToString(myEntry.Properties["managedby"].Value), "Managed by", false, GroupBox_1);
                stringCollection.Clear();
                // Each value of the memberOf attribute is a distinguished name, copied as a string
                // so the list can be sorted.
                foreach (var entry in myEntry.Properties["Memberof"])
                    stringCollection.Add(Conversions.ToString(entry));

                // Sort the groups this group is a member of
                ArrayList.Adapter(stringCollection).Sort();
                // group_count only decides which row carries the label; it is not used after the
                // loop.
                int group_count = 0;
                foreach (var member in stringCollection)
                {
                    // Binds a new DirectoryEntry to each parent group; its Name is the relative
                    // name, such as "CN=Staff", shown here as "Staff".
                    var MemberoflEntry = new DirectoryEntry("LDAP://" + member);
                    if (group_count == 0)
                    {
                        DATA_Out(MemberoflEntry.Name.Replace("CN=", ""), "Member Of", false, GroupBox_1);
                    }
                    else
                    {
                        // Later rows get an empty label, so the parent groups read as one list
                        // under a single "Member Of" caption.
                        DATA_Out(MemberoflEntry.Name.Replace("CN=", ""), "", false, GroupBox_1);
                    }

                    group_count += 1;
                }
            }
            catch (Exception ex)
            {
                // An error at any step shows a message and stops adding rows; the rows already
                // added stay.
                ProjectData.SetProjectError(ex);
                Interaction.MsgBox("None critical error loading AD Groups " + Constants.vbCrLf + ex.Message);
                ProjectData.ClearProjectError();
            }

            // Runs after the try/catch, so the cursor, layout and panel are restored whether
            // loading succeeded or failed.
            Cursor = Cursors.Default;
            ResumeLayout();
            Panel1.Show();
            Panel1.Visible = true;
            BringToFront();
        }
    }
}
