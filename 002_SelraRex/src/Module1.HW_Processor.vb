' Collects processor details from WMI's Win32_Processor class and turns each processor into three
' outputs: an HTML table appended to the shared Str buffer, SQL lines appended to Sql_Str, and a
' Processor_Type entry in System_Rec.Processor_Rec_Array. ShowProcessorInfo first resets the array
' and queues a DELETE for the current Systems_ID. It then loops over the query results, and
' finally writes Str to Processor.Html, with DisplayOutputHeader and DisplayOutput bracketing the
' run. Numeric WMI codes are turned into text through local lookup arrays indexed directly by the
' code. Option Strict Off lets the untyped WMI property values act as array indexes and as
' operands of integer division.
Option Strict Off
Option Explicit On

Imports System.Management

Imports Microsoft.Win32

Partial Public Module Module1

    ''' <summary>
    ''' System_Rec.Systems_ID is read for the DELETE below, so it needs to identify the current
    ''' system before this runs.
    ''' </summary>
    Function ShowProcessorInfo()
        ' Shrinking to one empty slot gives the append logic at the end of the loop its starting
        ' state. Slot 0 holds a record whose Description is Nothing, which marks the array as
        ' empty. This runs before error trapping starts, so a failure here is not silently
        ' skipped.
        ReDim System_Rec.Processor_Rec_Array(0)
        ' From here on every runtime error is ignored and execution resumes at the next statement.
        ' A null WMI property (its ToString throws) or a code outside a lookup array's bounds
        ' therefore leaves that record field at its default or drops that one HTML row, instead of
        ' aborting the whole report.
        On Error Resume Next

        ' Each lookup table uses the WMI code itself as the index, and unassigned slots stay
        ' Nothing. For example, an Architecture of 9 reads slot 9 and yields "x64", while 4 lands
        ' on a gap, so the ToString call in the record assignment fails and the field keeps its
        ' default.
        Dim ArchitectureArray() As String = New String(30) {}
        ArchitectureArray(0) = "x86"
        ArchitectureArray(1) = "MIPS"
        ArchitectureArray(2) = "Alpha"
        ArchitectureArray(3) = "PowerPC"
        ArchitectureArray(6) = "Intel Itanium Processor Family (IPF)"
        ArchitectureArray(9) = "x64"

        ' Availability codes start at 1, so slot 0 is left empty.
        Dim AvailabilityArray() As String = New String(20) {}
        AvailabilityArray(1) = "Other"
        AvailabilityArray(2) = "Unknown"
        AvailabilityArray(3) = "Running or Full Power"
        AvailabilityArray(4) = "Warning"
        AvailabilityArray(5) = "In Test"
        AvailabilityArray(6) = "Not Applicable"
        AvailabilityArray(7) = "Power Off"
        AvailabilityArray(8) = "Off Line"
        AvailabilityArray(9) = "Off Duty"
        AvailabilityArray(10) = "Degraded"
        AvailabilityArray(11) = "Not Installed"
        AvailabilityArray(12) = "Install Error"
        AvailabilityArray(13) = "Power Save - Unknown - The device is known to be in a power save state, but its exact status is unknown."
        AvailabilityArray(14) = "Power Save - Low Power Mode - The device is in a power save state, but is still functioning, and may exhibit decreased performance."
        AvailabilityArray(15) = "Power Save - Standby - The device is not functioning, but can be brought to full power quickly."
        AvailabilityArray(16) = "Power Cycle"
        AvailabilityArray(17) = "Power Save - Warning - The device is in a warning state, though also in a power save state."

        ' Every slot from 0 through 31 is filled, so any ConfigManagerErrorCode in that range maps
        ' to text; codes 25 and 26 share the same message.
        Dim ConfigManagerErrorCodeArray() As String = New String(31) {}
        ConfigManagerErrorCodeArray(0) = "Device is working properly."
        ConfigManagerErrorCodeArray(1) = "Device is not configured correctly."
        ConfigManagerErrorCodeArray(2) = "Windows cannot load the driver for this device."
        ConfigManagerErrorCodeArray(3) = "Driver for this device might be corrupted or the system may be low on memory or other resources."
        ConfigManagerErrorCodeArray(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        ConfigManagerErrorCodeArray(5) = "Driver for the device requires a resource that Windows cannot manage."
        ConfigManagerErrorCodeArray(6) = "Boot configuration for the device conflicts with other devices."
        ConfigManagerErrorCodeArray(7) = "Cannot filter."
        ConfigManagerErrorCodeArray(8) = "Driver loader for the device is missing."
        ConfigManagerErrorCodeArray(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        ConfigManagerErrorCodeArray(10) = "Device cannot start."
        ConfigManagerErrorCodeArray(11) = "Device failed."
        ConfigManagerErrorCodeArray(12) = "Device cannot find enough free resources to use."
        ConfigManagerErrorCodeArray(13) = "Windows cannot verify the device's resources."
        ConfigManagerErrorCodeArray(14) = "Device cannot work properly until the computer is restarted."
        ConfigManagerErrorCodeArray(15) = "Device is not working properly due to a possible re-enumeration problem."
        ConfigManagerErrorCodeArray(16) = "Windows cannot identify all of the resources that the device uses."
        ConfigManagerErrorCodeArray(17) = "Device is requesting an unknown resource type."
        ConfigManagerErrorCodeArray(18) = "Device drivers must be reinstalled."
        ConfigManagerErrorCodeArray(19) = "Failure using the VxD loader."
        ConfigManagerErrorCodeArray(20) = "Registry might be corrupted."
        ConfigManagerErrorCodeArray(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        ConfigManagerErrorCodeArray(22) = "Device is disabled."
        ConfigManagerErrorCodeArray(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        ConfigManagerErrorCodeArray(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        ConfigManagerErrorCodeArray(25) = "Windows is still setting up the device."
        ConfigManagerErrorCodeArray(26) = "Windows is still setting up the device."
        ConfigManagerErrorCodeArray(27) = "Device does not have valid log configuration."
        ConfigManagerErrorCodeArray(28) = "Device drivers are not installed."
        ConfigManagerErrorCodeArray(29) = "Device is disabled. The device firmware did not provide the required resources."
        ConfigManagerErrorCodeArray(30) = "Device is using an IRQ resource that another device is using."
        ConfigManagerErrorCodeArray(31) = "Device is not working properly. Windows cannot load the required device drivers."

        ' Slots 0 to 7 are filled; 8 to 10 stay Nothing.
        Dim CpuStatusArray() As String = New String(10) {}
        CpuStatusArray(0) = "Unknown"
        CpuStatusArray(1) = "CPU Enabled"
        CpuStatusArray(2) = "CPU Disabled by User via BIOS Setup"
        CpuStatusArray(3) = "CPU Disabled by BIOS (POST Error)"
        CpuStatusArray(4) = "CPU Is Idle"
        CpuStatusArray(5) = "Reserved"
        CpuStatusArray(6) = "Reserved"
        CpuStatusArray(7) = "Other"

        ' Sized to 511 entries so family codes up to 510 can be used directly as indexes; the
        ' highest filled slot is 500, and a larger code raises an out-of-range error that is
        ' swallowed.
        Dim FamilyArray() As String = New String(510) {}
        FamilyArray(1) = "Other"
        FamilyArray(2) = "Unknown"
        FamilyArray(3) = "8086"
        FamilyArray(4) = "80286"
        FamilyArray(5) = "Intel386™ Processor"
        FamilyArray(6) = "Intel486™ Processor"
        FamilyArray(7) = "8087"
        FamilyArray(8) = "80287"
        FamilyArray(9) = "80387"
        FamilyArray(10) = "80487"
        FamilyArray(11) = "Pentium Brand"
        FamilyArray(12) = "Pentium Pro"
        FamilyArray(13) = "Pentium II"
        FamilyArray(14) = "Pentium Processor with MMX™ Technology"
        FamilyArray(15) = "Celeron™"
        FamilyArray(16) = "Pentium II Xeon™"
        FamilyArray(17) = "Pentium III"
        FamilyArray(18) = "M1 Family"
        FamilyArray(19) = "M2 Family"
        FamilyArray(24) = "AMD Duron™ Processor Family"
        FamilyArray(25) = "K5 Family"
        FamilyArray(26) = "K6 Family"
        FamilyArray(27) = "K6-2"
        FamilyArray(28) = "K6-3"
        FamilyArray(29) = "AMD Athlon™ Processor Family"
        FamilyArray(30) = "AMD2900 Family"
        FamilyArray(31) = "K6-2+"
        FamilyArray(32) = "Power PC Family"
        FamilyArray(33) = "Power PC 601"
        FamilyArray(34) = "Power PC 603"
        FamilyArray(35) = "Power PC 603+"
        FamilyArray(36) = "Power PC 604"
        FamilyArray(37) = "Power PC 620"
        FamilyArray(38) = "Power PC X704"
        FamilyArray(39) = "Power PC 750"
        FamilyArray(48) = "Alpha Family"
        FamilyArray(49) = "Alpha 21064"
        FamilyArray(50) = "Alpha 21066"
        FamilyArray(51) = "Alpha 21164"
        FamilyArray(52) = "Alpha 21164PC"
        FamilyArray(53) = "Alpha 21164a"
        FamilyArray(54) = "Alpha 21264"
        FamilyArray(55) = "Alpha 21364"
        FamilyArray(64) = "MIPS Family"
        FamilyArray(65) = "MIPS R4000"
        FamilyArray(66) = "MIPS R4200"
        FamilyArray(67) = "MIPS R4400"
        FamilyArray(68) = "MIPS R4600"
        FamilyArray(69) = "MIPS R10000"
        FamilyArray(80) = "SPARC Family"
        FamilyArray(81) = "SuperSPARC"
        FamilyArray(82) = "microSPARC II"
        FamilyArray(83) = "microSPARC IIep"
        FamilyArray(84) = "UltraSPARC"
        FamilyArray(85) = "UltraSPARC II"
        FamilyArray(86) = "UltraSPARC IIi"
        FamilyArray(87) = "UltraSPARC III"
        FamilyArray(88) = "UltraSPARC IIIi"
        FamilyArray(96) = "68040"
        FamilyArray(97) = "68xxx Family"
        FamilyArray(98) = "68000"
        FamilyArray(99) = "68010"
        FamilyArray(100) = "68020"
        FamilyArray(101) = "68030"
        FamilyArray(112) = "Hobbit Family"
        FamilyArray(120) = "Crusoe™ TM5000 Family"
        FamilyArray(121) = "Crusoe™ TM3000 Family"
        FamilyArray(122) = "Efficeon™ TM8000 Family"
        FamilyArray(128) = "Weitek"
        FamilyArray(130) = "Itanium™ Processor"
        FamilyArray(131) = "AMD Athlon™ 64 Processor Famiily"
        FamilyArray(132) = "AMD Opteron™ Processor Family"
        FamilyArray(144) = "PA-RISC Family"
        FamilyArray(145) = "PA-RISC 8500"
        FamilyArray(146) = "PA-RISC 8000"
        FamilyArray(147) = "PA-RISC 7300LC"
        FamilyArray(148) = "PA-RISC 7200"
        FamilyArray(149) = "PA-RISC 7100LC"
        FamilyArray(150) = "PA-RISC 7100"
        FamilyArray(160) = "V30 Family"
        FamilyArray(176) = "Pentium III Xeon™ Processor"
        FamilyArray(177) = "Pentium III Processor with Intel SpeedStep™ Technology"
        FamilyArray(178) = "Pentium 4"
        FamilyArray(179) = "Intel Xeon™"
        FamilyArray(180) = "AS400 Family"
        FamilyArray(181) = "Intel Xeon™ Processor MP"
        FamilyArray(182) = "AMD Athlon™ XP Family"
        FamilyArray(183) = "AMD Athlon™ MP Family"
        FamilyArray(184) = "Intel Itanium 2"
        FamilyArray(185) = "Intel Pentium M Processor"
        FamilyArray(190) = "K7"
        FamilyArray(200) = "IBM390 Family"
        FamilyArray(201) = "G4"
        FamilyArray(202) = "G5"
        FamilyArray(203) = "G6"
        FamilyArray(204) = "z/Architecture Base"
        FamilyArray(250) = "i860"
        FamilyArray(251) = "i960"
        FamilyArray(260) = "SH-3"
        FamilyArray(261) = "SH-4"
        FamilyArray(280) = "ARM"
        FamilyArray(281) = "StrongARM"
        FamilyArray(300) = "6x86"
        FamilyArray(301) = "MediaGX"
        FamilyArray(302) = "MII"
        FamilyArray(320) = "WinChip"
        FamilyArray(350) = "DSP"
        FamilyArray(500) = "Video Processor"

        Dim ProcessorTypeArray() As String = New String(10) {}
        ProcessorTypeArray(1) = "Other"
        ProcessorTypeArray(2) = "Unknown"
        ProcessorTypeArray(3) = "Central Processor"
        ProcessorTypeArray(4) = "Math Processor"
        ProcessorTypeArray(5) = "DSP Processor"
        ProcessorTypeArray(6) = "Video Processor"

        Dim StatusInfoArray() As String = New String(5) {}
        StatusInfoArray(1) = "Other"
        StatusInfoArray(2) = "Unknown"
        StatusInfoArray(3) = "Enabled"
        StatusInfoArray(4) = "Disabled"
        StatusInfoArray(5) = "Not Applicable"

        Dim UpgradeMethodArray() As String = New String(20) {}
        UpgradeMethodArray(1) = "Other"
        UpgradeMethodArray(2) = "Unknown"
        UpgradeMethodArray(3) = "Daughter Board"
        UpgradeMethodArray(4) = "ZIF Socket"
        UpgradeMethodArray(5) = "Replacement or Piggy Back"
        UpgradeMethodArray(6) = "None"
        UpgradeMethodArray(7) = "LIF Socket"
        UpgradeMethodArray(8) = "Slot 1"
        UpgradeMethodArray(9) = "Slot 2"
        UpgradeMethodArray(10) = "370 Pin Socket"
        UpgradeMethodArray(11) = "Slot A"
        UpgradeMethodArray(12) = "Slot M"
        UpgradeMethodArray(13) = "Socket 423"
        UpgradeMethodArray(14) = "Socket A (Socket 462)"
        UpgradeMethodArray(15) = "Socket 478"
        UpgradeMethodArray(16) = "Socket 754"
        UpgradeMethodArray(17) = "Socket 940"
        UpgradeMethodArray(18) = "Socket 939"

        ' Only slots 1, 2 and 4 are filled, so a reported VoltageCaps value such as 3 or 6 lands
        ' on an empty slot and produces Nothing.
        Dim VoltageCapsArray() As String = New String(5) {}
        VoltageCapsArray(1) = "5 volts"
        VoltageCapsArray(2) = "3.3 volts"
        VoltageCapsArray(4) = "2.9 volts"

        Dim file_Name As String
        ' The report always goes to Processor.Html inside the directory Outfile_HWDir returns.
        file_Name = Outfile_HWDir() & "\Processor.Html"
        DisplayOutputHeader(file_Name, "Processor")
        ' Str is declared outside this function and accumulates the HTML body. Clearing it keeps
        ' content left by an earlier report out of this file.
        Str = ""
        ' Set inside the loop, so it stays False only when the query returns no processors.
        Dim flgExists As Boolean = False

        ' Queued before the loop so it precedes every SQL line added per processor, and re-running
        ' the collection for the same Systems_ID replaces its rows. It is queued even when no
        ' processor is found.
        Sql_Str.Add("DELETE FROM [HW_Processors] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")
        Dim tmp_Processor_Rec As Processor_Type
        ' The WMI query returns one object per processor; Item(name) yields each property as an
        ' Object that may be null.
        Dim searcher As New ManagementObjectSearcher("Select * from Win32_Processor")
        Dim results As ManagementObjectCollection = searcher.Get
        For Each Item As ManagementBaseObject In results
            flgExists = True
            ' A fresh record on each pass keeps a field that fails to read from carrying over the
            ' previous processor's value.
            tmp_Processor_Rec = New Processor_Type
            tmp_Processor_Rec.Name = Item("Name").ToString
            ' Preset to an empty string so that, even if the next line fails on a null
            ' Description, the field is not Nothing. The growth check after the loop relies on
            ' this to see slot 0 as occupied.
            tmp_Processor_Rec.Description = ""
            tmp_Processor_Rec.Description = Item("Description").ToString
            tmp_Processor_Rec.Manufacturer = Item("Manufacturer").ToString
            tmp_Processor_Rec.DeviceID = Item("DeviceID").ToString
            tmp_Processor_Rec.ProcessorID = Item("ProcessorId").ToString
            tmp_Processor_Rec.Version = Item("Version").ToString
            tmp_Processor_Rec.Revision = Item("Revision").ToString
            tmp_Processor_Rec.AddressWidth = Item("AddressWidth").ToString
            tmp_Processor_Rec.Architecture = ArchitectureArray(Item("Architecture")).ToString
            tmp_Processor_Rec.NumberOfCores = Item("NumberOfCores").ToString
            tmp_Processor_Rec.NumberOfLogicalProcessors = Item("NumberOfLogicalProcessors").ToString
            tmp_Processor_Rec.Availability = AvailabilityArray(Item("Availability")).ToString
            tmp_Processor_Rec.ErrorCode = ConfigManagerErrorCodeArray(Item("ConfigManagerErrorCode")).ToString
            tmp_Processor_Rec.Status = CpuStatusArray(Item("CpuStatus")).ToString
            tmp_Processor_Rec.CurrentClockSpeed = Item("CurrentClockSpeed").ToString
            tmp_Processor_Rec.DataWidth = Item("DataWidth").ToString
            tmp_Processor_Rec.ExternalClockSpeed = Item("ExternalClockSpeed").ToString
            tmp_Processor_Rec.Family = FamilyArray(Item("Family")).ToString
            ' Integer division with \ truncates to a whole number: 1536 becomes 1 and 512 becomes
            ' 0.
            tmp_Processor_Rec.L2CacheSize = (Item("L2CacheSize") \ 1024).ToString
            tmp_Processor_Rec.L2CacheSpeed = Item("L2CacheSpeed").ToString
            tmp_Processor_Rec.L3CacheSize = (Item("L3CacheSize") \ 1024).ToString
            tmp_Processor_Rec.L3CacheSpeed = Item("L3CacheSpeed").ToString
            tmp_Processor_Rec.Level = Item("Level").ToString
            tmp_Processor_Rec.MaximumClockSpeed = Item("MaxClockSpeed").ToString
            tmp_Processor_Rec.ProcessorType = ProcessorTypeArray(Item("ProcessorType")).ToString
            tmp_Processor_Rec.Role = Item("Role").ToString
            tmp_Processor_Rec.SocketDesignation = Item("SocketDesignation").ToString
            tmp_Processor_Rec.Status = Item("Status").ToString
            ' Each processor gets its own table, opened here and closed by GetTableFooter, all
            ' appended to the same Str.
            Str &= GetTableHeader()
            ' When Name and Description are equal, only one row is written, so the same text is
            ' not shown twice.
            If Item("Name").ToString = Item("Description").ToString Then
                Str &= GetRow("Name", Item("Name").ToString)
            Else
                Str &= GetRow("Name", Item("Name").ToString)
                Str &= GetRow("Description", Item("Description").ToString)
            End If
            Str &= GetRow("Manufacturer", Item("Manufacturer").ToString)
            Str &= GetRow("Device ID", Item("DeviceID").ToString)
            Str &= GetRow("Processor Id", Item("ProcessorId").ToString)
            ' UniqueId, like PNPDeviceID, StatusInfo, Stepping, UpgradeMethod and VoltageCaps
            ' further down, goes only into the HTML and is not copied into tmp_Processor_Rec.
            Str &= GetRow("Unique Id", Item("UniqueId").ToString)
            Str &= GetRow("Version", Item("Version").ToString)
            Str &= GetRow("Revision", Item("Revision").ToString)
            Str &= GetRow("Address Width", Item("AddressWidth").ToString)
            ' The looked-up text is passed without ToString. An empty slot therefore hands Nothing
            ' to GetRow instead of raising an error, while the same gap makes the record field
            ' above keep its default.
            Str &= GetRow("Architecture", ArchitectureArray(Item("Architecture")))
            Str &= GetRow("Number Of Cores", Item("NumberOfCores").ToString)
            Str &= GetRow("Number Of Logical Processors", Item("NumberOfLogicalProcessors").ToString)
            Str &= GetRow("Availability", AvailabilityArray(Item("Availability")))
            Str &= GetRow("Config Manager Error Code", ConfigManagerErrorCodeArray(Item("ConfigManagerErrorCode")))
            Str &= GetRow("CPU Status", CpuStatusArray(Item("CpuStatus")))
            Str &= GetRow("Current Clock Speed", Item("CurrentClockSpeed").ToString)
            Str &= GetRow("Maximum Clock Speed", Item("MaxClockSpeed").ToString)
            Str &= GetRow("Data Width", Item("DataWidth").ToString)
            Str &= GetRow("Ext Clock", Item("ExternalClockSpeed").ToString)
            Str &= GetRow("Family", FamilyArray(Item("Family")))
            ' Uses the same truncating division by 1024 as the record field, so the HTML and the
            ' stored value agree.
            Str &= GetRow("L2 Cache Size (Mbytes)", (Item("L2CacheSize") \ 1024).ToString)
            Str &= GetRow("L2 Cache Speed", Item("L2CacheSpeed").ToString)
            Str &= GetRow("L3 Cache Size (Mbytes)", (Item("L3CacheSize") \ 1024).ToString)
            Str &= GetRow("L3 Cache Speed", Item("L3CacheSpeed").ToString)
            Str &= GetRow("Level", Item("Level").ToString)

            Str &= GetRow("PNP Device ID", Item("PNPDeviceID").ToString)
            Str &= GetRow("Processor Type", ProcessorTypeArray(Item("ProcessorType")))
            Str &= GetRow("Role", Item("Role").ToString)
            Str &= GetRow("Socket Designation", Item("SocketDesignation").ToString)
            Str &= GetRow("Status", Item("Status").ToString)
            Str &= GetRow("Status Information", StatusInfoArray(Item("StatusInfo")))
            Str &= GetRow("Stepping", Item("Stepping").ToString)
            Str &= GetRow("Upgrade Method", UpgradeMethodArray(Item("UpgradeMethod")))
            Str &= GetRow("Voltage Caps", VoltageCapsArray(Item("VoltageCaps")))
            Str &= GetTableFooter()
            ' The SQL lines are built from the finished record, so a field that failed to read
            ' goes into them at its default. They land in Sql_Str after the DELETE queued earlier.
            For Each Sql_Line As String In DB_SQL_Processors(tmp_Processor_Rec)
                Sql_Str.Add(Sql_Line)
            Next

            ' Slot 0 having a non-Nothing Description means it is already taken, so the array
            ' grows by one. With one processor the array stays at length 1. With a second, ReDim
            ' Preserve to upper bound 1 makes length 2, and the record goes to index 1.
            If Not IsNothing(System_Rec.Processor_Rec_Array(0).Description) Then
                ReDim Preserve System_Rec.Processor_Rec_Array(System_Rec.Processor_Rec_Array.Length)
            End If
            ' The new record always goes into the last slot: index 0 for the first processor, then
            ' each newly added slot.
            System_Rec.Processor_Rec_Array(System_Rec.Processor_Rec_Array.Length - 1) = tmp_Processor_Rec
        Next
        ' The collection and searcher are released only after the loop has finished reading every
        ' object.
        results.Dispose()
        searcher.Dispose()
        ' With no processors, Str is still empty and is replaced by a fallback line. Chr(42) is an
        ' asterisk and Chr(32) a space, giving ten spaces followed by "* * * No Data Available * *
        ' *" and a newline.
        If flgExists = False Then
            Str = "          " & Chr(42) & Chr(32) & Chr(42) & " " & Chr(42) & " No Data Available " & Chr(42) & Chr(32) & Chr(42) & Chr(32) & Chr(42) & vbNewLine
        End If
        ' The file is written whether or not processors were found, so Processor.Html always has a
        ' body after the header.
        DisplayOutput(file_Name, Str, True)

    End Function

End Module
