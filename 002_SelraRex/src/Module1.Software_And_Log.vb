' Builds an inventory of installed software from the Windows Uninstall registry keys and writes it
' out as an INI file, logging progress along the way. Get_Software fills the shared SW_Rec_Array
' from the machine-wide keys (plus a second registry view on 64-bit Windows), from each profile's
' NTUser.Dat through Get_Users_Software, and from every hive under HKEY_USERS. It then adds one
' browser record and sorts the array by name. SW_Ini_Write only reads SW_Rec_Array, so it must run
' after Get_Software. Slot 0 with a Nothing DisplayName marks an empty array for every append.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Module Module1


    ''' <summary>
    ''' Collects one SW_Rec_Type per Uninstall subkey whose DisplayName is longer than one
    ''' character, then sorts them. The same Ws structure is reused for every record and copied into
    ''' the array on each append.
    ''' </summary>
    Sub Get_Software()
        Dim HKEY_Hdl As Long
        Dim i As Integer
        Dim Ws As SW_Rec_Type
        Dim subkey As String
        Dim Temp_Collection As New Specialized.StringCollection
        Dim Temp_Collection_64 As New Specialized.StringCollection

        ' Shrinks or creates the array with exactly one slot, so the append test on
        ' SW_Rec_Array(0).DisplayName has a slot to inspect before any record is added.
        ReDim Preserve SW_Rec_Array(0)


        Log("Enumerate installed Software")

        'enumerate software
        Temp_Collection.Clear()
        Temp_Collection_64.Clear()

        ' Subkey names are read in one pass and the handle is closed. Each subkey is then reopened
        ' by full path in the loops below.
        HKEY_Hdl = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", KEY_EXECUTE, False)
        If HKEY_Hdl <> 0 Then Temp_Collection = Enum_Reg_Keys(HKEY_Hdl)
        RegCloseKey(HKEY_Hdl)

        If IsWindows64() = True Then
            ' This reopens the same Uninstall path with the final flag set to True. The code does
            ' this only when IsWindows64 returns True, and the later per-subkey opens in that loop
            ' pass True as well, so they read the same view.
            HKEY_Hdl = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", KEY_EXECUTE, True)
            If HKEY_Hdl <> 0 Then Temp_Collection_64 = Enum_Reg_Keys(HKEY_Hdl)
            RegCloseKey(HKEY_Hdl)
        End If
        ' The True-flag entries are appended before the False-flag ones. The sort below swaps only
        ' on a strict greater-than, so entries with equal names keep this collection order.
        If IsWindows64() = True Then
            For Each subkey In Temp_Collection_64
                HKEY_Hdl = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & subkey, KEY_EXECUTE, True)
                ' Skips subkeys whose DisplayName is empty or one character long. For example, a
                ' value of "A" has length 1 and is not recorded, but its handle is still closed in
                ' the Else branch.
                If Get_Reg_Val(HKEY_Hdl, "DisplayName").Length > 1 Then
                    'Initialize record
                    Ws.DisplayName = ""
                    ' Every field is reset because Ws carries over from the previous subkey.
                    ' Without this, a value such as ParentName from an earlier update would stick
                    ' to a later non-update entry.
                    Ws.DisplayVersion = ""
                    Ws.InstallDate = ""
                    Ws.InstallLocation = ""
                    Ws.InstallSource = ""
                    Ws.IsSystemComponent = ""
                    Ws.IsUpdate = ""
                    Ws.LocalInstallSource = ""
                    Ws.Manufacturers_ID = 0
                    Ws.ParentName = ""
                    Ws.ProductCode = ""
                    ' Entries from HKEY_LOCAL_MACHINE apply to the whole machine, so they get the
                    ' fixed profile label. The per-user loops instead fill Profile from the hive.
                    Ws.Profile = "All Users"
                    Ws.Publisher = ""
                    Ws.Software_ID = 0
                    Ws.Systems_Software_ID = 0
                    Ws.UninstallString = ""

                    ' The subkey name is kept as ProductCode only when IsProductCode accepts it.
                    ' That same test decides below whether the installer data key is read.
                    If IsProductCode(subkey) = True Then Ws.ProductCode = subkey Else Ws.ProductCode = ""
                    Ws.Publisher = Get_Reg_Val(HKEY_Hdl, "Publisher")
                    Ws.DisplayName = Get_Reg_Val(HKEY_Hdl, "DisplayName")
                    Ws.DisplayVersion = Get_Reg_Val(HKEY_Hdl, "DisplayVersion")
                    Ws.InstallDate = Get_Reg_Val(HKEY_Hdl, "InstallDate")
                    Ws.InstallLocation = Get_Reg_Val(HKEY_Hdl, "InstallLocation")
                    Ws.InstallSource = Get_Reg_Val(HKEY_Hdl, "InstallSource")
                    Ws.UninstallString = Get_Reg_Val(HKEY_Hdl, "UninstallString")
                    ' An entry counts as an update if either parent value is non-empty. ParentName
                    ' prefers ParentDisplayName and falls back to ParentKeyName only when the
                    ' display name is empty.
                    If Get_Reg_Val(HKEY_Hdl, "ParentDisplayName") = "" And Get_Reg_Val(HKEY_Hdl, "ParentKeyName") = "" Then
                        Ws.IsUpdate = "0"
                    Else
                        Ws.IsUpdate = "1"
                        Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentDisplayName")
                        If Ws.ParentName = "" Then
                            Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentKeyName")
                        End If
                    End If


                    ' Only the exact string "1" marks a system component; any other value,
                    ' including an empty one, gives "0". SW_Ini_Write leaves such entries out of
                    ' the normal section.
                    If Get_Reg_Val(HKEY_Hdl, "SystemComponent") = "1" Then
                        Ws.IsSystemComponent = "1"
                    Else
                        Ws.IsSystemComponent = "0"
                    End If
                    ' The Uninstall handle must be closed here because HKEY_Hdl is overwritten on
                    ' the next line. Otherwise that open key would no longer be reachable to
                    ' close.
                    RegCloseKey(HKEY_Hdl)

                    If IsProductCode(subkey) = True Then
                        ' Looks up the installer's per-product data under the LocalSystem SID
                        ' (S-1-5-18). ProductCode_To_MSInstallerID turns the subkey into that
                        ' key's name, and the cached package path is read from its LocalPackage
                        ' value.
                        HKEY_Hdl = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Installer\UserData\S-1-5-18\Products\" & ProductCode_To_MSInstallerID(subkey) & "\InstallProperties", KEY_EXECUTE, True)
                        Ws.LocalInstallSource = Get_Reg_Val(HKEY_Hdl, "LocalPackage")
                        RegCloseKey(HKEY_Hdl)
                    End If

                    ' Append rule: if slot 0 still has a Nothing DisplayName, the record goes into
                    ' slot 0 without resizing. Otherwise the array grows by one. Example: length 1
                    ' and empty gives a write to index 0; length 1 and filled grows to 2 and
                    ' writes to index 1.
                    If Not IsNothing(SW_Rec_Array(0).DisplayName) Then
                        ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
                    End If
                    SW_Rec_Array(SW_Rec_Array.Length - 1) = Ws
                Else
                    RegCloseKey(HKEY_Hdl)
                End If
            Next subkey
        End If

        ' Mirrors the loop above for the entries opened with the flag False. This loop also runs
        ' on 32-bit Windows, where it is the only machine-wide source.
        For Each subkey In Temp_Collection
            HKEY_Hdl = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & subkey, KEY_EXECUTE, False)
            If Get_Reg_Val(HKEY_Hdl, "DisplayName").Length > 1 Then
                'Initialize record
                Ws.DisplayName = ""
                Ws.DisplayVersion = ""
                Ws.InstallDate = ""
                Ws.InstallLocation = ""
                Ws.InstallSource = ""
                Ws.IsSystemComponent = ""
                Ws.IsUpdate = ""
                Ws.LocalInstallSource = ""
                Ws.Manufacturers_ID = 0
                Ws.ParentName = ""
                Ws.ProductCode = ""
                Ws.Profile = "All Users"
                Ws.Publisher = ""
                Ws.Software_ID = 0
                Ws.Systems_Software_ID = 0
                Ws.UninstallString = ""

                If IsProductCode(subkey) = True Then Ws.ProductCode = subkey Else Ws.ProductCode = ""
                Ws.Publisher = Get_Reg_Val(HKEY_Hdl, "Publisher")
                Ws.DisplayName = Get_Reg_Val(HKEY_Hdl, "DisplayName")
                Ws.DisplayVersion = Get_Reg_Val(HKEY_Hdl, "DisplayVersion")
                Ws.InstallDate = Get_Reg_Val(HKEY_Hdl, "InstallDate")
                Ws.InstallLocation = Get_Reg_Val(HKEY_Hdl, "InstallLocation")
                Ws.InstallSource = Get_Reg_Val(HKEY_Hdl, "InstallSource")
                Ws.UninstallString = Get_Reg_Val(HKEY_Hdl, "UninstallString")
                If Get_Reg_Val(HKEY_Hdl, "ParentDisplayName") = "" And Get_Reg_Val(HKEY_Hdl, "ParentKeyName") = "" Then
                    Ws.IsUpdate = "0"
                Else
                    Ws.IsUpdate = "1"
                    Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentDisplayName")
                    If Ws.ParentName = "" Then
                        Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentKeyName")
                    End If
                End If


                If Get_Reg_Val(HKEY_Hdl, "SystemComponent") = "1" Then
                    Ws.IsSystemComponent = "1"
                Else
                    Ws.IsSystemComponent = "0"
                End If
                RegCloseKey(HKEY_Hdl)

                If IsProductCode(subkey) = True Then
                    HKEY_Hdl = Get_Reg_Handle(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Installer\UserData\S-1-5-18\Products\" & ProductCode_To_MSInstallerID(subkey) & "\InstallProperties", KEY_EXECUTE, False)
                    Ws.LocalInstallSource = Get_Reg_Val(HKEY_Hdl, "LocalPackage")
                    RegCloseKey(HKEY_Hdl)
                End If

                If Not IsNothing(SW_Rec_Array(0).DisplayName) Then
                    ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
                End If
                SW_Rec_Array(SW_Rec_Array.Length - 1) = Ws
            Else
                RegCloseKey(HKEY_Hdl)
            End If
        Next subkey

        ' Each profile path that exists on disk has its NTUser.Dat passed to Get_Users_Software.
        ' Missing profile folders are skipped without logging.
        For Each subkey In Get_Users_ProfilePathes()
            If IO.Directory.Exists(subkey) = True Then
                Get_Users_Software(subkey & "\NTUser.Dat")
            End If
        Next subkey

        Dim Profile_User As New Specialized.StringCollection
        Profile_User.Clear()
        ' Each subkey of HKEY_USERS is a loaded hive, enumerated once with the flag set True.
        ' Unlike the machine-wide keys, the per-user keys below are all opened with False.
        HKEY_Hdl = Get_Reg_Handle(HKEY_USERS, "", KEY_EXECUTE, True)
        If HKEY_Hdl <> 0 Then

            ' For Each evaluates Enum_Reg_Keys once, so reassigning HKEY_Hdl inside the loop does
            ' not change which hives are visited.
            For Each subkey In Enum_Reg_Keys(HKEY_Hdl)
                'Enum Wow64 SW
                Dim Temp_Collection_WOW64 As New Specialized.StringCollection
                Temp_Collection_WOW64.Clear()
                ' Per-user entries in the Wow6432Node branch are read first, then the hive's own
                ' Uninstall branch. Both use the same record-building steps.
                HKEY_Hdl = Get_Reg_Handle(HKEY_USERS, subkey & "\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall", KEY_EXECUTE, False)
                If HKEY_Hdl <> 0 Then Temp_Collection_WOW64 = Enum_Reg_Keys(HKEY_Hdl)
                RegCloseKey(HKEY_Hdl)
                For Each SW_Key As String In Temp_Collection_WOW64
                    HKEY_Hdl = Get_Reg_Handle(HKEY_USERS, subkey & "\SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall\" & SW_Key, KEY_EXECUTE, False)
                    If Get_Reg_Val(HKEY_Hdl, "DisplayName").Length > 1 Then
                        'Initialize record
                        Ws.DisplayName = ""
                        Ws.DisplayVersion = ""
                        Ws.InstallDate = ""
                        Ws.InstallLocation = ""
                        Ws.InstallSource = ""
                        Ws.IsSystemComponent = ""
                        Ws.IsUpdate = ""
                        Ws.LocalInstallSource = ""
                        Ws.Manufacturers_ID = 0
                        Ws.ParentName = ""
                        Ws.ProductCode = ""
                        ' Profile starts empty because it is derived from the hive rather than set
                        ' to the fixed label used for machine-wide entries.
                        Ws.Profile = ""
                        Dim H As Long
                        ' USERPROFILE is taken from the hive's Volatile Environment key when that
                        ' key opens. If the key is absent or the value is empty, the hive's subkey
                        ' name itself becomes the Profile.
                        H = Get_Reg_Handle(HKEY_USERS, subkey & "\Volatile Environment", KEY_EXECUTE, False)
                        If H <> 0 Then
                            Ws.Profile = Get_Reg_Val(H, "USERPROFILE")
                            RegCloseKey(H)
                        End If
                        If Ws.Profile = "" Then Ws.Profile = subkey
                        Ws.Publisher = ""
                        Ws.Software_ID = 0
                        Ws.Systems_Software_ID = 0
                        Ws.UninstallString = ""

                        If IsProductCode(SW_Key) = True Then Ws.ProductCode = SW_Key Else Ws.ProductCode = ""
                        Ws.Publisher = Get_Reg_Val(HKEY_Hdl, "Publisher")
                        Ws.DisplayName = Get_Reg_Val(HKEY_Hdl, "DisplayName")
                        Ws.DisplayVersion = Get_Reg_Val(HKEY_Hdl, "DisplayVersion")
                        Ws.InstallDate = Get_Reg_Val(HKEY_Hdl, "InstallDate")
                        Ws.InstallLocation = Get_Reg_Val(HKEY_Hdl, "InstallLocation")
                        Ws.InstallSource = Get_Reg_Val(HKEY_Hdl, "InstallSource")
                        Ws.UninstallString = Get_Reg_Val(HKEY_Hdl, "UninstallString")
                        If Get_Reg_Val(HKEY_Hdl, "ParentDisplayName") = "" And Get_Reg_Val(HKEY_Hdl, "ParentKeyName") = "" Then
                            Ws.IsUpdate = "0"
                        Else
                            Ws.IsUpdate = "1"
                            Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentDisplayName")
                            If Ws.ParentName = "" Then
                                Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentKeyName")
                            End If
                        End If


                        If Get_Reg_Val(HKEY_Hdl, "SystemComponent") = "1" Then
                            Ws.IsSystemComponent = "1"
                        Else
                            Ws.IsSystemComponent = "0"
                        End If
                        RegCloseKey(HKEY_Hdl)

                        ' Same slot-0 append rule as the machine-wide loops, so per-user records
                        ' follow all machine-wide and NTUser.Dat records before sorting.
                        If Not IsNothing(SW_Rec_Array(0).DisplayName) Then
                            ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
                        End If
                        SW_Rec_Array(SW_Rec_Array.Length - 1) = Ws
                    Else
                        RegCloseKey(HKEY_Hdl)
                    End If
                Next SW_Key

                'Enum HKEY_Software
                Dim TEmp_collection_x86 As New Specialized.StringCollection
                TEmp_collection_x86.Clear()
                ' The hive's own Uninstall branch, read after its Wow6432Node branch. A product
                ' listed in both branches yields two records.
                HKEY_Hdl = Get_Reg_Handle(HKEY_USERS, subkey & "\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", KEY_EXECUTE, False)
                If HKEY_Hdl <> 0 Then TEmp_collection_x86 = Enum_Reg_Keys(HKEY_Hdl)
                RegCloseKey(HKEY_Hdl)
                For Each SW_Key As String In TEmp_collection_x86
                    HKEY_Hdl = Get_Reg_Handle(HKEY_USERS, subkey & "\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\" & SW_Key, KEY_EXECUTE, False)
                    If Get_Reg_Val(HKEY_Hdl, "DisplayName").Length > 1 Then
                        'Initialize record
                        Ws.DisplayName = ""
                        Ws.DisplayVersion = ""
                        Ws.InstallDate = ""
                        Ws.InstallLocation = ""
                        Ws.InstallSource = ""
                        Ws.IsSystemComponent = ""
                        Ws.IsUpdate = ""
                        Ws.LocalInstallSource = ""
                        Ws.Manufacturers_ID = 0
                        Ws.ParentName = ""
                        Ws.ProductCode = ""
                        Ws.Profile = ""
                        Dim H As Long
                        H = Get_Reg_Handle(HKEY_USERS, subkey & "\Volatile Environment", KEY_EXECUTE, False)
                        If H <> 0 Then
                            Ws.Profile = Get_Reg_Val(H, "USERPROFILE")
                            RegCloseKey(H)
                        End If
                        If Ws.Profile = "" Then Ws.Profile = subkey
                        Ws.Publisher = ""
                        Ws.Software_ID = 0
                        Ws.Systems_Software_ID = 0
                        Ws.UninstallString = ""

                        If IsProductCode(SW_Key) = True Then Ws.ProductCode = SW_Key Else Ws.ProductCode = ""
                        Ws.Publisher = Get_Reg_Val(HKEY_Hdl, "Publisher")
                        Ws.DisplayName = Get_Reg_Val(HKEY_Hdl, "DisplayName")
                        Ws.DisplayVersion = Get_Reg_Val(HKEY_Hdl, "DisplayVersion")
                        Ws.InstallDate = Get_Reg_Val(HKEY_Hdl, "InstallDate")
                        Ws.InstallLocation = Get_Reg_Val(HKEY_Hdl, "InstallLocation")
                        Ws.InstallSource = Get_Reg_Val(HKEY_Hdl, "InstallSource")
                        Ws.UninstallString = Get_Reg_Val(HKEY_Hdl, "UninstallString")
                        If Get_Reg_Val(HKEY_Hdl, "ParentDisplayName") = "" And Get_Reg_Val(HKEY_Hdl, "ParentKeyName") = "" Then
                            Ws.IsUpdate = "0"
                        Else
                            Ws.IsUpdate = "1"
                            Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentDisplayName")
                            If Ws.ParentName = "" Then
                                Ws.ParentName = Get_Reg_Val(HKEY_Hdl, "ParentKeyName")
                            End If
                        End If


                        If Get_Reg_Val(HKEY_Hdl, "SystemComponent") = "1" Then
                            Ws.IsSystemComponent = "1"
                        Else
                            Ws.IsSystemComponent = "0"
                        End If
                        RegCloseKey(HKEY_Hdl)

                        If Not IsNothing(SW_Rec_Array(0).DisplayName) Then
                            ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
                        End If
                        SW_Rec_Array(SW_Rec_Array.Length - 1) = Ws
                    Else
                        RegCloseKey(HKEY_Hdl)
                    End If
                Next SW_Key
            Next subkey
        End If

        'Dummy Browser
        Ws.DisplayName = "Internet Explorer V" & Temp_WebBrowser.Version.Major.ToString
        ' The browser record's name combines a fixed prefix with Temp_WebBrowser's major version,
        ' while its version string comes from System_Rec.IEVersion. It is always added and never
        ' marked as an update or system component.
        Ws.DisplayVersion = System_Rec.IEVersion
        Ws.InstallDate = ""
        Ws.InstallLocation = ""
        Ws.InstallSource = ""
        Ws.IsSystemComponent = "0"
        Ws.IsUpdate = "0"
        Ws.LocalInstallSource = ""
        Ws.Manufacturers_ID = 0
        Ws.ParentName = ""
        Ws.ProductCode = ""
        Ws.Profile = "All Users"
        Ws.Publisher = "Microsoft Corporation"
        Ws.Software_ID = 0
        Ws.Systems_Software_ID = 0
        Ws.UninstallString = ""
        ' Like the registry appends, this record fills slot 0 when no entry was found, so the
        ' sort below never meets an empty record.
        If Not IsNothing(SW_Rec_Array(0).DisplayName) Then ReDim Preserve SW_Rec_Array(SW_Rec_Array.Length)
        SW_Rec_Array(SW_Rec_Array.Length - 1) = Ws

        'Sort software list
        Dim finished As Boolean = False
        ' Bubble sort on uppercased DisplayName, repeated until a full pass makes no swap.
        ' Example: "banana","Apple" compares "BANANA" > "APPLE", swaps, and a second pass finds no
        ' swap and ends the loop. With one record the inner loop never runs.
        Do Until finished = True
            finished = True
            For i = 1 To SW_Rec_Array.Length - 1
                ' ToUpper on both sides makes the order case-insensitive for letters. It also
                ' relies on every slot having a non-Nothing DisplayName, which the browser record
                ' guarantees for slot 0.
                If SW_Rec_Array(i - 1).DisplayName.ToUpper > SW_Rec_Array(i).DisplayName.ToUpper Then
                    Ws = SW_Rec_Array(i - 1)
                    SW_Rec_Array(i - 1) = SW_Rec_Array(i)
                    SW_Rec_Array(i) = Ws
                    finished = False
                End If
            Next i
        Loop

        Log("End Enumerate installed Software")


    End Sub
    ''' <summary>
    ''' Serializes SW_Rec_Array into one INI-style string in two passes and hands it to
    ''' DisplayOutput. Normal software goes under sections named by DisplayName, and updates go
    ''' under numbered sections.
    ''' </summary>
    Sub SW_Ini_Write()
        Dim Line As String = ""
        Dim Updates As Integer
        Dim File As String

        File = Outfile_SWDir() & "\SW_Inventory.Ini"

        'Write normal Software first
        For Each SW_Rec As SW_Rec_Type In SW_Rec_Array
            ' Records that are updates or system components are left out of this pass. System
            ' components that are not updates appear in neither section, and two entries with the
            ' same DisplayName produce duplicate section headers.
            If SW_Rec.IsUpdate <> "1" And SW_Rec.IsSystemComponent <> "1" Then
                Line = Line & "[" & SW_Rec.DisplayName & "]" & vbNewLine
                Line = Line & "DisplayName=" & SW_Rec.DisplayName & vbNewLine
                ' Optional keys are written only when non-empty, so a reader must treat an absent
                ' key as an empty value. DisplayName is always written, even though it repeats the
                ' section name.
                If SW_Rec.Publisher <> "" Then Line = Line & "Publisher=" & SW_Rec.Publisher & vbNewLine
                If SW_Rec.DisplayVersion <> "" Then Line = Line & "DisplayVersion=" & SW_Rec.DisplayVersion & vbNewLine
                If SW_Rec.InstallDate <> "" Then Line = Line & "InstallDate=" & SW_Rec.InstallDate & vbNewLine
                If SW_Rec.InstallLocation <> "" Then Line = Line & "InstallLocation=" & SW_Rec.InstallLocation & vbNewLine
                If SW_Rec.ProductCode <> "" Then Line = Line & "ProductCode=" & SW_Rec.ProductCode & vbNewLine
                If SW_Rec.InstallSource <> "" Then Line = Line & "InstallSource=" & SW_Rec.InstallSource & vbNewLine
                If SW_Rec.LocalInstallSource <> "" Then Line = Line & "LocalInstallSource=" & SW_Rec.LocalInstallSource & vbNewLine
                If SW_Rec.UninstallString <> "" Then Line = Line & "UninstallString=" & SW_Rec.UninstallString & vbNewLine
            End If

        Next

        'Write updates

        Updates = 0

        For Each SW_Rec As SW_Rec_Type In SW_Rec_Array
            ' This pass takes every update, including those also marked as system components, in
            ' the sorted array order.
            If SW_Rec.IsUpdate = "1" Then
                Updates = Updates + 1
                ' Update sections are numbered from 1 in that order, for example [U_1], [U_2].
                ' ParentName is always written here, even when it is empty.
                Line = Line & "[U_" & Updates.ToString & "]" & vbNewLine
                Line = Line & "ParentName=" & SW_Rec.ParentName & vbNewLine
                Line = Line & "DisplayName=" & SW_Rec.DisplayName & vbNewLine
                If SW_Rec.DisplayVersion <> "" Then Line = Line & "DisplayVersion=" & SW_Rec.DisplayVersion & vbNewLine
                If SW_Rec.Publisher <> "" Then Line = Line & "Publisher=" & SW_Rec.Publisher & vbNewLine
                If SW_Rec.InstallDate <> "" Then Line = Line & "InstallDate=" & SW_Rec.InstallDate & vbNewLine
                If SW_Rec.InstallLocation <> "" Then Line = Line & "InstallLocation=" & SW_Rec.InstallLocation & vbNewLine
                If SW_Rec.ProductCode <> "" Then Line = Line & "ProductCode=" & SW_Rec.ProductCode & vbNewLine
                If SW_Rec.InstallSource <> "" Then Line = Line & "InstallSource=" & SW_Rec.InstallSource & vbNewLine
                If SW_Rec.LocalInstallSource <> "" Then Line = Line & "LocalInstallSource=" & SW_Rec.LocalInstallSource & vbNewLine
                If SW_Rec.UninstallString <> "" Then Line = Line & "UninstallString=" & SW_Rec.UninstallString & vbNewLine
            End If
        Next

        ' The comment header is prepended only after both passes, so it stays the first line even
        ' when no sections were written.
        Line = "; Software " & vbNewLine & Line

        DisplayOutput(File, Line, False)

    End Sub
    ''' <summary>
    ''' Writes a timestamped message to the console and appends it to LogFile. The timestamp uses
    ''' Now.ToString, so its format follows the current culture.
    ''' </summary>
    Public Sub Log(ByVal LogString As String)
        LogString = Now.ToString & " - " & LogString
        System.Console.WriteLine(LogString)

        ' Any exception from the append is caught and ignored, so an unwritable or missing log
        ' file never interrupts the caller. The console line has already been written by then.
        Try
            System.IO.File.AppendAllText(LogFile, LogString & vbNewLine)
        Catch ex As Exception

        End Try

    End Sub

End Module
