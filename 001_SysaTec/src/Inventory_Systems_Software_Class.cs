/*
 * Lets a user pick one inventoried system from a combo box and view its software rows in a
 * read-only grid, with radio buttons switching between three result sets: products, updates and
 * system components. On Load the Systems table is filled through the main deploy form's adapter.
 * After that, every selection, visibility or radio change calls Get_Selected_System_Software,
 * which fills the matching table of Asset_Dataset filtered by the combo's text and rebinds the
 * grid. Handlers are attached by the control properties' setters, so they exist only once
 * InitializeComponent assigns the controls. Shared state lives in Module1: the SQL_Data_OK flag,
 * the connection cn, the global system name and the user settings.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Management;
using System.Runtime.CompilerServices;
using System.ServiceProcess;
using System.Windows.Forms;
using SysaTec;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
	/// <summary>
	/// A designer-built user control; all of its controls, binding sources and table adapters are
	/// created in InitializeComponent and reached through the properties below.
	/// </summary>
	[DesignerGenerated()]
	public class Inventory_Systems_Software_Class : UserControl
	{

	//UserControl overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The components container, which owns the BindingSources created with it, is disposed
			// only on an explicit Dispose and not from a finalizer; the finally block makes base
			// cleanup run even if that throws.
			try
			{
				if (disposing && (components != null))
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
			this.components = new System.ComponentModel.Container();
			DataGridViewCellStyle DataGridViewCellStyle1 = new DataGridViewCellStyle();
			this.Status_Label = new System.Windows.Forms.Label();
			this.Software_SystemComponents_RadioButton = new System.Windows.Forms.RadioButton();
			this.Software_Updates_RadioButton = new System.Windows.Forms.RadioButton();
			this.Software_Products_RadioButton = new System.Windows.Forms.RadioButton();
			this.Label44 = new System.Windows.Forms.Label();
			this.Inventory_Select_System_ComboBox = new System.Windows.Forms.ComboBox();
			this.The_DataGridView = new System.Windows.Forms.DataGridView();
			this.SystemsBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.Asset_Dataset = new SysaTec.Asset_Dataset();
			this.SystemsSoftwareFK02BindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.SystemsTableAdapter = new SysaTec.Asset_DatasetTableAdapters.SystemsTableAdapter();
			this.Systems_SoftwareTableAdapter = new SysaTec.Asset_DatasetTableAdapters.Systems_SoftwareTableAdapter();
			this.SystemName = new DataGridViewLinkColumn();
			this.DisplayName = new DataGridViewTextBoxColumn();
			this.DisplayVersion = new DataGridViewTextBoxColumn();
			this.Profile = new DataGridViewTextBoxColumn();
			this.InstallDateDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
			this.InstallLocationDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
			this.InstallSource = new DataGridViewTextBoxColumn();
			this.UninstallString = new DataGridViewTextBoxColumn();
			this.ProductCode = new DataGridViewTextBoxColumn();
			this.Last_scanTime = new DataGridViewTextBoxColumn();
			this.SWInstallations1BindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.SystemsSoftwareBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.SW_Installations_1TableAdapter = new SysaTec.Asset_DatasetTableAdapters.SW_Installations_1TableAdapter();
			this.SWSysInstallations1BindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.SW_Sys_Installations_1TableAdapter = new SysaTec.Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter();
			this.Refresh_Button = new System.Windows.Forms.Button();
			this.SWUpdatesBindingSource = new System.Windows.Forms.BindingSource(this.components);
			this.SW_Updates_1TableAdapter = new SysaTec.Asset_DatasetTableAdapters.SW_Updates_1TableAdapter();
			this.Delete_Button = new System.Windows.Forms.Button();
			this.Excel_Button = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)this.SystemsBindingSource).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.Asset_Dataset).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.The_DataGridView).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.SWInstallations1BindingSource).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.SystemsSoftwareFK02BindingSource).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.SystemsSoftwareBindingSource).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.SWSysInstallations1BindingSource).BeginInit();
			((System.ComponentModel.ISupportInitialize)this.SWUpdatesBindingSource).BeginInit();
			this.SuspendLayout();
			//
			//Status_Label
			//
			this.Status_Label.AutoSize = true;
			this.Status_Label.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.Status_Label.Location = new System.Drawing.Point(0, 521);
			this.Status_Label.Name = "Status_Label";
			this.Status_Label.Size = new System.Drawing.Size(86, 13);
			this.Status_Label.TabIndex = 134;
			this.Status_Label.Text = "STATUS LABEL";
			//
			//Software_SystemComponents_RadioButton
			//
			this.Software_SystemComponents_RadioButton.AutoSize = true;
			this.Software_SystemComponents_RadioButton.Location = new System.Drawing.Point(256, 33);
			this.Software_SystemComponents_RadioButton.Name = "Software_SystemComponents_RadioButton";
			this.Software_SystemComponents_RadioButton.Size = new System.Drawing.Size(121, 17);
			this.Software_SystemComponents_RadioButton.TabIndex = 140;
			this.Software_SystemComponents_RadioButton.TabStop = true;
			this.Software_SystemComponents_RadioButton.Text = "System Components";
			this.Software_SystemComponents_RadioButton.UseVisualStyleBackColor = true;
			//
			//Software_Updates_RadioButton
			//
			this.Software_Updates_RadioButton.AutoSize = true;
			this.Software_Updates_RadioButton.Location = new System.Drawing.Point(185, 33);
			this.Software_Updates_RadioButton.Name = "Software_Updates_RadioButton";
			this.Software_Updates_RadioButton.Size = new System.Drawing.Size(65, 17);
			this.Software_Updates_RadioButton.TabIndex = 139;
			this.Software_Updates_RadioButton.TabStop = true;
			this.Software_Updates_RadioButton.Text = "Updates";
			this.Software_Updates_RadioButton.UseVisualStyleBackColor = true;
			//
			//Software_Products_RadioButton
			//
			this.Software_Products_RadioButton.AutoSize = true;
			this.Software_Products_RadioButton.Checked = true;
			this.Software_Products_RadioButton.Location = new System.Drawing.Point(91, 33);
			this.Software_Products_RadioButton.Name = "Software_Products_RadioButton";
			this.Software_Products_RadioButton.Size = new System.Drawing.Size(88, 17);
			this.Software_Products_RadioButton.TabIndex = 138;
			this.Software_Products_RadioButton.TabStop = true;
			this.Software_Products_RadioButton.Text = "SW Products";
			this.Software_Products_RadioButton.UseVisualStyleBackColor = true;
			//
			//Label44
			//
			this.Label44.AutoSize = true;
			this.Label44.Location = new System.Drawing.Point(11, 9);
			this.Label44.Name = "Label44";
			this.Label44.Size = new System.Drawing.Size(74, 13);
			this.Label44.TabIndex = 137;
			this.Label44.Text = "Select System";
			//
			//Inventory_Select_System_ComboBox
			//
			this.Inventory_Select_System_ComboBox.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			this.Inventory_Select_System_ComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend;
			this.Inventory_Select_System_ComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems;
			this.Inventory_Select_System_ComboBox.DataSource = this.SystemsBindingSource;
			this.Inventory_Select_System_ComboBox.DisplayMember = "SystemName";
			this.Inventory_Select_System_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.Inventory_Select_System_ComboBox.DropDownWidth = 400;
			this.Inventory_Select_System_ComboBox.FormattingEnabled = true;
			this.Inventory_Select_System_ComboBox.Location = new System.Drawing.Point(91, 6);
			this.Inventory_Select_System_ComboBox.MaxDropDownItems = 16;
			this.Inventory_Select_System_ComboBox.Name = "Inventory_Select_System_ComboBox";
			this.Inventory_Select_System_ComboBox.Size = new System.Drawing.Size(800, 21);
			this.Inventory_Select_System_ComboBox.TabIndex = 136;
			this.Inventory_Select_System_ComboBox.ValueMember = "Systems_ID";
			//
			//The_DataGridView
			//
			this.The_DataGridView.AllowUserToAddRows = false;
			this.The_DataGridView.AllowUserToDeleteRows = false;
			this.The_DataGridView.AllowUserToOrderColumns = true;
			this.The_DataGridView.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			this.The_DataGridView.AutoGenerateColumns = false;
			this.The_DataGridView.BackgroundColor = System.Drawing.SystemColors.ControlLightLight;
			this.The_DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None;
			DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
			DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
			DataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, System.Convert.ToByte(0));
			DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
			DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption;
			DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
			DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
			this.The_DataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1;
			this.The_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.The_DataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {this.SystemName, this.DisplayName, this.DisplayVersion, this.Profile, this.InstallDateDataGridViewTextBoxColumn, this.InstallLocationDataGridViewTextBoxColumn, this.InstallSource, this.UninstallString, this.ProductCode, this.Last_scanTime});
			this.The_DataGridView.DataSource = this.SWInstallations1BindingSource;
			this.The_DataGridView.Location = new System.Drawing.Point(0, 56);
			this.The_DataGridView.Name = "The_DataGridView";
			this.The_DataGridView.ReadOnly = true;
			this.The_DataGridView.Size = new System.Drawing.Size(1028, 462);
			this.The_DataGridView.TabIndex = 141;
			//
			//SystemsBindingSource
			//
			this.SystemsBindingSource.DataMember = "Systems";
			this.SystemsBindingSource.DataSource = this.Asset_Dataset;
			//
			//Asset_Dataset
			//
			this.Asset_Dataset.DataSetName = "Asset_Dataset";
			this.Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
			//
			//SystemsSoftwareFK02BindingSource
			//
			this.SystemsSoftwareFK02BindingSource.DataMember = "Systems_Software_FK02";
			this.SystemsSoftwareFK02BindingSource.DataSource = this.SystemsBindingSource;
			//
			//SystemsTableAdapter
			//
			this.SystemsTableAdapter.ClearBeforeFill = true;
			//
			//Systems_SoftwareTableAdapter
			//
			this.Systems_SoftwareTableAdapter.ClearBeforeFill = true;
			//
			//SystemName
			//
			this.SystemName.DataPropertyName = "SystemName";
			this.SystemName.Frozen = true;
			this.SystemName.HeaderText = "System Name";
			this.SystemName.Name = "SystemName";
			this.SystemName.ReadOnly = true;
			this.SystemName.Resizable = System.Windows.Forms.DataGridViewTriState.True;
			this.SystemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
			//
			//DisplayName
			//
			this.DisplayName.DataPropertyName = "DisplayName";
			this.DisplayName.HeaderText = "SW Name";
			this.DisplayName.Name = "DisplayName";
			this.DisplayName.ReadOnly = true;
			//
			//DisplayVersion
			//
			this.DisplayVersion.DataPropertyName = "DisplayVersion";
			this.DisplayVersion.HeaderText = "SW Version";
			this.DisplayVersion.Name = "DisplayVersion";
			this.DisplayVersion.ReadOnly = true;
			//
			//Profile
			//
			this.Profile.DataPropertyName = "Profile";
			this.Profile.HeaderText = "Profile";
			this.Profile.Name = "Profile";
			this.Profile.ReadOnly = true;
			//
			//InstallDateDataGridViewTextBoxColumn
			//
			this.InstallDateDataGridViewTextBoxColumn.DataPropertyName = "InstallDate";
			this.InstallDateDataGridViewTextBoxColumn.HeaderText = "Install Date";
			this.InstallDateDataGridViewTextBoxColumn.Name = "InstallDateDataGridViewTextBoxColumn";
			this.InstallDateDataGridViewTextBoxColumn.ReadOnly = true;
			//
			//InstallLocationDataGridViewTextBoxColumn
			//
			this.InstallLocationDataGridViewTextBoxColumn.DataPropertyName = "InstallLocation";
			this.InstallLocationDataGridViewTextBoxColumn.HeaderText = "Install Location";
			this.InstallLocationDataGridViewTextBoxColumn.Name = "InstallLocationDataGridViewTextBoxColumn";
			this.InstallLocationDataGridViewTextBoxColumn.ReadOnly = true;
			//
			//InstallSource
			//
			this.InstallSource.DataPropertyName = "InstallSource";
			this.InstallSource.HeaderText = "Install Source";
			this.InstallSource.Name = "InstallSource";
			this.InstallSource.ReadOnly = true;
			//
			//UninstallString
			//
			this.UninstallString.DataPropertyName = "UninstallString";
			this.UninstallString.HeaderText = "Uninstall String";
			this.UninstallString.Name = "UninstallString";
			this.UninstallString.ReadOnly = true;
			//
			//ProductCode
			//
			this.ProductCode.DataPropertyName = "ProductCode";
			this.ProductCode.HeaderText = "Product Code";
			this.ProductCode.Name = "ProductCode";
			this.ProductCode.ReadOnly = true;
			//
			//Last_scanTime
			//
			this.Last_scanTime.DataPropertyName = "Last_ScanTime";
			this.Last_scanTime.HeaderText = "Last Scan";
			this.Last_scanTime.Name = "Last_scanTime";
			this.Last_scanTime.ReadOnly = true;
			//
			//SWInstallations1BindingSource
			//
			this.SWInstallations1BindingSource.DataMember = "SW_Installations_1";
			this.SWInstallations1BindingSource.DataSource = this.Asset_Dataset;
			//
			//SystemsSoftwareBindingSource
			//
			this.SystemsSoftwareBindingSource.DataMember = "Systems_Software";
			this.SystemsSoftwareBindingSource.DataSource = this.Asset_Dataset;
			//
			//SW_Installations_1TableAdapter
			//
			this.SW_Installations_1TableAdapter.ClearBeforeFill = true;
			//
			//SWSysInstallations1BindingSource
			//
			this.SWSysInstallations1BindingSource.DataMember = "SW_Sys_Installations_1";
			this.SWSysInstallations1BindingSource.DataSource = this.Asset_Dataset;
			//
			//SW_Sys_Installations_1TableAdapter
			//
			this.SW_Sys_Installations_1TableAdapter.ClearBeforeFill = true;
			//
			//Refresh_Button
			//
			this.Refresh_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.Refresh_Button.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Refresh_Button.BackgroundImage = global::SysaTec.My.Resources.Resources.Redo_Transparant;
			this.Refresh_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.Refresh_Button.Location = new System.Drawing.Point(981, 6);
			this.Refresh_Button.Margin = new System.Windows.Forms.Padding(2);
			this.Refresh_Button.Name = "Refresh_Button";
			this.Refresh_Button.Size = new System.Drawing.Size(22, 22);
			this.Refresh_Button.TabIndex = 148;
			this.Refresh_Button.TabStop = false;
			this.Refresh_Button.UseVisualStyleBackColor = false;
			//
			//SWUpdatesBindingSource
			//
			this.SWUpdatesBindingSource.DataMember = "SW_Updates_1";
			this.SWUpdatesBindingSource.DataSource = this.Asset_Dataset;
			//
			//SW_Updates_1TableAdapter
			//
			this.SW_Updates_1TableAdapter.ClearBeforeFill = true;
			//
			//Delete_Button
			//
			this.Delete_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
			this.Delete_Button.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Delete_Button.BackgroundImage = global::SysaTec.My.Resources.Resources.Delete_Transparant;
			this.Delete_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.Delete_Button.Location = new System.Drawing.Point(1008, 6);
			this.Delete_Button.Name = "Delete_Button";
			this.Delete_Button.Size = new System.Drawing.Size(22, 22);
			this.Delete_Button.TabIndex = 150;
			this.Delete_Button.TabStop = false;
			this.Delete_Button.UseVisualStyleBackColor = false;
			//
			//Excel_Button
			//
			this.Excel_Button.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left);
			this.Excel_Button.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Excel_Button.BackgroundImage = global::SysaTec.My.Resources.Resources.Spreadsheet;
			this.Excel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
			this.Excel_Button.Location = new System.Drawing.Point(2, 59);
			this.Excel_Button.Name = "Excel_Button";
			this.Excel_Button.Size = new System.Drawing.Size(38, 31);
			this.Excel_Button.TabIndex = 154;
			this.Excel_Button.TabStop = false;
			this.Excel_Button.UseVisualStyleBackColor = false;
			//
			//Inventory_Systems_Software_Class
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.Excel_Button);
			this.Controls.Add(this.Delete_Button);
			this.Controls.Add(this.Refresh_Button);
			this.Controls.Add(this.The_DataGridView);
			this.Controls.Add(this.Software_SystemComponents_RadioButton);
			this.Controls.Add(this.Software_Updates_RadioButton);
			this.Controls.Add(this.Software_Products_RadioButton);
			this.Controls.Add(this.Label44);
			this.Controls.Add(this.Inventory_Select_System_ComboBox);
			this.Controls.Add(this.Status_Label);
			this.Name = "Inventory_Systems_Software_Class";
			this.Size = new System.Drawing.Size(1030, 534);
			((System.ComponentModel.ISupportInitialize)this.SystemsBindingSource).EndInit();
			((System.ComponentModel.ISupportInitialize)this.Asset_Dataset).EndInit();
			((System.ComponentModel.ISupportInitialize)this.The_DataGridView).EndInit();
			((System.ComponentModel.ISupportInitialize)this.SWInstallations1BindingSource).EndInit();
			((System.ComponentModel.ISupportInitialize)this.SystemsSoftwareFK02BindingSource).EndInit();
			((System.ComponentModel.ISupportInitialize)this.SystemsSoftwareBindingSource).EndInit();
			((System.ComponentModel.ISupportInitialize)this.SWSysInstallations1BindingSource).EndInit();
			((System.ComponentModel.ISupportInitialize)this.SWUpdatesBindingSource).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		/// <summary>
		/// Controls without handlers use a plain wrapper that just stores the value; the
		/// Synchronized attribute locks the instance for the duration of the set.
		/// </summary>
		internal virtual System.Windows.Forms.Label Status_Label {
			get {
				return _Status_Label;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Status_Label = value;
			}
		}
		private System.Windows.Forms.Label _Status_Label;

		/// <summary>
		/// The setter detaches the handler from the previous control and attaches it to the new
		/// one. Assigning the control in InitializeComponent is therefore what wires its
		/// CheckedChanged, and replacing the control later moves the handler without leaving it on
		/// the old one.
		/// </summary>
		internal virtual System.Windows.Forms.RadioButton Software_SystemComponents_RadioButton {
			get {
				return _Software_SystemComponents_RadioButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_CheckedChanged = this.SystemComponents_RadioButton_CheckedChanged;
				RadioButton temp = _Software_SystemComponents_RadioButton;
				if (temp != null)
				{
					temp.CheckedChanged -= value_CheckedChanged;
				}
				_Software_SystemComponents_RadioButton = value;
				temp = _Software_SystemComponents_RadioButton;
				if (temp != null)
				{
					temp.CheckedChanged += value_CheckedChanged;
				}
			}
		}
		private System.Windows.Forms.RadioButton _Software_SystemComponents_RadioButton;

		/// <summary>
		/// This button is wired to Software_Products_RadioButton_CheckedChanged, and the products
		/// button below to Software_Updates_RadioButton_CheckedChanged; each handler tests the
		/// Checked state of the button it is attached to.
		/// </summary>
		internal virtual System.Windows.Forms.RadioButton Software_Updates_RadioButton {
			get {
				return _Software_Updates_RadioButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_CheckedChanged = this.Software_Products_RadioButton_CheckedChanged;
				RadioButton temp = _Software_Updates_RadioButton;
				if (temp != null)
				{
					temp.CheckedChanged -= value_CheckedChanged;
				}
				_Software_Updates_RadioButton = value;
				temp = _Software_Updates_RadioButton;
				if (temp != null)
				{
					temp.CheckedChanged += value_CheckedChanged;
				}
			}
		}
		private System.Windows.Forms.RadioButton _Software_Updates_RadioButton;

		internal virtual System.Windows.Forms.RadioButton Software_Products_RadioButton {
			get {
				return _Software_Products_RadioButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_CheckedChanged = this.Software_Updates_RadioButton_CheckedChanged;
				RadioButton temp = _Software_Products_RadioButton;
				if (temp != null)
				{
					temp.CheckedChanged -= value_CheckedChanged;
				}
				_Software_Products_RadioButton = value;
				temp = _Software_Products_RadioButton;
				if (temp != null)
				{
					temp.CheckedChanged += value_CheckedChanged;
				}
			}
		}
		private System.Windows.Forms.RadioButton _Software_Products_RadioButton;

		internal virtual System.Windows.Forms.Label Label44 {
			get {
				return _Label44;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label44 = value;
			}
		}
		private System.Windows.Forms.Label _Label44;

		/// <summary>
		/// VisibleChanged reloads the grid when the combo becomes visible, and SelectedIndexChanged
		/// reloads it on every new selection.
		/// </summary>
		internal virtual System.Windows.Forms.ComboBox Inventory_Select_System_ComboBox {
			get {
				return _Inventory_Select_System_ComboBox;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_VisibleChanged = this.Inventory_Select_System_ComboBox_VisibilityChanged;
				EventHandler value_SelectedIndexChanged = this.Inventory_Select_System_ComboBox_SelectedIndexChanged;
				ComboBox temp = _Inventory_Select_System_ComboBox;
				if (temp != null)
				{
					temp.VisibleChanged -= value_VisibleChanged;
					temp.SelectedIndexChanged -= value_SelectedIndexChanged;
				}
				_Inventory_Select_System_ComboBox = value;
				temp = _Inventory_Select_System_ComboBox;
				if (temp != null)
				{
					temp.VisibleChanged += value_VisibleChanged;
					temp.SelectedIndexChanged += value_SelectedIndexChanged;
				}
			}
		}
		private System.Windows.Forms.ComboBox _Inventory_Select_System_ComboBox;

		/// <summary>
		/// ColumnDisplayIndexChanged saves the column layout, CellMouseDown handles system-name
		/// clicks and right-click selection, and Paint keeps the Excel button over the grid's
		/// header corner.
		/// </summary>
		internal virtual System.Windows.Forms.DataGridView The_DataGridView {
			get {
				return _The_DataGridView;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				DataGridViewColumnEventHandler value_ColumnDisplayIndexChanged = this.SW_Installations_1DataGridView_ColumnDisplayIndexChanged;
				DataGridViewCellMouseEventHandler value_CellMouseDown = this.the_DataGridView_CellContentClick;
				PaintEventHandler value_Paint = this.The_DataGridView_Paint;
				DataGridView temp = _The_DataGridView;
				if (temp != null)
				{
					temp.ColumnDisplayIndexChanged -= value_ColumnDisplayIndexChanged;
					temp.CellMouseDown -= value_CellMouseDown;
					temp.Paint -= value_Paint;
				}
				_The_DataGridView = value;
				temp = _The_DataGridView;
				if (temp != null)
				{
					temp.ColumnDisplayIndexChanged += value_ColumnDisplayIndexChanged;
					temp.CellMouseDown += value_CellMouseDown;
					temp.Paint += value_Paint;
				}
			}
		}
		private System.Windows.Forms.DataGridView _The_DataGridView;

		/// <summary>
		/// Feeds the combo box (DisplayMember SystemName, ValueMember Systems_ID), so filling
		/// Asset_Dataset.Systems is what populates the list of systems.
		/// </summary>
		internal virtual System.Windows.Forms.BindingSource SystemsBindingSource {
			get {
				return _SystemsBindingSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SystemsBindingSource = value;
			}
		}
		private System.Windows.Forms.BindingSource _SystemsBindingSource;

		/// <summary>
		/// Typed dataset holding every table this control shows; all of the grid's binding sources
		/// point into it.
		/// </summary>
		internal virtual SysaTec.Asset_Dataset Asset_Dataset {
			get {
				return _Asset_Dataset;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Asset_Dataset = value;
			}
		}
		private SysaTec.Asset_Dataset _Asset_Dataset;

		internal virtual System.Windows.Forms.BindingSource SystemsSoftwareFK02BindingSource {
			get {
				return _SystemsSoftwareFK02BindingSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SystemsSoftwareFK02BindingSource = value;
			}
		}
		private System.Windows.Forms.BindingSource _SystemsSoftwareFK02BindingSource;

		/// <summary>
		/// Load replaces this with the deploy form's adapter instance, so the designer-created
		/// adapter is only held until then.
		/// </summary>
		internal virtual SysaTec.Asset_DatasetTableAdapters.SystemsTableAdapter SystemsTableAdapter {
			get {
				return _SystemsTableAdapter;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SystemsTableAdapter = value;
			}
		}
		private SysaTec.Asset_DatasetTableAdapters.SystemsTableAdapter _SystemsTableAdapter;

		internal virtual SysaTec.Asset_DatasetTableAdapters.Systems_SoftwareTableAdapter Systems_SoftwareTableAdapter {
			get {
				return _Systems_SoftwareTableAdapter;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Systems_SoftwareTableAdapter = value;
			}
		}
		private SysaTec.Asset_DatasetTableAdapters.Systems_SoftwareTableAdapter _Systems_SoftwareTableAdapter;

		internal virtual System.Windows.Forms.BindingSource SWInstallations1BindingSource {
			get {
				return _SWInstallations1BindingSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SWInstallations1BindingSource = value;
			}
		}
		private System.Windows.Forms.BindingSource _SWInstallations1BindingSource;

		internal virtual System.Windows.Forms.BindingSource SystemsSoftwareBindingSource {
			get {
				return _SystemsSoftwareBindingSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SystemsSoftwareBindingSource = value;
			}
		}
		private System.Windows.Forms.BindingSource _SystemsSoftwareBindingSource;

		/// <summary>
		/// Within this control it is used only by Refresh_Button_Click;
		/// Get_Selected_System_Software uses the deploy form's adapters instead.
		/// </summary>
		internal virtual SysaTec.Asset_DatasetTableAdapters.SW_Installations_1TableAdapter SW_Installations_1TableAdapter {
			get {
				return _SW_Installations_1TableAdapter;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SW_Installations_1TableAdapter = value;
			}
		}
		private SysaTec.Asset_DatasetTableAdapters.SW_Installations_1TableAdapter _SW_Installations_1TableAdapter;

		internal virtual System.Windows.Forms.BindingSource SWSysInstallations1BindingSource {
			get {
				return _SWSysInstallations1BindingSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SWSysInstallations1BindingSource = value;
			}
		}
		private System.Windows.Forms.BindingSource _SWSysInstallations1BindingSource;

		internal virtual SysaTec.Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter SW_Sys_Installations_1TableAdapter {
			get {
				return _SW_Sys_Installations_1TableAdapter;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SW_Sys_Installations_1TableAdapter = value;
			}
		}
		private SysaTec.Asset_DatasetTableAdapters.SW_Sys_Installations_1TableAdapter _SW_Sys_Installations_1TableAdapter;

		internal virtual System.Windows.Forms.Button Refresh_Button {
			get {
				return _Refresh_Button;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = this.Refresh_Button_Click;
				Button temp = _Refresh_Button;
				if (temp != null)
				{
					temp.Click -= value_Click;
				}
				_Refresh_Button = value;
				temp = _Refresh_Button;
				if (temp != null)
				{
					temp.Click += value_Click;
				}
			}
		}
		private System.Windows.Forms.Button _Refresh_Button;

		internal virtual System.Windows.Forms.BindingSource SWUpdatesBindingSource {
			get {
				return _SWUpdatesBindingSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SWUpdatesBindingSource = value;
			}
		}
		private System.Windows.Forms.BindingSource _SWUpdatesBindingSource;

		internal virtual SysaTec.Asset_DatasetTableAdapters.SW_Updates_1TableAdapter SW_Updates_1TableAdapter {
			get {
				return _SW_Updates_1TableAdapter;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SW_Updates_1TableAdapter = value;
			}
		}
		private SysaTec.Asset_DatasetTableAdapters.SW_Updates_1TableAdapter _SW_Updates_1TableAdapter;

		internal virtual System.Windows.Forms.Button Delete_Button {
			get {
				return _Delete_Button;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = this.Delete_Button_Click;
				Button temp = _Delete_Button;
				if (temp != null)
				{
					temp.Click -= value_Click;
				}
				_Delete_Button = value;
				temp = _Delete_Button;
				if (temp != null)
				{
					temp.Click += value_Click;
				}
			}
		}
		private System.Windows.Forms.Button _Delete_Button;

		/// <summary>
		/// A link column, so system names render as clickable links; the CellMouseDown handler acts
		/// on those clicks.
		/// </summary>
		internal virtual System.Windows.Forms.DataGridViewLinkColumn SystemName {
			get {
				return _SystemName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_SystemName = value;
			}
		}
		private System.Windows.Forms.DataGridViewLinkColumn _SystemName;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DisplayName {
			get {
				return _DisplayName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_DisplayName = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _DisplayName;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn DisplayVersion {
			get {
				return _DisplayVersion;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_DisplayVersion = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _DisplayVersion;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Profile {
			get {
				return _Profile;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Profile = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _Profile;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn InstallDateDataGridViewTextBoxColumn {
			get {
				return _InstallDateDataGridViewTextBoxColumn;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_InstallDateDataGridViewTextBoxColumn = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _InstallDateDataGridViewTextBoxColumn;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn InstallLocationDataGridViewTextBoxColumn {
			get {
				return _InstallLocationDataGridViewTextBoxColumn;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_InstallLocationDataGridViewTextBoxColumn = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _InstallLocationDataGridViewTextBoxColumn;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn InstallSource {
			get {
				return _InstallSource;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_InstallSource = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _InstallSource;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn UninstallString {
			get {
				return _UninstallString;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_UninstallString = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _UninstallString;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn ProductCode {
			get {
				return _ProductCode;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_ProductCode = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _ProductCode;

		internal virtual System.Windows.Forms.DataGridViewTextBoxColumn Last_scanTime {
			get {
				return _Last_scanTime;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Last_scanTime = value;
			}
		}
		private System.Windows.Forms.DataGridViewTextBoxColumn _Last_scanTime;

		internal virtual System.Windows.Forms.Button Excel_Button {
			get {
				return _Excel_Button;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler value_Click = this.Excel_Button_Click;
				Button temp = _Excel_Button;
				if (temp != null)
				{
					temp.Click -= value_Click;
				}
				_Excel_Button = value;
				temp = _Excel_Button;
				if (temp != null)
				{
					temp.Click += value_Click;
				}
			}
		}
		private System.Windows.Forms.Button _Excel_Button;
	
		public Inventory_Systems_Software_Class() : base()
		{
			Load += Inventory_Systems_Load;

			//This call is required by the Windows Form Designer.
			InitializeComponent();

			// The header height is fixed at 40 px with resizing disabled, so the top-left header
			// cell, and the Excel button sized from it, keep a stable size instead of following
			// the header text as the designer's AutoSize would.
			The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
			The_DataGridView.ColumnHeadersHeight = 40;
			ToolTip tt = new ToolTip();
			tt.IsBalloon = true;
			tt.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
			// Places the Excel button inside the grid's top-left header cell, inset 2 px and 3 px
			// smaller. With the grid at y = 56 and header height 40, the button sits at y = 58 and
			// is 37 px tall. The Paint handler repeats this placement.
			Excel_Button.Top = The_DataGridView.Top + 2;
			Excel_Button.Left = The_DataGridView.Left + 2;
			Excel_Button.Height = The_DataGridView.TopLeftHeaderCell.Size.Height - 3;
			Excel_Button.Width = The_DataGridView.TopLeftHeaderCell.Size.Width - 3;

		}
		/// <summary>
		/// Clears the status text, sets tooltips, gives the grid the deploy form's client context
		/// menu and, when Module1.SQL_Data_OK is set, fills the Systems table.
		/// </summary>
		private void Inventory_Systems_Load(object sender, EventArgs e) // Handles MyBase.Load
		{
			Status_Label.Text = "";
			ToolTip tt_Refresh = new ToolTip();
			tt_Refresh.SetToolTip(Refresh_Button, "Refresh from SQL");
			ToolTip tt_Excel = new ToolTip();
			tt_Excel.SetToolTip(Excel_Button, "Export to Excel");
			ToolTip tt_Delete = new ToolTip();
			tt_Delete.SetToolTip(Delete_Button, "Delete from SQL . . .");
			// The grid shares the deploy form's Clients_ContextMenu; right-clicking a cell also
			// stores that row's system name in Module1.SystemName_Gbl.
			The_DataGridView.ContextMenuStrip = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu;

			if (Module1.SQL_Data_OK)
			{
				// The control is disabled and shows the wait cursor while the fill runs. The
				// finally block restores both even when Fill throws, and the exception then leaves
				// Load.
				this.Cursor = Cursors.WaitCursor; // wait ...
				this.Enabled = false; // grey out
				try
				{
					// Swaps in the deploy form's adapter; filling Systems repopulates the combo
					// box through SystemsBindingSource.
					this.SystemsTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.SystemsTableAdapter;
					this.SystemsTableAdapter.Fill(Asset_Dataset.Systems);
				}
				finally
				{
					this.Cursor = Cursors.Default;
					this.Enabled = true;
				}
			}
			else
			{
				// Get_Selected_System_Software and Delete_Button_Click check the same flag and do
				// nothing while it is false.
				Status_Label.Text = "SQL DB not found. Or no access";
			}
		}
		/// <summary>
		/// Reloads the grid for the system named in the combo box. The first checked radio button,
		/// tested in the order updates, products, system components, decides which deploy-form
		/// adapter runs FillBy_SystemName into which Asset_Dataset table. The matching binding
		/// source then becomes the DataSource of the grid on the deploy form's
		/// inventory_Systems_Software_Panel. Filtering uses the combo's display Text, not
		/// Systems_ID. Any exception is swallowed, leaving whatever was already loaded, and nothing
		/// runs when Module1.SQL_Data_OK is false.
		/// </summary>
		public void Get_Selected_System_Software()
		{
			if (Module1.SQL_Data_OK)
			{
				try
				{
					if (Software_Updates_RadioButton.Checked == true)
					{
						My.MyProject.Forms.SOLMEREN_Deploy_Form.SW_Updates_1TableAdapter.FillBy_SystemName(this.Asset_Dataset.SW_Updates_1, this.Inventory_Select_System_ComboBox.Text);
						My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel.The_DataGridView.DataSource = this.SWUpdatesBindingSource;
					}
					else if (Software_Products_RadioButton.Checked == true)
					{
						My.MyProject.Forms.SOLMEREN_Deploy_Form.SW_Installations_1TableAdapter.FillBy_SystemName(this.Asset_Dataset.SW_Installations_1, this.Inventory_Select_System_ComboBox.Text);
						My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel.The_DataGridView.DataSource = this.SWInstallations1BindingSource;
					}
					else if (Software_SystemComponents_RadioButton.Checked == true)
					{
						My.MyProject.Forms.SOLMEREN_Deploy_Form.SW_Sys_Installations_1TableAdapter.FillBy_SystemName(this.Asset_Dataset.SW_Sys_Installations_1, this.Inventory_Select_System_ComboBox.Text);
						My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel.The_DataGridView.DataSource = this.SWSysInstallations1BindingSource;
					}
					// If no radio button is checked, none of the fills runs and only this repaint
					// happens.
					My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel.The_DataGridView.Refresh();
				}
				catch (Exception ex)
				{
				}
			}
		}
		/// <summary>
		/// Reloads only when the combo becomes visible, so the grid shows the current selection
		/// again; becoming hidden does nothing.
		/// </summary>
		private void Inventory_Select_System_ComboBox_VisibilityChanged(object sender, EventArgs e) // Handles Inventory_Select_System_ComboBox.VisibleChanged
		{
			if (Inventory_Select_System_ComboBox.Visible == true)
			{
				Get_Selected_System_Software();
			}
		}

		private void Inventory_Select_System_ComboBox_SelectedIndexChanged(object sender, EventArgs e) // Handles Inventory_Select_System_ComboBox.SelectedIndexChanged
		{
			Get_Selected_System_Software();
		}

		/// <summary>
		/// Attached to the products button. CheckedChanged fires both on the button being cleared
		/// and on the one being set; testing the products button's Checked means only the newly
		/// checked one reloads, so one radio switch causes one query. The Visible test skips
		/// reloads while the control is hidden.
		/// </summary>
		private void Software_Updates_RadioButton_CheckedChanged(object sender, EventArgs e) // Handles Software_Products_RadioButton.CheckedChanged
		{
			if (Software_Updates_RadioButton.Visible == true & Software_Products_RadioButton.Checked == true)
			{
				Get_Selected_System_Software();
			}
		}

		/// <summary>
		/// Attached to the updates button; mirrors the handler above, testing
		/// Software_Updates_RadioButton.Checked.
		/// </summary>
		private void Software_Products_RadioButton_CheckedChanged(object sender, EventArgs e) // Handles Software_Updates_RadioButton.CheckedChanged
		{
			if (Software_Products_RadioButton.Visible == true & Software_Updates_RadioButton.Checked == true)
			{
				Get_Selected_System_Software();
			}
		}

		/// <summary>
		/// Same rule for the system components button; visibility is read from the products button,
		/// which sits in the same control.
		/// </summary>
		private void SystemComponents_RadioButton_CheckedChanged(object sender, EventArgs e) // Handles Software_SystemComponents_RadioButton.CheckedChanged
		{
			if (Software_Products_RadioButton.Visible == true & Software_SystemComponents_RadioButton.Checked == true)
			{
				Get_Selected_System_Software();
			}
		}
		/// <summary>
		/// Runs on any column reorder, whichever result set is bound. It copies the grid's column
		/// state into User_Settings.Columns_SW_Installations_1DataGridView and sets the Changes
		/// flag on the settings.
		/// </summary>
		private void SW_Installations_1DataGridView_ColumnDisplayIndexChanged(object sender, DataGridViewColumnEventArgs e)
		{
			Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_SW_Installations_1DataGridView);
			Module1.User_Settings.Changes = true;
		}
		/// <summary>
		/// Passes the grid as it stands to Module1.Export_DatagridView_Excel, so the export covers
		/// whichever result set is currently bound.
		/// </summary>
		private void Excel_Button_Click(object sender, EventArgs e) // Handles Excel_Button.Click
		{
			Module1.Export_DatagridView_Excel(The_DataGridView);
		}
		/// <summary>
		/// Refills SW_Installations_1 with the adapter's Fill query. Get_Selected_System_Software
		/// then runs after the try block, so the grid ends up filtered by the selected system and
		/// radio choice whether or not the fill succeeded. Unlike the other loaders, this path does
		/// not check Module1.SQL_Data_OK.
		/// </summary>
		private void Refresh_Button_Click(object sender, EventArgs e) // Handles Refresh_Button.Click
		{
			try
			{
				this.Cursor = Cursors.WaitCursor;
				this.Enabled = false;
				Status_Label.Text = "Read Data";
				this.SW_Installations_1TableAdapter.Fill(this.Asset_Dataset.SW_Installations_1);
				this.The_DataGridView.Refresh();
				this.The_DataGridView.Update();
				Status_Label.Text = "Data Read OK";
				this.Cursor = Cursors.Default;
				this.Enabled = true;
			}
			catch (Exception ex)
			{
				// On failure the SQL message is shown in a critical box, and the cursor and
				// enabled state are restored here, because the try block restores them only on
				// success.
				Interaction.MsgBox("SQL Transaction Rollback" + "\r\n" + ex.Message, MsgBoxStyle.Critical, "Error");
				this.Cursor = Cursors.Default;
				this.Enabled = true;
			}
			Get_Selected_System_Software();
		}
		/// <summary>
		/// Despite its name, this handles CellMouseDown. Right button: makes the clicked cell
		/// current, selects its row and records the row's SystemName in Module1.SystemName_Gbl.
		/// Left button: a SystemName cell starts the inventory client action for that system, and a
		/// MoreInfoUrl cell passes its value to Module1.Open_Web_Link. Clicks on header cells
		/// (index -1) end in exceptions that the empty catch blocks ignore.
		/// </summary>
		private void the_DataGridView_CellContentClick(object sender, DataGridViewCellMouseEventArgs e) // Handles The_DataGridView.CellMouseDown
		{
			if (e.Button == MouseButtons.Right)
			{
				try
				{
					The_DataGridView.CurrentCell = The_DataGridView.Rows[e.RowIndex].Cells[e.ColumnIndex];
					The_DataGridView.Rows[e.RowIndex].Selected = true;
					The_DataGridView.Focus();
					Module1.SystemName_Gbl = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
				}
				catch (Exception ex)
				{
				}
			}

			if (e.Button == MouseButtons.Left)
			{
				try
				{
					switch (e.ColumnIndex)
					{
						// Each case looks the column up by name at click time and compares its
						// Index, which is its position in the collection rather than its display
						// position, so the cases still match after the user reorders columns.
						case var @case when @case == The_DataGridView.Columns["SystemName"].Index: // clicked on SystemName
						{
							bool MenuCtrl = true;
							string System_Name = Conversions.ToString(The_DataGridView["SystemName", e.RowIndex].Value);
							// Status_Label is a property and cannot be passed by ref, so it goes
							// through a local and is written back through the setter afterwards.
							var argStatus_Label = Status_Label;
							Clients.Initiate_Action(MenuCtrl, System_Name, Clients.Client_Actions.Inventory, ref argStatus_Label);
							Status_Label = argStatus_Label;

							break;
						}

						case var case1 when case1 == The_DataGridView.Columns["MoreInfoUrl"].Index: // clicked on MoreInfoUrl
						{
							Module1.Open_Web_Link(The_DataGridView["MoreInfoUrl", e.RowIndex].Value);
							break;
						}
					}
				}
				catch (Exception ex)
				{
				}
			}
		}
		/// <summary>
		/// Deletes every Systems_Software row for the selected system after an OK/Cancel
		/// confirmation, then reloads the grid. It requires Module1.SQL_Data_OK and a non-empty
		/// combo text. The key comes from SelectedValue, which is Systems_ID through the combo's
		/// ValueMember, and is sent as a parameter rather than spliced into the SQL.
		/// </summary>
		private void Delete_Button_Click(object sender, EventArgs e) // Handles Delete_Button.Click
		{
			if (Module1.SQL_Data_OK)
			{
			if (Inventory_Select_System_ComboBox.Text != "")
			{

				if (Interaction.MsgBox("Delete software inventory for System: " + Inventory_Select_System_ComboBox.Text, MsgBoxStyle.OkCancel) == MsgBoxResult.Ok)
				{
					Status_Label.Text = "Deleting update history";
					try
					{
						SqlCommand cmd = new SqlCommand("DELETE FROM Systems_Software WHERE (Systems_ID=@Systems_ID)", Module1.cn);
						cmd.Parameters.AddWithValue("@Systems_ID", Inventory_Select_System_ComboBox.SelectedValue.ToString());
						// The shared Module1.cn connection is opened only if it is not already
						// open, and it is closed after the command on both the success and the
						// failure path.
						if (Module1.cn.State != ConnectionState.Open)
							Module1.cn.Open();
						cmd.ExecuteNonQuery();
						Module1.cn.Close();
						Status_Label.Text = "Software inventory Deleted";
						Get_Selected_System_Software();
					}
					catch (Exception ex)
					{
						Status_Label.Text = ex.Message;
						Module1.cn.Close();
					}
				}
			}
			else
			{
				// Shown only when SQL access is available but the combo has no system name;
				// without SQL access the click does nothing.
				Status_Label.Text = "Select System, then press \"Delete\" button";
			}

			}
		}
		/// <summary>
		/// Repeats the constructor's placement on every paint, so the button keeps covering the
		/// top-left header cell after resizes or header changes.
		/// </summary>
		private void The_DataGridView_Paint(object sender, PaintEventArgs e) // Handles The_DataGridView.Paint
		{
			Excel_Button.Top = The_DataGridView.Top + 2;
			Excel_Button.Left = The_DataGridView.Left + 2;
			Excel_Button.Height = The_DataGridView.TopLeftHeaderCell.Size.Height - 3;
			Excel_Button.Width = The_DataGridView.TopLeftHeaderCell.Size.Width - 3;
		}
	}
}
