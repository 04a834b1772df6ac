' Builds an HTML report of the machine's hardware and operating system from WMI queries and hands
' it to the output routines as SystemInformation.Html in the hardware output folder. It reads the
' WMI classes in a fixed order: computer system, operating system, processors, memory modules,
' BIOS and display. Each object found becomes a table made of GetTableHeader, one GetRow per
' property and GetTableFooter, appended to the shared Str buffer. Numeric codes such as
' architecture, CPU status, processor family, chassis, form factor and memory type are turned into
' text through local arrays indexed directly by the WMI value. Several values are also copied into
' System_Rec fields, and the OS release is read from the registry.
Imports System.ServiceProcess
Imports System.Management
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Win32
Imports System.DirectoryServices
Imports System.IO
Imports WUApiLib

Partial Public Module Module1

    Public Function ShowSystemInformation()
        ' Any runtime error makes execution continue at the next statement, so that one row is
        ' left out and the rest of the report is still built. Such errors include ToString on a
        ' property that comes back Nothing, or a code outside a lookup array's bounds.
        On Error Resume Next
        Dim OutFile As String = Outfile_HWDir() & "\SystemInformation.Html"
        Dim HasData As Boolean
        ' The header goes to OutFile before any WMI work, and the body built below is passed to
        ' DisplayOutput with the same path at the end.
        DisplayOutputHeader(OutFile, "System overview")
        ' Str is cleared so that no text from an earlier report carries in. HasData stays False
        ' until some section adds a table, and at the end it decides whether placeholder text
        ' replaces the body.
        Str = ""
        HasData = False

        ' Define some arrays to format particular fields
        Dim Categ(0 To 30) As String
        ' ChassisTypeName holds CPU status texts and is indexed only by the processor CpuStatus
        ' value, so codes 0 to 7 have text, 8 to 10 give Nothing, and anything higher is out of
        ' range.
        Dim ChassisTypeName(0 To 10) As String
        ' Mapping runs to 510 because the highest family code listed is 500. Slots that are not
        ' assigned stay Nothing, so an unlisted family code gives an empty lookup, and a code
        ' above 510 raises an index error that is skipped.
        Dim Mapping(0 To 510) As String
        ' ChassisTypes is indexed by each enclosure chassis code; entry 0 is never set, so a code
        ' of 0 looks up Nothing.
        Dim ChassisTypes(0 To 30) As String
        Dim SecurityStatic(0 To 9) As String

        ' Define ARCHITECTURE Fields
        Categ(0) = "x86"
        ' Categ follows the processor Architecture code: a value of 9 reads Categ(9) and shows
        ' x64, while codes 4, 5, 7 and 8 have no entry.
        Categ(1) = "MIPS"
        Categ(2) = "Alpha"
        Categ(3) = "PowerPC"
        Categ(6) = "Intel Itanium Processor Family (IPF)"
        Categ(9) = "x64"

        ' Define ASSET PROCESSOR CPU STATUS Fields
        ChassisTypeName(0) = "Unknown"
        ChassisTypeName(1) = "CPU Enabled"
        ChassisTypeName(2) = "CPU Disabled by User via BIOS Setup"
        ChassisTypeName(3) = "CPU Disabled by BIOS (POST Error)"
        ChassisTypeName(4) = "CPU Is Idle"
        ChassisTypeName(5) = "Reserved"
        ChassisTypeName(6) = "Reserved"
        ChassisTypeName(7) = "Other"

        ' Define ASSET PROCESSOR FAMILY Fields
        Mapping(1) = "Other"
        Mapping(2) = "Unknown"
        Mapping(3) = "8086"
        Mapping(4) = "80286"
        Mapping(5) = "Intel386™ Processor"
        Mapping(6) = "Intel486™ Processor"
        Mapping(7) = "8087"
        Mapping(8) = "80287"
        Mapping(9) = "80387"
        Mapping(10) = "80487"
        Mapping(11) = "Pentium Brand"
        Mapping(12) = "Pentium Pro"
        Mapping(13) = "Pentium II"
        Mapping(14) = "Pentium Processor with MMX™ Technology"
        Mapping(15) = "Celeron™"
        Mapping(16) = "Pentium II Xeon™"
        Mapping(17) = "Pentium III"
        Mapping(18) = "M1 Family"
        Mapping(19) = "M2 Family"
        Mapping(24) = "AMD Duron™ Processor Family"
        Mapping(25) = "K5 Family"
        Mapping(26) = "K6 Family"
        Mapping(27) = "K6-2"
        Mapping(28) = "K6-3"
        Mapping(29) = "AMD Athlon™ Processor Family"
        Mapping(30) = "AMD2900 Family"
        Mapping(31) = "K6-2+"
        Mapping(32) = "Power PC Family"
        Mapping(33) = "Power PC 601"
        Mapping(34) = "Power PC 603"
        Mapping(35) = "Power PC 603+"
        Mapping(36) = "Power PC 604"
        Mapping(37) = "Power PC 620"
        Mapping(38) = "Power PC X704"
        Mapping(39) = "Power PC 750"
        Mapping(48) = "Alpha Family"
        Mapping(49) = "Alpha 21064"
        Mapping(50) = "Alpha 21066"
        Mapping(51) = "Alpha 21164"
        Mapping(52) = "Alpha 21164PC"
        Mapping(53) = "Alpha 21164a"
        Mapping(54) = "Alpha 21264"
        Mapping(55) = "Alpha 21364"
        Mapping(64) = "MIPS Family"
        Mapping(65) = "MIPS R4000"
        Mapping(66) = "MIPS R4200"
        Mapping(67) = "MIPS R4400"
        Mapping(68) = "MIPS R4600"
        Mapping(69) = "MIPS R10000"
        Mapping(80) = "SPARC Family"
        Mapping(81) = "SuperSPARC"
        Mapping(82) = "microSPARC II"
        Mapping(83) = "microSPARC IIep"
        Mapping(84) = "UltraSPARC"
        Mapping(85) = "UltraSPARC II"
        Mapping(86) = "UltraSPARC IIi"
        Mapping(87) = "UltraSPARC III"
        Mapping(88) = "UltraSPARC IIIi"
        Mapping(96) = "68040"
        Mapping(97) = "68xxx Family"
        Mapping(98) = "68000"
        Mapping(99) = "68010"
        Mapping(100) = "68020"
        Mapping(101) = "68030"
        Mapping(112) = "Hobbit Family"
        Mapping(120) = "Crusoe™ TM5000 Family"
        Mapping(121) = "Crusoe™ TM3000 Family"
        Mapping(122) = "Efficeon™ TM8000 Family"
        Mapping(128) = "Weitek"
        Mapping(130) = "Itanium™ Processor"
        Mapping(131) = "AMD Athlon™ 64 Processor Famiily"
        Mapping(132) = "AMD Opteron™ Processor Family"
        Mapping(144) = "PA-RISC Family"
        Mapping(145) = "PA-RISC 8500"
        Mapping(146) = "PA-RISC 8000"
        Mapping(147) = "PA-RISC 7300LC"
        Mapping(148) = "PA-RISC 7200"
        Mapping(149) = "PA-RISC 7100LC"
        Mapping(150) = "PA-RISC 7100"
        Mapping(160) = "V30 Family"
        Mapping(176) = "Pentium III Xeon™ Processor"
        Mapping(177) = "Pentium III Processor with Intel SpeedStep™ Technology"
        Mapping(178) = "Pentium 4"
        Mapping(179) = "Intel Xeon™"
        Mapping(180) = "AS400 Family"
        Mapping(181) = "Intel Xeon™ Processor MP"
        Mapping(182) = "AMD Athlon™ XP Family"
        Mapping(183) = "AMD Athlon™ MP Family"
        Mapping(184) = "Intel Itanium 2"
        Mapping(185) = "Intel Pentium M Processor"
        Mapping(190) = "K7"
        Mapping(200) = "IBM390 Family"
        Mapping(201) = "G4"
        Mapping(202) = "G5"
        Mapping(203) = "G6"
        Mapping(204) = "z/Architecture Base"
        Mapping(250) = "i860"
        Mapping(251) = "i960"
        Mapping(260) = "SH-3"
        Mapping(261) = "SH-4"
        Mapping(280) = "ARM"
        Mapping(281) = "StrongARM"
        Mapping(300) = "6x86"
        Mapping(301) = "MediaGX"
        Mapping(302) = "MII"
        Mapping(320) = "WinChip"
        Mapping(350) = "DSP"
        Mapping(500) = "Video Processor"

        ' Define ASSET CHASSIS TYPES Fields
        ChassisTypes(1) = "Other"
        ChassisTypes(2) = "Unknown"
        ChassisTypes(3) = "Desktop"
        ChassisTypes(4) = "Low Profile Desktop"
        ChassisTypes(5) = "Pizza Box"
        ChassisTypes(6) = "Mini Tower"
        ChassisTypes(7) = "Tower"
        ChassisTypes(8) = "Portable"
        ChassisTypes(9) = "Laptop"
        ChassisTypes(10) = "Notebook"
        ChassisTypes(11) = "Hand Held"
        ChassisTypes(12) = "Docking Station"
        ChassisTypes(13) = "All in One"
        ChassisTypes(14) = "Sub Notebook"
        ChassisTypes(15) = "Space-Saving"
        ChassisTypes(16) = "Lunch Box"
        ChassisTypes(17) = "Main System Chassis"
        ChassisTypes(18) = "Expansion Chassis"
        ChassisTypes(19) = "SubChassis"
        ChassisTypes(20) = "Bus Expansion Chassis"
        ChassisTypes(21) = "Peripheral Chassis"
        ChassisTypes(22) = "Storage Chassis"
        ChassisTypes(23) = "Rack Mount Chassis"
        ChassisTypes(24) = "Sealed-Case PC"

        ' Define ASSET SYSYEM SECURITY STATUS Fields
        SecurityStatic(0) = "Unknown"
        SecurityStatic(1) = "Other"
        SecurityStatic(2) = "Service From Top"
        SecurityStatic(3) = "Service From Front"
        SecurityStatic(4) = "Service From Back"
        SecurityStatic(5) = "Service From Side"
        SecurityStatic(6) = "Sliding Trays"
        SecurityStatic(7) = "Removable Sides"
        SecurityStatic(8) = "Moveable"

        ' These searchers run their queries only when Get is called inside the system loop. The
        ' enclosure searcher is enumerated twice, once for chassis types and once for serial
        ' numbers.
        Dim objWMIServiceC As New ManagementObjectSearcher("Select * from Win32_ComputerSystem")
        Dim objWMIServiceCs As New ManagementObjectSearcher("Select * from  Win32_ComputerSystemProduct")
        Dim objWMIServiceCi As New ManagementObjectSearcher("Select * from  Win32_SystemEnclosure")
        Dim objWMIServiceO As New ManagementObjectSearcher("Select * from  Win32_OperatingSystem")
        Dim objWMIServiceP As ManagementObjectSearcher
        Dim objWMIServiceQ As ManagementObjectSearcher
        Dim objWMIService As ManagementObjectSearcher
        Dim objWMIServiceMem As ManagementObjectCollection
        Dim objWMIServiceBIOS As ManagementObjectCollection
        Dim objWMIServiceDis As ManagementObjectCollection

        Dim BaseSystemObject As ManagementBaseObject
        Dim BaseSystemComputerSystemObject As ManagementBaseObject
        Dim BaseSystemEnclosureObject As ManagementBaseObject
        Dim BaseOSObject As ManagementBaseObject
        Dim StartOS As ManagementBaseObject
        Dim GetOS As ManagementBaseObject
        Dim MyChassis As Object

        ' === Collect system info ===

        For Each BaseSystemObject In objWMIServiceC.Get()

            ' One table is produced per Win32_ComputerSystem instance. The OS description,
            ' enclosure, product and licensing queries are nested inside, so their rows land in
            ' that same table.
            HasData = True
            Str = Str & GetTableHeader()
            Str = Str & GetRow("System Name", SystemName)

            For Each BaseOSObject In objWMIServiceO.Get()
                System_Rec.OS_Description = BaseOSObject.Item("Description")
                ' Single quotes in the description become spaces before it is stored and shown, so
                ' Lab's PC becomes Lab s PC.
                System_Rec.OS_Description = System_Rec.OS_Description.Replace("'", " ")
                Str = Str & GetRow("Description", System_Rec.OS_Description)
            Next

            ' DomainRole codes 0 to 5 map to text; any other value leaves the role empty, and the
            ' Domain Role row is then omitted.
            Select Case BaseSystemObject.Item("DomainRole")
                Case 0
                    System_Rec.DomainRole = "Standalone Workstation"
                Case 1
                    System_Rec.DomainRole = "Member Workstation"
                Case 2
                    System_Rec.DomainRole = "Standalone Server"
                Case 3
                    System_Rec.DomainRole = "Member Server"
                Case 4
                    System_Rec.DomainRole = "Backup Domain Controller"
                Case 5
                    System_Rec.DomainRole = "Primary Domain Controller"
                Case Else
                    System_Rec.DomainRole = ""
            End Select

            If System_Rec.DomainRole <> "" Then Str = Str & GetRow("Domain Role", System_Rec.DomainRole)

            For Each BaseSystemEnclosureObject In objWMIServiceCi.Get()

                ' ChassisTypes is an array property, so one Chassis Type row is written for each
                ' code it holds, and System_Rec.ChassisType keeps the text of the last one. A code
                ' of 10, for example, gives Notebook.
                For Each MyChassis In BaseSystemEnclosureObject("ChassisTypes")
                    System_Rec.ChassisType = ChassisTypes(MyChassis)
                    Str = Str & GetRow("Chassis Type", System_Rec.ChassisType)
                Next

            Next

            ' Manufacturer and model rows are written even when blank, unlike the product version
            ' just below.
            System_Rec.Manufacturer_Name = BaseSystemObject.Item("Manufacturer").ToString
            Str = Str & GetRow("System Manufacturer", System_Rec.Manufacturer_Name)
            System_Rec.Model = BaseSystemObject.Item("Model").ToString
            Str = Str & GetRow("System Model", System_Rec.Model)

            For Each BaseSystemComputerSystemObject In objWMIServiceCs.Get()
                ' The System Version row is added only when the Version text is non-blank after
                ' trimming.
                If BaseSystemComputerSystemObject.Item("Version").ToString.Trim <> "" Then
                    System_Rec.Version = BaseSystemComputerSystemObject.Item("Version").ToString
                    Str = Str & GetRow("System Version", System_Rec.Version)
                    HasData = True
                End If
            Next

            For Each BaseSystemEnclosureObject In objWMIServiceCi.Get()
                System_Rec.Serial = BaseSystemEnclosureObject.Item("SerialNumber").ToString
                Str = Str & GetRow("Serial Number", System_Rec.Serial)
                HasData = True
            Next

            ' The licensing service is queried through an explicit scope on the local root\cimv2
            ' namespace, and each instance adds its OA3xOriginalProductKey as a row.
            Dim scope As New ManagementScope("\\.\ROOT\cimv2")
            Dim query8 As New ObjectQuery("SELECT * FROM SoftwareLicensingService")
            Dim searcher8 As New ManagementObjectSearcher(scope, query8)
            Dim collection8 As ManagementObjectCollection = searcher8.Get
            For Each wmiObject As ManagementObject In collection8
                System_Rec.ProductKeyOEM = wmiObject("OA3xOriginalProductKey").ToString
                Str = Str & GetRow("Product Key (OEM)", System_Rec.ProductKeyOEM)
                HasData = True
            Next

            ' TotalPhysicalMemory is in bytes and is integer-divided by 1024*1024, dropping any
            ' remainder, so 17179869184 bytes gives 16384.
            System_Rec.Memory = (BaseSystemObject.Item("TotalPhysicalMemory") \ (1024 * 1024)).ToString
            Str = Str & GetRow("Total Physical Memory (Mbytes)", System_Rec.Memory)

            Str = Str & GetTableFooter()

        Next

        ' A second Win32_OperatingSystem query feeds this section. The heading is appended before
        ' the loop, so it appears even when no instance comes back.
        objWMIServiceP = New ManagementObjectSearcher("Select * from Win32_OperatingSystem")
        Str = Str + "<H2><center>Operating system</H2>" & vbCrLf
        For Each StartOS In objWMIServiceP.Get()

            HasData = True
            ' Name holds several fields separated by |, and only the text before the first | is
            ' kept, so A|B|C yields A.
            System_Rec.OperatingSystem = Split(CStr(StartOS("Name")), "|")(0)
            ' The stored service pack joins major and minor versions with a comma, while the
            ' displayed row below joins them with a space: 1 and 0 give 1,0 and 1 0.
            System_Rec.ServicePack = StartOS("ServicePackMajorVersion") & "," & StartOS("ServicePackMinorVersion").ToString
            System_Rec.OSVersion = StartOS("Version").ToString
            Dim OSReg As Long
            ' The CurrentVersion key is opened once and used for both reads. DisplayVersion is
            ' tried first and ReleaseId only when that comes back empty, and the handle is closed
            ' after both reads.
            OSReg = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows NT\CurrentVersion", KEY_EXECUTE, True)
            System_Rec.OSReleaseID = Get_Reg_Val(OSReg, "DisplayVersion")
            If System_Rec.OSReleaseID = "" Then System_Rec.OSReleaseID = Get_Reg_Val(OSReg, "ReleaseId")
            RegCloseKey(OSReg)

            ' An empty architecture string is replaced with 64-bit or 32-bit according to
            ' IsWindows64 before the row is written.
            System_Rec.OSArchitecture = StartOS("OSArchitecture").ToString.Trim
            If System_Rec.OSArchitecture = "" Then
                If IsWindows64() Then
                    System_Rec.OSArchitecture = "64-bit"
                Else
                    System_Rec.OSArchitecture = "32-bit"
                End If
            End If

            Str = Str & GetTableHeader()
            Str = Str & GetRow("OS Name", StartOS("Name").ToString)
            Str = Str & GetRow("OS Manufacturer", StartOS("Manufacturer").ToString)
            Str = Str & GetRow("OS Version", StartOS("Version").ToString)
            ' The OS Build row appears only when one of the two registry values was found.
            If System_Rec.OSReleaseID <> "" Then Str = Str & GetRow("OS Build", System_Rec.OSReleaseID)
            Str = Str & GetRow("OS Architecture", System_Rec.OSArchitecture)
            Str = Str & GetRow("Service Pack", StartOS("ServicePackMajorVersion") & " " & StartOS("ServicePackMinorVersion").ToString)
            ' IEVersion is not assigned in this function, so the row shows whatever
            ' System_Rec.IEVersion already holds.
            Str = Str & GetRow("IE Version", System_Rec.IEVersion)
            Str = Str & GetRow("Windows Directory", StartOS("WindowsDirectory").ToString)
            Str = Str & GetRow("Locale", StartOS("Locale").ToString)
            ' These Win32_OperatingSystem sizes are reported in kilobytes, so integer division by
            ' 1024 gives megabytes: 8388608 shows as 8192.
            Str = Str & GetRow("Available Physical Memory (Mbytes)", (StartOS("FreePhysicalMemory") \ 1024).ToString)
            Str = Str & GetRow("Total Virtual Memory (Mbytes)", (StartOS("TotalVirtualMemorySize") \ 1024).ToString)
            Str = Str & GetRow("Available Virtual Memory (Mbytes)", (StartOS("FreeVirtualMemory") \ 1024).ToString)
            Str = Str & GetRow("Size Stored in PageFile (Mbytes)", (StartOS("SizeStoredInPagingFiles") \ 1024).ToString)
            Str = Str & GetTableFooter()

        Next

        ' Each processor gets its own table under a single Processors heading.
        objWMIServiceQ = New ManagementObjectSearcher("Select * from Win32_Processor")
        Str = Str + "<H2><center>Processors</H2>" & vbCrLf
        For Each GetOS In objWMIServiceQ.Get()

            HasData = True
            Str = Str & GetTableHeader()
            ' When Name and Description are identical only the Name row is written; otherwise both
            ' appear. The memory and BIOS sections use the same rule.
            If GetOS("Name").ToString = GetOS("Description").ToString Then
                Str = Str & GetRow("Name", GetOS("Name").ToString)
            Else
                Str = Str & GetRow("Name", GetOS("Name").ToString)
                Str = Str & GetRow("Description", GetOS("Description").ToString)
            End If
            Str = Str & GetRow("Manufacturer", GetOS("Manufacturer").ToString)
            Str = Str & GetRow("Device ID", GetOS("DeviceID").ToString)
            Str = Str & GetRow("Processor Id", GetOS("ProcessorId").ToString)
            ' Architecture, CpuStatus and Family codes index the lookup arrays directly: CpuStatus
            ' 1 shows CPU Enabled and Family 178 shows Pentium 4. A code past an array's end
            ' raises an error, and that row is skipped.
            Str = Str & GetRow("Architecture", Categ(GetOS("Architecture")))
            Str = Str & GetRow("Number Of Cores", GetOS("NumberOfCores").ToString)
            Str = Str & GetRow("Number Of Logical Processors", GetOS("NumberOfLogicalProcessors").ToString)
            Str = Str & GetRow("CPU Status", ChassisTypeName(GetOS("CpuStatus")))
            Str = Str & GetRow("Family", Mapping(GetOS("Family")))
            ' MaxClockSpeed is shown as the raw WMI number, with no unit conversion.
            Str = Str & GetRow("Maximum Clock Speed", GetOS("MaxClockSpeed").ToString)
            Str = Str & GetTableFooter()

        Next

        ' Both tables run from 0 to 30 but assign entries only up to 23 for form factor and 21 for
        ' memory type; the slots above those stay Nothing.
        Dim FormFactorName(0 To 30) As String
        FormFactorName(0) = "Unknown"
        FormFactorName(1) = "Other"
        FormFactorName(2) = "SIP"
        FormFactorName(3) = "DIP"
        FormFactorName(4) = "ZIP"
        FormFactorName(5) = "SOJ"
        FormFactorName(6) = "Proprietary"
        FormFactorName(7) = "SIMM"
        FormFactorName(8) = "DIMM"
        FormFactorName(9) = "TSOP"
        FormFactorName(10) = "PGA"
        FormFactorName(11) = "RIMM"
        FormFactorName(12) = "SODIMM"
        FormFactorName(13) = "SRIMM"
        FormFactorName(14) = "SMD"
        FormFactorName(15) = "SSMP"
        FormFactorName(16) = "QFP"
        FormFactorName(17) = "TQFP"
        FormFactorName(18) = "SOIC"
        FormFactorName(19) = "LCC"
        FormFactorName(20) = "PLCC"
        FormFactorName(21) = "BGA"
        FormFactorName(22) = "FPBGA"
        FormFactorName(23) = "LGA"

        Dim MemoryTypeName(0 To 30) As String
        MemoryTypeName(0) = "Unknown"
        MemoryTypeName(1) = "Other"
        MemoryTypeName(2) = "DRAM"
        MemoryTypeName(3) = "Synchronous DRAM"
        MemoryTypeName(4) = "Cache DRAM"
        MemoryTypeName(5) = "EDO"
        MemoryTypeName(6) = "EDRAM"
        MemoryTypeName(7) = "VRAM"
        MemoryTypeName(8) = "SRAM"
        MemoryTypeName(9) = "RAM"
        MemoryTypeName(10) = "ROM"
        MemoryTypeName(11) = "Flash"
        MemoryTypeName(12) = "EEPROM"
        MemoryTypeName(13) = "FEPROM"
        MemoryTypeName(14) = "EPROM"
        MemoryTypeName(15) = "CDRAM"
        MemoryTypeName(16) = "3DRAM"
        MemoryTypeName(17) = "SDRAM"
        MemoryTypeName(18) = "SGRAM"
        MemoryTypeName(19) = "RDRAM"
        MemoryTypeName(20) = "DDR"
        MemoryTypeName(21) = "DDR-2"

        Str = Str + "<H2><center>Physical Memory Configurations</H2>" & vbCrLf
        ' Each installed memory module returned by Win32_PhysicalMemory gets its own table.
        objWMIService = New ManagementObjectSearcher("Select * from Win32_PhysicalMemory")
        objWMIServiceMem = objWMIService.Get()
        For Each objMem As ManagementBaseObject In objWMIServiceMem

            HasData = True
            Str = Str & GetTableHeader()
            If objMem("Name").ToString = objMem("Description").ToString Then
                Str = Str & GetRow("Name", objMem("Name").ToString)
            Else
                Str = Str & GetRow("Name", objMem("Name").ToString)
                Str = Str & GetRow("Description", objMem("Description").ToString)
            End If
            Str = Str & GetRow("Manufacturer", objMem("Manufacturer").ToString)
            Str = Str & GetRow("Part Number", objMem("PartNumber").ToString)
            Str = Str & GetRow("Tag", objMem("Tag").ToString)
            Str = Str & GetRow("Bank Label", objMem("BankLabel").ToString)
            ' Capacity is in bytes per module, so 8589934592 bytes shows as 8192.
            Str = Str & GetRow("Capacity (Mbytes)", (objMem("Capacity") \ (1024 * 1024)).ToString)
            Str = Str & GetRow("Speed", objMem("Speed").ToString)
            ' FormFactor 8 shows DIMM and MemoryType 20 shows DDR. Codes above 30 fall outside the
            ' arrays and their row is skipped.
            Str = Str & GetRow("Form Factor", FormFactorName(objMem("FormFactor")))
            Str = Str & GetRow("Memory Type", MemoryTypeName(objMem("MemoryType")))
            Str = Str & GetRow("Data Width", objMem("DataWidth").ToString)
            Str = Str & GetRow("Device Locator", objMem("DeviceLocator").ToString)
            Str = Str & GetRow("Position In Row", objMem("PositionInRow").ToString)
            Str = Str & GetRow("Hot Swappable", objMem("HotSwappable").ToString)
            Str = Str & GetTableFooter()

        Next

        ' === Show BIOS info

        objWMIService = New ManagementObjectSearcher("Select * from Win32_BIOS")
        ' Each BIOS instance gets a table with name, manufacturer and version.
        Str = Str + "<H2><center>BIOS</H2>" & vbCrLf
        objWMIServiceBIOS = objWMIService.Get()
        For Each objBIOS As ManagementBaseObject In objWMIServiceBIOS

            HasData = True
            Str = Str & GetTableHeader()
            If objBIOS("Name").ToString = objBIOS("Description").ToString Then
                Str = Str & GetRow("Name", objBIOS("Name").ToString)
            Else
                Str = Str & GetRow("Name", objBIOS("Name").ToString)
                Str = Str & GetRow("Description", objBIOS("Description").ToString)
            End If
            Str = Str & GetRow("Manufacturer", objBIOS("Manufacturer").ToString)
            Str = Str & GetRow("BIOS Version", objBIOS("Version").ToString)
            Str = Str & GetTableFooter()

        Next

        ' Display settings are shown as raw WMI values, one table per configuration.
        objWMIService = New ManagementObjectSearcher("Select * from Win32_DisplayConfiguration")
        Str = Str + "<H2><center>Display configuration</H2>" & vbCrLf
        objWMIServiceDis = objWMIService.Get()
        For Each objDis As ManagementBaseObject In objWMIServiceDis

            HasData = True
            Str = Str & GetTableHeader()
            Str = Str & GetRow("Bits Per Pixel", objDis("BitsPerPel").ToString)
            Str = Str & GetRow("Device Name", objDis("DeviceName").ToString)
            Str = Str & GetRow("Display Frequency", objDis("DisplayFrequency").ToString)
            Str = Str & GetRow("Driver Version", objDis("DriverVersion").ToString)
            Str = Str & GetRow("Pixels per inch", objDis("LogPixels").ToString)
            Str = Str & GetRow("Pixels Height", objDis("PelsHeight").ToString)
            Str = Str & GetRow("Pixels Width", objDis("PelsWidth").ToString)
            Str = Str & GetTableFooter()

        Next

        ' When no section produced a table, the whole body is replaced by the placeholder line,
        ' including the section headings already appended.
        If HasData = False Then Str = "          * * * No Data Available * * *" & vbCrLf

        ' The completed body is passed in one call, after every section has been built.
        DisplayOutput(OutFile, Str, True)

    End Function

End Module
