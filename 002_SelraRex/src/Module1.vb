' Collects machine and software data for a deployment tool and stores it in a SQL Server database,
' reading its settings from an INI file and mirroring some of them into the registry. Settings
' come from Schedule\System.Ini under the folder given as the first command-line argument, and
' registry values are written through Get_Reg_Handle twice, once with its last argument False and
' once True. DB_Connect must run first: it builds the connection string, opens the one shared
' connection and starts a snapshot transaction kept in module state. The DB_ methods then run
' their commands inside that transaction, and most of them commit and immediately begin a fresh
' one, so there is always one live transaction for the next call.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Management
Imports System.DirectoryServices
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Principal
Imports Ionic.Zip
Imports System.xml
Imports System.Threading
Imports WUApiLib
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel
Imports SelraRex.Crypto
Partial Module Module1

    ''' <summary>
    ''' Registry access-right masks passed as samDesired when a key handle is opened; the WOW64
    ''' flags pick the 32-bit or 64-bit view of the registry.
    ''' </summary>
    Private Const KEY_QUERY_VALUE As Integer = &H1
    Private Const KEY_SET_VALUE As Integer = &H2
    Private Const KEY_CREATE_SUB_KEY As Integer = &H4
    Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Private Const KEY_NOTIFY As Integer = &H10
    Private Const KEY_CREATE_LINK As Integer = &H20
    Private Const KEY_WOW64_32KEY As Integer = &H200
    Private Const KEY_WOW64_64KEY As Integer = &H100
    Private Const KEY_WOW64_RES As Integer = &H300

    Private Const KEY_EXECUTE As Integer = &H20019


    Private Const ERROR_MORE_DATA As Integer = 234 'dderror.h

    Private Const REG_SZ As Integer = 1
    Private Const REG_DWORD As Integer = 4

    Private Const REG_EXPAND_SZ As Integer = 2
    Private Const REG_BINARY As Integer = 3
    Private Const REG_MULTI_SZ As Integer = 7

    ''' <summary>
    ''' Windows predefined root-key handle values, passed as Integer to Get_Reg_Handle.
    ''' </summary>
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Private Const HKEY_CURRENT_USER As Integer = &H80000001
    Private Const HKEY_USERS As Integer = &H80000003

    ''' <summary>
    ''' Win32 return codes; ERROR_NO_MORE_ITEMS is what RegEnumKeyEx and RegEnumValue return once
    ''' the index passes the last entry.
    ''' </summary>
    Private Const ERROR_SUCCESS As Integer = 0&
    Private Const ERROR_NO_MORE_ITEMS As Integer = 259&

    Private Const ANYSIZE_ARRAY As Integer = 1

    ''' <summary>
    ''' Token access rights and the attribute that switches a privilege on, used by AdjustToken.
    ''' </summary>
    Private Const TOKEN_QUERY As Integer = 8
    Private Const TOKEN_ADJUST_PRIVILEGES As Integer = 32
    Private Const SE_PRIVILEGE_ENABLED As Integer = 2

    ''' <summary>
    ''' Filled outside this module and consumed by DB_SW_do, which writes the resolved Software_ID
    ''' back into each element.
    ''' </summary>
    Public SW_Rec_Array() As SW_Rec_Type
    Private Str As String
    Private DB_Version As String
    Private objWMIService As ManagementObject

    ''' <summary>
    ''' Mounts a hive file under a key and unmounts it again; Windows requires the backup and
    ''' restore privileges for this, which AdjustToken can enable.
    ''' </summary>
    Public Declare Auto Function RegLoadKey Lib "advapi32.dll" (ByVal hKey As IntPtr,
            ByVal lpSubKey As String, ByVal lpFile As String) As Integer

    Public Declare Auto Function RegUnLoadKey Lib "advapi32.dll" (ByVal hKey As IntPtr,
            ByVal lpSubKey As String) As Integer

    Public Declare Auto Function RegOpenKeyEx Lib "advapi32.dll" (ByVal hKey As IntPtr,
            ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

    Public Declare Auto Function RegCloseKey Lib "advapi32.dll" (ByVal handle As IntPtr) As Int32

    ''' <summary>
    ''' Declared twice: this form takes a preallocated string buffer for text values, while the
    ''' RegQueryValueExi alias passes an Integer by reference so a DWORD lands directly in it.
    ''' </summary>
    Public Declare Auto Function RegQueryValueEx Lib "advapi32.dll" (ByVal hKey As IntPtr,
        ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String,
        ByRef lpcbData As Integer) As Integer
    Public Declare Auto Function RegQueryValueExi Lib "advapi32.dll" Alias "RegQueryValueEx" (ByVal hKey As IntPtr,
        ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Integer,
        ByRef lpcbData As Integer) As Integer

    Declare Auto Function RegSetValueEx Lib "advapi32.dll" (ByVal hKey As IntPtr,
        ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As IntPtr, ByVal lpData As IntPtr, ByVal cbData As IntPtr) As Integer

    ''' <summary>
    ''' lpcName is in/out: on entry it holds the buffer size in characters, and on return the length
    ''' of the name written, so it must be reset before each call with a new index.
    ''' </summary>
    Public Declare Auto Function RegEnumKeyEx Lib "Advapi32" (
                                            ByVal hKey As IntPtr,
                                            ByVal dwIndex As Integer,
                                            ByVal lpName As String,
                                            ByRef lpcName As Integer,
                                            ByVal lpReserved As IntPtr,
                                            ByVal lpClass As IntPtr,
                                            ByVal lpcClass As IntPtr,
                                            ByVal lpftLastWriteTime As IntPtr) As Integer

    Public Declare Auto Function RegEnumValue Lib "Advapi32" (
                                ByVal hKey As IntPtr,
                                ByVal dwIndex As Integer,
                                ByVal lpValueName As String,
                                ByRef lpcValueName As Integer,
                                ByVal lpReserved As IntPtr,
                                ByVal lpType As IntPtr,
                                ByVal lpData As IntPtr,
                                ByVal lpcbData As IntPtr) As Integer


    '------------------------------------------------
    '-------------INI-------------------
    '--------------------------------------------------
    Public Declare Function GetPrivateProfileString Lib "Kernel32" Alias _
        "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String,
       ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer,
       ByVal lpFileName As String) As Integer

    Public Declare Auto Function LookupPrivilegeValue Lib "advapi32.dll" (ByVal lpSystemName As String,
        ByVal lpName As String, ByRef lpLuid As LUID) As Boolean

    Public Declare Auto Function OpenProcessToken Lib "advapi32.dll" (ByVal ProcessHandle As IntPtr,
        ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean

    Public Declare Auto Function AdjustTokenPrivileges Lib "advapi32.dll" (ByVal TokenHandle As IntPtr,
        ByVal DisableAllPrivileges As Boolean, ByRef NewState As TOKEN_PRIVILEGES, ByVal BufferLength As Integer,
        ByRef PreviousState As TOKEN_PRIVILEGES, ByRef ReturnLength As IntPtr) As Boolean

    Public Declare Auto Function CloseHandle Lib "kernel32.dll" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' Creates every missing folder along the path; only the part up to the last backslash is
    ''' treated as a directory.
    ''' </summary>
    Public Declare Function MakeSureDirectoryPathExists Lib "imagehlp.dll" (ByVal lpPath As String) As Long

    Private Declare Function WritePrivateProfileString Lib "Kernel32" Alias _
        "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String,
       ByVal lpString As String, ByVal lpFileName As String) As Boolean
    Private SystemName As String = System.Environment.GetEnvironmentVariable("Computername")

    Private SystemDrive As String = System.Environment.GetEnvironmentVariable("SystemDrive")

    Public System_Rec As System_Rec_Type

    Private User_Rec_Array() As User_Rec_Type

    Public Feature_Rec_Array() As Feature_Rec_Type
    Private WU_Structure_Array() As WU_Structure_Type
    Public TaskAction_Rec_Array() As TasksAction_Structure_Type


    ''' <summary>
    ''' Built from the native Program Files path, so a 32-bit process on 64-bit Windows still logs
    ''' under "Program Files" rather than "Program Files (x86)".
    ''' </summary>
    Private LogFile As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Inventory\Inventory.Log"

    Public DP_URL As String = ""
    Private DB_OK As Boolean = False
    Public Online As Boolean = False
    ''' <summary>
    ''' Statements queued here are joined into a single batch by DB_do.
    ''' </summary>
    Private Sql_Str As New Collections.Specialized.StringCollection
    ''' <summary>
    ''' The single connection shared by every DB_ method; SQL_Transaction below is replaced after
    ''' each commit.
    ''' </summary>
    Private SQL_Connection As New SqlConnection
    Private SQL_Transaction As System.Data.SqlClient.SqlTransaction
    Private SQL_Datareader As SqlDataReader
    Private SQL_OK As Boolean
    Private The_Client_Certificate As X509Certificate2
    Public Temp_WebBrowser As New WebBrowser
    ''' <summary>
    ''' INI section and key names; the DP_URL key doubles as the registry value name in Get_DP_URL.
    ''' </summary>
    Public Const Product_Information As String = "Deploy-Product-Information"
    Public Const Product_Information_SQL_DB As String = "SQL_DB"
    Public Const Product_Information_SQL_Instance As String = "SQL_Instance"
    Public Const Product_Information_SQL_Authentication As String = "SQL_Authentication"

    Public Const Product_Information_SQL_UserName As String = "SQL_UserName"
    Public Const Product_Information_SQL_Password As String = "SQL_Password"
    Public Const Product_Information_DP_URL As String = "SOLMEREN-DP"
    Private X500MachineName As String = ""

    Public Function FileOrDirExists(ByVal PathName As String) As Boolean
        ' Any error from GetAttr, including one caused by denied access, makes the path count as
        ' missing.
        On Error Resume Next
        ' Using the GetAttr function with a file name will
        ' generate an error If the file name does Not exist.
        GetAttr(PathName)
        If Err.Number = 0 Then
            FileOrDirExists = True
        Else
            FileOrDirExists = False
        End If
        On Error GoTo 0
    End Function

    Public Function Get_Native_ProgramFiles() As String
        ' In a 32-bit process ProgramFiles reads "C:\Program Files (x86)", which the Replace turns
        ' into "C:\Program Files"; in a 64-bit process the value is unchanged.
        Get_Native_ProgramFiles = System.Environment.GetEnvironmentVariable("ProgramFiles").Replace(" (x86)", "")
    End Function

    Public Function Get_System_Ini() As String
        ' Requires at least one command-line argument; with "D:\Deploy" as the argument the result
        ' is "D:\Deploy\Schedule\System.Ini".
        Get_System_Ini = My.Application.CommandLineArgs(0) & "\Schedule\System.Ini"
    End Function

    Public Function Get_Ini(ByVal sSection As String, ByVal sKeyName As String, ByVal sDefValue As String, ByVal sInifile As String) As String
        Dim rc As Integer
        Dim sBuffer As String
        Dim iBufferSize As Integer

        ' Returns an empty string, not sDefValue, when the helper reports the file missing.
        If FileExistsHelper.FileExists(sInifile, 2000) = False Then
            Return ""
        End If

        ' GetPrivateProfileString returns size-1 when the value was cut off, so the buffer grows
        ' by 4096 until it fits: a 5000-character value returns 4095 from a 4096 buffer, loops,
        ' then returns 5000 from 8192. A return of 0 also ends the loop.
        iBufferSize = 0
        Do
            iBufferSize = iBufferSize + 4096
            sBuffer = Space(iBufferSize)
            iBufferSize = Len(sBuffer)
            rc = GetPrivateProfileString(sSection, sKeyName, sDefValue, sBuffer, iBufferSize, sInifile)
        Loop Until rc < (iBufferSize - 1) Or rc = 0

        ' The buffer is space-padded, so only the first rc characters are the value; a non-empty
        ' default is copied in too, so rc is 0 only when both the value and the default are empty.
        If rc > 0 Then
            Return Left$(sBuffer, rc)
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' An INI value wins and is stored in the registry through both handle variants; the result is
    ''' always read back from the registry, so a value stored on an earlier run is still returned
    ''' when the INI no longer has the key.
    ''' </summary>
    Public Function Get_DP_URL() As String
        Dim Temp_String As String = ""
        Temp_String = Get_Ini(Product_Information, Product_Information_DP_URL, "", Get_System_Ini)
        If Temp_String <> "" Then
            Set_Reg_Val(Module1.Get_Reg_Handle(Module1.HKEY_LOCAL_MACHINE, "SOFTWARE\SOLMEREN-Deploy", Module1.KEY_SET_VALUE, False), 1, Module1.Product_Information_DP_URL, Temp_String)
            Set_Reg_Val(Module1.Get_Reg_Handle(Module1.HKEY_LOCAL_MACHINE, "SOFTWARE\SOLMEREN-Deploy", Module1.KEY_SET_VALUE, True), 1, Module1.Product_Information_DP_URL, Temp_String)
        End If
        Temp_String = Get_Reg_Val(Module1.Get_Reg_Handle(Module1.HKEY_LOCAL_MACHINE, "SOFTWARE\SOLMEREN-Deploy", Module1.KEY_EXECUTE, False), Module1.Product_Information_DP_URL)

        Return Temp_String

    End Function

    Public Function Get_X500MachineName() As String
        Dim Temp_String As String = ""
        Try
            ' Binds rootDSE through ADSI; on a machine with no reachable domain this throws, and
            ' the empty Catch leaves Temp_String empty so the cached registry value is used.
            Dim ent As Object = GetObject("LDAP://rootDSE")
            ' With machine name PC01 and naming context "DC=corp,DC=local" this gives
            ' "CN=PC01,DC=corp,DC=local".
            Temp_String = "CN=" + Environment.MachineName + "," + ent.Get("defaultNamingContext")
            If Temp_String <> "" Then
                Set_Reg_Val(Module1.Get_Reg_Handle(Module1.HKEY_LOCAL_MACHINE, "SOFTWARE\SOLMEREN-Deploy", Module1.KEY_SET_VALUE, False), 1, "X500MachineName", Temp_String)
                Set_Reg_Val(Module1.Get_Reg_Handle(Module1.HKEY_LOCAL_MACHINE, "SOFTWARE\SOLMEREN-Deploy", Module1.KEY_SET_VALUE, True), 1, "X500MachineName", Temp_String)
            End If
        Catch ex As Exception

        End Try
        If Temp_String = "" Then
            Temp_String = Get_Reg_Val(Module1.Get_Reg_Handle(Module1.HKEY_LOCAL_MACHINE, "SOFTWARE\SOLMEREN-Deploy", Module1.KEY_EXECUTE, False), "X500MachineName")
        End If
        Return Temp_String

    End Function

    Public Function IsWindows64() As Boolean

        ' The ProgramFiles(x86) variable exists only on 64-bit Windows; when it is absent the
        ' value is Nothing, which VB compares as equal to "".
        Dim pf_x86 As String = System.Environment.GetEnvironmentVariable("ProgramFiles(x86)")

        If pf_x86 <> "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Enables one named privilege on the current process token. A failed privilege lookup throws
    ''' to the caller, while failures in opening or adjusting the token only make the result False.
    ''' </summary>
    Function AdjustToken(ByVal PrivName As String) As Boolean

        Dim rValue As Boolean = True

        Dim Value As Integer = 0

        Dim PrivLuid As LUID
        Dim ThisTokenHandle As IntPtr

        ' Get the LUID for the requested privilege.
        If LookupPrivilegeValue(Nothing, PrivName, PrivLuid) = False Then
            Value = Marshal.GetLastWin32Error()
            Throw New Win32Exception(Value, "LookupPrivilegeValue failed with error " & Value.ToString() & ".")
        End If

        ' Get a token for this process.
        Try
            If OpenProcessToken(System.Diagnostics.Process.GetCurrentProcess.Handle, TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, ThisTokenHandle) = False Then
                Value = Marshal.GetLastWin32Error()
                Throw New Win32Exception(Value, "OpenProcessToken failed with error " & Value.ToString() & ".")
            End If

        Catch ex As Exception
            rValue = False

        End Try


        ' Enable the privilege for this process.

        Dim tpPrevious As TOKEN_PRIVILEGES
        Dim cbPrevious As IntPtr

        Try
            Dim TokenPriv As LUID_AND_ATTRIBUTES = New LUID_AND_ATTRIBUTES()
            TokenPriv.Luid = PrivLuid
            TokenPriv.Attributes = SE_PRIVILEGE_ENABLED

            Dim tp As TOKEN_PRIVILEGES = New TOKEN_PRIVILEGES()
            tp.PrivilegeCount = 1
            tp.Privileges = New LUID_AND_ATTRIBUTES() {TokenPriv}

            tpPrevious = New TOKEN_PRIVILEGES()
            ' VB array bounds are upper bounds, so this allocates PrivilegeCount + 1 entries for
            ' the previous state.
            tpPrevious.Privileges = New LUID_AND_ATTRIBUTES(tp.PrivilegeCount) {}


            If AdjustTokenPrivileges(ThisTokenHandle, False, tp, Marshal.SizeOf(tpPrevious), tpPrevious, cbPrevious) = False Then
                Value = Marshal.GetLastWin32Error()
                Throw New Win32Exception(Value, "AdjustTokenPrivileges failed with error " & Value.ToString() & ".")
            End If
        Catch ex As Exception
            rValue = False

        End Try

        ' Adjusting the privilege does not always result in success!

        Try
            ' Runs on every path after the privilege lookup, so the token handle is released even
            ' when adjusting failed.
            CloseHandle(ThisTokenHandle)
        Catch ex As Exception

        End Try

        Return rValue


    End Function

    ''' <summary>
    ''' Every setting comes from the INI with a fallback default, and the password is passed through
    ''' DecryptTripleDES before use.
    ''' </summary>
    Public Function Get_SQL_ConnectionString() As String

        Dim SQL_Instance As String = "dbserver.example\PRODUCTION"
        Dim SQL_DB As String = "SOLMEREN-Deploy"
        Dim SQL_Authentication As String = "SQL"
        Dim SQL_UserName As String = "SOLMEREN-Deploy"
        Dim SQL_Password As String = "<SQL-PASSWORD>"


        Dim Temp_String As String = ""
        SQL_Instance = Get_Ini(Product_Information, Product_Information_SQL_Instance, "localhost", Get_System_Ini)
        SQL_DB = Get_Ini(Product_Information, Product_Information_SQL_DB, "SOLMEREN-Deploy", Get_System_Ini)
        SQL_Authentication = Get_Ini(Product_Information, Product_Information_SQL_Authentication, "SQL", Get_System_Ini)
        SQL_UserName = Get_Ini(Product_Information, Product_Information_SQL_UserName, "SOLMEREN-Deploy", Get_System_Ini)
        SQL_Password = DecryptTripleDES(Get_Ini(Product_Information, Product_Information_SQL_Password, "SOLMEREN-Deploy", Get_System_Ini), "<TRIPLEDES-KEY>")

        ' A decrypted password of "0" returns an empty string, which DB_Connect treats as having
        ' no database.
        If SQL_Password = "0" Then
            Return ""
        End If
        ' Only the exact value "SQL" selects a SQL login; anything else turns on integrated
        ' security, in which case SqlClient ignores the User ID and Password in the string.
        If SQL_Authentication = "SQL" Then
            Temp_String = "server=" & SQL_Instance & ";integrated security=no;User ID=" & SQL_UserName _
             & ";Password=" & SQL_Password & ";database=" & SQL_DB
        Else
            Temp_String = "server=" & SQL_Instance & ";integrated security=yes;User ID=" & SQL_UserName _
             & ";Password=" & SQL_Password & ";database=" & SQL_DB
        End If
        Return Temp_String
    End Function

    ''' <summary>
    ''' Text fields start empty and IDs at 0; the flags are the strings "0", and DB_SW_do treats a
    ''' record as an update only when IsUpdate is "1".
    ''' </summary>
    Public Function Empty_Software_Rec() As SW_Rec_Type
        Dim rValue As SW_Rec_Type
        rValue.Profile = ""
        rValue.Manufacturers_ID = 0
        rValue.Software_ID = 0
        rValue.Systems_Software_ID = 0
        rValue.ParentName = ""
        rValue.ProductCode = ""
        rValue.Publisher = ""
        rValue.DisplayName = ""
        rValue.DisplayVersion = ""
        rValue.InstallDate = ""
        rValue.InstallLocation = ""
        rValue.InstallSource = ""
        rValue.LocalInstallSource = ""
        rValue.UninstallString = ""
        rValue.IsUpdate = "0"
        rValue.IsSystemComponent = "0"
        Return rValue
    End Function



    ''' <summary>
    ''' Returns False when Online is off, when no connection string is available, or when opening
    ''' fails; the error message is logged. Snapshot transactions need snapshot isolation enabled on
    ''' the database.
    ''' </summary>
    Public Function DB_Connect() As Boolean

        Dim rValue As Boolean = True

        If Online = False Then
            Return False
        End If


        Try

            Log("Get connection string")
            SQL_Connection.ConnectionString = Get_SQL_ConnectionString()
            If SQL_Connection.ConnectionString = "" Then
                Return False
            End If
            Log("Open DB")
            SQL_Connection.Open()
            Log("Begin Transaction")
            ' Every DB_ method attaches its commands to this transaction, so it must exist before
            ' any of them runs.
            SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
            DB_OK = True
        Catch ex As Exception
            Log(ex.Message)
            Return False
        End Try

        Return rValue

    End Function

    ''' <summary>
    ''' Uses the current transaction without committing it; the last matching row wins, and any
    ''' error is swallowed so the result stays empty.
    ''' </summary>
    Public Function DB_Get_AD_Description(ByVal SystemName As String) As String

        Dim rvalue As String = ""
        Dim SQLDataReader As SqlDataReader
        Dim SQLCmd As SqlCommand = SQL_Connection.CreateCommand
        Try
            SQLCmd.Transaction = SQL_Transaction
            SQLCmd.CommandText = "SELECT AD_Description FROM [Systems] WHERE System_Name=@System_Name"
            SQLCmd.Parameters.AddWithValue("@System_Name", If(SystemName, ""))
            SQLDataReader = SQLCmd.ExecuteReader()
            While SQLDataReader.Read()
                rvalue = SQLDataReader(0)
            End While
            SQLDataReader.Close()
        Catch ex As Exception

        End Try


        Return rvalue
    End Function
    Public Function DB_Get_Version() As String
        Try
            ' "-1" is returned when Metadata has no rows or the query fails.
            DB_Get_Version = "-1"
            Dim SQLCmd As SqlCommand = SQL_Connection.CreateCommand()
            SQLCmd.Transaction = SQL_Transaction
            SQLCmd.CommandText = "Select DBVersion FROM Metadata"
            SQL_Datareader = SQLCmd.ExecuteReader()
            While SQL_Datareader.Read()
                DB_Get_Version = SQL_Datareader(0)
            End While
            SQL_Datareader.Close()
        Catch ex As Exception
            Log("DB_Get_Version: " & ex.Message)
            If SQL_Datareader IsNot Nothing Then SQL_Datareader.Close()
            ' Returns before the commit below, so the transaction stays open for the next caller.
            DB_Get_Version = -1
            Exit Function
        End Try
        ' Committing and starting a new snapshot transaction lets the next call see data committed
        ' by others since this one began.
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
    End Function

    Public Function DB_SW_do() As Boolean
        Dim rValue As Boolean = True
        ' First pass resolves a Software_ID for every record; the element is a structure copy, so
        ' it must be written back into the array to keep the ID.
        For Sw_Index As Integer = 0 To SW_Rec_Array.Length - 1
            Dim SW_Rec As SW_Rec_Type = SW_Rec_Array(Sw_Index)
            SW_Rec.Software_ID = DB_Do_Software(SW_Rec)
            SW_Rec_Array(Sw_Index) = SW_Rec
        Next
        ' Second pass links each record to the system; records flagged as updates go to the
        ' separate update routine, and both routines use System_Rec.Systems_ID, which must already
        ' be set.
        For Each sw In SW_Rec_Array
            If sw.IsUpdate <> "1" Then
                sw.Systems_Software_ID = DB_Do_Systems_Software(sw, System_Rec.Systems_ID)
            Else
                DB_Do_Systems_Software_Updates(sw, System_Rec.Systems_ID)

            End If

        Next

        Return rValue
    End Function

    Public Function DB_do() As Boolean
        Dim rValue As Boolean = True
        Dim SQL_Query As String
        Dim s As String
        ' Each queued statement gets a leading ";": {"A","B"} gives ";A;B", since SQL_Query starts
        ' as Nothing and concatenates as empty.
        For Each s In Sql_Str
            SQL_Query = SQL_Query + ";" + s
        Next


        Try

            Dim sqlCmd As SqlCommand = SQL_Connection.CreateCommand()
            sqlCmd.Transaction = SQL_Transaction
            sqlCmd.CommandText = SQL_Query
            SQL_Datareader = sqlCmd.ExecuteReader()
            While SQL_Datareader.Read()
                Log(SQL_Datareader(0))
            End While
            SQL_Datareader.Close()
        Catch ex As Exception
            ' Duplicate-manufacturer violations are expected and not logged; every other error is
            ' logged together with the full batch.
            If ex.Message.Contains("Violation of UNIQUE KEY constraint 'Unique_Manufacturer'") Then
            Else
                Log("- - - - -")
                Log("SQL : " & SQL_Query)
                Log("SQL Error: " & ex.Message)
            End If
            If SQL_Datareader IsNot Nothing Then SQL_Datareader.Close()
        End Try
        ' Commits whether or not the batch failed and always returns True; Sql_Str is not cleared
        ' here.
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
        Return rValue
    End Function


    ''' <summary>
    ''' Returns the manufacturer's ID as a string, inserting the name first if no row matches; "0"
    ''' means the lookup and the insert both failed.
    ''' </summary>
    Public Function DB_DO_Manufacturers(ByVal Manufacturer_Name As String) As String
        Dim SQLCmd As SqlCommand = SQL_Connection.CreateCommand()
        Dim SQL As String = ""
        Dim rvalue As String = "0"
        DB_DO_Manufacturers = "0"
        ' The one parameter is reused by all three command texts run on this command.
        SQLCmd.Parameters.AddWithValue("@Manufacturer_Name", If(Manufacturer_Name, ""))

        Try
            SQLCmd.Transaction = SQL_Transaction
            SQLCmd.CommandText = "SELECT Manufacturers_ID FROM [Manufacturers] WHERE Manufacturer_Name=@Manufacturer_Name"
            SQL_Datareader = SQLCmd.ExecuteReader()
            While SQL_Datareader.Read()
                rvalue = SQL_Datareader(0)
            End While
            SQL_Datareader.Close()
        Catch ex As Exception
            rvalue = "0"
        End Try
        If rvalue = "0" Then
            Try
                ' The UPDATE only tests whether the name already exists; when @@ROWCOUNT is 0 the
                ' row is inserted.
                SQL = "UPDATE [Manufacturers] SET Manufacturer_Name=@Manufacturer_Name WHERE Manufacturer_Name=@Manufacturer_Name IF @@ROWCOUNT=0 INSERT INTO Manufacturers (Manufacturer_Name) VALUES (@Manufacturer_Name)"

                SQLCmd.Transaction = SQL_Transaction
                SQLCmd.CommandText = SQL
                SQL_Datareader = SQLCmd.ExecuteReader()
                While SQL_Datareader.Read()
                    Log(SQL_Datareader(0))
                End While
                SQL_Datareader.Close()


                SQLCmd.Transaction = SQL_Transaction
                SQLCmd.CommandText = "SELECT Manufacturers_ID FROM [Manufacturers] WHERE Manufacturer_Name=@Manufacturer_Name"


                SQL_Datareader = SQLCmd.ExecuteReader()
                While SQL_Datareader.Read()
                    rvalue = SQL_Datareader(0)
                End While
                SQL_Datareader.Close()
            Catch ex As Exception
                rvalue = "0"
                If SQL_Datareader IsNot Nothing Then SQL_Datareader.Close()
            End Try

        End If
        DB_DO_Manufacturers = rvalue
        ' Commits on every path, including after a failed insert.
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
    End Function


    ''' <summary>
    ''' Inserts or updates a task by name and returns its Tasks_ID as a string, or "0" on error.
    ''' </summary>
    Public Function DB_DO_Tasks(ByVal TaskName As String, ByVal Description As String) As String
        Dim SQLCmd As SqlCommand = SQL_Connection.CreateCommand()
        Dim SQL As String = ""
        DB_DO_Tasks = "0"
        ' Apostrophes become acute accents before storage, so the stored name differs from the
        ' input and later lookups must apply the same replacement.
        If IsNothing(TaskName) = False Then TaskName = TaskName.Replace("'", "´")
        If IsNothing(Description) = False Then Description = Description.Replace("'", "´")
        SQLCmd.Parameters.AddWithValue("@Name", If(TaskName, ""))
        SQLCmd.Parameters.AddWithValue("@Description", If(Description, ""))

        Try
            SQL = "UPDATE [Tasks] SET Description=@Description WHERE Name=@Name" _
                + " IF @@ROWCOUNT=0 INSERT INTO Tasks (Name, Description) VALUES (@Name,@Description)"

            SQLCmd.Transaction = SQL_Transaction
            SQLCmd.CommandText = SQL
            SQL_Datareader = SQLCmd.ExecuteReader()
            While SQL_Datareader.Read()
                Log(SQL_Datareader(0))
            End While
            SQL_Datareader.Close()
            SQLCmd.Transaction = SQL_Transaction
            SQLCmd.CommandText = "SELECT Tasks_ID FROM [Tasks] WHERE Name=@Name"
            SQL_Datareader = SQLCmd.ExecuteReader()
            While SQL_Datareader.Read()
                DB_DO_Tasks = SQL_Datareader(0)
            End While
            SQL_Datareader.Close()
        Catch ex As Exception
            Log("DB_DO_Tasks: " & ex.Message)
            If SQL_Datareader IsNot Nothing Then SQL_Datareader.Close()
            ' Returns before committing, leaving the current transaction open for the next caller.
            DB_DO_Tasks = 0
            Exit Function
        End Try
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
    End Function

End Module
