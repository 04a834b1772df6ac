' Runs the inventory agent. Main reads the command-line switches and prepares shared state. Then,
' for each recognized switch, it collects one kind of inventory: software, hardware, user
' affinity, schedule data, tasks or Windows updates. It writes that data to the SQL database
' inside one transaction, or, when DB_Connect fails, passes it to the DP_ routines and uploads the
' files they leave in the temp status folder. All collectors share module-level state, chiefly
' System_Rec, Sql_Str and the *_Rec_Array arrays, so each switch resets what it uses before
' collecting. The structures below are the record shapes those collectors fill and the writers
' read.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Data.SqlClient
Imports System.Management
Imports System.ServiceProcess
Imports Microsoft.Win32

Partial Public Module Module1


    ''' <summary>
    ''' Main makes two passes over the command line: the first only stamps marker INI files, the
    ''' second collects and stores. Switches run in the order given, and a switch that appears twice
    ''' runs twice. Each switch body has its own Try, so a failure in one is logged and the next
    ''' switch still runs; the outer Try catches only failures in the shared setup. The process is
    ''' killed at the end instead of returning.
    ''' </summary>
    Public Sub Main()
        ' file and i are both loop indexes over the arguments. arg holds the upper-cased switch,
        ' so matching ignores case: /sw and /SW reach the same Case.
        Dim file, i As Integer, arg As String

        ' Starts each run with a fresh log. A delete failure, such as a locked file, is swallowed
        ' so that logging can still proceed.
        Try
            System.IO.File.Delete(LogFile)
        Catch ex As Exception
        End Try

        ' Marker INI paths under the native Program Files folder, one per switch family; only
        ' their timestamps are changed in this method.
        Dim SW_Ini As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Inventory\SW.Ini"
        Dim HW_Ini As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Inventory\HW.Ini"
        Dim WSUS_Ini As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Inventory\WSUS.Ini"
        Dim USERAFFINITY_Ini As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Inventory\SYSTEMAFFINITY.Ini"

        ' First pass: for each recognized switch whose INI exists, the file's last-write time is
        ' set to the current UTC time before any collection starts. Missing files are skipped, not
        ' created. /SCHEDULE and /TASKS have no marker file, and unknown switches fall to Case
        ' Else and are ignored.
        Try
            For i = 0 To My.Application.CommandLineArgs.Count - 1
                arg = My.Application.CommandLineArgs(i).ToUpper
                Select Case arg
                Case "/SW"
                    If System.IO.File.Exists(SW_Ini) Then
                        System.IO.File.SetLastWriteTimeUtc(SW_Ini, DateTime.UtcNow)
                    End If
                Case "/HW"
                    If System.IO.File.Exists(HW_Ini) Then
                        System.IO.File.SetLastWriteTimeUtc(HW_Ini, DateTime.UtcNow)
                    End If
                ' Both affinity switches share one marker file, SYSTEMAFFINITY.Ini.
                Case "/USERAFFINITY", "/SYSTEMAFFINITY"
                    If System.IO.File.Exists(USERAFFINITY_Ini) Then
                        System.IO.File.SetLastWriteTimeUtc(USERAFFINITY_Ini, DateTime.UtcNow)
                    End If
                Case "/SCHEDULE"
                Case "/TASKS"
                Case "/WSUS"
                    If System.IO.File.Exists(WSUS_Ini) Then
                        System.IO.File.SetLastWriteTimeUtc(WSUS_Ini, DateTime.UtcNow)
                    End If
                Case Else
                End Select
            Next
        Catch ex As Exception
        End Try

        Try
            Log("Starting SOLMEREN-Inventory")

            ' Primes the shared record with empty values before anything reads it. Memory and the
            ' bank counts are String fields, so assigning 0 stores the text "0". IEVersion comes
            ' from the hosted browser control's version.
            With System_Rec
                .ChassisType = ""
                .OS_Description = ""
                .AD_Description = ""
                .Manufacturer_Name = ""
                .Model = ""
                .Serial = ""
                .Memory = 0
                .MemoryMax = 0
                .MemoryBanks = 0
                .MemoryBanks_Used = 0
                .MemoryBanks_Free = 0
                .Version = ""
                .OperatingSystem = ""
                .ProductKey = ""
                .ProductKeyOEM = ""
                .OSArchitecture = ""
                .ServicePack = ""
                .OSReleaseID = ""
                .OSVersion = ""
                .SystemDrive = Environment.GetEnvironmentVariable("SystemDrive")
                .IEVersion = Temp_WebBrowser.Version.ToString
            End With

            ' Probes the system INI on the deploy share and sets Online from the result; in this
            ' method, Online only decides whether the SQL and DP settings are logged below.
            If FileExistsHelper.FileExists(Get_System_Ini, 2000) Then
                Online = True
                Log("Deploy share is Online")
            Else
                Online = False
                Log("Deploy share is Offline")
            End If

            ' Creates the hardware and software output folders before any switch can write into
            ' them.
            MakeSureDirectoryPathExists(Outfile_HWDir() & "\")
            MakeSureDirectoryPathExists(Outfile_SWDir() & "\")

            ' DP_URL and X500MachineName are computed once, before the certificate checks and
            ' before any switch runs.
            DP_URL = Get_DP_URL()
            X500MachineName = Get_X500MachineName()

            ' A new client certificate, and then a CA certificate, is requested only when the
            ' current one fails its validity check. Both checks run before any switch, whether or
            ' not the database can be reached.
            If DP_Client_Cert_IsValid() = False Then
                DP_CertReq()
            End If

            If DP_CA_Cert_IsValid() = False Then
                DP_CAReq()
            End If

            If Online Then
                ' Fallbacks when a key is absent: "Unknown" for the instance, database and user
                ' name, and "SQL" for the authentication mode.
                Log("Sql Instance = " & Get_Ini(Product_Information, Product_Information_SQL_Instance, "Unknown", Get_System_Ini))
                Log("Sql DB       = " & Get_Ini(Product_Information, Product_Information_SQL_DB, "Unknown", Get_System_Ini))
                Log("Sql Auth     = " & Get_Ini(Product_Information, Product_Information_SQL_Authentication, "SQL", Get_System_Ini))
                Log("Sql UserName = " & Get_Ini(Product_Information, Product_Information_SQL_UserName, "Unknown", Get_System_Ini))
                Log("DP URL       = " & DP_URL)
                Log("")
            End If

            ' Second pass: performs the actual collection for each switch, in command-line order.
            For file = 0 To My.Application.CommandLineArgs.Count - 1
                arg = My.Application.CommandLineArgs(file).ToUpper
                Select Case arg
                Case "/SW"
                    ' Each switch starts from an empty System_Rec, so values from an earlier
                    ' switch on the same command line don't carry into this one, but with the browser
                    ' version that the browser entry reads. This clears the SystemDrive set at startup.
                    System_Rec = New System_Rec_Type With {.IEVersion = Temp_WebBrowser.Version.ToString}
                    ' Clears the shared Sql_Str so that text built by an earlier switch doesn't
                    ' carry into this one.
                    Sql_Str.Clear()

                    ' Resets the software list to a single element before Get_Software fills it.
                    ReDim SW_Rec_Array(0)

                    Get_Software()

                    ' Runs before the database attempt, so the INI is written even if the
                    ' connection or a later step fails.
                    SW_Ini_Write()

                    Try
                        ' Database path: Systems_ID is resolved first with DB_Do_Systems(True)
                        ' because the feature and software writes after it use that ID. Everything
                        ' then goes out in one transaction. If any step throws, the Catch logs the
                        ' message, and Commit and Close are skipped.
                        If DB_Connect() Then
                            DB_Version = DB_Get_Version()

                            Log("DB Version: " & DB_Version)

                            System_Rec.Systems_ID = DB_Do_Systems(True)

                            ShowFeatureInfo()

                            ' Order matters here: the deactivation runs before DB_SW_do writes the
                            ' current software list.
                            DB_Deatcivate_all_Software()

                            DB_SW_do()
                            DB_do()

                            SQL_Transaction.Commit()
                            SQL_Connection.Close()
                        Else
                            ' Fallback when the database can't be reached: features are still
                            ' gathered, and DP_SW receives both arrays. Then every file in the
                            ' temp SoftWare status folder is uploaded under the system's status
                            ' path and deleted locally, so a later run won't send it again. If
                            ' that folder is missing, GetFiles throws and the Catch only logs.
                            ShowFeatureInfo()

                            DP_SW(SW_Rec_Array, Feature_Rec_Array)
                            Dim di As New IO.DirectoryInfo(Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName & "\Inventory\SoftWare")
                            Dim aryFi As IO.FileInfo() = di.GetFiles()
                            Dim fi As IO.FileInfo

                            For Each fi In aryFi
                                DP_File_Put(fi.FullName, "\status\" & SystemName & "\Inventory\SoftWare")
                                IO.File.Delete(fi.FullName)
                            Next
                        End If
                    Catch ex As Exception
                        Log(ex.Message)
                    End Try
                Case "/HW"
                    Sql_Str.Clear()

                    ' Hardware starts from an empty record with only the browser version set; the
                    ' AD description is filled next, before any database call.
                    System_Rec = New System_Rec_Type With {.IEVersion = Temp_WebBrowser.Version.ToString}
                    System_Rec.AD_Description = Get_System_AD_Description()

                    Try
                        Log("Get hardware information")
                        ' The first connection only resolves Systems_ID and commits. The hardware
                        ' queries below run whether or not it succeeded.
                        If DB_Connect() Then
                            DB_Version = DB_Get_Version

                            Log("DB Version: " & DB_Version)

                            System_Rec.Systems_ID = DB_Do_Systems(True)
                            SQL_Transaction.Commit()
                            SQL_Connection.Close()
                        End If

                        ' These collectors run between the two connections, so the second write
                        ' sees everything they gathered.
                        ShowBaseboardInfo()
                        ShowDiskDriveInfo()
                        ShowPhysicalMemoryInfo()
                        ShowPhysicalMemoryConfigurations()

                        ShowDesktopMonitorInfo()
                        ShowKeyboardInfo()
                        ShowMemoryDevicesInfo()
                        ShowOnboardDevicesInfo()
                        ShowParallelPortInfo()
                        ShowPointingDevicesInfo()
                        ShowPortConnectorInfo()
                        ShowSystemEnclosure()
                        ShowVideoResolutionsInfo()

                        ShowProcessorInfo()
                        ShowSerialPortConfigurations()

                        ShowSerialPortInfo()
                        ShowSoundCardInfo()

                        ShowVideoAdaptersInfo()

                        ShowBatteryInfo()
                        ShowBIOSInfo()

                        ShowCacheMemoryInfo()

                        ShowNetworkAdapterConfiguration()

                        ShowModemInfo()

                        ShowSystemInformation()

                        ' The second connection writes the hardware, this time with
                        ' DB_Do_Systems(False), then DB_do, Commit and Close. Without a database,
                        ' DP_HW gets the whole record, and the HardWare status folder is uploaded
                        ' and emptied in the same way as for /SW.
                        If DB_Connect() Then
                            DB_Version = DB_Get_Version()
                            Log("DB Version: " & DB_Version)
                            System_Rec.Systems_ID = DB_Do_Systems(False)
                            DB_do()
                            SQL_Transaction.Commit()
                            SQL_Connection.Close()
                        Else
                            DP_HW(System_Rec)

                            Dim di As New IO.DirectoryInfo(Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName & "\Inventory\HardWare")
                            Dim aryFi As IO.FileInfo() = di.GetFiles()
                            Dim fi As IO.FileInfo

                            For Each fi In aryFi
                                DP_File_Put(fi.FullName, "\status\" & SystemName & "\Inventory\HardWare")
                                IO.File.Delete(fi.FullName)
                            Next
                        End If
                    Catch ex As Exception
                        Log(ex.Message)
                    End Try
                Case "/USERAFFINITY", "/SYSTEMAFFINITY"
                    ' Assigning Nothing to a structure resets every field to its default, so
                    ' Systems_ID becomes 0 and every array becomes Nothing until something sets
                    ' it.
                    System_Rec = Nothing

                    ' Nothing is stored for this switch unless Get_Users_Logon returns True.
                    If Get_Users_Logon() Then
                        Try
                            If DB_Connect() Then
                                DB_Version = DB_Get_Version()
                                System_Rec.Systems_ID = DB_Do_Systems(True)
                                Log("DB Version: " & DB_Version)

                                ' User_Rec is a copy of each array element, so the Users_ID set
                                ' here lives only on that copy and is passed straight to the link
                                ' call; the array keeps its old IDs. When DB_Do_User returns -1,
                                ' the system-user link for that user is skipped.
                                For Each User_Rec As User_Rec_Type In User_Rec_Array
                                    Log(User_Rec.SID & " - " & User_Rec.UserName)
                                    User_Rec.Users_ID = DB_Do_User(User_Rec)
                                    If User_Rec.Users_ID <> -1 Then
                                        DB_DO_Systems_Users(System_Rec.Systems_ID, User_Rec)
                                    End If
                                Next

                                SQL_Transaction.Commit()
                                SQL_Connection.Close()
                            Else
                                ' Without a database, the whole user list goes to
                                ' DP_SystemAffinity.
                                DP_SystemAffinity(User_Rec_Array)
                            End If
                        Catch ex As Exception
                            Log(ex.Message)
                        End Try
                    End If
                Case "/SCHEDULE"
                    Try
                        ' This switch never opens the database. After the Get_Schedule_* calls run
                        ' in the order shown, inventory.ini in the temp status folder, if present,
                        ' is uploaded to the system's status folder and then deleted.
                        System_Rec = Nothing

                        Get_Schedule_Network()

                        Get_Schedule_ComputerSystem()
                        Get_Schedule_ComputerSystemProduct()

                        Get_Schedule_OS()
                        Get_Schedule_OU()
                        Get_Schedule_Site()

                        If FileOrDirExists(Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName & "\inventory.ini") Then
                            DP_File_Put(Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName & "\inventory.ini", "\status\" & SystemName)
                            System.IO.File.Delete(Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName & "\inventory.ini")
                        End If
                    Catch ex As Exception
                        Log(ex.Message)
                    End Try
                Case "/TASKS"
                    ' z holds the ID returned by DB_DO_Tasks for each task, which links that
                    ' task's action to the system.
                    Dim z As Integer
                    System_Rec = Nothing
                    Try
                        Log("Get Tasks information")
                        If GetTasks() Then
                            Log("Task information present")
                            If DB_Connect() Then
                                DB_Version = DB_Get_Version()
                                Log("DB Version: " & DB_Version)
                                System_Rec.Systems_ID = DB_Do_Systems(True)

                                ' Actions whose TaskName is blank or only whitespace are skipped.
                                ' Each remaining action gets its task row first, then the link row
                                ' that needs that task's ID.
                                For Each TaskAction_Rec As TasksAction_Structure_Type In TaskAction_Rec_Array
                                    If TaskAction_Rec.TaskName.Trim <> "" Then
                                        z = DB_DO_Tasks(TaskAction_Rec.TaskName, TaskAction_Rec.TaskDescription)
                                        DB_DO_Systems_TaskActions(System_Rec.Systems_ID, z, TaskAction_Rec)
                                    End If
                                Next
                                SQL_Transaction.Commit()
                                SQL_Connection.Close()
                            Else
                                ' Without a database, DP_TASKS receives the full array, entries
                                ' with blank names included.
                                DP_TASKS(TaskAction_Rec_Array)
                            End If
                        Else
                            Log("Task information not present")
                        End If
                    Catch ex As Exception
                        Log(ex.Message)
                    End Try
                Case "/WSUS"
                    System_Rec = Nothing

                    ' Starts with one slot; both scans are given the same array, first for the
                    ' Windows Update source and then for the managed server.
                    ReDim WU_Structure_Array(0)
                    WUScan(WUApiLib.ServerSelection.ssWindowsUpdate, WU_Structure_Array)
                    WUScan(WUApiLib.ServerSelection.ssManagedServer, WU_Structure_Array)
                    Try
                        If DB_Connect() Then
                            DB_Version = DB_Get_Version()
                            Log("Get Update information")
                            Log("DB Version: " & DB_Version)
                            System_Rec.Systems_ID = DB_Do_Systems(True)

                            ' The old history and system links are deleted first, so the rows
                            ' written below replace the previous scan instead of adding to it.
                            DB_DO_Delete_WU_History(System_Rec.Systems_ID)
                            DB_DO_Delete_Systems_WU(System_Rec.Systems_ID)

                            If Not IsNothing(WU_Structure_Array) Then
                                ' The loop stops at Length - 2, so the last slot is never written.
                                ' For example, a length of 5 covers indexes 0 to 3, and a
                                ' one-element array doesn't run the body at all.
                                For e As Integer = 0 To WU_Structure_Array.Length - 2
                                    Log(e.ToString & WU_Structure_Array(e).Title)
                                    DB_DO_WU(WU_Structure_Array(e))
                                    DB_DO_Systems_WU(System_Rec.Systems_ID, WU_Structure_Array(e).WU_ID, WU_Structure_Array(e))

                                    ' History may be Nothing for an update; in that case only the
                                    ' inner loop is skipped, and the update row itself is already
                                    ' written.
                                    If Not IsNothing(WU_Structure_Array(e).History) Then
                                        For y As Integer = 0 To WU_Structure_Array(e).History.Length - 1
                                            DB_DO_WU_History(System_Rec.Systems_ID, WU_Structure_Array(e).WU_ID, WU_Structure_Array(e).History(y))
                                        Next
                                    End If
                                Next
                                ' Commit and Close sit inside the IsNothing check, so they run
                                ' only when the array exists.
                                SQL_Transaction.Commit()
                                SQL_Connection.Close()
                            End If
                        Else
                            ' Without a database, DP_WU receives the array in full, last slot
                            ' included.
                            DP_WU(WU_Structure_Array)
                        End If

                    Catch ex As Exception
                        Log(ex.Message)
                    End Try
                Case Else
                End Select
            Next
        Catch ex As Exception
            ' Reached only for failures outside the per-switch Try blocks, such as in the setup
            ' steps above.
            Log(ex.Message)
        End Try

        Log("Finish")

        ' Kills the current process instead of returning from Main, ending it at once after
        ' "Finish" is logged.
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess
        myProcess.Kill()
    End Sub

    ''' <summary>
    ''' Every field is a String, so numeric values such as clock speeds, core counts and cache sizes
    ''' are held as text.
    ''' </summary>
    Public Structure Processor_Type
        Dim Systems_ID As String
        Dim Manufacturer As String
        Dim Name As String
        Dim Description As String
        Dim DeviceID As String
        Dim ProcessorID As String
        Dim Version As String
        Dim Revision As String
        Dim AddressWidth As String
        Dim Architecture As String
        Dim NumberOfCores As String
        Dim NumberOfLogicalProcessors As String
        Dim Availability As String
        Dim ErrorCode As String
        Dim Status As String
        Dim CurrentClockSpeed As String
        Dim MaximumClockSpeed As String
        Dim ExternalClockSpeed As String
        Dim DataWidth As String
        Dim Family As String
        Dim L2CacheSize As String
        Dim L2CacheSpeed As String
        Dim L3CacheSize As String
        Dim L3CacheSpeed As String
        Dim Level As String
        Dim ProcessorType As String
        Dim Role As String
        Dim SocketDesignation As String
    End Structure

    ''' <summary>
    ''' One installed-software entry. IsUpdate and IsSystemComponent are single-character flags
    ''' rather than Booleans.
    ''' </summary>
    Public Structure SW_Rec_Type
        Dim Profile As String
        Dim Manufacturers_ID As Integer
        Dim Software_ID As Integer
        Dim Systems_Software_ID As Integer
        Dim ParentName As String
        Dim ProductCode As String
        Dim Publisher As String
        Dim DisplayName As String
        Dim DisplayVersion As String
        Dim InstallDate As String
        Dim InstallLocation As String
        Dim InstallSource As String
        Dim LocalInstallSource As String
        Dim UninstallString As String
        Dim IsUpdate As Char
        Dim IsSystemComponent As Char
    End Structure

    ''' <summary>
    ''' The shared per-system record: scalar fields for the machine and OS, plus one array per
    ''' hardware class. The memory and bank counts are strings, which is why Main assigns 0 to them
    ''' as text. A fresh New instance leaves every array Nothing, so readers have to allow for
    ''' absent arrays.
    ''' </summary>
    Public Structure System_Rec_Type
        Dim Systems_ID As Integer
        Dim ChassisType As String
        Dim OS_Description As String
        Dim AD_Description As String
        Dim DomainRole As String
        Dim Manufacturer_Name As String
        Dim Model As String
        Dim Serial As String
        Dim ProductKey As String
        Dim ProductKeyOEM As String
        Dim IEVersion As String
        Dim Version As String
        Dim SystemDrive As String
        Dim Memory As String
        Dim MemoryMax As String
        Dim MemoryBanks As String
        Dim MemoryBanks_Used As String
        Dim MemoryBanks_Free As String
        Dim OperatingSystem As String
        Dim OSArchitecture As String
        Dim OSVersion As String
        Dim OSReleaseID As String
        Dim ServicePack As String

        Dim BaseBoards_Rec_Array() As BaseBoards_Type
        Dim Batteries_Rec_Array() As Batteries_Type
        Dim BIOS_Rec_Array() As BIOS_Type
        Dim Enclosure_Rec_Array() As Enclosure_Type
        Dim KeyBoards_Rec_Array() As KeyBoards_Type
        Dim LogicalDisk_Rec_Array() As LogicalDisks_Type
        Dim MemDevice_Rec_Array() As MemDevice_Type
        Dim NetworkAdapters_Rec_Array() As NetworkAdapters_Type
        Dim OnboardDevices_Rec_Array() As OnboardDevices_Type
        Dim ParallelPorts__Rec_Array() As ParallelPorts_Type
        Dim PhysicalDiskDrives_Rec_Array() As PhysicalDiskDrives_Type
        Dim Processor_Rec_Array() As Processor_Type
        Dim SerialPorts_Rec_Array() As SerialPorts_Type
        Dim SoundCards_Rec_Array() As SoundCards_Type
        Dim VideoAdapters_Rec_Array() As VideoAdapters_Type

    End Structure
    Public Structure MemDevice_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim PartNumber As String
        Dim BankLabel As String
        Dim Size As String
        Dim Speed As String
        Dim FormFactor As String
        Dim MemoryType As String
        Dim DataWidth As String
        Dim DeviceLocator As String
    End Structure
    Public Structure BaseBoards_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim Product As String
        Dim Version As String
        Dim SerialNumber As String
    End Structure
    Public Structure Batteries_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim DeviceID As String
        Dim Chemistry As String
        Dim Voltage As String
    End Structure
    Public Structure BIOS_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim Serial As String
        Dim Version As String
    End Structure
    Public Structure Enclosure_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim ChassisType As String
        Dim LockPresent As String
        Dim SerialNumber As String
        Dim ServicePhilosophy As String
    End Structure
    Public Structure KeyBoards_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim Layout As String
        Dim NumberOfFunctionKeys As String
    End Structure
    Public Structure OnboardDevices_Type
        Dim HW_OnboardDevices_ID As Integer
        Dim Systems_ID As Integer
        Dim Manufacturer As String
        Dim Description As String
        Dim PartNumber As String
        Dim DeviceType As String
        Dim SKUNumber As String
    End Structure
    Public Structure ParallelPorts_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim DeviceID As String
    End Structure

    Public Structure SerialPorts_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim DeviceID As String
        Dim ProviderType As String
    End Structure
    Public Structure SoundCards_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim ProductName As String
    End Structure
    ''' <summary>
    ''' Size and FreeSpace are 32-bit Integers, unlike the string sizes used in the other records.
    ''' </summary>
    Public Structure LogicalDisks_Type
        Dim DeviceID As String
        Dim IsSystemDrive As Boolean
        Dim FileSystem As String
        Dim Size As Integer
        Dim FreeSpace As Integer
    End Structure
    Public Structure PhysicalDiskDrives_Type
        Dim Name As String
        Dim Manufacturer As String
        Dim Description As String
        Dim Model As String
        Dim SerialNumber As String
        Dim FirmwareRevision As String
        Dim DeviceID As String
        Dim ConfigManagerErrorCode As String
        Dim Index As String
        Dim InterfaceType As String
        Dim MediaType As String
        Dim Partitions As String
        Dim PNPDeviceID As String
        Dim SCSIBus As String
        Dim SCSILogicalUnit As String
        Dim SCSIPort As String
        Dim SCSITargetId As String
        Dim Signature As String
        Dim Size As String
        Dim Status As String
        Dim TotalCylinders As String
        Dim TotalHeads As String
        Dim TotalSectors As String
        Dim TotalTracks As String
        Dim TracksPerCylinder As String
        Dim SectorsPerTrack As String
    End Structure
    ''' <summary>
    ''' The IP, DHCP, DNS, WINS and filter flags are single Chars, while addresses, masks and
    ''' servers are Strings.
    ''' </summary>
    Public Structure NetworkAdapters_Type
        Dim Manufacturer As String
        Dim IP_Enabled As Char
        Dim Description As String
        Dim MAC As String
        Dim IPv4_Address As String
        Dim IPv6_Address As String
        Dim IPv4_Subnet As String
        Dim IPv6_Subnet As String
        Dim IP_Default_Gateway As String
        Dim IP_Gateway_Cost_Metric As String
        Dim DHCP_Enabled As Char
        Dim DHCP_Server As String
        Dim DHCP_LeaseObtained As String
        Dim DHCP_LeaseExpired As String
        Dim Netbios_Options As String
        Dim DNS_Domain As String
        Dim DNS_Hostname As String
        Dim DNS_Primary As String
        Dim DNS_Secondary As String
        Dim DNS_Tertiary As String
        Dim DNS_DomainSuffixSearchOrder As String
        Dim DNS_Enabled_For_WINS As Char
        Dim DNS_Enabled_Domain_Registration As Char
        Dim DNS_Enabled_Full_Registration As Char
        Dim WINS_Enable_LMHosts As Char
        Dim WINS_Primary As String
        Dim WINS_Secondary As String
        Dim Database_Path As String
        Dim IP_Filter_Security_Enabled As Char
        Dim Tcp_Window_Size As String
    End Structure
    Public Structure User_Rec_Type
        Dim Users_ID As Integer
        Dim UserName As String
        Dim DomainName As String
        Dim Affinity_Code As String
        Dim SID As String
        Dim LastUseTime As String
    End Structure
    Public Structure VideoAdapters_Type
        Dim Manufacturer As String
        Dim Description As String
        Dim AdapterCompatibility As String
        Dim AdapterRAM As String
        Dim AdapterDAC_Type As String
        Dim DriverVersion As String
        Dim DriverDate As String
        Dim DriverFiles As String
        Dim VideoMode As String
        Dim VideoProcessor As String
    End Structure
    ''' <summary>
    ''' Two 32-bit halves in declaration order. Visual Basic structures default to sequential
    ''' layout, which keeps this order when the structure is passed to native code.
    ''' </summary>
    Public Structure LUID
        Dim LowPart As UInteger
        Dim HighPart As UInteger
    End Structure

    Public Structure LUID_AND_ATTRIBUTES
        Dim Luid As LUID
        Dim Attributes As UInteger
    End Structure

    ''' <summary>
    ''' SizeConst:=1 marshals Privileges as an inline array of exactly one LUID_AND_ATTRIBUTES
    ''' placed directly after the count.
    ''' </summary>
    Public Structure TOKEN_PRIVILEGES
        Dim PrivilegeCount As UInteger
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> _
        Dim Privileges() As LUID_AND_ATTRIBUTES
    End Structure

    Public Structure Feature_Rec_Type
        Dim DisplayName As String
        Dim Name As String
        Dim InstallState As String
        Dim Status As String
    End Structure

    Public Structure TasksAction_Structure_Type
        Dim Tasks_ID As Integer
        Dim TaskName As String
        Dim TaskDescription As String
        Dim ItemName As String
        Dim ItemDescription As String
        Dim Action As String
        Dim ExitCode As String
        Dim ExitString As String
        Dim StartTime As String
        Dim EndTime As String
        Dim DurationTime As String
    End Structure

    ''' <summary>
    ''' One history entry for an update. Operation and InstallServerType keep the raw numbers
    ''' alongside their text forms.
    ''' </summary>
    Public Structure WU_History_Structure_Type
        Dim ActionTime As Date
        Dim HResult As String
        Dim Operation As Integer
        Dim Operation_Text As String
        Dim InstallServerType As Integer
        Dim InstallServerType_Text As String
    End Structure

    ''' <summary>
    ''' One update found by a scan. History may be Nothing, which Main checks before looping over
    ''' it.
    ''' </summary>
    Public Structure WU_Structure_Type
        Dim WU_ID As String
        Dim Update_ID As String
        Dim Revision As String
        Dim MoreInfoUrls As String
        Dim Category As String
        Dim IsInstalled As Boolean
        Dim Title As String
        Dim LastDeploymentChangeTime As Date
        Dim KBArticleIDs As String
        Dim Description As String
        Dim Deadline As String
        Dim SupportUrl As String
        Dim IsWindowsUpdate As Boolean
        Dim IsManagedServer As Boolean
        Dim History() As WU_History_Structure_Type
    End Structure
    Public Structure FileMetaData_Structure_Type
        Dim SystemName As String
        Dim UserName As String
        Dim DomainName As String
        Dim Destination As String
    End Structure

End Module
