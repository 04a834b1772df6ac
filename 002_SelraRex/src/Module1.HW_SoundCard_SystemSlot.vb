' Gathers sound device and system slot details from WMI and writes each set as an HTML page under
' the hardware output folder. Each function opens its page with DisplayOutputHeader, collects
' table markup in the module-level Str, and closes the page by passing Str to DisplayOutput, so
' Str is cleared at the start of each function. The sound card function also queues SQL in
' Sql_Str, a delete for the current system followed by insert lines, and stores one record per
' device in System_Rec.SoundCards_Rec_Array.
Imports System.DirectoryServices
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports System.Management
Imports System.ServiceProcess
Imports System.Reflection
Imports System.Math
Imports System.Collections.Specialized

Imports WUApiLib
Imports Microsoft.Win32

Imports Ionic.Zip

Partial Public Module Module1

    ' = = = = = = = = = = =
    '   Shared Constants 
    ' = = = = = = = = = = =
    ' = = = = = = = = = = =
    '   Module Variables 
    ' = = = = = = = = = = =

    ' = = = = = = = = = = =
    '   Functions 
    ' = = = = = = = = = = =

    Public Function ShowSoundCardInfo()

        ' Resets the array to a single empty slot before error trapping starts, so records from an
        ' earlier run never carry over and the growth check below sees an unfilled first slot.
        ReDim System_Rec.SoundCards_Rec_Array(0)

        ' From here on, any statement that throws is skipped and execution carries on with the
        ' next one. A missing WMI property therefore drops just that assignment or row rather than
        ' the whole page.
        On Error Resume Next

        Dim outfile As String
        Dim page_title As String
        Dim Sql_Line As String

        outfile = String.Concat(Outfile_HWDir, "\SoundCard.Html")

        '.Status Information

        Dim status_info(40) As String

        ' The table is indexed directly by ConfigManagerErrorCode. Entries 0 through 31 are filled
        ' and the rest of the 41 slots stay unset.
        status_info(0) = "Device is working properly."

        status_info(1) = "Device is not configured correctly."

        status_info(2) = "Windows cannot load the driver for this device."

        status_info(3) = "Driver for this device might be corrupted, or the system may be low on memory or other resources."

        status_info(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."

        status_info(5) = "Driver for the device requires a resource that Windows cannot manage."

        status_info(6) = "Boot configuration for the device conflicts with other devices."

        status_info(7) = "Cannot filter."

        status_info(8) = "Driver loader for the device is missing."

        status_info(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."

        status_info(10) = "Device cannot start."

        status_info(11) = "Device failed."

        status_info(12) = "Device cannot find enough free resources to use."

        status_info(13) = "Windows cannot verify the device's resources."

        status_info(14) = "Device cannot work properly until the computer is restarted."

        status_info(15) = "Device is not working properly due to a possible re-enumeration problem."

        status_info(16) = "Windows cannot identify all of the resources that the device uses."

        status_info(17) = "Device is requesting an unknown resource type."

        status_info(18) = "Device drivers must be reinstalled."

        status_info(19) = "Failure using the VxD loader."

        status_info(20) = "Registry might be corrupted."

        status_info(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."

        status_info(22) = "Device is disabled."

        status_info(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."

        status_info(24) = "Device is not present, not working properly, or does not have all of its drivers installed."

        status_info(25) = "Windows is still setting up the device."

        status_info(26) = "Windows is still setting up the device."

        status_info(27) = "Device does not have valid log configuration."

        status_info(28) = "Device drivers are not installed."

        status_info(29) = "Device is disabled. The device firmware did not provide the required resources."

        status_info(30) = "Device is using an IRQ resource that another device is using."

        status_info(31) = "Device is not working properly. Windows cannot load the required device drivers."

        page_title = "Sound Card"

        DisplayOutputHeader(outfile, page_title)        'Outputs File Header

        ' Str is shared module state and must be emptied here, or this page would also contain the
        ' previous page's markup.
        Str = ""

        ' Set by the first WMI instance. It decides below whether the page shows tables or the
        ' no-data message.
        Dim Rec_Count As Boolean = False

        'Clear Items that need to be refreshed first

        Sql_Str.Add("DELETE FROM [HW_SoundCards] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        ' Refilled for each device and then copied into the next array slot.
        Dim Rec As SoundCards_Type

        Dim objWMIService As ManagementObjectSearcher
        Dim objItem As ManagementBaseObject

        'Win32_SoundDevice class represents the capabilities and management capacity of the sound device

        objWMIService = New ManagementObjectSearcher("Select * from Win32_SoundDevice")

        For Each objItem In objWMIService.Get()

            Rec_Count = True

            ' Resetting the fields means that if a property read fails and is skipped, the field
            ' holds an empty string instead of the previous device's value.
            Rec.Manufacturer = ""
            Rec.Description = ""
            Rec.ProductName = ""

            '  Information

            Rec.Description = objItem("Description").ToString

            ' Falls back to Name when Description is blank. This includes the case where reading
            ' Description failed and the field kept the empty string set above.
            If Rec.Description.Trim = "" Then
                Rec.Description = objItem("Name").ToString
            End If

            Rec.Manufacturer = objItem("Manufacturer").ToString
            Rec.ProductName = objItem("ProductName").ToString

            '  Sound Cards Table
            For Each Sql_Line In DB_SQL_SoundCards(Rec)
                ' Inserts are queued after the DELETE added earlier, so running Sql_Str in order
                ' replaces this system's old sound card rows with the current ones.
                Sql_Str.Add(Sql_Line)
            Next

            '  .Name

            Str = Str & GetTableHeader()

            ' When Name and Description match, only one row is written so the table does not show
            ' the same text twice.
            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If

            Str = Str & GetRow("Manufacturer", objItem("Manufacturer").ToString)

            Str = Str & GetRow("Product Name", objItem("ProductName").ToString)

            Str = Str & GetRow("Device ID", objItem("DeviceID").ToString)

            ' The numeric code picks its message from status_info. For example, a code of 22 shows
            ' "Device is disabled." rather than the number.
            Str = Str & GetRow("Configuration Manager Error Code", status_info(CInt(objItem("ConfigManagerErrorCode"))))

            Str = Str & GetRow("DMA Buffer Size", objItem("DMABufferSize").ToString)

            Str = Str & GetRow("MPU 401 Address", objItem("MPU401Address").ToString)

            Str = Str & GetRow("PNP Device ID", objItem("PNPDeviceID").ToString)

            Str = Str & GetRow("Status Information", objItem("StatusInfo").ToString)

            Str = Str & GetTableFooter()

            ' Slot 0 is unfilled only before the first device, because each stored Rec has a
            ' Description of at least an empty string. The first device therefore fills slot 0,
            ' and each later one grows the array by one.
            If Not IsNothing(System_Rec.SoundCards_Rec_Array(0).Description) Then
                ' ReDim Preserve with an upper bound equal to the current Length adds exactly one
                ' slot. For example, Length 1 becomes upper bound 1, which is Length 2, and the
                ' next line writes index 1.
                ReDim Preserve System_Rec.SoundCards_Rec_Array(System_Rec.SoundCards_Rec_Array.Length)
            End If
            System_Rec.SoundCards_Rec_Array(System_Rec.SoundCards_Rec_Array.Length - 1) = Rec

        Next

        ' With no WMI instances, the placeholder replaces the empty Str, so the page still gets a
        ' body.
        If Rec_Count = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' Writes the collected markup to the file opened by DisplayOutputHeader and finishes the
        ' page.
        DisplayOutput(outfile, Str, True)        'Finishes the Output

    End Function

    Public Function ShowSystemSlotInfo()

        ' Same error handling as above: a failing property read or row statement is skipped and
        ' the remaining rows are still written.
        On Error Resume Next

        Dim outfile As String
        Dim page_title As String

        ' Holds each element of the ConnectorPinout array, which WMI returns as untyped values.
        Dim cpinout As Object

        outfile = String.Concat(Outfile_HWDir, "\SystemSlot.Html")

        page_title = "System Slot"

        DisplayOutputHeader(outfile, page_title)        'Outputs File Header

        Str = ""                                        ' Clear String Variable

        Dim Rec_Count As Boolean = False

        Dim objWMIService As ManagementObjectSearcher
        Dim objItem As ManagementBaseObject

        'The Win32_SystemSlot WMI class represents a slot on a system.
        objWMIService = New ManagementObjectSearcher("Select * from Win32_SystemSlot")

        For Each objItem In objWMIService.Get()

            ' Marks that at least one slot was returned, so the no-data message below is not used.
            Rec_Count = True

            '  .Name
            Str = Str & GetTableHeader()

            If objItem("Name").ToString = objItem("Description").ToString Then
                Str = Str & GetRow("Name", objItem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objItem("Name").ToString)
                Str = Str & GetRow("Description", objItem("Description").ToString)
            End If


            Str = Str & GetRow("Manufacturer", objItem("Manufacturer").ToString)
            Str = Str & GetRow("Model", objItem("Model").ToString)
            Str = Str & GetRow("Number", objItem("Number").ToString)
            Str = Str & GetRow("Part Number", objItem("PartNumber").ToString)
            Str = Str & GetRow("Serial Number", objItem("SerialNumber").ToString)

            ' ConnectorPinout is an array property. Each element becomes its own row, all with the
            ' same label.
            For Each cpinout In objItem("ConnectorPinout")
                Str = Str & GetRow("Connector Pinout", cpinout)
            Next
            Str = Str & GetRow("Height Allowed", objItem("HeightAllowed").ToString)
            Str = Str & GetRow("Length Allowed", objItem("LengthAllowed").ToString)
            Str = Str & GetRow("Maximum Data Width", objItem("MaxDataWidth").ToString)
            Str = Str & GetRow("PME Signal", objItem("PMESignal").ToString)
            Str = Str & GetRow("Shared", objItem("Shared").ToString)
            Str = Str & GetRow("Slot Designation", objItem("SlotDesignation").ToString)
            Str = Str & GetRow("Supports Hot Plug", objItem("SupportsHotPlug").ToString)
            Str = Str & GetRow("Thermal Rating", objItem("ThermalRating").ToString)

            ' VccMixedVoltageSupport is also an array, and each voltage entry gets its own row.
            For Each strVCC As Object In objItem("VccMixedVoltageSupport")
                Str = Str & GetRow("VCC Mixed Voltage Support", strVCC)
            Next

            Str = Str & GetRow("Version", objItem("Version").ToString)
            Str = Str & GetTableFooter()

        Next

        ' Same fallback as the sound card page when WMI returns no slots.
        If Rec_Count = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If

        ' Completes SystemSlot.Html with the tables built in Str.
        DisplayOutput(outfile, Str, True)        'Finishes the Output

    End Function


End Module
