using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using SysaTec.My;
using SysaTec.My.Resources;

namespace SysaTec
{
    [DesignerGenerated()]
    public partial class Inventory_Manufacturers_Class : UserControl
    {

        // UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Fuer Windows Form-Designer erforderlich
        private System.ComponentModel.IContainer components;

        // Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
        // Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
        // Das Bearbeiten mit dem Code-Editor ist nicht möglich.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var DataGridViewCellStyle1 = new DataGridViewCellStyle();
            var ComponentResourceManager1 = new ComponentResourceManager(typeof(Inventory_Manufacturers_Class));
            Status_Label = new Label();
            ZipTextBox1 = new TextBox();
            ManufacturersBindingSource = new BindingSource(components);
            Asset_Dataset = new Asset_Dataset();
            StateTextBox1 = new TextBox();
            OfficePhoneTextBox1 = new TextBox();
            WebPageTextBox1 = new TextBox();
            CountryTextBox1 = new TextBox();
            CityTextBox1 = new TextBox();
            StreetTextBox1 = new TextBox();
            Manufacturer_NameTextBox = new TextBox();
            Manufactures_IDTextBox = new TextBox();
            The_DataGridView = new Inventory_DataGridView();
            ManufacturerNameDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            StreetDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            StateDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            CityDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ZipDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            CountryDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            WebPageDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            OfficePhoneDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            KeyAccountDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            KeyAccountEMailDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            KeyAccountPhoneDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            KeyAccountCellPhoneDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            KeyAccountIMDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            TechContactDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            TechContactEMailDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            TechContactPhoneDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            TechContactCellPhoneDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            TechAccountIMDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            ManufacturersIDDataGridViewTextBoxColumn = new DataGridViewTextBoxColumn();
            Manufacturers_BindingNavigator = new BindingNavigator(components);
            ToolStripButton4 = new ToolStripButton();
            ToolStripLabel1 = new ToolStripLabel();
            ToolStripButton5 = new ToolStripButton();
            ToolStripButton25 = new ToolStripButton();
            ToolStripButton26 = new ToolStripButton();
            ToolStripSeparator15 = new ToolStripSeparator();
            ToolStripTextBox1 = new ToolStripTextBox();
            ToolStripSeparator16 = new ToolStripSeparator();
            ToolStripButton34 = new ToolStripButton();
            ToolStripButton35 = new ToolStripButton();
            ToolStripSeparator17 = new ToolStripSeparator();
            ToolStripLabel9 = new ToolStripLabel();
            Find_Manufacturers_ToolStripTextBox = new ToolStripTextBox();
            Find_Prev_Manufacturers_ToolStripButton = new ToolStripButton();
            Find_Next_Manufacturers_ToolStripButton = new ToolStripButton();
            ToolStripSeparator37 = new ToolStripSeparator();
            ToolStripButton39 = new ToolStripButton();
            ToolStripSeparator39 = new ToolStripSeparator();
            ToolStripButton9 = new ToolStripButton();
            GroupBox6 = new GroupBox();
            TechAccountIMTextBox1 = new TextBox();
            TechContactCellPhoneTextBox1 = new TextBox();
            TechContactPhoneTextBox1 = new TextBox();
            TechContactEMailTextBox1 = new TextBox();
            TechContactTextBox1 = new TextBox();
            GroupBox7 = new GroupBox();
            KeyAccountIMTextBox1 = new TextBox();
            KeyAccountCellPhoneTextBox1 = new TextBox();
            KeyAccountPhoneTextBox1 = new TextBox();
            KeyAccountEMailTextBox1 = new TextBox();
            KeyAccountTextBox1 = new TextBox();
            ManufacturersTableAdapter = new SysaTec.Asset_DatasetTableAdapters.ManufacturersTableAdapter();
            Excel_Button = new Button();
            var Label35 = new Label();
            var Label36 = new Label();
            var Label37 = new Label();
            var Label38 = new Label();
            var Label39 = new Label();
            var Label40 = new Label();
            var Label41 = new Label();
            var Label42 = new Label();
            var Label25 = new Label();
            var Label26 = new Label();
            var Label27 = new Label();
            var Label28 = new Label();
            var Label29 = new Label();
            var Label30 = new Label();
            var Label31 = new Label();
            var Label32 = new Label();
            var Label33 = new Label();
            var Label34 = new Label();
            ((ISupportInitialize)ManufacturersBindingSource).BeginInit();
            ((ISupportInitialize)Asset_Dataset).BeginInit();
            ((ISupportInitialize)The_DataGridView).BeginInit();
            ((ISupportInitialize)Manufacturers_BindingNavigator).BeginInit();
            Manufacturers_BindingNavigator.SuspendLayout();
            GroupBox6.SuspendLayout();
            GroupBox7.SuspendLayout();
            SuspendLayout();
            // 
            // Label35
            // 
            Label35.AutoSize = true;
            Label35.Location = new Point(1, 40);
            Label35.Margin = new Padding(2, 0, 2, 0);
            Label35.Name = "Label35";
            Label35.Size = new Size(38, 13);
            Label35.TabIndex = 147;
            Label35.Text = "Name:";
            // 
            // Label36
            // 
            Label36.AutoSize = true;
            Label36.Location = new Point(1, 63);
            Label36.Margin = new Padding(2, 0, 2, 0);
            Label36.Name = "Label36";
            Label36.Size = new Size(38, 13);
            Label36.TabIndex = 148;
            Label36.Text = "Street:";
            // 
            // Label37
            // 
            Label37.AutoSize = true;
            Label37.Location = new Point(1, 86);
            Label37.Margin = new Padding(2, 0, 2, 0);
            Label37.Name = "Label37";
            Label37.Size = new Size(35, 13);
            Label37.TabIndex = 149;
            Label37.Text = "State:";
            // 
            // Label38
            // 
            Label38.AutoSize = true;
            Label38.Location = new Point(1, 109);
            Label38.Margin = new Padding(2, 0, 2, 0);
            Label38.Name = "Label38";
            Label38.Size = new Size(27, 13);
            Label38.TabIndex = 150;
            Label38.Text = "City:";
            // 
            // Label39
            // 
            Label39.AutoSize = true;
            Label39.Location = new Point(1, 131);
            Label39.Margin = new Padding(2, 0, 2, 0);
            Label39.Name = "Label39";
            Label39.Size = new Size(25, 13);
            Label39.TabIndex = 151;
            Label39.Text = "Zip:";
            // 
            // Label40
            // 
            Label40.AutoSize = true;
            Label40.Location = new Point(1, 154);
            Label40.Margin = new Padding(2, 0, 2, 0);
            Label40.Name = "Label40";
            Label40.Size = new Size(46, 13);
            Label40.TabIndex = 152;
            Label40.Text = "Country:";
            // 
            // Label41
            // 
            Label41.AutoSize = true;
            Label41.Location = new Point(1, 177);
            Label41.Margin = new Padding(2, 0, 2, 0);
            Label41.Name = "Label41";
            Label41.Size = new Size(43, 13);
            Label41.TabIndex = 153;
            Label41.Text = "WWW:";
            // 
            // Label42
            // 
            Label42.AutoSize = true;
            Label42.Location = new Point(1, 200);
            Label42.Margin = new Padding(2, 0, 2, 0);
            Label42.Name = "Label42";
            Label42.Size = new Size(41, 13);
            Label42.TabIndex = 154;
            Label42.Text = "Phone:";
            // 
            // Label25
            // 
            Label25.AutoSize = true;
            Label25.Location = new Point(4, 66);
            Label25.Margin = new Padding(2, 0, 2, 0);
            Label25.Name = "Label25";
            Label25.Size = new Size(41, 13);
            Label25.TabIndex = 73;
            Label25.Text = "Phone:";
            // 
            // Label26
            // 
            Label26.AutoSize = true;
            Label26.Location = new Point(4, 111);
            Label26.Margin = new Padding(2, 0, 2, 0);
            Label26.Name = "Label26";
            Label26.Size = new Size(63, 13);
            Label26.TabIndex = 77;
            Label26.Text = "IM Address:";
            // 
            // Label27
            // 
            Label27.AutoSize = true;
            Label27.Location = new Point(4, 89);
            Label27.Margin = new Padding(2, 0, 2, 0);
            Label27.Name = "Label27";
            Label27.Size = new Size(61, 13);
            Label27.TabIndex = 75;
            Label27.Text = "Cell Phone:";
            // 
            // Label28
            // 
            Label28.AutoSize = true;
            Label28.Location = new Point(4, 43);
            Label28.Margin = new Padding(2, 0, 2, 0);
            Label28.Name = "Label28";
            Label28.Size = new Size(39, 13);
            Label28.TabIndex = 71;
            Label28.Text = "E-Mail:";
            // 
            // Label29
            // 
            Label29.AutoSize = true;
            Label29.Location = new Point(4, 21);
            Label29.Margin = new Padding(2, 0, 2, 0);
            Label29.Name = "Label29";
            Label29.Size = new Size(38, 13);
            Label29.TabIndex = 69;
            Label29.Text = "Name:";
            // 
            // Label30
            // 
            Label30.AutoSize = true;
            Label30.Location = new Point(4, 111);
            Label30.Margin = new Padding(2, 0, 2, 0);
            Label30.Name = "Label30";
            Label30.Size = new Size(63, 13);
            Label30.TabIndex = 67;
            Label30.Text = "IM Address:";
            // 
            // Label31
            // 
            Label31.AutoSize = true;
            Label31.Location = new Point(4, 89);
            Label31.Margin = new Padding(2, 0, 2, 0);
            Label31.Name = "Label31";
            Label31.Size = new Size(61, 13);
            Label31.TabIndex = 65;
            Label31.Text = "Cell Phone:";
            // 
            // Label32
            // 
            Label32.AutoSize = true;
            Label32.Location = new Point(4, 66);
            Label32.Margin = new Padding(2, 0, 2, 0);
            Label32.Name = "Label32";
            Label32.Size = new Size(41, 13);
            Label32.TabIndex = 63;
            Label32.Text = "Phone:";
            // 
            // Label33
            // 
            Label33.AutoSize = true;
            Label33.Location = new Point(4, 43);
            Label33.Margin = new Padding(2, 0, 2, 0);
            Label33.Name = "Label33";
            Label33.Size = new Size(39, 13);
            Label33.TabIndex = 61;
            Label33.Text = "E-Mail:";
            // 
            // Label34
            // 
            Label34.AutoSize = true;
            Label34.Location = new Point(4, 21);
            Label34.Margin = new Padding(2, 0, 2, 0);
            Label34.Name = "Label34";
            Label34.Size = new Size(38, 13);
            Label34.TabIndex = 59;
            Label34.Text = "Name:";
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Dock = DockStyle.Bottom;
            Status_Label.Location = new Point(0, 557);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new Size(86, 13);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // ZipTextBox1
            // 
            ZipTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "Zip", true));
            ZipTextBox1.Location = new Point(52, 128);
            ZipTextBox1.Name = "ZipTextBox1";
            ZipTextBox1.Size = new Size(300, 20);
            ZipTextBox1.TabIndex = 139;
            // 
            // ManufacturersBindingSource
            // 
            ManufacturersBindingSource.DataMember = "Manufacturers";
            ManufacturersBindingSource.DataSource = Asset_Dataset;
            // 
            // Asset_Dataset
            // 
            Asset_Dataset.DataSetName = "Asset_Dataset";
            Asset_Dataset.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            // 
            // StateTextBox1
            // 
            StateTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "State", true));
            StateTextBox1.Location = new Point(52, 83);
            StateTextBox1.Name = "StateTextBox1";
            StateTextBox1.Size = new Size(300, 20);
            StateTextBox1.TabIndex = 137;
            // 
            // OfficePhoneTextBox1
            // 
            OfficePhoneTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "OfficePhone", true));
            OfficePhoneTextBox1.Location = new Point(52, 197);
            OfficePhoneTextBox1.Name = "OfficePhoneTextBox1";
            OfficePhoneTextBox1.Size = new Size(300, 20);
            OfficePhoneTextBox1.TabIndex = 142;
            // 
            // WebPageTextBox1
            // 
            WebPageTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "WebPage", true));
            WebPageTextBox1.Location = new Point(52, 174);
            WebPageTextBox1.Name = "WebPageTextBox1";
            WebPageTextBox1.Size = new Size(300, 20);
            WebPageTextBox1.TabIndex = 141;
            // 
            // CountryTextBox1
            // 
            CountryTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "Country", true));
            CountryTextBox1.Location = new Point(52, 151);
            CountryTextBox1.Name = "CountryTextBox1";
            CountryTextBox1.Size = new Size(300, 20);
            CountryTextBox1.TabIndex = 140;
            // 
            // CityTextBox1
            // 
            CityTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "City", true));
            CityTextBox1.Location = new Point(52, 106);
            CityTextBox1.Name = "CityTextBox1";
            CityTextBox1.Size = new Size(300, 20);
            CityTextBox1.TabIndex = 138;
            // 
            // StreetTextBox1
            // 
            StreetTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "Street", true));
            StreetTextBox1.Location = new Point(52, 60);
            StreetTextBox1.Name = "StreetTextBox1";
            StreetTextBox1.Size = new Size(300, 20);
            StreetTextBox1.TabIndex = 136;
            // 
            // Manufacturer_NameTextBox
            // 
            Manufacturer_NameTextBox.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "Manufacturer_Name", true));
            Manufacturer_NameTextBox.Location = new Point(52, 37);
            Manufacturer_NameTextBox.Name = "Manufacturer_NameTextBox";
            Manufacturer_NameTextBox.Size = new Size(300, 20);
            Manufacturer_NameTextBox.TabIndex = 135;
            // 
            // Manufactures_IDTextBox
            // 
            Manufactures_IDTextBox.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "Manufacturers_ID", true));
            Manufactures_IDTextBox.Location = new Point(385, 77);
            Manufactures_IDTextBox.Name = "Manufactures_IDTextBox";
            Manufactures_IDTextBox.Size = new Size(19, 20);
            Manufactures_IDTextBox.TabIndex = 155;
            Manufactures_IDTextBox.Visible = false;
            // 
            // The_DataGridView
            // 
            The_DataGridView.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
            The_DataGridView.AutoGenerateColumns = false;
            The_DataGridView.BackgroundColor = SystemColors.ControlLightLight;
            The_DataGridView.BorderStyle = BorderStyle.None;
            The_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            The_DataGridView.Columns.AddRange(new DataGridViewColumn[] { ManufacturerNameDataGridViewTextBoxColumn, StreetDataGridViewTextBoxColumn, StateDataGridViewTextBoxColumn, CityDataGridViewTextBoxColumn, ZipDataGridViewTextBoxColumn, CountryDataGridViewTextBoxColumn, WebPageDataGridViewTextBoxColumn, OfficePhoneDataGridViewTextBoxColumn, KeyAccountDataGridViewTextBoxColumn, KeyAccountEMailDataGridViewTextBoxColumn, KeyAccountPhoneDataGridViewTextBoxColumn, KeyAccountCellPhoneDataGridViewTextBoxColumn, KeyAccountIMDataGridViewTextBoxColumn, TechContactDataGridViewTextBoxColumn, TechContactEMailDataGridViewTextBoxColumn, TechContactPhoneDataGridViewTextBoxColumn, TechContactCellPhoneDataGridViewTextBoxColumn, TechAccountIMDataGridViewTextBoxColumn, ManufacturersIDDataGridViewTextBoxColumn });
            The_DataGridView.DataSource = ManufacturersBindingSource;
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft;
            DataGridViewCellStyle1.BackColor = SystemColors.Window;
            DataGridViewCellStyle1.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            DataGridViewCellStyle1.ForeColor = SystemColors.ControlText;
            DataGridViewCellStyle1.SelectionBackColor = SystemColors.GradientActiveCaption;
            DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText;
            DataGridViewCellStyle1.WrapMode = DataGridViewTriState.False;
            The_DataGridView.DefaultCellStyle = DataGridViewCellStyle1;
            The_DataGridView.Location = new Point(-3, 223);
            The_DataGridView.Name = "The_DataGridView";
            The_DataGridView.Size = new Size(921, 331);
            The_DataGridView.TabIndex = 145;
            // 
            // ManufacturerNameDataGridViewTextBoxColumn
            // 
            ManufacturerNameDataGridViewTextBoxColumn.DataPropertyName = "Manufacturer_Name";
            ManufacturerNameDataGridViewTextBoxColumn.Frozen = true;
            ManufacturerNameDataGridViewTextBoxColumn.HeaderText = "Name";
            ManufacturerNameDataGridViewTextBoxColumn.Name = "ManufacturerNameDataGridViewTextBoxColumn";
            // 
            // StreetDataGridViewTextBoxColumn
            // 
            StreetDataGridViewTextBoxColumn.DataPropertyName = "Street";
            StreetDataGridViewTextBoxColumn.HeaderText = "Street";
            StreetDataGridViewTextBoxColumn.Name = "StreetDataGridViewTextBoxColumn";
            // 
            // StateDataGridViewTextBoxColumn
            // 
            StateDataGridViewTextBoxColumn.DataPropertyName = "State";
            StateDataGridViewTextBoxColumn.HeaderText = "State";
            StateDataGridViewTextBoxColumn.Name = "StateDataGridViewTextBoxColumn";
            // 
            // CityDataGridViewTextBoxColumn
            // 
            CityDataGridViewTextBoxColumn.DataPropertyName = "City";
            CityDataGridViewTextBoxColumn.HeaderText = "City";
            CityDataGridViewTextBoxColumn.Name = "CityDataGridViewTextBoxColumn";
            // 
            // ZipDataGridViewTextBoxColumn
            // 
            ZipDataGridViewTextBoxColumn.DataPropertyName = "Zip";
            ZipDataGridViewTextBoxColumn.HeaderText = "Zip";
            ZipDataGridViewTextBoxColumn.Name = "ZipDataGridViewTextBoxColumn";
            // 
            // CountryDataGridViewTextBoxColumn
            // 
            CountryDataGridViewTextBoxColumn.DataPropertyName = "Country";
            CountryDataGridViewTextBoxColumn.HeaderText = "Country";
            CountryDataGridViewTextBoxColumn.Name = "CountryDataGridViewTextBoxColumn";
            // 
            // WebPageDataGridViewTextBoxColumn
            // 
            WebPageDataGridViewTextBoxColumn.DataPropertyName = "WebPage";
            WebPageDataGridViewTextBoxColumn.HeaderText = "WebPage";
            WebPageDataGridViewTextBoxColumn.Name = "WebPageDataGridViewTextBoxColumn";
            WebPageDataGridViewTextBoxColumn.Resizable = DataGridViewTriState.True;
            // 
            // OfficePhoneDataGridViewTextBoxColumn
            // 
            OfficePhoneDataGridViewTextBoxColumn.DataPropertyName = "OfficePhone";
            OfficePhoneDataGridViewTextBoxColumn.HeaderText = "Office Phone";
            OfficePhoneDataGridViewTextBoxColumn.Name = "OfficePhoneDataGridViewTextBoxColumn";
            // 
            // KeyAccountDataGridViewTextBoxColumn
            // 
            KeyAccountDataGridViewTextBoxColumn.DataPropertyName = "KeyAccount";
            KeyAccountDataGridViewTextBoxColumn.HeaderText = "Key Account";
            KeyAccountDataGridViewTextBoxColumn.Name = "KeyAccountDataGridViewTextBoxColumn";
            // 
            // KeyAccountEMailDataGridViewTextBoxColumn
            // 
            KeyAccountEMailDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountEMail";
            KeyAccountEMailDataGridViewTextBoxColumn.HeaderText = "Key Account E-Mail";
            KeyAccountEMailDataGridViewTextBoxColumn.Name = "KeyAccountEMailDataGridViewTextBoxColumn";
            KeyAccountEMailDataGridViewTextBoxColumn.Resizable = DataGridViewTriState.True;
            // 
            // KeyAccountPhoneDataGridViewTextBoxColumn
            // 
            KeyAccountPhoneDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountPhone";
            KeyAccountPhoneDataGridViewTextBoxColumn.HeaderText = "Key Account Phone";
            KeyAccountPhoneDataGridViewTextBoxColumn.Name = "KeyAccountPhoneDataGridViewTextBoxColumn";
            // 
            // KeyAccountCellPhoneDataGridViewTextBoxColumn
            // 
            KeyAccountCellPhoneDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountCellPhone";
            KeyAccountCellPhoneDataGridViewTextBoxColumn.HeaderText = "Key Account CellPhone";
            KeyAccountCellPhoneDataGridViewTextBoxColumn.Name = "KeyAccountCellPhoneDataGridViewTextBoxColumn";
            // 
            // KeyAccountIMDataGridViewTextBoxColumn
            // 
            KeyAccountIMDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountIM";
            KeyAccountIMDataGridViewTextBoxColumn.HeaderText = "Key Account IM";
            KeyAccountIMDataGridViewTextBoxColumn.Name = "KeyAccountIMDataGridViewTextBoxColumn";
            // 
            // TechContactDataGridViewTextBoxColumn
            // 
            TechContactDataGridViewTextBoxColumn.DataPropertyName = "TechContact";
            TechContactDataGridViewTextBoxColumn.HeaderText = "Tech Contact";
            TechContactDataGridViewTextBoxColumn.Name = "TechContactDataGridViewTextBoxColumn";
            // 
            // TechContactEMailDataGridViewTextBoxColumn
            // 
            TechContactEMailDataGridViewTextBoxColumn.DataPropertyName = "TechContactEMail";
            TechContactEMailDataGridViewTextBoxColumn.HeaderText = "Tech Contact E-Mail";
            TechContactEMailDataGridViewTextBoxColumn.Name = "TechContactEMailDataGridViewTextBoxColumn";
            TechContactEMailDataGridViewTextBoxColumn.Resizable = DataGridViewTriState.True;
            // 
            // TechContactPhoneDataGridViewTextBoxColumn
            // 
            TechContactPhoneDataGridViewTextBoxColumn.DataPropertyName = "TechContactPhone";
            TechContactPhoneDataGridViewTextBoxColumn.HeaderText = "Tech Contact Phone";
            TechContactPhoneDataGridViewTextBoxColumn.Name = "TechContactPhoneDataGridViewTextBoxColumn";
            // 
            // TechContactCellPhoneDataGridViewTextBoxColumn
            // 
            TechContactCellPhoneDataGridViewTextBoxColumn.DataPropertyName = "TechContactCellPhone";
            TechContactCellPhoneDataGridViewTextBoxColumn.HeaderText = "Tech Contact CellPhone";
            TechContactCellPhoneDataGridViewTextBoxColumn.Name = "TechContactCellPhoneDataGridViewTextBoxColumn";
            // 
            // TechAccountIMDataGridViewTextBoxColumn
            // 
            TechAccountIMDataGridViewTextBoxColumn.DataPropertyName = "TechAccountIM";
            TechAccountIMDataGridViewTextBoxColumn.HeaderText = "Tech Account IM";
            TechAccountIMDataGridViewTextBoxColumn.Name = "TechAccountIMDataGridViewTextBoxColumn";
            // 
            // ManufacturersIDDataGridViewTextBoxColumn
            // 
            ManufacturersIDDataGridViewTextBoxColumn.DataPropertyName = "Manufacturers_ID";
            ManufacturersIDDataGridViewTextBoxColumn.HeaderText = "Manufacturers_ID";
            ManufacturersIDDataGridViewTextBoxColumn.Name = "ManufacturersIDDataGridViewTextBoxColumn";
            ManufacturersIDDataGridViewTextBoxColumn.ReadOnly = true;
            ManufacturersIDDataGridViewTextBoxColumn.Visible = false;
            // 
            // Manufacturers_BindingNavigator
            // 
            // Mono's DataGridView throws a NullReferenceException in CancelEdit when Add new adds the
            // first row while the grid's empty new-row line is current, so the line is taken away for
            // the add: one handler runs before the navigator's own, one after it. Mono's
            // BindingSource.AddNew leaves the position where it was, so the one after it moves to
            // the new row, which comes last (the name typed went into the row that was current).
            ToolStripButton4.Click += (sender, e) => The_DataGridView.AllowUserToAddRows = false;
            Manufacturers_BindingNavigator.AddNewItem = ToolStripButton4;
            ToolStripButton4.Click += (sender, e) => { ManufacturersBindingSource.MoveLast(); The_DataGridView.AllowUserToAddRows = true; };
            Manufacturers_BindingNavigator.BindingSource = ManufacturersBindingSource;
            Manufacturers_BindingNavigator.CountItem = ToolStripLabel1;
            Manufacturers_BindingNavigator.DeleteItem = ToolStripButton5;
            Manufacturers_BindingNavigator.Items.AddRange(new ToolStripItem[] { ToolStripButton25, ToolStripButton26, ToolStripSeparator15, ToolStripTextBox1, ToolStripLabel1, ToolStripSeparator16, ToolStripButton34, ToolStripButton35, ToolStripSeparator17, ToolStripLabel9, Find_Manufacturers_ToolStripTextBox, Find_Prev_Manufacturers_ToolStripButton, Find_Next_Manufacturers_ToolStripButton, ToolStripSeparator37, ToolStripButton4, ToolStripButton5, ToolStripButton39, ToolStripSeparator39, ToolStripButton9 });
            Manufacturers_BindingNavigator.Location = new Point(0, 0);
            Manufacturers_BindingNavigator.MoveFirstItem = ToolStripButton25;
            Manufacturers_BindingNavigator.MoveLastItem = ToolStripButton35;
            Manufacturers_BindingNavigator.MoveNextItem = ToolStripButton34;
            Manufacturers_BindingNavigator.MovePreviousItem = ToolStripButton26;
            Manufacturers_BindingNavigator.Name = "Manufacturers_BindingNavigator";
            Manufacturers_BindingNavigator.PositionItem = ToolStripTextBox1;
            Manufacturers_BindingNavigator.Size = new Size(920, 25);
            Manufacturers_BindingNavigator.TabIndex = 146;
            Manufacturers_BindingNavigator.Text = "BindingNavigator3";
            // 
            // ToolStripButton4
            // 
            ToolStripButton4.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton4.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton4.Image");
            ToolStripButton4.Name = "ToolStripButton4";
            ToolStripButton4.RightToLeftAutoMirrorImage = true;
            ToolStripButton4.Size = new Size(23, 22);
            ToolStripButton4.Text = "Add new";
            // 
            // ToolStripLabel1
            // 
            ToolStripLabel1.Name = "ToolStripLabel1";
            ToolStripLabel1.Size = new Size(36, 22);
            ToolStripLabel1.Text = "of {0}";
            ToolStripLabel1.ToolTipText = "Total number of items";
            // 
            // ToolStripButton5
            // 
            ToolStripButton5.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton5.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton5.Image");
            ToolStripButton5.Name = "ToolStripButton5";
            ToolStripButton5.RightToLeftAutoMirrorImage = true;
            ToolStripButton5.Size = new Size(23, 22);
            ToolStripButton5.Text = "Delete";
            // 
            // ToolStripButton25
            // 
            ToolStripButton25.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton25.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton25.Image");
            ToolStripButton25.Name = "ToolStripButton25";
            ToolStripButton25.RightToLeftAutoMirrorImage = true;
            ToolStripButton25.Size = new Size(23, 22);
            ToolStripButton25.Text = "Move first";
            // 
            // ToolStripButton26
            // 
            ToolStripButton26.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton26.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton26.Image");
            ToolStripButton26.Name = "ToolStripButton26";
            ToolStripButton26.RightToLeftAutoMirrorImage = true;
            ToolStripButton26.Size = new Size(23, 22);
            ToolStripButton26.Text = "Move previous";
            // 
            // ToolStripSeparator15
            // 
            ToolStripSeparator15.Name = "ToolStripSeparator15";
            ToolStripSeparator15.Size = new Size(6, 25);
            // 
            // ToolStripTextBox1
            // 
            ToolStripTextBox1.AccessibleName = "Position";
            ToolStripTextBox1.AutoSize = false;
            ToolStripTextBox1.Name = "ToolStripTextBox1";
            ToolStripTextBox1.Size = new Size(50, 23);
            // The position box keeps this width as it counts on, so the buttons after it stay where
            // they were (Mono lays it out at its text's width, as the Find box).
            ToolStripTextBox1.TextBox.MinimumSize = ToolStripTextBox1.TextBox.MaximumSize = new Size(50, 0);
            ToolStripTextBox1.Text = "0";
            ToolStripTextBox1.ToolTipText = "Current position";
            // 
            // ToolStripSeparator16
            // 
            ToolStripSeparator16.Name = "ToolStripSeparator16";
            ToolStripSeparator16.Size = new Size(6, 25);
            // 
            // ToolStripButton34
            // 
            ToolStripButton34.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton34.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton34.Image");
            ToolStripButton34.Name = "ToolStripButton34";
            ToolStripButton34.RightToLeftAutoMirrorImage = true;
            ToolStripButton34.Size = new Size(23, 22);
            ToolStripButton34.Text = "Move next";
            // 
            // ToolStripButton35
            // 
            ToolStripButton35.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton35.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton35.Image");
            ToolStripButton35.Name = "ToolStripButton35";
            ToolStripButton35.RightToLeftAutoMirrorImage = true;
            ToolStripButton35.Size = new Size(23, 22);
            ToolStripButton35.Text = "Move last";
            // 
            // ToolStripSeparator17
            // 
            ToolStripSeparator17.Name = "ToolStripSeparator17";
            ToolStripSeparator17.Size = new Size(6, 25);
            // 
            // ToolStripLabel9
            // 
            ToolStripLabel9.Name = "ToolStripLabel9";
            ToolStripLabel9.Size = new Size(27, 22);
            ToolStripLabel9.Text = "Find";
            // 
            // Find_Manufacturers_ToolStripTextBox
            // 
            Find_Manufacturers_ToolStripTextBox.Name = "Find_Manufacturers_ToolStripTextBox";
            Find_Manufacturers_ToolStripTextBox.Size = new Size(100, 25);
            // Mono lays a tool strip item out at its preferred size, for a text box the width of its
            // text (none when empty), not at the width set here: the box is held at that width.
            Find_Manufacturers_ToolStripTextBox.TextBox.MinimumSize = Find_Manufacturers_ToolStripTextBox.TextBox.MaximumSize = new Size(100, 0);
            Find_Manufacturers_ToolStripTextBox.ToolTipText = "Search whole window";
            // 
            // Find_Prev_Manufacturers_ToolStripButton
            // 
            Find_Prev_Manufacturers_ToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Find_Prev_Manufacturers_ToolStripButton.Enabled = false;
            Find_Prev_Manufacturers_ToolStripButton.Image = (Image)ComponentResourceManager1.GetObject("Find_Prev_Manufacturers_ToolStripButton.Image");
            Find_Prev_Manufacturers_ToolStripButton.Name = "Find_Prev_Manufacturers_ToolStripButton";
            Find_Prev_Manufacturers_ToolStripButton.RightToLeftAutoMirrorImage = true;
            Find_Prev_Manufacturers_ToolStripButton.Size = new Size(23, 22);
            Find_Prev_Manufacturers_ToolStripButton.Text = "Move previous";
            // 
            // Find_Next_Manufacturers_ToolStripButton
            // 
            Find_Next_Manufacturers_ToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image;
            Find_Next_Manufacturers_ToolStripButton.Enabled = false;
            Find_Next_Manufacturers_ToolStripButton.Image = (Image)ComponentResourceManager1.GetObject("Find_Next_Manufacturers_ToolStripButton.Image");
            Find_Next_Manufacturers_ToolStripButton.Name = "Find_Next_Manufacturers_ToolStripButton";
            Find_Next_Manufacturers_ToolStripButton.RightToLeftAutoMirrorImage = true;
            Find_Next_Manufacturers_ToolStripButton.Size = new Size(23, 22);
            Find_Next_Manufacturers_ToolStripButton.Text = "Move next";
            // 
            // ToolStripSeparator37
            // 
            ToolStripSeparator37.Name = "ToolStripSeparator37";
            ToolStripSeparator37.Size = new Size(6, 25);
            // 
            // ToolStripButton39
            // 
            ToolStripButton39.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton39.Image = (Image)ComponentResourceManager1.GetObject("ToolStripButton39.Image");
            ToolStripButton39.ImageTransparentColor = Color.Magenta;
            ToolStripButton39.Name = "ToolStripButton39";
            ToolStripButton39.Size = new Size(23, 22);
            ToolStripButton39.Text = "ToolStripButton3";
            ToolStripButton39.ToolTipText = "Save Data";
            // 
            // ToolStripSeparator39
            // 
            ToolStripSeparator39.Name = "ToolStripSeparator39";
            ToolStripSeparator39.Size = new Size(6, 25);
            // 
            // ToolStripButton9
            // 
            ToolStripButton9.DisplayStyle = ToolStripItemDisplayStyle.Image;
            ToolStripButton9.Image = (Image)Resources.Redo_Transparant;
            ToolStripButton9.ImageTransparentColor = Color.Magenta;
            ToolStripButton9.Name = "ToolStripButton9";
            ToolStripButton9.Size = new Size(23, 22);
            ToolStripButton9.Tag = "";
            ToolStripButton9.ToolTipText = "Refresh from DB . . . ";
            // 
            // GroupBox6
            // 
            GroupBox6.Controls.Add(Label25);
            GroupBox6.Controls.Add(TechAccountIMTextBox1);
            GroupBox6.Controls.Add(TechContactCellPhoneTextBox1);
            GroupBox6.Controls.Add(TechContactPhoneTextBox1);
            GroupBox6.Controls.Add(TechContactEMailTextBox1);
            GroupBox6.Controls.Add(TechContactTextBox1);
            GroupBox6.Controls.Add(Label26);
            GroupBox6.Controls.Add(Label27);
            GroupBox6.Controls.Add(Label28);
            GroupBox6.Controls.Add(Label29);
            GroupBox6.Location = new Point(648, 80);
            GroupBox6.Margin = new Padding(2);
            GroupBox6.Name = "GroupBox6";
            GroupBox6.Padding = new Padding(2);
            GroupBox6.Size = new Size(260, 137);
            GroupBox6.TabIndex = 144;
            GroupBox6.TabStop = false;
            GroupBox6.Text = "Tech. Contact";
            // 
            // TechAccountIMTextBox1
            // 
            TechAccountIMTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            TechAccountIMTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "TechAccountIM", true));
            TechAccountIMTextBox1.Location = new Point(72, 108);
            TechAccountIMTextBox1.Name = "TechAccountIMTextBox1";
            TechAccountIMTextBox1.Size = new Size(182, 20);
            TechAccountIMTextBox1.TabIndex = 18;
            // 
            // TechContactCellPhoneTextBox1
            // 
            TechContactCellPhoneTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            TechContactCellPhoneTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "TechContactCellPhone", true));
            TechContactCellPhoneTextBox1.Location = new Point(72, 86);
            TechContactCellPhoneTextBox1.Name = "TechContactCellPhoneTextBox1";
            TechContactCellPhoneTextBox1.Size = new Size(182, 20);
            TechContactCellPhoneTextBox1.TabIndex = 17;
            // 
            // TechContactPhoneTextBox1
            // 
            TechContactPhoneTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            TechContactPhoneTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "TechContactPhone", true));
            TechContactPhoneTextBox1.Location = new Point(72, 63);
            TechContactPhoneTextBox1.Name = "TechContactPhoneTextBox1";
            TechContactPhoneTextBox1.Size = new Size(182, 20);
            TechContactPhoneTextBox1.TabIndex = 16;
            // 
            // TechContactEMailTextBox1
            // 
            TechContactEMailTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            TechContactEMailTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "TechContactEMail", true));
            TechContactEMailTextBox1.Location = new Point(72, 40);
            TechContactEMailTextBox1.Name = "TechContactEMailTextBox1";
            TechContactEMailTextBox1.Size = new Size(182, 20);
            TechContactEMailTextBox1.TabIndex = 15;
            // 
            // TechContactTextBox1
            // 
            TechContactTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            TechContactTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "TechContact", true));
            TechContactTextBox1.Location = new Point(72, 18);
            TechContactTextBox1.Name = "TechContactTextBox1";
            TechContactTextBox1.Size = new Size(182, 20);
            TechContactTextBox1.TabIndex = 14;
            // 
            // GroupBox7
            // 
            GroupBox7.Controls.Add(Label30);
            GroupBox7.Controls.Add(KeyAccountIMTextBox1);
            GroupBox7.Controls.Add(KeyAccountCellPhoneTextBox1);
            GroupBox7.Controls.Add(KeyAccountPhoneTextBox1);
            GroupBox7.Controls.Add(KeyAccountEMailTextBox1);
            GroupBox7.Controls.Add(KeyAccountTextBox1);
            GroupBox7.Controls.Add(Label31);
            GroupBox7.Controls.Add(Label32);
            GroupBox7.Controls.Add(Label33);
            GroupBox7.Controls.Add(Label34);
            GroupBox7.Location = new Point(370, 80);
            GroupBox7.Margin = new Padding(2);
            GroupBox7.Name = "GroupBox7";
            GroupBox7.Padding = new Padding(2);
            GroupBox7.Size = new Size(260, 137);
            GroupBox7.TabIndex = 143;
            GroupBox7.TabStop = false;
            GroupBox7.Text = "Key Account Contact";
            // 
            // KeyAccountIMTextBox1
            // 
            KeyAccountIMTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            KeyAccountIMTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "KeyAccountIM", true));
            KeyAccountIMTextBox1.Location = new Point(72, 108);
            KeyAccountIMTextBox1.Name = "KeyAccountIMTextBox1";
            KeyAccountIMTextBox1.Size = new Size(182, 20);
            KeyAccountIMTextBox1.TabIndex = 13;
            // 
            // KeyAccountCellPhoneTextBox1
            // 
            KeyAccountCellPhoneTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            KeyAccountCellPhoneTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "KeyAccountCellPhone", true));
            KeyAccountCellPhoneTextBox1.Location = new Point(72, 86);
            KeyAccountCellPhoneTextBox1.Name = "KeyAccountCellPhoneTextBox1";
            KeyAccountCellPhoneTextBox1.Size = new Size(182, 20);
            KeyAccountCellPhoneTextBox1.TabIndex = 12;
            // 
            // KeyAccountPhoneTextBox1
            // 
            KeyAccountPhoneTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            KeyAccountPhoneTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "KeyAccountPhone", true));
            KeyAccountPhoneTextBox1.Location = new Point(72, 63);
            KeyAccountPhoneTextBox1.Name = "KeyAccountPhoneTextBox1";
            KeyAccountPhoneTextBox1.Size = new Size(182, 20);
            KeyAccountPhoneTextBox1.TabIndex = 11;
            // 
            // KeyAccountEMailTextBox1
            // 
            KeyAccountEMailTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            KeyAccountEMailTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "KeyAccountEMail", true));
            KeyAccountEMailTextBox1.Location = new Point(72, 40);
            KeyAccountEMailTextBox1.Name = "KeyAccountEMailTextBox1";
            KeyAccountEMailTextBox1.Size = new Size(182, 20);
            KeyAccountEMailTextBox1.TabIndex = 10;
            // 
            // KeyAccountTextBox1
            // 
            KeyAccountTextBox1.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
            KeyAccountTextBox1.DataBindings.Add(new Binding("Text", ManufacturersBindingSource, "KeyAccount", true));
            KeyAccountTextBox1.Location = new Point(72, 18);
            KeyAccountTextBox1.Name = "KeyAccountTextBox1";
            KeyAccountTextBox1.Size = new Size(182, 20);
            KeyAccountTextBox1.TabIndex = 9;
            // 
            // ManufacturersTableAdapter
            // 
            ManufacturersTableAdapter.ClearBeforeFill = true;
            // 
            // Excel_Button
            // 
            Excel_Button.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Left);
            Excel_Button.BackColor = SystemColors.ControlLightLight;
            Excel_Button.BackgroundImage = Resources.Spreadsheet;
            Excel_Button.BackgroundImageLayout = ImageLayout.Stretch;
            Excel_Button.Location = new Point(0, 223);
            Excel_Button.Name = "Excel_Button";
            Excel_Button.Size = new Size(38, 31);
            Excel_Button.TabIndex = 156;
            Excel_Button.TabStop = false;
            Excel_Button.UseVisualStyleBackColor = false;
            // 
            // Inventory_Manufacturers_Class
            // 
            AutoScaleDimensions = new SizeF(6.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            Controls.Add(Excel_Button);
            Controls.Add(ZipTextBox1);
            Controls.Add(StateTextBox1);
            Controls.Add(OfficePhoneTextBox1);
            Controls.Add(WebPageTextBox1);
            Controls.Add(CountryTextBox1);
            Controls.Add(CityTextBox1);
            Controls.Add(StreetTextBox1);
            Controls.Add(Manufacturer_NameTextBox);
            Controls.Add(Manufactures_IDTextBox);
            Controls.Add(Label35);
            Controls.Add(Label36);
            Controls.Add(Label37);
            Controls.Add(Label38);
            Controls.Add(Label39);
            Controls.Add(Label40);
            Controls.Add(Label41);
            Controls.Add(Label42);
            Controls.Add(The_DataGridView);
            Controls.Add(Manufacturers_BindingNavigator);
            Controls.Add(GroupBox6);
            Controls.Add(GroupBox7);
            Controls.Add(Status_Label);
            Name = "Inventory_Manufacturers_Class";
            Size = new Size(920, 570);
            ((ISupportInitialize)ManufacturersBindingSource).EndInit();
            ((ISupportInitialize)Asset_Dataset).EndInit();
            ((ISupportInitialize)The_DataGridView).EndInit();
            ((ISupportInitialize)Manufacturers_BindingNavigator).EndInit();
            Manufacturers_BindingNavigator.ResumeLayout(false);
            Manufacturers_BindingNavigator.PerformLayout();
            GroupBox6.ResumeLayout(false);
            GroupBox6.PerformLayout();
            GroupBox7.ResumeLayout(false);
            GroupBox7.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual Label Status_Label { get; set; }
        internal virtual TextBox ZipTextBox1 { get; set; }
        internal virtual TextBox StateTextBox1 { get; set; }
        internal virtual TextBox OfficePhoneTextBox1 { get; set; }
        internal virtual TextBox WebPageTextBox1 { get; set; }
        internal virtual TextBox CountryTextBox1 { get; set; }
        internal virtual TextBox CityTextBox1 { get; set; }
        internal virtual TextBox StreetTextBox1 { get; set; }
        internal virtual TextBox Manufacturer_NameTextBox { get; set; }
        internal virtual TextBox Manufactures_IDTextBox { get; set; }

        private DataGridView _The_DataGridView;

        internal virtual DataGridView The_DataGridView
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _The_DataGridView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__The_DataGridView_ColumnDisplayIndexChanged = _The_DataGridView;
                if (withEventsField__The_DataGridView_ColumnDisplayIndexChanged is not null)
                {
                    withEventsField__The_DataGridView_ColumnDisplayIndexChanged.ColumnDisplayIndexChanged -= new DataGridViewColumnEventHandler(ManufacturersDataGridView_ColumnDisplayIndexChanged);
                    withEventsField__The_DataGridView_ColumnDisplayIndexChanged.Paint -= new PaintEventHandler(the_DataGridView_Paint);
                }

                _The_DataGridView = value;
                if (_The_DataGridView is not null)
                {
                    _The_DataGridView.ColumnDisplayIndexChanged += new DataGridViewColumnEventHandler(ManufacturersDataGridView_ColumnDisplayIndexChanged);
                    _The_DataGridView.Paint += new PaintEventHandler(the_DataGridView_Paint);
                }
            }
        }

        internal virtual BindingNavigator Manufacturers_BindingNavigator { get; set; }
        internal virtual ToolStripButton ToolStripButton4 { get; set; }
        internal virtual ToolStripLabel ToolStripLabel1 { get; set; }
        internal virtual ToolStripButton ToolStripButton5 { get; set; }
        internal virtual ToolStripButton ToolStripButton25 { get; set; }
        internal virtual ToolStripButton ToolStripButton26 { get; set; }
        internal virtual ToolStripSeparator ToolStripSeparator15 { get; set; }
        internal virtual ToolStripTextBox ToolStripTextBox1 { get; set; }
        internal virtual ToolStripSeparator ToolStripSeparator16 { get; set; }
        internal virtual ToolStripButton ToolStripButton34 { get; set; }
        internal virtual ToolStripButton ToolStripButton35 { get; set; }
        internal virtual ToolStripSeparator ToolStripSeparator17 { get; set; }
        internal virtual ToolStripLabel ToolStripLabel9 { get; set; }

        private ToolStripTextBox _Find_Manufacturers_ToolStripTextBox;

        internal virtual ToolStripTextBox Find_Manufacturers_ToolStripTextBox
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Find_Manufacturers_ToolStripTextBox;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__Find_Manufacturers_ToolStripTextBox = _Find_Manufacturers_ToolStripTextBox;
                if (withEventsField__Find_Manufacturers_ToolStripTextBox is not null)
                {
                    withEventsField__Find_Manufacturers_ToolStripTextBox.TextChanged -= new EventHandler(Manufacturers_Find_ToolStripTextBox_TextChanged);
                }

                _Find_Manufacturers_ToolStripTextBox = value;
                if (_Find_Manufacturers_ToolStripTextBox is not null)
                {
                    _Find_Manufacturers_ToolStripTextBox.TextChanged += new EventHandler(Manufacturers_Find_ToolStripTextBox_TextChanged);
                }
            }
        }

        private ToolStripButton _Find_Prev_Manufacturers_ToolStripButton;

        internal virtual ToolStripButton Find_Prev_Manufacturers_ToolStripButton
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Find_Prev_Manufacturers_ToolStripButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__Find_Prev_Manufacturers_ToolStripButton = _Find_Prev_Manufacturers_ToolStripButton;
                if (withEventsField__Find_Prev_Manufacturers_ToolStripButton is not null)
                {
                    withEventsField__Find_Prev_Manufacturers_ToolStripButton.Click -= new EventHandler(Find_Next_Manufacturers_ToolStripButton_Click_1);
                }

                _Find_Prev_Manufacturers_ToolStripButton = value;
                if (_Find_Prev_Manufacturers_ToolStripButton is not null)
                {
                    _Find_Prev_Manufacturers_ToolStripButton.Click += new EventHandler(Find_Next_Manufacturers_ToolStripButton_Click_1);
                }
            }
        }

        private ToolStripButton _Find_Next_Manufacturers_ToolStripButton;

        internal virtual ToolStripButton Find_Next_Manufacturers_ToolStripButton
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Find_Next_Manufacturers_ToolStripButton;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__Find_Next_Manufacturers_ToolStripButton = _Find_Next_Manufacturers_ToolStripButton;
                if (withEventsField__Find_Next_Manufacturers_ToolStripButton is not null)
                {
                    withEventsField__Find_Next_Manufacturers_ToolStripButton.Click -= new EventHandler(Find_Prev_Manufacturers_ToolStripButton_Click_1);
                }

                _Find_Next_Manufacturers_ToolStripButton = value;
                if (_Find_Next_Manufacturers_ToolStripButton is not null)
                {
                    _Find_Next_Manufacturers_ToolStripButton.Click += new EventHandler(Find_Prev_Manufacturers_ToolStripButton_Click_1);
                }
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator37 { get; set; }

        private ToolStripButton _ToolStripButton39;

        internal virtual ToolStripButton ToolStripButton39
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ToolStripButton39;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__ToolStripButton39 = _ToolStripButton39;
                if (withEventsField__ToolStripButton39 is not null)
                {
                    withEventsField__ToolStripButton39.Click -= new EventHandler(toolStripButton39_Click);
                }

                _ToolStripButton39 = value;
                if (_ToolStripButton39 is not null)
                {
                    _ToolStripButton39.Click += new EventHandler(toolStripButton39_Click);
                }
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator39 { get; set; }

        private ToolStripButton _ToolStripButton9;

        internal virtual ToolStripButton ToolStripButton9
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _ToolStripButton9;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__ToolStripButton9 = _ToolStripButton9;
                if (withEventsField__ToolStripButton9 is not null)
                {
                    withEventsField__ToolStripButton9.Click -= new EventHandler(toolStripButton9_Click);
                }

                _ToolStripButton9 = value;
                if (_ToolStripButton9 is not null)
                {
                    _ToolStripButton9.Click += new EventHandler(toolStripButton9_Click);
                }
            }
        }

        internal virtual GroupBox GroupBox6 { get; set; }
        internal virtual TextBox TechAccountIMTextBox1 { get; set; }
        internal virtual TextBox TechContactCellPhoneTextBox1 { get; set; }
        internal virtual TextBox TechContactPhoneTextBox1 { get; set; }
        internal virtual TextBox TechContactEMailTextBox1 { get; set; }
        internal virtual TextBox TechContactTextBox1 { get; set; }
        internal virtual GroupBox GroupBox7 { get; set; }
        internal virtual TextBox KeyAccountIMTextBox1 { get; set; }
        internal virtual TextBox KeyAccountCellPhoneTextBox1 { get; set; }
        internal virtual TextBox KeyAccountPhoneTextBox1 { get; set; }
        internal virtual TextBox KeyAccountEMailTextBox1 { get; set; }
        internal virtual TextBox KeyAccountTextBox1 { get; set; }
        internal virtual BindingSource ManufacturersBindingSource { get; set; }
        internal virtual Asset_Dataset Asset_Dataset { get; set; }
        internal virtual Asset_DatasetTableAdapters.ManufacturersTableAdapter ManufacturersTableAdapter { get; set; }
        internal virtual DataGridViewTextBoxColumn ManufacturerNameDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn StreetDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn StateDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn CityDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn ZipDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn CountryDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn WebPageDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn OfficePhoneDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn KeyAccountDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn KeyAccountEMailDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn KeyAccountPhoneDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn KeyAccountCellPhoneDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn KeyAccountIMDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn TechContactDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn TechContactEMailDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn TechContactPhoneDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn TechContactCellPhoneDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn TechAccountIMDataGridViewTextBoxColumn { get; set; }
        internal virtual DataGridViewTextBoxColumn ManufacturersIDDataGridViewTextBoxColumn { get; set; }

        private Button _Excel_Button;

        internal virtual Button Excel_Button
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                return _Excel_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var withEventsField__Excel_Button = _Excel_Button;
                if (withEventsField__Excel_Button is not null)
                {
                    withEventsField__Excel_Button.Click -= new EventHandler(ToolStripButton37_Click_1);
                }

                _Excel_Button = value;
                if (_Excel_Button is not null)
                {
                    _Excel_Button.Click += new EventHandler(ToolStripButton37_Click_1);
                }
            }
        }
    }
}
