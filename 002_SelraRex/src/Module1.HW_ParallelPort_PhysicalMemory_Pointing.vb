' Builds three hardware report pages (parallel ports, physical memory arrays and pointing devices)
' by querying WMI classes through ManagementObjectSearcher and turning each returned object into
' an HTML table of label and value rows with GetTableHeader, GetRow and GetTableFooter. Each
' function opens its page with DisplayOutputHeader, gathers rows in the shared Str field and hands
' the finished text to DisplayOutput. Numeric WMI codes become text through local lookup arrays
' indexed by the raw value. The parallel port pass also fills System_Rec.ParallelPorts__Rec_Array
' and queues SQL in Sql_Str, and the memory pass sets System_Rec.MemoryMax and MemoryBanks.
Imports System.Collections.Specialized

Partial Public Module Module1


    ''' <summary>
    ''' Each port found yields one HTML table, one entry in System_Rec.ParallelPorts__Rec_Array and
    ''' the insert statements from DB_SQL_ParallelPorts. Because of On Error Resume Next, a property
    ''' that is Nothing makes its ToString throw and the whole statement is skipped, so that row is
    ''' simply left out of the table.
    ''' </summary>
    Function ShowParallelPortInfo()
        ' Starts the array with one empty slot whose Description is Nothing; the append logic at
        ' the end of the loop relies on that to tell whether slot 0 is still unused.
        ReDim System_Rec.ParallelPorts__Rec_Array(0)
        '----------------------------------------------------------------
        On Error Resume Next
        '----------------------------------------------------------------

        Dim FileName As String = Outfile_HWDir() + "\ParallelPort.Html"

        ' Lookup for the Availability code; entries 0 and 18 to 20 are never set, so those codes
        ' look up Nothing and that Nothing is passed to GetRow.
        Dim PctOperation(20) As String
        PctOperation(1) = "Other"
        PctOperation(2) = "Unknown"
        PctOperation(3) = "Running or Full Power"
        PctOperation(4) = "Warning"
        PctOperation(5) = "In Test"
        PctOperation(6) = "Not Applicable"
        PctOperation(7) = "Power Off"
        PctOperation(8) = "Off Line"
        PctOperation(9) = "Off Duty"
        PctOperation(10) = "Degraded"
        PctOperation(11) = "Not Installed"
        PctOperation(12) = "Install Error"
        PctOperation(13) = "Power Save - Unknown- The device is known to be in a power save mode, but its exact status is unknown."
        PctOperation(14) = "Power Save - Low Power Mode - The device is in a power save state but still functioning, and may exhibit degraded performance."
        PctOperation(15) = "Power Save - Standby - The device is not functioning, but could be brought to full power quickly."
        PctOperation(16) = "Power Cycle"
        PctOperation(17) = "Power Save - Warning - The device is in a warning state, though also in a power "

        ' Covers every code from 0 to 31; a code above 31 raises an index error and the Config
        ' Manager row is skipped.
        Dim ConfigManagerErrorCode(31) As String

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

        ' Filled only from 1 to 47 of 55 slots; codes 0 and 48 to 55 look up Nothing, and codes
        ' above 55 make the row drop out.
        Dim ProtocolSupported(55) As String

        ProtocolSupported(1) = "Other"
        ProtocolSupported(2) = "Unknown"
        ProtocolSupported(3) = "EISA"
        ProtocolSupported(4) = "ISA"
        ProtocolSupported(5) = "PCI"
        ProtocolSupported(6) = "ATA/ATAPI"
        ProtocolSupported(7) = "Flexible Diskette"
        ProtocolSupported(8) = "1496"
        ProtocolSupported(9) = "SCSI Parallel Interface"
        ProtocolSupported(10) = "SCSI Fibre Channel Protocol"
        ProtocolSupported(11) = "SCSI Serial Bus Protocol"
        ProtocolSupported(12) = "SCSI Serial Bus Protocol-2 (1394)"
        ProtocolSupported(13) = "SCSI Serial Storage Architecture"
        ProtocolSupported(14) = "VESA"
        ProtocolSupported(15) = "PCMCIA"
        ProtocolSupported(16) = "Universal Serial Bus"
        ProtocolSupported(17) = "Parallel Protocol"
        ProtocolSupported(18) = "ESCON"
        ProtocolSupported(19) = "Diagnostic"
        ProtocolSupported(20) = "I2C"
        ProtocolSupported(21) = "Power"
        ProtocolSupported(22) = "HIPPI"
        ProtocolSupported(23) = "MultiBus"
        ProtocolSupported(24) = "VME"
        ProtocolSupported(25) = "IPI"
        ProtocolSupported(26) = "IEEE-488"
        ProtocolSupported(27) = "RS232"
        ProtocolSupported(28) = "IEEE 802.3 10BASE5"
        ProtocolSupported(29) = "IEEE 802.3 10BASE2"
        ProtocolSupported(30) = "IEEE 802.3 1BASE5"
        ProtocolSupported(31) = "IEEE 802.3 10BROAD36"
        ProtocolSupported(32) = "IEEE 802.3 100BASEVG"
        ProtocolSupported(33) = "IEEE 802.5 Token-Ring"
        ProtocolSupported(34) = "ANSI X3T9.5 FDDI"
        ProtocolSupported(35) = "MCA"
        ProtocolSupported(36) = "ESDI"
        ProtocolSupported(37) = "IDE"
        ProtocolSupported(38) = "CMD"
        ProtocolSupported(39) = "ST506"
        ProtocolSupported(40) = "DSSI"
        ProtocolSupported(41) = "QIC2"
        ProtocolSupported(42) = "Enhanced ATA/IDE"
        ProtocolSupported(43) = "AGP"
        ProtocolSupported(44) = "TWIRP (two-way infrared)"
        ProtocolSupported(45) = "FIR (fast infrared)"
        ProtocolSupported(46) = "SIR (serial infrared)"
        ProtocolSupported(47) = "IrBus"

        DisplayOutputHeader(FileName, "Parallel Ports")

        ' Str is not local, so it is cleared here; otherwise text left over from an earlier report
        ' would start this page.
        Str = ""
        Dim Rec_Count As Boolean = False

        ' Queued ahead of the inserts added in the loop, so a rerun replaces this system's stored
        ' ports instead of adding duplicates. Single quotes in the ID are doubled to keep the SQL
        ' string literal intact.
        Sql_Str.Add("DELETE FROM [HW_ParallelPorts] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString().Replace("'", "''") & "'")

        Dim Ports_Rec As ParallelPorts_Type

        ' Marks that at least one port came back, so the no-data message further down is not used.
        Dim Mgmt_Query = New System.Management.ManagementObjectSearcher("Select * from Win32_ParallelPort")

        For Each Mgmt_Obj In Mgmt_Query.Get()
            Rec_Count = True

            ' The record is reused on every pass. Clearing these fields first means a property
            ' that fails to read stays empty instead of keeping the previous port's value.
            Ports_Rec.Manufacturer = ""
            Ports_Rec.Description = ""
            Ports_Rec.DeviceID = ""

            Ports_Rec.Description = Mgmt_Obj("Description").ToString()

            ' A blank Description falls back to Name, so the stored record carries a readable
            ' label.
            If Ports_Rec.Description.Trim = "" Then
                Ports_Rec.Description = Mgmt_Obj("Name").ToString()
            End If
            Ports_Rec.Manufacturer = Mgmt_Obj("Manufacturer").ToString()
            Ports_Rec.DeviceID = Mgmt_Obj("DeviceID").ToString()

            ' Runs after the three fields are read, so the generated statements use this port's
            ' values; each statement is appended to the shared Sql_Str queue.
            For Each item In DB_SQL_ParallelPorts(Ports_Rec)
                Sql_Str.Add(item)
            Next

            Str = Str & GetTableHeader()

            ' Name is always shown. Description gets its own row only when it differs, which
            ' avoids printing the same text twice.
            If Mgmt_Obj("Name").ToString() = Mgmt_Obj("Description").ToString() Then
                Str = Str & GetRow("Name", Mgmt_Obj("Name").ToString())
            Else
                Str = Str & GetRow("Name", Mgmt_Obj("Name").ToString())
                Str = Str & GetRow("Description", Mgmt_Obj("Description").ToString())
            End If

            Str = Str & GetRow("Device ID", Mgmt_Obj("DeviceID").ToString())
            ' The raw Availability value is used directly as the array index; for example a value
            ' of 3 shows "Running or Full Power".
            Str = Str & GetRow("Availability", PctOperation(Mgmt_Obj("Availability")))

            ' Adds one row per entry of the capability array, all under the same label. If the
            ' property is Nothing, the loop raises an error and no capability rows appear.
            For Each Devices As Object In Mgmt_Obj("CapabilityDescriptions")
                Str = Str & GetRow("CapabilityDescriptions", Devices.ToString())
            Next
            Str = Str & GetRow("OS Auto Discovered", Mgmt_Obj("OSAutoDiscovered").ToString())
            Str = Str & GetRow("Error Description", Mgmt_Obj("ErrorDescription").ToString())
            Str = Str & GetRow("PNP Device ID", Mgmt_Obj("PNPDeviceID").ToString())

            ' As with Availability, the raw code is the index; 17 shows "Parallel Protocol".
            Str = Str & GetRow("Protocol Supported", ProtocolSupported(Mgmt_Obj("ProtocolSupported")))

            Str = Str & GetRow("Config Manager Error Code", ConfigManagerErrorCode(Mgmt_Obj("ConfigManagerErrorCode")))
            Str = Str & GetRow("Status", Mgmt_Obj("Status").ToString())

            Str = Str & GetTableFooter()

            ' Grows the array only once slot 0 is in use. The first port goes into slot 0 with no
            ' resize; the second finds slot 0 filled, grows the length from 1 to 2 and is stored
            ' at index 1. With no ports, the array keeps its single empty slot.
            If Not IsNothing(System_Rec.ParallelPorts__Rec_Array(0).Description) Then
                ReDim Preserve System_Rec.ParallelPorts__Rec_Array(System_Rec.ParallelPorts__Rec_Array.Length)
            End If
            System_Rec.ParallelPorts__Rec_Array(System_Rec.ParallelPorts__Rec_Array.Length - 1) = Ports_Rec

        Next

        ' With no WMI objects, the accumulated text is replaced by a single notice line, so the
        ' page still gets written.
        If Rec_Count = False Then
            Str = "          * * * No Data Available * * *" + vbNewLine
        End If

        DisplayOutput(FileName, Str, True)

    End Function

    ''' <summary>
    ''' Reports only memory arrays whose Use code maps to "System Memory". Every matching array
    ''' overwrites System_Rec.MemoryMax and MemoryBanks, so when there are several, the last one
    ''' returned wins.
    ''' </summary>
    Function ShowPhysicalMemoryInfo()
        '----------------------------------------------------------------
        On Error Resume Next
        '----------------------------------------------------------------

        Dim FileName As String = Outfile_HWDir() + "\PhysicalMemory.Html"

        ' Both lookups set indexes 0 to 7 of 10; codes 8 to 10 look up Nothing and larger codes
        ' make their row drop out.
        Dim MemoryErrorCorrection(10) As String
        MemoryErrorCorrection(0) = "Reserved"
        MemoryErrorCorrection(1) = "Other"
        MemoryErrorCorrection(2) = "Unknown"
        MemoryErrorCorrection(3) = "None"
        MemoryErrorCorrection(4) = "Parity"
        MemoryErrorCorrection(5) = "Single-bit ECC"
        MemoryErrorCorrection(6) = "Multi-bit ECC"
        MemoryErrorCorrection(7) = "CRC"

        Dim MemoryUse(10) As String
        MemoryUse(0) = "Reserved"
        MemoryUse(1) = "Other"
        MemoryUse(2) = "Unknown"
        MemoryUse(3) = "System Memory"
        MemoryUse(4) = "Video Memory"
        MemoryUse(5) = "Flash Memory"
        MemoryUse(6) = "Nonvolatile RAM"
        MemoryUse(7) = "Cache Memory"

        DisplayOutputHeader(FileName, "Physical Memory")

        Str = ""
        Dim Rec_Count As Boolean = False

        Dim Mgmt_Query = New System.Management.ManagementObjectSearcher("Select * from Win32_PhysicalMemoryArray")

        For Each Mgmt_Obj In Mgmt_Query.Get()

            ' Arrays reporting other uses, such as video or flash memory, are skipped entirely and
            ' do not count as data. If Use cannot be read, the If statement errors out and
            ' execution resumes on the next statement inside the block, so that array is not
            ' reliably filtered.
            If MemoryUse(Mgmt_Obj("Use")) = "System Memory" Then
                Rec_Count = True

                Str = Str & GetTableHeader()

                If Mgmt_Obj("Name").ToString() = Mgmt_Obj("Description").ToString() Then
                    Str = Str & GetRow("Name", Mgmt_Obj("Name").ToString())
                Else
                    Str = Str & GetRow("Name", Mgmt_Obj("Name").ToString())
                    Str = Str & GetRow("Description", Mgmt_Obj("Description").ToString())
                End If

                Str = Str & GetRow("Manufacturer", Mgmt_Obj("Manufacturer").ToString())
                Str = Str & GetRow("Model", Mgmt_Obj("Model").ToString())
                Str = Str & GetRow("Version", Mgmt_Obj("Version").ToString())
                Str = Str & GetRow("Part Number", Mgmt_Obj("PartNumber").ToString())
                Str = Str & GetRow("Serial Number", Mgmt_Obj("SerialNumber").ToString())
                Str = Str & GetRow("SKU", Mgmt_Obj("SKU").ToString())
                Str = Str & GetRow("Tag", Mgmt_Obj("Tag").ToString())
                Str = Str & GetRow("HotSwappable", Mgmt_Obj("HotSwappable").ToString())

                ' Integer division by 1024 turns the kilobyte figure into whole megabytes,
                ' rounding down: 16777216 gives 16384. If MaxCapacity is missing, this statement
                ' fails and the row below shows whatever MemoryMax held before.
                System_Rec.MemoryMax = (Mgmt_Obj("MaxCapacity") \ 1024).ToString()
                Str = Str & GetRow("Maximum Capacity (Mbytes)", System_Rec.MemoryMax)

                Str = Str & GetRow("Memory Error Correction", MemoryErrorCorrection(Mgmt_Obj("MemoryErrorCorrection")))
                Str = Str & GetRow("Memory Use", MemoryUse(Mgmt_Obj("Use")))

                ' Stored on the system record before display; a failed read likewise leaves the
                ' earlier value in place for the row below.
                System_Rec.MemoryBanks = Mgmt_Obj("MemoryDevices").ToString()
                Str = Str & GetRow("Number of physical slots or sockets", System_Rec.MemoryBanks)
                Str = Str & GetRow("Status", Mgmt_Obj("Status").ToString())

                Str = Str & GetTableFooter()
            End If

        Next

        If Rec_Count = False Then
            Str = "          * * * No Data Available * * *" + vbNewLine
        End If

        DisplayOutput(FileName, Str, True)

    End Function

    ''' <summary>
    ''' Produces one table per device returned by Win32_PointingDevice. Unlike the parallel port
    ''' pass, nothing is stored on System_Rec and no SQL is queued.
    ''' </summary>
    Function ShowPointingDevicesInfo()
        '----------------------------------------------------------------
        On Error Resume Next
        '----------------------------------------------------------------

        Dim FileName As String = Outfile_HWDir() + "\PointingDevices.Html"

        ' Sparse lookup: codes 1 to 8 and 160 to 162 are set, and anything from 9 to 159 looks up
        ' Nothing. A USB mouse reporting 162 shows "USB".
        Dim DeviceInterface(162) As String
        DeviceInterface(1) = "Other"
        DeviceInterface(2) = "Unknown"
        DeviceInterface(3) = "Serial"
        DeviceInterface(4) = "PS/2"
        DeviceInterface(5) = "Infrared"
        DeviceInterface(6) = "HP-HIL"
        DeviceInterface(7) = "Bus Mouse"
        DeviceInterface(8) = "ADB (Apple Desktop Bus)"
        DeviceInterface(160) = "Bus Mouse DB-9"
        DeviceInterface(161) = "Bus Mouse Micro-DIN"
        DeviceInterface(162) = "USB"

        ' Codes 1 to 9 are named; 0 and 10 look up Nothing, and a code above 10 makes the Pointing
        ' Type row drop out.
        Dim PointingType(10) As String
        PointingType(1) = "Other"
        PointingType(2) = "Unknown"
        PointingType(3) = "Mouse"
        PointingType(4) = "Track Ball"
        PointingType(5) = "Track Point"
        PointingType(6) = "Glide Point"
        PointingType(7) = "Touch Pad"
        PointingType(8) = "Touch Screen"
        PointingType(9) = "Mouse - Optical Sensor"

        DisplayOutputHeader(FileName, "Pointing Devices")

        Str = ""
        Dim Rec_Count As Boolean = False

        Dim Mgmt_Query = New System.Management.ManagementObjectSearcher("Select * from Win32_PointingDevice")

        For Each Mgmt_Obj In Mgmt_Query.Get()
            Rec_Count = True

            Str = Str & GetTableHeader()

            If Mgmt_Obj("Name").ToString() = Mgmt_Obj("Description").ToString() Then
                Str = Str & GetRow("Name", Mgmt_Obj("Name").ToString())
            Else
                Str = Str & GetRow("Name", Mgmt_Obj("Name").ToString())
                Str = Str & GetRow("Description", Mgmt_Obj("Description").ToString())
            End If

            Str = Str & GetRow("Manufacturer", Mgmt_Obj("Manufacturer").ToString())

            Str = Str & GetRow("Device ID", Mgmt_Obj("DeviceID").ToString())
            Str = Str & GetRow("Device Interface", DeviceInterface(Mgmt_Obj("DeviceInterface")))

            ' These numeric properties are shown as WMI returns them, without translation. Any
            ' that is Nothing is omitted by the error handling rather than printed as blank.
            Str = Str & GetRow("Double Speed Threshold", Mgmt_Obj("DoubleSpeedThreshold").ToString())
            Str = Str & GetRow("Hardware Type", Mgmt_Obj("HardwareType").ToString())
            Str = Str & GetRow("INF File Name", Mgmt_Obj("InfFileName").ToString())
            Str = Str & GetRow("INF Section", Mgmt_Obj("InfSection").ToString())
            Str = Str & GetRow("Number Of Buttons", Mgmt_Obj("NumberOfButtons").ToString())
            Str = Str & GetRow("PNP Device ID", Mgmt_Obj("PNPDeviceID").ToString())

            Str = Str & GetRow("Pointing Type", PointingType(Mgmt_Obj("PointingType")))

            Str = Str & GetRow("Resolution", Mgmt_Obj("Resolution").ToString())
            Str = Str & GetRow("Sample Rate", Mgmt_Obj("SampleRate").ToString())
            Str = Str & GetTableFooter()
        Next

        ' Same fallback as the other reports: no devices means the page shows only the no-data
        ' notice.
        If Rec_Count = False Then
            Str = "          * * * No Data Available * * *" + vbNewLine
        End If

        DisplayOutput(FileName, Str, True)

    End Function

End Module
