Imports System.Collections.Specialized

Partial Public Module Module1

    ''' <summary>
    ''' The two statements of DB_SQL_HW_PhysicalDisks for any HW_ table: the manufacturer (a name
    ''' already stored fails on Unique_Manufacturer and is not logged), then the row, inserted
    ''' through a SELECT on Manufacturers. Values follow Columns in order.
    ''' </summary>
    Private Function DB_SQL_HW(ByVal Table As String, ByVal Manufacturer As String, ByVal Columns As String, ByVal ParamArray Values() As String) As StringCollection
        ' The caller runs the two statements in order, because the second one only finds a
        ' manufacturer row once the first has added it or it was already there.
        Dim SQL As New StringCollection
        Dim Select_Values As String = ""
        ' Each value becomes a quoted, escaped item with a leading comma. Values "A","B" give
        ' ",'A','B'", which follows Manufacturers.Manufacturers_ID in the SELECT list. The count
        ' and order must match Columns one for one, and a mismatch only shows when the server runs
        ' the INSERT.
        For Each Value As String In Values
            Select_Values = Select_Values & ",'" & SQL_Escape(Value) & "'"
        Next
        ' The name is escaped the same way here as in the WHERE below, so the SELECT matches
        ' exactly the row this statement stores.
        SQL.Add("INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & SQL_Escape(Manufacturer) & "')")
        ' Table and Columns are joined in without escaping, so they must be fixed text like that
        ' of the wrappers below. The SELECT yields one inserted row per Manufacturers row whose
        ' name matches. If none matches, nothing is inserted and no error is raised. Systems_ID
        ' comes from the shared System_Rec, so it must already hold this system's ID.
        SQL.Add("INSERT INTO " & Table & " (Systems_ID,Manufacturers_ID," & Columns & ") " _
            & " SELECT '" & System_Rec.Systems_ID.ToString & "',Manufacturers.Manufacturers_ID" & Select_Values _
            & " FROM Manufacturers where (Manufacturer_Name ='" & SQL_Escape(Manufacturer) & "')")
        ' Nothing has been executed yet; the collection only carries the text.
        Return SQL
    End Function

    ''' <summary>
    ''' Each wrapper names the table, its column list and the record fields in the same order;
    ''' changing one list means changing the other.
    ''' </summary>
    Public Function DB_SQL_BaseBoards(ByVal Rec As BaseBoards_Type) As StringCollection
        Return DB_SQL_HW("HW_BaseBoards", Rec.Manufacturer, "Description,Product,Version,SerialNumber",
                         Rec.Description, Rec.Product, Rec.Version, Rec.SerialNumber)
    End Function

    ''' <summary>
    ''' The table name here is HW_Keyboards, spelled differently from the function name.
    ''' </summary>
    Public Function DB_SQL_KeyBoards(ByVal Rec As KeyBoards_Type) As StringCollection
        Return DB_SQL_HW("HW_Keyboards", Rec.Manufacturer, "Description,Layout,NumberOfFunctionKeys",
                         Rec.Description, Rec.Layout, Rec.NumberOfFunctionKeys)
    End Function

    Public Function DB_SQL_OnboardDevices(ByVal Rec As OnboardDevices_Type) As StringCollection
        Return DB_SQL_HW("HW_OnboardDevices", Rec.Manufacturer, "Description,PartNumber,DeviceType,SKUNumber",
                         Rec.Description, Rec.PartNumber, Rec.DeviceType, Rec.SKUNumber)
    End Function

    Public Function DB_SQL_ParallelPorts(ByVal Rec As ParallelPorts_Type) As StringCollection
        Return DB_SQL_HW("HW_ParallelPorts", Rec.Manufacturer, "Description,DeviceID", Rec.Description, Rec.DeviceID)
    End Function

    ''' <summary>
    ''' There are 26 columns and 26 values, paired by position; a field added in one list but not
    ''' the other shifts every later value into the wrong column.
    ''' </summary>
    Public Function DB_SQL_Processors(ByVal Rec As Processor_Type) As StringCollection
        Return DB_SQL_HW("HW_Processors", Rec.Manufacturer,
            "Name,Description,DeviceID,ProcessorID,Version,Revision,AddressWidth,Architecture,NumberOfCores," _
            & "NumberOfLogicalProcessors,Availability,ErrorCode,Status,CurrentClockSpeed,MaximumClockSpeed," _
            & "ExternalClockSpeed,DataWidth,Family,L2CacheSize,L2CacheSpeed,L3CacheSize,L3CacheSpeed,Level," _
            & "ProcessorType,Role,SocketDesignation",
            Rec.Name, Rec.Description, Rec.DeviceID, Rec.ProcessorID, Rec.Version, Rec.Revision, Rec.AddressWidth,
            Rec.Architecture, Rec.NumberOfCores, Rec.NumberOfLogicalProcessors, Rec.Availability, Rec.ErrorCode,
            Rec.Status, Rec.CurrentClockSpeed, Rec.MaximumClockSpeed, Rec.ExternalClockSpeed, Rec.DataWidth,
            Rec.Family, Rec.L2CacheSize, Rec.L2CacheSpeed, Rec.L3CacheSize, Rec.L3CacheSpeed, Rec.Level,
            Rec.ProcessorType, Rec.Role, Rec.SocketDesignation)
    End Function

    ''' <summary>
    ''' Three columns after the two fixed ID columns, in the same order as the three values.
    ''' </summary>
    Public Function DB_SQL_SerialPorts(ByVal Rec As SerialPorts_Type) As StringCollection
        Return DB_SQL_HW("HW_SerialPorts", Rec.Manufacturer, "Description,DeviceID,ProviderType",
                         Rec.Description, Rec.DeviceID, Rec.ProviderType)
    End Function

    Public Function DB_SQL_SoundCards(ByVal Rec As SoundCards_Type) As StringCollection
        Return DB_SQL_HW("HW_SoundCards", Rec.Manufacturer, "Description,ProductName", Rec.Description, Rec.ProductName)
    End Function

    Public Function DB_SQL_VideoAdapters(ByVal Rec As VideoAdapters_Type) As StringCollection
        Return DB_SQL_HW("HW_VideoAdapters", Rec.Manufacturer,
            "Description,AdapterCompatibility,AdapterRAM,AdapterDAC_Type,DriverVersion,DriverDate,DriverFiles,VideoMode,VideoProcessor",
            Rec.Description, Rec.AdapterCompatibility, Rec.AdapterRAM, Rec.AdapterDAC_Type, Rec.DriverVersion,
            Rec.DriverDate, Rec.DriverFiles, Rec.VideoMode, Rec.VideoProcessor)
    End Function

    ''' <summary>
    ''' The function is singular but the table is HW_Batteries.
    ''' </summary>
    Public Function DB_SQL_Battery(ByVal Rec As Batteries_Type) As StringCollection
        Return DB_SQL_HW("HW_Batteries", Rec.Manufacturer, "Description,DeviceID,Chemistry,Voltage",
                         Rec.Description, Rec.DeviceID, Rec.Chemistry, Rec.Voltage)
    End Function

    Public Function DB_SQL_BIOS(ByVal Rec As BIOS_Type) As StringCollection
        Return DB_SQL_HW("HW_BIOS", Rec.Manufacturer, "Description,Serial,Version", Rec.Description, Rec.Serial, Rec.Version)
    End Function

    ''' <summary>
    ''' There are 29 columns and 29 values; IP, DHCP, DNS and WINS fields sit in the same order in
    ''' both lists.
    ''' </summary>
    Public Function DB_SQL_NetworkAdapters(ByVal Rec As NetworkAdapters_Type) As StringCollection
        Return DB_SQL_HW("HW_NetworkAdapters", Rec.Manufacturer,
            "IP_Enabled,Description,MAC,IPv4_Address,IPv6_Address,IPv4_Subnet,IPv6_Subnet,IP_Default_Gateway," _
            & "IP_Gateway_Cost_Metric,DHCP_Enabled,DHCP_Server,DHCP_LeaseObtained,DHCP_LeaseExpired,Netbios_Options," _
            & "DNS_Domain,DNS_Hostname,DNS_Primary,DNS_Secondary,DNS_Tertiary,DNS_DomainSuffixSearchOrder," _
            & "DNS_Enabled_For_WINS,DNS_Enabled_Domain_Registration,DNS_Enabled_Full_Registration,WINS_Enable_LMHosts," _
            & "WINS_Primary,WINS_Secondary,Database_Path,IP_Filter_Security_Enabled,Tcp_Window_Size",
            Rec.IP_Enabled, Rec.Description, Rec.MAC, Rec.IPv4_Address, Rec.IPv6_Address, Rec.IPv4_Subnet,
            Rec.IPv6_Subnet, Rec.IP_Default_Gateway, Rec.IP_Gateway_Cost_Metric, Rec.DHCP_Enabled, Rec.DHCP_Server,
            Rec.DHCP_LeaseObtained, Rec.DHCP_LeaseExpired, Rec.Netbios_Options, Rec.DNS_Domain, Rec.DNS_Hostname,
            Rec.DNS_Primary, Rec.DNS_Secondary, Rec.DNS_Tertiary, Rec.DNS_DomainSuffixSearchOrder,
            Rec.DNS_Enabled_For_WINS, Rec.DNS_Enabled_Domain_Registration, Rec.DNS_Enabled_Full_Registration,
            Rec.WINS_Enable_LMHosts, Rec.WINS_Primary, Rec.WINS_Secondary, Rec.Database_Path,
            Rec.IP_Filter_Security_Enabled, Rec.Tcp_Window_Size)
    End Function

    ''' <summary>
    ''' The enclosure's own SerialNumber column is separate from the system's serial in the Systems
    ''' table.
    ''' </summary>
    Public Function DB_SQL_Enclosures(ByVal Rec As Enclosure_Type) As StringCollection
        Return DB_SQL_HW("HW_Enclosures", Rec.Manufacturer, "Description,ChassisType,LockPresent,SerialNumber,ServicePhilosophy",
                         Rec.Description, Rec.ChassisType, Rec.LockPresent, Rec.SerialNumber, Rec.ServicePhilosophy)
    End Function

    ''' <summary>
    ''' Features have no manufacturer: one plain INSERT for this system.
    ''' </summary>
    Public Function DB_SQL_Features(ByVal Name As String, ByVal DisplayName As String, ByVal InstallState As String, ByVal Status As String) As StringCollection
        ' Without a manufacturer there is no lookup row, so a single statement suffices and runs
        ' on its own.
        Dim SQL As New StringCollection
        ' Every text value is passed through SQL_Escape and quoted, and Systems_ID is quoted as
        ' text like in DB_SQL_HW.
        SQL.Add("INSERT INTO Systems_Features (Systems_ID,Name,DisplayName,InstallState,Status) VALUES ('" _
            & System_Rec.Systems_ID.ToString & "','" & SQL_Escape(Name) & "','" & SQL_Escape(DisplayName) _
            & "','" & SQL_Escape(InstallState) & "','" & SQL_Escape(Status) & "')")
        ' The collection always holds exactly one statement.
        Return SQL
    End Function

End Module
