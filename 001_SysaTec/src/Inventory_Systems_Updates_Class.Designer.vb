Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inventory_Systems_Updates_Class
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Status_Label = New System.Windows.Forms.Label
        Me.SysUpd_Managed_RadioButton = New System.Windows.Forms.RadioButton
        Me.Label51 = New System.Windows.Forms.Label
        Me.SysUpd_Both_RadioButton = New System.Windows.Forms.RadioButton
        Me.SysUpd_MS_RadioButton = New System.Windows.Forms.RadioButton
        Me.Label47 = New System.Windows.Forms.Label
        Me.Systems_Updates_ComboBox = New System.Windows.Forms.ComboBox
        Me.SystemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Asset_Dataset = New SysaTec.Asset_Dataset
        Me.SysWUBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.The_DataGridView = New System.Windows.Forms.DataGridView
        Me.Excel_Button = New System.Windows.Forms.Button
        Me.Refresh_Button = New System.Windows.Forms.Button
        Me.Sys_WUTableAdapter = New SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter
        Me.SystemsTableAdapter = New SysaTec.Asset_DatasetTableAdapters.SystemsTableAdapter
        Me.SystemName = New System.Windows.Forms.DataGridViewLinkColumn
        Me.IsInstalledDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Category = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LastDeploymentChangeTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Revision = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KBArticlesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MoreInfoUrl = New System.Windows.Forms.DataGridViewLinkColumn
        Me.IsManagedServerDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DeadlineDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LastScanTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.SystemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Asset_Dataset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SysWUBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.The_DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Status_Label
        '
        Me.Status_Label.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Status_Label.AutoSize = True
        Me.Status_Label.Location = New System.Drawing.Point(3, 557)
        Me.Status_Label.Name = "Status_Label"
        Me.Status_Label.Size = New System.Drawing.Size(86, 13)
        Me.Status_Label.TabIndex = 134
        Me.Status_Label.Text = "STATUS LABEL"
        '
        'SysUpd_Managed_RadioButton
        '
        Me.SysUpd_Managed_RadioButton.AutoSize = True
        Me.SysUpd_Managed_RadioButton.Location = New System.Drawing.Point(185, 33)
        Me.SysUpd_Managed_RadioButton.Name = "SysUpd_Managed_RadioButton"
        Me.SysUpd_Managed_RadioButton.Size = New System.Drawing.Size(104, 17)
        Me.SysUpd_Managed_RadioButton.TabIndex = 138
        Me.SysUpd_Managed_RadioButton.Text = "Managed Server"
        Me.SysUpd_Managed_RadioButton.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(88, 35)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(91, 13)
        Me.Label51.TabIndex = 141
        Me.Label51.Text = "Reference Server"
        '
        'SysUpd_Both_RadioButton
        '
        Me.SysUpd_Both_RadioButton.AutoSize = True
        Me.SysUpd_Both_RadioButton.Checked = True
        Me.SysUpd_Both_RadioButton.Location = New System.Drawing.Point(380, 33)
        Me.SysUpd_Both_RadioButton.Name = "SysUpd_Both_RadioButton"
        Me.SysUpd_Both_RadioButton.Size = New System.Drawing.Size(89, 17)
        Me.SysUpd_Both_RadioButton.TabIndex = 140
        Me.SysUpd_Both_RadioButton.TabStop = True
        Me.SysUpd_Both_RadioButton.Text = "Both Sources"
        Me.SysUpd_Both_RadioButton.UseVisualStyleBackColor = True
        '
        'SysUpd_MS_RadioButton
        '
        Me.SysUpd_MS_RadioButton.AutoSize = True
        Me.SysUpd_MS_RadioButton.Location = New System.Drawing.Point(295, 33)
        Me.SysUpd_MS_RadioButton.Name = "SysUpd_MS_RadioButton"
        Me.SysUpd_MS_RadioButton.Size = New System.Drawing.Size(79, 17)
        Me.SysUpd_MS_RadioButton.TabIndex = 139
        Me.SysUpd_MS_RadioButton.Text = "MS Update"
        Me.SysUpd_MS_RadioButton.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(11, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(74, 13)
        Me.Label47.TabIndex = 137
        Me.Label47.Text = "Select System"
        '
        'Systems_Updates_ComboBox
        '
        Me.Systems_Updates_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Systems_Updates_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Systems_Updates_ComboBox.DataSource = Me.SystemsBindingSource
        Me.Systems_Updates_ComboBox.DisplayMember = "SystemName"
        Me.Systems_Updates_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Systems_Updates_ComboBox.FormattingEnabled = True
        Me.Systems_Updates_ComboBox.Location = New System.Drawing.Point(91, 6)
        Me.Systems_Updates_ComboBox.MaxDropDownItems = 16
        Me.Systems_Updates_ComboBox.Name = "Systems_Updates_ComboBox"
        Me.Systems_Updates_ComboBox.Size = New System.Drawing.Size(800, 21)
        Me.Systems_Updates_ComboBox.TabIndex = 136
        Me.Systems_Updates_ComboBox.ValueMember = "Systems_ID"
        '
        'SystemsBindingSource
        '
        Me.SystemsBindingSource.DataMember = "Systems"
        Me.SystemsBindingSource.DataSource = Me.Asset_Dataset
        '
        'Asset_Dataset
        '
        Me.Asset_Dataset.DataSetName = "Asset_Dataset"
        Me.Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SysWUBindingSource
        '
        Me.SysWUBindingSource.DataMember = "WU_Sys"
        Me.SysWUBindingSource.DataSource = Me.Asset_Dataset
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.The_DataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.The_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.The_DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SystemName, Me.IsInstalledDataGridViewCheckBoxColumn, Me.Category, Me.TitleDataGridViewTextBoxColumn, Me.LastDeploymentChangeTime, Me.Revision, Me.KBArticlesDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn, Me.MoreInfoUrl, Me.IsManagedServerDataGridViewCheckBoxColumn, Me.IsWindowsUpdateDataGridViewCheckBoxColumn, Me.DeadlineDataGridViewTextBoxColumn, Me.LastScanTimeDataGridViewTextBoxColumn})
        Me.The_DataGridView.DataSource = Me.SysWUBindingSource
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.The_DataGridView.DefaultCellStyle = DataGridViewCellStyle11
        Me.The_DataGridView.Location = New System.Drawing.Point(-3, 56)
        Me.The_DataGridView.Name = "The_DataGridView"
        Me.The_DataGridView.ReadOnly = True
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle111.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle111.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle111.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle111.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle111.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.The_DataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle111
        Me.The_DataGridView.Size = New System.Drawing.Size(1031, 498)
        Me.The_DataGridView.TabIndex = 135
        '
        'Excel_Button
        '
        Me.Excel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Excel_Button.BackgroundImage = My.Resources.Resources.Spreadsheet
        Me.Excel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Excel_Button.Location = New System.Drawing.Point(975, 5)
        Me.Excel_Button.Name = "Excel_Button"
        Me.Excel_Button.Size = New System.Drawing.Size(22, 22)
        Me.Excel_Button.TabIndex = 147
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
        Me.Refresh_Button.TabIndex = 146
        Me.Refresh_Button.TabStop = False
        Me.Refresh_Button.UseVisualStyleBackColor = True
        '
        'Sys_WUTableAdapter
        '
        Me.Sys_WUTableAdapter.ClearBeforeFill = True
        '
        'SystemsTableAdapter
        '
        Me.SystemsTableAdapter.ClearBeforeFill = True
        '
        'SystemName
        '
        Me.SystemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SystemName.DataPropertyName = "SystemName"
        Me.SystemName.Frozen = True
        Me.SystemName.HeaderText = "System Name"
        Me.SystemName.Name = "SystemName"
        Me.SystemName.ReadOnly = True
        Me.SystemName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SystemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SystemName.Width = 95
        '
        'IsInstalledDataGridViewCheckBoxColumn
        '
        Me.IsInstalledDataGridViewCheckBoxColumn.DataPropertyName = "IsInstalled"
        Me.IsInstalledDataGridViewCheckBoxColumn.HeaderText = "IsInstalled"
        Me.IsInstalledDataGridViewCheckBoxColumn.Name = "IsInstalledDataGridViewCheckBoxColumn"
        Me.IsInstalledDataGridViewCheckBoxColumn.ReadOnly = True
        '
        'Category
        '
        Me.Category.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Category.DataPropertyName = "Category"
        Me.Category.HeaderText = "Category"
        Me.Category.Name = "Category"
        Me.Category.ReadOnly = True
        Me.Category.Width = 72
        '
        'TitleDataGridViewTextBoxColumn
        '
        Me.TitleDataGridViewTextBoxColumn.DataPropertyName = "Title"
        Me.TitleDataGridViewTextBoxColumn.HeaderText = "Title"
        Me.TitleDataGridViewTextBoxColumn.Name = "TitleDataGridViewTextBoxColumn"
        Me.TitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LastDeploymentChangeTime
        '
        Me.LastDeploymentChangeTime.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LastDeploymentChangeTime.DataPropertyName = "LastDeploymentChangeTime"
        Me.LastDeploymentChangeTime.HeaderText = "Rev. Date"
        Me.LastDeploymentChangeTime.Name = "LastDeploymentChangeTime"
        Me.LastDeploymentChangeTime.ReadOnly = True
        Me.LastDeploymentChangeTime.Width = 79
        '
        'Revision
        '
        Me.Revision.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Revision.DataPropertyName = "Revision"
        Me.Revision.HeaderText = "Rev."
        Me.Revision.Name = "Revision"
        Me.Revision.ReadOnly = True
        Me.Revision.Width = 53
        '
        'KBArticlesDataGridViewTextBoxColumn
        '
        Me.KBArticlesDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.KBArticlesDataGridViewTextBoxColumn.DataPropertyName = "KBArticles"
        Me.KBArticlesDataGridViewTextBoxColumn.HeaderText = "KB Article"
        Me.KBArticlesDataGridViewTextBoxColumn.Name = "KBArticlesDataGridViewTextBoxColumn"
        Me.KBArticlesDataGridViewTextBoxColumn.ReadOnly = True
        Me.KBArticlesDataGridViewTextBoxColumn.Width = 76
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
        Me.MoreInfoUrl.HeaderText = "MoreInfoUrl"
        Me.MoreInfoUrl.Name = "MoreInfoUrl"
        Me.MoreInfoUrl.ReadOnly = True
        Me.MoreInfoUrl.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MoreInfoUrl.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'IsManagedServerDataGridViewCheckBoxColumn
        '
        Me.IsManagedServerDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IsManagedServerDataGridViewCheckBoxColumn.DataPropertyName = "IsManagedServer"
        Me.IsManagedServerDataGridViewCheckBoxColumn.HeaderText = "WSUS Server"
        Me.IsManagedServerDataGridViewCheckBoxColumn.Name = "IsManagedServerDataGridViewCheckBoxColumn"
        Me.IsManagedServerDataGridViewCheckBoxColumn.ReadOnly = True
        Me.IsManagedServerDataGridViewCheckBoxColumn.Width = 78
        '
        'IsWindowsUpdateDataGridViewCheckBoxColumn
        '
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.DataPropertyName = "IsWindowsUpdate"
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.HeaderText = "Windows Update"
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.Name = "IsWindowsUpdateDataGridViewCheckBoxColumn"
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.ReadOnly = True
        Me.IsWindowsUpdateDataGridViewCheckBoxColumn.Width = 84
        '
        'DeadlineDataGridViewTextBoxColumn
        '
        Me.DeadlineDataGridViewTextBoxColumn.DataPropertyName = "Deadline"
        Me.DeadlineDataGridViewTextBoxColumn.HeaderText = "Deadline"
        Me.DeadlineDataGridViewTextBoxColumn.Name = "DeadlineDataGridViewTextBoxColumn"
        Me.DeadlineDataGridViewTextBoxColumn.ReadOnly = True
        '
        'LastScanTimeDataGridViewTextBoxColumn
        '
        Me.LastScanTimeDataGridViewTextBoxColumn.DataPropertyName = "Last_ScanTime"
        Me.LastScanTimeDataGridViewTextBoxColumn.HeaderText = "Last Scan"
        Me.LastScanTimeDataGridViewTextBoxColumn.Name = "LastScanTimeDataGridViewTextBoxColumn"
        Me.LastScanTimeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'Inventory_Systems_Updates_Class
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Excel_Button)
        Me.Controls.Add(Me.Refresh_Button)
        Me.Controls.Add(Me.SysUpd_Managed_RadioButton)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.SysUpd_Both_RadioButton)
        Me.Controls.Add(Me.SysUpd_MS_RadioButton)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Systems_Updates_ComboBox)
        Me.Controls.Add(Me.The_DataGridView)
        Me.Controls.Add(Me.Status_Label)
        Me.Name = "Inventory_Systems_Updates_Class"
        Me.Size = New System.Drawing.Size(1030, 570)
        CType(Me.SystemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Asset_Dataset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SysWUBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.The_DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Status_Label As System.Windows.Forms.Label
    Friend WithEvents SysUpd_Managed_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents SysUpd_Both_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SysUpd_MS_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Systems_Updates_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents The_DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Excel_Button As System.Windows.Forms.Button
    Friend WithEvents Refresh_Button As System.Windows.Forms.Button
    Friend WithEvents SysWUBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Asset_Dataset As SysaTec.Asset_Dataset
    Friend WithEvents Sys_WUTableAdapter As SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter
    Friend WithEvents SystemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SystemsTableAdapter As SysaTec.Asset_DatasetTableAdapters.SystemsTableAdapter
    Friend WithEvents SystemName As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents IsInstalledDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Category As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastDeploymentChangeTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Revision As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KBArticlesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MoreInfoUrl As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents IsManagedServerDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IsWindowsUpdateDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DeadlineDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastScanTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace
