using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Xml.Schema;

namespace SysaTec
{
    public partial class Asset_Dataset
    {
        public partial class SystemsDataTable : TypedTableBase<SystemsRow>
        {
            private DataColumn columnSystems_ID;
            private DataColumn columnMemo;
            private DataColumn columnOperatingSystem;
            private DataColumn columnSystemName;
            private DataColumn columnPurchases_ID;
            private DataColumn columnCostcenters_ID;
            private DataColumn columnManufacturers_ID;
            private DataColumn columnOperatingSystems_ID;
            private DataColumn columnFirst_ScanTime;
            private DataColumn columnLast_ScanTime;
            private DataColumn columnRebootRequestTime;
            private DataColumn columnChassisType;
            private DataColumn columnLocation;
            private DataColumn columnSerial;
            private DataColumn columnModel;
            private DataColumn columnIEVersion;
            private DataColumn columnVersion;
            private DataColumn columnMemory;
            private DataColumn columnMemoryMax;
            private DataColumn columnMemoryBanks;
            private DataColumn columnMemoryBanks_Used;
            private DataColumn columnMemoryBanks_Free;
            private DataColumn columnOSArchitecture;
            private DataColumn columnOSVersion;
            private DataColumn columnOSReleaseID;
            private DataColumn columnServicePack;
            private DataColumn columnCostCenter;
            private DataColumn columnManufacturer;
            private DataColumn columnPurchDate;
            private DataColumn columnWU_All_Missing;
            private DataColumn columnWU_All_Missing_MS;
            private DataColumn columnWU_All_Missing_WSUS;
            private DataColumn columnWU_Critical_Missing;
            private DataColumn columnWU_Critical_Missing_MS;
            private DataColumn columnWU_Critical_Missing_WSUS;
            private DataColumn columnWU_Security_Missing;
            private DataColumn columnWU_Security_Missing_MS;
            private DataColumn columnWU_Security_Missing_WSUS;
            private DataColumn columnBlacklist;
            private DataColumn columnAD_Description;
            private DataColumn columnOS_Description;
            private DataColumn columnDomainRole;
            private DataColumn columnProductKey;
            private DataColumn columnProductKeyOEM;
            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public SystemsDataTable()
            {
                this.TableName = "Systems";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public event SystemsRowChangeEventHandler SystemsRowChanging;

            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public event SystemsRowChangeEventHandler SystemsRowChanged;

            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public event SystemsRowChangeEventHandler SystemsRowDeleting;

            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public event SystemsRowChangeEventHandler SystemsRowDeleted;

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void AddSystemsRow(SystemsRow row)
            {
                this.Rows.Add(row);
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public SystemsRow AddSystemsRow(string Memo, string OperatingSystem, string SystemName, PurchasesRow parentPurchasesRowByPurchases_Systems_FK1, CostCentersRow parentCostCentersRowBySystems_FK00, ManufacturersRow parentManufacturersRowBySystems_FK01, int OperatingSystems_ID, DateTime First_ScanTime, DateTime Last_ScanTime, DateTime RebootRequestTime, string ChassisType, string Location, string Serial, string Model, string IEVersion, string Version, int Memory, int MemoryMax, int MemoryBanks, int MemoryBanks_Used, int MemoryBanks_Free, string OSArchitecture, string OSVersion, string OSReleaseID, string ServicePack, string CostCenter, string Manufacturer, DateTime PurchDate, int WU_All_Missing, int WU_All_Missing_MS, int WU_All_Missing_WSUS, int WU_Critical_Missing, int WU_Critical_Missing_MS, int WU_Critical_Missing_WSUS, int WU_Security_Missing, int WU_Security_Missing_MS, int WU_Security_Missing_WSUS, bool Blacklist, string AD_Description, string OS_Description, string DomainRole, string ProductKey, string ProductKeyOEM)
            {
                SystemsRow rowSystemsRow = (SystemsRow)this.NewRow();
                object[] columnValuesArray = new object[] {
                    null, Memo, OperatingSystem, SystemName, null, null, null, OperatingSystems_ID,
                    First_ScanTime, Last_ScanTime, RebootRequestTime, ChassisType, Location, Serial, Model,
                    IEVersion, Version, Memory, MemoryMax, MemoryBanks, MemoryBanks_Used, MemoryBanks_Free,
                    OSArchitecture, OSVersion, OSReleaseID, ServicePack, CostCenter, Manufacturer, PurchDate,
                    WU_All_Missing, WU_All_Missing_MS, WU_All_Missing_WSUS,
                    WU_Critical_Missing, WU_Critical_Missing_MS, WU_Critical_Missing_WSUS,
                    WU_Security_Missing, WU_Security_Missing_MS, WU_Security_Missing_WSUS,
                    Blacklist, AD_Description, OS_Description, DomainRole, ProductKey, ProductKeyOEM};
                if (parentPurchasesRowByPurchases_Systems_FK1 != null)
                {
                    columnValuesArray[4] = parentPurchasesRowByPurchases_Systems_FK1[0];
                }
                if (parentCostCentersRowBySystems_FK00 != null)
                {
                    columnValuesArray[5] = parentCostCentersRowBySystems_FK00[0];
                }
                if (parentManufacturersRowBySystems_FK01 != null)
                {
                    columnValuesArray[6] = parentManufacturersRowBySystems_FK01[18];
                }
                rowSystemsRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowSystemsRow);
                return rowSystemsRow;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public SystemsRow FindBySystems_ID(int Systems_ID)
            {
                return (SystemsRow)this.Rows.Find(new object[] { Systems_ID });
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public override DataTable Clone()
            {
                SystemsDataTable cln = (SystemsDataTable)base.Clone();
                cln.InitVars();
                return cln;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override DataTable CreateInstance()
            {
                return new SystemsDataTable();
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            internal void InitVars()
            {
                columnSystems_ID = this.Columns["Systems_ID"];
                columnMemo = this.Columns["Memo"];
                columnOperatingSystem = this.Columns["OperatingSystem"];
                columnSystemName = this.Columns["SystemName"];
                columnPurchases_ID = this.Columns["Purchases_ID"];
                columnCostcenters_ID = this.Columns["Costcenters_ID"];
                columnManufacturers_ID = this.Columns["Manufacturers_ID"];
                columnOperatingSystems_ID = this.Columns["OperatingSystems_ID"];
                columnFirst_ScanTime = this.Columns["First_ScanTime"];
                columnLast_ScanTime = this.Columns["Last_ScanTime"];
                columnRebootRequestTime = this.Columns["RebootRequestTime"];
                columnChassisType = this.Columns["ChassisType"];
                columnLocation = this.Columns["Location"];
                columnSerial = this.Columns["Serial"];
                columnModel = this.Columns["Model"];
                columnIEVersion = this.Columns["IEVersion"];
                columnVersion = this.Columns["Version"];
                columnMemory = this.Columns["Memory"];
                columnMemoryMax = this.Columns["MemoryMax"];
                columnMemoryBanks = this.Columns["MemoryBanks"];
                columnMemoryBanks_Used = this.Columns["MemoryBanks_Used"];
                columnMemoryBanks_Free = this.Columns["MemoryBanks_Free"];
                columnOSArchitecture = this.Columns["OSArchitecture"];
                columnOSVersion = this.Columns["OSVersion"];
                columnOSReleaseID = this.Columns["OSReleaseID"];
                columnServicePack = this.Columns["ServicePack"];
                columnCostCenter = this.Columns["CostCenter"];
                columnManufacturer = this.Columns["Manufacturer"];
                columnPurchDate = this.Columns["PurchDate"];
                columnWU_All_Missing = this.Columns["WU_All_Missing"];
                columnWU_All_Missing_MS = this.Columns["WU_All_Missing_MS"];
                columnWU_All_Missing_WSUS = this.Columns["WU_All_Missing_WSUS"];
                columnWU_Critical_Missing = this.Columns["WU_Critical_Missing"];
                columnWU_Critical_Missing_MS = this.Columns["WU_Critical_Missing_MS"];
                columnWU_Critical_Missing_WSUS = this.Columns["WU_Critical_Missing_WSUS"];
                columnWU_Security_Missing = this.Columns["WU_Security_Missing"];
                columnWU_Security_Missing_MS = this.Columns["WU_Security_Missing_MS"];
                columnWU_Security_Missing_WSUS = this.Columns["WU_Security_Missing_WSUS"];
                columnBlacklist = this.Columns["Blacklist"];
                columnAD_Description = this.Columns["AD_Description"];
                columnOS_Description = this.Columns["OS_Description"];
                columnDomainRole = this.Columns["DomainRole"];
                columnProductKey = this.Columns["ProductKey"];
                columnProductKeyOEM = this.Columns["ProductKeyOEM"];
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            private void InitClass()
            {
                columnSystems_ID = new DataColumn("Systems_ID", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnSystems_ID);
                columnMemo = new DataColumn("Memo", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnMemo);
                columnOperatingSystem = new DataColumn("OperatingSystem", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnOperatingSystem);
                columnSystemName = new DataColumn("SystemName", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnSystemName);
                columnPurchases_ID = new DataColumn("Purchases_ID", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnPurchases_ID);
                columnCostcenters_ID = new DataColumn("Costcenters_ID", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnCostcenters_ID);
                columnManufacturers_ID = new DataColumn("Manufacturers_ID", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnManufacturers_ID);
                columnOperatingSystems_ID = new DataColumn("OperatingSystems_ID", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnOperatingSystems_ID);
                columnFirst_ScanTime = new DataColumn("First_ScanTime", typeof(DateTime), null, MappingType.Element);
                this.Columns.Add(columnFirst_ScanTime);
                columnLast_ScanTime = new DataColumn("Last_ScanTime", typeof(DateTime), null, MappingType.Element);
                this.Columns.Add(columnLast_ScanTime);
                columnRebootRequestTime = new DataColumn("RebootRequestTime", typeof(DateTime), null, MappingType.Element);
                this.Columns.Add(columnRebootRequestTime);
                columnChassisType = new DataColumn("ChassisType", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnChassisType);
                columnLocation = new DataColumn("Location", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnLocation);
                columnSerial = new DataColumn("Serial", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnSerial);
                columnModel = new DataColumn("Model", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnModel);
                columnIEVersion = new DataColumn("IEVersion", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnIEVersion);
                columnVersion = new DataColumn("Version", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnVersion);
                columnMemory = new DataColumn("Memory", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnMemory);
                columnMemoryMax = new DataColumn("MemoryMax", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnMemoryMax);
                columnMemoryBanks = new DataColumn("MemoryBanks", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnMemoryBanks);
                columnMemoryBanks_Used = new DataColumn("MemoryBanks_Used", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnMemoryBanks_Used);
                columnMemoryBanks_Free = new DataColumn("MemoryBanks_Free", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnMemoryBanks_Free);
                columnOSArchitecture = new DataColumn("OSArchitecture", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnOSArchitecture);
                columnOSVersion = new DataColumn("OSVersion", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnOSVersion);
                columnOSReleaseID = new DataColumn("OSReleaseID", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnOSReleaseID);
                columnServicePack = new DataColumn("ServicePack", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnServicePack);
                columnCostCenter = new DataColumn("CostCenter", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnCostCenter);
                columnManufacturer = new DataColumn("Manufacturer", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnManufacturer);
                columnPurchDate = new DataColumn("PurchDate", typeof(DateTime), null, MappingType.Element);
                this.Columns.Add(columnPurchDate);
                columnWU_All_Missing = new DataColumn("WU_All_Missing", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_All_Missing);
                columnWU_All_Missing_MS = new DataColumn("WU_All_Missing_MS", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_All_Missing_MS);
                columnWU_All_Missing_WSUS = new DataColumn("WU_All_Missing_WSUS", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_All_Missing_WSUS);
                columnWU_Critical_Missing = new DataColumn("WU_Critical_Missing", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_Critical_Missing);
                columnWU_Critical_Missing_MS = new DataColumn("WU_Critical_Missing_MS", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_Critical_Missing_MS);
                columnWU_Critical_Missing_WSUS = new DataColumn("WU_Critical_Missing_WSUS", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_Critical_Missing_WSUS);
                columnWU_Security_Missing = new DataColumn("WU_Security_Missing", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_Security_Missing);
                columnWU_Security_Missing_MS = new DataColumn("WU_Security_Missing_MS", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_Security_Missing_MS);
                columnWU_Security_Missing_WSUS = new DataColumn("WU_Security_Missing_WSUS", typeof(int), null, MappingType.Element);
                this.Columns.Add(columnWU_Security_Missing_WSUS);
                columnBlacklist = new DataColumn("Blacklist", typeof(bool), null, MappingType.Element);
                this.Columns.Add(columnBlacklist);
                columnAD_Description = new DataColumn("AD_Description", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnAD_Description);
                columnOS_Description = new DataColumn("OS_Description", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnOS_Description);
                columnDomainRole = new DataColumn("DomainRole", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnDomainRole);
                columnProductKey = new DataColumn("ProductKey", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnProductKey);
                columnProductKeyOEM = new DataColumn("ProductKeyOEM", typeof(string), null, MappingType.Element);
                this.Columns.Add(columnProductKeyOEM);
                this.Constraints.Add(new UniqueConstraint("Constraint1", new DataColumn[] { columnSystems_ID }, true));
                columnSystems_ID.AutoIncrement = true;
                columnSystems_ID.AutoIncrementSeed = -1;
                columnSystems_ID.AutoIncrementStep = -1;
                columnSystems_ID.AllowDBNull = false;
                columnSystems_ID.ReadOnly = true;
                columnSystems_ID.Unique = true;
                columnMemo.MaxLength = 1073741823;
                columnOperatingSystem.MaxLength = 255;
                columnSystemName.MaxLength = 255;
                columnChassisType.MaxLength = 255;
                columnLocation.MaxLength = 255;
                columnSerial.MaxLength = 255;
                columnModel.MaxLength = 255;
                columnIEVersion.MaxLength = 255;
                columnVersion.MaxLength = 255;
                columnOSArchitecture.MaxLength = 50;
                columnOSVersion.MaxLength = 50;
                columnOSReleaseID.MaxLength = 50;
                columnServicePack.MaxLength = 255;
                columnCostCenter.MaxLength = 255;
                columnManufacturer.MaxLength = 255;
                columnBlacklist.AllowDBNull = false;
                columnAD_Description.MaxLength = 255;
                columnOS_Description.MaxLength = 255;
                columnDomainRole.MaxLength = 255;
                columnProductKey.MaxLength = 255;
                columnProductKeyOEM.MaxLength = 255;
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public SystemsRow NewSystemsRow()
            {
                return (SystemsRow)this.NewRow();
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override DataRow NewRowFromBuilder(DataRowBuilder builder)
            {
                return new SystemsRow(builder);
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override Type GetRowType()
            {
                return typeof(SystemsRow);
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override void OnRowChanged(DataRowChangeEventArgs e)
            {
                base.OnRowChanged(e);
                SystemsRowChangeEventHandler handler = SystemsRowChanged;
                if (handler != null)
                {
                    handler(this, new SystemsRowChangeEvent((SystemsRow)e.Row, e.Action));
                }
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override void OnRowChanging(DataRowChangeEventArgs e)
            {
                base.OnRowChanging(e);
                SystemsRowChangeEventHandler handler = SystemsRowChanging;
                if (handler != null)
                {
                    handler(this, new SystemsRowChangeEvent((SystemsRow)e.Row, e.Action));
                }
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override void OnRowDeleted(DataRowChangeEventArgs e)
            {
                base.OnRowDeleted(e);
                SystemsRowChangeEventHandler handler = SystemsRowDeleted;
                if (handler != null)
                {
                    handler(this, new SystemsRowChangeEvent((SystemsRow)e.Row, e.Action));
                }
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            protected override void OnRowDeleting(DataRowChangeEventArgs e)
            {
                base.OnRowDeleting(e);
                SystemsRowChangeEventHandler handler = SystemsRowDeleting;
                if (handler != null)
                {
                    handler(this, new SystemsRowChangeEvent((SystemsRow)e.Row, e.Action));
                }
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public void RemoveSystemsRow(SystemsRow row)
            {
                this.Rows.Remove(row);
            }

            [System.Diagnostics.DebuggerNonUserCode]
            [System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")]
            public static XmlSchemaComplexType GetTypedTableSchema(XmlSchemaSet xs)
            {
                XmlSchemaComplexType type = new XmlSchemaComplexType();
                XmlSchemaSequence sequence = new XmlSchemaSequence();
                Asset_Dataset ds = new Asset_Dataset();

                XmlSchemaAny any1 = new XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = 0m;
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);

                XmlSchemaAny any2 = new XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = 1m;
                any2.ProcessContents = XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);

                XmlSchemaAttribute attribute1 = new XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);

                XmlSchemaAttribute attribute2 = new XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "SystemsDataTable";
                type.Attributes.Add(attribute2);

                type.Particle = sequence;
                XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace))
                {
                    MemoryStream s1 = new MemoryStream();
                    MemoryStream s2 = new MemoryStream();
                    try
                    {
                        dsSchema.Write(s1);
                        IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator();
                        while (schemas.MoveNext())
                        {
                            XmlSchema schema = (XmlSchema)schemas.Current;
                            s2.SetLength(0);
                            schema.Write(s2);
                            if (s1.Length == s2.Length)
                            {
                                s1.Position = 0;
                                s2.Position = 0;
                                while (s1.Position != s1.Length && s1.ReadByte() == s2.ReadByte())
                                {
                                }
                                if (s1.Position == s1.Length)
                                {
                                    return type;
                                }
                            }
                        }
                    }
                    finally
                    {
                        s1.Close();
                        s2.Close();
                    }
                }
                xs.Add(dsSchema);
                return type;
            }
        }
    }
}
