Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SChedulex_form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SChedulex_form))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Exit_Button = New System.Windows.Forms.Button()
        Me.Apply_Button = New System.Windows.Forms.Button()
        Me.Header_Label = New System.Windows.Forms.Label()
        Me.Select_Task = New System.Windows.Forms.ComboBox()
        Me.SubHeader_Label = New System.Windows.Forms.Label()
        Me.Task_Items_ListView = New System.Windows.Forms.ListView()
        Me.Subtask_Name = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Description = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Client_Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Contribution_Value = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Select_Context = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Task_Description_Text = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Disabled_Button = New System.Windows.Forms.RadioButton()
        Me.Enabled_Button = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.StatusStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 489)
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
        'Exit_Button
        '
        Me.Exit_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Exit_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Exit_Button.Location = New System.Drawing.Point(488, 456)
        Me.Exit_Button.Name = "Exit_Button"
        Me.Exit_Button.Size = New System.Drawing.Size(75, 23)
        Me.Exit_Button.TabIndex = 4
        Me.Exit_Button.Text = "Exit"
        Me.Exit_Button.UseVisualStyleBackColor = True
        '
        'Apply_Button
        '
        Me.Apply_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Apply_Button.Location = New System.Drawing.Point(407, 456)
        Me.Apply_Button.Name = "Apply_Button"
        Me.Apply_Button.Size = New System.Drawing.Size(75, 23)
        Me.Apply_Button.TabIndex = 5
        Me.Apply_Button.Text = "Apply"
        Me.Apply_Button.UseVisualStyleBackColor = True
        '
        'Header_Label
        '
        Me.Header_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Header_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Header_Label.Location = New System.Drawing.Point(12, 9)
        Me.Header_Label.Name = "Header_Label"
        Me.Header_Label.Size = New System.Drawing.Size(551, 25)
        Me.Header_Label.TabIndex = 17
        Me.Header_Label.Text = "Task Redeployment"
        Me.Header_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Select_Task
        '
        Me.Select_Task.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Select_Task.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Select_Task.FormattingEnabled = True
        Me.Select_Task.Location = New System.Drawing.Point(7, 19)
        Me.Select_Task.Name = "Select_Task"
        Me.Select_Task.Size = New System.Drawing.Size(532, 21)
        Me.Select_Task.Sorted = True
        Me.Select_Task.TabIndex = 2
        '
        'SubHeader_Label
        '
        Me.SubHeader_Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubHeader_Label.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SubHeader_Label.Location = New System.Drawing.Point(12, 44)
        Me.SubHeader_Label.Name = "SubHeader_Label"
        Me.SubHeader_Label.Size = New System.Drawing.Size(551, 26)
        Me.SubHeader_Label.TabIndex = 20
        Me.SubHeader_Label.Text = "Select the Task and optionally subtasks you want to redeploy to the System or to " & _
            "a User" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Then press ""Apply"""
        '
        'Task_Items_ListView
        '
        Me.Task_Items_ListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Task_Items_ListView.CausesValidation = False
        Me.Task_Items_ListView.CheckBoxes = True
        Me.Task_Items_ListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Subtask_Name, Me.Description, Me.Client_Status, Me.Contribution_Value})
        Me.Task_Items_ListView.FullRowSelect = True
        Me.Task_Items_ListView.Location = New System.Drawing.Point(7, 17)
        Me.Task_Items_ListView.Name = "Task_Items_ListView"
        Me.Task_Items_ListView.ShowGroups = False
        Me.Task_Items_ListView.Size = New System.Drawing.Size(532, 180)
        Me.Task_Items_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.Task_Items_ListView.TabIndex = 3
        Me.Task_Items_ListView.UseCompatibleStateImageBehavior = False
        Me.Task_Items_ListView.View = System.Windows.Forms.View.Details
        '
        'Subtask_Name
        '
        Me.Subtask_Name.Tag = "Task Item Name"
        Me.Subtask_Name.Text = "Name"
        Me.Subtask_Name.Width = 200
        '
        'Description
        '
        Me.Description.Tag = "Task Item Description"
        Me.Description.Text = "Description"
        Me.Description.Width = 200
        '
        'Client_Status
        '
        Me.Client_Status.Tag = "Task Item Client Status"
        Me.Client_Status.Text = "Client Status"
        Me.Client_Status.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Client_Status.Width = 100
        '
        'Contribution_Value
        '
        Me.Contribution_Value.Text = "Contribution Value"
        Me.Contribution_Value.Width = 20
        '
        'Select_Context
        '
        Me.Select_Context.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Select_Context.Cursor = System.Windows.Forms.Cursors.Default
        Me.Select_Context.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Select_Context.FormattingEnabled = True
        Me.Select_Context.Location = New System.Drawing.Point(7, 19)
        Me.Select_Context.Name = "Select_Context"
        Me.Select_Context.Size = New System.Drawing.Size(532, 21)
        Me.Select_Context.Sorted = True
        Me.Select_Context.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Task_Description_Text)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Disabled_Button)
        Me.GroupBox1.Controls.Add(Me.Enabled_Button)
        Me.GroupBox1.Controls.Add(Me.Select_Task)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 141)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(551, 100)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select Task"
        '
        'Task_Description_Text
        '
        Me.Task_Description_Text.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Task_Description_Text.Enabled = False
        Me.Task_Description_Text.Location = New System.Drawing.Point(90, 69)
        Me.Task_Description_Text.Name = "Task_Description_Text"
        Me.Task_Description_Text.Size = New System.Drawing.Size(449, 20)
        Me.Task_Description_Text.TabIndex = 25
        Me.Task_Description_Text.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(87, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Task Description:"
        '
        'Disabled_Button
        '
        Me.Disabled_Button.AutoSize = True
        Me.Disabled_Button.Enabled = False
        Me.Disabled_Button.Location = New System.Drawing.Point(6, 69)
        Me.Disabled_Button.Name = "Disabled_Button"
        Me.Disabled_Button.Size = New System.Drawing.Size(66, 17)
        Me.Disabled_Button.TabIndex = 23
        Me.Disabled_Button.TabStop = True
        Me.Disabled_Button.Text = "Disabled"
        Me.Disabled_Button.UseVisualStyleBackColor = True
        '
        'Enabled_Button
        '
        Me.Enabled_Button.AutoSize = True
        Me.Enabled_Button.Enabled = False
        Me.Enabled_Button.Location = New System.Drawing.Point(6, 46)
        Me.Enabled_Button.Name = "Enabled_Button"
        Me.Enabled_Button.Size = New System.Drawing.Size(64, 17)
        Me.Enabled_Button.TabIndex = 22
        Me.Enabled_Button.TabStop = True
        Me.Enabled_Button.Text = "Enabled"
        Me.Enabled_Button.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Select_Context)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 84)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(551, 51)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "System or User Task"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Task_Items_ListView)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 247)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(551, 203)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Select Task Item(s) - to redeploy"
        '
        'SChedulex_form
        '
        Me.AcceptButton = Me.Apply_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Exit_Button
        Me.ClientSize = New System.Drawing.Size(575, 511)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SubHeader_Label)
        Me.Controls.Add(Me.Header_Label)
        Me.Controls.Add(Me.Exit_Button)
        Me.Controls.Add(Me.Apply_Button)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "SChedulex_form"
        Me.Text = "SOLMEREN-Deploy    Redeploy Task(s) to Client"
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Exit_Button As System.Windows.Forms.Button
    Friend WithEvents Apply_Button As System.Windows.Forms.Button
    Friend WithEvents Header_Label As System.Windows.Forms.Label
    Friend WithEvents Select_Task As System.Windows.Forms.ComboBox
    Friend WithEvents SubHeader_Label As System.Windows.Forms.Label
    Friend WithEvents Task_Items_ListView As System.Windows.Forms.ListView
    Friend WithEvents Subtask_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents Description As System.Windows.Forms.ColumnHeader
    Friend WithEvents Client_Status As System.Windows.Forms.ColumnHeader
    Friend WithEvents Select_Context As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Disabled_Button As System.Windows.Forms.RadioButton
    Friend WithEvents Enabled_Button As System.Windows.Forms.RadioButton
    Friend WithEvents Task_Description_Text As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Contribution_Value As System.Windows.Forms.ColumnHeader

End Class
End Namespace
