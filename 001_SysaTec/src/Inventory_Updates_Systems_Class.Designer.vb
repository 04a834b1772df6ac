Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inventory_Updates_Systems_Class
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Status_Label = New System.Windows.Forms.Label()
        Me.UpdSys_Managed_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.The_DataGridView = New System.Windows.Forms.DataGridView()
        Me.SystemName = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.IsInstalled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn100 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn102 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn103 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KBArticlesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MoreInfoUrl = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DeadlineDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsManagedServerDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LastScanTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WUSysBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Asset_Dataset = New SysaTec.Asset_Dataset()
        Me.UpdSys_Both_RadioButton = New System.Windows.Forms.RadioButton()
        Me.UpdSys_MS_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Updates_Systems_ComboBox = New System.Windows.Forms.ComboBox()
        Me.WUBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Excel_Button = New System.Windows.Forms.Button()
        Me.Refresh_Button = New System.Windows.Forms.Button()
        Me.WU_SysTableAdapter = New SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter()
        Me.WUTableAdapter = New SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter()
        CType(Me.The_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WUSysBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Asset_Dataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WUBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Status_Label
        '
        Me.Status_Label.AutoSize = True
        Me.Status_Label.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Status_Label.Location = New System.Drawing.Point(0, 557)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(86, 13)
        Me.Status_Label.TabIndex = 134
        Me.Status_Label.Text = "STATUS LABEL"
        '
        'UpdSys_Managed_RadioButton
        '
        Me.UpdSys_Managed_RadioButton.AutoSize = True
        Me.UpdSys_Managed_RadioButton.Location = New System.Drawing.Point(185, 33)
        Me.UpdSys_Managed_RadioButton.Name = "UpdSys_Managed_RadioButton"
        Me.UpdSys_Managed_RadioButton.Size = New System.Drawing.Size(104, 17)
        Me.UpdSys_Managed_RadioButton.TabIndex = 137
        Me.UpdSys_Managed_RadioButton.Text = "Managed Server"
        Me.UpdSys_Managed_RadioButton.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(88, 35)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(91, 13)
        Me.Label52.TabIndex = 141
        Me.Label52.Text = "Reference Server"
        '
        'The_DataGridView
        '
        Me.The_DataGridView.AllowUserToAddRows = False
        Me.The_DataGridView.AllowUserToDeleteRows = False
        Me.The_DataGridView.AllowUserToOrderColumns = True
        Me.The_DataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.The_DataGridView.AutoGenerateColumns = False
        Me.The_DataGridView.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.The_DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.The_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.The_DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SystemName, Me.IsInstalled, Me.DataGridViewTextBoxColumn100, Me.TitleDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn102, Me.DataGridViewTextBoxColumn103, Me.KBArticlesDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn, Me.MoreInfoUrl, Me.DeadlineDataGridViewTextBoxColumn, Me.IsManagedServerDataGridViewCheckBoxColumn, Me.IsWindowsUpdateDataGridViewCheckBoxColumn, Me.LastScanTimeDataGridViewTextBoxColumn})
        Me.The_DataGridView.DataSource = Me.WUSysBindingSource
        Me.The_DataGridView.Location = New System.Drawing.Point(-3, 56)
        Me.The_DataGridView.Name = "The_DataGridView"
        Me.The_DataGridView.ReadOnly = True
        Me.The_DataGridView.Size = New System.Drawing.Size(1031, 499)
        Me.The_DataGridView.TabIndex = 140
        '
        'SystemName
        '
        Me.SystemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SystemName.DataPropertyName = "SystemName"
        Me.SystemName.HeaderText = "System Name"
        Me.SystemName.Name = "SystemName"
        Me.SystemName.ReadOnly = True
        Me.SystemName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SystemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SystemName.Width = 89
        '
        'IsInstalled
        '
        Me.IsInstalled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.IsInstalled.DataPropertyName = "IsInstalled"
        Me.IsInstalled.HeaderText = "Is Installed"
        Me.IsInstalled.Name = "IsInstalled"
        Me.IsInstalled.ReadOnly = True
        Me.IsInstalled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.IsInstalled.Width = 76
        '
        'DataGridViewTextBoxColumn100
        '
        Me.DataGridViewTextBoxColumn100.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn100.DataPropertyName = "Category"
        Me.DataGridViewTextBoxColumn100.HeaderText = "Category"
        Me.DataGridViewTextBoxColumn100.Name = "DataGridViewTextBoxColumn100"
        Me.DataGridViewTextBoxColumn100.ReadOnly = True
        Me.DataGridViewTextBoxColumn100.Width = 74
        '
        'TitleDataGridViewTextBoxColumn
        '
        Me.TitleDataGridViewTextBoxColumn.DataPropertyName = "Title"
        Me.TitleDataGridViewTextBoxColumn.HeaderText = "Title"
        Me.TitleDataGridViewTextBoxColumn.Name = "TitleDataGridViewTextBoxColumn"
        Me.TitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DataGridViewTextBoxColumn102
        '
        Me.DataGridViewTextBoxColumn102.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn102.DataPropertyName = "LastDeploymentChangeTime"
        Me.DataGridViewTextBoxColumn102.HeaderText = "Rev. Date"
        Me.DataGridViewTextBoxColumn102.Name = "DataGridViewTextBoxColumn102"
        Me.DataGridViewTextBoxColumn102.ReadOnly = True
        Me.DataGridViewTextBoxColumn102.Width = 75
        '
        'DataGridViewTextBoxColumn103
        '
        Me.DataGridViewTextBoxColumn103.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn103.DataPropertyName = "Revision"
        Me.DataGridViewTextBoxColumn103.HeaderText = "Rev."
        Me.DataGridViewTextBoxColumn103.Name = "DataGridViewTextBoxColumn103"
        Me.DataGridViewTextBoxColumn103.ReadOnly = True
        Me.DataGridViewTextBoxColumn103.Width = 55
        '
        'KBArticlesDataGridViewTextBoxColumn
        '
        Me.KBArticlesDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.KBArticlesDataGridViewTextBoxColumn.DataPropertyName = "KBArticles"
        Me.KBArticlesDataGridViewTextBoxColumn.HeaderText = "KB Article"
        Me.KBArticlesDataGridViewTextBoxColumn.Name = "KBArticlesDataGridViewTextBoxColumn"
        Me.KBArticlesDataGridViewTextBoxColumn.ReadOnly = True
        Me.KBArticlesDataGridViewTextBoxColumn.Width = 72
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MoreInfoUrl
        '
        Me.MoreInfoUrl.DataPropertyName = "MoreInfoUrl"
        Me.MoreInfoUrl.HeaderText = "Info Url"
        Me.MoreInfoUrl.Name = "MoreInfoUrl"
        Me.MoreInfoUrl.ReadOnly = True
        Me.MoreInfoUrl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MoreInfoUrl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DeadlineDataGridViewTextBoxColumn
        '
        Me.DeadlineDataGridViewTextBoxColumn.DataPropertyName = "Deadline"
        Me.DeadlineDataGridViewTextBoxColumn.HeaderText = "Deadline"
        Me.DeadlineDataGridViewTextBoxColumn.Name = "DeadlineDataGridViewTextBoxColumn"
        Me.DeadlineDataGridViewTextBoxColumn.ReadOnly = True
        Me.DeadlineDataGridViewTextBoxColumn.Visible = False
        '
        'IsManagedServerDataGridViewCheckBoxColumn
        '
        Me.IsManagedServerDataGridViewCheckBoxColumn.DataPropertyName = "IsManagedServer"
        Me.IsManagedServerDataGridViewCheckBoxColumn.HeaderText = "WSUS Server"
        Me.IsManagedServerDataGridViewCheckBoxColumn.Name = "IsManagedServerDataGridViewCheckBoxColumn"
        Me.IsManagedServerDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'IsWindowsUpdateDataGridViewCheckBoxColumn
        '
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.DataPropertyName = "IsWindowsUpdate"
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.HeaderText = "Windows Update"
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.Name = "IsWindowsUpdateDataGridViewCheckBoxColumn"
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'LastScanTimeDataGridViewTextBoxColumn
        '
        Me.LastScanTimeDataGridViewTextBoxColumn.DataPropertyName = "Last_ScanTime"
        Me.LastScanTimeDataGridViewTextBoxColumn.HeaderText = "Last Scan"
        Me.LastScanTimeDataGridViewTextBoxColumn.Name = "LastScanTimeDataGridViewTextBoxColumn"
        Me.LastScanTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'WUSysBindingSource
        '
        Me.WUSysBindingSource.DataMember = "WU_Sys"
        Me.WUSysBindingSource.DataSource = Me.Asset_Dataset
        '
        'Asset_Dataset
        '
        Me.Asset_Dataset.DataSetName = "Asset_Dataset"
        Me.Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UpdSys_Both_RadioButton
        '
        Me.UpdSys_Both_RadioButton.AutoSize = True
        Me.UpdSys_Both_RadioButton.Checked = True
        Me.UpdSys_Both_RadioButton.Location = New System.Drawing.Point(380, 33)
        Me.UpdSys_Both_RadioButton.Name = "UpdSys_Both_RadioButton"
        Me.UpdSys_Both_RadioButton.Size = New System.Drawing.Size(89, 17)
        Me.UpdSys_Both_RadioButton.TabIndex = 139
        Me.UpdSys_Both_RadioButton.TabStop = True
        Me.UpdSys_Both_RadioButton.Text = "Both Sources"
        Me.UpdSys_Both_RadioButton.UseVisualStyleBackColor = True
        '
        'UpdSys_MS_RadioButton
        '
        Me.UpdSys_MS_RadioButton.AutoSize = True
        Me.UpdSys_MS_RadioButton.Location = New System.Drawing.Point(295, 33)
        Me.UpdSys_MS_RadioButton.Name = "UpdSys_MS_RadioButton"
        Me.UpdSys_MS_RadioButton.Size = New System.Drawing.Size(79, 17)
        Me.UpdSys_MS_RadioButton.TabIndex = 138
        Me.UpdSys_MS_RadioButton.Text = "MS Update"
        Me.UpdSys_MS_RadioButton.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(10, 9)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 13)
        Me.Label48.TabIndex = 136
        Me.Label48.Text = "Select Update"
        '
        'Updates_Systems_ComboBox
        '
        Me.Updates_Systems_ComboBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Updates_Systems_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Updates_Systems_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Updates_Systems_ComboBox.DataSource = Me.WUBindingSource
        Me.Updates_Systems_ComboBox.DisplayMember = "Title"
        Me.Updates_Systems_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Updates_Systems_ComboBox.DropDownWidth = 400
        Me.Updates_Systems_ComboBox.FormattingEnabled = True
        Me.Updates_Systems_ComboBox.Location = New System.Drawing.Point(91, 6)
        Me.Updates_Systems_ComboBox.Name = "Updates_Systems_ComboBox"
        Me.Updates_Systems_ComboBox.Size = New System.Drawing.Size(800, 21)
        Me.Updates_Systems_ComboBox.TabIndex = 135
        Me.Updates_Systems_ComboBox.ValueMember = "Update_ID"
        '
        'WUBindingSource
        '
        Me.WUBindingSource.DataSource = New System.Data.DataTable("WU")
        '
        'Excel_Button
        '
        Me.Excel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Excel_Button.BackgroundImage = My.Resources.Resources.Spreadsheet
        Me.Excel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Excel_Button.Location = New System.Drawing.Point(975, 5)
        Me.Excel_Button.Name = "Excel_Button"
        Me.Excel_Button.Size = New System.Drawing.Size(22, 22)
        Me.Excel_Button.TabIndex = 143
        Me.Excel_Button.TabStop = False
        Me.Excel_Button.UseVisualStyleBackColor = True
        '
        'Refresh_Button
        '
        Me.Refresh_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Refresh_Button.BackgroundImage = My.Resources.Resources.Redo_Transparant
        Me.Refresh_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Refresh_Button.Location = New System.Drawing.Point(1002, 5)
        Me.Refresh_Button.Margin = New System.Windows.Forms.Padding(2)
        Me.Refresh_Button.Name = "Refresh_Button"
        Me.Refresh_Button.Size = New System.Drawing.Size(22, 22)
        Me.Refresh_Button.TabIndex = 142
        Me.Refresh_Button.TabStop = False
        Me.Refresh_Button.UseVisualStyleBackColor = True
        '
        'WU_SysTableAdapter
        '
        Me.WU_SysTableAdapter.ClearBeforeFill = True
        '
        'WUTableAdapter
        '
        Me.WUTableAdapter.ClearBeforeFill = True
        '
        'Inventory_Updates_Systems_Class
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Excel_Button)
        Me.Controls.Add(Me.Refresh_Button)
        Me.Controls.Add(Me.UpdSys_Managed_RadioButton)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.The_DataGridView)
        Me.Controls.Add(Me.UpdSys_Both_RadioButton)
        Me.Controls.Add(Me.UpdSys_MS_RadioButton)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Updates_Systems_ComboBox)
        Me.Controls.Add(Me.Status_Label)
        Me.Name = "Inventory_Updates_Systems_Class"
        Me.Size = New System.Drawing.Size(1030, 570)
        CType(Me.The_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WUSysBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Asset_Dataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WUBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents UpdSys_Managed_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents The_DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents UpdSys_Both_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents UpdSys_MS_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Updates_Systems_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Excel_Button As System.Windows.Forms.Button
    Friend WithEvents Refresh_Button As System.Windows.Forms.Button
    Friend WithEvents WUSysBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Asset_Dataset As SysaTec.Asset_Dataset
    Friend WithEvents WU_SysTableAdapter As SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter
    Friend WithEvents WUBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents WUTableAdapter As SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter
    Friend WithEvents SystemName As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents IsInstalled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn100 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn102 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn103 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KBArticlesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MoreInfoUrl As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents DeadlineDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsManagedServerDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IsWindowsUpdateDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LastScanTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
