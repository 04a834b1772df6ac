namespace SysaTec.Asset_DatasetTableAdapters {
    public partial class SystemsTableAdapter : global::System.ComponentModel.Component {
        private global::System.Data.SqlClient.SqlDataAdapter _adapter;
        private global::System.Data.SqlClient.SqlConnection _connection;

        // The columns as Insert and Update take them; all but Memo are compared on update.
        private static readonly string[] Write_Columns = { "SystemName", "Purchases_ID", "Costcenters_ID", "Manufacturers_ID", "OperatingSystems_ID",
            "First_ScanTime", "Last_ScanTime", "RebootRequestTime", "ChassisType", "Location", "Serial", "Model", "IEVersion", "Version",
            "Memory", "MemoryMax", "MemoryBanks", "MemoryBanks_Used", "MemoryBanks_Free", "OSArchitecture", "Memo", "OperatingSystem",
            "OSVersion", "OSReleaseID", "ServicePack", "CostCenter", "Manufacturer", "PurchDate", "WU_All_Missing", "WU_All_Missing_MS",
            "WU_All_Missing_WSUS", "WU_Critical_Missing", "WU_Critical_Missing_MS", "WU_Critical_Missing_WSUS", "WU_Security_Missing",
            "WU_Security_Missing_MS", "WU_Security_Missing_WSUS", "Blacklist", "AD_Description", "OS_Description", "DomainRole",
            "ProductKey", "ProductKeyOEM" };

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public SystemsTableAdapter() {
            this.ClearBeforeFill = true;
        }

        public bool ClearBeforeFill { get; set; }

        internal global::System.Data.SqlClient.SqlConnection Connection {
            get { return this._connection ?? (this._connection = Table_Commands.New_Connection()); }
        }

        internal global::System.Data.SqlClient.SqlDataAdapter Adapter {
            get {
                if ((this._adapter == null)) {
                    this._adapter = new global::System.Data.SqlClient.SqlDataAdapter();
                    Table_Commands.Build(this._adapter, this.Connection, new Asset_Dataset.SystemsDataTable(), "Systems_ID", Write_Columns,
                        global::System.Linq.Enumerable.ToArray(global::System.Linq.Enumerable.Where(Write_Columns, c => c != "Memo")));
                }
                return this._adapter;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(Asset_Dataset.SystemsDataTable dataTable) {
            return Table_Commands.Fill(this.Adapter, this.Connection, dataTable, this.ClearBeforeFill, Table_Commands.Select(dataTable, "[Systems]"));
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public virtual int Update(Asset_Dataset.SystemsDataTable dataTable) {
            return this.Adapter.Update(dataTable);
        }

        private static int Execute(global::System.Data.SqlClient.SqlCommand command) {
            global::System.Data.ConnectionState previousConnectionState = command.Connection.State;
            if (((command.Connection.State & global::System.Data.ConnectionState.Open) != global::System.Data.ConnectionState.Open)) {
                command.Connection.Open();
            }
            try {
                return command.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    command.Connection.Close();
                }
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(string SystemName, int? Purchases_ID, int? Costcenters_ID, int? Manufacturers_ID, int? OperatingSystems_ID, global::System.DateTime? First_ScanTime, global::System.DateTime? Last_ScanTime, global::System.DateTime? RebootRequestTime, string ChassisType, string Location, string Serial, string Model, string IEVersion, string Version, int? Memory, int? MemoryMax, int? MemoryBanks, int? MemoryBanks_Used, int? MemoryBanks_Free, string OSArchitecture, string Memo, string OperatingSystem, string OSVersion, string OSReleaseID, string ServicePack, string CostCenter, string Manufacturer, global::System.DateTime? PurchDate, int? WU_All_Missing, int? WU_All_Missing_MS, int? WU_All_Missing_WSUS, int? WU_Critical_Missing, int? WU_Critical_Missing_MS, int? WU_Critical_Missing_WSUS, int? WU_Security_Missing, int? WU_Security_Missing_MS, int? WU_Security_Missing_WSUS, bool Blacklist, string AD_Description, string OS_Description, string DomainRole, string ProductKey, string ProductKeyOEM) {
            if ((SystemName == null)) {
                this.Adapter.InsertCommand.Parameters[0].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[0].Value = ((object)(SystemName));
            }
            if ((Purchases_ID.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[1].Value = ((object)(Purchases_ID.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[1].Value = global::System.DBNull.Value;
            }
            if ((Costcenters_ID.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[2].Value = ((object)(Costcenters_ID.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[2].Value = global::System.DBNull.Value;
            }
            if ((Manufacturers_ID.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[3].Value = ((object)(Manufacturers_ID.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[3].Value = global::System.DBNull.Value;
            }
            if ((OperatingSystems_ID.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[4].Value = ((object)(OperatingSystems_ID.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[4].Value = global::System.DBNull.Value;
            }
            if ((First_ScanTime.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[5].Value = ((object)(First_ScanTime.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[5].Value = global::System.DBNull.Value;
            }
            if ((Last_ScanTime.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[6].Value = ((object)(Last_ScanTime.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[6].Value = global::System.DBNull.Value;
            }
            if ((RebootRequestTime.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[7].Value = ((object)(RebootRequestTime.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[7].Value = global::System.DBNull.Value;
            }
            if ((ChassisType == null)) {
                this.Adapter.InsertCommand.Parameters[8].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[8].Value = ((object)(ChassisType));
            }
            if ((Location == null)) {
                this.Adapter.InsertCommand.Parameters[9].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[9].Value = ((object)(Location));
            }
            if ((Serial == null)) {
                this.Adapter.InsertCommand.Parameters[10].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[10].Value = ((object)(Serial));
            }
            if ((Model == null)) {
                this.Adapter.InsertCommand.Parameters[11].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[11].Value = ((object)(Model));
            }
            if ((IEVersion == null)) {
                this.Adapter.InsertCommand.Parameters[12].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[12].Value = ((object)(IEVersion));
            }
            if ((Version == null)) {
                this.Adapter.InsertCommand.Parameters[13].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[13].Value = ((object)(Version));
            }
            if ((Memory.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[14].Value = ((object)(Memory.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[14].Value = global::System.DBNull.Value;
            }
            if ((MemoryMax.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[15].Value = ((object)(MemoryMax.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[15].Value = global::System.DBNull.Value;
            }
            if ((MemoryBanks.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[16].Value = ((object)(MemoryBanks.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[16].Value = global::System.DBNull.Value;
            }
            if ((MemoryBanks_Used.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[17].Value = ((object)(MemoryBanks_Used.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[17].Value = global::System.DBNull.Value;
            }
            if ((MemoryBanks_Free.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[18].Value = ((object)(MemoryBanks_Free.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[18].Value = global::System.DBNull.Value;
            }
            if ((OSArchitecture == null)) {
                this.Adapter.InsertCommand.Parameters[19].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[19].Value = ((object)(OSArchitecture));
            }
            if ((Memo == null)) {
                this.Adapter.InsertCommand.Parameters[20].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[20].Value = ((object)(Memo));
            }
            if ((OperatingSystem == null)) {
                this.Adapter.InsertCommand.Parameters[21].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[21].Value = ((object)(OperatingSystem));
            }
            if ((OSVersion == null)) {
                this.Adapter.InsertCommand.Parameters[22].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[22].Value = ((object)(OSVersion));
            }
            if ((OSReleaseID == null)) {
                this.Adapter.InsertCommand.Parameters[23].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[23].Value = ((object)(OSReleaseID));
            }
            if ((ServicePack == null)) {
                this.Adapter.InsertCommand.Parameters[24].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[24].Value = ((object)(ServicePack));
            }
            if ((CostCenter == null)) {
                this.Adapter.InsertCommand.Parameters[25].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[25].Value = ((object)(CostCenter));
            }
            if ((Manufacturer == null)) {
                this.Adapter.InsertCommand.Parameters[26].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[26].Value = ((object)(Manufacturer));
            }
            if ((PurchDate.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[27].Value = ((object)(PurchDate.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[27].Value = global::System.DBNull.Value;
            }
            if ((WU_All_Missing.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[28].Value = ((object)(WU_All_Missing.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[28].Value = global::System.DBNull.Value;
            }
            if ((WU_All_Missing_MS.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[29].Value = ((object)(WU_All_Missing_MS.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[29].Value = global::System.DBNull.Value;
            }
            if ((WU_All_Missing_WSUS.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[30].Value = ((object)(WU_All_Missing_WSUS.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[30].Value = global::System.DBNull.Value;
            }
            if ((WU_Critical_Missing.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[31].Value = ((object)(WU_Critical_Missing.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[31].Value = global::System.DBNull.Value;
            }
            if ((WU_Critical_Missing_MS.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[32].Value = ((object)(WU_Critical_Missing_MS.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[32].Value = global::System.DBNull.Value;
            }
            if ((WU_Critical_Missing_WSUS.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[33].Value = ((object)(WU_Critical_Missing_WSUS.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[33].Value = global::System.DBNull.Value;
            }
            if ((WU_Security_Missing.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[34].Value = ((object)(WU_Security_Missing.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[34].Value = global::System.DBNull.Value;
            }
            if ((WU_Security_Missing_MS.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[35].Value = ((object)(WU_Security_Missing_MS.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[35].Value = global::System.DBNull.Value;
            }
            if ((WU_Security_Missing_WSUS.HasValue == true)) {
                this.Adapter.InsertCommand.Parameters[36].Value = ((object)(WU_Security_Missing_WSUS.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[36].Value = global::System.DBNull.Value;
            }
            this.Adapter.InsertCommand.Parameters[37].Value = ((object)(Blacklist));
            if ((AD_Description == null)) {
                this.Adapter.InsertCommand.Parameters[38].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[38].Value = ((object)(AD_Description));
            }
            if ((OS_Description == null)) {
                this.Adapter.InsertCommand.Parameters[39].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[39].Value = ((object)(OS_Description));
            }
            if ((DomainRole == null)) {
                this.Adapter.InsertCommand.Parameters[40].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[40].Value = ((object)(DomainRole));
            }
            if ((ProductKey == null)) {
                this.Adapter.InsertCommand.Parameters[41].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[41].Value = ((object)(ProductKey));
            }
            if ((ProductKeyOEM == null)) {
                this.Adapter.InsertCommand.Parameters[42].Value = ((object)(global::System.DBNull.Value));
            }
            else {
                this.Adapter.InsertCommand.Parameters[42].Value = ((object)(ProductKeyOEM));
            }
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.InsertCommand.Connection.State;
            if (((this.Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}
