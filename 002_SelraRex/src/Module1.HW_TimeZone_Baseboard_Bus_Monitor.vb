' Collects hardware details from Windows Management Instrumentation for four areas (time zone,
' baseboard, computer bus and desktop monitor) and writes each one to its own HTML page under the
' hardware output directory. Every Show function follows the same path: write the page header,
' clear the shared Str buffer, query one WMI class, and append one table per returned instance,
' built from GetTableHeader, GetRow and GetTableFooter. If nothing came back it puts in a no-data
' line, then hands the text to DisplayOutput. The baseboard routine also queues SQL commands in
' Sql_Str and stores each board in System_Rec.BaseBoards_Rec_Array. Option Strict Off lets WMI
' property values of type Object be used directly as array indexes and For Each sources.
Option Strict Off
Option Explicit On

Imports System.ServiceProcess
Imports System
Imports System.Timers
Imports System.Threading
Imports System.Reflection
Imports System.Xml.XPath
Imports System.Management
Imports System.Runtime.Serialization.Formatters

Partial Public Module Module1

#Region "Declarations"
#End Region

#Region "Time Zone"
    ' * Class:     Win32_TimeZone()
    ' * Purpose:  To host the time zone configured in the computer
    Public Function ShowTimeZoneInfo() As Boolean
        ' The result is set before anything else and nothing later changes it, so the function
        ' returns True whether or not WMI produced any data.
        ShowTimeZoneInfo = True

        ' A failing statement, such as ToString on a property that WMI returns as null, is skipped
        ' and execution goes on with the next statement, so a missing value drops only that one
        ' row instead of stopping the whole page.
        On Error Resume Next

        ' Each Show function writes its own file; this one writes TimeZone.Html in the directory
        ' returned by Outfile_HWDir.
        Dim Outfile As String = Outfile_HWDir() & "\TimeZone.Html"

        'Output Header
        DisplayOutputHeader(Outfile, "Time Zone")

        ' Str is not local but shared by all the Show functions, so it must be cleared here or the
        ' tables from the previous page would end up at the top of this one.
        Str = ""

        ' Stays False only when the query returns no instances, and decides after the loop whether
        ' placeholder text replaces the output.
        Dim AtLeastOneProcessed As Boolean = False

        'Collect data using Windows Management Instrumentation (WMI)
        Dim objWMIService As New ManagementObjectSearcher("Select * from Win32_TimeZone")
        ' The collection is kept in a variable so it can be disposed after the loop along with the
        ' searcher.
        Dim objResults As ManagementObjectCollection = objWMIService.Get
        For Each objItem As ManagementBaseObject In objResults
            AtLeastOneProcessed = True

            ' Each instance gets its own table, opened here and closed by GetTableFooter after its
            ' last row, so several time zone instances would produce several tables one after
            ' another.
            Str = Str & GetTableHeader()

            'Win32_TimeZone.Description
            Str = Str & GetRow("Description", objItem("Description").ToString)

            'Win32_TimeZone.SettingID
            Str = Str & GetRow("Setting ID", objItem("SettingID").ToString)

            'Win32_TimeZone.Bias
            Str = Str & GetRow("Bias", objItem("Bias").ToString)

            'Win32_TimeZone.DaylightBias
            Str = Str & GetRow("Daylight Bias", objItem("DaylightBias").ToString)

            'Win32_TimeZone.DaylightDay
            Str = Str & GetRow("Daylight Day", objItem("DaylightDay").ToString)

            'Win32_TimeZone.DaylightDayOfWeek
            Str = Str & GetRow("Daylight Day Of Week", objItem("DaylightDayOfWeek").ToString)

            'Win32_TimeZone.DaylightHour
            Str = Str & GetRow("Daylight Hour", objItem("DaylightHour").ToString)

            'Win32_TimeZone.DaylightMillisecond
            Str = Str & GetRow("Daylight Millisecond", objItem("DaylightMillisecond").ToString)

            'Win32_TimeZone.DaylightMinute
            Str = Str & GetRow("Daylight Minute", objItem("DaylightMinute").ToString)

            'Win32_TimeZone.DaylightMonth
            Str = Str & GetRow("Daylight Month", objItem("DaylightMonth").ToString)

            'Win32_TimeZone.DaylightName
            Str = Str & GetRow("Daylight Name", objItem("DaylightName").ToString)

            'Win32_TimeZone.DaylightSecond
            Str = Str & GetRow("Daylight Second", objItem("DaylightSecond").ToString)

            'Win32_TimeZone.DaylightYear
            Str = Str & GetRow("Daylight Year", objItem("DaylightYear").ToString)

            'Win32_TimeZone.StandardBias
            Str = Str & GetRow("Standard Bias", objItem("StandardBias").ToString)

            'Win32_TimeZone.StandardDay
            Str = Str & GetRow("Standard Day", objItem("StandardDay").ToString)

            'Win32_TimeZone.StandardDayOfWeek
            Str = Str & GetRow("Standard Day Of Week", objItem("StandardDayOfWeek").ToString)

            'Win32_TimeZone.StandardHour
            Str = Str & GetRow("Standard Hour", objItem("StandardHour").ToString)

            'Win32_TimeZone.StandardMillisecond
            Str = Str & GetRow("Standard Millisecond", objItem("StandardMillisecond").ToString)

            'Win32_TimeZone.StandardMinute
            Str = Str & GetRow("Standard Minute", objItem("StandardMinute").ToString)

            'Win32_TimeZone.StandardMonth
            Str = Str & GetRow("Standard Month", objItem("StandardMonth").ToString)

            'Win32_TimeZone.StandardName
            Str = Str & GetRow("Standard Name", objItem("StandardName").ToString)

            'Win32_TimeZone.StandardSecond
            Str = Str & GetRow("Standard Second", objItem("StandardSecond").ToString)

            'Win32_TimeZone.StandardYear
            Str = Str & GetRow("Standard Year", objItem("StandardYear").ToString)

            Str = Str & GetTableFooter()
        Next
        ' Disposal happens only after every instance has been read, because the loop enumerates
        ' this collection.
        objResults.Dispose()
        objWMIService.Dispose()

        ' With an empty result Str is still empty, and it is replaced by a single indented notice
        ' so the page is not left blank.
        If AtLeastOneProcessed = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' The body is written only after every instance has been gathered; the header was already
        ' written before the query ran.
        DisplayOutput(Outfile, Str, True)

    End Function
