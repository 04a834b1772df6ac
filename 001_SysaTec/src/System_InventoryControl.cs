/*
 * Shows one system's inventory by reading the files the agent wrote to the status share. The
 * constructor stores the system name, sets the header from Baseboard.Html and calls Show_View.
 * Show_View is also called by each category button, whose click saves the choice in the user
 * settings. Hardware categories run each existing page through Add_Page, which uses the three
 * regexes and Plain to turn HTML headings and table rows into list rows. Software fills six
 * columns from the INI's key=value lines instead.
 */
using System;
using System.Drawing;
using System.IO;
using System.Net;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    /// <summary>
    /// Inventory view of one system, as the inventory agent leaves it on the share: one button per
    /// category, showing the rows of that category's hardware pages under
    /// Status\&lt;system&gt;\Inventory\HardWare, or the program list of
    /// Status\&lt;system&gt;\Inventory\SoftWare\SW_Inventory.Ini. The button last chosen is kept in
    /// User_Settings.Systems_Inventory_Button, which the next view opens with.
    /// </summary>
    [DesignerGenerated()]
    public class System_InventoryControl : UserControl
    {
        /// <summary>
        /// Members take the default values, in the order of Class_Inventory.Button_Types, whose
        /// values are cast to this type.
        /// </summary>
        public enum Button_Types
        {
            /// <summary>
            /// Each value's number indexes Pages, so the order here must match the rows of Pages;
            /// Software is 0 and has an empty row.
            /// </summary>
            Software,
            Computer,
            Processor,
            Memory,
            Storage,
            Battery,
            BIOS,
            Display,
            Enclosure,
            Keyboard,
            Modem,
            MotherBoard,
            Network,
            OnboardDevices,
            Ports,
            SoundCard
        }

        // The agent's page names per category, shown one after another (as Inventory_HW_Form
        // joins them); Software reads the INI instead.
        private static readonly string[][] Pages = {
            new string[0],
            new[] { "SystemInformation" },
            new[] { "Processor" },
            new[] { "PhysicalMemoryConfigurations", "PhysicalMemory", "MemoryDevices", "CacheMemory" },
            new[] { "DiskDrive" },
            new[] { "Battery" },
            new[] { "BIOS" },
            new[] { "DesktopMonitor", "VideoController", "VideoResolutions" },
            new[] { "SystemEnclosure" },
            new[] { "Keyboard" },
            new[] { "Modem" },
            new[] { "Baseboard" },
            new[] { "NetworkAdapterConfiguration" },
            new[] { "OnboardDevices" },
            new[] { "ParallelPort", "SerialPort", "SerialPortConfigurations", "PortConnector" },
            new[] { "SoundCard" } };

        /// <summary>
        /// Group 1 matches a heading, group 2 a table row, and neither matches a table end.
        /// Singleline lets a row span lines, and the lazy match stops each at its first closing
        /// tag.
        /// </summary>
        private static readonly Regex Page_Parts = new Regex(@"<h2>(.*?)</h2>|<tr>(.*?)</tr>|</table>", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        /// <summary>
        /// Only td cells count, so a row made only of th cells gives an empty row.
        /// </summary>
        private static readonly Regex Cells = new Regex(@"<td[^>]*>(.*?)</td>", RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex Tags = new Regex("<[^>]*>");

        internal Label Header_Label;
        internal FlowLayoutPanel Button_Panel;
        internal ListView Info_ListView;
        private string The_Client = "";
        /// <summary>
        /// Set by Show_View and read back by the click handler when it saves the choice.
        /// </summary>
        private Button_Types The_View;

        public System_InventoryControl()
        {
            InitializeComponent();
        }

        public System_InventoryControl(string SystemName, Button_Types Button) : this()
        {
            The_Client = SystemName;
            string baseboard = HW_Dir() + @"\Baseboard.Html";
            // The header's date comes from Baseboard.Html alone, even though other categories read
            // other pages.
            Header_Label.Text = Module1.FileOrDirExists(baseboard) ? "Hardware Information for \"" + SystemName + "\"   Updated: " + File.GetLastWriteTime(baseboard) : "No Hardware Information Available for \"" + SystemName + "\"";
            Show_View(Button);
        }

        private void InitializeComponent()
        {
            Header_Label = new Label();
            Button_Panel = new FlowLayoutPanel();
            Info_ListView = new ListView();
            SuspendLayout();
            Header_Label.BackColor = SystemColors.GradientActiveCaption;
            Header_Label.Dock = DockStyle.Top;
            Header_Label.Height = 25;
            Header_Label.Name = "Header_Label";
            Header_Label.TextAlign = ContentAlignment.MiddleCenter;
            Button_Panel.AutoSize = true;
            Button_Panel.Dock = DockStyle.Top;
            Button_Panel.Name = "Button_Panel";
            foreach (Button_Types type in Enum.GetValues(typeof(Button_Types)))
            {
                var button = new Button { Name = type + "_Button", Text = type.ToString(), Tag = type, Width = 100 };
                button.Click += View_Button_Click;
                Button_Panel.Controls.Add(button);
            }
            Info_ListView.Dock = DockStyle.Fill;
            Info_ListView.FullRowSelect = true;
            Info_ListView.Name = "Info_ListView";
            Info_ListView.View = View.Details;
            Controls.Add(Info_ListView);
            Controls.Add(Button_Panel);
            Controls.Add(Header_Label);
            Name = "System_InventoryControl";
            Size = new Size(800, 500);
            ResumeLayout(false);
            PerformLayout();
        }

        private string HW_Dir()
        {
            // With the parameterless constructor The_Client stays "", so the path has no system
            // folder.
            return Module1.Deploy_Status_Dir_Gbl + @"\" + The_Client + @"\Inventory\HardWare";
        }

        private void View_Button_Click(object sender, EventArgs e)
        {
            // Tag holds the enum value that InitializeComponent gave each button.
            Show_View((Button_Types)((Button)sender).Tag);
            // The next inventory view opens on this category.
            Module1.User_Settings.Systems_Inventory_Button = (int)The_View;
            Module1.User_Settings.Changes = true;
        }

        /// <summary>
        /// Fills the list with the chosen category. Pages that are missing are left out; with none,
        /// the list says so.
        /// </summary>
        public void Show_View(Button_Types View)
        {
            The_View = View;
            Info_ListView.BeginUpdate();
            Info_ListView.Items.Clear();
            // Columns are rebuilt each time because Software uses six columns and hardware uses
            // two.
            Info_ListView.Columns.Clear();
            if (View == Button_Types.Software)
            {
                Show_Software();
            }
            else
            {
                Info_ListView.Columns.Add("Property", 250);
                Info_ListView.Columns.Add("Value", 500);
                // A Button_Types member with no matching Pages row makes this index throw.
                foreach (string page in Pages[(int)View])
                {
                    string file = HW_Dir() + @"\" + page + ".Html";
                    if (Module1.FileOrDirExists(file))
                    {
                        Add_Page(File.ReadAllText(file));
                    }
                }
            }
            // Reached on both paths, including a missing INI, because Show_Software then adds no
            // rows.
            if (Info_ListView.Items.Count == 0)
            {
                Info_ListView.Items.Add("No Data Available");
            }
            Info_ListView.EndUpdate();
        }

        private void Add_Page(string html)
        {
            foreach (Match part in Page_Parts.Matches(html))
            {
                if (part.Groups[1].Success)
                {
                    // A heading row is bold and has no Value sub-item.
                    var title = Info_ListView.Items.Add(Plain(part.Groups[1].Value));
                    title.Font = new Font(Info_ListView.Font, FontStyle.Bold);
                }
                else if (part.Groups[2].Success)
                {
                    var cells = Cells.Matches(part.Groups[2].Value);
                    // The first cell becomes Property and the second Value; any further cells are
                    // dropped. For example, "<tr><td><b>Speed</b></td><td>2 &lt; 3</td></tr>"
                    // gives "Speed" and "2 < 3".
                    var item = Info_ListView.Items.Add(cells.Count > 0 ? Plain(cells[0].Groups[1].Value) : "");
                    item.SubItems.Add(cells.Count > 1 ? Plain(cells[1].Groups[1].Value) : "");
                }
                else
                {
                    // Each table end adds a blank row, so consecutive tables and pages appear as
                    // separate blocks.
                    Info_ListView.Items.Add("");
                }
            }
        }

        private static string Plain(string html)
        {
            // Tags are removed before decoding so that an encoded "&lt;x&gt;" stays as text
            // instead of being stripped as a tag.
            return WebUtility.HtmlDecode(Tags.Replace(html, "")).Trim();
        }

        /// <summary>
        /// One row per program section of SW_Inventory.Ini, then the updates (sections U_n).
        /// </summary>
        private void Show_Software()
        {
            // The column titles double as the INI key names matched below.
            foreach (string column in new[] { "DisplayName", "DisplayVersion", "Publisher", "InstallDate", "InstallLocation", "ParentName" })
            {
                Info_ListView.Columns.Add(column, 150);
            }
            string ini = Module1.Deploy_Status_Dir_Gbl + @"\" + The_Client + @"\Inventory\SoftWare\SW_Inventory.Ini";
            if (!Module1.FileOrDirExists(ini))
            {
                return;
            }
            ListViewItem item = null;
            foreach (string line in File.ReadAllLines(ini))
            {
                // Every "[" line starts a row padded to the column count, so the index written
                // below always exists.
                if (line.StartsWith("["))
                {
                    item = Info_ListView.Items.Add("");
                    for (int i = 1; i < Info_ListView.Columns.Count; i++)
                    {
                        item.SubItems.Add("");
                    }
                }
                else if (item != null && line.IndexOf('=') > 0)
                {
                    string key = line.Substring(0, line.IndexOf('='));
                    for (int i = 0; i < Info_ListView.Columns.Count; i++)
                    {
                        // Keys match column titles case-insensitively. Unknown keys are dropped,
                        // and a repeated key overwrites the earlier value.
                        if (string.Equals(Info_ListView.Columns[i].Text, key, StringComparison.OrdinalIgnoreCase))
                        {
                            // The value is everything after the first '=', so
                            // "DisplayVersion=1.2=3" stores "1.2=3".
                            item.SubItems[i].Text = line.Substring(key.Length + 1);
                        }
                    }
                }
            }
        }
    }
}
