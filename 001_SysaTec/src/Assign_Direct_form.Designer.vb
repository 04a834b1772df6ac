Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assign_Direct_form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Assign_Direct_form))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Assign_Deny_Add_Button = New System.Windows.Forms.Button
        Me.Assign_Remove_Button = New System.Windows.Forms.Button
        Me.Assign_Allow_Add_Button = New System.Windows.Forms.Button
        Me.Exit_Button = New System.Windows.Forms.Button
        Me.Header_Label = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.System_RadioButton = New System.Windows.Forms.RadioButton
        Me.User_RadioButton = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Not_Assigned_ListView = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Task_ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Task_Context_Add = New System.Windows.Forms.ToolStripMenuItem
        Me.Task_Context_Import = New System.Windows.Forms.ToolStripMenuItem
        Me.Task_Context_Edit = New System.Windows.Forms.ToolStripMenuItem
        Me.Task_Context_Delete = New System.Windows.Forms.ToolStripMenuItem
        Me.Task_Context_Redeploy = New System.Windows.Forms.ToolStripMenuItem
        Me.Task_Context_Assign = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.Assigned_ListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.StatusStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Task_ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 390)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(575, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'Assign_Deny_Add_Button
        '
        Me.Assign_Deny_Add_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Assign_Deny_Add_Button.Image = My.Resources.Resources.Arrow_Left_Red
        Me.Assign_Deny_Add_Button.Location = New System.Drawing.Point(264, 44)
        Me.Assign_Deny_Add_Button.Name = "Assign_Deny_Add_Button"
        Me.Assign_Deny_Add_Button.Size = New System.Drawing.Size(22, 22)
        Me.Assign_Deny_Add_Button.TabIndex = 21
        Me.Assign_Deny_Add_Button.Tag = "Add Deny Assignment"
        Me.ToolTip.SetToolTip(Me.Assign_Deny_Add_Button, "Add ""Deny"" Assignment")
        Me.Assign_Deny_Add_Button.UseVisualStyleBackColor = True
        '
        'Assign_Remove_Button
        '
        Me.Assign_Remove_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Assign_Remove_Button.Enabled = False
        Me.Assign_Remove_Button.Image = My.Resources.Resources.Arrow_Right_Green
        Me.Assign_Remove_Button.Location = New System.Drawing.Point(264, 121)
        Me.Assign_Remove_Button.Margin = New System.Windows.Forms.Padding(0)
        Me.Assign_Remove_Button.Name = "Assign_Remove_Button"
        Me.Assign_Remove_Button.Size = New System.Drawing.Size(22, 22)
        Me.Assign_Remove_Button.TabIndex = 20
        Me.Assign_Remove_Button.Tag = "Remove Assignment"
        Me.ToolTip.SetToolTip(Me.Assign_Remove_Button, "Remove Selected Assignment(s)")
        Me.Assign_Remove_Button.UseVisualStyleBackColor = True
        '
        'Assign_Allow_Add_Button
        '
        Me.Assign_Allow_Add_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Assign_Allow_Add_Button.Image = My.Resources.Resources.Arrow_Left_Green
        Me.Assign_Allow_Add_Button.Location = New System.Drawing.Point(264, 16)
        Me.Assign_Allow_Add_Button.Name = "Assign_Allow_Add_Button"
        Me.Assign_Allow_Add_Button.Size = New System.Drawing.Size(22, 22)
        Me.Assign_Allow_Add_Button.TabIndex = 19
        Me.Assign_Allow_Add_Button.Tag = "Add Allow Assignment"
        Me.ToolTip.SetToolTip(Me.Assign_Allow_Add_Button, "Add ""Allow"" Assignment")
        Me.Assign_Allow_Add_Button.UseVisualStyleBackColor = True
        '
        'Exit_Button
        '
        Me.Exit_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Exit_Button.Location = New System.Drawing.Point(488, 361)
        Me.Exit_Button.Name = "Exit_Button"
        Me.Exit_Button.Size = New System.Drawing.Size(75, 23)
        Me.Exit_Button.TabIndex = 4
        Me.Exit_Button.Text = "OK"
        Me.Exit_Button.UseVisualStyleBackColor = True
        '
        'Header_Label
        '
        Me.Header_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Header_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Header_Label.Location = New System.Drawing.Point(12, 10)
        Me.Header_Label.Name = "Header_Label"
        Me.Header_Label.Size = New System.Drawing.Size(551, 32)
        Me.Header_Label.TabIndex = 17
        Me.Header_Label.Text = "Assign task to:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Object"
        Me.Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.System_RadioButton)
        Me.GroupBox2.Controls.Add(Me.User_RadioButton)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(551, 51)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "System or User Task"
        '
        'System_RadioButton
        '
        Me.System_RadioButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.System_RadioButton.AutoSize = True
        Me.System_RadioButton.Checked = True
        Me.System_RadioButton.Location = New System.Drawing.Point(167, 19)
        Me.System_RadioButton.Name = "System_RadioButton"
        Me.System_RadioButton.Size = New System.Drawing.Size(91, 17)
        Me.System_RadioButton.TabIndex = 1
        Me.System_RadioButton.TabStop = True
        Me.System_RadioButton.Text = "System Tasks"
        Me.System_RadioButton.UseVisualStyleBackColor = True
        '
        'User_RadioButton
        '
        Me.User_RadioButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.User_RadioButton.AutoSize = True
        Me.User_RadioButton.Location = New System.Drawing.Point(296, 19)
        Me.User_RadioButton.Name = "User_RadioButton"
        Me.User_RadioButton.Size = New System.Drawing.Size(79, 17)
        Me.User_RadioButton.TabIndex = 0
        Me.User_RadioButton.Text = "User Tasks"
        Me.User_RadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Assign_Deny_Add_Button)
        Me.GroupBox3.Controls.Add(Me.Assign_Remove_Button)
        Me.GroupBox3.Controls.Add(Me.Assign_Allow_Add_Button)
        Me.GroupBox3.Controls.Add(Me.Not_Assigned_ListView)
        Me.GroupBox3.Controls.Add(Me.Assigned_ListView)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 106)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(551, 249)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        '
        'Not_Assigned_ListView
        '
        Me.Not_Assigned_ListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Not_Assigned_ListView.AutoArrange = False
        Me.Not_Assigned_ListView.CheckBoxes = True
        Me.Not_Assigned_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.Not_Assigned_ListView.ContextMenuStrip = Me.Task_ContextMenu
        Me.Not_Assigned_ListView.FullRowSelect = True
        Me.Not_Assigned_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Not_Assigned_ListView.HideSelection = False
        Me.Not_Assigned_ListView.LabelWrap = False
        Me.Not_Assigned_ListView.Location = New System.Drawing.Point(290, 16)
        Me.Not_Assigned_ListView.Name = "Not_Assigned_ListView"
        Me.Not_Assigned_ListView.ShowGroups = False
        Me.Not_Assigned_ListView.Size = New System.Drawing.Size(255, 227)
        Me.Not_Assigned_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Not_Assigned_ListView.TabIndex = 4
        Me.Not_Assigned_ListView.UseCompatibleStateImageBehavior = False
        Me.Not_Assigned_ListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "All System Tasks"
        Me.ColumnHeader3.Width = 251
        '
        'Task_ContextMenu
        '
        Me.Task_ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Task_Context_Add, Me.Task_Context_Import, Me.Task_Context_Edit, Me.Task_Context_Delete, Me.Task_Context_Assign, Me.Task_Context_Redeploy, Me.ToolStripSeparator11})
        Me.Task_ContextMenu.Name = "Clients_MenuStrip"
        Me.Task_ContextMenu.Size = New System.Drawing.Size(188, 142)
        '
        'Task_Context_Add
        '
        Me.Task_Context_Add.Image = My.Resources.Resources.Add_Transparant
        Me.Task_Context_Add.Name = "Task_Context_Add"
        Me.Task_Context_Add.Size = New System.Drawing.Size(187, 22)
        Me.Task_Context_Add.Text = "Add Task . . ."
        '
        'Task_Context_Import
        '
        Me.Task_Context_Import.Image = My.Resources.Resources.Import
        Me.Task_Context_Import.Name = "Task_Context_Import"
        Me.Task_Context_Import.Size = New System.Drawing.Size(187, 22)
        Me.Task_Context_Import.Tag = "Import System Task from tasks-portal.example"
        Me.Task_Context_Import.Text = "Import Task . . ."
        Me.Task_Context_Import.Visible = False
        '
        'Task_Context_Edit
        '
        Me.Task_Context_Edit.Image = My.Resources.Resources.Tools
        Me.Task_Context_Edit.Name = "Task_Context_Edit"
        Me.Task_Context_Edit.Size = New System.Drawing.Size(187, 22)
        Me.Task_Context_Edit.Text = "Edit Task . . ."
        '
        'Task_Context_Delete
        '
        Me.Task_Context_Delete.Image = My.Resources.Resources.Delete_Transparant
        Me.Task_Context_Delete.Name = "Task_Context_Delete"
        Me.Task_Context_Delete.Size = New System.Drawing.Size(187, 22)
        Me.Task_Context_Delete.Text = "Delete Task . . ."
        '
        'Task_Context_Redeploy
        '
        Me.Task_Context_Redeploy.Image = My.Resources.Resources.Redo_Transparant
        Me.Task_Context_Redeploy.Name = "Task_Context_Redeploy"
        Me.Task_Context_Redeploy.Size = New System.Drawing.Size(187, 22)
        Me.Task_Context_Redeploy.Tag = "Redeploy task to assigned computers  . . . "
        Me.Task_Context_Redeploy.Text = "Redeploy Task . . ."
        Me.Task_Context_Redeploy.ToolTipText = "Redeploy task  to assigned computers . . ."
        '
        'Task_Context_Assign
        '
        Me.Task_Context_Assign.Image = My.Resources.Resources.Assign
        Me.Task_Context_Assign.Name = "Task_Context_Assign"
        Me.Task_Context_Assign.Size = New System.Drawing.Size(187, 22)
        Me.Task_Context_Assign.Text = "Task Assignments . . ."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(184, 6)
        '
        'Assigned_ListView
        '
        Me.Assigned_ListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Assigned_ListView.CheckBoxes = True
        Me.Assigned_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.Assigned_ListView.ContextMenuStrip = Me.Task_ContextMenu
        Me.Assigned_ListView.FullRowSelect = True
        Me.Assigned_ListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Assigned_ListView.HideSelection = False
        Me.Assigned_ListView.Location = New System.Drawing.Point(6, 16)
        Me.Assigned_ListView.Name = "Assigned_ListView"
        Me.Assigned_ListView.Size = New System.Drawing.Size(255, 227)
        Me.Assigned_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Assigned_ListView.TabIndex = 1
        Me.Assigned_ListView.UseCompatibleStateImageBehavior = False
        Me.Assigned_ListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Assigned tasks"
        Me.ColumnHeader1.Width = 165
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Assigned to"
        Me.ColumnHeader2.Width = 86
        '
        'Assign_Direct_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Exit_Button
        Me.ClientSize = New System.Drawing.Size(575, 412)
        Me.Controls.Add(Me.Header_Label)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.Exit_Button)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "Assign_Direct_form"
        Me.Text = "SOLMEREN-Deploy    Direct Assignments"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Task_ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Exit_Button As System.Windows.Forms.Button
    Friend WithEvents Header_Label As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents System_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents User_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Not_Assigned_ListView As System.Windows.Forms.ListView
    Friend WithEvents Assigned_ListView As System.Windows.Forms.ListView
    Friend WithEvents Assign_Remove_Button As System.Windows.Forms.Button
    Friend WithEvents Assign_Allow_Add_Button As System.Windows.Forms.Button
    Friend WithEvents Assign_Deny_Add_Button As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Task_ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Task_Context_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Task_Context_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Task_Context_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Task_Context_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Task_Context_Redeploy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Task_Context_Assign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