#End Region

#Region "Baseboard"
    ' * Class:     Win32_BaseBoard()
    ' * Purpose:  To host the BaseBoard configured in the computer
    Public Function ShowBaseboardInfo()
        ' Shrinks the board array back to one slot on every call, so boards from an earlier run
        ' are dropped before new ones are appended in the loop.
        ReDim System_Rec.BaseBoards_Rec_Array(0)
        ' Reads that fail are skipped one statement at a time, so a failed read leaves the
        ' matching record field at the blank value set at the top of the loop.
        On Error Resume Next

        Dim Outfile As String = Outfile_HWDir() & "\Baseboard.Html"

        'Output Header
        DisplayOutputHeader(Outfile, "Baseboard")

        Str = ""

        Dim AtLeastOneProcessed As Boolean = False

        'Collect data using Windows Management Instrumentation (WMI)
        Sql_Str.Add("DELETE FROM [HW_BaseBoards] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        ' The DELETE queued just above comes before every per-board command added in the loop, so
        ' running Sql_Str in order clears this Systems_ID's old rows before the new ones are
        ' written. One record variable is reused for all boards.
        Dim BaseBoards_Rec As BaseBoards_Type
        Dim objWMIService As New ManagementObjectSearcher("Select * from Win32_BaseBoard")
        For Each objItem As ManagementBaseObject In objWMIService.Get
            AtLeastOneProcessed = True

            ' The record is declared outside the loop, so its fields are blanked first; otherwise
            ' a property that fails to read would keep the previous board's value.
            BaseBoards_Rec.Manufacturer = ""
            BaseBoards_Rec.Description = ""
            BaseBoards_Rec.Product = ""
            BaseBoards_Rec.Version = ""
            BaseBoards_Rec.SerialNumber = ""

            'Win32_BaseBoard.Description
            BaseBoards_Rec.Description = objItem("Description").ToString
            ' A blank or whitespace-only Description falls back to Name. For example, Description
            ' "  " with Name "Base Board" stores "Base Board". This affects only the stored
            ' record; the HTML rows below read the raw properties.
            If BaseBoards_Rec.Description.Trim = "" Then
                BaseBoards_Rec.Description = objItem("Name").ToString
            End If
            BaseBoards_Rec.Manufacturer = objItem("Manufacturer").ToString
            BaseBoards_Rec.Product = objItem("Product").ToString
            BaseBoards_Rec.Version = objItem("Version").ToString
            BaseBoards_Rec.SerialNumber = objItem("SerialNumber").ToString
            ' DB_SQL_BaseBoards turns the filled record into SQL strings, which are appended after
            ' the DELETE in the order they are returned.
            For Each SqlCmd As String In DB_SQL_BaseBoards(BaseBoards_Rec)
                Sql_Str.Add(SqlCmd)
            Next

            Str = Str & GetTableHeader()

            ' When Name and Description are identical only a Name row is written; otherwise both
            ' rows appear. The bus and monitor routines use the same rule.
            If objItem("Name").ToString = objItem("Description").ToString Then
                'Win32_BaseBoard.Name
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                'Win32_BaseBoard.Description
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            'Win32_BaseBoard.Manufacturer
            Str = Str & GetRow("Manufacturer", objItem("Manufacturer").ToString)

            'Win32_BaseBoard.Product
            Str = Str & GetRow("Product", objItem("Product").ToString)

            'Win32_BaseBoard.Model
            Str = Str & GetRow("Model", objItem("Model").ToString)

            'Win32_BaseBoard.Version
            Str = Str & GetRow("Version", objItem("Version").ToString)

            'Win32_BaseBoard.SerialNumber
            Str = Str & GetRow("Serial Number", objItem("SerialNumber").ToString)

            'Win32_BaseBoard.SKU
            Str = Str & GetRow("SKU", objItem("SKU").ToString)

            'Win32_BaseBoard.OtherIdentifyingInfo
            Str = Str & GetRow("Other Identifying Information", objItem("OtherIdentifyingInfo").ToString)

            ' ConfigOptions is an array property, and each element becomes its own Configuration
            ' Option row, so a board with three options adds three rows.
            For Each ConfigOption As Object In objItem("ConfigOptions")
                'Win32_BaseBoard.ConfigOptions
                Str = Str & GetRow("Configuration Option", ConfigOption)
            Next

            'Win32_BaseBoard.Depth
            Str = Str & GetRow("Depth", objItem("Depth").ToString)

            'Win32_BaseBoard.Height
            Str = Str & GetRow("Height", objItem("Height").ToString)

            'Win32_BaseBoard.HostingBoard
            Str = Str & GetRow("Hosting Board", objItem("HostingBoard").ToString)

            'Win32_BaseBoard.HotSwappable
            Str = Str & GetRow("Hot Swappable", objItem("HotSwappable").ToString)

            'Win32_BaseBoard.PartNumber
            Str = Str & GetRow("Part Number", objItem("PartNumber").ToString)

            'Win32_BaseBoard.PoweredOn
            Str = Str & GetRow("Powered On", objItem("PoweredOn").ToString)

            'Win32_BaseBoard.Removable
            Str = Str & GetRow("Removable", objItem("Removable").ToString)

            'Win32_BaseBoard.Replaceable
            Str = Str & GetRow("Replaceable", objItem("Replaceable").ToString)

            'Win32_BaseBoard.RequirementsDescription
            Str = Str & GetRow("Requirements Description", objItem("RequirementsDescription").ToString)

            'Win32_BaseBoard.RequiresDaughterBoard
            Str = Str & GetRow("Requires DaughterBoard", objItem("RequiresDaughterBoard").ToString)

            'Win32_BaseBoard.SlotLayout
            Str = Str & GetRow("Slot Layout", objItem("SlotLayout").ToString)

            'Win32_BaseBoard.SpecialRequirements
            Str = Str & GetRow("Special Requirements", objItem("SpecialRequirements").ToString)

            'Win32_BaseBoard.Tag
            Str = Str & GetRow("Tag", objItem("Tag").ToString)

            'Win32_BaseBoard.Weight
            Str = Str & GetRow("Weight", objItem("Weight").ToString)

            'Win32_BaseBoard.Width
            Str = Str & GetRow("Width", objItem("Width").ToString)

            Str = Str & GetTableFooter()

            ' Slot 0 exists from the ReDim at the top but stays empty until the first board
            ' arrives, so the first board takes slot 0 and each later one grows the array by one.
            ' After one board Length is 1; the second board runs ReDim Preserve with upper bound
            ' 1, which gives two slots, and is written at index 1.
            If IsNothing(System_Rec.BaseBoards_Rec_Array(0).Description) Then
            Else
                ReDim Preserve System_Rec.BaseBoards_Rec_Array(System_Rec.BaseBoards_Rec_Array.Length)
            End If
            ' Always writes to the last slot, which is either the untouched slot 0 or the slot
            ' just added.
            System_Rec.BaseBoards_Rec_Array(System_Rec.BaseBoards_Rec_Array.Length - 1) = BaseBoards_Rec
        Next

        If AtLeastOneProcessed = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' Runs after the SQL has been queued and the array filled, so those updates have already
        ' happened by the time the page is written.
        DisplayOutput(Outfile, Str, True)

    End Function

#End Region

#Region "Computer Bus Information"
    ' * Class:     Win32_Bus()  
    ' * Purpose:  To host information about Computer Bus configured in the computer
    Public Function ShowComputerBusInfo()
        On Error Resume Next

        ' Maps the numeric BusType to a label, with the WMI value used directly as the index; for
        ' example, BusType 5 shows as PCI Bus and 0 as Internal.
        Dim arrBusType(20) As String
        arrBusType(-1) = "Undefined"
        arrBusType(0) = "Internal"
        arrBusType(1) = "ISA"
        arrBusType(2) = "EISA"
        arrBusType(3) = "MicroChannel"
        arrBusType(4) = "TurboChannel"
        arrBusType(5) = "PCI Bus"
        arrBusType(6) = "VME Bus"
        arrBusType(7) = "NuBus"
        arrBusType(8) = "PCMCIA Bus"
        arrBusType(9) = "C Bus"
        arrBusType(10) = "MPI Bus"
        arrBusType(11) = "MPSA Bus"
        arrBusType(12) = "Internal Processor"
        arrBusType(13) = "Internal Power Bus"
        arrBusType(14) = "PNP ISA Bus"
        arrBusType(15) = "PNP Bus"
        arrBusType(16) = "Maximum Interface Type"

        Dim Outfile As String = Outfile_HWDir() & "\ComputerBus.Html"

        'Output Header
        DisplayOutputHeader(Outfile, "Computer bus")

        ' Cleared for the same reason as in the other routines: Str still holds the previous
        ' page's text.
        Str = ""

        Dim AtLeastOneProcessed As Boolean = False

        'Collect data using Windows Management Instrumentation (WMI)
        Dim objWMIService As New ManagementObjectSearcher("Select * from Win32_Bus")
        ' Each bus instance becomes one table holding its name, device ID, bus number, translated
        ' bus type, PNP device ID and status.
        For Each objItem As ManagementBaseObject In objWMIService.Get
            AtLeastOneProcessed = True

            Str = Str & GetTableHeader()

            ' If Name and Description match, the Description row is left out to avoid repeating
            ' the same text.
            If objItem("Name").ToString = objItem("Description").ToString Then
                'Win32_Bus.Name
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                'Win32_Bus.Description
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            'Win32_Bus.DeviceID
            Str = Str & GetRow("Device ID", objItem("DeviceID").ToString)

            'Win32_Bus.BusNum
            Str = Str & GetRow("Bus Number", objItem("BusNum").ToString)

            'Win32_Bus.BusType
            Str = Str & GetRow("Bus Type", arrBusType(objItem("BusType")))

            'Win32_Bus.PNPDeviceID
            Str = Str & GetRow("PNP Device ID", objItem("PNPDeviceID").ToString)

            'Win32_Bus.Status
            Str = Str & GetRow("Status", objItem("Status").ToString)

            Str = Str & GetTableFooter()
        Next

        If AtLeastOneProcessed = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' An empty result writes only the no-data line under the header written earlier.
        DisplayOutput(Outfile, Str, True)

    End Function

#End Region

#Region "Desktop Monitor"
    ' * Class:     Win32_DesktopMonitor()  
    ' * Purpose:  To host the Desktop Monitor configured in the computer
    Public Function ShowDesktopMonitorInfo()
        On Error Resume Next

        ' Availability codes are used directly as indexes; for example, 3 shows as Running or Full
        ' Power and 8 as Off Line.
        Dim arrAvailability(20) As String
        arrAvailability(1) = "Other"
        arrAvailability(2) = "Unknown"
        arrAvailability(3) = "Running or Full Power"
        arrAvailability(4) = "Warning"
        arrAvailability(5) = "In Test"
        arrAvailability(6) = "Not Applicable"
        arrAvailability(7) = "Power Off"
        arrAvailability(8) = "Off Line"
        arrAvailability(9) = "Off Duty"
        arrAvailability(10) = "Degraded"
        arrAvailability(11) = "Not Installed"
        arrAvailability(12) = "Install Error"
        arrAvailability(13) = "Power Save - Unknown- The device is known to be in a power save mode, but its exact status is unknown."
        arrAvailability(14) = "Power Save - Low Power Mode - The device is in a power save state but still functioning, and may exhibit degraded performance."
        arrAvailability(15) = "Power Save - Standby - The device is not functioning, but could be brought to full power quickly."
        arrAvailability(16) = "Power Cycle"
        arrAvailability(17) = "Power Save - Warning - The device is in a warning state, though also in a power save mode."

        ' Text for ConfigManagerErrorCode, indexed by the code itself; 0 means the device is
        ' working and 22 that it is disabled.
        Dim arrConfigManagerErrorCode(40) As String
        arrConfigManagerErrorCode(0) = "Device is working properly."
        arrConfigManagerErrorCode(1) = "Device is not configured correctly."
        arrConfigManagerErrorCode(2) = "Windows cannot load the driver for this device."
        arrConfigManagerErrorCode(3) = "Driver for this device might be corrupted, or the system may be low on memory or other resources."
        arrConfigManagerErrorCode(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        arrConfigManagerErrorCode(5) = "Driver for the device requires a resource that Windows cannot manage."
        arrConfigManagerErrorCode(6) = "Boot configuration for the device conflicts with other devices."
        arrConfigManagerErrorCode(7) = "Cannot filter."
        arrConfigManagerErrorCode(8) = "Driver loader for the device is missing."
        arrConfigManagerErrorCode(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        arrConfigManagerErrorCode(10) = "Device cannot start."
        arrConfigManagerErrorCode(11) = "Device failed."
        arrConfigManagerErrorCode(12) = "Device cannot find enough free resources to use."
        arrConfigManagerErrorCode(13) = "Windows cannot verify the device's resources."
        arrConfigManagerErrorCode(14) = "Device cannot work properly until the computer is restarted."
        arrConfigManagerErrorCode(15) = "Device is not working properly due to a possible re-enumeration problem."
        arrConfigManagerErrorCode(16) = "Windows cannot identify all of the resources that the device uses."
        arrConfigManagerErrorCode(17) = "Device is requesting an unknown resource type."
        arrConfigManagerErrorCode(18) = "Device drivers must be reinstalled."
        arrConfigManagerErrorCode(19) = "Failure using the VxD loader."
        arrConfigManagerErrorCode(20) = "Registry might be corrupted."
        arrConfigManagerErrorCode(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        arrConfigManagerErrorCode(22) = "Device is disabled."
        arrConfigManagerErrorCode(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        arrConfigManagerErrorCode(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        arrConfigManagerErrorCode(25) = "Windows is still setting up the device."
        arrConfigManagerErrorCode(26) = "Windows is still setting up the device."
        arrConfigManagerErrorCode(27) = "Device does not have valid log configuration."
        arrConfigManagerErrorCode(28) = "Device drivers are not installed."
        arrConfigManagerErrorCode(29) = "Device is disabled. The device firmware did not provide the required resources."
        arrConfigManagerErrorCode(30) = "Device is using an IRQ resource that another device is using."
        arrConfigManagerErrorCode(31) = "Device is not working properly. Windows cannot load the required device drivers."

        ' DisplayType labels looked up by the numeric value; for example, 2 shows as Multiscan
        ' Color.
        Dim arrDisplayType(10) As String
        arrDisplayType(0) = "Unknown"
        arrDisplayType(1) = "Other"
        arrDisplayType(2) = "Multiscan Color"
        arrDisplayType(3) = "Multiscan Monochrome"
        arrDisplayType(4) = "Fixed Frequency Color"
        arrDisplayType(5) = "Fixed Frequency Monochrome"

        ' Labels for the PowerManagementCapabilities array, looked up one element at a time in the
        ' loop near the end of each table.
        Dim arrPowerManagementCapabilities(10) As String
        arrPowerManagementCapabilities(0) = "Unknown"
        arrPowerManagementCapabilities(1) = "Not Supported"
        arrPowerManagementCapabilities(2) = "Disabled"
        arrPowerManagementCapabilities(3) = "Enabled - The power management features are currently enabled but the exact feature set is unknown or the information is unavailable."
        arrPowerManagementCapabilities(4) = "Power Saving Modes Entered Automatically - The device can change its power state based on usage or other criteria."
        arrPowerManagementCapabilities(5) = "Power State Settable - The SetPowerState method is supported. This method is found on the parent CIM_LogicalDevice class and can be implemented. For more information, see Designing Managed Object Format (MOF) Classes."
        arrPowerManagementCapabilities(6) = "Power Cycling Supported - The SetPowerState method can be invoked with the PowerState parameter set to 5 (Power Cycle)."
        arrPowerManagementCapabilities(7) = "Timed Power-On Supported - The SetPowerState method can be invoked with the PowerState parameter set to 5 (Power Cycle) and Time set to a specific date and time, or interval, for power-on."

        ' This routine writes DesktopMonitor.Html, next to the other hardware pages.
        Dim Outfile As String = Outfile_HWDir() & "\DesktopMonitor.Html"

        'Output Header
        DisplayOutputHeader(Outfile, "Desktop Monitor")

        ' Reset so the monitor page does not carry over the bus page's tables from the shared
        ' buffer.
        Str = ""

        Dim AtLeastOneProcessed As Boolean = False

        'Collect data using Windows Management Instrumentation (WMI)
        Dim objWMIService As New ManagementObjectSearcher("Select * from Win32_DesktopMonitor")
        ' Each desktop monitor instance becomes one table, so a machine reporting two monitor
        ' entries gets two tables in the order WMI returns them.
        For Each objItem As ManagementBaseObject In objWMIService.Get
            AtLeastOneProcessed = True

            Str = Str & GetTableHeader()

            If objItem("Name").ToString = objItem("Description").ToString Then
                'Win32_DesktopMonitor.Name
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                'Win32_DesktopMonitor.Description
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            'Win32_DesktopMonitor.MonitorManufacturer
            Str = Str & GetRow("Monitor Manufacturer", objItem("MonitorManufacturer").ToString)

            'Win32_DesktopMonitor.MonitorType
            Str = Str & GetRow("Monitor Type", objItem("MonitorType").ToString)

            'Win32_DesktopMonitor.DeviceID
            Str = Str & GetRow("Device ID", objItem("DeviceID").ToString)

            'Win32_DesktopMonitor.Availability
            Str = Str & GetRow("Availability", arrAvailability(objItem("Availability")))

            'Win32_DesktopMonitor.Bandwidth
            Str = Str & GetRow("Bandwidth", objItem("Bandwidth").ToString)

            'Win32_DesktopMonitor.DisplayType
            Str = Str & GetRow("Display Type", arrDisplayType(objItem("DisplayType")))

            'Win32_DesktopMonitor.ErrorDescription
            Str = Str & GetRow("Error Description", objItem("ErrorDescription").ToString)

            'Win32_DesktopMonitor.ConfigManagerErrorCode
            Str = Str & GetRow("Config Manager Error Code", arrConfigManagerErrorCode(objItem("ConfigManagerErrorCode")))

            'Win32_DesktopMonitor.InstallDate
            Str = Str & GetRow("Install Date", objItem("InstallDate").ToString)

            'Win32_DesktopMonitor.IsLocked
            Str = Str & GetRow("Is Locked", objItem("IsLocked").ToString)

            'Win32_DesktopMonitor.PixelsPerXLogicalInch
            Str = Str & GetRow("Pixels Per X Logical Inch", objItem("PixelsPerXLogicalInch").ToString)

            'Win32_DesktopMonitor.PixelsPerYLogicalInch
            Str = Str & GetRow("Pixels Per Y Logical Inch", objItem("PixelsPerYLogicalInch").ToString)

            'Win32_DesktopMonitor.PNPDeviceID
            Str = Str & GetRow("PNP Device ID", objItem("PNPDeviceID").ToString)

            'Win32_DesktopMonitor.ScreenHeight
            Str = Str & GetRow("Screen Height", objItem("ScreenHeight").ToString)

            'Win32_DesktopMonitor.ScreenWidth
            Str = Str & GetRow("Screen Width", objItem("ScreenWidth").ToString)

            'Win32_DesktopMonitor.PowerManagementSupported
            Str = Str & GetRow("Power Management Supported", objItem("PowerManagementSupported").ToString)

            ' Each capability value in the array is translated on its own, so a monitor reporting
            ' 1 and 4 gets two rows: Not Supported and Power Saving Modes Entered Automatically.
            For Each PowerManagementCapability As Object In objItem("PowerManagementCapabilities")
                'Win32_DesktopMonitor.PowerManagementCapabilities
                Str = Str & GetRow("Power Management Capabilities", arrPowerManagementCapabilities(PowerManagementCapability))
            Next

            Str = Str & GetTableFooter()
        Next

        If AtLeastOneProcessed = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' The page is written in one call once every monitor table, or the no-data line, is
        ' complete.
        DisplayOutput(Outfile, Str, True)

    End Function
#End Region

End Module
