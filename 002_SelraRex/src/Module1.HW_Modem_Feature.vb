' Builds two HTML report pages from WMI queries: one for each POTS modem with its properties, and
' one for the enabled optional Windows features. Both functions share the module-level Str buffer.
' Each clears it, appends table markup through GetTableHeader, GetRow and GetTableFooter, and
' passes it to DisplayOutput with a path from Outfile_HWDir or Outfile_SWDir. The feature report
' also fills the shared Feature_Rec_Array and queues SQL text in Sql_Str: first a DELETE for the
' current System_Rec, then whatever statements DB_SQL_Features returns for each feature. Numeric
' WMI codes become text through local lookup arrays or a Select Case.
Imports System.Management
Imports System.Collections.Specialized

Partial Public Module Module1

    ''' <summary>
    ''' Declared without a return type, so it returns Object, and because nothing is assigned the
    ''' caller gets Nothing. Writes one table per modem found into Modem.Html under the hardware
    ''' output folder.
    ''' </summary>
    Function ShowModemInfo()

        ' Any failing statement is skipped and execution carries on. A property that is Nothing,
        ' whose ToString throws, or a code outside a lookup array's bounds drops only that row and
        ' does not abort the report.
        On Error Resume Next

        Dim Outfile As String = Outfile_HWDir() & "\Modem.Html"

        ' Used to convert numbers to text 
        Dim CompressionInfoString(6) As String
        ' Indexed by the numeric CompressionInfo value. Index 5 and 6 stay Nothing, and a value
        ' above 6 raises an error, which drops the row.
        CompressionInfoString(0) = "Unknown"
        CompressionInfoString(1) = "Other"
        CompressionInfoString(2) = "No Compression"
        CompressionInfoString(3) = "MNP 5"
        CompressionInfoString(4) = "V.42bis"

        ' Indexed by the numeric ErrorControlInfo value, with the same 0 to 4 coverage as
        ' CompressionInfoString.
        Dim ErrorControlInfo(6) As String
        ErrorControlInfo(0) = "Unknown"
        ErrorControlInfo(1) = "Other"
        ErrorControlInfo(2) = "No Error Correction"
        ErrorControlInfo(3) = "MNP 4"
        ErrorControlInfo(4) = "LAPM"

        ' Indexed by ConfigManagerErrorCode. Entries 0 to 31 are filled and 32 to 40 stay Nothing.
        ' A code above 40 raises an error, which drops the row.
        Dim ConfigManCode(40) As String
        ConfigManCode(0) = "Device is working properly."
        ConfigManCode(1) = "Device is not configured correctly."
        ConfigManCode(2) = "Windows cannot load the driver for this device."
        ConfigManCode(3) = "Driver for this device might be corrupted, or the system may be low on memory or other resources."
        ConfigManCode(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
        ConfigManCode(5) = "Driver for the device requires a resource that Windows cannot manage."
        ConfigManCode(6) = "Boot configuration for the device conflicts with other devices."
        ConfigManCode(7) = "Cannot filter."
        ConfigManCode(8) = "Driver loader for the device is missing."
        ConfigManCode(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
        ConfigManCode(10) = "Device cannot start."
        ConfigManCode(11) = "Device failed."
        ConfigManCode(12) = "Device cannot find enough free resources to use."
        ConfigManCode(13) = "Windows cannot verify the device's resources."
        ConfigManCode(14) = "Device cannot work properly until the computer is restarted."
        ConfigManCode(15) = "Device is not working properly due to a possible re-enumeration problem."
        ConfigManCode(16) = "Windows cannot identify all of the resources that the device uses."
        ConfigManCode(17) = "Device is requesting an unknown resource type."
        ConfigManCode(18) = "Device drivers must be reinstalled."
        ConfigManCode(19) = "Failure using the VxD loader."
        ConfigManCode(20) = "Registry might be corrupted."
        ConfigManCode(21) = "System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device."
        ConfigManCode(22) = "Device is disabled."
        ConfigManCode(23) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
        ConfigManCode(24) = "Device is not present, not working properly, or does not have all of its drivers installed."
        ConfigManCode(25) = "Windows is still setting up the device."
        ConfigManCode(26) = "Windows is still setting up the device."
        ConfigManCode(27) = "Device does not have valid log configuration."
        ConfigManCode(28) = "Device drivers are not installed."
        ConfigManCode(29) = "Device is disabled. The device firmware did not provide the required resources."
        ConfigManCode(30) = "Device is using an IRQ resource that another device is using."
        ConfigManCode(31) = "Device is not working properly. Windows cannot load the required device drivers."

        ' The page header is written before the query, so it appears even when no modem is found.
        DisplayOutputHeader(Outfile, "Modem")

        ' Str is shared module state, so it must be cleared here before rows are appended.
        Str = ""
        Dim entry As Boolean = False

        ' Each Win32_POTSModem instance that WMI returns becomes one table.
        Dim objWMI As New ManagementObjectSearcher("Select * from Win32_POTSModem")

        For Each item As ManagementBaseObject In objWMI.Get()
            ' Records that at least one modem was returned, which decides between the tables and
            ' the placeholder text below.
            entry = True

            Str = Str & GetTableHeader()

            ' When Name and Description hold the same text only one Name row is written; otherwise
            ' both rows appear.
            If item("Name").ToString = item("Description").ToString Then
                Str = Str & GetRow("Name", item("Name").ToString)
            Else
                Str = Str & GetRow("Name", item("Name").ToString)
                Str = Str & GetRow("Description", item("Description").ToString)
            End If

            Str = Str & GetRow("Model", item("Model").ToString)
            Str = Str & GetRow("Device ID", item("DeviceID").ToString)
            Str = Str & GetRow("Device Type", item("DeviceType").ToString)
            Str = Str & GetRow("Attached To", item("AttachedTo").ToString)
            Str = Str & GetRow("Blind Off", item("BlindOff").ToString)
            Str = Str & GetRow("Blind On", item("BlindOn").ToString)
            ' CInt turns the WMI value into an array index, so a CompressionInfo of 4 yields the
            ' V.42bis text.
            Str = Str & GetRow("Compression Info", CompressionInfoString(CInt(item("CompressionInfo"))))
            Str = Str & GetRow("Compression Off", item("CompressionOff").ToString)
            Str = Str & GetRow("Compression On", item("CompressionOn").ToString)
            Str = Str & GetRow("Configuration Manager Error Code", ConfigManCode(CInt(item("ConfigManagerErrorCode"))))
            Str = Str & GetRow("Configuration Manager User Configuration", item("ConfigManagerUserConfig").ToString)
            Str = Str & GetRow("Configuration Dialog", item("ConfigurationDialog").ToString)
            Str = Str & GetRow("Country Selected", item("CountrySelected").ToString)
            Str = Str & GetRow("DCB", item("DCB").ToString)
            Str = Str & GetRow("Default", item("Default").ToString)
            Str = Str & GetRow("Driver Date", item("DriverDate").ToString)
            Str = Str & GetRow("Error Control Info", ErrorControlInfo(CInt(item("ErrorControlInfo"))))
            Str = Str & GetRow("Error Control Forced", item("ErrorControlForced").ToString)
            Str = Str & GetRow("Error Control Off", item("ErrorControlOff").ToString)
            Str = Str & GetRow("Error Control On", item("ErrorControlOn").ToString)
            Str = Str & GetRow("Flow Control Hard", item("FlowControlHard").ToString)
            Str = Str & GetRow("Flow Control Off", item("FlowControlOff").ToString)
            Str = Str & GetRow("Flow Control Soft", item("FlowControlSoft").ToString)
            Str = Str & GetRow("Inactivity Scale", item("InactivityScale").ToString)
            Str = Str & GetRow("Inactivity Timeout", item("InactivityTimeout").ToString)
            Str = Str & GetRow("Maximum Baud Rate To SerialPort", item("MaxBaudRateToSerialPort").ToString)
            Str = Str & GetRow("Maximum Baud Rate To Phone", item("MaxBaudRateToPhone").ToString)
            Str = Str & GetRow("Modem Inf Path", item("ModemInfPath").ToString)
            Str = Str & GetRow("Modem Inf Section", item("ModemInfSection").ToString)
            Str = Str & GetRow("Modulation Bell", item("ModulationBell").ToString)
            Str = Str & GetRow("Modulation CCITT", item("ModulationCCITT").ToString)
            Str = Str & GetRow("PNP Device ID", item("PNPDeviceID").ToString)
            Str = Str & GetRow("Port SubClass", item("PortSubClass").ToString)
            Str = Str & GetRow("Prefix", item("Prefix").ToString)
            ' The Properties value is enumerated, giving one row labelled Properties for each
            ' element.
            For Each [property] As Object In item("Properties")
                Str = Str & GetRow("Properties", [property].ToString)
            Next
            Str = Str & GetRow("Provider Name", item("ProviderName").ToString)
            Str = Str & GetRow("Pulse", item("Pulse").ToString)
            Str = Str & GetRow("Prefix", item("Prefix").ToString)
            Str = Str & GetRow("Reset", item("Reset").ToString)
            Str = Str & GetRow("Responses Key Name", item("ResponsesKeyName").ToString)
            Str = Str & GetRow("Speaker Mode Dial", item("SpeakerModeDial").ToString)
            Str = Str & GetRow("Speaker Mode Off", item("SpeakerModeOff").ToString)
            Str = Str & GetRow("Speaker Mode On", item("SpeakerModeOn").ToString)
            Str = Str & GetRow("Speaker Mode Setup", item("SpeakerModeSetup").ToString)
            Str = Str & GetRow("Speaker Volume High", item("SpeakerVolumeHigh").ToString)
            Str = Str & GetRow("Speaker Volume Low", item("SpeakerVolumeLow").ToString)
            Str = Str & GetRow("Speaker Volume Med", item("SpeakerVolumeMed").ToString)
            Str = Str & GetRow("Supports Callback", item("SupportsCallback").ToString)
            Str = Str & GetRow("Terminator", item("Terminator").ToString)
            Str = Str & GetRow("Tone", item("Tone").ToString)


            Str = Str & GetTableFooter()

        Next

        ' With no modems the whole buffer is replaced by the placeholder line, so no table markup
        ' is written.
        If entry = False Then
            Str = _
                "          * * * No Data Available * * *" & vbCrLf
        End If

        DisplayOutput(Outfile, Str, True)

    End Function

    ''' <summary>
    ''' Returns Object (Nothing) like ShowModemInfo. Writes Features.Html under the software output
    ''' folder and queues database statements for the features found.
    ''' </summary>
    Function ShowFeatureInfo()

        On Error Resume Next
        Dim Outfile As String = Outfile_SWDir() & "\Features.Html"

        ' Resets the shared array to a single element so records from an earlier call do not
        ' survive. Because count starts at -1, the first feature overwrites that element.
        ReDim Feature_Rec_Array(0)

        Str = ""
        Dim entry As Boolean = False

        ' Queued ahead of the per-feature statements so that, run in list order, it clears this
        ' system's stored feature rows first. Single quotes in the ID are doubled to keep the SQL
        ' literal intact.
        Sql_Str.Add("DELETE FROM [Systems_Features] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString.Replace("'", "''") & "'")

        Dim count As Integer = -1

        ' The WHERE clause already limits results to InstallState 1, so the other Select Case
        ' branches below matter only if that filter changes.
        Dim objWMI As New ManagementObjectSearcher("SELECT * FROM Win32_OptionalFeature where InstallState =1")

        For Each item As ManagementBaseObject In objWMI.Get()
            entry = True
            count += 1
            ReDim Preserve Feature_Rec_Array(count)
            ' Every string field starts as an empty string. The later Trim calls and output
            ' therefore never meet Nothing, even when a WMI read below fails and is skipped.
            Feature_Rec_Array(count).DisplayName = ""
            Feature_Rec_Array(count).Name = ""
            Feature_Rec_Array(count).InstallState = ""
            Feature_Rec_Array(count).Status = ""

            ' A blank Caption falls back to Name, so the record still has text to sort and display
            ' on.
            If item("Caption").ToString = "" Then
                Feature_Rec_Array(count).DisplayName = item("Name").ToString
            Else
                Feature_Rec_Array(count).DisplayName = item("Caption").ToString
            End If

            Feature_Rec_Array(count).Name = item("Name").ToString


            ' Maps the numeric install state to text. Both 4 and any value outside 1 to 4 become
            ' Unknown.
            Select Case item("InstallState")
                Case 1
                    Feature_Rec_Array(count).InstallState = "Enabled"
                Case 2
                    Feature_Rec_Array(count).InstallState = "Disabled"
                Case 3
                    Feature_Rec_Array(count).InstallState = "Absent"
                Case 4
                    Feature_Rec_Array(count).InstallState = "Unknown"
                Case Else
                    Feature_Rec_Array(count).InstallState = "Unknown"
            End Select

            ' Status stays empty when WMI gives no value, which later suppresses its row in the
            ' report.
            If Not IsNothing(item("Status")) Then
                Feature_Rec_Array(count).Status = item("Status").ToString
            End If

            ' Features with a blank Name get no database statements, though they still appear in
            ' the report.
            If Not Feature_Rec_Array(count).Name.Trim = "" Then
                For Each str_line As String In DB_SQL_Features(Feature_Rec_Array(count).Name, _
                                                               Feature_Rec_Array(count).DisplayName, _
                                                               Feature_Rec_Array(count).InstallState, _
                                                               Feature_Rec_Array(count).Status)
                    Sql_Str.Add(str_line)
                Next
            End If

        Next

        ' With no features the placeholder is written without a page header and the function
        ' returns early, leaving the DELETE as the only statement this call adds to Sql_Str.
        If entry = False Then
            Str = _
                "          * * * No Data Available * * *" & vbCrLf
            DisplayOutput(Outfile, Str, True)
            Exit Function
        End If

        ' Sorting the array according to DisplayName

        DisplayOutputHeader(Outfile, "Features")

        Str = ""
        ' Despite its name, sorted means a swap happened in the current pass. Starting it as True
        ' makes the first pass run in full, and the loop ends only at the end of a pass with no
        ' swaps.
        Dim sorted As Boolean = True
        Dim i As Int32 = 0

        Dim HoldRec As Feature_Rec_Type

        ' Bubble sort: i walks adjacent pairs, and reaching the last index either ends the loop
        ' when the pass made no swaps or starts a new pass. Example with DisplayNames b, a, c:
        ' pass one swaps them to a, b, c and sets the flag; pass two finds no swap, so the loop
        ' exits at i = 2. A one-element array exits after one empty pass.
        Do Until i = Feature_Rec_Array.Length - 1 And sorted = False
            If i < Feature_Rec_Array.Length - 1 Then

                ' String.Compare here is culture-sensitive and case-sensitive. A positive result
                ' means the left name sorts after the right one.
                If (String.Compare(Feature_Rec_Array(i).DisplayName, Feature_Rec_Array(i + 1).DisplayName) > 0) = True Then
                    sorted = True
                    HoldRec = Feature_Rec_Array(i)
                    Feature_Rec_Array(i) = Feature_Rec_Array(i + 1)
                    Feature_Rec_Array(i + 1) = HoldRec
                End If
            Else
                ' Reset to the top of the list
                i = -1
                ' Clearing the flag at the restart lets the next pass prove the array sorted. The
                ' increment below brings i back to 0.
                sorted = False
            End If
            i += 1
        Loop

        Str = Str & GetTableHeader()

        For Each rec As Feature_Rec_Type In Feature_Rec_Array

            Str = Str & GetRow("Display Name", rec.DisplayName)
            Str = Str & GetRow("Name", rec.Name)
            Str = Str & GetRow("State", rec.InstallState)
            ' The Status row is left out when WMI gave no status.
            If Not rec.Status.Trim = "" Then
                Str = Str & GetRow("Status", rec.Status)
            End If
            ' Passing raw hr markup as both label and value draws a blue separator line between
            ' features inside the single table.
            Str = Str & GetRow("<hr style=""border: none; height: 1px; color: blue; background: blue;""/>", "<hr style=""border: none; height: 1px; color: blue; background: blue;""/>")
        Next

        Str = Str & GetTableFooter()

        DisplayOutput(Outfile, Str, True)


    End Function

End Module
