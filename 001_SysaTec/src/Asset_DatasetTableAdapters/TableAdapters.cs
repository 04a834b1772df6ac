using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace SysaTec.Asset_DatasetTableAdapters
{
    /// <summary>
    /// What the table adapters of Asset_Dataset share: the connection from the settings
    /// (ConnectionString1, which the preferences point at the SQL instance), a Fill that runs one
    /// query with its values as parameters, and the INSERT/UPDATE/DELETE commands of a table with
    /// an IDENTITY key.
    /// </summary>
    internal static class Table_Commands
    {
        internal static SqlConnection New_Connection()
        {
            return new SqlConnection(My.MySettings.Default.ConnectionString1);
        }

        /// <summary>
        /// Runs sql with the given parameter names and string values (name, value, name, value …)
        /// into table.
        /// </summary>
        internal static int Fill(SqlDataAdapter adapter, SqlConnection connection, DataTable table, bool clear, string sql, params string[] name_value)
        {
            SqlCommand command = new SqlCommand(sql, connection);
            for (int i = 0; i < name_value.Length; i += 2)
            {
                command.Parameters.Add(name_value[i], SqlDbType.NVarChar, 255).Value = (object)name_value[i + 1] ?? DBNull.Value;
            }
            adapter.SelectCommand = command;
            if (clear)
            {
                table.Clear();
            }
            return adapter.Fill(table);
        }

        /// <summary>
        /// SELECT of the table's columns from source (a table, or joins that give those names).
        /// </summary>
        internal static string Select(DataTable table, string source)
        {
            return "SELECT " + string.Join(", ", table.Columns.Cast<DataColumn>().Select(c => "[" + c.ColumnName + "]")) + " FROM " + source;
        }

        private static SqlParameter Parameter(string name, DataColumn column, DataRowVersion version)
        {
            SqlDbType type = column.DataType == typeof(int) ? SqlDbType.Int : column.DataType == typeof(bool) ? SqlDbType.Bit
                : column.DataType == typeof(DateTime) ? SqlDbType.DateTime : column.DataType == typeof(double) ? SqlDbType.Float : SqlDbType.NVarChar;
            SqlParameter parameter = new SqlParameter(name, type);
            parameter.SourceColumn = column.ColumnName;
            parameter.SourceVersion = version;
            return parameter;
        }

        /// <summary>
        /// The adapter's INSERT, UPDATE and DELETE for table (named as in the database), keyed by
        /// key. Parameters: INSERT the columns; UPDATE the columns, @Original_key, @Original_ of
        /// each compared column, then @key for the row read back; DELETE @Original_key and the
        /// compared columns. A compared column must still hold the value read earlier.
        /// </summary>
        internal static void Build(SqlDataAdapter adapter, SqlConnection connection, DataTable table, string key, string[] columns, string[] compared)
        {
            string name = "[" + table.TableName + "]";
            string read_back = Select(table, name) + " WHERE ([" + key + "] = ";
            string where = "([" + key + "] = @Original_" + key + ")" + string.Concat(compared.Select(c =>
                " AND ((@Original_" + c + " IS NULL AND [" + c + "] IS NULL) OR ([" + c + "] = @Original_" + c + "))"));

            adapter.InsertCommand = new SqlCommand("INSERT INTO " + name + " (" + string.Join(", ", columns.Select(c => "[" + c + "]"))
                + ") VALUES (" + string.Join(", ", columns.Select(c => "@" + c)) + "); " + read_back + "SCOPE_IDENTITY())", connection);
            adapter.UpdateCommand = new SqlCommand("UPDATE " + name + " SET " + string.Join(", ", columns.Select(c => "[" + c + "] = @" + c))
                + " WHERE (" + where + "); " + read_back + "@" + key + ")", connection);
            adapter.DeleteCommand = new SqlCommand("DELETE FROM " + name + " WHERE (" + where + ")", connection);
            foreach (string c in columns)
            {
                adapter.InsertCommand.Parameters.Add(Parameter("@" + c, table.Columns[c], DataRowVersion.Current));
                adapter.UpdateCommand.Parameters.Add(Parameter("@" + c, table.Columns[c], DataRowVersion.Current));
            }
            foreach (SqlCommand command in new[] { adapter.UpdateCommand, adapter.DeleteCommand })
            {
                command.Parameters.Add(Parameter("@Original_" + key, table.Columns[key], DataRowVersion.Original));
                foreach (string c in compared)
                {
                    command.Parameters.Add(Parameter("@Original_" + c, table.Columns[c], DataRowVersion.Original));
                }
            }
            adapter.UpdateCommand.Parameters.Add(Parameter("@" + key, table.Columns[key], DataRowVersion.Current));
        }

        /// <summary>
        /// Build for a table whose columns all stand in the database table, in the DataTable's order,
        /// compared on the key only.
        /// </summary>
        internal static void Build(SqlDataAdapter adapter, SqlConnection connection, DataTable table, string key)
        {
            Build(adapter, connection, table, key, table.Columns.Cast<DataColumn>().Select(c => c.ColumnName).Where(c => c != key).ToArray(), new string[0]);
        }
    }

    /// <summary>
    /// The members each table adapter has: ClearBeforeFill, its SqlDataAdapter and its connection.
    /// </summary>
    [DesignerCategory("code")]
    public abstract class Asset_TableAdapter : Component
    {
        private SqlDataAdapter _adapter;
        private SqlConnection _connection;

        protected Asset_TableAdapter()
        {
            this.ClearBeforeFill = true;
        }

        public bool ClearBeforeFill { get; set; }

        internal SqlConnection Connection
        {
            get { return this._connection ?? (this._connection = Table_Commands.New_Connection()); }
        }

        internal SqlDataAdapter Adapter
        {
            get
            {
                if (this._adapter == null)
                {
                    this._adapter = new SqlDataAdapter();
                    this.InitAdapter(this._adapter);
                }
                return this._adapter;
            }
        }

        protected virtual void InitAdapter(SqlDataAdapter adapter)
        {
        }

        protected int Fill(DataTable table, string sql, params string[] name_value)
        {
            return Table_Commands.Fill(this.Adapter, this.Connection, table, this.ClearBeforeFill, sql, name_value);
        }
    }

    /// <summary>
    /// An adapter for a table that the console edits: Fill reads all its rows, Update writes the
    /// changed ones.
    /// </summary>
    public abstract class Asset_EditTableAdapter<TTable> : Asset_TableAdapter where TTable : DataTable, new()
    {
        private readonly string Key;

        protected Asset_EditTableAdapter(string key)
        {
            this.Key = key;
        }

        protected override void InitAdapter(SqlDataAdapter adapter)
        {
            Table_Commands.Build(adapter, this.Connection, new TTable(), this.Key);
        }

        public virtual int Fill(TTable dataTable)
        {
            return this.Fill(dataTable, Table_Commands.Select(dataTable, "[" + dataTable.TableName + "]"));
        }

        public virtual int Update(TTable dataTable)
        {
            return this.Adapter.Update(dataTable);
        }
    }

    public class CostCentersTableAdapter : Asset_EditTableAdapter<Asset_Dataset.CostCentersDataTable>
    {
        public CostCentersTableAdapter() : base("CostCenters_ID") { }
    }

    public class PurchasesTableAdapter : Asset_EditTableAdapter<Asset_Dataset.PurchasesDataTable>
    {
        public PurchasesTableAdapter() : base("Purchases_ID") { }
    }

    public class ManufacturersTableAdapter : Asset_EditTableAdapter<Asset_Dataset.ManufacturersDataTable>
    {
        public ManufacturersTableAdapter() : base("Manufacturers_ID") { }
    }

    public class VendorsTableAdapter : Asset_EditTableAdapter<Asset_Dataset.VendorsDataTable>
    {
        public VendorsTableAdapter() : base("Vendors_ID") { }
    }

    public class TasksTableAdapter : Asset_EditTableAdapter<Asset_Dataset.TasksDataTable>
    {
        public TasksTableAdapter() : base("Tasks_ID") { }
    }

    public class Systems_SoftwareTableAdapter : Asset_EditTableAdapter<Asset_Dataset.Systems_SoftwareDataTable>
    {
        public Systems_SoftwareTableAdapter() : base("Systems_Software_ID") { }
    }

    /// <summary>
    /// The user and system names come from Users and Systems.
    /// </summary>
    public class Systems_UsersTableAdapter : Asset_EditTableAdapter<Asset_Dataset.Systems_UsersDataTable>
    {
        private const string Joined = "(SELECT Systems_Users.Systems_Users_ID, Systems_Users.Users_ID, Systems_Users.Systems_ID, Users.UserName, "
            + "Systems_Users.Affinity_Code, Systems_Users.Affinity_Time, Systems_Users.First_ScanTime, Systems_Users.Last_ScanTime, "
            + "Systems.SystemName, Systems_Users.Blacklist FROM Systems_Users "
            + "LEFT JOIN Users ON Users.Users_ID = Systems_Users.Users_ID LEFT JOIN Systems ON Systems.Systems_ID = Systems_Users.Systems_ID) AS SU";

        public Systems_UsersTableAdapter() : base("Systems_Users_ID") { }

        public override int Fill(Asset_Dataset.Systems_UsersDataTable dataTable)
        {
            return this.Fill(dataTable, Table_Commands.Select(dataTable, Joined));
        }

        public virtual int FillBy_Affinity(Asset_Dataset.Systems_UsersDataTable dataTable, string Affinity_Code)
        {
            return this.Fill(dataTable, Table_Commands.Select(dataTable, Joined) + " WHERE (Affinity_Code = @Affinity_Code)", "@Affinity_Code", Affinity_Code);
        }
    }

    /// <summary>
    /// The software titles of one kind: products (0, 0), system components (1, 0), updates (0, 1).
    /// </summary>
    public class Distinct_SoftwareTableAdapter : Asset_TableAdapter
    {
        public virtual int Fill(Asset_Dataset.Distinct_SoftwareDataTable dataTable, string IsSystemComponent, string IsUpdate)
        {
            return this.Fill(dataTable, "SELECT DISTINCT DisplayName FROM Software WHERE (IsSystemComponent = @IsSystemComponent) AND (IsUpdate = @IsUpdate) ORDER BY DisplayName",
                "@IsSystemComponent", IsSystemComponent, "@IsUpdate", IsUpdate);
        }
    }

    /// <summary>
    /// Installations of software on systems: from the Links table (Systems_Software or
    /// Systems_Software_Updates), for the software that Filter picks.
    /// </summary>
    public abstract class Installations_TableAdapter : Asset_TableAdapter
    {
        private readonly string Links;
        private readonly string Filter;

        protected Installations_TableAdapter(string links, string filter)
        {
            this.Links = links;
            this.Filter = filter;
        }

        private int Fill_Where(DataTable dataTable, string where, params string[] name_value)
        {
            string last = dataTable.Columns[dataTable.Columns.Count - 1].ColumnName;
            string sql = "SELECT Systems.SystemName, Software.DisplayName, Software.DisplayVersion, Software.ProductCode, Manufacturers.Manufacturer_Name AS Manufacturer, "
                + "L.InstallDate, L.InstallLocation, L.InstallSource, L.UninstallString, L.Profile, L.First_ScanTime, L.Last_ScanTime AS " + last
                + " FROM " + this.Links + " AS L JOIN Software ON Software.Software_ID = L.Software_ID JOIN Systems ON Systems.Systems_ID = L.Systems_ID"
                + " LEFT JOIN Manufacturers ON Manufacturers.Manufacturers_ID = Software.Manufacturers_ID WHERE " + this.Filter + where
                + " ORDER BY Systems.SystemName, Software.DisplayName";
            return this.Fill(dataTable, sql, name_value);
        }

        protected int Fill_All(DataTable dataTable)
        {
            return this.Fill_Where(dataTable, "");
        }

        protected int Fill_By_DisplayName(DataTable dataTable, string DisplayName)
        {
            return this.Fill_Where(dataTable, " AND (Software.DisplayName = @DisplayName)", "@DisplayName", DisplayName);
        }

        protected int Fill_By_SystemName(DataTable dataTable, string SystemName)
        {
            return this.Fill_Where(dataTable, " AND (Systems.SystemName = @SystemName)", "@SystemName", SystemName);
        }
    }

    public class SW_Installations_1TableAdapter : Installations_TableAdapter
    {
        public SW_Installations_1TableAdapter() : base("Systems_Software", "(Software.IsUpdate = 0) AND (Software.IsSystemComponent = 0)") { }
        public virtual int Fill(Asset_Dataset.SW_Installations_1DataTable dataTable) { return this.Fill_All(dataTable); }
        public virtual int FillBy_DisplayName(Asset_Dataset.SW_Installations_1DataTable dataTable, string DisplayName) { return this.Fill_By_DisplayName(dataTable, DisplayName); }
        public virtual int FillBy_SystemName(Asset_Dataset.SW_Installations_1DataTable dataTable, string SystemName) { return this.Fill_By_SystemName(dataTable, SystemName); }
    }

    public class SW_Updates_1TableAdapter : Installations_TableAdapter
    {
        public SW_Updates_1TableAdapter() : base("Systems_Software_Updates", "(Software.IsUpdate = 1)") { }
        public virtual int FillBy_DisplayName(Asset_Dataset.SW_Updates_1DataTable dataTable, string DisplayName) { return this.Fill_By_DisplayName(dataTable, DisplayName); }
        public virtual int FillBy_SystemName(Asset_Dataset.SW_Updates_1DataTable dataTable, string SystemName) { return this.Fill_By_SystemName(dataTable, SystemName); }
    }

    public class SW_Sys_Installations_1TableAdapter : Installations_TableAdapter
    {
        public SW_Sys_Installations_1TableAdapter() : base("Systems_Software", "(Software.IsSystemComponent = 1)") { }
        public virtual int FillBy_DisplayName(Asset_Dataset.SW_Sys_Installations_1DataTable dataTable, string DisplayName) { return this.Fill_By_DisplayName(dataTable, DisplayName); }
        public virtual int FillBy_SystemName(Asset_Dataset.SW_Sys_Installations_1DataTable dataTable, string SystemName) { return this.Fill_By_SystemName(dataTable, SystemName); }
    }

    /// <summary>
    /// The items a task ran on each system; DurationTime is an item's run time, TaskDurationTime
    /// the time from the first item's start to the last item's end on that system.
    /// </summary>
    public partial class Sys_TaskActionsTableAdapter : Asset_TableAdapter
    {
        public virtual int FillBy_TaskName(Asset_Dataset.Sys_TaskActionsDataTable dataTable, string TaskName)
        {
            int count = this.Fill(dataTable, "SELECT Systems.SystemName, Tasks.Name AS TaskName, Tasks.Description AS TaskDescription, A.ItemName, A.ItemDescription, "
                + "A.Action, A.ExitCode, A.ExitString, A.StartTime, A.EndTime FROM Systems_TaskActions AS A JOIN Tasks ON Tasks.Tasks_ID = A.Tasks_ID "
                + "JOIN Systems ON Systems.Systems_ID = A.Systems_ID WHERE (Tasks.Name = @TaskName) ORDER BY Systems.SystemName, A.StartTime", "@TaskName", TaskName);
            foreach (var System_Rows in dataTable.Rows.Cast<DataRow>().GroupBy(Row => Row["SystemName"]))
            {
                var Timed = System_Rows.Where(Row => !Row.IsNull("StartTime") && !Row.IsNull("EndTime")).ToList();
                foreach (DataRow Row in Timed)
                {
                    Row["DurationTime"] = ((DateTime)Row["EndTime"] - (DateTime)Row["StartTime"]).ToString();
                }
                if (Timed.Count > 0)
                {
                    string Task_Time = (Timed.Max(Row => (DateTime)Row["EndTime"]) - Timed.Min(Row => (DateTime)Row["StartTime"])).ToString();
                    Timed.ForEach(Row => Row["TaskDurationTime"] = Task_Time);
                }
            }
            dataTable.AcceptChanges();
            return count;
        }
    }

    /// <summary>
    /// The Windows updates of one system.
    /// </summary>
    public partial class WU_SysTableAdapter : Asset_TableAdapter
    {
        public virtual int FillBy_SystemName(Asset_Dataset.WU_SysDataTable dataTable, string SystemName)
        {
            return this.Fill(dataTable, "SELECT Systems.SystemName, WU.Title, WU.Category, WU.Revision, WU.KBArticles, WU.Description, WU.MoreInfoUrl, "
                + "WU.LastDeploymentChangeTime, Systems_WU.Deadline, Systems_WU.IsInstalled, Systems_WU.IsManagedServer, Systems_WU.IsWindowsUpdate, "
                + "Systems.Last_ScanTime FROM Systems_WU JOIN WU ON WU.WU_ID = Systems_WU.WU_ID JOIN Systems ON Systems.Systems_ID = Systems_WU.Systems_ID "
                + "WHERE (Systems.SystemName = @SystemName) ORDER BY WU.Title", "@SystemName", SystemName);
        }
    }

    /// <summary>
    /// Saves the changes of an Asset_Dataset through its adapters in one transaction: parent
    /// tables' inserts and updates first, deletes from the child tables up. On an error nothing
    /// is saved and the DataSet keeps its changes.
    /// </summary>
    [DesignerCategory("code")]
    public class TableAdapterManager : Component
    {
        public enum UpdateOrderOption
        {
            InsertUpdateDelete = 0,
            UpdateInsertDelete = 1
        }

        private SqlConnection _connection;

        public UpdateOrderOption UpdateOrder { get; set; }
        public bool BackupDataSetBeforeUpdate { get; set; }
        public CostCentersTableAdapter CostCentersTableAdapter { get; set; }
        public ManufacturersTableAdapter ManufacturersTableAdapter { get; set; }
        public PurchasesTableAdapter PurchasesTableAdapter { get; set; }
        public VendorsTableAdapter VendorsTableAdapter { get; set; }
        public TasksTableAdapter TasksTableAdapter { get; set; }
        public SystemsTableAdapter SystemsTableAdapter { get; set; }
        public Systems_UsersTableAdapter Systems_UsersTableAdapter { get; set; }
        public Systems_SoftwareTableAdapter Systems_SoftwareTableAdapter { get; set; }
        // Tables that this DataSet does not hold: the forms set these to null, nothing is saved through them.
        public Component Purchase_DocumentsTableAdapter { get; set; }
        public Component SoftwareTableAdapter { get; set; }
        public Component Systems_Software_UpdatesTableAdapter { get; set; }
        public Component WUTableAdapter { get; set; }

        /// <summary>
        /// The connection set here, else the first adapter's.
        /// </summary>
        public SqlConnection Connection
        {
            get
            {
                if (this._connection != null)
                {
                    return this._connection;
                }
                if (this.SystemsTableAdapter != null)
                {
                    return this.SystemsTableAdapter.Connection;
                }
                Asset_TableAdapter first = this.Adapters().FirstOrDefault();
                return first == null ? null : first.Connection;
            }
            set { this._connection = value; }
        }

        private IEnumerable<Asset_TableAdapter> Adapters()
        {
            return new Asset_TableAdapter[] { this.CostCentersTableAdapter, this.ManufacturersTableAdapter, this.PurchasesTableAdapter,
                this.VendorsTableAdapter, this.TasksTableAdapter, this.Systems_UsersTableAdapter, this.Systems_SoftwareTableAdapter }.Where(a => a != null);
        }

        public virtual int UpdateAll(Asset_Dataset dataSet)
        {
            if (dataSet == null)
            {
                throw new ArgumentNullException("dataSet");
            }
            if (!dataSet.HasChanges())
            {
                return 0;
            }
            // Parents before children.
            var Pairs = new List<KeyValuePair<SqlDataAdapter, DataTable>>();
            foreach (var Pair in new KeyValuePair<object, DataTable>[] {
                new KeyValuePair<object, DataTable>(this.CostCentersTableAdapter, dataSet.CostCenters),
                new KeyValuePair<object, DataTable>(this.ManufacturersTableAdapter, dataSet.Manufacturers),
                new KeyValuePair<object, DataTable>(this.PurchasesTableAdapter, dataSet.Purchases),
                new KeyValuePair<object, DataTable>(this.VendorsTableAdapter, dataSet.Vendors),
                new KeyValuePair<object, DataTable>(this.TasksTableAdapter, dataSet.Tasks),
                new KeyValuePair<object, DataTable>(this.SystemsTableAdapter, dataSet.Systems),
                new KeyValuePair<object, DataTable>(this.Systems_UsersTableAdapter, dataSet.Systems_Users),
                new KeyValuePair<object, DataTable>(this.Systems_SoftwareTableAdapter, dataSet.Systems_Software) })
            {
                if (Pair.Key is Asset_TableAdapter Adapter)
                {
                    Pairs.Add(new KeyValuePair<SqlDataAdapter, DataTable>(Adapter.Adapter, Pair.Value));
                }
                else if (Pair.Key is SystemsTableAdapter Systems)
                {
                    Pairs.Add(new KeyValuePair<SqlDataAdapter, DataTable>(Systems.Adapter, Pair.Value));
                }
            }
            SqlConnection Work = this.Connection;
            if (Work == null)
            {
                throw new ApplicationException("TableAdapterManager contains no connection information. Set each TableAdapterManager TableAdapter property to a valid TableAdapter instance.");
            }
            Asset_Dataset Backup = this.BackupDataSetBeforeUpdate ? (Asset_Dataset)dataSet.Copy() : null;
            bool Opened = Work.State == ConnectionState.Closed;
            if (Opened)
            {
                Work.Open();
            }
            SqlTransaction Transaction = Work.BeginTransaction();
            var Saved = new Dictionary<SqlCommand, SqlConnection>();
            var Changed = new List<DataRow>();
            int Result = 0;
            try
            {
                foreach (var Pair in Pairs)
                {
                    Pair.Key.AcceptChangesDuringUpdate = false;
                    foreach (SqlCommand Command in new[] { Pair.Key.InsertCommand, Pair.Key.UpdateCommand, Pair.Key.DeleteCommand })
                    {
                        Saved[Command] = Command.Connection;
                        Command.Connection = Work;
                        Command.Transaction = Transaction;
                    }
                }
                var States = this.UpdateOrder == UpdateOrderOption.InsertUpdateDelete
                    ? new[] { DataViewRowState.Added, DataViewRowState.ModifiedCurrent }
                    : new[] { DataViewRowState.ModifiedCurrent, DataViewRowState.Added };
                foreach (var State in States)
                {
                    foreach (var Pair in Pairs)
                    {
                        Result += Update_Rows(Pair, State, Changed);
                    }
                }
                foreach (var Pair in Enumerable.Reverse(Pairs))
                {
                    Result += Update_Rows(Pair, DataViewRowState.Deleted, Changed);
                }
                Transaction.Commit();
                Changed.ForEach(Row => Row.AcceptChanges());
            }
            catch
            {
                Transaction.Rollback();
                if (Backup != null)
                {
                    dataSet.Clear();
                    dataSet.Merge(Backup);
                }
                throw;
            }
            finally
            {
                foreach (var Command in Saved)
                {
                    Command.Key.Connection = Command.Value;
                    Command.Key.Transaction = null;
                }
                Pairs.ForEach(Pair => Pair.Key.AcceptChangesDuringUpdate = true);
                if (Opened)
                {
                    Work.Close();
                }
            }
            return Result;
        }

        private static int Update_Rows(KeyValuePair<SqlDataAdapter, DataTable> Pair, DataViewRowState State, List<DataRow> Changed)
        {
            // A row inserted in this call reads as modified afterwards (its key came back): not again.
            DataRow[] Rows = Pair.Value.Select(null, null, State).Except(Changed).ToArray();
            if (Rows.Length == 0)
            {
                return 0;
            }
            Changed.AddRange(Rows);
            return Pair.Key.Update(Rows);
        }
    }
}
