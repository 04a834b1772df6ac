' Collects the physical enclosure (chassis) details that WMI reports through
' Win32_SystemEnclosure, and turns them into three outputs. These are an HTML report file, SQL
' lines queued in Sql_Str, and entries in System_Rec.Enclosure_Rec_Array. Numeric chassis-type and
' service-philosophy codes are translated through local lookup arrays before being stored or
' shown. Str and Sql_Str are module-level accumulators shared with the helpers
' DisplayOutputHeader, GetRow and DisplayOutput.
Imports System.Collections.Specialized
Imports System.Management

Partial Public Module Module1

    Public Function ShowSystemEnclosure()

        ' Starting from a single empty slot means enclosure records from an earlier call never
        ' carry over; the first enclosure found fills this slot.
        System_Rec.Enclosure_Rec_Array = New Enclosure_Type(0) {}

        ' With this in force, a failing statement is skipped and execution continues with the next
        ' one. For example, ToString on a property WMI returns as null would be skipped, so that
        ' field keeps its reset value or its table row is left out.
        On Error Resume Next 'avoid this module stopping the whole program

        Dim File_Path As String
        File_Path = Outfile_HWDir() & "\SystemEnclosure.Html"

        Call DisplayOutputHeader(File_Path, "Physical System Enclosure")
        ' Str is shared across reports, so clearing it keeps another report's HTML out of this
        ' file.
        Str = ""

        Dim Single_Rec As New Enclosure_Type
        Dim searcher As ManagementObjectSearcher
        Dim ob As ManagementBaseObject

        Dim found_items As Boolean

        found_items = False

        searcher = New ManagementObjectSearcher("Select * from Win32_SystemEnclosure")

        ' Slots 0 to 30 exist, but only codes 1 to 24 have names; WMI returns each chassis type as
        ' one of these numeric codes.
        Dim ChassisTypes_Array(30) As String
        ChassisTypes_Array(1) = "Other"
        ChassisTypes_Array(2) = "Unknown"
        ChassisTypes_Array(3) = "Desktop"
        ChassisTypes_Array(4) = "Low Profile Desktop"
        ChassisTypes_Array(5) = "Pizza Box"
        ChassisTypes_Array(6) = "Mini Tower"
        ChassisTypes_Array(7) = "Tower"
        ChassisTypes_Array(8) = "Portable"
        ChassisTypes_Array(9) = "Laptop"
        ChassisTypes_Array(10) = "Notebook"
        ChassisTypes_Array(11) = "Hand Held"
        ChassisTypes_Array(12) = "Docking Station"
        ChassisTypes_Array(13) = "All in One"
        ChassisTypes_Array(14) = "Sub Notebook"
        ChassisTypes_Array(15) = "Space-Saving"
        ChassisTypes_Array(16) = "Lunch Box"
        ChassisTypes_Array(17) = "Main System Chassis"
        ChassisTypes_Array(18) = "Expansion Chassis"
        ChassisTypes_Array(19) = "SubChassis"
        ChassisTypes_Array(20) = "Bus Expansion Chassis"
        ChassisTypes_Array(21) = "Peripheral Chassis"
        ChassisTypes_Array(22) = "Storage Chassis"
        ChassisTypes_Array(23) = "Rack Mount Chassis"
        ChassisTypes_Array(24) = "Sealed-Case PC"

        ' Service-philosophy codes 0 to 8 are named; the array has room for index 9.
        Dim ServicePhilosophy_Array(9) As String
        ServicePhilosophy_Array(0) = "Unknown"
        ServicePhilosophy_Array(1) = "Other"
        ServicePhilosophy_Array(2) = "Service From Top"
        ServicePhilosophy_Array(3) = "Service From Front"
        ServicePhilosophy_Array(4) = "Service From Back"
        ServicePhilosophy_Array(5) = "Service From Side"
        ServicePhilosophy_Array(6) = "Sliding Trays"
        ServicePhilosophy_Array(7) = "Removable Sides"
        ServicePhilosophy_Array(8) = "Moveable"

        ' The DELETE is queued ahead of any insert lines, so this system's old enclosure rows are
        ' cleared first. It is queued even when no enclosure is found.
        Sql_Str.Add("DELETE FROM [HW_Enclosures] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString & "'")

        For Each ob In searcher.Get()
            found_items = True

            With Single_Rec
                ' Single_Rec is reused for every enclosure, so its fields are reset here. Without
                ' this, a skipped property read would leave the previous enclosure's value in
                ' place. The two list fields would also append onto old text, because the loops
                ' below only add a comma when the field is already non-empty.
                .Manufacturer = ""
                .LockPresent = "0"
                .SerialNumber = ""
                .ServicePhilosophy = ""
                .ChassisType = ""
                .Description = ""
            End With

            Single_Rec.Manufacturer = ob.Item("Manufacturer").ToString
            Single_Rec.LockPresent = ob.Item("LockPresent").ToString
            Single_Rec.SerialNumber = ob.Item("SerialNumber").ToString
            ' Each code is mapped to its name and joined with commas. For example, ChassisTypes
            ' {8, 9} give "Portable,Laptop", and a single code 3 gives "Desktop".
            For Each prop In ob.Item("ServicePhilosophy")
                If Single_Rec.ServicePhilosophy = "" Then
                    Single_Rec.ServicePhilosophy = ServicePhilosophy_Array(prop)
                Else
                    Single_Rec.ServicePhilosophy = Single_Rec.ServicePhilosophy & "," & ServicePhilosophy_Array(prop)
                End If
            Next
            For Each prop In ob.Item("ChassisTypes")
                If Single_Rec.ChassisType = "" Then
                    Single_Rec.ChassisType = ChassisTypes_Array(prop)
                Else
                    Single_Rec.ChassisType = Single_Rec.ChassisType & "," & ChassisTypes_Array(prop)
                End If
            Next
            Single_Rec.Description = ob.Item("Description").ToString

            ' DB_SQL_Enclosures builds the SQL lines for this record, and they follow the DELETE
            ' queued earlier in Sql_Str.
            For Each Sql_Line As String In DB_SQL_Enclosures(Single_Rec)
                Sql_Str.Add(Sql_Line)
            Next
            ' Each enclosure gets its own table, opened here and closed by GetTableFooter.
            Str &= GetTableHeader()
            Str &= GetRow("AudibleAlarm", ob.Item("AudibleAlarm").ToString())
            Str &= GetRow("BreachDescription", ob.Item("BreachDescription").ToString())
            Str &= GetRow("CableManagementStrategy", ob.Item("CableManagementStrategy").ToString())
            Dim ChassisTypes_str As String = ""
            ' Chassis types are walked a second time. This pass writes one table row per code and
            ' also builds a comma-joined string for Write_Schedule.
            For Each prop In ob.Item("ChassisTypes")
                Str &= GetRow("ChassisTypes", (ChassisTypes_Array(prop)))
                If ChassisTypes_str = "" Then
                    ChassisTypes_str = ChassisTypes_Array(prop)
                Else
                    ChassisTypes_str = ChassisTypes_str & "," & ChassisTypes_Array(prop)
                End If
            Next
            Write_Schedule("ChassisTypes", ChassisTypes_str)
            Str &= GetRow("CreationClassName", ob.Item("CreationClassName").ToString())
            Str &= GetRow("CurrentRequiredOrProduced", ob.Item("CurrentRequiredOrProduced").ToString())
            Str &= GetRow("Depth", ob.Item("Depth").ToString())
            Str &= GetRow("Description", ob.Item("Description").ToString())
            Str &= GetRow("HeatGeneration", ob.Item("HeatGeneration").ToString())
            Str &= GetRow("Height", ob.Item("Height").ToString())
            Str &= GetRow("HotSwappable", ob.Item("HotSwappable").ToString())
            Str &= GetRow("InstallDate", ob.Item("InstallDate").ToString())
            Str &= GetRow("LockPresent", ob.Item("LockPresent").ToString())
            Str &= GetRow("Manufacturer", ob.Item("Manufacturer").ToString())
            Str &= GetRow("Model", ob.Item("Model").ToString())
            Str &= GetRow("Name", ob.Item("Name").ToString())
            Str &= GetRow("NumberOfPowerCords", ob.Item("NumberOfPowerCords").ToString())
            Str &= GetRow("OtherIdentifyingInfo", ob.Item("OtherIdentifyingInfo").ToString())
            Str &= GetRow("PartNumber", ob.Item("PartNumber").ToString())
            Str &= GetRow("PoweredOn", ob.Item("PoweredOn").ToString())
            Str &= GetRow("Removable", ob.Item("Removable").ToString())
            Str &= GetRow("Replaceable", ob.Item("Replaceable").ToString())
            Str &= GetRow("SecurityBreach", ob.Item("SecurityBreach").ToString())
            Str &= GetRow("SecurityStatus", ob.Item("SecurityStatus").ToString())
            Str &= GetRow("SerialNumber", ob.Item("SerialNumber").ToString())
            ' Multi-valued properties produce one row per element, under the same label.
            For Each prop In ob.Item("ServiceDescriptions")
                Str &= GetRow("ServiceDescriptions", prop.ToString)
            Next
            For Each prop In ob.Item("ServicePhilosophy")
                Str &= GetRow("ServicePhilosophy", ServicePhilosophy_Array(prop))
            Next
            Str &= GetRow("SKU", ob.Item("SKU").ToString())
            Str &= GetRow("SMBIOSAssetTag", ob.Item("SMBIOSAssetTag").ToString())
            Str &= GetRow("Status", ob.Item("Status").ToString())
            Str &= GetRow("Tag", ob.Item("Tag").ToString())
            For Each prop In ob.Item("TypeDescriptions")
                Str &= GetRow("TypeDescriptions", prop.ToString())
            Next
            Str &= GetRow("Version", ob.Item("Version").ToString())
            Str &= GetRow("VisibleAlarm", ob.Item("VisibleAlarm").ToString())
            Str &= GetRow("Weight", ob.Item("Weight").ToString())
            Str &= GetRow("Width", ob.Item("Width").ToString())
            Str &= GetTableFooter()

            ' While slot 0's Description is still Nothing, the record goes into slot 0. After
            ' that, ReDim Preserve raises the upper bound to the old Length, adding one slot. With
            ' two enclosures, the first lands at index 0 and the second, after growing to length
            ' 2, at index 1.
            If Not IsNothing(System_Rec.Enclosure_Rec_Array(0).Description) Then
                ReDim Preserve System_Rec.Enclosure_Rec_Array(System_Rec.Enclosure_Rec_Array.Length)
            End If
            System_Rec.Enclosure_Rec_Array(System_Rec.Enclosure_Rec_Array.Length - 1) = Single_Rec

        Next

        ' When WMI returned no enclosure, the accumulated body is replaced by a single no-data
        ' line, so the file still gets written.
        If found_items = False Then
            Str = "          * * * No Data Available * * *" & vbCrLf
        End If

        Call DisplayOutput(File_Path, Str, True)


    End Function


End Module
