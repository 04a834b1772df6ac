using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.CodeDom.Compiler;
using System.Windows.Forms;
using System.Xml.Serialization;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
    [Serializable()]
    [ToolboxItem(true)]
    [HelpKeyword("vs.data.DataSet")]
    [DesignerCategory("code")]
    [XmlSchemaProvider("GetTypedDataSetSchema")]
    [XmlRoot("Asset_Dataset")]
    public partial class Asset_Dataset : DataSet
    {
        // The tables, their relations and the row types that the console's panels bind to. The
        // tables are looked up by name, so a Copy or Clone of the DataSet keeps working.
        [DebuggerNonUserCode()]
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        public Asset_Dataset()
        {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        [DebuggerNonUserCode()]
        [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        private void InitClass()
        {
            this.DataSetName = "Asset_Dataset";
            this.Namespace = "http://tempuri.org/Asset_Dataset.xsd";
            this.EnforceConstraints = true;
            this.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema;
            foreach (DataTable table in new DataTable[] {
                new SystemsDataTable(), new Systems_UsersDataTable(), new CostCentersDataTable(), new PurchasesDataTable(),
                new ManufacturersDataTable(), new VendorsDataTable(), new TasksDataTable(), new Sys_TaskActionsDataTable(),
                new Distinct_SoftwareDataTable(), new SW_Installations_1DataTable(), new SW_Updates_1DataTable(),
                new SW_Sys_Installations_1DataTable(), new Systems_SoftwareDataTable(), new WU_SysDataTable() })
            {
                this.Tables.Add(table);
            }
            // As the designer makes them: relations for navigation and binding, no constraints.
            this.Relations.Add(new DataRelation("Systems_Users_FK00", this.Systems.Columns["Systems_ID"], this.Systems_Users.Columns["Systems_ID"], false));
            this.Relations.Add(new DataRelation("Systems_Software_FK02", this.Systems.Columns["Systems_ID"], this.Systems_Software.Columns["Systems_ID"], false));
            this.Relations.Add(new DataRelation("Purchases_Systems_FK1", this.Purchases.Columns["Purchases_ID"], this.Systems.Columns["Purchases_ID"], false));
            this.Relations.Add(new DataRelation("Systems_FK00", this.CostCenters.Columns["CostCenters_ID"], this.Systems.Columns["Costcenters_ID"], false));
            this.Relations.Add(new DataRelation("Systems_FK01", this.Manufacturers.Columns["Manufacturers_ID"], this.Systems.Columns["Manufacturers_ID"], false));
        }

        public SystemsDataTable Systems { get { return (SystemsDataTable)this.Tables["Systems"]; } }
        public Systems_UsersDataTable Systems_Users { get { return (Systems_UsersDataTable)this.Tables["Systems_Users"]; } }
        public CostCentersDataTable CostCenters { get { return (CostCentersDataTable)this.Tables["CostCenters"]; } }
        public PurchasesDataTable Purchases { get { return (PurchasesDataTable)this.Tables["Purchases"]; } }
        public ManufacturersDataTable Manufacturers { get { return (ManufacturersDataTable)this.Tables["Manufacturers"]; } }
        public VendorsDataTable Vendors { get { return (VendorsDataTable)this.Tables["Vendors"]; } }
        public TasksDataTable Tasks { get { return (TasksDataTable)this.Tables["Tasks"]; } }
        public Sys_TaskActionsDataTable Sys_TaskActions { get { return (Sys_TaskActionsDataTable)this.Tables["Sys_TaskActions"]; } }
        public Distinct_SoftwareDataTable Distinct_Software { get { return (Distinct_SoftwareDataTable)this.Tables["Distinct_Software"]; } }
        public SW_Installations_1DataTable SW_Installations_1 { get { return (SW_Installations_1DataTable)this.Tables["SW_Installations_1"]; } }
        public SW_Updates_1DataTable SW_Updates_1 { get { return (SW_Updates_1DataTable)this.Tables["SW_Updates_1"]; } }
        public SW_Sys_Installations_1DataTable SW_Sys_Installations_1 { get { return (SW_Sys_Installations_1DataTable)this.Tables["SW_Sys_Installations_1"]; } }
        public Systems_SoftwareDataTable Systems_Software { get { return (Systems_SoftwareDataTable)this.Tables["Systems_Software"]; } }
        public WU_SysDataTable WU_Sys { get { return (WU_SysDataTable)this.Tables["WU_Sys"]; } }

        /// <summary>
        /// Adds columns of one type to a table, in the order given.
        /// </summary>
        private static void Add_Columns(DataTable table, Type type, params string[] names)
        {
            foreach (string name in names)
            {
                table.Columns.Add(new DataColumn(name, type, null, MappingType.Element));
            }
        }

        /// <summary>
        /// The IDENTITY key of a table: numbered -1, -2, … until the database gives the real value.
        /// </summary>
        private static void Add_Key(DataTable table, string name)
        {
            DataColumn column = new DataColumn(name, typeof(int), null, MappingType.Element);
            table.Columns.Add(column);
            table.Constraints.Add(new UniqueConstraint("Constraint1", new DataColumn[] { column }, true));
            column.AutoIncrement = true;
            column.AutoIncrementSeed = -1;
            column.AutoIncrementStep = -1;
            column.AllowDBNull = false;
            column.ReadOnly = true;
        }

        /// <summary>
        /// What every table of this DataSet shares: its name, its columns from InitClass and its row type.
        /// </summary>
        public abstract class Asset_DataTable<TRow> : TypedTableBase<TRow> where TRow : DataRow
        {
            protected Asset_DataTable(string name)
            {
                this.TableName = name;
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            protected abstract void InitClass();

            protected override Type GetRowType()
            {
                return typeof(TRow);
            }

            protected override DataTable CreateInstance()
            {
                return (DataTable)Activator.CreateInstance(this.GetType());
            }
        }

        public class Systems_UsersDataTable : Asset_DataTable<Systems_UsersRow>
        {
            public Systems_UsersDataTable() : base("Systems_Users") { }
            protected override void InitClass()
            {
                Add_Key(this, "Systems_Users_ID");
                Add_Columns(this, typeof(int), "Users_ID", "Systems_ID");
                Add_Columns(this, typeof(string), "UserName", "Affinity_Code");
                Add_Columns(this, typeof(DateTime), "Affinity_Time", "First_ScanTime", "Last_ScanTime");
                Add_Columns(this, typeof(string), "SystemName");
                Add_Columns(this, typeof(bool), "Blacklist");
            }
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new Systems_UsersRow(builder); }
            public DataColumn Systems_Users_IDColumn { get { return this.Columns["Systems_Users_ID"]; } }
            public DataColumn Users_IDColumn { get { return this.Columns["Users_ID"]; } }
            public DataColumn Systems_IDColumn { get { return this.Columns["Systems_ID"]; } }
            public DataColumn UserNameColumn { get { return this.Columns["UserName"]; } }
            public DataColumn Affinity_CodeColumn { get { return this.Columns["Affinity_Code"]; } }
            public DataColumn Affinity_TimeColumn { get { return this.Columns["Affinity_Time"]; } }
            public DataColumn First_ScanTimeColumn { get { return this.Columns["First_ScanTime"]; } }
            public DataColumn Last_ScanTimeColumn { get { return this.Columns["Last_ScanTime"]; } }
            public DataColumn SystemNameColumn { get { return this.Columns["SystemName"]; } }
            public DataColumn BlacklistColumn { get { return this.Columns["Blacklist"]; } }
        }

        public class CostCentersDataTable : Asset_DataTable<CostCentersRow>
        {
            public CostCentersDataTable() : base("CostCenters") { }
            protected override void InitClass()
            {
                Add_Key(this, "CostCenters_ID");
                Add_Columns(this, typeof(string), "CenterName");
            }
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new CostCentersRow(builder); }
        }

        public class PurchasesDataTable : Asset_DataTable<PurchasesRow>
        {
            public PurchasesDataTable() : base("Purchases") { }
            protected override void InitClass()
            {
                Add_Key(this, "Purchases_ID");
                Add_Columns(this, typeof(DateTime), "Date");
                Add_Columns(this, typeof(string), "Purchaser");
                Add_Columns(this, typeof(int), "Units");
                Add_Columns(this, typeof(double), "CostUnit", "CostTotal");
                Add_Columns(this, typeof(int), "WarrantyMonths");
            }
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new PurchasesRow(builder); }
        }

        /// <summary>
        /// The address and contact columns of a manufacturer or vendor, after its name; the key
        /// comes last (AddSystemsRow reads a manufacturer's key at index 18).
        /// </summary>
        private static readonly string[] Contact_Columns = { "Street", "City", "State", "Zip", "Country", "WebPage", "OfficePhone",
            "KeyAccount", "KeyAccountPhone", "KeyAccountCellPhone", "KeyAccountEMail", "KeyAccountIM",
            "TechContact", "TechContactPhone", "TechContactCellPhone", "TechContactEMail", "TechAccountIM" };

        public class ManufacturersDataTable : Asset_DataTable<ManufacturersRow>
        {
            public ManufacturersDataTable() : base("Manufacturers") { }
            protected override void InitClass()
            {
                Add_Columns(this, typeof(string), "Manufacturer_Name");
                Add_Columns(this, typeof(string), Contact_Columns);
                Add_Key(this, "Manufacturers_ID");
            }
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new ManufacturersRow(builder); }
        }

        public class VendorsDataTable : Asset_DataTable<DataRow>
        {
            public VendorsDataTable() : base("Vendors") { }
            protected override void InitClass()
            {
                Add_Columns(this, typeof(string), "VendorName");
                Add_Columns(this, typeof(string), Contact_Columns);
                Add_Key(this, "Vendors_ID");
            }
        }

        public class TasksDataTable : Asset_DataTable<DataRow>
        {
            public TasksDataTable() : base("Tasks") { }
            protected override void InitClass()
            {
                Add_Key(this, "Tasks_ID");
                Add_Columns(this, typeof(string), "Name", "Description");
            }
        }

        public class Sys_TaskActionsDataTable : Asset_DataTable<DataRow>
        {
            public Sys_TaskActionsDataTable() : base("Sys_TaskActions") { }
            protected override void InitClass()
            {
                Add_Columns(this, typeof(string), "SystemName", "TaskName", "TaskDescription", "ItemName", "ItemDescription", "Action", "ExitCode", "ExitString");
                Add_Columns(this, typeof(DateTime), "StartTime", "EndTime");
                Add_Columns(this, typeof(string), "DurationTime", "TaskDurationTime");
            }
        }

        public class Distinct_SoftwareDataTable : Asset_DataTable<DataRow>
        {
            public Distinct_SoftwareDataTable() : base("Distinct_Software") { }
            protected override void InitClass()
            {
                Add_Columns(this, typeof(string), "DisplayName");
            }
        }

        /// <summary>
        /// Installations of software on systems, as the three software grids show them.
        /// </summary>
        private static void Add_Installation_Columns(DataTable table, string Last_ScanTime)
        {
            Add_Columns(table, typeof(string), "SystemName", "DisplayName", "DisplayVersion", "ProductCode", "Manufacturer",
                "InstallDate", "InstallLocation", "InstallSource", "UninstallString", "Profile");
            Add_Columns(table, typeof(DateTime), "First_ScanTime", Last_ScanTime);
        }

        public class SW_Installations_1DataTable : Asset_DataTable<DataRow>
        {
            public SW_Installations_1DataTable() : base("SW_Installations_1") { }
            protected override void InitClass() { Add_Installation_Columns(this, "Last_ScanTime"); }
        }

        public class SW_Updates_1DataTable : Asset_DataTable<DataRow>
        {
            public SW_Updates_1DataTable() : base("SW_Updates_1") { }
            protected override void InitClass() { Add_Installation_Columns(this, "Last_ScanTime"); }
        }

        public class SW_Sys_Installations_1DataTable : Asset_DataTable<SW_Sys_Installations_1Row>
        {
            public SW_Sys_Installations_1DataTable() : base("SW_Sys_Installations_1") { }
            protected override void InitClass() { Add_Installation_Columns(this, "Last_scanTime"); }
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new SW_Sys_Installations_1Row(builder); }
            public DataColumn ManufacturerColumn { get { return this.Columns["Manufacturer"]; } }
            public DataColumn First_ScanTimeColumn { get { return this.Columns["First_ScanTime"]; } }
            public DataColumn Last_scanTimeColumn { get { return this.Columns["Last_scanTime"]; } }
            public DataColumn ProfileColumn { get { return this.Columns["Profile"]; } }
        }

        public class Systems_SoftwareDataTable : Asset_DataTable<DataRow>
        {
            public Systems_SoftwareDataTable() : base("Systems_Software") { }
            protected override void InitClass()
            {
                Add_Key(this, "Systems_Software_ID");
                Add_Columns(this, typeof(int), "Systems_ID", "Software_ID");
                Add_Columns(this, typeof(DateTime), "First_ScanTime", "Last_ScanTime");
                Add_Columns(this, typeof(string), "InstallDate", "InstallLocation", "InstallSource", "LocalInstallSource", "UninstallString", "Profile");
                Add_Columns(this, typeof(bool), "Active");
            }
        }

        public class WU_SysDataTable : Asset_DataTable<DataRow>
        {
            public WU_SysDataTable() : base("WU_Sys") { }
            protected override void InitClass()
            {
                Add_Columns(this, typeof(string), "SystemName", "Title", "Category");
                Add_Columns(this, typeof(int), "Revision");
                Add_Columns(this, typeof(string), "KBArticles", "Description", "MoreInfoUrl");
                Add_Columns(this, typeof(DateTime), "LastDeploymentChangeTime", "Deadline");
                Add_Columns(this, typeof(bool), "IsInstalled", "IsManagedServer", "IsWindowsUpdate");
                Add_Columns(this, typeof(DateTime), "Last_ScanTime");
            }
        }

        /// <summary>
        /// The table of Sys_WU_POSSIBLY_NOT_USEDRow; no query fills it and the DataSet holds none.
        /// </summary>
        public class Sys_WU_POSSIBLY_NOT_USEDDataTable : Asset_DataTable<Sys_WU_POSSIBLY_NOT_USEDRow>
        {
            public Sys_WU_POSSIBLY_NOT_USEDDataTable() : base("Sys_WU_POSSIBLY_NOT_USED") { }
            protected override void InitClass()
            {
                Add_Columns(this, typeof(int), "Systems_ID", "Costcenters_ID", "Purchases_ID", "OperatingSystems_ID", "Manufacturers_ID", "Systems_WU_ID");
                Add_Columns(this, typeof(string), "SystemName", "Manufacturer", "ChassisType", "Serial", "Model", "Version", "OperatingSystem",
                    "ServicePack", "OSArchitecture", "IEVersion", "CostCenter", "Location");
            }
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder) { return new Sys_WU_POSSIBLY_NOT_USEDRow(builder); }
            public DataColumn Systems_IDColumn { get { return this.Columns["Systems_ID"]; } }
            public DataColumn Costcenters_IDColumn { get { return this.Columns["Costcenters_ID"]; } }
            public DataColumn Purchases_IDColumn { get { return this.Columns["Purchases_ID"]; } }
            public DataColumn OperatingSystems_IDColumn { get { return this.Columns["OperatingSystems_ID"]; } }
            public DataColumn Manufacturers_IDColumn { get { return this.Columns["Manufacturers_ID"]; } }
            public DataColumn Systems_WU_IDColumn { get { return this.Columns["Systems_WU_ID"]; } }
            public DataColumn SystemNameColumn { get { return this.Columns["SystemName"]; } }
            public DataColumn ManufacturerColumn { get { return this.Columns["Manufacturer"]; } }
            public DataColumn ChassisTypeColumn { get { return this.Columns["ChassisType"]; } }
            public DataColumn SerialColumn { get { return this.Columns["Serial"]; } }
            public DataColumn ModelColumn { get { return this.Columns["Model"]; } }
            public DataColumn VersionColumn { get { return this.Columns["Version"]; } }
            public DataColumn OperatingSystemColumn { get { return this.Columns["OperatingSystem"]; } }
            public DataColumn ServicePackColumn { get { return this.Columns["ServicePack"]; } }
            public DataColumn OSArchitectureColumn { get { return this.Columns["OSArchitecture"]; } }
            public DataColumn IEVersionColumn { get { return this.Columns["IEVersion"]; } }
            public DataColumn CostCenterColumn { get { return this.Columns["CostCenter"]; } }
            public DataColumn LocationColumn { get { return this.Columns["Location"]; } }
        }

        public class SystemsRow : DataRow
        {
            internal SystemsRow(DataRowBuilder rb) : base(rb) { }
        }

        public class CostCentersRow : DataRow
        {
            internal CostCentersRow(DataRowBuilder rb) : base(rb) { }
        }

        public class PurchasesRow : DataRow
        {
            internal PurchasesRow(DataRowBuilder rb) : base(rb) { }
        }

        public class ManufacturersRow : DataRow
        {
            internal ManufacturersRow(DataRowBuilder rb) : base(rb) { }
        }

        public delegate void SystemsRowChangeEventHandler(object sender, SystemsRowChangeEvent e);

        public class SystemsRowChangeEvent : EventArgs
        {
            public SystemsRowChangeEvent(SystemsRow row, DataRowAction action)
            {
                this.Row = row;
                this.Action = action;
            }

            public SystemsRow Row { get; }
            public DataRowAction Action { get; }
        }

        public partial class SW_Sys_Installations_1Row
        {
            private SW_Sys_Installations_1DataTable tableSW_Sys_Installations_1;

            internal SW_Sys_Installations_1Row(DataRowBuilder rb) : base(rb)
            {
                this.tableSW_Sys_Installations_1 = (SW_Sys_Installations_1DataTable)this.Table;
            }
        }

        public partial class SW_Sys_Installations_1Row : DataRow
        {
            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetManufacturerNull()
            {
                this[this.tableSW_Sys_Installations_1.ManufacturerColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsFirst_ScanTimeNull()
            {
                return this.IsNull(this.tableSW_Sys_Installations_1.First_ScanTimeColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetFirst_ScanTimeNull()
            {
                this[this.tableSW_Sys_Installations_1.First_ScanTimeColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsLast_scanTimeNull()
            {
                return this.IsNull(this.tableSW_Sys_Installations_1.Last_scanTimeColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetLast_scanTimeNull()
            {
                this[this.tableSW_Sys_Installations_1.Last_scanTimeColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsProfileNull()
            {
                return this.IsNull(this.tableSW_Sys_Installations_1.ProfileColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetProfileNull()
            {
                this[this.tableSW_Sys_Installations_1.ProfileColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }
        }

        public class Systems_UsersRow : DataRow
        {
            private Systems_UsersDataTable tableSystems_Users;

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            internal Systems_UsersRow(DataRowBuilder rb) : base(rb)
            {
                this.tableSystems_Users = (Systems_UsersDataTable)this.Table;
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Systems_Users_ID
            {
                get
                {
                    return Conversions.ToInteger(this[this.tableSystems_Users.Systems_Users_IDColumn]);
                }
                set
                {
                    this[this.tableSystems_Users.Systems_Users_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Users_ID
            {
                get
                {
                    return Conversions.ToInteger(this[this.tableSystems_Users.Users_IDColumn]);
                }
                set
                {
                    this[this.tableSystems_Users.Users_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Systems_ID
            {
                get
                {
                    return Conversions.ToInteger(this[this.tableSystems_Users.Systems_IDColumn]);
                }
                set
                {
                    this[this.tableSystems_Users.Systems_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string UserName
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSystems_Users.UserNameColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'UserName\' in table \'Systems_Users\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSystems_Users.UserNameColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string Affinity_Code
            {
                get
                {
                    return Conversions.ToString(this[this.tableSystems_Users.Affinity_CodeColumn]);
                }
                set
                {
                    this[this.tableSystems_Users.Affinity_CodeColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public DateTime Affinity_Time
            {
                get
                {
                    try
                    {
                        return Conversions.ToDate(this[this.tableSystems_Users.Affinity_TimeColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Affinity_Time\' in table \'Systems_Users\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSystems_Users.Affinity_TimeColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public DateTime First_ScanTime
            {
                get
                {
                    try
                    {
                        return Conversions.ToDate(this[this.tableSystems_Users.First_ScanTimeColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'First_ScanTime\' in table \'Systems_Users\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSystems_Users.First_ScanTimeColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public DateTime Last_ScanTime
            {
                get
                {
                    try
                    {
                        return Conversions.ToDate(this[this.tableSystems_Users.Last_ScanTimeColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Last_ScanTime\' in table \'Systems_Users\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSystems_Users.Last_ScanTimeColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string SystemName
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSystems_Users.SystemNameColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'SystemName\' in table \'Systems_Users\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSystems_Users.SystemNameColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool Blacklist
            {
                get
                {
                    return Conversions.ToBoolean(this[this.tableSystems_Users.BlacklistColumn]);
                }
                set
                {
                    this[this.tableSystems_Users.BlacklistColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public SystemsRow SystemsRow
            {
                get
                {
                    return (SystemsRow)this.GetParentRow(this.Table.ParentRelations[@"Systems_Users_FK00"]);
                }
                set
                {
                    this.SetParentRow(value, this.Table.ParentRelations[@"Systems_Users_FK00"]);
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsUserNameNull()
            {
                return this.IsNull(this.tableSystems_Users.UserNameColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetUserNameNull()
            {
                this[this.tableSystems_Users.UserNameColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsAffinity_TimeNull()
            {
                return this.IsNull(this.tableSystems_Users.Affinity_TimeColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetAffinity_TimeNull()
            {
                this[this.tableSystems_Users.Affinity_TimeColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsFirst_ScanTimeNull()
            {
                return this.IsNull(this.tableSystems_Users.First_ScanTimeColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetFirst_ScanTimeNull()
            {
                this[this.tableSystems_Users.First_ScanTimeColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsLast_ScanTimeNull()
            {
                return this.IsNull(this.tableSystems_Users.Last_ScanTimeColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetLast_ScanTimeNull()
            {
                this[this.tableSystems_Users.Last_ScanTimeColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public bool IsSystemNameNull()
            {
                return this.IsNull(this.tableSystems_Users.SystemNameColumn);
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void SetSystemNameNull()
            {
                this[this.tableSystems_Users.SystemNameColumn] = RuntimeHelpers.GetObjectValue(Convert.DBNull);
            }
        }

        public partial class Sys_WU_POSSIBLY_NOT_USEDRow : DataRow
        {
            private Sys_WU_POSSIBLY_NOT_USEDDataTable tableSys_WU_POSSIBLY_NOT_USED;

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            internal Sys_WU_POSSIBLY_NOT_USEDRow(DataRowBuilder rb) : base(rb)
            {
                this.tableSys_WU_POSSIBLY_NOT_USED = (Sys_WU_POSSIBLY_NOT_USEDDataTable)this.Table;
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Systems_ID
            {
                get
                {
                    return Conversions.ToInteger(this[this.tableSys_WU_POSSIBLY_NOT_USED.Systems_IDColumn]);
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.Systems_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Costcenters_ID
            {
                get
                {
                    try
                    {
                        return Conversions.ToInteger(this[this.tableSys_WU_POSSIBLY_NOT_USED.Costcenters_IDColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Costcenters_ID\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull." +
                                "", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.Costcenters_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Purchases_ID
            {
                get
                {
                    try
                    {
                        return Conversions.ToInteger(this[this.tableSys_WU_POSSIBLY_NOT_USED.Purchases_IDColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Purchases_ID\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.Purchases_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int OperatingSystems_ID
            {
                get
                {
                    try
                    {
                        return Conversions.ToInteger(this[this.tableSys_WU_POSSIBLY_NOT_USED.OperatingSystems_IDColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'OperatingSystems_ID\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull." +
                                "", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.OperatingSystems_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Manufacturers_ID
            {
                get
                {
                    try
                    {
                        return Conversions.ToInteger(this[this.tableSys_WU_POSSIBLY_NOT_USED.Manufacturers_IDColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Manufacturers_ID\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.Manufacturers_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public int Systems_WU_ID
            {
                get
                {
                    return Conversions.ToInteger(this[this.tableSys_WU_POSSIBLY_NOT_USED.Systems_WU_IDColumn]);
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.Systems_WU_IDColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string SystemName
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.SystemNameColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'SystemName\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.SystemNameColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string Manufacturer
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.ManufacturerColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Manufacturer\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.ManufacturerColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string ChassisType
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.ChassisTypeColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'ChassisType\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.ChassisTypeColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string Serial
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.SerialColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Serial\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.SerialColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string Model
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.ModelColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Model\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.ModelColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string Version
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.VersionColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Version\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.VersionColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string OperatingSystem
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.OperatingSystemColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'OperatingSystem\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.OperatingSystemColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string ServicePack
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.ServicePackColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'ServicePack\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.ServicePackColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string OSArchitecture
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.OSArchitectureColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'OSArchitecture\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.OSArchitectureColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string IEVersion
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.IEVersionColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'IEVersion\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.IEVersionColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string CostCenter
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.CostCenterColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'CostCenter\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.CostCenterColumn] = value;
                }
            }

            [DebuggerNonUserCode()]
            [GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public string Location
            {
                get
                {
                    try
                    {
                        return Conversions.ToString(this[this.tableSys_WU_POSSIBLY_NOT_USED.LocationColumn]);
                    }
                    catch (InvalidCastException e)
                    {
                        ProjectData.SetProjectError(e);
                        var ex = e;
                        throw new StrongTypingException("The value for column \'Location\' in table \'Sys_WU_POSSIBLY_NOT_USED\' is DBNull.", ex);
                    }
                }
                set
                {
                    this[this.tableSys_WU_POSSIBLY_NOT_USED.LocationColumn] = value;
                }
            }
        }
    }
}
