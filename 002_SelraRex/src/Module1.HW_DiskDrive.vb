' Collects disk inventory through WMI, renders it as HTML tables for a DiskDrive.Html report, and
' records it in System_Rec and as SQL text in Sql_Str. ShowDiskDriveInfo first walks
' Win32_LogicalDisk, keeping only local fixed disks, then walks Win32_DiskDrive for every physical
' drive. Each pass fills a reusable record, appends its SQL statements to Sql_Str and its HTML to
' the shared Str buffer, and appends the record to a System_Rec array. The page is written by
' DisplayOutputHeader before the queries and by DisplayOutput after both loops, so that order has
' to be kept.
Imports System.IO
Imports System
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Net.Sockets
Imports System.Management
Imports System.Security.Principal

Partial Public Module Module1

#Region " GLOBAL DECLARATIONS AND TYPES "



#End Region


#Region " Hardware Inventory "
    ''' <summary>
    ''' Results are not returned; they are left in System_Rec's two disk arrays, in the Sql_Str list
    ''' and in the HTML file written at the end.
    ''' </summary>
    Public Function ShowDiskDriveInfo()

        ' ***************************************************************
        ' This function displays the properties of logical and physical
        ' storage devices by using WMI... 
        ' ***************************************************************

        ReDim System_Rec.PhysicalDiskDrives_Rec_Array(0)
        ' Both arrays are cut back to one default slot. The append logic further down treats that
        ' slot as empty until a record is stored in it, so every call starts from a clean list.
        ReDim System_Rec.LogicalDisk_Rec_Array(0)

        ' From here on, any statement that throws is skipped and execution carries on with the
        ' next one. For example, calling ToString on a property that WMI returns as null loses
        ' only that field or row, not the whole report.
        On Error Resume Next


        Dim FName As String
        ' All output for this function goes into a single file inside the hardware output folder.
        FName = Outfile_HWDir() & "\DiskDrive.Html"

        ' Description for ConfigManagerErrorCode 
        Dim ErrorArray(40) As String
        ' Index is the Win32 ConfigManagerErrorCode value; only codes 0 to 31 are filled in, so
        ' codes 32 to 40 look up Nothing.
        ErrorArray(0) = "Device Is working properly."
        ErrorArray(1) = "Device Is Not configured correctly."
        ErrorArray(2) = "Windows cannot load the driver For this device."
        ErrorArray(3) = "Driver For this device might be corrupted, Or the system may be low on memory or other resources."
        ErrorArray(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        ErrorArray(5) = "Driver for the device requires a resource that Windows cannot manage."
        ErrorArray(6) = "Boot configuration for the device conflicts with other devices."
        ErrorArray(7) = "Cannot filter."
        ErrorArray(8) = "Driver loader for the device is missing."
        ErrorArray(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        ErrorArray(10) = "Device cannot start."
        ErrorArray(11) = "Device failed."
        ErrorArray(12) = "Device cannot find enough free resources to use."
        ErrorArray(13) = "Windows cannot verify the device's resources."
        ErrorArray(14) = "Device cannot work properly until the computer is restarted."
        ErrorArray(15) = "Device is not working properly due to a possible re-enumeration problem."
        ErrorArray(16) = "Windows cannot identify all of the resources that the device uses."
        ErrorArray(17) = "Device is requesting an unknown resource type."
        ErrorArray(18) = "Device drivers must be reinstalled."
        ErrorArray(19) = "Failure using the VxD loader."
        ErrorArray(20) = "Registry might be corrupted."
        ErrorArray(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        ErrorArray(22) = "Device is disabled."
        ErrorArray(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        ErrorArray(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        ErrorArray(25) = "Windows is still setting up the device."
        ErrorArray(26) = "Windows is still setting up the device."
        ErrorArray(27) = "Device does not have valid log configuration."
        ErrorArray(28) = "Device drivers are not installed."
        ErrorArray(29) = "Device is disabled. The device firmware did not provide the required resources."
        ErrorArray(30) = "Device is using an IRQ resource that another device is using."
        ErrorArray(31) = "Device is not working properly. Windows cannot load the required device drivers."

        ' Description for PowerManagementCapabilities
        Dim PowerManagementArray(8) As String
        ' Index is a PowerManagementCapabilities value as reported by Win32_DiskDrive; values 0 to
        ' 7 have text.
        PowerManagementArray(0) = "Unknown"
        PowerManagementArray(1) = "Not Supported"
        PowerManagementArray(2) = "Disabled"
        PowerManagementArray(3) = "Enabled - The power management features are currently enabled but the exact feature set is unknown or the information is unavailable."
        PowerManagementArray(4) = "Power Saving Modes Entered Automatically - The device can change its power state based on usage or other criteria."
        PowerManagementArray(5) = "Power State Settable"
        PowerManagementArray(6) = "Power Cycling Supported"
        PowerManagementArray(7) = "Timed Power-On Supported"


        ' The header must be written before Str is filled, because DisplayOutput at the end writes
        ' Str into the same file.
        DisplayOutputHeader(FName, "Logical storage devices")
        ' Str is not declared in this function, so it is cleared here to drop any HTML left from
        ' an earlier report.
        Str = ""
        ' Stays False only when neither WMI query returns any instance; it then triggers the
        ' placeholder text near the end.
        Dim DataFound As Boolean = False

        Dim wmiObject As New Management.ManagementObjectSearcher("Select * from Win32_LogicalDisk")
        Dim wmiObject_Instance As Management.ManagementBaseObject
        Dim LogicalDisk_Rec As LogicalDisks_Type
        LogicalDisk_Rec.DeviceID = ""
        LogicalDisk_Rec.FileSystem = ""
        LogicalDisk_Rec.Size = 0
        LogicalDisk_Rec.FreeSpace = 0
        ' A single record is reused for every fixed disk. Each pass overwrites all five fields
        ' before the record is copied into the array.
        LogicalDisk_Rec.IsSystemDrive = False

        Dim PDDrive_Rec As PhysicalDiskDrives_Type

        ' Read disk drive data for local fixed disks from [Win32_LogicalDisk]
        For Each wmiObject_Instance In wmiObject.Get()
            ' Set for every logical disk, including the removable, network and optical ones
            ' skipped by the next test.
            DataFound = True
            ' Only disks whose description is "Local Fixed Disk" (compared in upper case) are
            ' reported, stored and turned into SQL.
            If wmiObject_Instance("description").ToString.ToUpper = "LOCAL FIXED DISK" Then
                Str = Str & GetTableHeader()

                LogicalDisk_Rec.DeviceID = wmiObject_Instance("deviceid").ToString
                LogicalDisk_Rec.FileSystem = wmiObject_Instance("FileSystem").ToString
                ' In VB, / binds tighter than \, so bytes are divided twice into megabytes as a
                ' Double, then integer-divided by 1024 into whole gigabytes. Example:
                ' 500,107,862,016 bytes gives 476,940.02 MB, which rounds to 476,940, and 476,940
                ' \ 1024 gives 465.
                LogicalDisk_Rec.Size = wmiObject_Instance("size") / 1024 / 1024 \ 1024
                LogicalDisk_Rec.FreeSpace = wmiObject_Instance("freespace") / 1024 / 1024 \ 1024
                ' Marks the drive whose letter matches System_Rec.SystemDrive, ignoring case.
                LogicalDisk_Rec.IsSystemDrive = LogicalDisk_Rec.DeviceID.ToUpper = System_Rec.SystemDrive.ToUpper

                Str = Str & GetRow("Device ID", LogicalDisk_Rec.DeviceID)
                Str = Str & GetRow("File System", LogicalDisk_Rec.FileSystem)
                Str = Str & GetRow("Size (Gbytes)", LogicalDisk_Rec.Size)
                Str = Str & GetRow("Free (Gbytes)", LogicalDisk_Rec.FreeSpace)
                Str = Str & GetTableFooter()
                Sql_Str.Add(DB_SQL_LogicalDisks(LogicalDisk_Rec.DeviceID, LogicalDisk_Rec.IsSystemDrive, LogicalDisk_Rec.FileSystem, LogicalDisk_Rec.Size, LogicalDisk_Rec.FreeSpace))

                ' Appends without leaving an empty first slot. While slot 0 still has a Nothing
                ' DeviceID, the first disk is stored there; each later disk grows the array by one
                ' and goes into the new last slot. With no fixed disks, the array keeps its single
                ' default entry.
                If Not IsNothing(System_Rec.LogicalDisk_Rec_Array(0).DeviceID) Then ReDim Preserve System_Rec.LogicalDisk_Rec_Array(System_Rec.LogicalDisk_Rec_Array.Length)
                System_Rec.LogicalDisk_Rec_Array(System_Rec.LogicalDisk_Rec_Array.Length - 1) = LogicalDisk_Rec
            End If
        Next
        ' Queued after the logical-disk statements and before any statements produced for the
        ' physical drives below, and scoped to this system's Systems_ID.
        Sql_Str.Add("DELETE FROM [HW_PhysicalDisks] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")


        ' Process [Win32_DiskDrive] class
        Str = Str & "<H2><center>Physical storage devices</H2>"
        ' Every physical drive is processed; unlike the logical pass, there is no filter.
        Dim wmiObject_PDDrive As New Management.ManagementObjectSearcher("Select * from Win32_DiskDrive")

        Dim DiskDriveObject As Management.ManagementBaseObject
        For Each DiskDriveObject In wmiObject_PDDrive.Get()
            DataFound = True

            ' PDDrive_Rec is reused across drives, so a property that fails to read here keeps the
            ' previous drive's value.
            PDDrive_Rec.Name = DiskDriveObject("Name").ToString
            ' Description is set to an empty string before it is read. That way, even if the read
            ' fails, the record is not Nothing in Description, which is the field the append test
            ' below checks.
            PDDrive_Rec.Description = ""
            PDDrive_Rec.Description = DiskDriveObject("Description").ToString
            PDDrive_Rec.Manufacturer = DiskDriveObject("Manufacturer").ToString
            PDDrive_Rec.Model = DiskDriveObject("Model").ToString
            PDDrive_Rec.SerialNumber = DiskDriveObject("SerialNumber").ToString
            PDDrive_Rec.FirmwareRevision = DiskDriveObject("FirmwareRevision").ToString
            PDDrive_Rec.DeviceID = DiskDriveObject("DeviceID").ToString
            PDDrive_Rec.ConfigManagerErrorCode = DiskDriveObject("ConfigManagerErrorCode").ToString
            PDDrive_Rec.Index = DiskDriveObject("Index").ToString
            PDDrive_Rec.InterfaceType = DiskDriveObject("InterfaceType").ToString
            PDDrive_Rec.MediaType = DiskDriveObject("MediaType").ToString
            PDDrive_Rec.Partitions = DiskDriveObject("Partitions").ToString
            PDDrive_Rec.PNPDeviceID = DiskDriveObject("PNPDeviceID").ToString
            PDDrive_Rec.SCSIBus = DiskDriveObject("SCSIBus").ToString
            PDDrive_Rec.SCSILogicalUnit = DiskDriveObject("SCSILogicalUnit").ToString
            PDDrive_Rec.SCSIPort = DiskDriveObject("SCSIPort").ToString
            PDDrive_Rec.SCSITargetId = DiskDriveObject("SCSITargetId").ToString
            PDDrive_Rec.Signature = DiskDriveObject("Signature").ToString
            ' Same gigabyte conversion as for logical disks, stored as text; the HTML table
            ' further down shows the size in megabytes instead.
            PDDrive_Rec.Size = (DiskDriveObject("Size") / 1024 / 1024 \ 1024).ToString
            PDDrive_Rec.Status = DiskDriveObject("Status").ToString
            PDDrive_Rec.TotalCylinders = DiskDriveObject("TotalCylinders").ToString
            PDDrive_Rec.TotalHeads = DiskDriveObject("TotalHeads").ToString
            PDDrive_Rec.TotalSectors = DiskDriveObject("TotalSectors").ToString
            PDDrive_Rec.TotalTracks = DiskDriveObject("TotalTracks").ToString
            PDDrive_Rec.TracksPerCylinder = DiskDriveObject("TracksPerCylinder").ToString
            PDDrive_Rec.SectorsPerTrack = DiskDriveObject("SectorsPerTrack").ToString

            ' DB_SQL_HW_PhysicalDisks can return several statements per drive, and all of them are
            ' queued in order.
            For Each S As String In DB_SQL_HW_PhysicalDisks(PDDrive_Rec)
                Sql_Str.Add(S)
            Next

            Str = Str & GetTableHeader()
            ' The Description row is added only when it differs from Name, which avoids repeating
            ' the same text.
            If DiskDriveObject("Name").ToString = DiskDriveObject("Description").ToString Then
                Str = Str & GetRow("Name", DiskDriveObject("Name").ToString)
            Else
                Str = Str & GetRow("Name", DiskDriveObject("Name").ToString)
                Str = Str & GetRow("Description", DiskDriveObject("Description").ToString)
            End If
            Str = Str & GetRow("Manufacturer", DiskDriveObject("Manufacturer").ToString)
            Str = Str & GetRow("Model", DiskDriveObject("Model").ToString)
            Str = Str & GetRow("SerialNumber", DiskDriveObject("SerialNumber").ToString)
            Str = Str & GetRow("FirmwareRevision", DiskDriveObject("FirmwareRevision").ToString)
            Str = Str & GetRow("DeviceID", DiskDriveObject("DeviceID").ToString)
            Str = Str & GetRow("BytesPerSector", DiskDriveObject("").ToString)

            ' One row per entry of the array property, so a drive with three capability
            ' descriptions gets three rows with the same label.
            For Each CapabilityDescriptions_Rec In DiskDriveObject("CapabilityDescriptions")
                Str = Str & GetRow("CapabilityDescriptions", CapabilityDescriptions_Rec.ToString)
            Next

            Str = Str & GetRow("CompressionMethod", DiskDriveObject("CompressionMethod").ToString)
            ' The numeric code selects a text from ErrorArray; for example, code 22 shows "Device
            ' is disabled.", and a code above 40 throws, so the row is skipped.
            Str = Str & GetRow("ConfigManagerErrorCode", ErrorArray(CInt(DiskDriveObject("ConfigManagerErrorCode"))))
            Str = Str & GetRow("ConfigManagerUserConfig", DiskDriveObject("ConfigManagerUserConfig").ToString)
            Str = Str & GetRow("CreationClassName", DiskDriveObject("CreationClassName").ToString)
            Str = Str & GetRow("DefaultBlockSize", DiskDriveObject("DefaultBlockSize").ToString)
            Str = Str & GetRow("MinBlockSize", DiskDriveObject("MinBlockSize").ToString)
            Str = Str & GetRow("MaxBlockSize", DiskDriveObject("MaxBlockSize").ToString)
            Str = Str & GetRow("ErrorCleared", DiskDriveObject("ErrorCleared").ToString)
            Str = Str & GetRow("ErrorDescription", DiskDriveObject("ErrorDescription").ToString)
            Str = Str & GetRow("ErrorMethodology", DiskDriveObject("ErrorMethodology").ToString)

            Str = Str & GetRow("Index", DiskDriveObject("Index").ToString)
            Str = Str & GetRow("InterfaceType", DiskDriveObject("InterfaceType").ToString)
            Str = Str & GetRow("LastErrorCode", DiskDriveObject("LastErrorCode").ToString)
            Str = Str & GetRow("MaxMediaSize", DiskDriveObject("MaxMediaSize").ToString)
            Str = Str & GetRow("MediaLoaded", DiskDriveObject("MediaLoaded").ToString)

            Str = Str & GetRow("MediaType", DiskDriveObject("MediaType").ToString)
            Str = Str & GetRow("NumberOfMediaSupported", DiskDriveObject("NumberOfMediaSupported").ToString)
            Str = Str & GetRow("Partitions", DiskDriveObject("Partitions").ToString)
            Str = Str & GetRow("PNPDeviceID", DiskDriveObject("PNPDeviceID").ToString)

            For Each PowerManagementCapabilities_Rec In DiskDriveObject("PowerManagementCapabilities")
                ' Each capability value becomes its own row. For example, the values 3 and 4
                ' produce the "Enabled" and "Power Saving Modes" texts.
                Str = Str & GetRow("PowerManagementCapabilities", PowerManagementArray(CInt(PowerManagementCapabilities_Rec)))
            Next

            Str = Str & GetRow("PowerManagementSupported", DiskDriveObject("PowerManagementSupported").ToString)
            Str = Str & GetRow("SCSIBus", DiskDriveObject("SCSIBus").ToString)
            Str = Str & GetRow("SCSILogicalUnit", DiskDriveObject("SCSILogicalUnit").ToString)
            Str = Str & GetRow("SCSIPort", DiskDriveObject("SCSIPort").ToString)
            Str = Str & GetRow("SCSITargetId", DiskDriveObject("SCSITargetId").ToString)
            Str = Str & GetRow("SectorsPerTrack", DiskDriveObject("SectorsPerTrack").ToString)
            Str = Str & GetRow("Signature", DiskDriveObject("Signature").ToString)
            ' Bytes are divided by 1024 into kilobytes, then integer-divided by 1024 into whole
            ' megabytes.
            Str = Str & GetRow("Size (Mbytes)", (DiskDriveObject("Size") / 1024 \ 1024).ToString)
            Str = Str & GetRow("Status", DiskDriveObject("Status").ToString)
            Str = Str & GetRow("TotalCylinders", DiskDriveObject("TotalCylinders").ToString)
            Str = Str & GetRow("TotalHeads", DiskDriveObject("TotalHeads").ToString)
            Str = Str & GetRow("TotalSectors", DiskDriveObject("TotalSectors").ToString)
            Str = Str & GetRow("TotalTracks", DiskDriveObject("TotalTracks").ToString)
            Str = Str & GetRow("TracksPerCylinder", DiskDriveObject("TracksPerCylinder").ToString)
            Str = Str & GetTableFooter()
            ' Same append-into-empty-first-slot rule as for logical disks, here keyed on
            ' Description.
            If Not IsNothing(System_Rec.PhysicalDiskDrives_Rec_Array(0).Description) Then ReDim Preserve System_Rec.PhysicalDiskDrives_Rec_Array(System_Rec.PhysicalDiskDrives_Rec_Array.Length)
            System_Rec.PhysicalDiskDrives_Rec_Array(System_Rec.PhysicalDiskDrives_Rec_Array.Length - 1) = PDDrive_Rec
        Next

        ' If neither query returned an instance, the whole buffer is replaced with a single
        ' placeholder line.
        If DataFound = False Then Str = "          * * * No Data Available * * *" & vbCrLf
        ' Writes the collected HTML, or the placeholder, into the file opened by
        ' DisplayOutputHeader.
        DisplayOutput(FName, Str, True)


    End Function
#End Region

End Module
