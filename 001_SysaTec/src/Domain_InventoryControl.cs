/*
 * Shows Active Directory details for one named domain as rows of read-only label and text box
 * pairs inside a group box. When the control loads, its handler hides the panel and walks the
 * domains of the current forest. For the domain whose name matches case-insensitively, it emits
 * rows through DATA_Out for the name, the functional mode, three role owner DCs and a sorted list
 * of domain controllers. DATA_Out stacks each row below the previous one using the shared
 * Count_in_Group counter and grows the group box to fit. If the lookup throws, an error text
 * appears in the legend label instead.
 */
using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Management;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using static System.DirectoryServices.ActiveDirectory.Forest;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [DesignerGenerated()]
    public class Domain_InventoryControl : UserControl
    {
        private GroupBox _GroupBox_1;
        private Panel _Panel1;
        private Label _Legend_Label;
        private ImageList _ImageList1;
        private Label _Header_Label;
        private OpenFileDialog _OpenFileDialog1;
        private ToolTip _ToolTip;
        private string _The_Domain;
        /// <summary>
        /// Row index for the next DATA_Out call. It starts at 1, rises by one per row and is never
        /// reset, so all rows stack in one column.
        /// </summary>
        private int Count_in_Group;

        /// <summary>
        /// Only stores the name; the directory query waits for the Load event.
        /// </summary>
        public Domain_InventoryControl(string DomainName)
        {
            Load += Domain_Info_Form_Visible_Changed;
            The_Domain = "";
            Count_in_Group = 1;
            InitializeComponent();
            The_Domain = DomainName;
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Erforderlich für den Windows Form-Designer
        private System.ComponentModel.IContainer components;

        // Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
        // Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
        // Das Bearbeiten mit dem Code-Editor ist nicht möglich.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            GroupBox_1 = new GroupBox();
            Panel1 = new Panel();
            Legend_Label = new Label();
            ImageList1 = new ImageList(components);
            Header_Label = new Label();
            OpenFileDialog1 = new OpenFileDialog();
            ToolTip = new ToolTip(components);
            Panel1.SuspendLayout();
            SuspendLayout();
            // 
            // GroupBox_1
            // 
            GroupBox_1.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            GroupBox_1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            GroupBox_1.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, (byte)0);
            GroupBox_1.Location = new Point(12, 43);
            GroupBox_1.Name = "GroupBox_1";
            GroupBox_1.Size = new Size(358, 19);
            GroupBox_1.TabIndex = 40;
            GroupBox_1.TabStop = false;
            GroupBox_1.Text = "Domain";
            // 
            // Panel1
            // 
            Panel1.AutoScroll = true;
            Panel1.AutoSize = true;
            Panel1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Panel1.BackColor = SystemColors.Window;
            Panel1.Controls.Add(GroupBox_1);
            Panel1.Dock = DockStyle.Fill;
            Panel1.Location = new Point(0, 0);
            Panel1.Name = "Panel1";
            Panel1.Size = new Size(383, 700);
            Panel1.TabIndex = 49;
            // 
            // Legend_Label
            // 
            Legend_Label.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            Legend_Label.AutoSize = true;
            Legend_Label.BackColor = SystemColors.Control;
            Legend_Label.ForeColor = SystemColors.InfoText;
            Legend_Label.Location = new Point(-3, 674);
            Legend_Label.Name = "Legend_Label";
            Legend_Label.Size = new Size(0, 13);
            Legend_Label.TabIndex = 50;
            // 
            // ImageList1
            // 
            ImageList1.ColorDepth = ColorDepth.Depth8Bit;
            ImageList1.ImageSize = new Size(16, 16);
            ImageList1.TransparentColor = Color.Transparent;
            // 
            // Header_Label
            // 
            Header_Label.BackColor = SystemColors.GradientActiveCaption;
            Header_Label.Dock = DockStyle.Top;
            Header_Label.Font = new Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, (byte)0);
            Header_Label.Location = new Point(0, 0);
            Header_Label.Margin = new Padding(0);
            Header_Label.Name = "Header_Label";
            Header_Label.Size = new Size(383, 25);
            Header_Label.TabIndex = 47;
            Header_Label.Text = "AD Domain Information";
            Header_Label.TextAlign = ContentAlignment.MiddleCenter;
            // 
            // OpenFileDialog1
            // 
            OpenFileDialog1.FileName = "OpenFileDialog1";
            // 
            // Domain_InventoryControl
            // 
            AutoScaleDimensions = new SizeF(6.0F, 13.0F);
            AutoScaleMode = AutoScaleMode.Font;
            AutoScroll = true;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Controls.Add(Header_Label);
            Controls.Add(Legend_Label);
            Controls.Add(Panel1);
            Name = "Domain_InventoryControl";
            Size = new Size(383, 700);
            Panel1.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual GroupBox GroupBox_1
        {
            get
            {
                return _GroupBox_1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox_1 = value;
            }
        }

        internal virtual Panel Panel1
        {
            get
            {
                return _Panel1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel1 = value;
            }
        }

        internal virtual Label Legend_Label
        {
            get
            {
                return _Legend_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Legend_Label = value;
            }
        }

        internal virtual ImageList ImageList1
        {
            get
            {
                return _ImageList1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ImageList1 = value;
            }
        }

        internal virtual Label Header_Label
        {
            get
            {
                return _Header_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Header_Label = value;
            }
        }

        internal virtual OpenFileDialog OpenFileDialog1
        {
            get
            {
                return _OpenFileDialog1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OpenFileDialog1 = value;
            }
        }

        internal virtual ToolTip ToolTip
        {
            get
            {
                return _ToolTip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolTip = value;
            }
        }

        private string The_Domain
        {
            get
            {
                return _The_Domain;
            }

            set
            {
                _The_Domain = value;
            }
        }

        /// <summary>
        /// Adds one label/text box row to GroupBox and advances the row counter. Both controls are
        /// first parented to Panel1 and hidden, then moved into the group box once filled, and made
        /// visible only after that.
        /// </summary>
        public void DATA_Out(string The_Value, string Label, bool isdate, GroupBox GroupBox)
        {
            var t = new TextBox();
            Label l = new Label();
            t.Parent = Panel1;
            l.Parent = Panel1;
            // The group box grows by the text box's default height plus 18 before the row is laid
            // out, one step per call, so its height tracks the row count.
            GroupBox.Height = Conversions.ToInteger(GroupBox.Height + t.Height + 18);
            try
            {
                l.Text = Label;
                // Rows sit 24 pixels apart starting at 30: row 1 is at 1*18+1*6+6 = 30, row 2 at
                // 54, row 3 at 78.
                l.Top = Count_in_Group * 18 + Count_in_Group * 6 + 6;
                l.Anchor = AnchorStyles.Top | AnchorStyles.Left;
                l.Left = 15;
                l.Width = 110;
                l.Height = 20;
                l.Visible = false;
                var tt = t;
                tt.BackColor = Parent.BackColor;
                tt.Top = Count_in_Group * 18 + Count_in_Group * 6 + 6;
                // The text box starts 15 pixels right of the 110-wide label at left 15, so at 140.
                // With the 358-wide group box its width is 358-15-15-15-110 = 203, and the right
                // anchor keeps that margin when the box resizes.
                tt.Left = Conversions.ToInteger(15 + l.Left + l.Width);
                tt.Width = Conversions.ToInteger(GroupBox.Width - 15 - 15 - l.Left - l.Width);
                tt.Height = 18;
                tt.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
                tt.BorderStyle = BorderStyle.FixedSingle;
                tt.ReadOnly = true;
                tt.WordWrap = false;
                tt.Visible = false;
                tt.Text = "";
                if (isdate)
                {
                    // For dates, The_Value is read as a Windows file time (100 ns ticks since 1601
                    // UTC) and shown in local time. Text containing 1601 is cleared, which covers
                    // a file time of 0 when local time stays in 1601.
                    DateTime The_Date = DateTime.FromFileTimeUtc(Conversions.ToLong(The_Value));
                    The_Date = The_Date.ToLocalTime();
                    tt.AppendText(The_Date.ToString());
                    if (tt.Text.ToString().Contains("1601"))
                        tt.Text = "";
                }
                else
                {
                    tt.AppendText(The_Value);
                }

                tt = null;
            }
            catch (Exception ex)
            {
                // Any exception while filling the row is recorded and then cleared; the row is
                // still added below with whatever text it had reached.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }

            // The counter advances even when filling failed, so later rows do not land on top of
            // this one.
            Count_in_Group = Conversions.ToInteger(Count_in_Group + 1);
            GroupBox.Controls.Add(l);
            GroupBox.Controls.Add(t);

            // XOR with FontStyle.Regular, which is zero, leaves the group box style unchanged, so
            // rows inherit its bold font.
            l.Font = new Font(GroupBox.Font, GroupBox.Font.Style ^ FontStyle.Regular);
            l.Visible = true;
            t.Font = new Font(GroupBox.Font, GroupBox.Font.Style ^ FontStyle.Regular);
            t.Visible = true;
        }

        /// <summary>
        /// Load handler: it shows a wait cursor and hides Panel1 with layout suspended while rows
        /// are built, then restores the cursor, layout and panel once the forest walk finishes.
        /// </summary>
        private void Domain_Info_Form_Visible_Changed(object sender, EventArgs e)
        {
            var Site_Count = default(int);
            var DomainControllerNames = new StringCollection();
            Cursor = Cursors.WaitCursor;
            Panel1.Hide();
            Panel1.Visible = false;
            SuspendLayout();

            Header_Label.TextAlign = ContentAlignment.MiddleCenter;
            // Appends the requested name to the header, giving for example "AD Domain Information
            // (ad.local)".
            Header_Label.Text = Header_Label.Text + "  (" + The_Domain + ")";
            try
            {
                // Enumerates the forest of the current logon context. A domain outside that forest
                // yields no match, leaving the group box with only its caption.
                var enumerator = GetCurrentForest().Domains.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    var Domain_Current = (System.DirectoryServices.ActiveDirectory.Domain)enumerator.Current;
                    // Upper-casing both sides before an ordinal compare makes the match
                    // case-insensitive, so "Corp" matches "CORP".
                    if ((string.CompareOrdinal(Domain_Current.Name.ToUpper(), The_Domain.ToUpper()) == 0))
                    {
                        DATA_Out(Domain_Current.Name, "Domain Name", false, GroupBox_1);
                        // A mode string containing "unknown" is shown as "Windows 2016"; any other
                        // value is shown as its enum name.
                        if (Domain_Current.DomainMode.ToString().ToLower().Contains("unknown"))
                        {
                            DATA_Out("Windows 2016", "Domain Mode", false, GroupBox_1);
                        }
                        else
                        {
                            DATA_Out(Domain_Current.DomainMode.ToString(), "Domain Mode", false, GroupBox_1);
                        }

                        DATA_Out(Domain_Current.InfrastructureRoleOwner.Name, "Infrastructure DC", false, GroupBox_1);
                        DATA_Out(Domain_Current.PdcRoleOwner.Name, "PDC DC", false, GroupBox_1);
                        DATA_Out(Domain_Current.RidRoleOwner.Name, "RID Master", false, GroupBox_1);
                        // The name list is cleared for each matching domain, so controllers from
                        // an earlier match are not repeated.
                        DomainControllerNames.Clear();
                        var Domain_Controller_Enumerator = Domain_Current.DomainControllers.GetEnumerator();
                        while (Domain_Controller_Enumerator.MoveNext())
                        {
                            object Domain_Controller_Current = RuntimeHelpers.GetObjectValue(Domain_Controller_Enumerator.Current);
                            // Each controller's name is read through late binding on its "name"
                            // member and converted to a string.
                            DomainControllerNames.Add(Conversions.ToString(NewLateBinding.LateGet(Domain_Controller_Current, null, "name", new object[] { }, null, null, null)));
                        }

                        // ArrayList.Adapter wraps the collection, so Sort orders
                        // DomainControllerNames itself in place, alphabetically.
                        ArrayList.Adapter(DomainControllerNames).Sort();
                        Site_Count = 0;
                        var Controller_Name_Enumerator = DomainControllerNames.GetEnumerator();
                        while (Controller_Name_Enumerator.MoveNext())
                        {
                            string Domain_Controller_Name_Current = Controller_Name_Enumerator.Current;
                            // Only the first controller gets the "Domain controlers" caption and
                            // the rest get empty labels, so the names read as one list. For
                            // example, with DC1, DC2 and DC3, only DC1 is captioned.
                            if (Site_Count == 0)
                            {
                                DATA_Out(Domain_Controller_Name_Current, "Domain controlers", false, GroupBox_1);
                            }
                            else
                            {
                                DATA_Out(Domain_Controller_Name_Current, "", false, GroupBox_1);
                            }

                            Site_Count = Conversions.ToInteger(Site_Count + 1);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // On failure the handler returns early. The cursor is reset and the legend label
                // shows the error text together with the deploy domain from the main form's
                // preferences, while Panel1 stays hidden so only the legend is visible.
                ProjectData.SetProjectError(ex);
                Cursor = Cursors.Default;
                Legend_Label.Text = "\r\n\r\nUnable to get domain information\r\n\r\n" + Information.Err().Description + "\r\n\r\nCheck network connections\r\n\r\nYou must have domain admin rights in " + SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain + "\"";
                Legend_Label.Visible = true;
                ProjectData.ClearProjectError();
                return;
            }

            // Layout resumes before the panel is shown, so the accumulated row positions and group
            // box height apply together.
            Cursor = Cursors.Default;
            ResumeLayout();
            Panel1.Show();
            Panel1.Visible = true;
            BringToFront();
        }
    }
}
