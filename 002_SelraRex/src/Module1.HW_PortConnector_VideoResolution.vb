' Builds two HTML hardware reports from WMI queries: one for the machine's port connectors and one
' for the resolutions its video controller supports. Each function picks its output file under
' Outfile_HWDir() and writes the file's header with DisplayOutputHeader. It then clears the shared
' Str buffer and appends one GetTableHeader/GetRow/GetTableFooter block per returned WMI instance.
' After the query objects are disposed, the finished Str is handed to DisplayOutput, so the header
' call comes first and DisplayOutput last. Both functions run under On Error Resume Next, so a
' failing statement is skipped rather than ending the report.
Imports System.Management

Partial Public Module Module1


    'The following sub will display Port Connector information
    Public Function ShowPortConnectorInfo()
        ' Under On Error Resume Next, a property that comes back as Nothing makes its .ToString()
        ' call fail, and only that one GetRow statement is dropped; the rest of the connector's
        ' table is still built.
        On Error Resume Next
        Dim ConnectorInfo As String = Outfile_HWDir() & "\PortConnector.Html"
        ' Lookup table from the numeric codes WMI returns in ConnectorType to readable labels. The
        ' array has slots 0 through 130 and the lines below fill 0 through 121, so a code becomes
        ' text simply by being used as the index.
        Dim ConnectorType(130) As String
        ConnectorType(0) = "Unknown"
        ConnectorType(1) = "Other"
        ConnectorType(2) = "Male"
        ConnectorType(3) = "Female"
        ConnectorType(4) = "Shielded"
        ConnectorType(5) = "Unshielded"
        ConnectorType(6) = "SCSI (A) High-Density (50 pins)"
        ConnectorType(7) = "SCSI (A) Low-Density (50 pins)"
        ConnectorType(8) = "SCSI (P) High-Density (68 pins)"
        ConnectorType(9) = "SCSI SCA-I (80 pins)"
        ConnectorType(10) = "SCSI SCA-II (80 pins)"
        ConnectorType(11) = "SCSI Fibre Channel (DB-9, Copper)"
        ConnectorType(12) = "SCSI Fibre Channel (Fibre)"
        ConnectorType(13) = "SCSI Fibre Channel SCA-II (40 pins)"
        ConnectorType(14) = "SCSI Fibre Channel SCA-II (20 pins)"
        ConnectorType(15) = "SCSI Fibre Channel BNC"
        ConnectorType(16) = "ATA 3-1/2 Inch (40 pins)"
        ConnectorType(17) = "ATA 2-1/2 Inch (44 pins)"
        ConnectorType(18) = "ATA-2"
        ConnectorType(19) = "ATA-3"
        ConnectorType(20) = "ATA/66"
        ConnectorType(21) = "DB-9"
        ConnectorType(22) = "DB-15"
        ConnectorType(23) = "DB-25"
        ConnectorType(24) = "DB-36"
        ConnectorType(25) = "RS-232C"
        ConnectorType(26) = "RS-422"
        ConnectorType(27) = "RS-423"
        ConnectorType(28) = "RS-485"
        ConnectorType(29) = "RS-449"
        ConnectorType(30) = "V.35"
        ConnectorType(31) = "X.21"
        ConnectorType(32) = "IEEE-488"
        ConnectorType(33) = "AUI"
        ConnectorType(34) = "UTP Category 3"
        ConnectorType(35) = "UTP Category 4"
        ConnectorType(36) = "UTP Category 5"
        ConnectorType(37) = "BNC"
        ConnectorType(38) = "RJ11"
        ConnectorType(39) = "RJ45"
        ConnectorType(40) = "Fiber MIC"
        ConnectorType(41) = "Apple AUI"
        ConnectorType(42) = "Apple GeoPort"
        ConnectorType(43) = "PCI"
        ConnectorType(44) = "ISA"
        ConnectorType(45) = "EISA"
        ConnectorType(46) = "VESA"
        ConnectorType(47) = "PCMCIA"
        ConnectorType(48) = "PCMCIA Type I"
        ConnectorType(49) = "PCMCIA Type II"
        ConnectorType(50) = "PCMCIA Type III"
        ConnectorType(51) = "ZV Port"
        ConnectorType(52) = "CardBus"
        ConnectorType(53) = "USB"
        ConnectorType(54) = "IEEE 1394"
        ConnectorType(55) = "HIPPI"
        ConnectorType(56) = "HSSDC (6 pins)"
        ConnectorType(57) = "GBIC"
        ConnectorType(58) = "DIN"
        ConnectorType(59) = "Mini-DIN"
        ConnectorType(60) = "Micro-DIN"
        ConnectorType(61) = "PS/2"
        ConnectorType(62) = "Infrared"
        ConnectorType(63) = "HP-HIL"
        ConnectorType(64) = "Access.bus"
        ConnectorType(65) = "NuBus"
        ConnectorType(66) = "Centronics"
        ConnectorType(67) = "Mini-Centronics"
        ConnectorType(68) = "Mini-Centronics Type-14"
        ConnectorType(69) = "Mini-Centronics Type-20"
        ConnectorType(70) = "Mini-Centronics Type-26"
        ConnectorType(71) = "Bus Mouse"
        ConnectorType(72) = "ADB"
        ConnectorType(73) = "AGP"
        ConnectorType(74) = "VME Bus"
        ConnectorType(75) = "VME64"
        ConnectorType(76) = "Proprietary"
        ConnectorType(77) = "Proprietary Processor Card Slot"
        ConnectorType(78) = "Proprietary Memory Card Slot"
        ConnectorType(79) = "Proprietary I/O Riser Slot"
        ConnectorType(80) = "PCI-66MHZ"
        ConnectorType(81) = "AGP2X"
        ConnectorType(82) = "AGP4X"
        ConnectorType(83) = "PC-98"
        ConnectorType(84) = "PC-98-Hireso"
        ConnectorType(85) = "PC-H98"
        ConnectorType(86) = "PC-98Note"
        ConnectorType(87) = "PC-98Full"
        ConnectorType(88) = "SSA SCSI"
        ConnectorType(89) = "Circular"
        ConnectorType(90) = "On Board IDE Connector"
        ConnectorType(91) = "On Board Floppy Connector"
        ConnectorType(92) = "9 Pin Dual Inline"
        ConnectorType(93) = "25 Pin Dual Inline"
        ConnectorType(94) = "50 Pin Dual Inline"
        ConnectorType(95) = "68 Pin Dual Inline"
        ConnectorType(96) = "On Board Sound Connector"
        ConnectorType(97) = "Mini-Jack"
        ConnectorType(98) = "PCI-X"
        ConnectorType(99) = "Sbus IEEE 1396-1993 32 Bit"
        ConnectorType(100) = "Sbus IEEE 1396-1993 64 Bit"
        ConnectorType(101) = "MCA"
        ConnectorType(102) = "GIO"
        ConnectorType(103) = "XIO"
        ConnectorType(104) = "HIO"
        ConnectorType(105) = "NGIO"
        ConnectorType(106) = "PMC"
        ConnectorType(107) = "MTRJ"
        ConnectorType(108) = "VF-45"
        ConnectorType(109) = "Future I/O"
        ConnectorType(110) = "SC"
        ConnectorType(111) = "SG"
        ConnectorType(112) = "Electrical"
        ConnectorType(113) = "Optical"
        ConnectorType(114) = "Ribbon"
        ConnectorType(115) = "GLM"
        ConnectorType(116) = "1x9"
        ConnectorType(117) = "Mini SG"
        ConnectorType(118) = "LC"
        ConnectorType(119) = "HSSC"
        ConnectorType(120) = "VHDCI Shielded (68 pins)"
        ConnectorType(121) = "InfiniBand"

        ' The header goes out before any rows are gathered; the body built below is passed to
        ' DisplayOutput with the same path at the end.
        DisplayOutputHeader(ConnectorInfo, "Port Connector")

        ' Str is shared by the report functions, so it is cleared here to keep rows from an
        ' earlier report out of this one.
        Str = ""
        ' Stays False when the query returns no instances, which selects the placeholder text
        ' after the loop.
        Dim dataexists As Boolean = False
        Dim objSearcher As New System.Management.ManagementObjectSearcher("Select * from Win32_PortConnector")
        Dim objResults As ManagementObjectCollection = objSearcher.Get
        Dim obj As ManagementBaseObject
        ' Each connector gets its own table, opened by GetTableHeader and closed by
        ' GetTableFooter.
        For Each obj In objResults
            dataexists = True
            Str = Str & GetTableHeader()
            ' When Name and Description are equal, for example both "Port 1", only one Name row is
            ' written so the same text is not shown twice; otherwise both rows appear.
            If obj("Name").ToString() = obj("Description").ToString() Then
                Str = Str & GetRow("Name", obj("Name").ToString())
            Else
                Str = Str & GetRow("Name", obj("Name").ToString())
                Str = Str & GetRow("Description", obj("Description").ToString())
            End If
            Str = Str & GetRow("Manufacturer", obj("Manufacturer").ToString())
            Str = Str & GetRow("Model", obj("Model").ToString())
            Str = Str & GetRow("Serial Number", obj("SerialNumber").ToString())
            Str = Str & GetRow("Part Number", obj("PartNumber").ToString())
            Str = Str & GetRow("Tag", obj("Tag").ToString())
            Str = Str & GetRow("Version", obj("Version").ToString())
            Str = Str & GetRow("Connector Pinout", obj("ConnectorPinout").ToString())
            Dim intConnectorType As Object
            ' ConnectorType is an array property, so one connector can yield several rows; for
            ' example codes 2 and 53 produce "Male" and then "USB" rows, in the order WMI lists
            ' them.
            For Each intConnectorType In obj("ConnectorType")
                Str = Str & GetRow("Connector Type", ConnectorType(CInt(intConnectorType)))
            Next
            Str = Str & GetRow("External Reference Designator", obj("ExternalReferenceDesignator").ToString())
            Str = Str & GetRow("Internal Reference Designator", obj("InternalReferenceDesignator").ToString())
            Str = Str & GetTableFooter()
        Next
        ' The collection and searcher are disposed only after the loop has read every instance.
        objResults.Dispose()
        objSearcher.Dispose()
        ' With no instances, the body is just this notice line rather than an empty string.
        If dataexists = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If
        DisplayOutput(ConnectorInfo, Str, True)
    End Function

    'The following sub will display Video Resolutions
    Public Function ShowVideoResolutionsInfo()
        ' Same error handling as the connector report: a failing property read skips only its own
        ' row.
        On Error Resume Next
        Dim VideoResolutionsHTMLFile As String = Outfile_HWDir() & "\VideoResolutions.Html"

        DisplayOutputHeader(VideoResolutionsHTMLFile, "Possible Video Resolutions")
        Str = ""
        Dim dataexists As Boolean = False
        ' The query returns one instance per supported display mode, so each mode becomes its own
        ' table.
        Dim objSearcher As New System.Management.ManagementObjectSearcher("Select * from CIM_VideoControllerResolution")
        Dim objResults As ManagementObjectCollection = objSearcher.Get
        Dim obj As ManagementBaseObject
        For Each obj In objResults
            dataexists = True
            Str = Str & GetTableHeader()
            ' Values are written as WMI returns them, with no unit conversion; for example a 1920
            ' by 1080 mode shows 1920 and 1080 in the two resolution rows.
            Str = Str & GetRow("Setting ID", obj("SettingID").ToString())
            Str = Str & GetRow("Horizontal Resolution", obj("HorizontalResolution").ToString())
            Str = Str & GetRow("Vertical Resolution", obj("VerticalResolution").ToString())
            Str = Str & GetRow("Number Of Colors", obj("NumberOfColors").ToString())
            Str = Str & GetRow("Refresh Rate", obj("RefreshRate").ToString())
            Str = Str & GetRow("Scan Mode", obj("ScanMode").ToString())
            Str = Str & GetTableFooter()
        Next
        objResults.Dispose()
        objSearcher.Dispose()

        ' As in the connector report, an empty query result leaves only the notice line as the
        ' body.
        If dataexists = False Then
            Str = "          * * * No Data Available * * *" & vbNewLine
        End If
        DisplayOutput(VideoResolutionsHTMLFile, Str, True)
    End Function

End Module
