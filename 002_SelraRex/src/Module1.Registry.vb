' Reads the installed-software list out of a user's registry hive file and turns each entry into a
' record. Get_Users_Software is the entry point. It enables the backup and restore privileges and
' mounts the hive file under HKEY_USERS with a fixed name. It then enumerates the Uninstall
' subkeys of both the 32-bit and native paths with Enum_Reg_Keys, reads each subkey's values
' through Get_Reg_Val, appends one SW_Rec_Type per named entry to the shared SW_Rec_Array, and
' finally unmounts the hive. Every handle from Get_Reg_Handle is closed by the caller with
' RegCloseKey. The product-code helpers check and reorder braced GUID strings.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.Management
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports Ionic.Zip

Partial Module Module1

    ' Security named constants

    Public Function Get_Reg_Handle(ByVal Root As Int32, ByVal Key As String, ByVal Access As Integer, ByVal Force64 As Boolean) As Long

        ' Opens Key under Root and returns the raw handle, or 0 for any non-zero status, so
        ' callers treat 0 as "not opened". With Force64, KEY_WOW64_64KEY is added to Access, which
        ' acts as setting the flag only while Access does not already contain it.
        Dim RegStatus As Long
        Dim Reg_Handle As Long
        If Force64 Then
            RegStatus = RegOpenKeyEx(CType(Root, IntPtr), Key, 0, Access + KEY_WOW64_64KEY, Reg_Handle)
        Else
            RegStatus = RegOpenKeyEx(CType(Root, IntPtr), Key, 0, Access, Reg_Handle)
        End If

        If RegStatus = 0 Then
            Get_Reg_Handle = Reg_Handle
        Else
            Get_Reg_Handle = 0
        End If

        Return Get_Reg_Handle

    End Function

    Public Function Get_Reg_Val(ByVal Reg_Handle As Long, ByVal ValueName As String) As String

        ' Returns the value as text, or "" when the handle is 0, the value is missing, or its type
        ' is not handled. Callers can therefore pass a failed handle and simply get "".
        Dim RegStatus As Long
        Dim Buff As String
        Dim BuffSize As Integer
        Dim vReg_Key_Type As Long
        Dim Uvalue As UInteger

        Get_Reg_Val = ""

        If Reg_Handle <> 0 Then
            BuffSize = 65535
            Buff = Space(BuffSize)
            ' The first call only finds the value's type and size, using a 65535 buffer.
            RegStatus = RegQueryValueEx(CType(Reg_Handle, IntPtr), ValueName, 0, vReg_Key_Type, Buff, BuffSize)

            ' Only a status of 0 goes on to be read below, so a value larger than the 65535 buffer
            ' (ERROR_MORE_DATA) still yields "".
            If RegStatus = ERROR_MORE_DATA Or RegStatus = 0 Then
                ' The buffer is resized to the size the first query reported before the second,
                ' real read.
                Buff = Space(BuffSize)

                If RegStatus = 0 Then
                    ' Expandable strings come back unexpanded.
                    If vReg_Key_Type = REG_SZ Or vReg_Key_Type = REG_EXPAND_SZ Then
                        RegStatus = RegQueryValueEx(CType(Reg_Handle, IntPtr), ValueName, 0, 0, Buff, BuffSize)
                        If RegStatus = 0 Then
                            ' Terminating nulls are removed, then Trim drops the space padding
                            ' from Space(), along with any leading or trailing spaces in the
                            ' stored text.
                            Buff = Buff.Replace(vbNullChar, "")
                            Get_Reg_Val = Buff.Trim
                        End If
                    ElseIf vReg_Key_Type = REG_BINARY Or vReg_Key_Type = REG_DWORD Then
                        ' DWORD and binary values are read into a 4-byte unsigned integer and
                        ' returned in decimal, e.g. a DWORD of 1 becomes "1". A binary value
                        ' longer than 4 bytes does not fit, its status is non-zero and the result
                        ' stays "".
                        Uvalue = 0
                        BuffSize = 4
                        RegStatus = RegQueryValueExi(CType(Reg_Handle, IntPtr), ValueName, 0, 0, Uvalue, BuffSize)
                        If RegStatus = 0 Then Get_Reg_Val = Uvalue.ToString
                    End If
                End If
            End If
        End If

        Return Get_Reg_Val

    End Function

    Public Function Enum_Reg_Keys(ByVal Reg_Handle As Long) As System.Collections.Specialized.StringCollection

        ' Lists the names of all direct subkeys of an open key, in index order starting at 0. The
        ' loop ends when the API reports ERROR_NO_MORE_ITEMS.
        Dim Reg_Key As Integer
        Dim Reg_Key_Size As Integer
        Dim Buff As String
        Dim vRecurse As Integer = 0
        Enum_Reg_Keys = New System.Collections.Specialized.StringCollection
        Enum_Reg_Keys.Clear()

        Do While Reg_Key <> ERROR_NO_MORE_ITEMS
            ' The first call at each index only learns the name's length in characters into
            ' Reg_Key_Size.
            Reg_Key_Size = 65535
            Buff = Space(Reg_Key_Size)
            Reg_Key = RegEnumKeyEx(CType(Reg_Handle, IntPtr), vRecurse, Buff, Reg_Key_Size, System.IntPtr.Zero, System.IntPtr.Zero, System.IntPtr.Zero, System.IntPtr.Zero)
            If Reg_Key = ERROR_NO_MORE_ITEMS Then Exit Do
            Buff = Space(Reg_Key_Size)
            ' The second call gets a buffer of exactly that length and a size one larger, leaving
            ' room for the terminating null that is stripped next.
            Reg_Key = RegEnumKeyEx(CType(Reg_Handle, IntPtr), vRecurse, Buff, Reg_Key_Size + 1, System.IntPtr.Zero, System.IntPtr.Zero, System.IntPtr.Zero, System.IntPtr.Zero)
            Buff = Buff.Replace(vbNullChar, "")
            Enum_Reg_Keys.Add(Buff)
            ' The enumeration index moves on by one subkey per pass.
            vRecurse = vRecurse + 1
        Loop

        Return Enum_Reg_Keys

    End Function

    Public Function ProductCode_To_MSInstallerID(ByVal ProductCode As String) As String

        ' Rearranges the 32 hex characters of a braced GUID and drops the braces and dashes. The
        ' first three groups are reversed, and the last two groups have each character pair
        ' swapped. Example: "{12345678-ABCD-EF01-2345-6789ABCDEF01}" gives "87654321" + "DCBA" +
        ' "10FE" + "3254" + "7698BADCFE10". Input that fails IsProductCode is returned trimmed but
        ' otherwise unchanged.
        Dim TMP_ProductCode As String

        ProductCode = ProductCode.Trim
        TMP_ProductCode = ""

        If IsProductCode(ProductCode) = True Then
            ' Indexes 1-8, 10-13, 15-18, 20-23 and 25-36 are the five groups, with 0 the "{" and
            ' 9, 14, 19 and 24 the dashes.
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(8)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(7)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(6)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(5)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(4)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(3)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(2)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(1)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(13)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(12)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(11)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(10)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(18)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(17)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(16)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(15)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(21)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(20)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(23)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(22)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(26)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(25)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(28)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(27)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(30)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(29)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(32)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(31)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(34)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(33)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(36)
            TMP_ProductCode = TMP_ProductCode & ProductCode.Chars(35)
            ProductCode_To_MSInstallerID = TMP_ProductCode.Trim
        Else
            ProductCode_To_MSInstallerID = ProductCode
        End If

    End Function

    ''' <summary>
    ''' Only the length and the braces are checked, so any 38-character string wrapped in braces
    ''' passes, whatever its dashes or digits. "And" evaluates all three tests.
    ''' </summary>
    Public Function IsProductCode(ByVal ProductCode As String) As Boolean

        ' See if passed value is an MS product code
        ' Input:    Product code as string, formatted as {33333333-4444-5555-6666-777777777777}
        ' Output:   True if the format is a product code, False otherwise

        IsProductCode = ProductCode.Length = 38 And ProductCode.StartsWith("{") And ProductCode.EndsWith("}")

    End Function

    Private Function Get_Users_Software(ByVal The_Hive As String) As Boolean

        ' X holds the Win32 status codes of the hive calls, with 0 meaning success.
        Dim X As Double
        Dim Reg_Key As Long
        Dim The_Key As String
        Dim TMP_Reg_Key As String
        Dim The_SW_Rec As SW_Rec_Type
        Dim TMP_SCEnum As String

        ' The result stays True unless the privileges cannot be enabled or the hive fails to load.
        Get_Users_Software = True
        Log("Loading SW from: " + The_Hive)

        ' Load the user's software registry
        If (AdjustToken("SeBackupPrivilege")) And (AdjustToken("SeRestorePrivilege")) Then

            ' The hive is mounted under this fixed name beneath HKEY_USERS, so every registry path
            ' below is built from it.
            The_Key = "SOLMEREN-Inventory"
            Try
                ' Any hive still mounted under the same name is unloaded first, because RegLoadKey
                ' cannot mount onto a name already in use. A failure here is ignored.
                X = RegUnLoadKey(HKEY_USERS, The_Key)
            Catch ex As Exception
            End Try
            X = RegLoadKey(HKEY_USERS, The_Key, The_Hive)

            If X = 0 Then
                Dim SC As New System.Collections.Specialized.StringCollection
                Dim SC64 As New System.Collections.Specialized.StringCollection
                SC.Clear()
                SC64.Clear()

                ' The 32-bit view and the native view are both always enumerated.
                Reg_Key = Get_Reg_Handle(HKEY_USERS, The_Key + "\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall", KEY_EXECUTE, False)
                ' When a key cannot be opened, its collection stays empty and that view
                ' contributes no records.
                If Reg_Key <> 0 Then SC = Enum_Reg_Keys(Reg_Key)
                RegCloseKey(Reg_Key)

                Reg_Key = Get_Reg_Handle(HKEY_USERS, The_Key + "\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", KEY_EXECUTE, False)
                If Reg_Key <> 0 Then SC64 = Enum_Reg_Keys(Reg_Key)
                RegCloseKey(Reg_Key)

                For Each TMP_SCEnum In SC
                    TMP_Reg_Key = TMP_SCEnum
                    ' Each subkey is reopened by its full path. If the open fails, the handle is 0
                    ' and Get_Reg_Val returns "".
                    Reg_Key = Get_Reg_Handle(HKEY_USERS, The_Key + "\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\" + TMP_Reg_Key, KEY_EXECUTE, False)
                    ' Entries whose DisplayName is empty or one character long, including subkeys
                    ' that failed to open, are skipped.
                    If Get_Reg_Val(Reg_Key, "DisplayName").Length > 1 Then

                        ' Clear the record
                        The_SW_Rec.DisplayName = ""
                        The_SW_Rec.DisplayVersion = ""
                        The_SW_Rec.InstallDate = ""
                        The_SW_Rec.InstallLocation = ""
                        The_SW_Rec.InstallSource = ""
                        The_SW_Rec.IsSystemComponent = ""
                        The_SW_Rec.IsUpdate = ""
                        The_SW_Rec.LocalInstallSource = ""
                        The_SW_Rec.Manufacturers_ID = 0
                        The_SW_Rec.ParentName = ""
                        The_SW_Rec.ProductCode = ""
                        ' The_SW_Rec is reused for every entry, so all fields are reset. Profile
                        ' holds the hive path, which tells apart records from different user
                        ' hives.
                        The_SW_Rec.Profile = The_Hive
                        The_SW_Rec.Publisher = ""
                        The_SW_Rec.Software_ID = 0
                        The_SW_Rec.Systems_Software_ID = 0
                        The_SW_Rec.UninstallString = ""

                        ' Publisher
                        If IsProductCode(TMP_Reg_Key) Then
                            ' The subkey name is kept as ProductCode only when it has the braced
                            ' product-code shape.
                            The_SW_Rec.ProductCode = TMP_Reg_Key
                        Else
                            The_SW_Rec.ProductCode = ""
                        End If

                        The_SW_Rec.Publisher = Get_Reg_Val(Reg_Key, "Publisher")
                        The_SW_Rec.DisplayName = Get_Reg_Val(Reg_Key, "DisplayName")
                        The_SW_Rec.DisplayVersion = Get_Reg_Val(Reg_Key, "DisplayVersion")
                        The_SW_Rec.InstallDate = Get_Reg_Val(Reg_Key, "InstallDate")
                        The_SW_Rec.InstallLocation = Get_Reg_Val(Reg_Key, "InstallLocation")
                        The_SW_Rec.InstallSource = Get_Reg_Val(Reg_Key, "InstallSource")
                        The_SW_Rec.UninstallString = Get_Reg_Val(Reg_Key, "UninstallString")

                        ' Patches
                        If Get_Reg_Val(Reg_Key, "ParentDisplayName") = "" And Get_Reg_Val(Reg_Key, "ParentKeyName") = "" Then
                            ' An entry counts as an update when either ParentDisplayName or
                            ' ParentKeyName is non-empty. ParentName then prefers
                            ' ParentDisplayName and falls back to ParentKeyName.
                            The_SW_Rec.IsUpdate = "0" ' False
                        Else
                            The_SW_Rec.IsUpdate = "1" ' True
                            The_SW_Rec.ParentName = Get_Reg_Val(Reg_Key, "ParentDisplayName")
                            If The_SW_Rec.ParentName = "" Then The_SW_Rec.ParentName = Get_Reg_Val(Reg_Key, "ParentKeyName")
                        End If

                        ' A DWORD SystemComponent of 1 comes back from Get_Reg_Val as the text
                        ' "1".
                        If Get_Reg_Val(Reg_Key, "SystemComponent") = "1" Then
                            The_SW_Rec.IsSystemComponent = "1" ' Yes
                        Else
                            The_SW_Rec.IsSystemComponent = "0" ' No
                        End If

                        ' The shared array grows by one slot, and Preserve keeps the records
                        ' already collected from earlier hives and views.
                        ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
                        SW_Rec_Array(SW_Rec_Array.Length - 1) = The_SW_Rec
                    End If
                    RegCloseKey(Reg_Key)
                Next

                For Each TMP_SCEnum In SC64
                    TMP_Reg_Key = TMP_SCEnum
                    ' The same per-entry steps are repeated for the native Uninstall path.
                    Reg_Key = Get_Reg_Handle(HKEY_USERS, The_Key + "\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" + TMP_Reg_Key, KEY_EXECUTE, False)
                    If Get_Reg_Val(Reg_Key, "DisplayName").Length > 1 Then

                        ' Clear the record
                        The_SW_Rec.DisplayName = ""
                        The_SW_Rec.DisplayVersion = ""
                        The_SW_Rec.InstallDate = ""
                        The_SW_Rec.InstallLocation = ""
                        The_SW_Rec.InstallSource = ""
                        The_SW_Rec.IsSystemComponent = ""
                        The_SW_Rec.IsUpdate = ""
                        The_SW_Rec.LocalInstallSource = ""
                        The_SW_Rec.Manufacturers_ID = 0
                        The_SW_Rec.ParentName = ""
                        The_SW_Rec.ProductCode = ""
                        The_SW_Rec.Profile = The_Hive
                        The_SW_Rec.Publisher = ""
                        The_SW_Rec.Software_ID = 0
                        The_SW_Rec.Systems_Software_ID = 0
                        The_SW_Rec.UninstallString = ""

                        ' Publisher
                        If IsProductCode(TMP_Reg_Key) Then
                            The_SW_Rec.ProductCode = TMP_Reg_Key
                        Else
                            The_SW_Rec.ProductCode = ""
                        End If

                        The_SW_Rec.Publisher = Get_Reg_Val(Reg_Key, "Publisher")
                        The_SW_Rec.DisplayName = Get_Reg_Val(Reg_Key, "DisplayName")
                        The_SW_Rec.DisplayVersion = Get_Reg_Val(Reg_Key, "DisplayVersion")
                        The_SW_Rec.InstallDate = Get_Reg_Val(Reg_Key, "InstallDate")
                        The_SW_Rec.InstallLocation = Get_Reg_Val(Reg_Key, "InstallLocation")
                        The_SW_Rec.InstallSource = Get_Reg_Val(Reg_Key, "InstallSource")
                        The_SW_Rec.UninstallString = Get_Reg_Val(Reg_Key, "UninstallString")

                        ' Patches
                        If Get_Reg_Val(Reg_Key, "ParentDisplayName") = "" And Get_Reg_Val(Reg_Key, "ParentKeyName") = "" Then
                            The_SW_Rec.IsUpdate = "0" ' False
                        Else
                            The_SW_Rec.IsUpdate = "1" ' True
                            The_SW_Rec.ParentName = Get_Reg_Val(Reg_Key, "ParentDisplayName")
                            If The_SW_Rec.ParentName = "" Then The_SW_Rec.ParentName = Get_Reg_Val(Reg_Key, "ParentKeyName")
                        End If

                        If Get_Reg_Val(Reg_Key, "SystemComponent") = "1" Then
                            The_SW_Rec.IsSystemComponent = "1" ' Yes
                        Else
                            The_SW_Rec.IsSystemComponent = "0" ' No
                        End If
                        ' Records from this view follow those of the Wow6432Node view in the
                        ' shared array.
                        ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
                        SW_Rec_Array(SW_Rec_Array.Length - 1) = The_SW_Rec
                    End If
                    RegCloseKey(Reg_Key)
                Next

            Else

                Get_Users_Software = False
                ' The load's status code is logged with the hive path, and no records are added
                ' for this hive.
                Log("Error " & X.ToString & " loading registry hive: " & The_Hive)

            End If
            ' The mount is removed after both a successful and a failed load, so the fixed name is
            ' free for the next hive.
            X = RegUnLoadKey(HKEY_USERS, The_Key)
        Else
            ' Both privileges are requested because "And" evaluates both calls. If either fails,
            ' the hive is never mounted.
            Get_Users_Software = False
            Log("No privileges to read registry: " & The_Hive)
        End If


    End Function

End Module
