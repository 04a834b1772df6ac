' Enumerates every Win32_VideoController and Win32_Battery instance through WMI and turns each one
' into three outputs: a record appended to an array in System_Rec, SQL statements appended to
' Sql_Str, and an HTML table added to the shared Str buffer and written to a report file in the
' hardware output directory. Both functions run the same sequence: reset the record array, open
' the report with DisplayOutputHeader, queue a DELETE of this system's old rows, process each WMI
' object, then write Str with DisplayOutput. Option Strict Off lets the numeric WMI values, which
' arrive as Object, index the lookup arrays and take part in arithmetic directly.
Option Strict Off
Option Explicit On

Imports System.Management
Imports System.Security.Principal
Imports System.DirectoryServices
Imports WUApiLib
Imports System.ServiceProcess
Imports Ionic.Zip
Partial Module Module1

    ''' <summary>
    ''' Declares no return type and has no Return, so it yields Nothing; its work is done through
    ''' System_Rec, Sql_Str, Str and the report file.
    ''' </summary>
    Public Function ShowVideoAdaptersInfo()
        ' Shrinks the array to one empty slot, so each run rebuilds the list and the append test
        ' at the end of the loop sees an empty first slot.
        ReDim System_Rec.VideoAdapters_Rec_Array(0)

        ' A statement that throws is skipped and execution continues. Examples are ToString on a
        ' property that WMI returns as null, or a lookup index past an array's upper bound. The
        ' affected Rec field then keeps its reset value, or that report row is left out.
        On Error Resume Next

        ' The report file sits in the folder returned by Outfile_HWDir and is rewritten on each
        ' call.
        Dim OutputFileName As String = Outfile_HWDir() & "\VideoController.Html"

        ' Indexed directly by the ConfigManagerErrorCode value. Only indexes 0 to 31 are filled,
        ' and any unfilled index yields Nothing.
        Dim ConfigMgrErrorCode(40) As String
        ConfigMgrErrorCode(0) = "Device is working properly."
        ConfigMgrErrorCode(1) = "Device is not configured correctly."
        ConfigMgrErrorCode(2) = "Windows cannot load the driver for this device."
        ConfigMgrErrorCode(3) = "Driver for this device might be corrupted, or the system may be low on memory or other resources."
        ConfigMgrErrorCode(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        ConfigMgrErrorCode(5) = "Driver for the device requires a resource that Windows cannot manage."
        ConfigMgrErrorCode(6) = "Boot configuration for the device conflicts with other devices."
        ConfigMgrErrorCode(7) = "Cannot filter."
        ConfigMgrErrorCode(8) = "Driver loader for the device is missing."
        ConfigMgrErrorCode(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        ConfigMgrErrorCode(10) = "Device cannot start."
        ConfigMgrErrorCode(11) = "Device failed."
        ConfigMgrErrorCode(12) = "Device cannot find enough free resources to use."
        ConfigMgrErrorCode(13) = "Windows cannot verify the device's resources."
        ConfigMgrErrorCode(14) = "Device cannot work properly until the computer is restarted."
        ConfigMgrErrorCode(15) = "Device is not working properly due to a possible re-enumeration problem."
        ConfigMgrErrorCode(16) = "Windows cannot identify all of the resources that the device uses."
        ConfigMgrErrorCode(17) = "Device is requesting an unknown resource type."
        ConfigMgrErrorCode(18) = "Device drivers must be reinstalled."
        ConfigMgrErrorCode(19) = "Failure using the VxD loader."
        ConfigMgrErrorCode(20) = "Registry might be corrupted."
        ConfigMgrErrorCode(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        ConfigMgrErrorCode(22) = "Device is disabled."
        ConfigMgrErrorCode(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        ConfigMgrErrorCode(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        ConfigMgrErrorCode(25) = "Windows is still setting up the device."
        ConfigMgrErrorCode(26) = "Windows is still setting up the device."
        ConfigMgrErrorCode(27) = "Device does not have valid log configuration."
        ConfigMgrErrorCode(28) = "Device drivers are not installed."
        ConfigMgrErrorCode(29) = "Device is disabled. The device firmware did not provide the required resources."
        ConfigMgrErrorCode(30) = "Device is using an IRQ resource that another device is using."
        ConfigMgrErrorCode(31) = "Device is not working properly. Windows cannot load the required device drivers."

        ' These lookup tables map a numeric WMI code to its text by using the code as the index.
        ' Slot 0 is left empty in each table, so the codes start at 1.
        Dim CurrentScanMode(4) As String
        CurrentScanMode(1) = "Other"
        CurrentScanMode(2) = "Unknown"
        CurrentScanMode(3) = "Interlaced"
        CurrentScanMode(4) = "Noninterlaced"

        Dim DitherType(7) As String
        DitherType(1) = "No dithering"
        DitherType(2) = "Dithering with a coarse brush"
        DitherType(3) = "Dithering with a fine brush"
        DitherType(4) = "Line art dithering"
        DitherType(5) = "Device does gray scaling"

        Dim ICM_Intent(3) As String
        ICM_Intent(1) = "Saturation"
        ICM_Intent(2) = "Contrast"
        ICM_Intent(3) = "Exact Color"

        Dim ICM_Method(5) As String
        ICM_Method(1) = "Disabled"
        ICM_Method(2) = "Windows"
        ICM_Method(3) = "Device Driver"
        ICM_Method(4) = "Destination Device"

        ' Only codes 1 to 12 and 160 are filled, and the array is sized so that code 160 fits.
        Dim VideoArchitecture(170) As String    'No values often returned,
        VideoArchitecture(1) = "Other"
        VideoArchitecture(2) = "Unknown"
        VideoArchitecture(3) = "CGA"
        VideoArchitecture(4) = "EGA"
        VideoArchitecture(5) = "VGA"
        VideoArchitecture(6) = "SVGA"
        VideoArchitecture(7) = "MDA"
        VideoArchitecture(8) = "HGC"
        VideoArchitecture(9) = "MCGA"
        VideoArchitecture(10) = "8514A"
        VideoArchitecture(11) = "XGA"
        VideoArchitecture(12) = "Linear Frame Buffer"
        VideoArchitecture(160) = "PC-98"

        Dim VideoMemoryType(20) As String    'No values often returned,
        VideoMemoryType(1) = "Other"
        VideoMemoryType(2) = "Unknown"
        VideoMemoryType(3) = "VRAM"
        VideoMemoryType(4) = "DRAM"
        VideoMemoryType(5) = "SRAM"
        VideoMemoryType(6) = "WRAM"
        VideoMemoryType(7) = "EDO RAM"
        VideoMemoryType(8) = "Burst Synchronous DRAM"
        VideoMemoryType(9) = "Pipelined Burst SRAM"
        VideoMemoryType(10) = "CDRAM"
        VideoMemoryType(11) = "3DRAM"
        VideoMemoryType(12) = "SDRAM"
        VideoMemoryType(13) = "SGRAM"

        ' The header is written before any rows, and DisplayOutput later writes the accumulated
        ' rows to the same file name.
        DisplayOutputHeader(OutputFileName, "Video Controller")

        ' Str is a buffer shared at module level. It is cleared here so that rows from earlier
        ' sections do not carry into this report.
        Str = ""
        ' Becomes True only if the loop runs at least once, which decides whether the placeholder
        ' text replaces the report body.
        Dim FirstPass As Boolean = False

        'Remove old data from table
        Sql_Str.Add("DELETE FROM [HW_VideoAdapters] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        ' One Rec is reused for every adapter and is cleared field by field at the top of each
        ' iteration.
        Dim Rec As VideoAdapters_Type

        ' Uses the default WMI namespace, root\cimv2.
        Dim Wmit As New ManagementObjectSearcher("Select * from Win32_VideoController") 'Root\\CimV2
        Dim WmitCol As ManagementObjectCollection = Wmit.Get()
        For Each WmitObj In WmitCol
            FirstPass = True
            ' Clearing each field matters under Resume Next: if a read below fails, the field
            ' stays "" instead of keeping the previous adapter's value.
            Rec.Manufacturer = ""
            Rec.Description = ""
            Rec.AdapterCompatibility = ""
            Rec.AdapterRAM = ""
            Rec.AdapterDAC_Type = ""
            Rec.DriverVersion = ""
            Rec.DriverDate = ""
            Rec.DriverFiles = ""
            Rec.VideoMode = ""
            Rec.VideoProcessor = ""

            Rec.Description = WmitObj("Description").ToString
            ' A blank Description falls back to Name, so the stored record has a label whenever
            ' Name can be read.
            If Rec.Description.Trim = "" Then Rec.Description = WmitObj("Name").ToString()

            Rec.Manufacturer = WmitObj("Manufacturer").ToString
            Rec.AdapterCompatibility = WmitObj("AdapterCompatibility").ToString
            ' The byte count is divided by 1024 twice to give whole megabytes. For example,
            ' 536870912 / 1024 = 524288, and 524288 \ 1024 = 512.
            Rec.AdapterRAM = ((WmitObj("AdapterRAM") / 1024) \ 1024).ToString  'convert to megabytes, diagnostic tool reporst in bytes for some reason
            Rec.AdapterDAC_Type = WmitObj("AdapterDACType").ToString
            Rec.DriverVersion = WmitObj("DriverVersion").ToString()
            ' The WMI date string is converted by WMIDateStringToDate before it is stored. The
            ' HTML row uses the same conversion.
            Rec.DriverDate = WMIDateStringToDate(WmitObj("DriverDate").ToString)
            Rec.DriverFiles = WmitObj("InstalledDisplayDrivers").ToString
            Rec.VideoMode = WmitObj("VideoMode").ToString
            Rec.VideoProcessor = WmitObj("VideoProcessor").ToString

            'Write data to database
            For Each U In DB_SQL_VideoAdapters(Rec)
                ' Each statement built by DB_SQL_VideoAdapters is appended after the DELETE queued
                ' before the loop. The list therefore holds the removal of old rows followed by
                ' this run's statements.
                Sql_Str.Add(U)
            Next

            'Write data to Console
            Str = Str & GetTableHeader()

            ' Name is always shown; Description gets its own row only when it differs from Name.
            ' Both branches add the Name row.
            If WmitObj("Name").ToString = WmitObj("Description").ToString Then
                Str = Str & GetRow("Name", WmitObj("Name").ToString)
            Else
                Str = Str & GetRow("Name", WmitObj("Name").ToString)
                Str = Str & GetRow("Description", WmitObj("Description").ToString)
            End If

            Str = Str & GetRow("Device ID", WmitObj("DeviceID").ToString)

            ' Array properties are checked for Nothing before enumeration, and each element
            ' becomes its own row.
            If Not IsNothing(WmitObj("AcceleratorCapabilities")) Then
                For Each Obj In WmitObj("AcceleratorCapabilities")
                    Str = Str & GetRow("Accelerator Capability", Obj)
                Next
            End If

            Str = Str & GetRow("Adapter Compatibility", WmitObj("AdapterCompatibility").ToString)
            Str = Str & GetRow("Adapter DAC Type", WmitObj("AdapterDACType").ToString)
            ' The HTML shows AdapterRAM in raw bytes, while the stored record holds the megabyte
            ' value computed above.
            Str = Str & GetRow("Adapter RAM", WmitObj("AdapterRAM").ToString)
            Str = Str & GetRow("Availability", WmitObj("Availability").ToString)
            '      Status & Data dosnt seem to be returned by Win2k

            If Not IsNothing(WmitObj("CapabilityDescriptions")) Then
                For Each Obj In WmitObj("CapabilityDescriptions")
                    Str = Str & GetRow("Capability", Obj)
                Next
            End If

            Str = Str & GetRow("Color Table Entries", WmitObj("ColorTableEntries").ToString)
            ' The code indexes the message table. For example, a code of 22 shows "Device is
            ' disabled."
            Str = Str & GetRow("ConfigManagerErrorCode", ConfigMgrErrorCode(WmitObj("ConfigManagerErrorCode")))
            Str = Str & GetRow("Current Bits Per Pixel", WmitObj("CurrentBitsPerPixel").ToString)
            Str = Str & GetRow("Current Horizontal Resolution", WmitObj("CurrentHorizontalResolution").ToString)
            Str = Str & GetRow("Current Number Of Colors", WmitObj("CurrentNumberOfColors").ToString)
            Str = Str & GetRow("Current Number Of Columns", WmitObj("CurrentNumberOfColumns").ToString)
            Str = Str & GetRow("Current Number Of Rows", WmitObj("CurrentNumberOfRows").ToString)
            Str = Str & GetRow("Current Refresh Rate", WmitObj("CurrentRefreshRate").ToString)
            ' The scan mode, dither type, ICM and video architecture/memory rows all use the same
            ' index lookup as the error code row.
            Str = Str & GetRow("Current Scan Mode", CurrentScanMode(WmitObj("CurrentScanMode")))
            Str = Str & GetRow("Current Vertical Resolution", WmitObj("CurrentVerticalResolution").ToString)
            Str = Str & GetRow("Device Specific Pens", WmitObj("DeviceSpecificPens").ToString)
            Str = Str & GetRow("Dither Type", DitherType(WmitObj("DitherType")))
            Str = Str & GetRow("Driver Date", WMIDateStringToDate(WmitObj("DriverDate").ToString))
            Str = Str & GetRow("Driver Version", WmitObj("DriverVersion").ToString)
            '      ErrorDescription Not Present on Win2k?
            Str = Str & GetRow("ICM Intent - Color-Matching Method", ICM_Intent(WmitObj("ICMIntent")))
            Str = Str & GetRow("ICM Method - Method of handling ICM", ICM_Method(WmitObj("ICMMethod")))
            Str = Str & GetRow("INF Filename", WmitObj("InfFilename").ToString)
            Str = Str & GetRow("INF Section", WmitObj("InfSection").ToString)
            Str = Str & GetRow("Installed Display Driver", WmitObj("InstalledDisplayDrivers").ToString)
            '      LastErrorCode Not Present on Win2k?
            Str = Str & GetRow("Maximum Memory Supported", WmitObj("MaxMemorySupported").ToString)
            Str = Str & GetRow("Maximum Number Controlled", WmitObj("MaxNumberControlled").ToString)
            Str = Str & GetRow("Maximum Refresh Rate", WmitObj("MaxRefreshRate").ToString)
            Str = Str & GetRow("Minimum Refresh Rate", WmitObj("MinRefreshRate").ToString)
            Str = Str & GetRow("Monochrome", WmitObj("Monochrome").ToString)
            Str = Str & GetRow("Number of Color Planes", WmitObj("NumberOfColorPlanes").ToString)
            Str = Str & GetRow("Number of Video Pages", WmitObj("NumberOfVideoPages").ToString)
            Str = Str & GetRow("PNP Device ID", WmitObj("PNPDeviceID").ToString)
            '      PowerManagementCapabilities and PowerManagementSupported are not returned by Win2k
            Str = Str & GetRow("Reserved System Palette Entries", WmitObj("ReservedSystemPaletteEntries").ToString)
            Str = Str & GetRow("Specification Version", WmitObj("SpecificationVersion").ToString)
            '      Status Not reported on win2k?
            Str = Str & GetRow("System Palette Entries", WmitObj("SystemPaletteEntries").ToString)
            '      TimeOfLastReset Not Present on Win2k?
            Str = Str & GetRow("Video Architecture", VideoArchitecture(WmitObj("VideoArchitecture")))
            Str = Str & GetRow("Video Memory Type", VideoMemoryType(WmitObj("VideoMemoryType")))
            Str = Str & GetRow("Video Mode", WmitObj("VideoMode").ToString)
            Str = Str & GetRow("Video Mode Description", WmitObj("VideoModeDescription").ToString)
            Str = Str & GetRow("Video Processor", WmitObj("VideoProcessor").ToString)

            Str = Str & GetTableFooter()
            ' Appends Rec. When slot 0 is still empty, as on the first adapter, Rec goes into
            ' index 0. Otherwise the array grows by one before the write. With one filled slot,
            ' for example, ReDim Preserve to upper bound 1 gives length 2, and Rec goes into index
            ' 1.
            If Not IsNothing(System_Rec.VideoAdapters_Rec_Array(0).Description) Then ReDim Preserve System_Rec.VideoAdapters_Rec_Array(System_Rec.VideoAdapters_Rec_Array.Length)
            System_Rec.VideoAdapters_Rec_Array(System_Rec.VideoAdapters_Rec_Array.Length - 1) = Rec
        Next
        ' Releases the WMI collection and searcher once the loop is done.
        WmitCol.Dispose()
        Wmit.Dispose()

        ' When WMI returned no instances, the body becomes a single placeholder line.
        If FirstPass = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' Writes the body to the file named above, after the header that was written first.
        DisplayOutput(OutputFileName, Str, True)

    End Function   'ShowVideoAdaptersInfo

    ''' <summary>
    ''' Same shape as the video routine, applied to Win32_Battery. It returns Nothing and works
    ''' through System_Rec, Sql_Str, Str and Battery.Html.
    ''' </summary>
    Public Function ShowBatteryInfo()
        ' Resets the battery array to one empty slot, so the append test below starts fresh on
        ' each call.
        ReDim System_Rec.Batteries_Rec_Array(0)

        ' As in the video routine, a failing statement is skipped, leaving a field at "" or
        ' omitting a row.
        On Error Resume Next

        Dim OutputFileName As String = Outfile_HWDir() & "\Battery.Html"

        'Use this array to create easy to read error desccriptions
        Dim BatteryStatus(12) As String
        ' Indexed by the BatteryStatus value. Codes 1 to 11 are filled, and slot 0 and slot 12 are
        ' empty.
        BatteryStatus(1) = "The battery is discharging."
        BatteryStatus(2) = "The system has access to AC so no battery is being discharged. However, the battery is not necessarily charging."
        BatteryStatus(3) = "Fully Charged"
        BatteryStatus(4) = "Low"
        BatteryStatus(5) = "Critical"
        BatteryStatus(6) = "Charging"
        BatteryStatus(7) = "Charging and High"
        BatteryStatus(8) = "Charging and Low"
        BatteryStatus(9) = "Charging and Critical"
        BatteryStatus(10) = "Undefined"
        BatteryStatus(11) = "Partially Charged"

        ' Chemistry codes 1 to 8 map to text. This table feeds both the stored record and the
        ' report row.
        Dim Chemistry(10) As String
        Chemistry(1) = "Other"
        Chemistry(2) = "Unknown"
        Chemistry(3) = "Lead Acid"
        Chemistry(4) = "Nickel Cadmium"
        Chemistry(5) = "Nickel Metal Hydride"
        Chemistry(6) = "Lithium-ion"
        Chemistry(7) = "Zinc air"
        Chemistry(8) = "Lithium Polymer"

        DisplayOutputHeader(OutputFileName, "Battery")

        Str = ""
        Dim FirstPass As Boolean = False

        'Remove old data from table
        Sql_Str.Add("DELETE FROM [HW_Batteries] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        ' Reused for each battery and cleared at the top of every iteration.
        Dim Rec As Batteries_Type

        Dim Wmit As New ManagementObjectSearcher("Select * from Win32_Battery") 'Root\\CimV2
        Dim WmitCol As ManagementObjectCollection = Wmit.Get()
        For Each WmitObj In WmitCol
            FirstPass = True
            ' Clearing here keeps a failed read from carrying a previous battery's value into this
            ' record.
            Rec.Manufacturer = ""
            Rec.Description = ""
            Rec.DeviceID = ""
            Rec.Chemistry = ""
            Rec.Voltage = ""

            Rec.Description = WmitObj("Description").ToString
            ' A blank Description falls back to Name, as in the video routine.
            If Rec.Description.Trim = "" Then Rec.Description = WmitObj("Name").ToString()

            Rec.Manufacturer = WmitObj("Manufacturer").ToString
            Rec.DeviceID = WmitObj("DeviceID").ToString
            ' Stores the chemistry text rather than the numeric code. If the code has no entry,
            ' ToString on Nothing throws, the statement is skipped, and the field stays "".
            Rec.Chemistry = Chemistry(WmitObj("Chemistry")).ToString
            Rec.Voltage = WmitObj("DesignVoltage").ToString

            'Write data to database
            For Each U In DB_SQL_Battery(Rec)
                ' Statements from DB_SQL_Battery follow the DELETE queued before the loop.
                Sql_Str.Add(U)
            Next

            'Write Data to Console
            Str = Str & GetTableHeader()
            ' The Name row is added in both branches, and Description is added only when it
            ' differs from Name.
            If WmitObj("Name").ToString = WmitObj("Description").ToString Then
                Str = Str & GetRow("Name", WmitObj("Name").ToString)
            Else
                Str = Str & GetRow("Name", WmitObj("Name").ToString)
                Str = Str & GetRow("Description", WmitObj("Description").ToString)
            End If
            Str = Str & GetRow("Smart Battery Version", WmitObj("SmartBatteryVersion").ToString)
            Str = Str & GetRow("Device ID", WmitObj("DeviceID").ToString)
            ' The status code selects its message. For example, a status of 2 reports that the
            ' system is on AC power.
            Str = Str & GetRow("Battery Status", BatteryStatus(WmitObj("BatteryStatus")))
            Str = Str & GetRow("Chemistry", Chemistry(WmitObj("Chemistry")))
            Str = Str & GetRow("Design Capacity - Milliwatt-hours", WmitObj("DesignCapacity").ToString)
            ' The row labelled current capacity shows the FullChargeCapacity property, in
            ' milliwatt-hours.
            Str = Str & GetRow("Current Capacity - Milliwatt-hours", WmitObj("FullChargeCapacity").ToString)
            Str = Str & GetRow("Design voltage - Millivolts", WmitObj("DesignVoltage").ToString)
            Str = Str & GetRow("Estimated Charge Remaining - percentage", WmitObj("EstimatedChargeRemaining").ToString)
            Str = Str & GetRow("Estimated Time To Full Charge - minutes", WmitObj("TimeToFullCharge").ToString)
            Str = Str & GetRow("Estimated Run Time - minutes", WmitObj("EstimatedRunTime").ToString)
            ' ExpectedBatteryLife is shown as drain time, and ExpectedLife on the next row as run
            ' time when fully charged.
            Str = Str & GetRow("Estimated Drain Time - minutes", WmitObj("ExpectedBatteryLife").ToString)
            Str = Str & GetRow("Estimated Run Time if fully charged - minutes", WmitObj("ExpectedLife").ToString)
            Str = Str & GetRow("Estimated Max Recharge Time - minutes", WmitObj("MaxRechargeTime").ToString)
            ' Each power management capability element is added as its own row.
            For Each Obj In WmitObj("PowerManagementCapabilities")
                Str = Str & GetRow("Power Management Capabilities", Obj)
            Next
            Str = Str & GetRow("Power Management Supported", WmitObj("PowerManagementSupported").ToString)
            Str = Str & GetTableFooter()
            ' Uses the same append test as the video routine: fill slot 0 first, then grow by one
            ' for each further battery.
            If Not IsNothing(System_Rec.Batteries_Rec_Array(0).Description) Then ReDim Preserve System_Rec.Batteries_Rec_Array(System_Rec.Batteries_Rec_Array.Length)
            System_Rec.Batteries_Rec_Array(System_Rec.Batteries_Rec_Array.Length - 1) = Rec
        Next
        ' Frees the WMI objects once enumeration is finished.
        WmitCol.Dispose()
        Wmit.Dispose()
        ' When no battery instances exist, the placeholder replaces the body.
        If FirstPass = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If
        ' Writes the body to Battery.Html after the header written by DisplayOutputHeader.
        DisplayOutput(OutputFileName, Str, True)
    End Function
End Module
