Imports System.Collections.Specialized
Imports System.DirectoryServices
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Security.Principal

Partial Public Module Module1

    ''' <summary>
    ''' Writes one value under an open key handle and closes the handle. Reg_Type 1 is REG_SZ. A
    ''' zero handle (the key could not be opened) writes nothing and returns False.
    ''' </summary>
    Public Function Set_Reg_Val(ByVal Reg_Handle As Long, ByVal Reg_Type As Integer, ByVal ValueName As String, ByVal Value As String) As Boolean
        If Reg_Handle = 0 Then Return False
        Value = If(Value, "")
        ' The data is the string with its terminating null, in the character size of the Auto
        ' entry point.
        Dim Data As IntPtr = Marshal.StringToHGlobalAuto(Value)
        Dim Size As Integer = (Value.Length + 1) * Marshal.SystemDefaultCharSize
        Set_Reg_Val = RegSetValueEx(CType(Reg_Handle, IntPtr), ValueName, 0, CType(Reg_Type, IntPtr), Data, CType(Size, IntPtr)) = ERROR_SUCCESS
        Marshal.FreeHGlobal(Data)
        RegCloseKey(CType(Reg_Handle, IntPtr))
    End Function

    ''' <summary>
    ''' Profile folders of the user accounts (S-1-5-21-…) in the registry's ProfileList, with
    ''' environment variables expanded. The service profiles S-1-5-18, -19 and -20 are left out.
    ''' </summary>
    Public Function Get_Users_ProfilePathes() As StringCollection
        Dim Pathes As New StringCollection
        Dim ProfileList As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion\ProfileList"
        Dim HKEY_Hdl As Long = Get_Reg_Handle(HKEY_LOCAL_MACHINE, ProfileList, KEY_EXECUTE, True)
        If HKEY_Hdl <> 0 Then
            For Each SID As String In Enum_Reg_Keys(HKEY_Hdl)
                If SID.StartsWith("S-1-5-21-") Then
                    Dim H As Long = Get_Reg_Handle(HKEY_LOCAL_MACHINE, ProfileList & "\" & SID, KEY_EXECUTE, True)
                    ' ProfileImagePath is REG_EXPAND_SZ, which Get_Reg_Val returns unexpanded.
                    Dim Profile_Path As String = Environment.ExpandEnvironmentVariables(Get_Reg_Val(H, "ProfileImagePath"))
                    RegCloseKey(H)
                    If Profile_Path <> "" Then Pathes.Add(Profile_Path)
                End If
            Next
            RegCloseKey(HKEY_Hdl)
        End If
        Return Pathes
    End Function

    ''' <summary>
    ''' Fills User_Rec_Array with the users that have a profile on this system (Win32_UserProfile).
    ''' Affinity_Code is "2" for a user whose profile is loaded (logged on) and "3" otherwise;
    ''' LastUseTime is "yyyy-MM-dd HH:mm:ss". Returns True when at least one user was found.
    ''' </summary>
    Public Function Get_Users_Logon() As Boolean
        Dim User_Rec As New User_Rec_Type
        Dim Count As Integer = 0
        Dim Account As String

        User_Rec_Array = Nothing
        Try
            Dim Searcher As New ManagementObjectSearcher("Select * from Win32_UserProfile where Special = False")
            For Each Profile As ManagementBaseObject In Searcher.Get
                Try
                    User_Rec.Users_ID = 0
                    User_Rec.SID = Profile("SID").ToString
                    ' DOMAIN\User; a SID whose account no longer exists throws and is left out.
                    Account = New SecurityIdentifier(User_Rec.SID).Translate(GetType(NTAccount)).Value
                    User_Rec.DomainName = Account.Split("\"c)(0)
                    User_Rec.UserName = Account.Substring(Account.IndexOf("\") + 1)
                    User_Rec.LastUseTime = WMIDateStringToDate("" & Profile("LastUseTime"))
                    If CBool(Profile("Loaded")) Then User_Rec.Affinity_Code = "2" Else User_Rec.Affinity_Code = "3"
                    ReDim Preserve User_Rec_Array(Count)
                    User_Rec_Array(Count) = User_Rec
                    Count += 1
                Catch ex As Exception
                    Log("Get_Users_Logon: " & User_Rec.SID & " " & ex.Message)
                End Try
            Next
        Catch ex As Exception
            Log("Get_Users_Logon: " & ex.Message)
        End Try

        Return Count > 0
    End Function

    ''' <summary>
    ''' This computer's entry in Active Directory, or Nothing when it has none.
    ''' </summary>
    Private Function Get_AD_Computer() As SearchResult
        Dim Searcher As New DirectorySearcher("(&(objectCategory=computer)(cn=" & SystemName & "))")
        Return Searcher.FindOne()
    End Function

    ''' <summary>
    ''' The computer's description in Active Directory ("" when it has none). "MISSING" when AD
    ''' cannot be read, so DB_Do_Systems keeps the stored description.
    ''' </summary>
    Public Function Get_System_AD_Description() As String
        Try
            Dim Computer As SearchResult = Get_AD_Computer()
            If Computer IsNot Nothing Then
                If Computer.Properties("description").Count > 0 Then Return Computer.Properties("description")(0).ToString
                Return ""
            End If
        Catch ex As Exception
            Log("Get_System_AD_Description: " & ex.Message)
        End Try
        Return "MISSING"
    End Function

End Module
