' Reads six WMI hardware classes (device memory ranges, DMA channels, IRQ resources, keyboards,
' memory devices and onboard devices) and writes each one as its own HTML report in the hardware
' output directory. All six Show routines follow the same steps: build the file path, write the
' page start with DisplayOutputHeader, build table markup in the shared module-level Str with
' GetTableHeader, GetRow and GetTableFooter, then pass Str to DisplayOutput. The keyboard and
' onboard-device routines also queue SQL on the shared Sql_Str and fill arrays on System_Rec.
' Option Strict Off lets a WMI property value of type Object serve directly as an array index in
' the lookup tables.
Option Strict Off
Option Explicit On

Partial Module Module1




#Region "Threading Routines"

    ''' <summary>
    ''' Writes one table for each Win32_DeviceMemoryAddress instance, showing its address range and
    ''' status.
    ''' </summary>
    Public Function ShowDeviceMemoryAddressInfo()
        ' A property that is null makes its .ToString throw, and Resume Next then skips the whole
        ' statement. So that row is left out of the table, but the loop goes on to the next item.
        On Error Resume Next

        Dim OutFile As String
        Dim objWMI As System.Management.ManagementObjectSearcher
        Dim objItem As System.Management.ManagementBaseObject
        Dim DataFound As Boolean

        OutFile = Outfile_HWDir() & "\DeviceMemoryAddress.Html"
        Call DisplayOutputHeader(OutFile, "Device Memory Address")

        ' Str is shared by every Show routine, so it must be cleared here or the previous report's
        ' tables would be written into this file.
        Str = ""

        ' Stays False only when the WMI query returns no instances; the check after the loop uses
        ' it.
        DataFound = False
        objWMI = New System.Management.ManagementObjectSearcher("Select * from Win32_DeviceMemoryAddress")

        For Each objItem In objWMI.Get

            DataFound = True
            Str = Str & GetTableHeader()

            ' A Description row is added only when it differs from Name. For example, Name "System
            ' board" with Description "System board" gives one row, while a different Description
            ' gives two.
            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            Str = Str & GetRow("Starting Address", objItem("StartingAddress").ToString)
            Str = Str & GetRow("Ending Address", objItem("EndingAddress").ToString)
            Str = Str & GetRow("Status", objItem("Status").ToString)

            Str = Str & GetTableFooter()

        Next objItem

        ' Because DataFound can only be False when the loop never ran, Str is still empty here, so
        ' the notice replaces nothing.
        If DataFound = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        Call DisplayOutput(OutFile, Str, True)

    End Function
    ''' <summary>
    ''' Writes one table for each Win32_DMAChannel instance. The numeric properties are written as
    ''' raw values, with no lookup tables.
    ''' </summary>
    Public Function ShowDMAChannelInfo()
        On Error Resume Next

        Dim OutFile As String
        Dim objWMI As System.Management.ManagementObjectSearcher
        Dim objItem As System.Management.ManagementBaseObject
        Dim DataFound As Boolean

        OutFile = Outfile_HWDir() & "\DMAChannel.Html"
        Call DisplayOutputHeader(OutFile, "DMA Channel")

        Str = ""

        DataFound = False
        objWMI = New System.Management.ManagementObjectSearcher("Select * from Win32_DMAChannel")

        For Each objItem In objWMI.Get

            DataFound = True
            Str = Str & GetTableHeader()

            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            ' Each GetRow call is a separate statement, so a null property drops only its own row
            ' and not the rest of the table.
            Str = Str & GetRow("Address Size", objItem("AddressSize").ToString)
            Str = Str & GetRow("Availability", objItem("Availability").ToString)
            Str = Str & GetRow("Byte Mode", objItem("ByteMode").ToString)
            Str = Str & GetRow("Channel Timing", objItem("ChannelTiming").ToString)
            Str = Str & GetRow("DMA Channel", objItem("DMAChannel").ToString)
            Str = Str & GetRow("Maximum Transfer Size", objItem("MaxTransferSize").ToString)
            Str = Str & GetRow("Type C Timing", objItem("TypeCTiming").ToString)
            Str = Str & GetRow("Word Mode", objItem("WordMode").ToString)
            Str = Str & GetRow("Status", objItem("Status").ToString)

            Str = Str & GetTableFooter()

        Next objItem

        If DataFound = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        Call DisplayOutput(OutFile, Str, True)

    End Function
    ''' <summary>
    ''' Writes one table for each Win32_IRQResource instance and turns the Availability code into
    ''' text through a local lookup table.
    ''' </summary>
    Public Function ShowIRQSettingsInfo()
        On Error Resume Next

        ' The array has eleven slots, indices 0 to 10, but only 0 to 4 are filled. Codes 5 to 10
        ' index an unset slot.
        Dim Availability(10) As String
        Availability(0) = "Other"
        Availability(1) = "Unknown"
        Availability(2) = "Available"
        Availability(3) = "In Use or Not Available"
        Availability(4) = "In Use and Available or Shareable"
        Dim OutFile As String
        Dim objWMI As System.Management.ManagementObjectSearcher
        Dim objItem As System.Management.ManagementBaseObject
        Dim DataFound As Boolean

        OutFile = Outfile_HWDir() & "\IRQSettings.Html"
        Call DisplayOutputHeader(OutFile, "IRQ Settings")

        Str = ""

        DataFound = False
        objWMI = New System.Management.ManagementObjectSearcher("Select * from Win32_IRQResource")

        For Each objItem In objWMI.Get

            DataFound = True
            Str = Str & GetTableHeader()

            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            ' The WMI value is converted to an index at run time. For example, 3 gives "In Use or
            ' Not Available". A code above 10 throws, and Resume Next drops this row.
            Str = Str & GetRow("Availability", Availability(objItem("Availability")))
            Str = Str & GetRow("Hardware", objItem("Hardware").ToString)
            Str = Str & GetRow("IRQ Number", objItem("IRQNumber").ToString)
            Str = Str & GetRow("Trigger Level", objItem("TriggerLevel").ToString)
            Str = Str & GetRow("Trigger Type", objItem("TriggerType").ToString)
            Str = Str & GetRow("Status", objItem("Status").ToString)

            Str = Str & GetTableFooter()

        Next objItem

        If DataFound = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        Call DisplayOutput(OutFile, Str, True)

    End Function
    ''' <summary>
    ''' Writes one table for each Win32_Keyboard instance. It also queues SQL that replaces this
    ''' system's HW_Keyboards rows and fills System_Rec.KeyBoards_Rec_Array with one record per
    ''' keyboard.
    ''' </summary>
    Public Function ShowKeyboardInfo()

        ' Runs before On Error Resume Next and leaves a single default element. Its unset
        ' Description is the "array still empty" marker checked later in the loop.
        ReDim System_Rec.KeyBoards_Rec_Array(0)

        On Error Resume Next

        Dim OutFile As String
        Dim objWMI As System.Management.ManagementObjectSearcher
        Dim objItem As System.Management.ManagementBaseObject
        Dim DataFound As Boolean
        Dim Item_Rec As KeyBoards_Type

        OutFile = Outfile_HWDir() & "\Keyboard.Html"
        Call DisplayOutputHeader(OutFile, "Keyboard")

        Str = ""


        ' The DELETE queued next comes before any per-keyboard statement. So when Sql_Str is run
        ' in order, old rows for this Systems_ID are removed even if no keyboard is found.
        DataFound = False

        ' Build SQL
        Sql_Str.Add("DELETE FROM [HW_Keyboards] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        objWMI = New System.Management.ManagementObjectSearcher("Select * from Win32_Keyboard")
        For Each objItem In objWMI.Get
            DataFound = True

            With Item_Rec
                ' The fields are cleared before being read. If a later .ToString fails and its
                ' assignment is skipped, the field holds "" and not the previous keyboard's value.
                .Description = ""
                .Layout = ""
                .Manufacturer = ""
                .NumberOfFunctionKeys = ""

                .Description = objItem("Description").ToString
                ' A blank or whitespace-only Description falls back to the device Name, so the
                ' stored record always tries to carry some label.
                If .Description.Trim = "" Then
                    .Description = objItem("Name").ToString
                End If
                .Manufacturer = objItem("Manufacturer").ToString
                .Layout = objItem("Layout").ToString
                .NumberOfFunctionKeys = objItem("NumberOfFunctionKeys").ToString

                ' DB_SQL_KeyBoards is called only after every field is set. Each statement it
                ' returns is added to Sql_Str after the DELETE.
                For Each item As String In DB_SQL_KeyBoards(Item_Rec)
                    Sql_Str.Add(item)
                Next
            End With


            Str = Str & GetTableHeader()

            ' The HTML table reads straight from objItem, not from Item_Rec, so the
            ' blank-Description fallback applies only to the stored record.
            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            Str = Str & GetRow("Device ID", objItem("DeviceID").ToString)
            Str = Str & GetRow("Is Locked", objItem("IsLocked").ToString)
            Str = Str & GetRow("Layout", objItem("Layout").ToString)
            Str = Str & GetRow("Number of Function Keys", objItem("NumberOfFunctionKeys").ToString)
            Str = Str & GetRow("Password", objItem("Password").ToString)
            Str = Str & GetRow("PNP Device ID", objItem("PNPDeviceID").ToString)

            Str = Str & GetTableFooter()

            ' Growth rule: the first keyboard fills slot 0, whose Description is still Nothing.
            ' After that, slot 0 holds at least "", so each later keyboard grows the array by one.
            ' For example, for the second keyboard, Length 1 becomes ReDim (1), Length 2.
            If Not IsNothing(System_Rec.KeyBoards_Rec_Array(0).Description) Then
                ReDim Preserve System_Rec.KeyBoards_Rec_Array(System_Rec.KeyBoards_Rec_Array.Length)
            End If
            ' Always writes to the last slot: slot 0 for the first keyboard, or the slot just
            ' added by the ReDim Preserve. With no keyboards, the array stays as one default
            ' element.
            System_Rec.KeyBoards_Rec_Array(System_Rec.KeyBoards_Rec_Array.Length - 1) = Item_Rec

        Next objItem

        If DataFound = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        Call DisplayOutput(OutFile, Str, True)

    End Function
    ''' <summary>
    ''' Writes one table for each Win32_MemoryDevice instance and turns the Access,
    ''' ConfigManagerErrorCode and ErrorInfo codes into text through local lookup tables.
    ''' </summary>
    Public Function ShowMemoryDevicesInfo()
        On Error Resume Next

        ' Eleven slots, but only 0 to 4 are filled; higher codes up to 10 index an unset slot.
        Dim Access(10) As String
        Access(0) = "Unknown"
        Access(1) = "Readable"
        Access(2) = "Writable"
        Access(3) = "Read/Write Supported"
        Access(4) = "Write Once"
        ' Indices 0 to 31 are all filled, so any code in that range maps to text; a code above 31
        ' throws and drops its row.
        Dim Config_Manager_Error_Code(31) As String
        Config_Manager_Error_Code(0) = "Device is working properly."
        Config_Manager_Error_Code(1) = "Device is not configured correctly."
        Config_Manager_Error_Code(2) = "Windows cannot load the driver for this device."
        Config_Manager_Error_Code(3) = "Driver for this device might be corrupted, or the system may be low on memory or other resources."
        Config_Manager_Error_Code(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        Config_Manager_Error_Code(5) = "Driver for the device requires a resource that Windows cannot manage."
        Config_Manager_Error_Code(6) = "Boot configuration for the device conflicts with other devices."
        Config_Manager_Error_Code(7) = "Cannot filter."
        Config_Manager_Error_Code(8) = "Driver loader for the device is missing."
        Config_Manager_Error_Code(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        Config_Manager_Error_Code(10) = "Device cannot start."
        Config_Manager_Error_Code(11) = "Device failed."
        Config_Manager_Error_Code(12) = "Device cannot find enough free resources to use."
        Config_Manager_Error_Code(13) = "Windows cannot verify the device's resources."
        Config_Manager_Error_Code(14) = "Device cannot work properly until the computer is restarted."
        Config_Manager_Error_Code(15) = "Device is not working properly due to a possible re-enumeration problem."
        Config_Manager_Error_Code(16) = "Windows cannot identify all of the resources that the device uses."
        Config_Manager_Error_Code(17) = "Device is requesting an unknown resource type."
        Config_Manager_Error_Code(18) = "Device drivers must be reinstalled."
        Config_Manager_Error_Code(19) = "Failure using the VxD loader."
        Config_Manager_Error_Code(20) = "Registry might be corrupted."
        Config_Manager_Error_Code(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        Config_Manager_Error_Code(22) = "Device is disabled."
        Config_Manager_Error_Code(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        Config_Manager_Error_Code(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        Config_Manager_Error_Code(25) = "Windows is still setting up the device."
        Config_Manager_Error_Code(26) = "Windows is still setting up the device."
        Config_Manager_Error_Code(27) = "Device does not have valid log configuration."
        Config_Manager_Error_Code(28) = "Device drivers are not installed."
        Config_Manager_Error_Code(29) = "Device is disabled. The device firmware did not provide the required resources."
        Config_Manager_Error_Code(30) = "Device is using an IRQ resource that another device is using."
        Config_Manager_Error_Code(31) = "Device is not working properly. Windows cannot load the required device drivers."
        ' Index 0 and indices 15 to 20 are never filled; only codes 1 to 14 have text.
        Dim Error_Information(20) As String
        Error_Information(1) = "Other"
        Error_Information(2) = "Unknown"
        Error_Information(3) = "OK"
        Error_Information(4) = "Bad Read"
        Error_Information(5) = "Parity Error"
        Error_Information(6) = "Single-Bit Error"
        Error_Information(7) = "Double-Bit Error"
        Error_Information(8) = "Multi-Bit Error"
        Error_Information(9) = "Nibble Error"
        Error_Information(10) = "Checksum Error"
        Error_Information(11) = "CRC Error"
        Error_Information(12) = "Corrected Single-Bit Error"
        Error_Information(13) = "Corrected Error"
        Error_Information(14) = "Uncorrectable Error"
        Dim OutFile As String
        Dim objWMI As System.Management.ManagementObjectSearcher
        Dim objItem As System.Management.ManagementBaseObject
        Dim DataFound As Boolean

        OutFile = Outfile_HWDir() & "\MemoryDevices.Html"
        Call DisplayOutputHeader(OutFile, "Memory Devices")

        Str = ""

        DataFound = False
        objWMI = New System.Management.ManagementObjectSearcher("Select * from Win32_MemoryDevice")

        For Each objItem In objWMI.Get

            DataFound = True
            Str = Str & GetTableHeader()

            ' Unlike the other routines, there is no Name or Description row here; each table
            ' starts with DeviceID.
            Str = Str & GetRow("Device ID", objItem("DeviceID").ToString)
            Str = Str & GetRow("NumberOfBlocks", objItem("NumberOfBlocks").ToString)
            Str = Str & GetRow("BlockSize", objItem("BlockSize").ToString)
            ' The same conversion applies as in the IRQ lookup: the WMI value becomes the index,
            ' for example 3 gives "Read/Write Supported". An index past the array end throws and
            ' only this row is skipped.
            Str = Str & GetRow("Access", Access(objItem("Access")))
            Str = Str & GetRow("Config Manager Error Code", Config_Manager_Error_Code(objItem("ConfigManagerErrorCode")))
            Str = Str & GetRow("Error Description", objItem("ErrorDescription").ToString)
            Str = Str & GetRow("Error Information", Error_Information(objItem("ErrorInfo")))
            Str = Str & GetRow("Error Methodology", objItem("ErrorMethodology").ToString)
            Str = Str & GetRow("Error Time", objItem("ErrorTime").ToString)
            Str = Str & GetRow("Starting Address", objItem("StartingAddress").ToString)
            Str = Str & GetRow("Ending Address", objItem("EndingAddress").ToString)
            Str = Str & GetRow("Purpose", objItem("Purpose").ToString)
            Str = Str & GetRow("Status", objItem("Status").ToString)

            Str = Str & GetTableFooter()

        Next objItem

        If DataFound = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        Call DisplayOutput(OutFile, Str, True)

    End Function
    ''' <summary>
    ''' Writes one table for each Win32_OnBoardDevice instance. It also queues SQL that replaces
    ''' this system's HW_OnboardDevices rows and fills System_Rec.OnboardDevices_Rec_Array,
    ''' following the same steps as the keyboard routine.
    ''' </summary>
    Public Function ShowOnboardDevicesInfo()

        ' This resets the array to a single default element before error trapping starts. Its
        ' Nothing Description marks the array as still empty.
        ReDim System_Rec.OnboardDevices_Rec_Array(0)

        On Error Resume Next

        Dim OutFile As String
        ' Slots 1 to 7 are filled; 0 and 8 to 10 are left unset.
        Dim Device_Type(10) As String
        Dim objWMI As System.Management.ManagementObjectSearcher
        Dim objItem As System.Management.ManagementBaseObject
        Dim DataFound As Boolean
        Dim Item_Rec As OnboardDevices_Type

        OutFile = Outfile_HWDir() & "\OnboardDevices.Html"
        Device_Type(1) = "Other"
        Device_Type(2) = "Unknown"
        Device_Type(3) = "Video"
        Device_Type(4) = "SCSI Controller"
        Device_Type(5) = "Ethernet"
        Device_Type(6) = "Token Ring"
        Device_Type(7) = "Sound"
        Call DisplayOutputHeader(OutFile, "Onboard Devices")

        Str = ""

        DataFound = False

        ' Build SQL
        Sql_Str.Add("DELETE FROM [HW_OnboardDevices] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        objWMI = New System.Management.ManagementObjectSearcher("Select * from Win32_OnBoardDevice")
        For Each objItem In objWMI.Get
            DataFound = True

            ' The fields are reset so a skipped assignment leaves "" and not data from the
            ' previous device.
            With Item_Rec
                .Manufacturer = ""
                .Description = ""
                .PartNumber = ""
                .DeviceType = ""
                .SKUNumber = ""

                .Description = objItem("Description").ToString
                If .Description.Trim = "" Then
                    .Description = objItem("Name").ToString
                End If
                .Manufacturer = objItem("Manufacturer").ToString
                .PartNumber = objItem("PartNumber").ToString
                ' The stored record keeps the raw numeric DeviceType text, while the HTML row
                ' below shows the Device_Type lookup text. So the database and the report show
                ' this field differently.
                .DeviceType = objItem("DeviceType").ToString
                ' The WMI property is named SKU but is stored in the record's SKUNumber field.
                .SKUNumber = objItem("SKU").ToString

                For Each item As String In DB_SQL_OnboardDevices(Item_Rec)
                    Sql_Str.Add(item)
                Next
            End With

            Str = Str & GetTableHeader()

            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            Str = Str & GetRow("Manufacturer", objItem("Manufacturer").ToString)
            Str = Str & GetRow("Model", objItem("Model").ToString)
            Str = Str & GetRow("Tag", objItem("Tag").ToString)
            Str = Str & GetRow("Version", objItem("Version").ToString)
            Str = Str & GetRow("Part Number", objItem("PartNumber").ToString)
            ' For example, DeviceType 5 shows "Ethernet". A code above 10 throws and this row is
            ' skipped.
            Str = Str & GetRow("Device Type", Device_Type(objItem("DeviceType")))
            Str = Str & GetRow("SKU Number", objItem("SKU").ToString)

            Str = Str & GetTableFooter()

            ' The same growth rule applies as for keyboards: the first device fills slot 0, and
            ' each later one adds a slot through ReDim Preserve before being written to the last
            ' index.
            If Not IsNothing(System_Rec.OnboardDevices_Rec_Array(0).Description) Then
                ReDim Preserve System_Rec.OnboardDevices_Rec_Array(System_Rec.OnboardDevices_Rec_Array.Length)
            End If
            System_Rec.OnboardDevices_Rec_Array(System_Rec.OnboardDevices_Rec_Array.Length - 1) = Item_Rec

        Next objItem

        ' With no onboard devices, the DELETE is still queued, and the record array stays as one
        ' default element.
        If DataFound = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        ' Str now holds either all the device tables or the no-data notice; DisplayOutput gets the
        ' same path that DisplayOutputHeader started.
        Call DisplayOutput(OutFile, Str, True)

    End Function

#End Region

End Module
