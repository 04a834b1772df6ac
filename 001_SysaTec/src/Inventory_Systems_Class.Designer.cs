using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

using SysaTec.Asset_DatasetTableAdapters;

namespace SysaTec {
    [DesignerGenerated()]
    public partial class Inventory_Systems_Class : UserControl
    {
        // UserControl overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Inventory_Systems_Class));
            DataGridViewCellStyle DataGridViewCellStyle1 = new DataGridViewCellStyle();
            Affinity_User_DataGridView = new DataGridView();
            Iconx = new DataGridViewImageColumn();
            UserNameColumn = new DataGridViewLinkColumn();
            AffinityCode = new DataGridViewTextBoxColumn();
            Affinity_Time = new DataGridViewTextBoxColumn();
            SystemsUsersFK00BindingSource = new BindingSource(components);
            SystemsBindingSource = new BindingSource(components);
            Asset_Dataset = new Asset_Dataset();
            SystemsUsersBindingSource = new BindingSource(components);
            User_Afinity_Add_Button = new Button();
            Label Label46 = new Label();
            ComboBox4 = new ComboBox();
            PurchasesBindingSource = new BindingSource(components);
            ComboBox3 = new ComboBox();
            CostCentersBindingSource = new BindingSource(components);
            ComboBox2 = new ComboBox();
            SystemsBindingNavigator = new BindingNavigator(components);
            ToolStripButton19 = new ToolStripButton();
            ToolStripLabel4 = new ToolStripLabel();
            ToolStripButton20 = new ToolStripButton();
            ToolStripButton21 = new ToolStripButton();
            ToolStripButton22 = new ToolStripButton();
            ToolStripSeparator25 = new ToolStripSeparator();
            ToolStripTextBox4 = new ToolStripTextBox();
            ToolStripSeparator26 = new ToolStripSeparator();
            ToolStripButton23 = new ToolStripButton();
            ToolStripButton24 = new ToolStripButton();
            ToolStripSeparator29 = new ToolStripSeparator();
            ToolStripLabel5 = new ToolStripLabel();
            Systems_Find_ToolStripTextBox = new ToolStripTextBox();
            Find_Prev_System_ToolStripButton = new ToolStripButton();
            Find_Next_System_ToolStripButton = new ToolStripButton();
            ToolStripSeparator30 = new ToolStripSeparator();
            ToolStripButton27 = new ToolStripButton();
            ToolStripSeparator31 = new ToolStripSeparator();
            ToolStrip_Refresh_Button = new ToolStripButton();
            Status_Label = new Label();
            The_DataGridView = new DataGridView();
            Purchases_ID = new DataGridViewTextBoxColumn();
            Costcenters_ID = new DataGridViewTextBoxColumn();
            Manufacturers_ID = new DataGridViewTextBoxColumn();
            SystemName = new DataGridViewLinkColumn();
            Manufacturer = new DataGridViewTextBoxColumn();
            DomainRole = new DataGridViewTextBoxColumn();
            OS_Description = new DataGridViewTextBoxColumn();
            AD_Description = new DataGridViewTextBoxColumn();
            Locations = new DataGridViewTextBoxColumn();
            CostCenter = new DataGridViewTextBoxColumn();
            OperatingSystem = new DataGridViewTextBoxColumn();
            OSVersion = new DataGridViewTextBoxColumn();
            ServicePack = new DataGridViewTextBoxColumn();
            OSArchitecture = new DataGridViewTextBoxColumn();
            ProductKeyOEM = new DataGridViewTextBoxColumn();
            ProductKey = new DataGridViewTextBoxColumn();
            ChassisType = new DataGridViewTextBoxColumn();
            Serial = new DataGridViewTextBoxColumn();
            Model = new DataGridViewTextBoxColumn();
            Version = new DataGridViewTextBoxColumn();
            Memo = new DataGridViewTextBoxColumn();
            Memory = new DataGridViewTextBoxColumn();
            MemoryMax = new DataGridViewTextBoxColumn();
            MemoryBanks_Used = new DataGridViewTextBoxColumn();
            MemoryBanks_Free = new DataGridViewTextBoxColumn();
            PurchDate = new DataGridViewTextBoxColumn();
            First_ScanTime = new DataGridViewTextBoxColumn();
            Last_ScanTime = new DataGridViewTextBoxColumn();
            SystemsIDDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            PurchasesIDDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            CostcentersIDDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ManufacturersIDDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            SystemsTableAdapter = new SystemsTableAdapter();
            AssetDatasetBindingSource = new BindingSource(components);
            ManufacturersBindingSource = new BindingSource(components);
            ManufacturersTableAdapter = new ManufacturersTableAdapter();
            CostCentersTableAdapter = new CostCentersTableAdapter();
            PurchasesTableAdapter = new PurchasesTableAdapter();
            Systems_UsersTableAdapter = new Systems_UsersTableAdapter();
            TableAdapterManager = new TableAdapterManager();
            MemoTextBox = new TextBox();
            LocationTextBox = new TextBox();
            SystemNameTextBox = new TextBox();
            Excel_Button = new Button();
            Label Label43 = new Label();
            Label Label24 = new Label();
            Label Label23 = new Label();
            Label Label21 = new Label();
            Label SystemNameLabel = new Label();
            Label LocationLabel = new Label();
            ((System.ComponentModel.ISupportInitialize)Affinity_User_DataGridView).BeginInit();
            ((System.ComponentModel.ISupportInitialize)SystemsUsersFK00BindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)SystemsBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).BeginInit();
            ((System.ComponentModel.ISupportInitialize)SystemsUsersBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)PurchasesBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)CostCentersBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)SystemsBindingNavigator).BeginInit();
            SystemsBindingNavigator.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)The_DataGridView).BeginInit();
            ((System.ComponentModel.ISupportInitialize)AssetDatasetBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)ManufacturersBindingSource).BeginInit();
            SuspendLayout();
            // 
            // Affinity_User_DataGridView
            // 
            Affinity_User_DataGridView.AllowUserToAddRows = false;
            Affinity_User_DataGridView.AllowUserToDeleteRows = false;
            Affinity_User_DataGridView.AutoGenerateColumns = false;
            Affinity_User_DataGridView.BackgroundColor = System.Drawing.SystemColors.Window;
            Affinity_User_DataGridView.BorderStyle = BorderStyle.Fixed3D;
            Affinity_User_DataGridView.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None;
            Affinity_User_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            Affinity_User_DataGridView.ColumnHeadersVisible = false;
            Affinity_User_DataGridView.Columns.AddRange(new DataGridViewColumn[] { Iconx, UserNameColumn, AffinityCode, Affinity_Time });
            Affinity_User_DataGridView.DataSource = SystemsUsersFK00BindingSource;
            Affinity_User_DataGridView.GridColor = System.Drawing.SystemColors.Window;
            Affinity_User_DataGridView.Location = new System.Drawing.Point(382, 35);
            Affinity_User_DataGridView.Name = "Affinity_User_DataGridView";
            Affinity_User_DataGridView.ReadOnly = true;
            Affinity_User_DataGridView.RowHeadersVisible = false;
            Affinity_User_DataGridView.RowHeadersWidth = 62;
            Affinity_User_DataGridView.Size = new System.Drawing.Size(260, 106);
            Affinity_User_DataGridView.TabIndex = 133;
            // 
            // Iconx
            // 
            Iconx.HeaderText = "Iconx";
            Iconx.ImageLayout = DataGridViewImageCellLayout.Zoom;
            Iconx.MinimumWidth = 23;
            Iconx.Name = "Iconx";
            Iconx.ReadOnly = true;
            Iconx.Resizable = DataGridViewTriState.False;
            Iconx.SortMode = DataGridViewColumnSortMode.Automatic;
            Iconx.Width = 23;
            // 
            // UserNameColumn
            // 
            UserNameColumn.DataPropertyName = "UserName";
            UserNameColumn.HeaderText = "UserName";
            UserNameColumn.MinimumWidth = 8;
            UserNameColumn.Name = "UserNameColumn";
            UserNameColumn.ReadOnly = true;
            UserNameColumn.Resizable = DataGridViewTriState.True;
            UserNameColumn.SortMode = DataGridViewColumnSortMode.Automatic;
            UserNameColumn.Width = 150;
            // 
            // AffinityCode
            // 
            AffinityCode.DataPropertyName = "Affinity_Code";
            AffinityCode.HeaderText = "Affinity_Code";
            AffinityCode.MinimumWidth = 8;
            AffinityCode.Name = "AffinityCode";
            AffinityCode.ReadOnly = true;
            AffinityCode.Visible = false;
            AffinityCode.Width = 150;
            // 
            // Affinity_Time
            // 
            Affinity_Time.DataPropertyName = "Affinity_Time";
            Affinity_Time.HeaderText = "Affinity_Time";
            Affinity_Time.MinimumWidth = 8;
            Affinity_Time.Name = "Affinity_Time";
            Affinity_Time.ReadOnly = true;
            Affinity_Time.Width = 150;
            // 
            // SystemsUsersFK00BindingSource
            // 
            SystemsUsersFK00BindingSource.DataMember = "Systems_Users_FK00";
            SystemsUsersFK00BindingSource.DataSource = SystemsBindingSource;
            // 
            // SystemsBindingSource
            // 
            SystemsBindingSource.DataMember = "Systems";
            SystemsBindingSource.DataSource = Asset_Dataset;
            // 
            // Asset_Dataset
            // 
            Asset_Dataset.DataSetName = "Asset_Dataset";
            Asset_Dataset.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // SystemsUsersBindingSource
            // 
            SystemsUsersBindingSource.DataMember = "Systems_Users";
            SystemsUsersBindingSource.DataSource = Asset_Dataset;
            // 
            // User_Afinity_Add_Button
            // 
            User_Afinity_Add_Button.BackgroundImage = SysaTec.My.Resources.Resources.users__2_;
            User_Afinity_Add_Button.BackgroundImageLayout = ImageLayout.Zoom;
            User_Afinity_Add_Button.Location = new System.Drawing.Point(352, 49);
            User_Afinity_Add_Button.Name = "User_Afinity_Add_Button";
            User_Afinity_Add_Button.Size = new System.Drawing.Size(24, 23);
            User_Afinity_Add_Button.TabIndex = 131;
            User_Afinity_Add_Button.TabStop = false;
            User_Afinity_Add_Button.UseVisualStyleBackColor = true;
            // 
            // Label46
            // 
            Label46.AutoSize = true;
            Label46.Location = new System.Drawing.Point(314, 33);
            Label46.Margin = new Padding(2, 0, 2, 0);
            Label46.Name = "Label46";
            Label46.Size = new System.Drawing.Size(66, 13);
            Label46.TabIndex = 132;
            Label46.Text = "User Affinity:";
            // 
            // ComboBox4
            // 
            ComboBox4.DataBindings.Add(new Binding("SelectedValue", SystemsBindingSource, "Purchases_ID", true));
            ComboBox4.DataSource = PurchasesBindingSource;
            ComboBox4.DisplayMember = "CostUnit";
            ComboBox4.Enabled = false;
            ComboBox4.FormattingEnabled = true;
            ComboBox4.Location = new System.Drawing.Point(726, 59);
            ComboBox4.Name = "ComboBox4";
            ComboBox4.Size = new System.Drawing.Size(184, 21);
            ComboBox4.TabIndex = 130;
            ComboBox4.ValueMember = "Purchases_ID";
            // 
            // PurchasesBindingSource
            // 
            PurchasesBindingSource.DataMember = "Purchases";
            PurchasesBindingSource.DataSource = Asset_Dataset;
            // 
            // ComboBox3
            // 
            ComboBox3.DataBindings.Add(new Binding("SelectedValue", SystemsBindingSource, "Costcenters_ID", true));
            ComboBox3.DataSource = CostCentersBindingSource;
            ComboBox3.DisplayMember = "CenterName";
            ComboBox3.FormattingEnabled = true;
            ComboBox3.Location = new System.Drawing.Point(726, 85);
            ComboBox3.Name = "ComboBox3";
            ComboBox3.Size = new System.Drawing.Size(184, 21);
            ComboBox3.TabIndex = 128;
            ComboBox3.ValueMember = "CostCenters_ID";
            // 
            // CostCentersBindingSource
            // 
            CostCentersBindingSource.DataMember = "CostCenters";
            CostCentersBindingSource.DataSource = Asset_Dataset;
            // 
            // ComboBox2
            // 
            ComboBox2.DataBindings.Add(new Binding("SelectedValue", SystemsBindingSource, "Purchases_ID", true));
            ComboBox2.DataSource = PurchasesBindingSource;
            ComboBox2.DisplayMember = "Date";
            ComboBox2.FormattingEnabled = true;
            ComboBox2.Location = new System.Drawing.Point(726, 33);
            ComboBox2.Name = "ComboBox2";
            ComboBox2.Size = new System.Drawing.Size(184, 21);
            ComboBox2.TabIndex = 127;
            ComboBox2.ValueMember = "Purchases_ID";
            // 
            // SystemsBindingNavigator
            // 
            SystemsBindingNavigator.AddNewItem = ToolStripButton19;
            SystemsBindingNavigator.BindingSource = SystemsBindingSource;
            SystemsBindingNavigator.CountItem = ToolStripLabel4;
            SystemsBindingNavigator.DeleteItem = ToolStripButton20;
            SystemsBindingNavigator.ImageScalingSize = new System.Drawing.Size(24, 24);
            SystemsBindingNavigator.Items.AddRange(new ToolStripItem[] { ToolStripButton21, ToolStripButton22, ToolStripSeparator25, ToolStripTextBox4, ToolStripLabel4, ToolStripSeparator26, ToolStripButton23, ToolStripButton24, ToolStripSeparator29, ToolStripLabel5, Systems_Find_ToolStripTextBox, Find_Prev_System_ToolStripButton, Find_Next_System_ToolStripButton, ToolStripSeparator30, ToolStripButton19, ToolStripButton20, ToolStripButton27, ToolStripSeparator31, ToolStrip_Refresh_Button });
            SystemsBindingNavigator.Location = new System.Drawing.Point(0, 0);
            SystemsBindingNavigator.MoveFirstItem = ToolStripButton21;
            SystemsBindingNavigator.MoveLastItem = ToolStripButton24;
            SystemsBindingNavigator.MoveNextItem = ToolStripButton23;
            SystemsBindingNavigator.MovePreviousItem = ToolStripButton22;
            SystemsBindingNavigator.Name = "SystemsBindingNavigator";
            SystemsBindingNavigator.Padding = new Padding(0, 0, 2, 0);
            SystemsBindingNavigator.PositionItem = ToolStripTextBox4;
            SystemsBindingNavigator.Size = new System.Drawing.Size(914, 31);
            SystemsBindingNavigator.Stretch = true;
            SystemsBindingNavigator.TabIndex = 117;
            SystemsBindingNavigator.Text = "Systems_BindingNavigator";
            // 
            // ToolStripButton19
            // 
            ToolStripButton19.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton19.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton19.Image");
            ToolStripButton19.Name = "ToolStripButton19";
            ToolStripButton19.RightToLeftAutoMirrorImage = true;
            ToolStripButton19.Size = new System.Drawing.Size(28, 28);
            ToolStripButton19.Text = "Add new";
            ToolStripButton19.Visible = false;
            // 
            // ToolStripLabel4
            // 
            ToolStripLabel4.Name = "ToolStripLabel4";
            ToolStripLabel4.Size = new System.Drawing.Size(35, 28);
            ToolStripLabel4.Text = "of {0}";
            ToolStripLabel4.ToolTipText = "Total number of items";
            // 
            // ToolStripButton20
            // 
            ToolStripButton20.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton20.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton20.Image");
            ToolStripButton20.Name = "ToolStripButton20";
            ToolStripButton20.RightToLeftAutoMirrorImage = true;
            ToolStripButton20.Size = new System.Drawing.Size(28, 28);
            ToolStripButton20.Text = "Delete";
            // 
            // ToolStripButton21
            // 
            ToolStripButton21.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton21.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton21.Image");
            ToolStripButton21.Name = "ToolStripButton21";
            ToolStripButton21.RightToLeftAutoMirrorImage = true;
            ToolStripButton21.Size = new System.Drawing.Size(28, 28);
            ToolStripButton21.Text = "Move first";
            // 
            // ToolStripButton22
            // 
            ToolStripButton22.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton22.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton22.Image");
            ToolStripButton22.Name = "ToolStripButton22";
            ToolStripButton22.RightToLeftAutoMirrorImage = true;
            ToolStripButton22.Size = new System.Drawing.Size(28, 28);
            ToolStripButton22.Text = "Move previous";
            // 
            // ToolStripSeparator25
            // 
            ToolStripSeparator25.Name = "ToolStripSeparator25";
            ToolStripSeparator25.Size = new System.Drawing.Size(6, 31);
            // 
            // ToolStripTextBox4
            // 
            ToolStripTextBox4.AccessibleName = "Position";
            ToolStripTextBox4.AutoSize = false;
            ToolStripTextBox4.Font = new System.Drawing.Font("Segoe UI", 9F);
            ToolStripTextBox4.Name = "ToolStripTextBox4";
            ToolStripTextBox4.Size = new System.Drawing.Size(50, 23);
            // The position box keeps this width as it counts on, so the buttons after it stay where
            // they were (Mono lays it out at its text's width, as the Find box).
            ToolStripTextBox4.TextBox.MinimumSize = ToolStripTextBox4.TextBox.MaximumSize = new System.Drawing.Size(50, 0);
            ToolStripTextBox4.Text = "0";
            ToolStripTextBox4.ToolTipText = "Current position";
            // 
            // ToolStripSeparator26
            // 
            ToolStripSeparator26.Name = "ToolStripSeparator26";
            ToolStripSeparator26.Size = new System.Drawing.Size(6, 31);
            // 
            // ToolStripButton23
            // 
            ToolStripButton23.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton23.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton23.Image");
            ToolStripButton23.Name = "ToolStripButton23";
            ToolStripButton23.RightToLeftAutoMirrorImage = true;
            ToolStripButton23.Size = new System.Drawing.Size(28, 28);
            ToolStripButton23.Text = "Move next";
            // 
            // ToolStripButton24
            // 
            ToolStripButton24.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton24.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton24.Image");
            ToolStripButton24.Name = "ToolStripButton24";
            ToolStripButton24.RightToLeftAutoMirrorImage = true;
            ToolStripButton24.Size = new System.Drawing.Size(28, 28);
            ToolStripButton24.Text = "Move last";
            // 
            // ToolStripSeparator29
            // 
            ToolStripSeparator29.Name = "ToolStripSeparator29";
            ToolStripSeparator29.Size = new System.Drawing.Size(6, 31);
            // 
            // ToolStripLabel5
            // 
            ToolStripLabel5.Name = "ToolStripLabel5";
            ToolStripLabel5.Size = new System.Drawing.Size(30, 28);
            ToolStripLabel5.Text = "Find";
            // 
            // Systems_Find_ToolStripTextBox
            // 
            Systems_Find_ToolStripTextBox.Font = new System.Drawing.Font("Segoe UI", 9F);
            Systems_Find_ToolStripTextBox.Name = "Systems_Find_ToolStripTextBox";
            Systems_Find_ToolStripTextBox.Size = new System.Drawing.Size(100, 31);
            // Mono lays a tool strip item out at its preferred size, for a text box the width of its
            // text (none when empty), not at the width set here: the box is held at that width.
            Systems_Find_ToolStripTextBox.TextBox.MinimumSize = Systems_Find_ToolStripTextBox.TextBox.MaximumSize = new System.Drawing.Size(100, 0);
            Systems_Find_ToolStripTextBox.ToolTipText = "Search whole window";
            // 
            // Find_Prev_System_ToolStripButton
            // 
            Find_Prev_System_ToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Find_Prev_System_ToolStripButton.Enabled = false;
            Find_Prev_System_ToolStripButton.Image = (System.Drawing.Image)resources.GetObject("Find_Prev_System_ToolStripButton.Image");
            Find_Prev_System_ToolStripButton.Name = "Find_Prev_System_ToolStripButton";
            Find_Prev_System_ToolStripButton.RightToLeftAutoMirrorImage = true;
            Find_Prev_System_ToolStripButton.Size = new System.Drawing.Size(28, 28);
            Find_Prev_System_ToolStripButton.Text = "Move previous";
            // 
            // Find_Next_System_ToolStripButton
            // 
            Find_Next_System_ToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Find_Next_System_ToolStripButton.Enabled = false;
            Find_Next_System_ToolStripButton.Image = (System.Drawing.Image)resources.GetObject("Find_Next_System_ToolStripButton.Image");
            Find_Next_System_ToolStripButton.Name = "Find_Next_System_ToolStripButton";
            Find_Next_System_ToolStripButton.RightToLeftAutoMirrorImage = true;
            Find_Next_System_ToolStripButton.Size = new System.Drawing.Size(28, 28);
            Find_Next_System_ToolStripButton.Text = "Move next";
            // 
            // ToolStripSeparator30
            // 
            ToolStripSeparator30.Name = "ToolStripSeparator30";
            ToolStripSeparator30.Size = new System.Drawing.Size(6, 31);
            // 
            // ToolStripButton27
            // 
            ToolStripButton27.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton27.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton27.Image");
            ToolStripButton27.Name = "ToolStripButton27";
            ToolStripButton27.Size = new System.Drawing.Size(28, 28);
            ToolStripButton27.Text = "Save Data";
            // 
            // ToolStripSeparator31
            // 
            ToolStripSeparator31.Name = "ToolStripSeparator31";
            ToolStripSeparator31.Size = new System.Drawing.Size(6, 31);
            // 
            // ToolStrip_Refresh_Button
            // 
            ToolStrip_Refresh_Button.BackgroundImageLayout = ImageLayout.Stretch;
            ToolStrip_Refresh_Button.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStrip_Refresh_Button.Image = SysaTec.My.Resources.Resources.Redo_Transparant;
            ToolStrip_Refresh_Button.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStrip_Refresh_Button.Name = "ToolStrip_Refresh_Button";
            ToolStrip_Refresh_Button.Size = new System.Drawing.Size(28, 28);
            ToolStrip_Refresh_Button.Tag = "";
            ToolStrip_Refresh_Button.ToolTipText = "Refresh from DB . . . ";
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Dock = DockStyle.Bottom;
            Status_Label.Location = new System.Drawing.Point(0, 574);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // The_DataGridView
            // 
            The_DataGridView.AllowUserToAddRows = false;
            The_DataGridView.AllowUserToOrderColumns = true;
            The_DataGridView.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom) | AnchorStyles.Left) | AnchorStyles.Right)));
            The_DataGridView.AutoGenerateColumns = false;
            The_DataGridView.BackgroundColor = System.Drawing.SystemColors.ControlLightLight;
            The_DataGridView.BorderStyle = BorderStyle.None;
            The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            The_DataGridView.Columns.AddRange(new DataGridViewColumn[] { Purchases_ID, Costcenters_ID, Manufacturers_ID, SystemName, Manufacturer, DomainRole, OS_Description, AD_Description, Locations, CostCenter, OperatingSystem, OSVersion, ServicePack, OSArchitecture, ProductKeyOEM, ProductKey, ChassisType, Serial, Model, Version, Memo, Memory, MemoryMax, MemoryBanks_Used, MemoryBanks_Free, PurchDate, First_ScanTime, Last_ScanTime, SystemsIDDataGridViewTextBoxColumn, PurchasesIDDataGridViewTextBoxColumn, CostcentersIDDataGridViewTextBoxColumn, ManufacturersIDDataGridViewTextBoxColumn });
            The_DataGridView.DataSource = SystemsBindingSource;
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft;
            DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window;
            DataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, Conversions.ToByte(0));
            DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText;
            DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption;
            DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            DataGridViewCellStyle1.WrapMode = DataGridViewTriState.False;
            The_DataGridView.DefaultCellStyle = DataGridViewCellStyle1;
            The_DataGridView.Location = new System.Drawing.Point(0, 147);
            The_DataGridView.Name = "The_DataGridView";
            The_DataGridView.ReadOnly = true;
            The_DataGridView.RowHeadersWidth = 62;
            The_DataGridView.Size = new System.Drawing.Size(914, 423);
            The_DataGridView.TabIndex = 135;
            // 
            // Purchases_ID
            // 
            Purchases_ID.DataPropertyName = "Purchases_ID";
            Purchases_ID.HeaderText = "Purchases_ID";
            Purchases_ID.MinimumWidth = 8;
            Purchases_ID.Name = "Purchases_ID";
            Purchases_ID.ReadOnly = true;
            Purchases_ID.Visible = false;
            Purchases_ID.Width = 150;
            // 
            // Costcenters_ID
            // 
            Costcenters_ID.DataPropertyName = "Costcenters_ID";
            Costcenters_ID.HeaderText = "Costcenters_ID";
            Costcenters_ID.MinimumWidth = 8;
            Costcenters_ID.Name = "Costcenters_ID";
            Costcenters_ID.ReadOnly = true;
            Costcenters_ID.Visible = false;
            Costcenters_ID.Width = 150;
            // 
            // Manufacturers_ID
            // 
            Manufacturers_ID.DataPropertyName = "Manufacturers_ID";
            Manufacturers_ID.HeaderText = "Manufacturers_ID";
            Manufacturers_ID.MinimumWidth = 8;
            Manufacturers_ID.Name = "Manufacturers_ID";
            Manufacturers_ID.ReadOnly = true;
            Manufacturers_ID.Visible = false;
            Manufacturers_ID.Width = 150;
            // 
            // SystemName
            // 
            SystemName.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            SystemName.DataPropertyName = "SystemName";
            SystemName.HeaderText = "System Name";
            SystemName.MinimumWidth = 8;
            SystemName.Name = "SystemName";
            SystemName.ReadOnly = true;
            SystemName.Resizable = DataGridViewTriState.True;
            SystemName.SortMode = DataGridViewColumnSortMode.Automatic;
            SystemName.ToolTipText = "More Inventory . . .";
            SystemName.Width = 89;
            // 
            // Manufacturer
            // 
            Manufacturer.DataPropertyName = "Manufacturer";
            Manufacturer.HeaderText = "Manufacturer";
            Manufacturer.MinimumWidth = 8;
            Manufacturer.Name = "Manufacturer";
            Manufacturer.ReadOnly = true;
            Manufacturer.Width = 150;
            // 
            // DomainRole
            // 
            DomainRole.DataPropertyName = "DomainRole";
            DomainRole.HeaderText = "Domain Role";
            DomainRole.MinimumWidth = 8;
            DomainRole.Name = "DomainRole";
            DomainRole.ReadOnly = true;
            DomainRole.Width = 150;
            // 
            // OS_Description
            // 
            OS_Description.DataPropertyName = "OS_Description";
            OS_Description.HeaderText = "System Description";
            OS_Description.MinimumWidth = 8;
            OS_Description.Name = "OS_Description";
            OS_Description.ReadOnly = true;
            OS_Description.ToolTipText = "Computer descruption as set in the Operating system on the client";
            OS_Description.Width = 150;
            // 
            // AD_Description
            // 
            AD_Description.DataPropertyName = "AD_Description";
            AD_Description.HeaderText = "AD System Description";
            AD_Description.MinimumWidth = 8;
            AD_Description.Name = "AD_Description";
            AD_Description.ReadOnly = true;
            AD_Description.ToolTipText = "Computer descruption as set in Windows AD computer object";
            AD_Description.Width = 150;
            // 
            // Locations
            // 
            Locations.DataPropertyName = "Location";
            Locations.HeaderText = "Location";
            Locations.MinimumWidth = 8;
            Locations.Name = "Locations";
            Locations.ReadOnly = true;
            Locations.Width = 150;
            // 
            // CostCenter
            // 
            CostCenter.DataPropertyName = "CostCenter";
            CostCenter.HeaderText = "Cost Center";
            CostCenter.MinimumWidth = 8;
            CostCenter.Name = "CostCenter";
            CostCenter.ReadOnly = true;
            CostCenter.Width = 150;
            // 
            // OperatingSystem
            // 
            OperatingSystem.DataPropertyName = "OperatingSystem";
            OperatingSystem.HeaderText = "Operating System";
            OperatingSystem.MinimumWidth = 8;
            OperatingSystem.Name = "OperatingSystem";
            OperatingSystem.ReadOnly = true;
            OperatingSystem.Width = 150;
            // 
            // OSVersion
            // 
            OSVersion.DataPropertyName = "OSReleaseID";
            OSVersion.HeaderText = "OS Build";
            OSVersion.MinimumWidth = 8;
            OSVersion.Name = "OSVersion";
            OSVersion.ReadOnly = true;
            OSVersion.Width = 150;
            // 
            // ServicePack
            // 
            ServicePack.DataPropertyName = "ServicePack";
            ServicePack.HeaderText = "OS Service Pack";
            ServicePack.MinimumWidth = 8;
            ServicePack.Name = "ServicePack";
            ServicePack.ReadOnly = true;
            ServicePack.Width = 150;
            // 
            // OSArchitecture
            // 
            OSArchitecture.DataPropertyName = "OSArchitecture";
            OSArchitecture.HeaderText = "OS Architecture";
            OSArchitecture.MinimumWidth = 8;
            OSArchitecture.Name = "OSArchitecture";
            OSArchitecture.ReadOnly = true;
            OSArchitecture.Width = 150;
            // 
            // ProductKeyOEM
            // 
            ProductKeyOEM.DataPropertyName = "ProductKeyOEM";
            ProductKeyOEM.HeaderText = "Product Key (OEM)";
            ProductKeyOEM.MinimumWidth = 8;
            ProductKeyOEM.Name = "ProductKeyOEM";
            ProductKeyOEM.ReadOnly = true;
            ProductKeyOEM.ToolTipText = "Windows OEM key from BIOS";
            ProductKeyOEM.Width = 150;
            // 
            // ProductKey
            // 
            ProductKey.DataPropertyName = "ProductKey";
            ProductKey.HeaderText = "ProductKey";
            ProductKey.Name = "ProductKey";
            ProductKey.ReadOnly = true;
            ProductKey.ToolTipText = "Windows OEM key used";
            // 
            // ChassisType
            // 
            ChassisType.DataPropertyName = "ChassisType";
            ChassisType.HeaderText = "Chassis Type";
            ChassisType.MinimumWidth = 8;
            ChassisType.Name = "ChassisType";
            ChassisType.ReadOnly = true;
            ChassisType.Width = 150;
            // 
            // Serial
            // 
            Serial.DataPropertyName = "Serial";
            Serial.HeaderText = "Serial";
            Serial.MinimumWidth = 8;
            Serial.Name = "Serial";
            Serial.ReadOnly = true;
            Serial.Width = 150;
            // 
            // Model
            // 
            Model.DataPropertyName = "Model";
            Model.HeaderText = "Model";
            Model.MinimumWidth = 8;
            Model.Name = "Model";
            Model.ReadOnly = true;
            Model.Width = 150;
            // 
            // Version
            // 
            Version.DataPropertyName = "Version";
            Version.HeaderText = "Version";
            Version.MinimumWidth = 8;
            Version.Name = "Version";
            Version.ReadOnly = true;
            Version.Width = 150;
            // 
            // Memo
            // 
            Memo.DataPropertyName = "Memo";
            Memo.HeaderText = "Memo";
            Memo.MinimumWidth = 8;
            Memo.Name = "Memo";
            Memo.ReadOnly = true;
            Memo.Width = 150;
            // 
            // Memory
            // 
            Memory.DataPropertyName = "Memory";
            Memory.HeaderText = "Memory";
            Memory.MinimumWidth = 8;
            Memory.Name = "Memory";
            Memory.ReadOnly = true;
            Memory.Width = 150;
            // 
            // MemoryMax
            // 
            MemoryMax.DataPropertyName = "MemoryMax";
            MemoryMax.HeaderText = "Memory Max";
            MemoryMax.MinimumWidth = 8;
            MemoryMax.Name = "MemoryMax";
            MemoryMax.ReadOnly = true;
            MemoryMax.Width = 150;
            // 
            // MemoryBanks_Used
            // 
            MemoryBanks_Used.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader;
            MemoryBanks_Used.DataPropertyName = "MemoryBanks_Used";
            MemoryBanks_Used.HeaderText = "MemoryBanks Used";
            MemoryBanks_Used.MinimumWidth = 8;
            MemoryBanks_Used.Name = "MemoryBanks_Used";
            MemoryBanks_Used.ReadOnly = true;
            MemoryBanks_Used.Width = 116;
            // 
            // MemoryBanks_Free
            // 
            MemoryBanks_Free.AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader;
            MemoryBanks_Free.DataPropertyName = "MemoryBanks_Free";
            MemoryBanks_Free.HeaderText = "MemoryBanks Free";
            MemoryBanks_Free.MinimumWidth = 8;
            MemoryBanks_Free.Name = "MemoryBanks_Free";
            MemoryBanks_Free.ReadOnly = true;
            MemoryBanks_Free.Width = 113;
            // 
            // PurchDate
            // 
            PurchDate.DataPropertyName = "PurchDate";
            PurchDate.HeaderText = "Purch. Date";
            PurchDate.MinimumWidth = 8;
            PurchDate.Name = "PurchDate";
            PurchDate.ReadOnly = true;
            PurchDate.Width = 150;
            // 
            // First_ScanTime
            // 
            First_ScanTime.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            First_ScanTime.DataPropertyName = "First_ScanTime";
            First_ScanTime.HeaderText = "First Scan";
            First_ScanTime.MinimumWidth = 8;
            First_ScanTime.Name = "First_ScanTime";
            First_ScanTime.ReadOnly = true;
            First_ScanTime.Width = 73;
            // 
            // Last_ScanTime
            // 
            Last_ScanTime.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells;
            Last_ScanTime.DataPropertyName = "Last_ScanTime";
            Last_ScanTime.HeaderText = "Last Scan";
            Last_ScanTime.MinimumWidth = 8;
            Last_ScanTime.Name = "Last_ScanTime";
            Last_ScanTime.ReadOnly = true;
            Last_ScanTime.Width = 74;
            // 
            // SystemsIDDataGridViewTextBoxColumn
            // 
            SystemsIDDataGridViewTextBoxColumn.DataPropertyName = "Systems_ID";
            SystemsIDDataGridViewTextBoxColumn.HeaderText = "Systems_ID";
            SystemsIDDataGridViewTextBoxColumn.MinimumWidth = 8;
            SystemsIDDataGridViewTextBoxColumn.Name = "SystemsIDDataGridViewTextBoxColumn";
            SystemsIDDataGridViewTextBoxColumn.ReadOnly = true;
            SystemsIDDataGridViewTextBoxColumn.Visible = false;
            SystemsIDDataGridViewTextBoxColumn.Width = 150;
            // 
            // PurchasesIDDataGridViewTextBoxColumn
            // 
            PurchasesIDDataGridViewTextBoxColumn.DataPropertyName = "Purchases_ID";
            PurchasesIDDataGridViewTextBoxColumn.HeaderText = "Purchases_ID";
            PurchasesIDDataGridViewTextBoxColumn.MinimumWidth = 8;
            PurchasesIDDataGridViewTextBoxColumn.Name = "PurchasesIDDataGridViewTextBoxColumn";
            PurchasesIDDataGridViewTextBoxColumn.ReadOnly = true;
            PurchasesIDDataGridViewTextBoxColumn.Visible = false;
            PurchasesIDDataGridViewTextBoxColumn.Width = 150;
            // 
            // CostcentersIDDataGridViewTextBoxColumn
            // 
            CostcentersIDDataGridViewTextBoxColumn.DataPropertyName = "Costcenters_ID";
            CostcentersIDDataGridViewTextBoxColumn.HeaderText = "Costcenters_ID";
            CostcentersIDDataGridViewTextBoxColumn.MinimumWidth = 8;
            CostcentersIDDataGridViewTextBoxColumn.Name = "CostcentersIDDataGridViewTextBoxColumn";
            CostcentersIDDataGridViewTextBoxColumn.ReadOnly = true;
            CostcentersIDDataGridViewTextBoxColumn.Visible = false;
            CostcentersIDDataGridViewTextBoxColumn.Width = 150;
            // 
            // ManufacturersIDDataGridViewTextBoxColumn
            // 
            ManufacturersIDDataGridViewTextBoxColumn.DataPropertyName = "Manufacturers_ID";
            ManufacturersIDDataGridViewTextBoxColumn.HeaderText = "Manufacturers_ID";
            ManufacturersIDDataGridViewTextBoxColumn.MinimumWidth = 8;
            ManufacturersIDDataGridViewTextBoxColumn.Name = "ManufacturersIDDataGridViewTextBoxColumn";
            ManufacturersIDDataGridViewTextBoxColumn.ReadOnly = true;
            ManufacturersIDDataGridViewTextBoxColumn.Visible = false;
            ManufacturersIDDataGridViewTextBoxColumn.Width = 150;
            // 
            // SystemsTableAdapter
            // 
            SystemsTableAdapter.ClearBeforeFill = true;
            // 
            // AssetDatasetBindingSource
            // 
            AssetDatasetBindingSource.DataSource = Asset_Dataset;
            AssetDatasetBindingSource.Position = 0;
            // 
            // ManufacturersBindingSource
            // 
            ManufacturersBindingSource.DataMember = "Manufacturers";
            ManufacturersBindingSource.DataSource = Asset_Dataset;
            // 
            // ManufacturersTableAdapter
            // 
            ManufacturersTableAdapter.ClearBeforeFill = true;
            // 
            // CostCentersTableAdapter
            // 
            CostCentersTableAdapter.ClearBeforeFill = true;
            // 
            // PurchasesTableAdapter
            // 
            PurchasesTableAdapter.ClearBeforeFill = true;
            // 
            // Systems_UsersTableAdapter
            // 
            Systems_UsersTableAdapter.ClearBeforeFill = true;
            // 
            // TableAdapterManager
            // 
            TableAdapterManager.BackupDataSetBeforeUpdate = false;
            TableAdapterManager.CostCentersTableAdapter = CostCentersTableAdapter;
            TableAdapterManager.ManufacturersTableAdapter = ManufacturersTableAdapter;
            TableAdapterManager.Purchase_DocumentsTableAdapter = null;
            TableAdapterManager.PurchasesTableAdapter = PurchasesTableAdapter;
            TableAdapterManager.SoftwareTableAdapter = null;
            TableAdapterManager.Systems_Software_UpdatesTableAdapter = null;
            TableAdapterManager.Systems_SoftwareTableAdapter = null;
            TableAdapterManager.Systems_UsersTableAdapter = null;
            TableAdapterManager.SystemsTableAdapter = SystemsTableAdapter;
            TableAdapterManager.TasksTableAdapter = null;
            TableAdapterManager.UpdateOrder = TableAdapterManager.UpdateOrderOption.InsertUpdateDelete;
            TableAdapterManager.VendorsTableAdapter = null;
            TableAdapterManager.WUTableAdapter = null;
            // 
            // MemoTextBox
            // 
            MemoTextBox.DataBindings.Add(new Binding("Text", SystemsBindingSource, "Memo", true));
            MemoTextBox.Location = new System.Drawing.Point(82, 85);
            MemoTextBox.Multiline = true;
            MemoTextBox.Name = "MemoTextBox";
            MemoTextBox.Size = new System.Drawing.Size(222, 56);
            MemoTextBox.TabIndex = 136;
            // 
            // LocationTextBox
            // 
            LocationTextBox.DataBindings.Add(new Binding("Text", SystemsBindingSource, "Location", true));
            LocationTextBox.Location = new System.Drawing.Point(82, 59);
            LocationTextBox.Name = "LocationTextBox";
            LocationTextBox.Size = new System.Drawing.Size(222, 20);
            LocationTextBox.TabIndex = 137;
            // 
            // SystemNameTextBox
            // 
            SystemNameTextBox.DataBindings.Add(new Binding("Text", SystemsBindingSource, "SystemName", true));
            SystemNameTextBox.Location = new System.Drawing.Point(82, 33);
            SystemNameTextBox.Name = "SystemNameTextBox";
            SystemNameTextBox.Size = new System.Drawing.Size(222, 20);
            SystemNameTextBox.TabIndex = 138;
            // 
            // Label43
            // 
            Label43.AutoSize = true;
            Label43.Location = new System.Drawing.Point(2, 88);
            Label43.Margin = new Padding(2, 0, 2, 0);
            Label43.Name = "Label43";
            Label43.Size = new System.Drawing.Size(38, 13);
            Label43.TabIndex = 123;
            Label43.Text = "Notes:";
            // 
            // Label24
            // 
            Label24.AutoSize = true;
            Label24.Location = new System.Drawing.Point(660, 62);
            Label24.Margin = new Padding(2, 0, 2, 0);
            Label24.Name = "Label24";
            Label24.Size = new System.Drawing.Size(31, 13);
            Label24.TabIndex = 122;
            Label24.Text = "Cost:";
            // 
            // Label23
            // 
            Label23.AutoSize = true;
            Label23.Location = new System.Drawing.Point(660, 36);
            Label23.Margin = new Padding(2, 0, 2, 0);
            Label23.Name = "Label23";
            Label23.Size = new System.Drawing.Size(55, 13);
            Label23.TabIndex = 121;
            Label23.Text = "Purchase:";
            // 
            // Label21
            // 
            Label21.AutoSize = true;
            Label21.Location = new System.Drawing.Point(660, 89);
            Label21.Margin = new Padding(2, 0, 2, 0);
            Label21.Name = "Label21";
            Label21.Size = new System.Drawing.Size(65, 13);
            Label21.TabIndex = 120;
            Label21.Text = "Cost Center:";
            // 
            // SystemNameLabel
            // 
            SystemNameLabel.AutoSize = true;
            SystemNameLabel.Location = new System.Drawing.Point(2, 36);
            SystemNameLabel.Margin = new Padding(2, 0, 2, 0);
            SystemNameLabel.Name = "SystemNameLabel";
            SystemNameLabel.Size = new System.Drawing.Size(75, 13);
            SystemNameLabel.TabIndex = 118;
            SystemNameLabel.Text = "System Name:";
            // 
            // LocationLabel
            // 
            LocationLabel.AutoSize = true;
            LocationLabel.Location = new System.Drawing.Point(2, 62);
            LocationLabel.Margin = new Padding(2, 0, 2, 0);
            LocationLabel.Name = "LocationLabel";
            LocationLabel.Size = new System.Drawing.Size(51, 13);
            LocationLabel.TabIndex = 119;
            LocationLabel.Text = "Location:";
            // 
            // Excel_Button
            // 
            Excel_Button.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Left)));
            Excel_Button.BackColor = System.Drawing.SystemColors.ControlLightLight;
            Excel_Button.BackgroundImage = SysaTec.My.Resources.Resources.Spreadsheet;
            Excel_Button.BackgroundImageLayout = ImageLayout.Stretch;
            Excel_Button.Location = new System.Drawing.Point(0, 147);
            Excel_Button.Name = "Excel_Button";
            Excel_Button.Size = new System.Drawing.Size(38, 31);
            Excel_Button.TabIndex = 154;
            Excel_Button.TabStop = false;
            Excel_Button.UseVisualStyleBackColor = false;
            // 
            // Inventory_Systems_Class
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
            AutoScaleMode = AutoScaleMode.Font;
            AutoScroll = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Controls.Add(Excel_Button);
            Controls.Add(SystemNameTextBox);
            Controls.Add(LocationTextBox);
            Controls.Add(MemoTextBox);
            Controls.Add(The_DataGridView);
            Controls.Add(Status_Label);
            Controls.Add(Affinity_User_DataGridView);
            Controls.Add(User_Afinity_Add_Button);
            Controls.Add(Label46);
            Controls.Add(ComboBox4);
            Controls.Add(ComboBox3);
            Controls.Add(ComboBox2);
            Controls.Add(Label43);
            Controls.Add(Label24);
            Controls.Add(Label23);
            Controls.Add(Label21);
            Controls.Add(SystemNameLabel);
            Controls.Add(LocationLabel);
            Controls.Add(SystemsBindingNavigator);
            Name = "Inventory_Systems_Class";
            Size = new System.Drawing.Size(914, 587);
            ((System.ComponentModel.ISupportInitialize)Affinity_User_DataGridView).EndInit();
            ((System.ComponentModel.ISupportInitialize)SystemsUsersFK00BindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)SystemsBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).EndInit();
            ((System.ComponentModel.ISupportInitialize)SystemsUsersBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)PurchasesBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)CostCentersBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)SystemsBindingNavigator).EndInit();
            SystemsBindingNavigator.ResumeLayout(false);
            SystemsBindingNavigator.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)The_DataGridView).EndInit();
            ((System.ComponentModel.ISupportInitialize)AssetDatasetBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)ManufacturersBindingSource).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        [AccessedThroughProperty("Affinity_User_DataGridView")]
        private DataGridView _Affinity_User_DataGridView;

        internal virtual DataGridView Affinity_User_DataGridView
        {
            get
            {
                return _Affinity_User_DataGridView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                DataGridViewRowsAddedEventHandler value_RowsAdded = new DataGridViewRowsAddedEventHandler(Affinity_User_DataGridView_RowsAdded);
                DataGridViewCellMouseEventHandler value_CellMouseDown = new DataGridViewCellMouseEventHandler(Affinity_User_DataGridView_CellContentClick);
                if (_Affinity_User_DataGridView != null)
                {
                    _Affinity_User_DataGridView.RowsAdded -= value_RowsAdded;
                    _Affinity_User_DataGridView.CellMouseDown -= value_CellMouseDown;
                }

                _Affinity_User_DataGridView = value;
                if (_Affinity_User_DataGridView != null)
                {
                    _Affinity_User_DataGridView.RowsAdded += value_RowsAdded;
                    _Affinity_User_DataGridView.CellMouseDown += value_CellMouseDown;
                }
            }
        }

        [AccessedThroughProperty("User_Afinity_Add_Button")]
        private Button _User_Afinity_Add_Button;


        [AccessedThroughProperty("ComboBox4")]
        private ComboBox _ComboBox4;


        [AccessedThroughProperty("ComboBox3")]
        private ComboBox _ComboBox3;


        [AccessedThroughProperty("ComboBox2")]
        private ComboBox _ComboBox2;


        [AccessedThroughProperty("SystemsBindingNavigator")]
        private BindingNavigator _SystemsBindingNavigator;


        [AccessedThroughProperty("ToolStripButton19")]
        private ToolStripButton _ToolStripButton19;


        [AccessedThroughProperty("ToolStripLabel4")]
        private ToolStripLabel _ToolStripLabel4;


        [AccessedThroughProperty("ToolStripButton20")]
        private ToolStripButton _ToolStripButton20;


        [AccessedThroughProperty("ToolStripButton21")]
        private ToolStripButton _ToolStripButton21;


        [AccessedThroughProperty("ToolStripButton22")]
        private ToolStripButton _ToolStripButton22;


        [AccessedThroughProperty("ToolStripSeparator25")]
        private ToolStripSeparator _ToolStripSeparator25;


        [AccessedThroughProperty("ToolStripTextBox4")]
        private ToolStripTextBox _ToolStripTextBox4;


        [AccessedThroughProperty("ToolStripSeparator26")]
        private ToolStripSeparator _ToolStripSeparator26;


        [AccessedThroughProperty("ToolStripButton23")]
        private ToolStripButton _ToolStripButton23;


        [AccessedThroughProperty("ToolStripButton24")]
        private ToolStripButton _ToolStripButton24;


        [AccessedThroughProperty("ToolStripSeparator29")]
        private ToolStripSeparator _ToolStripSeparator29;


        [AccessedThroughProperty("ToolStripLabel5")]
        private ToolStripLabel _ToolStripLabel5;

        [AccessedThroughProperty("Systems_Find_ToolStripTextBox")]
        private ToolStripTextBox _Systems_Find_ToolStripTextBox;

        internal virtual ToolStripTextBox Systems_Find_ToolStripTextBox
        {
            get
            {
                return _Systems_Find_ToolStripTextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_TextChanged = new EventHandler(Systems_Find_ToolStripTextBox_TextChanged);
                if (_Systems_Find_ToolStripTextBox != null)
                {
                    _Systems_Find_ToolStripTextBox.TextChanged -= value_TextChanged;
                }

                _Systems_Find_ToolStripTextBox = value;
                if (_Systems_Find_ToolStripTextBox != null)
                {
                    _Systems_Find_ToolStripTextBox.TextChanged += value_TextChanged;
                }
            }
        }

        [AccessedThroughProperty("Find_Prev_System_ToolStripButton")]
        private ToolStripButton _Find_Prev_System_ToolStripButton;

        internal virtual ToolStripButton Find_Prev_System_ToolStripButton
        {
            get
            {
                return _Find_Prev_System_ToolStripButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(Find_Next_System_ToolStripButton_Click_1);
                if (_Find_Prev_System_ToolStripButton != null)
                {
                    _Find_Prev_System_ToolStripButton.Click -= value_Click;
                }

                _Find_Prev_System_ToolStripButton = value;
                if (_Find_Prev_System_ToolStripButton != null)
                {
                    _Find_Prev_System_ToolStripButton.Click += value_Click;
                }
            }
        }

        [AccessedThroughProperty("Find_Next_System_ToolStripButton")]
        private ToolStripButton _Find_Next_System_ToolStripButton;

        internal virtual ToolStripButton Find_Next_System_ToolStripButton
        {
            get
            {
                return _Find_Next_System_ToolStripButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(Find_Prev_System_ToolStripButton_Click_1);
                if (_Find_Next_System_ToolStripButton != null)
                {
                    _Find_Next_System_ToolStripButton.Click -= value_Click;
                }

                _Find_Next_System_ToolStripButton = value;
                if (_Find_Next_System_ToolStripButton != null)
                {
                    _Find_Next_System_ToolStripButton.Click += value_Click;
                }
            }
        }


        [AccessedThroughProperty("ToolStripSeparator30")]
        private ToolStripSeparator _ToolStripSeparator30;


        [AccessedThroughProperty("ToolStripButton27")]
        private ToolStripButton _ToolStripButton27;


        [AccessedThroughProperty("ToolStripSeparator31")]
        private ToolStripSeparator _ToolStripSeparator31;

        [AccessedThroughProperty("ToolStrip_Refresh_Button")]
        private ToolStripButton _ToolStrip_Refresh_Button;

        internal virtual ToolStripButton ToolStrip_Refresh_Button
        {
            get
            {
                return _ToolStrip_Refresh_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(ToolStrip_Refresh_Button_Click);
                if (_ToolStrip_Refresh_Button != null)
                {
                    _ToolStrip_Refresh_Button.Click -= value_Click;
                }

                _ToolStrip_Refresh_Button = value;
                if (_ToolStrip_Refresh_Button != null)
                {
                    _ToolStrip_Refresh_Button.Click += value_Click;
                }
            }
        }


        [AccessedThroughProperty("Status_Label")]
        private Label _Status_Label;


        [AccessedThroughProperty("SystemsBindingSource")]
        private System.Windows.Forms.BindingSource _SystemsBindingSource;

        [AccessedThroughProperty("Asset_Dataset")]
        private SysaTec.Asset_Dataset _Asset_Dataset;

        [AccessedThroughProperty("SystemsTableAdapter")]
        private SystemsTableAdapter _SystemsTableAdapter;

        [AccessedThroughProperty("The_DataGridView")]
        private DataGridView _The_DataGridView;

        internal virtual DataGridView The_DataGridView
        {
            get
            {
                return _The_DataGridView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                DataGridViewColumnEventHandler value_ColumnDisplayIndexChanged = new DataGridViewColumnEventHandler(SystemsDataGridView_ColumnDisplayIndexChanged);
                DataGridViewCellMouseEventHandler value_CellMouseDown = new DataGridViewCellMouseEventHandler(the_DataGridView_CellContentClick);
                PaintEventHandler value_Paint = new PaintEventHandler(The_DataGridView_Paint);
                if (_The_DataGridView != null)
                {
                    _The_DataGridView.ColumnDisplayIndexChanged -= value_ColumnDisplayIndexChanged;
                    _The_DataGridView.CellMouseDown -= value_CellMouseDown;
                    _The_DataGridView.Paint -= value_Paint;
                }

                _The_DataGridView = value;
                if (_The_DataGridView != null)
                {
                    _The_DataGridView.ColumnDisplayIndexChanged += value_ColumnDisplayIndexChanged;
                    _The_DataGridView.CellMouseDown += value_CellMouseDown;
                    _The_DataGridView.Paint += value_Paint;
                }
            }
        }

        [AccessedThroughProperty("AssetDatasetBindingSource")]
        private System.Windows.Forms.BindingSource _AssetDatasetBindingSource;

        [AccessedThroughProperty("ManufacturersBindingSource")]
        private System.Windows.Forms.BindingSource _ManufacturersBindingSource;

        [AccessedThroughProperty("ManufacturersTableAdapter")]
        private ManufacturersTableAdapter _ManufacturersTableAdapter;

        [AccessedThroughProperty("SystemsUsersBindingSource")]
        private System.Windows.Forms.BindingSource _SystemsUsersBindingSource;

        [AccessedThroughProperty("PurchasesBindingSource")]
        private System.Windows.Forms.BindingSource _PurchasesBindingSource;

        [AccessedThroughProperty("CostCentersBindingSource")]
        private System.Windows.Forms.BindingSource _CostCentersBindingSource;

        [AccessedThroughProperty("CostCentersTableAdapter")]
        private CostCentersTableAdapter _CostCentersTableAdapter;

        [AccessedThroughProperty("PurchasesTableAdapter")]
        private PurchasesTableAdapter _PurchasesTableAdapter;

        [AccessedThroughProperty("Systems_UsersTableAdapter")]
        private Systems_UsersTableAdapter _Systems_UsersTableAdapter;

        [AccessedThroughProperty("TableAdapterManager")]
        private TableAdapterManager _TableAdapterManager;

        [AccessedThroughProperty("MemoTextBox")]
        private TextBox _MemoTextBox;

        [AccessedThroughProperty("LocationTextBox")]
        private TextBox _LocationTextBox;

        [AccessedThroughProperty("SystemNameTextBox")]
        private TextBox _SystemNameTextBox;

        [AccessedThroughProperty("SystemsUsersFK00BindingSource")]
        private System.Windows.Forms.BindingSource _SystemsUsersFK00BindingSource;

        [AccessedThroughProperty("Iconx")]
        private DataGridViewImageColumn _Iconx;

        [AccessedThroughProperty("UserNameColumn")]
        private DataGridViewLinkColumn _UserNameColumn;

        [AccessedThroughProperty("AffinityCode")]
        private DataGridViewTextBoxColumn _AffinityCode;

        [AccessedThroughProperty("Affinity_Time")]
        private DataGridViewTextBoxColumn _Affinity_Time;

        [AccessedThroughProperty("Excel_Button")]
        private Button _Excel_Button;

        internal virtual Button User_Afinity_Add_Button
        {
            get
            {
                return _User_Afinity_Add_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(User_Afinity_Add_Button_Click);
                if (_User_Afinity_Add_Button != null)
                {
                    _User_Afinity_Add_Button.Click -= value_Click;
                }

                _User_Afinity_Add_Button = value;
                if (_User_Afinity_Add_Button != null)
                {
                    _User_Afinity_Add_Button.Click += value_Click;
                }
            }
        }

        internal virtual ComboBox ComboBox4
        {
            get
            {
                return _ComboBox4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ComboBox4 = value;
            }
        }

        internal virtual ComboBox ComboBox3
        {
            get
            {
                return _ComboBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ComboBox3 = value;
            }
        }

        internal virtual ComboBox ComboBox2
        {
            get
            {
                return _ComboBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ComboBox2 = value;
            }
        }

        internal virtual BindingNavigator SystemsBindingNavigator
        {
            get
            {
                return _SystemsBindingNavigator;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsBindingNavigator = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton19
        {
            get
            {
                return _ToolStripButton19;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripButton19 = value;
            }
        }

        internal virtual ToolStripLabel ToolStripLabel4
        {
            get
            {
                return _ToolStripLabel4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripLabel4 = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton20
        {
            get
            {
                return _ToolStripButton20;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripButton20 = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton21
        {
            get
            {
                return _ToolStripButton21;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripButton21 = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton22
        {
            get
            {
                return _ToolStripButton22;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripButton22 = value;
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator25
        {
            get
            {
                return _ToolStripSeparator25;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator25 = value;
            }
        }

        internal virtual ToolStripTextBox ToolStripTextBox4
        {
            get
            {
                return _ToolStripTextBox4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripTextBox4 = value;
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator26
        {
            get
            {
                return _ToolStripSeparator26;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator26 = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton23
        {
            get
            {
                return _ToolStripButton23;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripButton23 = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton24
        {
            get
            {
                return _ToolStripButton24;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripButton24 = value;
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator29
        {
            get
            {
                return _ToolStripSeparator29;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator29 = value;
            }
        }

        internal virtual ToolStripLabel ToolStripLabel5
        {
            get
            {
                return _ToolStripLabel5;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripLabel5 = value;
            }
        }


        internal virtual ToolStripSeparator ToolStripSeparator30
        {
            get
            {
                return _ToolStripSeparator30;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator30 = value;
            }
        }

        internal virtual ToolStripButton ToolStripButton27
        {
            get
            {
                return _ToolStripButton27;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(ToolStripButton27_Click);
                if (_ToolStripButton27 != null)
                {
                    _ToolStripButton27.Click -= value_Click;
                }

                _ToolStripButton27 = value;
                if (_ToolStripButton27 != null)
                {
                    _ToolStripButton27.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator31
        {
            get
            {
                return _ToolStripSeparator31;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator31 = value;
            }
        }


        internal virtual Label Status_Label
        {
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

        internal virtual System.Windows.Forms.BindingSource SystemsBindingSource
        {
            get
            {
                return _SystemsBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsBindingSource = value;
            }
        }

        internal virtual SysaTec.Asset_Dataset Asset_Dataset
        {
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

        internal virtual SystemsTableAdapter SystemsTableAdapter
        {
            get
            {
                return _SystemsTableAdapter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsTableAdapter = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource AssetDatasetBindingSource
        {
            get
            {
                return _AssetDatasetBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _AssetDatasetBindingSource = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource ManufacturersBindingSource
        {
            get
            {
                return _ManufacturersBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ManufacturersBindingSource = value;
            }
        }

        internal virtual ManufacturersTableAdapter ManufacturersTableAdapter
        {
            get
            {
                return _ManufacturersTableAdapter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ManufacturersTableAdapter = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource SystemsUsersBindingSource
        {
            get
            {
                return _SystemsUsersBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsUsersBindingSource = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource PurchasesBindingSource
        {
            get
            {
                return _PurchasesBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PurchasesBindingSource = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource CostCentersBindingSource
        {
            get
            {
                return _CostCentersBindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CostCentersBindingSource = value;
            }
        }

        internal virtual CostCentersTableAdapter CostCentersTableAdapter
        {
            get
            {
                return _CostCentersTableAdapter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CostCentersTableAdapter = value;
            }
        }

        internal virtual PurchasesTableAdapter PurchasesTableAdapter
        {
            get
            {
                return _PurchasesTableAdapter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PurchasesTableAdapter = value;
            }
        }

        internal virtual Systems_UsersTableAdapter Systems_UsersTableAdapter
        {
            get
            {
                return _Systems_UsersTableAdapter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Systems_UsersTableAdapter = value;
            }
        }

        internal virtual TableAdapterManager TableAdapterManager
        {
            get
            {
                return _TableAdapterManager;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TableAdapterManager = value;
            }
        }

        internal virtual TextBox MemoTextBox
        {
            get
            {
                return _MemoTextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MemoTextBox = value;
            }
        }

        internal virtual TextBox LocationTextBox
        {
            get
            {
                return _LocationTextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LocationTextBox = value;
            }
        }

        internal virtual TextBox SystemNameTextBox
        {
            get
            {
                return _SystemNameTextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemNameTextBox = value;
            }
        }

        internal virtual System.Windows.Forms.BindingSource SystemsUsersFK00BindingSource
        {
            get
            {
                return _SystemsUsersFK00BindingSource;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsUsersFK00BindingSource = value;
            }
        }

        internal virtual DataGridViewImageColumn Iconx
        {
            get
            {
                return _Iconx;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Iconx = value;
            }
        }

        internal virtual DataGridViewLinkColumn UserNameColumn
        {
            get
            {
                return _UserNameColumn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _UserNameColumn = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn AffinityCode
        {
            get
            {
                return _AffinityCode;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _AffinityCode = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Affinity_Time
        {
            get
            {
                return _Affinity_Time;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Affinity_Time = value;
            }
        }

        internal virtual Button Excel_Button
        {
            get
            {
                return _Excel_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(ToolStripButton11_Click);
                if (_Excel_Button != null)
                {
                    _Excel_Button.Click -= value_Click;
                }

                _Excel_Button = value;
                if (_Excel_Button != null)
                {
                    _Excel_Button.Click += value_Click;
                }
            }
        }

        [AccessedThroughProperty("Purchases_ID")]
        private DataGridViewTextBoxColumn _Purchases_ID;


        [AccessedThroughProperty("Costcenters_ID")]
        private DataGridViewTextBoxColumn _Costcenters_ID;


        [AccessedThroughProperty("Manufacturers_ID")]
        private DataGridViewTextBoxColumn _Manufacturers_ID;

        [AccessedThroughProperty("SystemName")]
        private DataGridViewLinkColumn _SystemName;


        [AccessedThroughProperty("Manufacturer")]
        private DataGridViewTextBoxColumn _Manufacturer;


        [AccessedThroughProperty("DomainRole")]
        private DataGridViewTextBoxColumn _DomainRole;


        [AccessedThroughProperty("OS_Description")]
        private DataGridViewTextBoxColumn _OS_Description;


        [AccessedThroughProperty("AD_Description")]
        private DataGridViewTextBoxColumn _AD_Description;


        [AccessedThroughProperty("Locations")]
        private DataGridViewTextBoxColumn _Locations;

        [AccessedThroughProperty("CostCenter")]
        private DataGridViewTextBoxColumn _CostCenter;

        [AccessedThroughProperty("OperatingSystem")]
        private DataGridViewTextBoxColumn _OperatingSystem;


        [AccessedThroughProperty("OSVersion")]
        private DataGridViewTextBoxColumn _OSVersion;


        [AccessedThroughProperty("ServicePack")]
        private DataGridViewTextBoxColumn _ServicePack;


        [AccessedThroughProperty("OSArchitecture")]
        private DataGridViewTextBoxColumn _OSArchitecture;


        [AccessedThroughProperty("ProductKeyOEM")]
        private DataGridViewTextBoxColumn _ProductKeyOEM;


        [AccessedThroughProperty("ProductKey")]
        private DataGridViewTextBoxColumn _ProductKey;


        [AccessedThroughProperty("ChassisType")]
        private DataGridViewTextBoxColumn _ChassisType;


        [AccessedThroughProperty("Serial")]
        private DataGridViewTextBoxColumn _Serial;


        [AccessedThroughProperty("Model")]
        private DataGridViewTextBoxColumn _Model;


        [AccessedThroughProperty("Version")]
        private DataGridViewTextBoxColumn _Version;


        [AccessedThroughProperty("Memo")]
        private DataGridViewTextBoxColumn _Memo;


        [AccessedThroughProperty("Memory")]
        private DataGridViewTextBoxColumn _Memory;


        [AccessedThroughProperty("MemoryMax")]
        private DataGridViewTextBoxColumn _MemoryMax;


        [AccessedThroughProperty("MemoryBanks_Used")]
        private DataGridViewTextBoxColumn _MemoryBanks_Used;


        [AccessedThroughProperty("MemoryBanks_Free")]
        private DataGridViewTextBoxColumn _MemoryBanks_Free;


        [AccessedThroughProperty("PurchDate")]
        private DataGridViewTextBoxColumn _PurchDate;


        [AccessedThroughProperty("First_ScanTime")]
        private DataGridViewTextBoxColumn _First_ScanTime;


        [AccessedThroughProperty("Last_ScanTime")]
        private DataGridViewTextBoxColumn _Last_ScanTime;


        [AccessedThroughProperty("SystemsIDDataGridViewTextBoxColumn")]
        private DataGridViewTextBoxColumn _SystemsIDDataGridViewTextBoxColumn;


        [AccessedThroughProperty("PurchasesIDDataGridViewTextBoxColumn")]
        private DataGridViewTextBoxColumn _PurchasesIDDataGridViewTextBoxColumn;


        [AccessedThroughProperty("CostcentersIDDataGridViewTextBoxColumn")]
        private DataGridViewTextBoxColumn _CostcentersIDDataGridViewTextBoxColumn;


        [AccessedThroughProperty("ManufacturersIDDataGridViewTextBoxColumn")]
        private DataGridViewTextBoxColumn _ManufacturersIDDataGridViewTextBoxColumn;

        internal virtual DataGridViewTextBoxColumn Purchases_ID
        {
            get
            {
                return _Purchases_ID;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Purchases_ID = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Costcenters_ID
        {
            get
            {
                return _Costcenters_ID;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Costcenters_ID = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Manufacturers_ID
        {
            get
            {
                return _Manufacturers_ID;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Manufacturers_ID = value;
            }
        }

        internal virtual DataGridViewLinkColumn SystemName
        {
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

        internal virtual DataGridViewTextBoxColumn Manufacturer
        {
            get
            {
                return _Manufacturer;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Manufacturer = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn DomainRole
        {
            get
            {
                return _DomainRole;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _DomainRole = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn OS_Description
        {
            get
            {
                return _OS_Description;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OS_Description = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn AD_Description
        {
            get
            {
                return _AD_Description;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _AD_Description = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Locations
        {
            get
            {
                return _Locations;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Locations = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn CostCenter
        {
            get
            {
                return _CostCenter;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CostCenter = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn OperatingSystem
        {
            get
            {
                return _OperatingSystem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OperatingSystem = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn OSVersion
        {
            get
            {
                return _OSVersion;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OSVersion = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn ServicePack
        {
            get
            {
                return _ServicePack;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ServicePack = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn OSArchitecture
        {
            get
            {
                return _OSArchitecture;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OSArchitecture = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn ProductKeyOEM
        {
            get
            {
                return _ProductKeyOEM;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ProductKeyOEM = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn ProductKey
        {
            get
            {
                return _ProductKey;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ProductKey = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn ChassisType
        {
            get
            {
                return _ChassisType;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ChassisType = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Serial
        {
            get
            {
                return _Serial;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Serial = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Model
        {
            get
            {
                return _Model;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Model = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Version
        {
            get
            {
                return _Version;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Version = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Memo
        {
            get
            {
                return _Memo;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Memo = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Memory
        {
            get
            {
                return _Memory;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Memory = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn MemoryMax
        {
            get
            {
                return _MemoryMax;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MemoryMax = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn MemoryBanks_Used
        {
            get
            {
                return _MemoryBanks_Used;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MemoryBanks_Used = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn MemoryBanks_Free
        {
            get
            {
                return _MemoryBanks_Free;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _MemoryBanks_Free = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn PurchDate
        {
            get
            {
                return _PurchDate;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PurchDate = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn First_ScanTime
        {
            get
            {
                return _First_ScanTime;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _First_ScanTime = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn Last_ScanTime
        {
            get
            {
                return _Last_ScanTime;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Last_ScanTime = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn SystemsIDDataGridViewTextBoxColumn
        {
            get
            {
                return _SystemsIDDataGridViewTextBoxColumn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SystemsIDDataGridViewTextBoxColumn = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn PurchasesIDDataGridViewTextBoxColumn
        {
            get
            {
                return _PurchasesIDDataGridViewTextBoxColumn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _PurchasesIDDataGridViewTextBoxColumn = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn CostcentersIDDataGridViewTextBoxColumn
        {
            get
            {
                return _CostcentersIDDataGridViewTextBoxColumn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CostcentersIDDataGridViewTextBoxColumn = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn ManufacturersIDDataGridViewTextBoxColumn
        {
            get
            {
                return _ManufacturersIDDataGridViewTextBoxColumn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ManufacturersIDDataGridViewTextBoxColumn = value;
            }
        }

        public Inventory_Systems_Class() : base()
        {
            Load += new EventHandler(Inventory_Systems_Load);
            InitializeComponent();
            The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            The_DataGridView.ColumnHeadersHeight = 40;
            var TT_Excel = new ToolTip();
            TT_Excel.IsBalloon = true;
            TT_Excel.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
            Excel_Button.Top = The_DataGridView.Top + 2;
            Excel_Button.Left = The_DataGridView.Left + 2;
            Excel_Button.Height = The_DataGridView.TopLeftHeaderCell.Size.Height - 3;
            Excel_Button.Width = The_DataGridView.TopLeftHeaderCell.Size.Width - 3;
        }

    }

}
