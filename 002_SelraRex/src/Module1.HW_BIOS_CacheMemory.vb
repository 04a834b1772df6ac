' Reads BIOS and processor cache details from WMI (Win32_BIOS and Win32_CacheMemory) and writes
' each as an HTML report in the hardware output folder. Both routines follow the same steps. Each
' opens the report with DisplayOutputHeader and resets the shared Str buffer. It then appends one
' table per WMI object through GetTableHeader, GetRow and GetTableFooter, and passes the buffer to
' DisplayOutput, or a no-data line if the query returned nothing. Numeric WMI codes become text
' through local arrays indexed by the code. The BIOS routine also queues SQL in Sql_Str and stores
' each BIOS record in System_Rec.BIOS_Rec_Array.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Path
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports System.Management
Imports System.ServiceProcess
Imports System.Security.Principal
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.ComponentModel.TypeConverter
Imports System.Collections.Specialized
Imports System.Windows.Forms.Form
Imports Ionic.Zip
Imports WUApiLib
Imports SelraRex.ListViewColumnSorter


Partial Module Module1

#Region " PUBLIC FUNCTIONS"

    ''' <summary>
    ''' Builds BIOS.Html from every Win32_BIOS object, rebuilds System_Rec.BIOS_Rec_Array from the
    ''' same objects, and queues HW_BIOS statements for this system in Sql_Str. It is called for
    ''' these effects and never assigns a return value.
    ''' </summary>
    Public Function ShowBIOSInfo()
		
		' ReDim without Preserve drops records from any earlier call and leaves one slot whose
		' Description is Nothing. The storing step at the end of the loop uses that Nothing to
		' tell whether the first record has been placed yet.
		ReDim System_Rec.BIOS_Rec_Array(0)

        ' From here on a runtime error skips only the failing statement. So when a WMI property is
        ' null or a code is out of range, that one assignment or row is lost and the report still
        ' completes.
        On Error Resume Next

        Dim htmlFile As String = [String].Concat(Outfile_HWDir(), "\BIOS.Html")

		' Indexed directly by the numeric codes in BiosCharacteristics, so valid codes are 0 to
		' 40. Codes 0 to 3 and 40 are left as Nothing.
		Dim Characteristics(40) As String

		Characteristics(4) = "ISA is supported"
		Characteristics(5) = "MCA is supported"
		Characteristics(6) = "EISA is supported"
		Characteristics(7) = "PCI is supported"
		Characteristics(8) = "PC Card (PCMCIA) is supported"
		Characteristics(9) = "Plug and Play is supported"
		Characteristics(10) = "APM is supported"
		Characteristics(11) = "BIOS is Upgradable (Flash)"
		Characteristics(12) = "BIOS shadowing is allowed"
		Characteristics(13) = "VL-VESA is supported"
		Characteristics(14) = "ESCD support is available"
		Characteristics(15) = "Boot from CD is supported"
		Characteristics(16) = "Selectable Boot is supported"
		Characteristics(17) = "BIOS ROM is socketed"
		Characteristics(18) = "Boot From PC Card (PCMCIA) is supported"
		Characteristics(19) = "EDD (Enhanced Disk Drive) Specification is supported"
		Characteristics(20) = "Int 13h - Japanese Floppy for NEC 9800 1.2mb (3.5, 1k Bytes/Sector, 360 RPM) is supported"
		Characteristics(21) = "Int 13h - Japanese Floppy for Toshiba 1.2mb (3.5, 360 RPM) is supported"
		Characteristics(22) = "Int 13h - 5.25 / 360 KB Floppy Services are supported"
		Characteristics(23) = "Int 13h - 5.25 /1.2MB Floppy Services are supported"
		Characteristics(24) = "Int 13h - 3.5 / 720 KB Floppy Services are supported"
		Characteristics(25) = "Int 13h - 3.5 / 2.88 MB Floppy Services are supported"
		Characteristics(26) = "Int 5h, Print Screen Service is supported"
		Characteristics(27) = "Int 9h, 8042 Keyboard services are supported"
		Characteristics(28) = "Int 14h, Serial Services are supported"
		Characteristics(29) = "Int 17h, printer services are supported"
		Characteristics(30) = "Int 10h, CGA/Mono Video Services are supported"
		Characteristics(31) = "NEC PC-98"
		Characteristics(32) = "ACPI is supported"
		Characteristics(33) = "USB Legacy is supported"
		Characteristics(34) = "AGP is supported"
		Characteristics(35) = "I2O boot is supported"
		Characteristics(36) = "LS-120 boot is supported"
		Characteristics(37) = "ATAPI ZIP Drive boot is supported"
		Characteristics(38) = "1394 boot is supported"
		Characteristics(39) = "Smart Battery is supported"
		

        DisplayOutputHeader(htmlFile, "BIOS")

        ' Str is shared with the other report routine, so it is cleared before this report's
        ' tables are appended.
        Str = ""
		Dim Found As Boolean = False

        ' Queued, not executed, before any statement built in the loop, so the rows already stored
        ' for this Systems_ID are removed before the new ones are added. System_Rec.Systems_ID
        ' must be set before this routine runs.
        Sql_Str.Add("DELETE FROM [HW_BIOS] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")
		
		Dim BIOS_Rec As BIOS_Type

        Dim searcher As New Management.ManagementObjectSearcher("Select * from Win32_BIOS")

        Using results As ManagementObjectCollection = searcher.Get
            For Each result As ManagementObject In results
				Found = True
				' BIOS_Rec is reused on every pass. Clearing it first means a property read that
				' fails under Resume Next leaves "" rather than the previous object's value. For
				' example, a null SerialNumber on the second BIOS gives "" and not the first
				' BIOS's serial.
				BIOS_Rec.Description = ""
				BIOS_Rec.Manufacturer = ""
				BIOS_Rec.Serial = ""
				BIOS_Rec.Version = ""
				
				BIOS_Rec.Description = result("Description").ToString
				' A blank or failed Description read leaves "" here, so the record falls back to
				' Name.
				If BIOS_Rec.Description.Trim = "" Then BIOS_Rec.Description = result("Name").ToString

				BIOS_Rec.Manufacturer = result("Manufacturer").ToString
				BIOS_Rec.Serial = result("SerialNumber").ToString
				BIOS_Rec.Version = result("Version").ToString
				
				' build Sql statements for BIOS info
				For Each SQL As String In DB_SQL_BIOS(BIOS_Rec)
					' The statements built from this record land after the DELETE queued above, so
					' Sql_Str holds one delete followed by each object's statements in WMI order.
					Sql_Str.Add(SQL)
				Next
				
                Str = Str & GetTableHeader()
				
				' Name and Description are often the same text, so only one row is written when
				' they match.
				If result("Name").ToString = result("Description").ToString Then
                    Str = Str & GetRow("Name", result("Name").ToString)
                Else
                    Str = Str & GetRow("Name", result("Name").ToString)
                    Str = Str & GetRow("Description", result("Description").ToString)
                End If
                Str = Str & GetRow("Manufacturer", result("Manufacturer").ToString)
                Str = Str & GetRow("Serial Number", result("SerialNumber").ToString)
                Str = Str & GetRow("Version", result("Version").ToString)
                ' BiosVersion is an array of strings, and each element gets its own Build Version
                ' row.
                For i As Integer = 0 To UBound(result("BiosVersion"))
                    Str = Str & GetRow("Build Version", result("BiosVersion")(i))
                Next
                Str = Str & GetRow("Build Number", result("BuildNumber").ToString)
                Str = Str & GetRow("Identification Code", result("IdentificationCode").ToString)
                Str = Str & GetRow("Current Language", result("CurrentLanguage").ToString)
                Str = Str & GetRow("Primary BIOS", result("PrimaryBIOS").ToString)
                Str = Str & GetRow("Release Date", result("ReleaseDate").ToString)
                Str = Str & GetRow("SMBIOS Version", result("SMBIOSBIOSVersion").ToString)
                Str = Str & GetRow("SMBIOS Major Version", result("SMBIOSMajorVersion").ToString)
                Str = Str & GetRow("SMBIOS Minor Version", result("SMBIOSMinorVersion").ToString)
                Str = Str & GetRow("SMBIOS Present", result("SMBIOSPresent").ToString)
                Str = Str & GetRow("Status", result("Status").ToString)
                ' Each numeric code is looked up in Characteristics. A code of 7 gives the row
                ' "PCI is supported". A code above 40 raises an index error, so Resume Next skips
                ' that row. A code from 0 to 3 passes Nothing as the value.
                For i As Integer = 0 To UBound(result("BiosCharacteristics"))
                    Str = Str & GetRow("BIOS Characteristics", Characteristics(result("BiosCharacteristics")(i)))
                Next
				Str = Str & GetTableFooter()

				' WORKAROUND - If Win32_BIOS did not generate any BIOS data yet
				If Not IsNothing(System_Rec.BIOS_Rec_Array(0).Description) Then
					ReDim Preserve System_Rec.BIOS_Rec_Array(System_Rec.BIOS_Rec_Array.Length)
				End If
				System_Rec.BIOS_Rec_Array(System_Rec.BIOS_Rec_Array.Length - 1) = BIOS_Rec
				
				
            Next
        End Using

        ' Found stays False only when the query returned no objects, and then this line replaces
        ' the whole buffer with a single placeholder line.
        If Not Found Then Str = "          * * * No Data Available * * *" & vbCrLf

        DisplayOutput(htmlFile, Str, True)

    End Function

    ''' <summary>
    ''' Builds CacheMemory.Html from every Win32_CacheMemory object. Unlike the BIOS report, it
    ''' queues no SQL and stores nothing in System_Rec.
    ''' </summary>
    Public Function ShowCacheMemoryInfo()

        ' As in the BIOS report, a failing property read or lookup skips only that row.
        On Error Resume Next

        Dim htmlFile As String = [String].Concat(Outfile_HWDir(), "\CacheMemory.Html")

        ' Each array is indexed by the raw numeric WMI value of the property with the same name.
        ' Its upper bound sets the largest code that can be looked up, for example 0 to 9 for
        ' Associativity. Indexes with no assignment below hold Nothing.
        Dim Access(5) As String
        Dim Associativity(9) As String
        Dim Availability(20) As String
        Dim CacheType(6) As String
        Dim ConfigManagerErrorCode(40) As String
        Dim ErrorCorrectType(7) As String
        Dim Level(7) As String
        Dim WritePolicy(7) As String
        Dim ReadPolicy(7) As String


#Region "Access"
        Access(0) = "Unknown"
        Access(1) = "Readable"
        Access(2) = "Writable"
        Access(3) = "Read/Write Supported"
        Access(4) = "Windows Server 2003 and Windows XP:  Write Once"

#End Region
#Region "Associativity"
        ' Associativity has no entry at index 0, so a value of 0 gives Nothing. A value of 5 gives
        ' "4-way Set-Associative".
        Associativity(1) = "Other"
        Associativity(2) = "Unknown"
        Associativity(3) = "Direct Mapped"
        Associativity(4) = "2-way Set-Associative"
        Associativity(5) = "4-way Set-Associative"
        Associativity(6) = "Fully Associative"
        Associativity(7) = "Windows Server 2003 and Windows XP:  8-way Set-Associative"
        Associativity(8) = "Windows Server 2003 and Windows XP:  16-way Set-Associative"
#End Region
#Region "Availability"
        Availability(1) = "Other"
        Availability(2) = "Unknown"
        Availability(3) = "Running or Full Power"
        Availability(4) = "Warning"
        Availability(5) = "In Test"
        Availability(6) = "Not Applicable"
        Availability(7) = "Power Off"
        Availability(8) = "Off Line"
        Availability(9) = "Off Duty"
        Availability(10) = "Degraded"
        Availability(11) = "Not Installed"
        Availability(12) = "Install Error"
        Availability(13) = "Power Save - Unknown- The device is known to be in a power save mode, but its exact status is unknown."
        Availability(14) = "Power Save - Low Power Mode - The device is in a power save state but still functioning, and may exhibit degraded performance."
        Availability(15) = "Power Save - Standby - The device is not functioning, but could be brought to full power quickly."
        Availability(16) = "Power Cycle"
        Availability(17) = "Power Save - Warning - The device is in a warning state, though also in a power save mode."
#End Region
#Region "CacheType"
        CacheType(1) = "Other"
        CacheType(2) = "Unknown"
        CacheType(3) = "Instruction"
        CacheType(4) = "Data"
        CacheType(5) = "Unified"
#End Region
#Region "ConfigManagerErrorCode"
        ' Codes 0 to 31 have text. Codes 32 to 40 are in range but hold Nothing, and anything
        ' above 40 makes the row be skipped.
        ConfigManagerErrorCode(0) = "Device is working properly."
        ConfigManagerErrorCode(1) = "Device is not configured correctly."
        ConfigManagerErrorCode(2) = "Windows cannot load the driver for this device."
        ConfigManagerErrorCode(3) = "Driver for this device might be corrupted, or the system may be low on memory or other resources."
        ConfigManagerErrorCode(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        ConfigManagerErrorCode(5) = "Driver for the device requires a resource that Windows cannot manage."
        ConfigManagerErrorCode(6) = "Boot configuration for the device conflicts with other devices."
        ConfigManagerErrorCode(7) = "Cannot filter."
        ConfigManagerErrorCode(8) = "Driver loader for the device is missing."
        ConfigManagerErrorCode(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        ConfigManagerErrorCode(10) = "Device cannot start."
        ConfigManagerErrorCode(11) = "Device failed."
        ConfigManagerErrorCode(12) = "Device cannot find enough free resources to use."
        ConfigManagerErrorCode(13) = "Windows cannot verify the device's resources."
        ConfigManagerErrorCode(14) = "Device cannot work properly until the computer is restarted."
        ConfigManagerErrorCode(15) = "Device is not working properly due to a possible re-enumeration problem."
        ConfigManagerErrorCode(16) = "Windows cannot identify all of the resources that the device uses."
        ConfigManagerErrorCode(17) = "Device is requesting an unknown resource type."
        ConfigManagerErrorCode(18) = "Device drivers must be reinstalled."
        ConfigManagerErrorCode(19) = "Failure using the VxD loader."
        ConfigManagerErrorCode(20) = "Registry might be corrupted."
        ConfigManagerErrorCode(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        ConfigManagerErrorCode(22) = "Device is disabled."
        ConfigManagerErrorCode(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        ConfigManagerErrorCode(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        ConfigManagerErrorCode(25) = "Windows is still setting up the device."
        ConfigManagerErrorCode(26) = "Windows is still setting up the device."
        ConfigManagerErrorCode(27) = "Device does not have valid log configuration."
        ConfigManagerErrorCode(28) = "Device drivers are not installed."
        ConfigManagerErrorCode(29) = "Device is disabled. The device firmware did not provide the required resources."
        ConfigManagerErrorCode(30) = "Device is using an IRQ resource that another device is using."
        ConfigManagerErrorCode(31) = "Device is not working properly. Windows cannot load the required device drivers."
#End Region
#Region "ErrorCorrectType"
        ErrorCorrectType(0) = "Reserved"
        ErrorCorrectType(1) = "Other"
        ErrorCorrectType(2) = "Unknown"
        ErrorCorrectType(3) = "None"
        ErrorCorrectType(4) = "Parity"
        ErrorCorrectType(5) = "Single-Bit ECC"
        ErrorCorrectType(6) = "Multi-Bit ECC"
#End Region
#Region "Level"
        Level(1) = "Other"
        Level(2) = "Unknown"
        Level(3) = "Primary"
        Level(4) = "Secondary"
        Level(5) = "Tertiary"
        Level(6) = "Windows Server 2003 and Windows XP:  Not Applicable"
#End Region
#Region "WritePolicy"
        WritePolicy(1) = "Other"
        WritePolicy(2) = "Unknown"
        WritePolicy(3) = "Write Back"
        WritePolicy(4) = "Write Through"
        WritePolicy(5) = "Varies with Address"
        WritePolicy(6) = "Windows Server 2003 and Windows XP:  Determination Per I/O"
#End Region
#Region "ReadPolicy"
        ReadPolicy(1) = "Other"
        ReadPolicy(2) = "Unknown"
        ReadPolicy(3) = "Read"
        ReadPolicy(4) = "Read-Ahead"
        ReadPolicy(5) = "Read and Read-Ahead"
        ReadPolicy(6) = "Windows Server 2003 and Windows XP:  Determination Per I/O"
#End Region

        DisplayOutputHeader(htmlFile, "Cache Memory")

        ' Str is cleared here too, so BIOS tables from an earlier call do not leak into this
        ' report.
        Str = ""
        Dim Found As Boolean = False

        Dim searcher As New Management.ManagementObjectSearcher("Select * from Win32_CacheMemory")

        Using results As ManagementObjectCollection = searcher.Get
            For Each result As ManagementObject In results
                Found = True
                Str = Str & GetTableHeader()
                ' As with BIOS, when Name equals Description a single row is written.
                If result("Name").ToString = result("Description").ToString Then
                    Str = Str & GetRow("Name", result("Name").ToString)
                Else
                    Str = Str & GetRow("Name", result("Name").ToString)
                    Str = Str & GetRow("Description", result("Description").ToString)
                End If
                Str = Str & GetRow("Device ID", result("DeviceID").ToString)
                Str = Str & GetRow("Purpose", result("Purpose").ToString)
                ' These lookups pass the WMI value straight in as the array index. Access 3 gives
                ' "Read/Write Supported". A null property or a value past the array's upper bound
                ' raises an error, and that one row is dropped.
                Str = Str & GetRow("Access", Access(result("Access")))
                Str = Str & GetRow("Associativity", Associativity(result("Associativity")))
                Str = Str & GetRow("Availability", Availability(result("Availability")))
                Str = Str & GetRow("Block Size", result("BlockSize").ToString)
                Str = Str & GetRow("Cache Speed", result("CacheSpeed").ToString)
                Str = Str & GetRow("Cache Type", CacheType(result("CacheType")))
                Str = Str & GetRow("Config Manager Error Code", ConfigManagerErrorCode(result("ConfigManagerErrorCode")))
                Str = Str & GetRow("Error Correct Type", ErrorCorrectType(result("ErrorCorrectType")))
                Str = Str & GetRow("Error Description", result("ErrorDescription").ToString)
                Str = Str & GetRow("Error Time", result("ErrorTime").ToString)
                ' InstalledSize and MaxCacheSize are shown as WMI reports them, and the row labels
                ' give the unit as kilobytes.
                Str = Str & GetRow("Installed Size (Kilobytes)", result("InstalledSize").ToString)
                Str = Str & GetRow("Level", Level(result("Level")))
                Str = Str & GetRow("Maximum Cache Size (Kilobytes)", result("MaxCacheSize").ToString)
                Str = Str & GetRow("Number Of Blocks", result("NumberOfBlocks").ToString)
                Str = Str & GetRow("Status Information", result("StatusInfo").ToString)
                Str = Str & GetRow("Read Policy", ReadPolicy(result("ReadPolicy")))
                Str = Str & GetRow("Write Policy", WritePolicy(result("WritePolicy")))
                Str = Str & GetTableFooter()
            Next
        End Using

        ' Shown only when WMI returned no cache objects. In that case the placeholder line becomes
        ' the whole report body.
        If Not Found Then Str = "          * * * No Data Available * * *" & vbCrLf

        DisplayOutput(htmlFile, Str, True)
    End Function

#End Region

End Module
