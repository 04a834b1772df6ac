Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Client_Log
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
        Me.components = New System.ComponentModel.Container
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("User Log Information", System.Windows.Forms.HorizontalAlignment.Left)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Client_Log))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.User_Log_ListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.User_Label = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.System_Label = New System.Windows.Forms.Label
        Me.System_Log_ListView = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Top_Label = New System.Windows.Forms.Label
        Me.User_FileSystemWatcher = New System.IO.FileSystemWatcher
        Me.System_FileSystemWatcher = New System.IO.FileSystemWatcher
        Me.StatusStrip.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.User_FileSystemWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.System_FileSystemWatcher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 408)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(672, 22)
        Me.StatusStrip.TabIndex = 21
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(585, 375)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 19
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.User_Log_ListView)
        Me.TabPage2.Controls.Add(Me.User_Label)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(643, 294)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "User Tasks"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'User_Log_ListView
        '
        Me.User_Log_ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.User_Log_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.User_Log_ListView.FullRowSelect = True
        ListViewGroup1.Header = "User Log Information"
        ListViewGroup1.Name = "ListViewGroup1"
        Me.User_Log_ListView.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1})
        Me.User_Log_ListView.Location = New System.Drawing.Point(6, 30)
        Me.User_Log_ListView.Name = "User_Log_ListView"
        Me.User_Log_ListView.Size = New System.Drawing.Size(629, 258)
        Me.User_Log_ListView.TabIndex = 11
        Me.User_Log_ListView.UseCompatibleStateImageBehavior = False
        Me.User_Log_ListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 625
        '
        'User_Label
        '
        Me.User_Label.AutoSize = True
        Me.User_Label.Location = New System.Drawing.Point(6, 14)
        Me.User_Label.Name = "User_Label"
        Me.User_Label.Size = New System.Drawing.Size(200, 13)
        Me.User_Label.TabIndex = 10
        Me.User_Label.Text = "Showing all User log information for client" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(651, 320)
        Me.TabControl1.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.System_Label)
        Me.TabPage1.Controls.Add(Me.System_Log_ListView)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(643, 294)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "System Tasks"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'System_Label
        '
        Me.System_Label.AutoSize = True
        Me.System_Label.Location = New System.Drawing.Point(6, 14)
        Me.System_Label.Name = "System_Label"
        Me.System_Label.Size = New System.Drawing.Size(212, 13)
        Me.System_Label.TabIndex = 8
        Me.System_Label.Text = "Showing all System log information for client"
        '
        'System_Log_ListView
        '
        Me.System_Log_ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.System_Log_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.System_Log_ListView.FullRowSelect = True
        Me.System_Log_ListView.Location = New System.Drawing.Point(8, 33)
        Me.System_Log_ListView.Name = "System_Log_ListView"
        Me.System_Log_ListView.Size = New System.Drawing.Size(629, 258)
        Me.System_Log_ListView.TabIndex = 2
        Me.System_Log_ListView.UseCompatibleStateImageBehavior = False
        Me.System_Log_ListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 625
        '
        'Top_Label
        '
        Me.Top_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Top_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Top_Label.Font = New System.Drawing.Font("Wide Latin", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Top_Label.Location = New System.Drawing.Point(9, 9)
        Me.Top_Label.Name = "Top_Label"
        Me.Top_Label.Size = New System.Drawing.Size(651, 25)
        Me.Top_Label.TabIndex = 22
        Me.Top_Label.Text = "Client Log"
        Me.Top_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'User_FileSystemWatcher
        '
        Me.User_FileSystemWatcher.EnableRaisingEvents = True
        Me.User_FileSystemWatcher.NotifyFilter = CType(System.IO.NotifyFilters.LastWrite, System.IO.NotifyFilters)
        Me.User_FileSystemWatcher.SynchronizingObject = Me
        '
        'System_FileSystemWatcher
        '
        Me.System_FileSystemWatcher.EnableRaisingEvents = True
        Me.System_FileSystemWatcher.Filter = "system.log"
        Me.System_FileSystemWatcher.NotifyFilter = CType(System.IO.NotifyFilters.LastWrite, System.IO.NotifyFilters)
        Me.System_FileSystemWatcher.SynchronizingObject = Me
        '
        'Client_Log
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(672, 430)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Top_Label)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Client_Log"
        Me.Text = "SOLMEREN-Deploy    Client Logs"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.User_FileSystemWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.System_FileSystemWatcher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents System_Label As System.Windows.Forms.Label
    Friend WithEvents System_Log_ListView As System.Windows.Forms.ListView
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Top_Label As System.Windows.Forms.Label
    Friend WithEvents User_Label As System.Windows.Forms.Label
    Friend WithEvents User_Log_ListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents User_FileSystemWatcher As System.IO.FileSystemWatcher
    Friend WithEvents System_FileSystemWatcher As System.IO.FileSystemWatcher

End Class
End Namespace
