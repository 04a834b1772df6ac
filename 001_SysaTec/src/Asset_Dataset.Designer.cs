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
