using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace SysaTec
{
    [DesignerGenerated()]
    public class DP_Control : UserControl
    {

    public DP_Control()
{
Load += Control_Load; ;
// The_Ini must be set before Load_Data below, since Data_Exist and Get_Ini read from that path.
The_Ini = Module1.System_Ini;
SQL_Tested = false;
InitializeComponent();
// Runs after InitializeComponent because it writes to DP_TextBox, which stays null until the
// designer code creates it.
Load_Data();
Status_Label.Text = "";
}

//DP_Control overrides dispose to clean up the component list.
[DebuggerNonUserCode()]
protected override void Dispose(bool disposing)
{
try
{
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

//Required by the Windows Form Designer

private System.ComponentModel.IContainer components;
//NOTE: The following procedure is required by the Windows Form Designer
//It can be modified using the Windows Form Designer.  
//Do not modify it using the code editor.
[DebuggerStepThrough()]
private void InitializeComponent()
{
Status_Label = new Label();
Apply_Button = new Button();
Label1 = new Label();
DP_TextBox = new TextBox();
Label2 = new Label();
LinkLabel1 = new LinkLabel();
GroupBox1 = new GroupBox();
PictureBox1 = new PictureBox();
GroupBox1.SuspendLayout();
((System.ComponentModel.ISupportInitialize)PictureBox1).BeginInit();
SuspendLayout();
// 
// Status_Label
// 
Status_Label.AutoSize = true;
Status_Label.Location = new Point(16, 715);
Status_Label.Margin = new Padding(4, 0, 4, 0);
Status_Label.Name = "Status_Label";
Status_Label.Size = new Size(127, 20);
Status_Label.TabIndex = 134;
Status_Label.Text = "STATUS LABEL";
// 
// Apply_Button
// 
Apply_Button.Location = new Point(710, 708);
Apply_Button.Margin = new Padding(4, 5, 4, 5);
Apply_Button.Name = "Apply_Button";
Apply_Button.Size = new Size(112, 35);
Apply_Button.TabIndex = 24;
Apply_Button.Text = "Apply";
Apply_Button.UseVisualStyleBackColor = true;
// 
// Label1
// 
Label1.AutoSize = true;
Label1.Location = new Point(32, 55);
Label1.Name = "Label1";
Label1.Size = new Size(742, 80);
Label1.TabIndex = 135;
Label1.Text = "To improve the efficiency of providing software updates to your remote SOLMEREN-Deploy user computers even when they are offline, it is important that a Windows Server 2012 or later contiues to run on the Internet with the Distribution Point software hosted. Microsofts Background Intellgent Transfer System (BITS) will cache the updates so that subsequent downloads will be available.\r\nPlease ensure that the remote servers are correctly configured. Use a utility such as https://unboundtest.com/\r\n\r\n";
// 
// DP_TextBox
// 
DP_TextBox.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Left);
DP_TextBox.Location = new Point(294, 655);
DP_TextBox.Name = "DP_TextBox";
DP_TextBox.Size = new Size(410, 26);
DP_TextBox.TabIndex = 137;
// 
// Label2
// 
Label2.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Left);
Label2.AutoSize = true;
Label2.Location = new Point(16, 625);
Label2.Margin = new Padding(4, 0, 4, 0);
Label2.Name = "Label2";
Label2.Size = new Size(270, 60);
Label2.TabIndex = 138;
Label2.Text = "Address to Internet Distribution Point\r\nie. https://solmeren-dp.mydomain.com\r\nLeave blank if no distribution point";
// 
// LinkLabel1
// 
LinkLabel1.ActiveLinkColor = Color.DodgerBlue;
LinkLabel1.AutoSize = true;
LinkLabel1.Location = new Point(32, 135);
LinkLabel1.Name = "LinkLabel1";
LinkLabel1.Size = new Size(301, 20);
LinkLabel1.TabIndex = 139;
LinkLabel1.TabStop = true;
LinkLabel1.Text = "Click, for more information about SOLMEREN-DP";
// 
// GroupBox1
// 
GroupBox1.Controls.Add(PictureBox1);
GroupBox1.Controls.Add(Label1);
GroupBox1.Controls.Add(DP_TextBox);
GroupBox1.Controls.Add(Label2);
GroupBox1.Controls.Add(LinkLabel1);
GroupBox1.Location = new Point(0, 0);
GroupBox1.Name = "GroupBox1";
GroupBox1.Size = new Size(825, 700);
GroupBox1.TabIndex = 140;
GroupBox1.TabStop = false;
GroupBox1.Text = "Connect with Remote Computers";
// 
// PictureBox1
// 
PictureBox1.Image = My.Resources.Resources.DP;
PictureBox1.Location = new Point(6, 171);
PictureBox1.Name = "PictureBox1";
PictureBox1.Size = new Size(808, 418);
PictureBox1.SizeMode = PictureBoxSizeMode.Zoom;
PictureBox1.TabIndex = 140;
PictureBox1.TabStop = false;
// 
// DP_Control
// 
AutoScaleDimensions = new SizeF(9.0f, 20.0f);
AutoScaleMode = AutoScaleMode.Font;
BackColor = SystemColors.Window;
Controls.Add(GroupBox1);
Controls.Add(Apply_Button);
Controls.Add(Status_Label);
Location = new Point(30, 30);
Margin = new Padding(4, 5, 4, 5);
Name = "DP_Control";
Size = new Size(843, 832);
GroupBox1.ResumeLayout(false);
GroupBox1.PerformLayout();
((System.ComponentModel.ISupportInitialize)PictureBox1).EndInit();
ResumeLayout(false);
PerformLayout();
}

private Button _Apply_Button;
private TextBox _DP_TextBox;
private LinkLabel _LinkLabel1;
private PictureBox _PictureBox1;

internal virtual Label Status_Label { get; set; }
/// <summary>
/// The setter unhooks Apply_Button_Click from the old button and hooks it to the new one, so
/// swapping the control keeps one handler attached; the other wrapped controls below follow the
/// same pattern.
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
        if (_Apply_Button != null)
        {
            _Apply_Button.Click -= value_Click;
        }

        _Apply_Button = value;
        if (_Apply_Button != null)
        {
            _Apply_Button.Click += value_Click;
        }
    }
}

internal virtual Label Label1 { get; set; }
internal virtual TextBox DP_TextBox
{
    get
    {
        return _DP_TextBox;
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    set
    {
        EventHandler value_TextChanged = DP_TextBox_TextChanged;
        if (_DP_TextBox != null)
        {
            _DP_TextBox.TextChanged -= value_TextChanged;
        }

        _DP_TextBox = value;
        if (_DP_TextBox != null)
        {
            _DP_TextBox.TextChanged += value_TextChanged;
        }
    }
}

internal virtual Label Label2 { get; set; }
internal virtual LinkLabel LinkLabel1
{
    get
    {
        return _LinkLabel1;
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    set
    {
        LinkLabelLinkClickedEventHandler value_LinkClicked = LinkLabel1_LinkClicked;
        if (_LinkLabel1 != null)
        {
            _LinkLabel1.LinkClicked -= value_LinkClicked;
        }

        _LinkLabel1 = value;
        if (_LinkLabel1 != null)
        {
            _LinkLabel1.LinkClicked += value_LinkClicked;
        }
    }
}

internal virtual GroupBox GroupBox1 { get; set; }
internal virtual PictureBox PictureBox1
{
    get
    {
        return _PictureBox1;
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    set
    {
        EventHandler value_Click = PictureBox1_Click;
        if (_PictureBox1 != null)
        {
            _PictureBox1.Click -= value_Click;
        }

        _PictureBox1 = value;
        if (_PictureBox1 != null)
        {
            _PictureBox1.Click += value_Click;
        }
    }
}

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
/// <summary>
/// Reloads from the INI each time the control's Load event fires, in addition to the load done in
/// the constructor.
/// </summary>
private void Control_Load(object sender, EventArgs e)
{
Load_Data();
}

public bool Load_Data()
{
bool Load_Data_ret = default;
bool ret = true;

if (Data_Exist())
{
DP_TextBox.Text = Module1.Get_Ini("Deploy-Product-Information", "SOLMEREN-DP", "", The_Ini);
SQL_Tested = true;
}
else
{
// With no stored value the box is cleared rather than left holding earlier text.
DP_TextBox.Text = "";
SQL_Tested = false;
}

Load_Data_ret = ret;
return Load_Data_ret;
}

public bool Data_Exist()
{
bool Data_Exist_ret = default;
// Reads the key with JUNK as the fallback. The key counts as present only when the result differs
// from JUNK, compared ignoring case.
Data_Exist_ret = Operators.CompareString("JUNK", Module1.Get_Ini("Deploy-Product-Information", "SOLMEREN-DP", "JUNK", The_Ini), true) != 0;
return Data_Exist_ret;
}

private bool SQL_Tested;
public bool Save_Data()
{
bool Save_Data_ret = default;
bool ret = true;

// Ensures the folder of The_Ini, which the constructor sets to Module1.System_Ini, exists before
// any write.
Directory.CreateDirectory(new FileInfo(The_Ini).DirectoryName);
Delete();

// Each write runs only if the previous one succeeded, so a failure on the system file leaves the
// user file unwritten and the method returns false.
if (ret)
ret = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SOLMEREN-DP", DP_TextBox.Text, Module1.System_Ini);
if (ret)
ret = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SOLMEREN-DP", DP_TextBox.Text, Module1.User_Ini);
Save_Data_ret = ret;
return Save_Data_ret;
}

public bool Delete()
{
bool Delete_ret = default;
bool ret = true;
// Passes null as the value for the key, system file first, and skips the user file if that write
// fails.
if (ret)
ret = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SOLMEREN-DP", null, Module1.System_Ini);
if (ret)
ret = SysaTec.Save_Data.Put_Ini("Deploy-Product-Information", "SOLMEREN-DP", null, Module1.User_Ini);
Delete_ret = ret;
return Delete_ret;
}

private void DP_TextBox_TextChanged(object sender, EventArgs e)
{
// Any edit re-enables Apply, undoing the disable done when validation fails.
Apply_Button.Enabled = true;
}

private void Cancel_Button_Click(object sender, EventArgs e)
{
if (Load_Data())
Status_Label.Text = "Data read OK";
else
Status_Label.Text = "Data read Error";
}

private void Apply_Button_Click(object sender, EventArgs e)
{
if (Operators.CompareString(DP_TextBox.Text, "", true) != 0 & !DP_TextBox.Text.ToUpper().StartsWith("https://".ToUpper()))
{
Status_Label.Text = "ERROR:  DP Address MUST be a https:// link";
// Stays disabled until the text changes again.
Apply_Button.Enabled = false;
}
else if (Save_Data())
Status_Label.Text = "Data save OK";
else
Status_Label.Text = "Data save Error. Not saved";
}

private void LinkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
{
// Marks the link as visited, then passes the fixed address to Process.Start.
LinkLabel1.LinkVisited = true;
Process.Start("https://product-site.example/dp");
}

private void PictureBox1_Click(object sender, EventArgs e)
{
}
}
}
