/*
 * Shows the Windows Update records of one named system in a user control split into a report
 * viewer on top and a read-only grid below. The constructor stores the system name and covers the
 * control with a spinner image. On the first Load while the control is visible, the table adapter
 * fills the WU_Sys table for that name, the grid is sorted, the spinner is removed and the local
 * report is bound to the same binding source. The property setters hook and unhook grid and button
 * events whenever a control is assigned, which connects link-cell clicks, the corner placement of
 * the Excel button and the export to the grid.
 */
using Microsoft.Reporting.WinForms;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Data;
using System.Data.SqlClient;
using System.Management;
using System.Management.Instrumentation;

namespace SysaTec;

[DesignerGenerated]
public partial class Sys_Updates : UserControl
{
    /// <summary>
    /// Owns the components created with it, such as the binding source, so that Dispose can release
    /// them together.
    /// </summary>
    private IContainer components;
    [AccessedThroughProperty("Asset_Dataset")]
    private Asset_Dataset _Asset_Dataset;
    [AccessedThroughProperty("Sys_WUTableAdapter")]
    private SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter _Sys_WUTableAdapter;
    [AccessedThroughProperty("DataGridView1")]
    private DataGridView _DataGridView1;
    [AccessedThroughProperty("SysWUBindingSource")]
    private BindingSource _SysWUBindingSource;
    [AccessedThroughProperty("Excel_Button")]
    private Button _Excel_Button;
    [AccessedThroughProperty("SplitContainer1")]
    private SplitContainer _SplitContainer1;
    [AccessedThroughProperty("ReportViewer1")]
    private ReportViewer _ReportViewer1;
    [AccessedThroughProperty("IsInstalledDataGridViewCheckBoxColumn")]
    private DataGridViewCheckBoxColumn _IsInstalledDataGridViewCheckBoxColumn;
    [AccessedThroughProperty("CategoryDataGridViewTextBoxColumn")]
    private DataGridViewTextBoxColumn _CategoryDataGridViewTextBoxColumn;
    [AccessedThroughProperty("KBArticles")]
    private DataGridViewLinkColumn _KBArticles;
    [AccessedThroughProperty("TitleDataGridViewTextBoxColumn")]
    private DataGridViewTextBoxColumn _TitleDataGridViewTextBoxColumn;
    [AccessedThroughProperty("RevisionDataGridViewTextBoxColumn")]
    private DataGridViewTextBoxColumn _RevisionDataGridViewTextBoxColumn;
    [AccessedThroughProperty("DescriptionDataGridViewTextBoxColumn")]
    private DataGridViewTextBoxColumn _DescriptionDataGridViewTextBoxColumn;
    [AccessedThroughProperty("MoreInfoURL")]
    private DataGridViewLinkColumn _MoreInfoURL;
    [AccessedThroughProperty("LastDeploymentChangeTime")]
    private DataGridViewTextBoxColumn _LastDeploymentChangeTime;
    [AccessedThroughProperty("DeadlineDataGridViewTextBoxColumn")]
    private DataGridViewTextBoxColumn _DeadlineDataGridViewTextBoxColumn;
    [AccessedThroughProperty("Last_ScanTime")]
    private DataGridViewTextBoxColumn _Last_ScanTime;
    /// <summary>
    /// System name passed to the constructor and used as the filter when the update table is
    /// filled.
    /// </summary>
    private string The_Client;
    /// <summary>
    /// Set on the first visible Load so the fill and the report binding run at most once per
    /// instance.
    /// </summary>
    private bool Loaded;
    /// <summary>
    /// Full-size image that covers the control until the data has been loaded.
    /// </summary>
    private PictureBox The_Spinner;
    /// <summary>
    /// Report data source created once and added to the viewer's local report in ReportViewer_Load.
    /// </summary>
    private ReportDataSource ReportDataSource;
    /// <summary>
    /// Disposes the component container before the base class releases the child controls and the
    /// handle; the finally block runs base.Dispose even if the container throws.
    /// </summary>
    [DebuggerNonUserCode]
    protected override void Dispose(bool disposing)
    {
        try
        {
            if (disposing && components != null)
                components.Dispose();
        }
        finally
        {
            base.Dispose(disposing);
        }
    }
    /// <summary>
    /// Builds the controls, binds the grid to the WU_Sys member of the dataset through the binding
    /// source and lays out the split panels; it assigns through the properties so their setters
    /// attach event handlers.
    /// </summary>
    [DebuggerStepThrough]
    private void InitializeComponent()
    {
        this.components = new System.ComponentModel.Container();
        System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
        this.Excel_Button = new System.Windows.Forms.Button();
        this.DataGridView1 = new System.Windows.Forms.DataGridView();
        this.SysWUBindingSource = new System.Windows.Forms.BindingSource(this.components);
        this.Asset_Dataset = new SysaTec.Asset_Dataset();
        this.Sys_WUTableAdapter = new SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter();
        this.SplitContainer1 = new System.Windows.Forms.SplitContainer();
        this.ReportViewer1 = new Microsoft.Reporting.WinForms.ReportViewer();
        this.IsInstalledDataGridViewCheckBoxColumn = new System.Windows.Forms.DataGridViewCheckBoxColumn();
        this.CategoryDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
        this.KBArticles = new System.Windows.Forms.DataGridViewLinkColumn();
        this.TitleDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
        this.RevisionDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
        this.DescriptionDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
        this.MoreInfoURL = new System.Windows.Forms.DataGridViewLinkColumn();
        this.LastDeploymentChangeTime = new System.Windows.Forms.DataGridViewTextBoxColumn();
        this.DeadlineDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
        this.Last_ScanTime = new System.Windows.Forms.DataGridViewTextBoxColumn();
        ((System.ComponentModel.ISupportInitialize)(this.DataGridView1)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.SysWUBindingSource)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.Asset_Dataset)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.SplitContainer1)).BeginInit();
        this.SplitContainer1.Panel1.SuspendLayout();
        this.SplitContainer1.Panel2.SuspendLayout();
        this.SplitContainer1.SuspendLayout();
        this.SuspendLayout();
        // 
        // Excel_Button
        // 
        this.Excel_Button.Anchor = (System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left));
        this.Excel_Button.BackColor = System.Drawing.SystemColors.ControlLightLight;
        this.Excel_Button.BackgroundImage = global::SysaTec.My.Resources.Resources.Spreadsheet;
        this.Excel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
        this.Excel_Button.Location = new System.Drawing.Point(3, 3);
        this.Excel_Button.Name = "Excel_Button";
        this.Excel_Button.Size = new System.Drawing.Size(38, 31);
        this.Excel_Button.TabIndex = 154;
        this.Excel_Button.TabStop = false;
        this.Excel_Button.UseVisualStyleBackColor = false;
        // 
        // DataGridView1
        // 
        this.DataGridView1.AllowUserToAddRows = false;
        this.DataGridView1.AllowUserToDeleteRows = false;
        this.DataGridView1.AllowUserToOrderColumns = true;
        this.DataGridView1.AutoGenerateColumns = false;
        this.DataGridView1.BackgroundColor = System.Drawing.SystemColors.ControlLightLight;
        this.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
        this.DataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
        this.IsInstalledDataGridViewCheckBoxColumn,
        this.CategoryDataGridViewTextBoxColumn,
        this.KBArticles,
        this.TitleDataGridViewTextBoxColumn,
        this.RevisionDataGridViewTextBoxColumn,
        this.DescriptionDataGridViewTextBoxColumn,
        this.MoreInfoURL,
        this.LastDeploymentChangeTime,
        this.DeadlineDataGridViewTextBoxColumn,
        this.Last_ScanTime});
        this.DataGridView1.DataSource = this.SysWUBindingSource;
        dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
        dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window;
        dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
        dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText;
        dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption;
        dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
        dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
        this.DataGridView1.DefaultCellStyle = dataGridViewCellStyle1;
        this.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill;
        this.DataGridView1.Location = new System.Drawing.Point(0, 0);
        this.DataGridView1.Name = "DataGridView1";
        this.DataGridView1.ReadOnly = true;
        this.DataGridView1.Size = new System.Drawing.Size(1000, 396);
        this.DataGridView1.TabIndex = 150;
        // 
        // SysWUBindingSource
        // 
        this.SysWUBindingSource.DataMember = "WU_Sys";
        this.SysWUBindingSource.DataSource = this.Asset_Dataset;
        // 
        // Asset_Dataset
        // 
        this.Asset_Dataset.DataSetName = "Asset_Dataset";
        this.Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
        // 
        // Sys_WUTableAdapter
        // 
        this.Sys_WUTableAdapter.ClearBeforeFill = true;
        // 
        // SplitContainer1
        // 
        this.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
        this.SplitContainer1.Location = new System.Drawing.Point(0, 0);
        this.SplitContainer1.Name = "SplitContainer1";
        this.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
        // 
        // SplitContainer1.Panel1
        // 
        this.SplitContainer1.Panel1.Controls.Add(this.ReportViewer1);
        // 
        // SplitContainer1.Panel2
        // 
        this.SplitContainer1.Panel2.Controls.Add(this.Excel_Button);
        this.SplitContainer1.Panel2.Controls.Add(this.DataGridView1);
        this.SplitContainer1.Size = new System.Drawing.Size(1000, 700);
        this.SplitContainer1.SplitterDistance = 300;
        this.SplitContainer1.TabIndex = 155;
        // 
        // ReportViewer1
        // 
        this.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill;
        this.ReportViewer1.Location = new System.Drawing.Point(0, 0);
        this.ReportViewer1.Name = "ReportViewer";
        this.ReportViewer1.ServerReport.BearerToken = null;
        this.ReportViewer1.ShowBackButton = false;
        this.ReportViewer1.ShowFindControls = false;
        this.ReportViewer1.ShowPageNavigationControls = false;
        this.ReportViewer1.ShowStopButton = false;
        this.ReportViewer1.Size = new System.Drawing.Size(1000, 300);
        this.ReportViewer1.TabIndex = 0;
        // 
        // IsInstalledDataGridViewCheckBoxColumn
        // 
        this.IsInstalledDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader;
        this.IsInstalledDataGridViewCheckBoxColumn.DataPropertyName = "IsInstalled";
        this.IsInstalledDataGridViewCheckBoxColumn.HeaderText = "Installed";
        this.IsInstalledDataGridViewCheckBoxColumn.Name = "IsInstalledDataGridViewCheckBoxColumn";
        this.IsInstalledDataGridViewCheckBoxColumn.ReadOnly = true;
        this.IsInstalledDataGridViewCheckBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
        this.IsInstalledDataGridViewCheckBoxColumn.Width = 71;
        // 
        // CategoryDataGridViewTextBoxColumn
        // 
        this.CategoryDataGridViewTextBoxColumn.DataPropertyName = "Category";
        this.CategoryDataGridViewTextBoxColumn.HeaderText = "Category";
        this.CategoryDataGridViewTextBoxColumn.Name = "CategoryDataGridViewTextBoxColumn";
        this.CategoryDataGridViewTextBoxColumn.ReadOnly = true;
        // 
        // KBArticles
        // 
        this.KBArticles.DataPropertyName = "KBArticles";
        this.KBArticles.HeaderText = "KB Articles";
        this.KBArticles.Name = "KBArticles";
        this.KBArticles.ReadOnly = true;
        this.KBArticles.Resizable = System.Windows.Forms.DataGridViewTriState.True;
        this.KBArticles.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
        // 
        // TitleDataGridViewTextBoxColumn
        // 
        this.TitleDataGridViewTextBoxColumn.DataPropertyName = "Title";
        this.TitleDataGridViewTextBoxColumn.HeaderText = "Title";
        this.TitleDataGridViewTextBoxColumn.Name = "TitleDataGridViewTextBoxColumn";
        this.TitleDataGridViewTextBoxColumn.ReadOnly = true;
        // 
        // RevisionDataGridViewTextBoxColumn
        // 
        this.RevisionDataGridViewTextBoxColumn.DataPropertyName = "Revision";
        this.RevisionDataGridViewTextBoxColumn.HeaderText = "Revision";
        this.RevisionDataGridViewTextBoxColumn.Name = "RevisionDataGridViewTextBoxColumn";
        this.RevisionDataGridViewTextBoxColumn.ReadOnly = true;
        // 
        // DescriptionDataGridViewTextBoxColumn
        // 
        this.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description";
        this.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description";
        this.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn";
        this.DescriptionDataGridViewTextBoxColumn.ReadOnly = true;
        // 
        // MoreInfoURL
        // 
        this.MoreInfoURL.DataPropertyName = "MoreInfoUrl";
        this.MoreInfoURL.HeaderText = "More Info Url";
        this.MoreInfoURL.Name = "MoreInfoURL";
        this.MoreInfoURL.ReadOnly = true;
        this.MoreInfoURL.Resizable = System.Windows.Forms.DataGridViewTriState.True;
        this.MoreInfoURL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
        // 
        // LastDeploymentChangeTime
        // 
        this.LastDeploymentChangeTime.DataPropertyName = "LastDeploymentChangeTime";
        this.LastDeploymentChangeTime.HeaderText = "Date of the Update";
        this.LastDeploymentChangeTime.Name = "LastDeploymentChangeTime";
        this.LastDeploymentChangeTime.ReadOnly = true;
        // 
        // DeadlineDataGridViewTextBoxColumn
        // 
        this.DeadlineDataGridViewTextBoxColumn.DataPropertyName = "Deadline";
        this.DeadlineDataGridViewTextBoxColumn.HeaderText = "Deadline";
        this.DeadlineDataGridViewTextBoxColumn.Name = "DeadlineDataGridViewTextBoxColumn";
        this.DeadlineDataGridViewTextBoxColumn.ReadOnly = true;
        // 
        // Last_ScanTime
        // 
        this.Last_ScanTime.DataPropertyName = "Last_ScanTime";
        this.Last_ScanTime.HeaderText = "Last Scan";
        this.Last_ScanTime.Name = "Last_ScanTime";
        this.Last_ScanTime.ReadOnly = true;
        // 
        // Sys_Updates
        // 
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.Controls.Add(this.SplitContainer1);
        this.Name = "Sys_Updates";
        this.Size = new System.Drawing.Size(1000, 700);
        ((System.ComponentModel.ISupportInitialize)(this.DataGridView1)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.SysWUBindingSource)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.Asset_Dataset)).EndInit();
        this.SplitContainer1.Panel1.ResumeLayout(false);
        this.SplitContainer1.Panel2.ResumeLayout(false);
        ((System.ComponentModel.ISupportInitialize)(this.SplitContainer1)).EndInit();
        this.SplitContainer1.ResumeLayout(false);
        this.ResumeLayout(false);

    }

    /// <summary>
    /// Plain wrapper over the field. The Synchronized attribute makes the setter lock on this
    /// instance while it assigns.
    /// </summary>
    internal virtual Asset_Dataset Asset_Dataset
    {
        get
        {
            return this._Asset_Dataset;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._Asset_Dataset = value;
        }
    }

    internal virtual SysaTec.Asset_DatasetTableAdapters.WU_SysTableAdapter Sys_WUTableAdapter
    {
        get
        {
            return this._Sys_WUTableAdapter;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._Sys_WUTableAdapter = value;
        }
    }

    /// <summary>
    /// Follows the WithEvents pattern: it detaches CellMouseClick, Paint and CellContentClick from
    /// the old grid, stores the new one and attaches them to it, so handlers move with whichever
    /// grid is assigned and a null value leaves none attached.
    /// </summary>
    internal virtual DataGridView DataGridView1
    {
        get
        {
            return this._DataGridView1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            DataGridViewCellMouseEventHandler value_CellMouseClick = new(Updates_DataGridView_CellMouseClick);
            PaintEventHandler value_Paint = new(DataGridView1_Paint);
            DataGridViewCellEventHandler value_CellContentClick = new(DataGridView1_CellContentClick);
            DataGridView dataGridView = this._DataGridView1;
            if (dataGridView != null)
            {
                dataGridView.CellMouseClick -= value_CellMouseClick;
                dataGridView.Paint -= value_Paint;
                dataGridView.CellContentClick -= value_CellContentClick;
            }
            this._DataGridView1 = value;
            dataGridView = this._DataGridView1;
            if (dataGridView != null)
            {
                dataGridView.CellMouseClick += value_CellMouseClick;
                dataGridView.Paint += value_Paint;
                dataGridView.CellContentClick += value_CellContentClick;
            }
        }
    }

    internal virtual BindingSource SysWUBindingSource
    {
        get
        {
            return this._SysWUBindingSource;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._SysWUBindingSource = value;
        }
    }

    /// <summary>
    /// Moves the Click handler from the old button to the new one in the same way as the grid
    /// property.
    /// </summary>
    internal virtual Button Excel_Button
    {
        get
        {
            return this._Excel_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = new(Excel_Button_Click);
            Button button = this._Excel_Button;
            if (button != null)
            {
                button.Click -= value_Click;
            }
            this._Excel_Button = value;
            button = this._Excel_Button;
            if (button != null)
            {
                button.Click += value_Click;
            }
        }
    }

    internal virtual SplitContainer SplitContainer1
    {
        get
        {
            return this._SplitContainer1;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._SplitContainer1 = value;
        }
    }

    internal virtual ReportViewer ReportViewer1
    {
        get
        {
            return this._ReportViewer1;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._ReportViewer1 = value;
        }
    }

    internal virtual DataGridViewCheckBoxColumn IsInstalledDataGridViewCheckBoxColumn
    {
        get
        {
            return this._IsInstalledDataGridViewCheckBoxColumn;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._IsInstalledDataGridViewCheckBoxColumn = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn CategoryDataGridViewTextBoxColumn
    {
        get
        {
            return this._CategoryDataGridViewTextBoxColumn;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._CategoryDataGridViewTextBoxColumn = value;
        }
    }

    internal virtual DataGridViewLinkColumn KBArticles
    {
        get
        {
            return this._KBArticles;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._KBArticles = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn TitleDataGridViewTextBoxColumn
    {
        get
        {
            return this._TitleDataGridViewTextBoxColumn;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._TitleDataGridViewTextBoxColumn = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn RevisionDataGridViewTextBoxColumn
    {
        get
        {
            return this._RevisionDataGridViewTextBoxColumn;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._RevisionDataGridViewTextBoxColumn = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn DescriptionDataGridViewTextBoxColumn
    {
        get
        {
            return this._DescriptionDataGridViewTextBoxColumn;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._DescriptionDataGridViewTextBoxColumn = value;
        }
    }

    internal virtual DataGridViewLinkColumn MoreInfoURL
    {
        get
        {
            return this._MoreInfoURL;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._MoreInfoURL = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn LastDeploymentChangeTime
    {
        get
        {
            return this._LastDeploymentChangeTime;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._LastDeploymentChangeTime = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn DeadlineDataGridViewTextBoxColumn
    {
        get
        {
            return this._DeadlineDataGridViewTextBoxColumn;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._DeadlineDataGridViewTextBoxColumn = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn Last_ScanTime
    {
        get
        {
            return this._Last_ScanTime;
        }
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        set
        {
            this._Last_ScanTime = value;
        }
    }

    /// <summary>
    /// Fields are set before InitializeComponent because the designer code assigns the grid and
    /// button through properties whose setters create delegates to this instance's methods.
    /// </summary>
    public Sys_Updates(string SystemName)
    {
        Load += Sys_Updates_Load;
        The_Client = "";
        Loaded = false;
        The_Spinner = new PictureBox();
        ReportDataSource = new ReportDataSource();
        InitializeComponent();
        The_Client = SystemName;
        // The spinner is docked to fill and brought to the front of the control's z-order, so it
        // hides the split container until Load disposes it.
        The_Spinner.Image = My.Resources.Resources.Spinner;
        The_Spinner.Parent = this;
        The_Spinner.Dock = DockStyle.Fill;
        The_Spinner.BringToFront();
        // The header height is fixed at 40 pixels, which also sets the height of the top-left
        // header cell that the Paint handler uses to size the Excel button.
        DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
        DataGridView1.ColumnHeadersHeight = 40;
        ToolTip toolTip = new();
        toolTip.IsBalloon = true;
        toolTip.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
    }

    /// <summary>
    /// Does nothing if the control is not visible when Load is raised; in that case the grid stays
    /// empty and the spinner stays in place.
    /// </summary>
    private void Sys_Updates_Load(object sender, EventArgs e)
    {
        if (!Loaded & Visible)
        {
            Loaded = true;
            ToolTip toolTip = new();
            toolTip.IsBalloon = true;
            toolTip.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
            // ClearBeforeFill is set to true in InitializeComponent, so the adapter empties WU_Sys
            // before it loads the rows for this system name.
            Sys_WUTableAdapter.FillBy_SystemName(Asset_Dataset.WU_Sys, The_Client);
            DataGridView1.Refresh();
            // Index 3 follows the AddRange order (IsInstalled 0, Category 1, KBArticles 2, Title
            // 3), so rows sort by title. Reordering columns by the user changes DisplayIndex, not
            // Index.
            DataGridView1.Sort(DataGridView1.Columns[3], ListSortDirection.Ascending);
            DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            DataGridView1.ColumnHeadersHeight = 40;
            // Disposing the spinner removes it from the control and reveals the split container
            // beneath.
            The_Spinner.Dispose();
            // Runs after the fill so the report reads the rows that are already loaded.
            ReportViewer_Load();
        }
    }

    /// <summary>
    /// Only left clicks are handled. The column index decides whether the cell is treated as a KB
    /// article or as a more-info URL, and cells in any other column are ignored.
    /// </summary>
    private void Updates_DataGridView_CellMouseClick(object sender, DataGridViewCellMouseEventArgs e)
    {
        if (e.Button == MouseButtons.Left)
        {
            try
            {
                int columnIndex = e.ColumnIndex;
                if (columnIndex == DataGridView1.Columns["KBArticles"].Index)
                {
                    string kbArticles = Conversions.ToString(DataGridView1["KBArticles", e.RowIndex].Value);
                    // The comparison against an empty string, ignoring case, skips blank cells
                    // after trimming.
                    if (Operators.CompareString(kbArticles.Trim(), "", TextCompare: true) != 0)
                    {
                        kbArticles = "https://www.google.com/search?q=" + kbArticles;
                        Process.Start(kbArticles);
                    }
                }
                else if (columnIndex == DataGridView1.Columns["MoreInfoUrl"].Index)
                {
                    string moreInfoUrl = Conversions.ToString(DataGridView1["MoreInfoURL", e.RowIndex].Value);
                    if (Operators.CompareString(moreInfoUrl.Trim(), "", TextCompare: true) != 0)
                        Module1.Open_Web_Link(moreInfoUrl);
                }
            }
            catch (Exception ex)
            {
                // Any exception from reading the cell or starting the process, for example a click
                // on the header row, is recorded and then cleared at once, so the click silently
                // does nothing.
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }
    }

    private void Excel_Button_Click(object sender, EventArgs e)
    {
        // Exports the grid as it is currently shown, including its sort order, through the shared
        // module routine.
        Module1.Export_DatagridView_Excel(DataGridView1);
    }

    /// <summary>
    /// Runs on every grid repaint and keeps the Excel button 2 pixels inside the grid's top-left
    /// header cell and 3 pixels smaller than it. For example, a 41×40 cell gives a 38×37 button.
    /// The button was added to Panel2 before the grid, so it is drawn on top of it.
    /// </summary>
    private void DataGridView1_Paint(object sender, PaintEventArgs e)
    {
        // The checked arithmetic throws OverflowException instead of wrapping if a value goes out
        // of range.
        Excel_Button.Top = checked(DataGridView1.Top + 2);
        Excel_Button.Left = checked(DataGridView1.Left + 2);
        Excel_Button.Height = checked(DataGridView1.TopLeftHeaderCell.Size.Height - 3);
        Excel_Button.Width = checked(DataGridView1.TopLeftHeaderCell.Size.Width - 3);
    }

    /// <summary>
    /// The name "Systems_DataSet" must match the dataset name used in the embedded report
    /// definition, or the report finds no data. The binding source is used as the value, so the
    /// report shows the same WU_Sys rows as the grid.
    /// </summary>
    private void ReportViewer_Load()
    {
        ReportDataSource.Name = "Systems_DataSet";
        ReportDataSource.Value = SysWUBindingSource;
        ReportViewer1.LocalReport.ReportEmbeddedResource = "SysaTec.Sys_Updates.rdlc";
        ReportViewer1.ZoomMode = ZoomMode.FullPage;
        // The data source is added to the collection rather than replacing it, and this is safe
        // here only because the Loaded flag limits the method to a single call.
        ReportViewer1.LocalReport.DataSources.Add(ReportDataSource);
        ReportViewer1.RefreshReport();
    }

    private void DataGridView1_CellContentClick(object sender, DataGridViewCellEventArgs e)
    {
    }
}
