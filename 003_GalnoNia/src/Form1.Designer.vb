<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Blink_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Minimize_Button = New System.Windows.Forms.Button()
        Me.Scan_Button = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ReadAgain_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Exit_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "SOLMEREN-Deploy"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusToolStripMenuItem, Me.ScanForUpdatesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 70)
        '
        'StatusToolStripMenuItem
        '
        Me.StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
        Me.StatusToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.StatusToolStripMenuItem.Text = "Status"
        '
        'ScanForUpdatesToolStripMenuItem
        '
        Me.ScanForUpdatesToolStripMenuItem.Name = "ScanForUpdatesToolStripMenuItem"
        Me.ScanForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ScanForUpdatesToolStripMenuItem.Text = "Scan for updates"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Blink_Timer
        '
        Me.Blink_Timer.Interval = 500
        '
        'Minimize_Button
        '
        Me.Minimize_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Minimize_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Minimize_Button.Location = New System.Drawing.Point(158, 509)
        Me.Minimize_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Minimize_Button.Name = "Minimize_Button"
        Me.Minimize_Button.Size = New System.Drawing.Size(130, 29)
        Me.Minimize_Button.TabIndex = 1
        Me.Minimize_Button.Text = "Hide"
        Me.Minimize_Button.UseVisualStyleBackColor = True
        '
        'Scan_Button
        '
        Me.Scan_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Scan_Button.Location = New System.Drawing.Point(10, 509)
        Me.Scan_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Scan_Button.Name = "Scan_Button"
        Me.Scan_Button.Size = New System.Drawing.Size(140, 29)
        Me.Scan_Button.TabIndex = 2
        Me.Scan_Button.Text = "Scan . . ."
        Me.Scan_Button.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Lucida Console", 8.25!)
        Me.RichTextBox1.Location = New System.Drawing.Point(13, 40)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(413, 463)
        Me.RichTextBox1.TabIndex = 4
        Me.RichTextBox1.Text = ""
        Me.RichTextBox1.WordWrap = False
        '
        'ReadAgain_Timer
        '
        Me.ReadAgain_Timer.Interval = 1000
        '
        'Exit_Button
        '
        Me.Exit_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Exit_Button.Location = New System.Drawing.Point(294, 509)
        Me.Exit_Button.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Exit_Button.Name = "Exit_Button"
        Me.Exit_Button.Size = New System.Drawing.Size(130, 29)
        Me.Exit_Button.TabIndex = 5
        Me.Exit_Button.Text = "Exit"
        Me.Exit_Button.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-25, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(489, 32)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "  Activity Log  "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.Exit_Button
        Me.ClientSize = New System.Drawing.Size(442, 548)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Exit_Button)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Scan_Button)
        Me.Controls.Add(Me.Minimize_Button)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MinimumSize = New System.Drawing.Size(458, 587)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Text = "SOLMEREN-Deploy"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents StatusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Blink_Timer As Timer
    Friend WithEvents ScanForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Minimize_Button As Button
    Friend WithEvents Scan_Button As Button
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ReadAgain_Timer As Timer
    Friend WithEvents Exit_Button As Button
    Friend WithEvents Label2 As Label
End Class
