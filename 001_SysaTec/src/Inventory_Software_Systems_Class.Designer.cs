#pragma warning disable CS0109
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec;

[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
public partial class Inventory_Software_Systems_Class : global::System.Windows.Forms.UserControl
{
	private global::System.ComponentModel.IContainer components;

	// UserControl overrides dispose to clean up the component list.
	[global::System.Diagnostics.DebuggerNonUserCode()]
	protected override void Dispose(bool disposing)
	{
		try
		{
			if (disposing && (components is not null))
			{
				components.Dispose();
			}
		}
		finally
		{
			base.Dispose(disposing);
		}
	}

	// NOTE: The following procedure is required by the Windows Form Designer
	// It can be modified using the Windows Form Designer.  
	// Do not modify it using the code editor.
	[global::System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		components = new global::System.ComponentModel.Container();
		global::System.Windows.Forms.DataGridViewCellStyle DataGridViewCellStyle1 = new global::System.Windows.Forms.DataGridViewCellStyle();
		Status_Label = new global::System.Windows.Forms.Label();
		Software_SystemComponents_RadioButton1 = new global::System.Windows.Forms.RadioButton();
		Software_Updates_RadioButton1 = new global::System.Windows.Forms.RadioButton();
		Software_Products_RadioButton1 = new global::System.Windows.Forms.RadioButton();
		The_DataGridView = new global::System.Windows.Forms.DataGridView();
		SystemName = new global::System.Windows.Forms.DataGridViewLinkColumn();
		DisplayNameDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		DisplayVersionDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		Profile = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		InstallDateDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		InstallLocationDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		InstallSourceDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		UninstallStringDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		ProductCodeDataGridViewTextBoxColumn = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		DataGridViewTextBoxColumn77 = new global::System.Windows.Forms.DataGridViewTextBoxColumn();
		SWSysInstallations1BindingSource = new global::System.Windows.Forms.BindingSource(components);
		Asset_Dataset = new Asset_Dataset();
		Label45 = new global::System.Windows.Forms.Label();
		Inventory_Select_SW_ComboBox = new global::System.Windows.Forms.ComboBox();
		DistinctSoftwareBindingSource = new global::System.Windows.Forms.BindingSource(components);
		Distinct_SoftwareTableAdapter = new Asset_DatasetTableAdapters.Distinct_SoftwareTableAdapter();
		Refresh_Button = new global::System.Windows.Forms.Button();
		SWInstallations1BindingSource = new global::System.Windows.Forms.BindingSource(components);
		SW_Installations_1TableAdapter = new Asset_DatasetTableAdapters.SW_Installations_1TableAdapter();
		SWUpdates1BindingSource = new global::System.Windows.Forms.BindingSource(components);
		SW_Updates_1TableAdapter = new Asset_DatasetTableAdapters.SW_Updates_1TableAdapter();
		SW_Sys_Installations_1TableAdapter = new Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter();
		Delete_Button = new global::System.Windows.Forms.Button();
		Excel_Button = new global::System.Windows.Forms.Button();
		((global::System.ComponentModel.ISupportInitialize)The_DataGridView).BeginInit();
		((global::System.ComponentModel.ISupportInitialize)SWSysInstallations1BindingSource).BeginInit();
		((global::System.ComponentModel.ISupportInitialize)Asset_Dataset).BeginInit();
		((global::System.ComponentModel.ISupportInitialize)DistinctSoftwareBindingSource).BeginInit();
		((global::System.ComponentModel.ISupportInitialize)SWInstallations1BindingSource).BeginInit();
		((global::System.ComponentModel.ISupportInitialize)SWUpdates1BindingSource).BeginInit();
		SuspendLayout();
		// 
		// Status_Label
		// 
		Status_Label.AutoSize = true;
		Status_Label.Dock = global::System.Windows.Forms.DockStyle.Bottom;
		Status_Label.Location = new global::System.Drawing.Point(0, 557);
		Status_Label.Name = "Status_Label";
		Status_Label.Size = new global::System.Drawing.Size(86, 13);
		Status_Label.TabIndex = 134;
		Status_Label.Text = "STATUS LABEL";
		// 
		// Software_SystemComponents_RadioButton1
		// 
		Software_SystemComponents_RadioButton1.AutoSize = true;
		Software_SystemComponents_RadioButton1.Location = new global::System.Drawing.Point(256, 33);
		Software_SystemComponents_RadioButton1.Name = "Software_SystemComponents_RadioButton1";
		Software_SystemComponents_RadioButton1.Size = new global::System.Drawing.Size(121, 17);
		Software_SystemComponents_RadioButton1.TabIndex = 140;
		Software_SystemComponents_RadioButton1.TabStop = true;
		Software_SystemComponents_RadioButton1.Text = "System Components";
		Software_SystemComponents_RadioButton1.UseVisualStyleBackColor = true;
		// 
		// Software_Updates_RadioButton1
		// 
		Software_Updates_RadioButton1.AutoSize = true;
		Software_Updates_RadioButton1.Location = new global::System.Drawing.Point(185, 33);
		Software_Updates_RadioButton1.Name = "Software_Updates_RadioButton1";
		Software_Updates_RadioButton1.Size = new global::System.Drawing.Size(65, 17);
		Software_Updates_RadioButton1.TabIndex = 139;
		Software_Updates_RadioButton1.TabStop = true;
		Software_Updates_RadioButton1.Text = "Updates";
		Software_Updates_RadioButton1.UseVisualStyleBackColor = true;
		// 
		// Software_Products_RadioButton1
		// 
		Software_Products_RadioButton1.AutoSize = true;
		Software_Products_RadioButton1.Checked = true;
		Software_Products_RadioButton1.Location = new global::System.Drawing.Point(91, 33);
		Software_Products_RadioButton1.Name = "Software_Products_RadioButton1";
		Software_Products_RadioButton1.Size = new global::System.Drawing.Size(88, 17);
		Software_Products_RadioButton1.TabIndex = 138;
		Software_Products_RadioButton1.TabStop = true;
		Software_Products_RadioButton1.Text = "SW Products";
		Software_Products_RadioButton1.UseVisualStyleBackColor = true;
		// 
		// The_DataGridView
		// 
		The_DataGridView.AllowUserToAddRows = false;
		The_DataGridView.AllowUserToDeleteRows = false;
		The_DataGridView.AllowUserToOrderColumns = true;
		The_DataGridView.Anchor = global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Bottom | global::System.Windows.Forms.AnchorStyles.Left | global::System.Windows.Forms.AnchorStyles.Right;
		The_DataGridView.AutoGenerateColumns = false;
		The_DataGridView.BackgroundColor = global::System.Drawing.SystemColors.ControlLightLight;
		The_DataGridView.BorderStyle = global::System.Windows.Forms.BorderStyle.None;
		The_DataGridView.ColumnHeadersHeightSizeMode = global::System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
		The_DataGridView.Columns.AddRange(new global::System.Windows.Forms.DataGridViewColumn[] {SystemName, DisplayNameDataGridViewTextBoxColumn, DisplayVersionDataGridViewTextBoxColumn, Profile, InstallDateDataGridViewTextBoxColumn, InstallLocationDataGridViewTextBoxColumn, InstallSourceDataGridViewTextBoxColumn, UninstallStringDataGridViewTextBoxColumn, ProductCodeDataGridViewTextBoxColumn, DataGridViewTextBoxColumn77});
		The_DataGridView.DataSource = SWSysInstallations1BindingSource;
		DataGridViewCellStyle1.Alignment = global::System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
		DataGridViewCellStyle1.BackColor = global::System.Drawing.SystemColors.Window;
		DataGridViewCellStyle1.Font = new global::System.Drawing.Font("Microsoft Sans Serif", 8.25F, global::System.Drawing.FontStyle.Regular, global::System.Drawing.GraphicsUnit.Point, Conversions.ToByte(0));
		DataGridViewCellStyle1.ForeColor = global::System.Drawing.SystemColors.ControlText;
		DataGridViewCellStyle1.SelectionBackColor = global::System.Drawing.SystemColors.GradientActiveCaption;
		DataGridViewCellStyle1.SelectionForeColor = global::System.Drawing.SystemColors.HighlightText;
		DataGridViewCellStyle1.WrapMode = global::System.Windows.Forms.DataGridViewTriState.False;
		The_DataGridView.DefaultCellStyle = DataGridViewCellStyle1;
		The_DataGridView.Location = new global::System.Drawing.Point(0, 56);
		The_DataGridView.Name = "The_DataGridView";
		The_DataGridView.ReadOnly = true;
		The_DataGridView.Size = new global::System.Drawing.Size(1028, 496);
		The_DataGridView.TabIndex = 136;
		// 
		// SystemName
		// 
		SystemName.AutoSizeMode = global::System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells;
		SystemName.DataPropertyName = "SystemName";
		SystemName.Frozen = true;
		SystemName.HeaderText = "System Name";
		SystemName.Name = "SystemName";
		SystemName.ReadOnly = true;
		SystemName.Resizable = global::System.Windows.Forms.DataGridViewTriState.True;
		SystemName.SortMode = global::System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
		SystemName.Width = 89;
		// 
		// DisplayNameDataGridViewTextBoxColumn
		// 
		DisplayNameDataGridViewTextBoxColumn.DataPropertyName = "DisplayName";
		DisplayNameDataGridViewTextBoxColumn.HeaderText = "SW Name";
		DisplayNameDataGridViewTextBoxColumn.Name = "DisplayNameDataGridViewTextBoxColumn";
		DisplayNameDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// DisplayVersionDataGridViewTextBoxColumn
		// 
		DisplayVersionDataGridViewTextBoxColumn.DataPropertyName = "DisplayVersion";
		DisplayVersionDataGridViewTextBoxColumn.HeaderText = "SW Version";
		DisplayVersionDataGridViewTextBoxColumn.Name = "DisplayVersionDataGridViewTextBoxColumn";
		DisplayVersionDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// Profile
		// 
		Profile.DataPropertyName = "Profile";
		Profile.HeaderText = "Profile";
		Profile.Name = "Profile";
		Profile.ReadOnly = true;
		// 
		// InstallDateDataGridViewTextBoxColumn
		// 
		InstallDateDataGridViewTextBoxColumn.DataPropertyName = "InstallDate";
		InstallDateDataGridViewTextBoxColumn.HeaderText = "Install Date";
		InstallDateDataGridViewTextBoxColumn.Name = "InstallDateDataGridViewTextBoxColumn";
		InstallDateDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// InstallLocationDataGridViewTextBoxColumn
		// 
		InstallLocationDataGridViewTextBoxColumn.DataPropertyName = "InstallLocation";
		InstallLocationDataGridViewTextBoxColumn.HeaderText = "Install Location";
		InstallLocationDataGridViewTextBoxColumn.Name = "InstallLocationDataGridViewTextBoxColumn";
		InstallLocationDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// InstallSourceDataGridViewTextBoxColumn
		// 
		InstallSourceDataGridViewTextBoxColumn.DataPropertyName = "InstallSource";
		InstallSourceDataGridViewTextBoxColumn.HeaderText = "Install Source";
		InstallSourceDataGridViewTextBoxColumn.Name = "InstallSourceDataGridViewTextBoxColumn";
		InstallSourceDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// UninstallStringDataGridViewTextBoxColumn
		// 
		UninstallStringDataGridViewTextBoxColumn.DataPropertyName = "UninstallString";
		UninstallStringDataGridViewTextBoxColumn.HeaderText = "Uninstall String";
		UninstallStringDataGridViewTextBoxColumn.Name = "UninstallStringDataGridViewTextBoxColumn";
		UninstallStringDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// ProductCodeDataGridViewTextBoxColumn
		// 
		ProductCodeDataGridViewTextBoxColumn.DataPropertyName = "ProductCode";
		ProductCodeDataGridViewTextBoxColumn.HeaderText = "Product Code";
		ProductCodeDataGridViewTextBoxColumn.Name = "ProductCodeDataGridViewTextBoxColumn";
		ProductCodeDataGridViewTextBoxColumn.ReadOnly = true;
		// 
		// DataGridViewTextBoxColumn77
		// 
		DataGridViewTextBoxColumn77.DataPropertyName = "Last_ScanTime";
		DataGridViewTextBoxColumn77.HeaderText = "Last Scan";
		DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77";
		DataGridViewTextBoxColumn77.ReadOnly = true;
		// 
		// SWSysInstallations1BindingSource
		// 
		SWSysInstallations1BindingSource.DataMember = "SW_Sys_Installations_1";
		SWSysInstallations1BindingSource.DataSource = Asset_Dataset;
		// 
		// Asset_Dataset
		// 
		Asset_Dataset.DataSetName = "Asset_Dataset";
		Asset_Dataset.SchemaSerializationMode = global::System.Data.SchemaSerializationMode.IncludeSchema;
		// 
		// Label45
		// 
		Label45.AutoSize = true;
		Label45.Location = new global::System.Drawing.Point(3, 9);
		Label45.Name = "Label45";
		Label45.Size = new global::System.Drawing.Size(82, 13);
		Label45.TabIndex = 137;
		Label45.Text = "Select Software";
		// 
		// Inventory_Select_SW_ComboBox
		// 
		Inventory_Select_SW_ComboBox.Anchor = global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Left | global::System.Windows.Forms.AnchorStyles.Right;
		Inventory_Select_SW_ComboBox.AutoCompleteMode = global::System.Windows.Forms.AutoCompleteMode.SuggestAppend;
		Inventory_Select_SW_ComboBox.AutoCompleteSource = global::System.Windows.Forms.AutoCompleteSource.ListItems;
		Inventory_Select_SW_ComboBox.DataSource = DistinctSoftwareBindingSource;
		Inventory_Select_SW_ComboBox.DisplayMember = "DisplayName";
		Inventory_Select_SW_ComboBox.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
		Inventory_Select_SW_ComboBox.DropDownWidth = 400;
		Inventory_Select_SW_ComboBox.FormattingEnabled = true;
		Inventory_Select_SW_ComboBox.Location = new global::System.Drawing.Point(91, 6);
		Inventory_Select_SW_ComboBox.Name = "Inventory_Select_SW_ComboBox";
		Inventory_Select_SW_ComboBox.Size = new global::System.Drawing.Size(800, 21);
		Inventory_Select_SW_ComboBox.TabIndex = 135;
		Inventory_Select_SW_ComboBox.ValueMember = "DisplayName";
		// 
		// DistinctSoftwareBindingSource
		// 
		DistinctSoftwareBindingSource.DataMember = "Distinct_Software";
		DistinctSoftwareBindingSource.DataSource = Asset_Dataset;
		// 
		// Distinct_SoftwareTableAdapter
		// 
		Distinct_SoftwareTableAdapter.ClearBeforeFill = true;
		// 
		// Refresh_Button
		// 
		Refresh_Button.Anchor = global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right;
		Refresh_Button.BackColor = global::System.Drawing.SystemColors.ControlLightLight;
		Refresh_Button.BackgroundImage = My.Resources.Resources.Redo_Transparant;
		Refresh_Button.BackgroundImageLayout = global::System.Windows.Forms.ImageLayout.Stretch;
		Refresh_Button.Location = new global::System.Drawing.Point(978, 6);
		Refresh_Button.Margin = new global::System.Windows.Forms.Padding(2);
		Refresh_Button.Name = "Refresh_Button";
		Refresh_Button.Size = new global::System.Drawing.Size(22, 22);
		Refresh_Button.TabIndex = 148;
		Refresh_Button.TabStop = false;
		Refresh_Button.UseVisualStyleBackColor = false;
		// 
		// SWInstallations1BindingSource
		// 
		SWInstallations1BindingSource.DataMember = "SW_Installations_1";
		SWInstallations1BindingSource.DataSource = Asset_Dataset;
		// 
		// SW_Installations_1TableAdapter
		// 
		SW_Installations_1TableAdapter.ClearBeforeFill = true;
		// 
		// SWUpdates1BindingSource
		// 
		SWUpdates1BindingSource.DataMember = "SW_Updates_1";
		SWUpdates1BindingSource.DataSource = Asset_Dataset;
		// 
		// SW_Updates_1TableAdapter
		// 
		SW_Updates_1TableAdapter.ClearBeforeFill = true;
		// 
		// SW_Sys_Installations_1TableAdapter
		// 
		SW_Sys_Installations_1TableAdapter.ClearBeforeFill = true;
		// 
		// Delete_Button
		// 
		Delete_Button.Anchor = global::System.Windows.Forms.AnchorStyles.Top | global::System.Windows.Forms.AnchorStyles.Right;
		Delete_Button.BackColor = global::System.Drawing.SystemColors.ControlLightLight;
		Delete_Button.BackgroundImage = My.Resources.Resources.Delete_Transparant;
		Delete_Button.BackgroundImageLayout = global::System.Windows.Forms.ImageLayout.Stretch;
		Delete_Button.Location = new global::System.Drawing.Point(1005, 6);
		Delete_Button.Name = "Delete_Button";
		Delete_Button.Size = new global::System.Drawing.Size(22, 22);
		Delete_Button.TabIndex = 151;
		Delete_Button.TabStop = false;
		Delete_Button.UseVisualStyleBackColor = false;
		// 
		// Excel_Button
		// 
		Excel_Button.Anchor = global::System.Windows.Forms.AnchorStyles.Bottom | global::System.Windows.Forms.AnchorStyles.Left;
		Excel_Button.BackColor = global::System.Drawing.SystemColors.ControlLightLight;
		Excel_Button.BackgroundImage = My.Resources.Resources.Spreadsheet;
		Excel_Button.BackgroundImageLayout = global::System.Windows.Forms.ImageLayout.Stretch;
		Excel_Button.Location = new global::System.Drawing.Point(0, 57);
		Excel_Button.Name = "Excel_Button";
		Excel_Button.Size = new global::System.Drawing.Size(38, 31);
		Excel_Button.TabIndex = 154;
		Excel_Button.TabStop = false;
		Excel_Button.UseVisualStyleBackColor = false;
		// 
		// Inventory_Software_Systems_Class
		// 
		AutoScaleDimensions = new global::System.Drawing.SizeF(6.0F, 13.0F);
		AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
		Controls.Add(Excel_Button);
		Controls.Add(Delete_Button);
		Controls.Add(Refresh_Button);
		Controls.Add(Software_SystemComponents_RadioButton1);
		Controls.Add(Software_Updates_RadioButton1);
		Controls.Add(Software_Products_RadioButton1);
		Controls.Add(The_DataGridView);
		Controls.Add(Label45);
		Controls.Add(Inventory_Select_SW_ComboBox);
		Controls.Add(Status_Label);
		Name = "Inventory_Software_Systems_Class";
		Size = new global::System.Drawing.Size(1030, 570);
		((global::System.ComponentModel.ISupportInitialize)The_DataGridView).EndInit();
		((global::System.ComponentModel.ISupportInitialize)SWSysInstallations1BindingSource).EndInit();
		((global::System.ComponentModel.ISupportInitialize)Asset_Dataset).EndInit();
		((global::System.ComponentModel.ISupportInitialize)DistinctSoftwareBindingSource).EndInit();
		((global::System.ComponentModel.ISupportInitialize)SWInstallations1BindingSource).EndInit();
		((global::System.ComponentModel.ISupportInitialize)SWUpdates1BindingSource).EndInit();
		ResumeLayout(false);
		PerformLayout();
	}

	internal global::System.Windows.Forms.Label Status_Label
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Status_Label;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Status_Label = value;
		}
	}
	private global::System.Windows.Forms.Label _Status_Label;


	internal global::System.Windows.Forms.RadioButton Software_SystemComponents_RadioButton1
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Software_SystemComponents_RadioButton1;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Software_SystemComponents_RadioButton1 = value;
		}
	}
	private global::System.Windows.Forms.RadioButton _Software_SystemComponents_RadioButton1;

	internal global::System.Windows.Forms.RadioButton Software_Updates_RadioButton1
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Software_Updates_RadioButton1;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			EventHandler value_CheckedChanged = Software_Updates_RadioButton1_CheckedChanged;
			if (_Software_Updates_RadioButton1 is not null)
			{
				_Software_Updates_RadioButton1.CheckedChanged -= value_CheckedChanged;
			}

			_Software_Updates_RadioButton1 = value;
			if (_Software_Updates_RadioButton1 is not null)
			{
				_Software_Updates_RadioButton1.CheckedChanged += value_CheckedChanged;
			}
		}
	}
	private global::System.Windows.Forms.RadioButton _Software_Updates_RadioButton1;

	internal global::System.Windows.Forms.RadioButton Software_Products_RadioButton1
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Software_Products_RadioButton1;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			EventHandler value_CheckedChanged = Software_Products_RadioButton1_CheckedChanged;
			if (_Software_Products_RadioButton1 is not null)
			{
				_Software_Products_RadioButton1.CheckedChanged -= value_CheckedChanged;
			}

			_Software_Products_RadioButton1 = value;
			if (_Software_Products_RadioButton1 is not null)
			{
				_Software_Products_RadioButton1.CheckedChanged += value_CheckedChanged;
			}
		}
	}
	private global::System.Windows.Forms.RadioButton _Software_Products_RadioButton1;

	internal global::System.Windows.Forms.DataGridView The_DataGridView
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _The_DataGridView;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			DataGridViewColumnEventHandler value_ColumnDisplayIndexChanged = SW_Installations_1DataGridView1_ColumnDisplayIndexChanged;
			DataGridViewCellMouseEventHandler value_CellContentClick = the_DataGridView_CellContentClick;
			PaintEventHandler value_Paint = The_DataGridView_Paint;
			if (_The_DataGridView is not null)
			{
				_The_DataGridView.ColumnDisplayIndexChanged -= value_ColumnDisplayIndexChanged;
				_The_DataGridView.CellMouseDown -= value_CellContentClick;
				_The_DataGridView.Paint -= value_Paint;
			}

			_The_DataGridView = value;
			if (_The_DataGridView is not null)
			{
				_The_DataGridView.ColumnDisplayIndexChanged += value_ColumnDisplayIndexChanged;
				_The_DataGridView.CellMouseDown += value_CellContentClick;
				_The_DataGridView.Paint += value_Paint;
			}
		}
	}
	private global::System.Windows.Forms.DataGridView _The_DataGridView;

	internal global::System.Windows.Forms.Label Label45
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Label45;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Label45 = value;
		}
	}
	private global::System.Windows.Forms.Label _Label45;

	internal global::System.Windows.Forms.ComboBox Inventory_Select_SW_ComboBox
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Inventory_Select_SW_ComboBox;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			EventHandler value_VisibleChanged = Inventory_Select_SW_ComboBox_VisibilityChanged;
			EventHandler value_SelectedIndexChanged = Inventory_Select_SW_ComboBox_SelectedIndexChanged;
			if (_Inventory_Select_SW_ComboBox is not null)
			{
				_Inventory_Select_SW_ComboBox.VisibleChanged -= value_VisibleChanged;
				_Inventory_Select_SW_ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
			}

			_Inventory_Select_SW_ComboBox = value;
			if (_Inventory_Select_SW_ComboBox is not null)
			{
				_Inventory_Select_SW_ComboBox.VisibleChanged += value_VisibleChanged;
				_Inventory_Select_SW_ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
			}
		}
	}
	private global::System.Windows.Forms.ComboBox _Inventory_Select_SW_ComboBox;

	internal Asset_Dataset Asset_Dataset
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Asset_Dataset;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Asset_Dataset = value;
		}
	}
	private Asset_Dataset _Asset_Dataset;

	internal global::System.Windows.Forms.BindingSource DistinctSoftwareBindingSource
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _DistinctSoftwareBindingSource;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_DistinctSoftwareBindingSource = value;
		}
	}
	private global::System.Windows.Forms.BindingSource _DistinctSoftwareBindingSource;

	internal Asset_DatasetTableAdapters.Distinct_SoftwareTableAdapter Distinct_SoftwareTableAdapter
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Distinct_SoftwareTableAdapter;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Distinct_SoftwareTableAdapter = value;
		}
	}
	private Asset_DatasetTableAdapters.Distinct_SoftwareTableAdapter _Distinct_SoftwareTableAdapter;

	internal global::System.Windows.Forms.Button Refresh_Button
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Refresh_Button;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			EventHandler value_Click = Refresh_Button_Click;
			if (_Refresh_Button is not null)
			{
				_Refresh_Button.Click -= value_Click;
			}

			_Refresh_Button = value;
			if (_Refresh_Button is not null)
			{
				_Refresh_Button.Click += value_Click;
			}
		}
	}
	private global::System.Windows.Forms.Button _Refresh_Button;

	internal global::System.Windows.Forms.BindingSource SWSysInstallations1BindingSource
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SWSysInstallations1BindingSource;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SWSysInstallations1BindingSource = value;
		}
	}
	private global::System.Windows.Forms.BindingSource _SWSysInstallations1BindingSource;

	internal global::System.Windows.Forms.BindingSource SWInstallations1BindingSource
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SWInstallations1BindingSource;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SWInstallations1BindingSource = value;
		}
	}
	private global::System.Windows.Forms.BindingSource _SWInstallations1BindingSource;

	internal Asset_DatasetTableAdapters.SW_Installations_1TableAdapter SW_Installations_1TableAdapter
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SW_Installations_1TableAdapter;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SW_Installations_1TableAdapter = value;
		}
	}
	private Asset_DatasetTableAdapters.SW_Installations_1TableAdapter _SW_Installations_1TableAdapter;

	internal global::System.Windows.Forms.BindingSource SWUpdates1BindingSource
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SWUpdates1BindingSource;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SWUpdates1BindingSource = value;
		}
	}
	private global::System.Windows.Forms.BindingSource _SWUpdates1BindingSource;

	internal Asset_DatasetTableAdapters.SW_Updates_1TableAdapter SW_Updates_1TableAdapter
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SW_Updates_1TableAdapter;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SW_Updates_1TableAdapter = value;
		}
	}
	private Asset_DatasetTableAdapters.SW_Updates_1TableAdapter _SW_Updates_1TableAdapter;

	internal Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter SW_Sys_Installations_1TableAdapter
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SW_Sys_Installations_1TableAdapter;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SW_Sys_Installations_1TableAdapter = value;
		}
	}
	private Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter _SW_Sys_Installations_1TableAdapter;

	internal global::System.Windows.Forms.Button Delete_Button
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Delete_Button;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			EventHandler value_Click = Delete_Button_Click;
			if (_Delete_Button is not null)
			{
				_Delete_Button.Click -= value_Click;
			}

			_Delete_Button = value;
			if (_Delete_Button is not null)
			{
				_Delete_Button.Click += value_Click;
			}
		}
	}
	private global::System.Windows.Forms.Button _Delete_Button;

	internal global::System.Windows.Forms.DataGridViewLinkColumn SystemName
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _SystemName;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_SystemName = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewLinkColumn _SystemName;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn DisplayNameDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _DisplayNameDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_DisplayNameDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _DisplayNameDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn DisplayVersionDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _DisplayVersionDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_DisplayVersionDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _DisplayVersionDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn Profile
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Profile;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_Profile = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _Profile;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn InstallDateDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _InstallDateDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_InstallDateDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _InstallDateDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn InstallLocationDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _InstallLocationDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_InstallLocationDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _InstallLocationDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn InstallSourceDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _InstallSourceDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_InstallSourceDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _InstallSourceDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn UninstallStringDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _UninstallStringDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_UninstallStringDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _UninstallStringDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn ProductCodeDataGridViewTextBoxColumn
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _ProductCodeDataGridViewTextBoxColumn;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_ProductCodeDataGridViewTextBoxColumn = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _ProductCodeDataGridViewTextBoxColumn;

	internal global::System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn77
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _DataGridViewTextBoxColumn77;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			_DataGridViewTextBoxColumn77 = value;
		}
	}
	private global::System.Windows.Forms.DataGridViewTextBoxColumn _DataGridViewTextBoxColumn77;

	internal global::System.Windows.Forms.Button Excel_Button
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		get
		{
			return _Excel_Button;
		}

		[MethodImpl(MethodImplOptions.Synchronized)]
		set
		{
			EventHandler value_Click = Excel_Button_Click;
			if (_Excel_Button is not null)
			{
				_Excel_Button.Click -= value_Click;
			}

			_Excel_Button = value;
			if (_Excel_Button is not null)
			{
				_Excel_Button.Click += value_Click;
			}
		}
	}
	private global::System.Windows.Forms.Button _Excel_Button;
}
