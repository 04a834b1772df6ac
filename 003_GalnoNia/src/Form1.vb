' Follows three log files in a Temp folder under the native Program Files folder and mirrors them
' as an indented scan log in a rich text box, while it drives the tray icon's visibility, tooltip,
' balloon and blinking. Three FileSystemWatchers call On_System_Change, On_Update_Change and
' On_User_Change. The System and User handlers send their files through one parser. That parser
' keeps, for each file, a line bookmark, a run ID, a scope (world, task or item) and statuses, so
' each pass acts only on new lines. Keyword lines fill in license, status and tray settings, and
' Scope-Time and Status_Finish lines open and close scopes and print start and result summaries.
' The tray setting records and the Previous_* fields are shared by both files. The Scan button and
' menu item request a scan by creating an empty signal file, and on load and on the button the
' form also starts the agent executable when no copy owned by the current user is running.
Imports System.IO
Public Class Form1

    ''' <summary>
    ''' Set by Run_User_Agent to the started agent process; it stays Nothing if the agent was never
    ''' started or Process.Start returned Nothing.
    ''' </summary>
    Public My_Process As System.Diagnostics.Process = Nothing
    ''' <summary>
    ''' Filled by Get_Parameters from the first and second command-line arguments, then passed
    ''' through Env_Substitute.
    ''' </summary>
    Private Server_Ini As String = ""
    Private PC_Ini As String = ""
    Private Debug_Flag As Boolean = False
    ''' <summary>
    ''' Every command-line argument, each followed by a space; Run_User_Agent passes this raw text,
    ''' not the substituted ini paths, as the agent's arguments.
    ''' </summary>
    Private Parameters As String = ""
    ''' <summary>
    ''' Per-file flag passed ByRef to On_Change as Started: the System file uses NyStartede and the
    ''' User file NyStartede_U, so each file shows its own scan start header.
    ''' </summary>
    Private NyStartede As Boolean = True
    Private NyStartede_U As Boolean = True
    ''' <summary>
    ''' True while the tray shows the second blink icon; Blink_Timer_Tick flips it and
    ''' Do_Blink(False) clears it.
    ''' </summary>
    Private Icon_BW As Boolean
    ''' <summary>
    ''' The System file has one name for all users, while the User file name below adds the
    ''' logged-on user's name, so each user follows only their own file.
    ''' </summary>
    Private System_Helper_FileName As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Temp\System.Txt"
    Private System_Watcher As New System.IO.FileSystemWatcher
    Private Update_Helper_FileName As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Temp\Update.Txt"
    Private Update_Watcher As New System.IO.FileSystemWatcher
    Private User_Helper_FileName As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Temp\User_" & System.Environment.UserName & ".Txt"
    Private User_Watcher As New System.IO.FileSystemWatcher
    ''' <summary>
    ''' Created empty by the Scan button and menu item; the file's existence is the request and it
    ''' carries no content.
    ''' </summary>
    Private Scan_Signal_FileName As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Temp\Scan.Txt"
    ''' <summary>
    ''' Task and item names from the Scope-Task and Scope-Task_Item lines of the System file; the
    ''' User file keeps its own in User_Task_Name and User_Task_Item_Name.
    ''' </summary>
    Private Task_Name As String = ""
    Private Task_Item_Name = ""
    Private User_Task_Name As String = ""
    Private User_Task_Item_Name As String = ""
    ''' <summary>
    ''' Value of the last [ID]= line taken from each file; empty means no run has been seen since
    ''' start, and a different value starts a new run.
    ''' </summary>
    Private System_Id As String = ""
    Private Update_Id As String = ""
    Private User_Id As String = ""
    ''' <summary>
    ''' Line bookmarks: the System and User files count handled lines from 1, so 0 means none, while
    ''' the Update file stores a 0-based index, so -1 means none.
    ''' </summary>
    Private Last_System_Line As Integer = 0
    Private Last_Update_Line As Integer = -1
    Private Last_User_Line As Integer = 0
    ''' <summary>
    ''' Nesting level of the line being parsed: World is outside any task, Task and Task_Item are
    ''' the open task and item, and Agent_Stop follows a Scope-Stop line.
    ''' </summary>
    Private Enum Scope_Type
        Agent_Start
        Agent_Stop
        World
        Task
        Task_Item
    End Enum
    ''' <summary>
    ''' Per-file scope and the time from that file's latest Scope-Time line, both passed ByRef into
    ''' On_Change.
    ''' </summary>
    Private System_Scope As Scope_Type
    Private System_Scope_Time As String
    Private User_Scope As Scope_Type
    Private User_Scope_Time As String
    ' A task's severity and errors come before its Status_Finish, often in an earlier write.
    Private KeyWord_Status As Status_Type
    ''' <summary>
    ''' One status per scope: KeyWord_Status for world lines, and Task_Status and Task_Item_Status
    ''' for the open task and item; the User_ set mirrors these for the User file.
    ''' </summary>
    Private Task_Status As Status_Type
    Private Task_Item_Status As Status_Type
    Private User_KeyWord_Status As Status_Type
    Private User_Task_Status As Status_Type
    Private User_Task_Item_Status As Status_Type
    ''' <summary>
    ''' Keyword texts are compared with Get_Line_KeyWord's output, the part before '=' with brackets
    ''' removed, so they must match the file's spelling exactly, including its mix of '-' and '_'.
    ''' </summary>
    Public Const KeyWord_Scope_Time As String = "Scope-Time"
    Public Const KeyWord_Scope_Agent_Start As String = "Scope-Start"
    Public Const KeyWord_Scope_Agent_Stop As String = "Scope-Stop"
    Public Const KeyWord_Scope_Global As String = "Scope-Global"
    Public Const KeyWord_Scope_Task As String = "Scope-Task"
    Public Const KeyWord_Scope_Task_Item As String = "Scope-Task_Item"
    Public Const Keyword_Scope_Finish As String = "Scope_Finish"
    Public Const KeyWord_Status_Time As String = "Status_Time"
    Public Const KeyWord_Status_Task_Sevirity As String = "Status_Task-Sevirity"
    Public Const KeyWord_Status_Task_Item_Sevirity As String = "Status_Task_Item-Sevirity"
    Public Const KeyWord_Status_Task_Error As String = "Status_Task-Error"
    Public Const KeyWord_Status_Task_Item_Error As String = "Status_Task_Item-Error"
    Public Const Keyword_Status_Finish As String = "Status_Finish"
    Public Const Keyword_Deploy_Finish As String = "Deploy_Finish"
    ''' <summary>
    ''' Priority held in Email_Struct; Init_Email sets both priorities to Normal.
    ''' </summary>
    Public Enum Importance
        Low = 0
        Normal = 1
        High = 2
    End Enum
    Public Const KeyWord_Email_Priority_Low As String = "Low"
    Public Const KeyWord_Email_Priority_Normal As String = "Normal"
    Public Const KeyWord_Email_Priority_High As String = "High"
    Public Const Keyword_eMail_Properties As String = "Email"
    Public Const Keyword_eMail_Properties_Set As String = "Email_Set"
    Public Const Keyword_Error_Enabled As String = "Error_Enabled"
    Public Const Keyword_Error_From As String = "Error_From"
    Public Const Keyword_Error_To As String = "Error_To"
    Public Const Keyword_Error_Subject As String = "Error_Subject"
    Public Const Keyword_Error_Body As String = "Error_Body"
    Public Const Keyword_Error_Priority As String = "Error_Priority"
    Public Const Keyword_Error_After_Errors_Count As String = "Error_Count"
    Public Const Keyword_Error_After_Minutes As String = "Error_Minutes"
    Public Const Keyword_Success_Enabled As String = "Success_Enabled"
    Public Const Keyword_Success_From As String = "Success_From"
    Public Const Keyword_Success_To As String = "Success_To"
    Public Const Keyword_Success_Subject As String = "Success_Subject"
    Public Const Keyword_Success_Body As String = "Success_Body"
    Public Const Keyword_Success_Priority As String = "Success_Priority"
    Public Const Keyword_Email_Finish As String = "Email_Finish"
    ''' <summary>
    ''' Is_Hidden is declared first and so has the value 0; Do_Task_Item_Stop tests the work style
    ''' as a Boolean, so only Is_Hidden counts as False there.
    ''' </summary>
    Public Enum TrayIcon_Style_Enum
        Is_Hidden
        Is_Visible
        Is_Flashing
        Is_Window
    End Enum
    Public Const Keyword_TrayIcon_Properties As String = "TrayIcon_Properties"
    Public Const Keyword_TrayIcon_Properties_Set As String = "Tray_Set"
    Public Const Keyword_TrayIcon_Idle_Style As String = "TrayIcon_Idle_Style"
    Public Const Keyword_TrayIcon_Work_Style As String = "TrayIcon_Work_Style"
    ''' <summary>
    ''' Catch_Experience matches style values against these four texts; any other value leaves the
    ''' style unchanged.
    ''' </summary>
    Public Const Keyword_TrayIcon_Visible As String = "Visible"
    Public Const Keyword_TrayIcon_Hidden As String = "Hidden"
    Public Const Keyword_TrayIcon_Flashing As String = "Flashing"
    Public Const Keyword_TrayIcon_Window As String = "Window"
    Public Const Keyword_TrayIcon_Idle_ToolTip_Style As String = "TrayIcon_Idle_ToolTip_Style"
    Public Const Keyword_TrayIcon_Work_ToolTip_Style As String = "TrayIcon_Work_ToolTip_Style"
    Public Const Keyword_TrayIcon_Idle_ToolTip_Text As String = "TrayIcon_Idle_ToolTip_Text"
    Public Const Keyword_TrayIcon_Work_ToolTip_Text As String = "TrayIcon_Work_ToolTip_Text"
    Public Const Keyword_TrayIcon_Idle_Balloon_Style As String = "TrayIcon_Idle_Balloon_Style"
    Public Const Keyword_TrayIcon_Work_Balloon_Style As String = "TrayIcon_Work_Balloon_Style"
    Public Const Keyword_TrayIcon_Idle_Balloon_Text As String = "TrayIcon_Idle_Balloon_Text"
    Public Const Keyword_TrayIcon_Work_Balloon_Text As String = "TrayIcon_Work_Balloon_Text"
    Public Const Keyword_TrayIcon_Idle_Balloon_Seconds As String = "TrayIcon_Idle_Balloon_Seconds"
    Public Const Keyword_TrayIcon_Work_Balloon_Seconds As String = "TrayIcon_Work_Balloon_Seconds"
    Public Const Keyword_TrayIcon_Finish As String = "TrayIcon_Finish"

    ''' <summary>
    ''' Filled by Catch_License from world-scope lines; the count fields take text that is converted
    ''' implicitly to Integer.
    ''' </summary>
    Public Structure License_Struct
        Dim License_Key As String
        Dim License_Count As Integer
        Dim License_Active As Integer
        Dim License_Type As String
    End Structure
    Public License As License_Struct


    ''' <summary>
    ''' Tray settings for one scope. The text lists are StringCollection references, so assigning
    ''' one Experience_Type to another shares the same lists until Init_Experience gives one of them
    ''' new collections.
    ''' </summary>
    Public Structure Experience_Type
        Dim Properties_Set As Boolean
        Dim TrayIcon_Idle_Style As TrayIcon_Style_Enum
        Dim TrayIcon_Work_Style As TrayIcon_Style_Enum
        Dim TrayIcon_Idle_ToolTip_Text As Specialized.StringCollection
        Dim TrayIcon_Work_ToolTip_Text As Specialized.StringCollection
        Dim TrayIcon_Idle_Balloon_Style As TrayIcon_Style_Enum
        Dim TrayIcon_Work_Balloon_Style As TrayIcon_Style_Enum
        Dim TrayIcon_Idle_Balloon_Text As Specialized.StringCollection
        Dim TrayIcon_Work_Balloon_Text As Specialized.StringCollection
        Dim TrayIcon_Idle_Balloon_Seconds As Integer
        Dim TrayIcon_Work_Balloon_Seconds As Integer
        Dim Complete As Boolean
    End Structure
    Public Experience As Experience_Type

    ''' <summary>
    ''' Result of one scope: Do_Task_Stop reports Sevirity 0 as success and prints Errors as a count
    ''' on failure, and Time is text that Init_Status sets to the current time until a Status_Time
    ''' line replaces it.
    ''' </summary>
    Public Structure Status_Type
        Dim Time As String
        Dim Sevirity As Integer
        Dim Errors As Integer
    End Structure

    ''' <summary>
    ''' Mail settings with separate success and error sets; Init_Email gives each set a new empty
    ''' body list.
    ''' </summary>
    Public Structure Email_Struct
        Dim Properties_Set As Boolean
        Dim Success_Enabled As Boolean
        Dim Success_From As String
        Dim Success_To As String
        Dim Success_Recipient As String
        Dim Success_Subject As String
        Dim Success_Body As Specialized.StringCollection
        Dim Success_Priority As Importance
        Dim Error_Enabled As Boolean
        Dim Error_From As String
        Dim Error_To As String
        Dim Error_Recipient As String
        Dim Error_Subject As String
        Dim Error_Body As Specialized.StringCollection
        Dim Error_Priority As Importance
        Dim On_Error_Count As Integer
        Dim On_Error_Minute_Count As Integer
    End Structure

    ''' <summary>
    ''' Tray settings for the open task and item, shared by the System and User files. A task
    ''' without Tray_Set=True in its block copies the world settings, and an item without it copies
    ''' the task's.
    ''' </summary>
    Public Task_Experience As Experience_Type
    Public Task_Item_Experience As Experience_Type
    ''' <summary>
    ''' What Do_Experience last applied, together with the joined text and the work flag, so a
    ''' repaint can be skipped when nothing has changed.
    ''' </summary>
    Public Previous_Experience As Experience_Type
    Public Previous_Text As String
    Public Previous_Work As Boolean

    Public eMail As Email_Struct
    Public Task_eMail As Email_Struct
    Public Task_Item_eMail As Email_Struct

    ''' <summary>
    ''' Strips " (x86)", so a 32-bit process on 64-bit Windows, whose ProgramFiles is "C:\Program
    ''' Files (x86)", still gets "C:\Program Files"; other values pass through unchanged.
    ''' </summary>
    Public Function Get_Native_ProgramFiles() As String
        Return System.Environment.GetEnvironmentVariable("ProgramFiles").Replace(" (x86)", "")
    End Function

    ''' <summary>
    ''' Returns everything after the first '=': "[Status_Time]=10:15:02" gives "10:15:02", and any
    ''' later '=' stays in the value. With no '=', or with '=' as the first character, the result is
    ''' empty; an exception from a null line is swallowed and also gives an empty result.
    ''' </summary>
    Public Function Get_Line_Value(The_String As String) As String
        Dim Result As String = ""
        Try
            If The_String.IndexOf("=") > 0 Then
                Result = The_String.Substring(The_String.IndexOf("=") + 1)
            End If
        Catch ex As Exception
            'Nothing
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Returns the text before the first '=' with every '[' and ']' removed: "[Scope-Task]=Install"
    ''' gives "Scope-Task". A line without '=' keeps its whole text, so "[Status_Finish]" gives
    ''' "Status_Finish".
    ''' </summary>
    Public Function Get_Line_KeyWord(The_String As String) As String
        Dim Result As String = The_String
        Try
            If The_String.IndexOf("=") > 0 Then
                The_String = The_String.Substring(0, The_String.IndexOf("="))
            End If
        Catch ex As Exception
            'Nothing
        End Try

        The_String = The_String.Replace("[", "")
        The_String = The_String.Replace("]", "")
        Result = The_String
        Return Result
    End Function

    ''' <summary>
    ''' Returns a cleared license record and leaves the License field itself untouched.
    ''' </summary>
    Public Function Init_License() As License_Struct
        Dim New_License As License_Struct
        New_License.License_Key = ""
        New_License.License_Count = 0
        New_License.License_Active = 0
        New_License.License_Type = ""
        Return New_License
    End Function

    ''' <summary>
    ''' Returns a new record with both mail sets disabled, empty texts, new empty bodies and Normal
    ''' priority; the result only takes effect when the caller assigns it.
    ''' </summary>
    Public Function Init_Email() As Email_Struct
        Dim New_Email As Email_Struct

        New_Email.Properties_Set = False

        New_Email.Success_Enabled = False
        New_Email.Success_From = "" 'FailureLevel
        New_Email.Success_To = "" 'FailureLevel
        New_Email.Success_Recipient = ""
        New_Email.Success_Subject = ""
        New_Email.Success_Body = New Specialized.StringCollection
        New_Email.Success_Body.Clear()
        New_Email.Success_Priority = Importance.Normal

        New_Email.Error_Enabled = False
        New_Email.Error_From = "" 'FailureLevel
        New_Email.Error_To = "" 'FailureLevel
        New_Email.Error_Recipient = ""
        New_Email.Error_Subject = ""
        New_Email.Error_Body = New Specialized.StringCollection
        New_Email.Error_Body.Clear()
        New_Email.Error_Priority = Importance.Normal
        New_Email.On_Error_Count = 0
        New_Email.On_Error_Minute_Count = 0

        Return New_Email
    End Function


    ''' <summary>
    ''' Resets the record ByRef to its defaults: both icon styles visible, idle balloon hidden, work
    ''' balloon shown for 60 seconds, and each text list replaced by a new list holding one default
    ''' line. Lines read later are added after that default line, not in its place.
    ''' </summary>
    Public Sub Init_Experience(ByRef Experience As Experience_Type)
        Experience.Properties_Set = False
        Experience.TrayIcon_Idle_Style = TrayIcon_Style_Enum.Is_Visible
        Experience.TrayIcon_Work_Style = TrayIcon_Style_Enum.Is_Visible
        Experience.TrayIcon_Idle_ToolTip_Text = New Specialized.StringCollection
        Experience.TrayIcon_Idle_ToolTip_Text.Clear()
        Experience.TrayIcon_Idle_ToolTip_Text.Add("SOLMEREN-Deploy Idle")
        Experience.TrayIcon_Work_ToolTip_Text = New Specialized.StringCollection
        Experience.TrayIcon_Work_ToolTip_Text.Clear()
        Experience.TrayIcon_Work_ToolTip_Text.Add("SOLMEREN-Deploy Working")
        Experience.TrayIcon_Idle_Balloon_Style = TrayIcon_Style_Enum.Is_Hidden
        Experience.TrayIcon_Work_Balloon_Style = TrayIcon_Style_Enum.Is_Visible
        Experience.TrayIcon_Idle_Balloon_Text = New Specialized.StringCollection
        Experience.TrayIcon_Idle_Balloon_Text.Clear()
        Experience.TrayIcon_Idle_Balloon_Text.Add("SOLMEREN-Deploy Idle")
        Experience.TrayIcon_Work_Balloon_Text = New Specialized.StringCollection
        Experience.TrayIcon_Work_Balloon_Text.Clear()
        Experience.TrayIcon_Work_Balloon_Text.Add("SOLMEREN-Deploy Working")
        Experience.TrayIcon_Idle_Balloon_Seconds = 60
        Experience.TrayIcon_Work_Balloon_Seconds = 60
        Experience.Complete = False
    End Sub

    ''' <summary>
    ''' Time takes the current local time as text, so a scope that closes without a Status_Time line
    ''' still shows a time; severity and errors start at 0, which Do_Task_Stop reports as success.
    ''' </summary>
    Public Sub Init_Status(ByRef Status As Status_Type)
        Status.Time = Now.ToString()
        Status.Sevirity = 0
        Status.Errors = 0
    End Sub

    ''' <summary>
    ''' Looks for each key anywhere in the line. The count and active values are converted
    ''' implicitly from the text after '=', so non-numeric text throws, and On_Change's Catch then
    ''' starts the re-read timer.
    ''' </summary>
    Public Sub Catch_License(ByRef l As String)
        If l.IndexOf("[License_Key]") <> -1 Then
            License.License_Key = ""
        End If
        If l.IndexOf("[License_Count]") <> -1 Then
            License.License_Count = Get_Line_Value(l)
        End If
        If l.IndexOf("[License_Type]") <> -1 Then
            License.License_Type = Get_Line_Value(l)
        End If
        If l.IndexOf("[License_Active_Clients]") <> -1 Then
            License.License_Active = Get_Line_Value(l)
        End If
    End Sub

    Public Sub Catch_Scope(ByRef l As String) : End Sub

    ''' <summary>
    ''' Parses one status line into the record passed ByRef. The task and item keywords write the
    ''' same fields, so the record the caller passes, chosen by scope, decides whose status changes.
    ''' Returns True only for Status_Finish. The numbers go through implicit Integer conversion and
    ''' throw on non-numeric text.
    ''' </summary>
    Public Function Catch_Status(ByRef The_Status As Status_Type, The_KeyWord As String, The_Line As String) As Boolean
        Dim Result As Boolean = False

        If The_KeyWord = KeyWord_Status_Time Then
            The_Status.Time = Get_Line_Value(The_Line)
        End If

        If The_KeyWord = KeyWord_Status_Task_Sevirity Then
            The_Status.Sevirity = Get_Line_Value(The_Line)
        End If
        If The_KeyWord = KeyWord_Status_Task_Item_Sevirity Then
            The_Status.Sevirity = Get_Line_Value(The_Line)
        End If

        If The_KeyWord = KeyWord_Status_Task_Error Then
            The_Status.Errors = Get_Line_Value(The_Line)
        End If
        If The_KeyWord = KeyWord_Status_Task_Item_Error Then
            The_Status.Errors = Get_Line_Value(The_Line)
        End If

        If The_KeyWord = Keyword_Status_Finish Then
            Result = True
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Applies one tray setting line to the record passed ByRef and returns True only at
    ''' TrayIcon_Finish, which also marks the record Complete. Callers apply the settings only then,
    ''' so every line of a block is in before the tray changes.
    ''' </summary>
    Public Function Catch_Experience(ByRef The_Experience As Experience_Type, The_KeyWord As String, The_Line As String) As Boolean
        Dim Result As Boolean = False

        'Complete
        'TrayIcon_Idle_Style
        'TrayIcon_Work_Style
        'TrayIcon_Idle_ToolTip_Text
        'TrayIcon_Work_ToolTip_Text
        'TrayIcon_Idle_Balloon_Text
        'TrayIcon_Work_Balloon_Text

        If The_KeyWord = Keyword_TrayIcon_Properties_Set Then
            ' Any letter case of "true" counts, because the value is upper-cased first; any other
            ' value sets the flag False.
            The_Experience.Properties_Set = (Get_Line_Value(The_Line).ToUpper = "TRUE")
        End If
        If The_KeyWord = Keyword_TrayIcon_Idle_Style Then
            Select Case Get_Line_Value(The_Line)
                Case Keyword_TrayIcon_Visible
                    The_Experience.TrayIcon_Idle_Style = TrayIcon_Style_Enum.Is_Visible
                Case Keyword_TrayIcon_Hidden
                    The_Experience.TrayIcon_Idle_Style = TrayIcon_Style_Enum.Is_Hidden
                Case Keyword_TrayIcon_Flashing
                    The_Experience.TrayIcon_Idle_Style = TrayIcon_Style_Enum.Is_Flashing
                Case Keyword_TrayIcon_Window
                    The_Experience.TrayIcon_Idle_Style = TrayIcon_Style_Enum.Is_Window
            End Select
        End If
        If The_KeyWord = Keyword_TrayIcon_Work_Style Then
            Select Case Get_Line_Value(The_Line)
                Case Keyword_TrayIcon_Visible
                    The_Experience.TrayIcon_Work_Style = TrayIcon_Style_Enum.Is_Visible
                Case Keyword_TrayIcon_Hidden
                    The_Experience.TrayIcon_Work_Style = TrayIcon_Style_Enum.Is_Hidden
                Case Keyword_TrayIcon_Flashing
                    The_Experience.TrayIcon_Work_Style = TrayIcon_Style_Enum.Is_Flashing
                Case Keyword_TrayIcon_Window
                    The_Experience.TrayIcon_Work_Style = TrayIcon_Style_Enum.Is_Window
            End Select
        End If

        ' Text keys match by prefix on the raw line, so each matching line adds one more entry to
        ' the list, and a longer key that starts with the same name also matches.
        If The_Line.StartsWith("[" & Keyword_TrayIcon_Idle_ToolTip_Text) Then
            The_Experience.TrayIcon_Idle_ToolTip_Text.Add(Get_Line_Value(The_Line))
        End If
        If The_Line.StartsWith("[" & Keyword_TrayIcon_Work_ToolTip_Text) Then
            The_Experience.TrayIcon_Work_ToolTip_Text.Add(Get_Line_Value(The_Line))
        End If
        If The_KeyWord = Keyword_TrayIcon_Idle_Balloon_Style Then
            Select Case Get_Line_Value(The_Line)
                Case Keyword_TrayIcon_Visible
                    The_Experience.TrayIcon_Idle_Balloon_Style = TrayIcon_Style_Enum.Is_Visible
                Case Keyword_TrayIcon_Hidden
                    The_Experience.TrayIcon_Idle_Balloon_Style = TrayIcon_Style_Enum.Is_Hidden
                Case Keyword_TrayIcon_Flashing
                    The_Experience.TrayIcon_Idle_Balloon_Style = TrayIcon_Style_Enum.Is_Flashing
                Case Keyword_TrayIcon_Window
                    The_Experience.TrayIcon_Idle_Balloon_Style = TrayIcon_Style_Enum.Is_Window
            End Select
        End If
        If The_KeyWord = Keyword_TrayIcon_Work_Balloon_Style Then
            Select Case Get_Line_Value(The_Line)
                Case Keyword_TrayIcon_Visible
                    The_Experience.TrayIcon_Work_Balloon_Style = TrayIcon_Style_Enum.Is_Visible
                Case Keyword_TrayIcon_Hidden
                    The_Experience.TrayIcon_Work_Balloon_Style = TrayIcon_Style_Enum.Is_Hidden
                Case Keyword_TrayIcon_Flashing
                    The_Experience.TrayIcon_Work_Balloon_Style = TrayIcon_Style_Enum.Is_Flashing
                Case Keyword_TrayIcon_Window
                    The_Experience.TrayIcon_Work_Balloon_Style = TrayIcon_Style_Enum.Is_Window
            End Select
        End If
        If The_Line.StartsWith("[" & Keyword_TrayIcon_Idle_Balloon_Text) Then
            The_Experience.TrayIcon_Idle_Balloon_Text.Add(Get_Line_Value(The_Line))
        End If
        If The_Line.StartsWith("[" & Keyword_TrayIcon_Work_Balloon_Text) Then
            The_Experience.TrayIcon_Work_Balloon_Text.Add(Get_Line_Value(The_Line))
        End If
        ' A numeric value is converted implicitly to Integer; anything else, including an empty
        ' value, falls back to 60 seconds instead of throwing.
        If The_KeyWord = Keyword_TrayIcon_Idle_Balloon_Seconds Then
            If IsNumeric(Get_Line_Value(The_Line)) Then
                The_Experience.TrayIcon_Idle_Balloon_Seconds = Get_Line_Value(The_Line)
            Else
                The_Experience.TrayIcon_Idle_Balloon_Seconds = 60
            End If
        End If
        If The_KeyWord = Keyword_TrayIcon_Work_Balloon_Seconds Then
            If IsNumeric(Get_Line_Value(The_Line)) Then
                The_Experience.TrayIcon_Work_Balloon_Seconds = Get_Line_Value(The_Line)
            Else
                The_Experience.TrayIcon_Work_Balloon_Seconds = 60
            End If
        End If

        If The_KeyWord = Keyword_TrayIcon_Finish Then
            The_Experience.Complete = True
            Result = True
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Disables the Scan controls while a scan runs and writes the start header with the scope
    ''' time; it always returns True and does not use the experience it is given.
    ''' </summary>
    Public Function Do_Agent_Start(ByRef The_Experience As Experience_Type, The_Scope_Time As String) As Boolean
        ' The System and User watchers run on the UI thread; a call from another thread passes
        ' the control changes to the UI thread through Invoke.
        If Scan_Button.InvokeRequired Then
            Invoke(Sub()
                       ScanButton_Status(False)
                   End Sub)
        Else
            ScanButton_Status(False)
        End If

        AppendText("")
        AppendText("***  Scan Start  " & vbTab & The_Scope_Time)


        Dim Result As Boolean = True
        Return Result
    End Function

    ''' <summary>
    ''' Enables or disables the Scan button and the second item of the tray menu together; it must
    ''' run on the UI thread, which the Agent Start and Stop callers ensure through Invoke.
    ''' </summary>
    Sub ScanButton_Status(Enabled As Boolean)
        Scan_Button.Enabled = Enabled
        ContextMenuStrip1.Items.Item(1).Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Writes the finish header and turns the Scan controls back on; it runs both at a world-scope
    ''' Status_Finish and at Scope-Stop.
    ''' </summary>
    Public Function Do_Agent_Stop(ByRef The_Experience As Experience_Type, The_Scope_Time As String) As Boolean
        AppendText("")
        AppendText("***  Scan Finish " & vbTab & The_Scope_Time)
        If Scan_Button.InvokeRequired Then
            Invoke(Sub()
                       ScanButton_Status(True)
                   End Sub)
        Else
            ScanButton_Status(True)
        End If
        Dim Result As Boolean = True
        Return Result
    End Function

    ''' <summary>
    ''' Writes the task header, indented one level, after two blank lines. It is triggered by a
    ''' Scope-Time line while the scope is Task, so the Scope-Task line must come first.
    ''' </summary>
    Public Function Do_Task_Start(ByRef The_Experience As Experience_Type, The_Task_Name As String, The_Scope_Time As String)
        AppendText("")
        AppendText("")
        AppendText("    Start Deploy" & vbTab & "- " & The_Task_Name)
        AppendText("    Start Time  " & vbTab & "- " & The_Scope_Time)

        Dim Result As Boolean = True
        Return Result
    End Function

    ''' <summary>
    ''' Writes the item header, indented two levels, under a separator line; it is triggered by a
    ''' Scope-Time line in Task_Item scope.
    ''' </summary>
    Public Function Do_Task_Item_start(ByRef The_Experience As Experience_Type, The_Task_Name As String, The_Task_Item_Name As String, The_Scope_Time As String)
        AppendText("        ----------------------------------------------------------------------------")
        AppendText("        Start Item" & vbTab & "- " & The_Task_Item_Name)
        AppendText("        Start Time" & vbTab & "- " & The_Scope_Time)

        Dim Result As Boolean = True
        Return Result
    End Function

    ''' <summary>
    ''' Prints success when Sevirity is 0; otherwise it prints the error count, with "time" for
    ''' exactly 1 and "times" for any other count. For example, Sevirity 2 with Errors 3 prints "3
    ''' times on this system". It then resets the experience passed ByRef, so the next task starts
    ''' from the defaults and inherits again unless it sets its own.
    ''' </summary>
    Public Function Do_Task_Stop(ByRef The_Experience As Experience_Type, The_Status As Status_Type, The_Task_Name As String)
        Dim Result As Boolean = True
        AppendText("        ----------------------------------------------------------------------------")
        If The_Status.Sevirity = 0 Then
            AppendText("    Success" & vbTab & "- " & The_Task_Name)
            AppendText("    Success" & vbTab & "- " & The_Status.Time)

        Else
            If The_Status.Errors = 1 Then
                AppendText("    Failed" & vbTab & "- " & The_Status.Errors.ToString & "  time on this system")
            Else
                AppendText("    Failed" & vbTab & "- " & The_Status.Errors.ToString & "  times on this system")
            End If
            AppendText("    Failed" & vbTab & "- " & The_Status.Time)
        End If
        Init_Experience(The_Experience)
        Return Result
    End Function

    ''' <summary>
    ''' Prints only when the work style is not Is_Hidden, because any nonzero enum value converts to
    ''' True. Severity 0 prints success lines, 1 prints a failed time, and 2 adds a line saying the
    ''' deploy continues with errors accepted; any other value leaves only the blank line. The item
    ''' experience is then reset to the defaults.
    ''' </summary>
    Public Function Do_Task_Item_Stop(ByRef The_Experience As Experience_Type, The_Status As Status_Type, The_Task_Name As String, The_Task_Item_Name As String)
        Dim Result As Boolean = True
        If The_Experience.TrayIcon_Work_Style Then
            AppendText("  ")
            Select Case The_Status.Sevirity
                Case 0
                    AppendText("        Success" & vbTab & "- " & The_Task_Item_Name)
                    AppendText("        Success" & vbTab & "- " & The_Status.Time)
                Case 1
                    AppendText("        Success" & vbTab & "- " & The_Task_Item_Name)
                    AppendText("        Failed " & vbTab & "- " & The_Status.Time)
                Case 2
                    AppendText("        Success" & vbTab & "- " & The_Task_Item_Name)
                    AppendText("        Failed " & vbTab & "- " & The_Status.Time)
                    AppendText("        Failed " & vbTab & "- Deploy continue - errors accepted")
            End Select
        End If
        Init_Experience(The_Experience)
        Return Result
    End Function


    ''' <summary>
    ''' Starts hidden in the tray, points the three watchers at the Temp folder and reads the System
    ''' and User files once, so lines written before start are shown.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ShowInTaskbar = False
        Me.Visible = False
        NotifyIcon1.Text = "SOLMEREN-Deploy Idle"

        License.License_Active = 0
        License.License_Count = 0
        License.License_Key = ""
        System_Watcher.Path = Get_Native_ProgramFiles() & "\SOLMEREN-Deploy\Temp"
        System_Watcher.Filter = "System.txt"
        System_Watcher.NotifyFilter = System.IO.NotifyFilters.Size Or System.IO.NotifyFilters.LastWrite Or System.IO.NotifyFilters.LastAccess
        ' Changed passes sender and args, which the parameterless handler drops. The System and
        ' User handlers change the tray and the window, so they run on the UI thread.
        System_Watcher.SynchronizingObject = Me
        AddHandler System_Watcher.Changed, AddressOf Me.On_System_Change
        ' Events are switched on only after the path, filter and handler are set.
        System_Watcher.EnableRaisingEvents = True
        Update_Watcher.Path = Get_Native_ProgramFiles() & "\SOLMEREN-Deploy\Temp"
        Update_Watcher.Filter = "Update.txt"
        Update_Watcher.NotifyFilter = System.IO.NotifyFilters.Size Or System.IO.NotifyFilters.LastWrite Or System.IO.NotifyFilters.LastAccess
        ' This watcher has no SynchronizingObject, so On_Update runs on a pool thread and reaches
        ' the text box only through AppendText's Invoke.
        AddHandler Update_Watcher.Changed, AddressOf Me.On_Update_Change
        Update_Watcher.EnableRaisingEvents = True
        User_Watcher.Path = Get_Native_ProgramFiles() & "\SOLMEREN-Deploy\Temp"
        User_Watcher.Filter = "User_" & System.Environment.UserName & ".txt"
        User_Watcher.NotifyFilter = System.IO.NotifyFilters.Size Or System.IO.NotifyFilters.LastWrite Or System.IO.NotifyFilters.LastAccess
        User_Watcher.SynchronizingObject = Me
        AddHandler User_Watcher.Changed, AddressOf Me.On_User_Change
        User_Watcher.EnableRaisingEvents = True
        ' Initial reads for files that already hold lines; the Update file is read only on its
        ' first change.
        On_System_Change()
        On_User_Change()

        ' Scrolls the log back to its top before the window is first shown.
        RichTextBox1.SelectionStart = 0
        RichTextBox1.ScrollToCaret()
        ' Starts the agent only when no process of that name owned by the current user is running.
        If Not User_Agent_Running() Then Run_User_Agent()
    End Sub
    ''' <summary>
    ''' Stops the blinking and brings the hidden log window back, restored and in front.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        Blink_Off()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.BringToFront()
        Me.Activate()
    End Sub


    Private Sub StatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatusToolStripMenuItem.Click
        Blink_Off()
        Me.Visible = True
        Me.WindowState = FormWindowState.Normal
        Me.BringToFront()
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Clears the log and creates the empty signal file; File.Create truncates a file that is
    ''' already there, and Close releases the handle at once. Unlike the Scan button, this path does
    ''' not start the agent. On failure a message box appears and the log holds only the request
    ''' line.
    ''' </summary>
    Private Sub ScanForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScanForUpdatesToolStripMenuItem.Click
        Try
            ClearText()
            AppendText("***  Scan Request" & vbTab & Now.ToString)
            File.Create(Scan_Signal_FileName).Close()
        Catch ex As Exception
            MsgBox("Something went wrong creating file """ & Scan_Signal_FileName & """  " & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds processes by name, asks WMI for each one's owner, and compares the upper-cased
    ''' "DOMAIN\USER" with the current user's, so an agent run by another user on the same machine
    ''' does not count. Returns True at the first match; any WMI error ends the search and returns
    ''' what was found so far.
    ''' </summary>
    Private Function User_Agent_Running() As Boolean
        Dim Result As Boolean = False

        Dim Running_Processes As Process()
        Running_Processes = System.Diagnostics.Process.GetProcessesByName("SOLMEREN-Agent")

        If Running_Processes.Count > 0 Then
            Try
                For Each The_Process As Process In Running_Processes
                    Dim My_Query As String
                    My_Query = "Select * From Win32_Process Where ProcessID = " & The_Process.Id.ToString()
                    Dim My_Search As New System.Management.ManagementObjectSearcher(My_Query)
                    Dim My_Process_Collection As System.Management.ManagementObjectCollection
                    My_Process_Collection = My_Search.Get()

                    For Each Process_Proc As System.Management.ManagementObject In My_Process_Collection
                        Dim OwnerInfo As String() = New String() {String.Empty, String.Empty}
                        ' GetOwner fills the array with the user at index 0 and the domain at
                        ' index 1 and returns 0 on success, so a process whose owner cannot be
                        ' read is skipped.
                        If Convert.ToInt32(Process_Proc.InvokeMethod("GetOwner", OwnerInfo)) = 0 Then
                            If System.Environment.UserDomainName.ToUpper & "\" & System.Environment.UserName.ToUpper = OwnerInfo(1).ToUpper & "\" & OwnerInfo(0).ToUpper Then
                                Result = True
                                Exit For
                            End If
                        End If
                    Next
                    If Result Then Exit For
                Next
            Catch ex As Exception
            End Try
        Else
            Result = False
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Makes the same request as the menu item, then starts the agent when none owned by this user
    ''' is running.
    ''' </summary>
    Private Sub Scan_Button_Click(sender As Object, e As EventArgs) Handles Scan_Button.Click
        Try
            ClearText()
            AppendText("***  Scan Request" & vbTab & Now.ToString)
            File.Create(Scan_Signal_FileName).Close()

        Catch ex As Exception
            MsgBox("Error creating file """ & Scan_Signal_FileName & """  " & vbCrLf & ex.Message)
        End Try
        If Not User_Agent_Running() Then Run_User_Agent()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Mono: an icon left to its finalizer can hang the exit in the tray's X calls.
        NotifyIcon1.Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Hides the window and leaves the tray icon in place, with the log scrolled back to the top.
    ''' </summary>
    Private Sub Minimize_Button_Click(sender As Object, e As EventArgs) Handles Minimize_Button.Click
        RichTextBox1.SelectionStart = 0
        RichTextBox1.ScrollToCaret()
        Me.Visible = False
    End Sub

    Private Sub Exit_Button_Click(sender As Object, e As EventArgs) Handles Exit_Button.Click
        ' Disposes the tray icon before exiting, as the menu Exit handler does.
        NotifyIcon1.Dispose()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Applies tray settings for the idle state (Work False) or the working state. It repaints only
    ''' when something differs from the last call, then stores the new values in
    ''' Previous_Experience, Previous_Text and Previous_Work, even when nothing was repainted or an
    ''' exception was swallowed.
    ''' </summary>
    Public Sub Do_Experience(The_Experience As Experience_Type, Work As Boolean)
        'Complete
        'TrayIcon_Idle_Style
        'TrayIcon_Work_Style
        'TrayIcon_Idle_ToolTip_Text
        'TrayIcon_Work_ToolTip_Text
        'TrayIcon_Idle_Balloon_Text
        'TrayIcon_Work_Balloon_Text
        Dim Text As String = ""
        ' Joins every tooltip and balloon line of Previous_Experience into one string, so a change
        ' in any list shows up as a single comparison with Previous_Text.
        If Not IsNothing(Previous_Experience.TrayIcon_Idle_ToolTip_Text) Then
            Dim Idle_ToolTip_Text As String
            Dim StringEnumerator As Specialized.StringEnumerator = Previous_Experience.TrayIcon_Idle_ToolTip_Text.GetEnumerator()
            While StringEnumerator.MoveNext()
                Idle_ToolTip_Text = StringEnumerator.Current
                Text &= Idle_ToolTip_Text
            End While
        End If
        If Not IsNothing(Previous_Experience.TrayIcon_Work_ToolTip_Text) Then
            Dim Work_ToolTip_Text As String
            Dim StringEnumerator As Specialized.StringEnumerator = Previous_Experience.TrayIcon_Work_ToolTip_Text.GetEnumerator()
            While StringEnumerator.MoveNext()
                Work_ToolTip_Text = StringEnumerator.Current
                Text &= Work_ToolTip_Text
            End While
        End If
        If Not IsNothing(Previous_Experience.TrayIcon_Idle_Balloon_Text) Then
            Dim Idle_Balloon_Text As String
            Dim StringEnumerator As Specialized.StringEnumerator = Previous_Experience.TrayIcon_Idle_Balloon_Text.GetEnumerator()
            While StringEnumerator.MoveNext()
                Idle_Balloon_Text = StringEnumerator.Current
                Text &= Idle_Balloon_Text
            End While
        End If
        If Not IsNothing(Previous_Experience.TrayIcon_Work_Balloon_Text) Then
            Dim Work_Balloon_Text As String
            Dim StringEnumerator As Specialized.StringEnumerator = Previous_Experience.TrayIcon_Work_Balloon_Text.GetEnumerator()
            While StringEnumerator.MoveNext()
                Work_Balloon_Text = StringEnumerator.Current
                Text &= Work_Balloon_Text
            End While
        End If
        ' VB evaluates "Work = Previous_Work = False" from left to right as (Work = Previous_Work)
        ' = False, which is true when the state switched between idle and working. Any single
        ' changed style or seconds value also forces a repaint.
        If Work = Previous_Work = False _
            Or Text <> Previous_Text _
            Or Previous_Experience.TrayIcon_Work_Style <> The_Experience.TrayIcon_Work_Style _
            Or Previous_Experience.TrayIcon_Idle_Balloon_Style <> The_Experience.TrayIcon_Idle_Balloon_Style _
            Or Previous_Experience.TrayIcon_Work_Balloon_Style <> The_Experience.TrayIcon_Work_Balloon_Style _
            Or Previous_Experience.TrayIcon_Idle_Balloon_Seconds <> The_Experience.TrayIcon_Idle_Balloon_Seconds _
            Or Previous_Experience.TrayIcon_Work_Balloon_Seconds <> The_Experience.TrayIcon_Work_Balloon_Seconds Then

            Try
                ' Both texts are cleared first, so each repaint replaces them instead of adding to
                ' the previous ones; every line is then added after a CRLF, so both texts begin
                ' with a line break.
                NotifyIcon1.BalloonTipText = ""
                NotifyIcon1.Text = ""
                If Work Then
                    Select Case The_Experience.TrayIcon_Work_Style
                        Case TrayIcon_Style_Enum.Is_Hidden
                            NotifyIcon1.Visible = False
                            Blink_Off()
                        Case TrayIcon_Style_Enum.Is_Visible
                            NotifyIcon1.Visible = True
                            Blink_Off()
                            Dim Work_Balloon_Text As String
                            Dim StringEnumerator As Specialized.StringEnumerator = The_Experience.TrayIcon_Work_Balloon_Text.GetEnumerator()
                            While StringEnumerator.MoveNext()
                                Work_Balloon_Text = StringEnumerator.Current
                                NotifyIcon1.BalloonTipText &= vbCrLf & Work_Balloon_Text
                            End While
                            Dim Work_ToolTip_Text As String
                            Dim StringEnumerator1 As Specialized.StringEnumerator = The_Experience.TrayIcon_Work_ToolTip_Text.GetEnumerator()
                            While StringEnumerator1.MoveNext()
                                Work_ToolTip_Text = StringEnumerator1.Current
                                ' In .NET Framework 4.5, NotifyIcon.Text longer than 63 characters
                                ' throws ArgumentException, and the empty Catch below then skips
                                ' the rest of this branch. Each line adds 2 characters for the
                                ' CRLF: the default "SOLMEREN-Deploy Working" takes 25, which
                                ' leaves 38 for more lines.
                                NotifyIcon1.Text &= vbCrLf & Work_ToolTip_Text
                            End While
                            If The_Experience.TrayIcon_Work_Balloon_Style <> TrayIcon_Style_Enum.Is_Hidden Then
                                ' ShowBalloonTip takes milliseconds, so the default 60 seconds
                                ' becomes 60000.
                                NotifyIcon1.ShowBalloonTip(The_Experience.TrayIcon_Work_Balloon_Seconds * 1000)
                            End If
                        Case TrayIcon_Style_Enum.Is_Flashing
                            Blink_ON()
                            NotifyIcon1.Visible = True
                            Dim Work_Balloon_Text As String
                            Dim StringEnumerator As Specialized.StringEnumerator = The_Experience.TrayIcon_Work_Balloon_Text.GetEnumerator()
                            While StringEnumerator.MoveNext()
                                Work_Balloon_Text = StringEnumerator.Current
                                NotifyIcon1.BalloonTipText &= vbCrLf & Work_Balloon_Text
                            End While
                            Dim Work_ToolTip_Text As String
                            Dim StringEnumerator1 As Specialized.StringEnumerator = The_Experience.TrayIcon_Work_ToolTip_Text.GetEnumerator()
                            While StringEnumerator1.MoveNext()
                                Work_ToolTip_Text = StringEnumerator1.Current
                                NotifyIcon1.Text &= vbCrLf & Work_ToolTip_Text
                            End While
                            If The_Experience.TrayIcon_Work_Balloon_Style <> TrayIcon_Style_Enum.Is_Hidden Then
                                NotifyIcon1.ShowBalloonTip(The_Experience.TrayIcon_Work_Balloon_Seconds * 1000)
                            End If
                        ' The window style shows the log window instead of a balloon, and the
                        ' tooltip and balloon texts stay empty.
                        Case TrayIcon_Style_Enum.Is_Window
                            Blink_Off()
                            NotifyIcon1.Visible = True
                            Me.Visible = True
                            Me.WindowState = FormWindowState.Normal
                            Me.BringToFront()
                            Me.Activate()
                    End Select
                Else
                    ' The idle branch mirrors the work branch but uses the idle lists, styles and
                    ' seconds.
                    Select Case The_Experience.TrayIcon_Idle_Style
                        Case TrayIcon_Style_Enum.Is_Hidden
                            Blink_Off()
                            NotifyIcon1.Visible = False
                        Case TrayIcon_Style_Enum.Is_Visible
                            Blink_Off()
                            NotifyIcon1.Visible = True
                            Dim Idle_Balloon_Text As String
                            Dim StringEnumerator As Specialized.StringEnumerator = The_Experience.TrayIcon_Idle_Balloon_Text.GetEnumerator()
                            While StringEnumerator.MoveNext()
                                Idle_Balloon_Text = StringEnumerator.Current
                                NotifyIcon1.BalloonTipText &= vbCrLf & Idle_Balloon_Text
                            End While
                            Dim Idle_ToolTip_Text As String
                            Dim StringEnumerator1 As Specialized.StringEnumerator = The_Experience.TrayIcon_Idle_ToolTip_Text.GetEnumerator()
                            While StringEnumerator1.MoveNext()
                                Idle_ToolTip_Text = StringEnumerator1.Current
                                NotifyIcon1.Text &= vbCrLf & Idle_ToolTip_Text
                            End While
                            If The_Experience.TrayIcon_Idle_Balloon_Style <> TrayIcon_Style_Enum.Is_Hidden Then
                                NotifyIcon1.ShowBalloonTip(The_Experience.TrayIcon_Idle_Balloon_Seconds * 1000)
                            End If
                        Case TrayIcon_Style_Enum.Is_Flashing
                            Blink_ON()
                            NotifyIcon1.Visible = True
                            Dim Idle_Balloon_Text As String
                            Dim StringEnumerator As Specialized.StringEnumerator = The_Experience.TrayIcon_Idle_Balloon_Text.GetEnumerator()
                            While StringEnumerator.MoveNext()
                                Idle_Balloon_Text = StringEnumerator.Current
                                NotifyIcon1.BalloonTipText &= vbCrLf & Idle_Balloon_Text
                            End While
                            Dim Idle_ToolTip_Text As String
                            Dim StringEnumerator1 As Specialized.StringEnumerator = The_Experience.TrayIcon_Idle_ToolTip_Text.GetEnumerator()
                            While StringEnumerator1.MoveNext()
                                Idle_ToolTip_Text = StringEnumerator1.Current
                                NotifyIcon1.Text &= vbCrLf & Idle_ToolTip_Text
                            End While
                            If The_Experience.TrayIcon_Idle_Balloon_Style <> TrayIcon_Style_Enum.Is_Hidden Then
                                NotifyIcon1.ShowBalloonTip(The_Experience.TrayIcon_Idle_Balloon_Seconds * 1000)
                            End If
                        Case TrayIcon_Style_Enum.Is_Window
                            Blink_Off()
                            NotifyIcon1.Visible = True
                            Me.Visible = True
                            Me.WindowState = FormWindowState.Normal
                            Me.BringToFront()
                            Me.Activate()
                    End Select
                End If
            Catch ex As Exception
            End Try
        End If
        Previous_Experience = The_Experience
        Previous_Text = Text
        Previous_Work = Work

    End Sub

    ''' <summary>
    ''' Starts or stops the blink timer. Stopping also restores the first icon and clears Icon_BW,
    ''' so the icon never stays on the second image, and the next blink starts by switching to it.
    ''' </summary>
    Public Sub Do_Blink(Enabled As Boolean)
        Blink_Timer.Enabled = Enabled
        If Enabled = False Then
            Icon_BW = False
            NotifyIcon1.Icon = My.Resources.Icon1
        End If
    End Sub


    ''' <summary>
    ''' Runs Do_Blink through Invoke, so the timer and icon change on the UI thread whatever thread
    ''' calls; Invoke waits for it to finish and needs the form's handle to exist.
    ''' </summary>
    Private Sub Blink_ON()
        Invoke(Sub()
                   Do_Blink(True)
               End Sub
              )
    End Sub

    Public Sub Blink_Off()
        Invoke(Sub()
                   Do_Blink(False)
               End Sub
              )
    End Sub

    ''' <summary>
    ''' Each tick swaps the two icons, so the icon alternates at the timer's interval.
    ''' </summary>
    Private Sub Blink_Timer_Tick(sender As Object, e As EventArgs) Handles Blink_Timer.Tick
        If Icon_BW Then
            NotifyIcon1.Icon = My.Resources.Icon1
            Icon_BW = False
        Else
            NotifyIcon1.Icon = My.Resources.Icon2
            Icon_BW = True
        End If
    End Sub

    ''' <summary>
    ''' Can be called from any thread: off the UI thread it calls itself again through Invoke, which
    ''' waits, so lines keep their order. Each call adds one line and moves the caret to the end so
    ''' the newest line is visible.
    ''' </summary>
    Public Sub AppendText(Value1 As String)
        If RichTextBox1.InvokeRequired Then
            Invoke(Sub() AppendText(Value1))
            Return
        End If
        RichTextBox1.AppendText(Value1 & vbCrLf)
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Uses the same Invoke pattern as AppendText, so a clear requested from a pool thread runs
    ''' before any line appended after it.
    ''' </summary>
    Public Sub ClearText()
        If RichTextBox1.InvokeRequired Then
            Invoke(Sub()
                       ClearText()
                   End Sub)
            Return
        End If
        RichTextBox1.Clear()
    End Sub

    ''' <summary>
    ''' Watcher handlers: the System and User handlers share one parser with separate state, and the
    ''' Update handler uses On_Update. Changed can fire several times for one write, and each pass
    ''' handles only lines beyond the stored bookmark.
    ''' </summary>
    Public Function On_System_Change() As Boolean
        Return On_Change(True)
    End Function
    Public Function On_Update_Change() As Boolean
        Return On_Update()
    End Function
    Public Function On_User_Change() As Boolean
        Return On_Change(False)
    End Function
    ''' <summary>
    ''' Reads the whole Update file on each change, opened shared for read and write so a writer
    ''' that holds it open does not block the read, and prints each unseen line indented under a
    ''' header for each run ID. Errors are swallowed and it always returns True, so a failed read
    ''' waits for the next change.
    ''' </summary>
    Public Function On_Update() As Boolean
        Try
            If File.Exists(Update_Helper_FileName) Then

                Dim All_Lines As New List(Of String)
                Dim fs As New FileStream(Update_Helper_FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim sr As New StreamReader(fs)
                While Not sr.EndOfStream
                    All_Lines.Add(sr.ReadLine)
                End While
                fs.Close()

                Dim I As Integer = -1
                ' Index of the last [ID] line, or -1 when the file has none.
                Dim Last_Id_Index As Integer = All_Lines.FindLastIndex(Function(L) L.StartsWith("[ID]="))
                For Each The_Line As String In All_Lines
                    I += 1
                    ' A changed [ID] starts a new update run and prints its header: one not yet
                    ' handled, or the file's last when the file was written anew.
                    If The_Line.StartsWith("[ID]=") Then
                        ' Example: after 41 lines (Last_Update_Line 40), the file is rewritten
                        ' with a new ID at index 0. Index 0 is not above 40 but equals
                        ' Last_Id_Index, so the header prints and the bookmark drops to 0, which
                        ' lets the rest of the new file print.
                        If Update_Id <> Get_Line_Value(The_Line) AndAlso (I > Last_Update_Line OrElse I = Last_Id_Index) Then
                            Last_Update_Line = I
                            Update_Id = Get_Line_Value(The_Line)
                            AppendText("")
                            AppendText("***  Microsoft update activity . . .  " & Now.ToString)
                        End If
                    Else
                        ' Last_Update_Line is a 0-based index of the last line handled; a new [ID]
                        ' sets it to its own index so every line of the new run prints. For
                        ' example, with 5 lines shown (indexes 0 to 4), a file grown to 7 lines
                        ' prints only indexes 5 and 6. The [ID] line itself is never printed.
                        If I > Last_Update_Line Then
                            Last_Update_Line = I
                            AppendText("    " & The_Line)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Chooses which file and which set of state fields the shared parser works on.
    ''' </summary>
    Public Function On_Change(IS_System As Boolean) As Boolean
        ' Each file keeps its own run ID, line count, scope, scope time, scan start flag, task, item
        ' and status.
        If IS_System Then Return On_Change(System_Helper_FileName, System_Id, Last_System_Line, System_Scope, System_Scope_Time, NyStartede, Task_Name, Task_Item_Name, KeyWord_Status, Task_Status, Task_Item_Status)
        Return On_Change(User_Helper_FileName, User_Id, Last_User_Line, User_Scope, User_Scope_Time, NyStartede_U, User_Task_Name, User_Task_Item_Name, User_KeyWord_Status, User_Task_Status, User_Task_Item_Status)
    End Function

    ''' <summary>
    ''' Parses the lines added to one file since the last pass. All state arrives ByRef and is
    ''' written back to the caller's fields. The parameters Task_Name, Task_Item_Name and
    ''' KeyWord_Status hide the form fields of the same names, so inside this method they are the
    ''' chosen file's own values; the three Experience fields, the license and the tray state are
    ''' form fields shared by both files.
    ''' </summary>
    Private Function On_Change(Helper_FileName As String, ByRef The_Id As String, ByRef Last_Line As Integer, ByRef The_Scope As Scope_Type, ByRef The_Scope_Time As String, ByRef Started As Boolean,
                               ByRef Task_Name As String, ByRef Task_Item_Name As String, ByRef KeyWord_Status As Status_Type, ByRef Task_Status As Status_Type, ByRef Task_Item_Status As Status_Type) As Boolean
        Dim Result As Boolean = True
        Dim Line_Count As Integer = 0
        Dim KeyWord_Scope As String

        Try
            If File.Exists(Helper_FileName) Then

                Dim All_Lines As New List(Of String)
                Dim fs As New FileStream(Helper_FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Dim sr As New StreamReader(fs)
                While Not sr.EndOfStream
                    All_Lines.Add(sr.ReadLine)
                End While
                fs.Close()

                ' Adding 1 to Last_Id_Index turns the 0-based index into the 1-based Line_Count.
                ' Example: Last_Line is 30 and the file is rewritten with [ID]=B on its first
                ' line; Line_Count 1 is not above 30 but equals 0 + 1, so the new ID is taken,
                ' Last_Line becomes -1, and every line after it is handled.
                Dim Last_Id_Index As Integer = All_Lines.FindLastIndex(Function(L) L.StartsWith("[ID]="))
                For Each The_Line As String In All_Lines
                    Line_Count += 1
                    ' A new [ID] resets the global, task and item experiences and the scope to
                    ' World. An [ID] not yet handled starts a new run, and so does the file's last
                    ' [ID] when the file was written anew; the handled runs before it have been shown.
                    If The_Line.StartsWith("[ID]=") AndAlso (Line_Count > Last_Line OrElse Line_Count = Last_Id_Index + 1) Then
                        ' First ID since start: it is taken without resetting Last_Line, so lines
                        ' already counted are not shown again, and the check below then finds the
                        ' same ID and does nothing.
                        If The_Id = "" Then
                            Started = True
                            The_Id = Get_Line_Value(The_Line)
                            Init_License()
                            Init_Email()
                            Init_Experience(Experience)
                            Init_Experience(Task_Experience)
                            Init_Experience(Task_Item_Experience)
                            Init_Status(KeyWord_Status)
                            Init_Status(Task_Status)
                            Init_Status(Task_Item_Status)
                            The_Scope = Scope_Type.World
                        End If
                        ' An ID different from the one held starts a new run with fresh statuses,
                        ' fresh experiences and World scope.
                        If The_Id <> Get_Line_Value(The_Line) Then
                            Started = True
                            Last_Line = -1
                            The_Id = Get_Line_Value(The_Line)
                            Init_License()
                            Init_Email()
                            Init_Experience(Experience)
                            Init_Experience(Task_Experience)
                            Init_Experience(Task_Item_Experience)
                            Init_Status(KeyWord_Status)
                            Init_Status(Task_Status)
                            Init_Status(Task_Item_Status)
                            The_Scope = Scope_Type.World
                        End If
                    End If

                    ' Last_Line is a 1-based count of lines already handled, so each change
                    ' event only acts on lines appended since the last pass. A new [ID] sets it to
                    ' -1 so the whole file is handled again. The counter moves on before the line
                    ' is parsed, so a line whose parsing throws is not retried on the next pass.
                    If Line_Count > Last_Line Then

                        Last_Line = Line_Count
                        ' Plain text lines are printed, indented four spaces in a task and eight
                        ' in an item, and are not parsed as keywords.
                        If Not The_Line.StartsWith("[") Then
                            If The_Scope = Scope_Type.Task Then
                                AppendText("    " & The_Line)
                            Else
                                If The_Scope = Scope_Type.Task_Item Then
                                    AppendText("        " & The_Line)
                                Else
                                    AppendText(The_Line)
                                End If
                            End If
                        Else
                            ' The keyword drives these steps in order: the scope change, the start
                            ' action on Scope-Time, then the per-scope parsers and the finish
                            ' actions. Later steps see the scope set by earlier ones on the same
                            ' line.
                            KeyWord_Scope = Get_Line_KeyWord(The_Line)
                            Select Case KeyWord_Scope

                                ' Scope-Start and Scope-Stop return to World; Scope-Task and
                                ' Scope-Task_Item also record the name after '=' for the headers.
                                Case KeyWord_Scope_Agent_Start, KeyWord_Scope_Agent_Stop
                                    The_Scope = Scope_Type.World
                                Case KeyWord_Scope_Task
                                    The_Scope = Scope_Type.Task
                                    Task_Name = Get_Line_Value(The_Line)
                                Case KeyWord_Scope_Task_Item
                                    The_Scope = Scope_Type.Task_Item
                                    Task_Item_Name = Get_Line_Value(The_Line)
                            End Select
                            ' Scope-Time triggers the start header of whatever scope is open, so
                            ' in the file it must follow the scope line it belongs to.
                            If KeyWord_Scope = KeyWord_Scope_Time Then
                                The_Scope_Time = Get_Line_Value(The_Line)
                                Select Case The_Scope
                                    Case Scope_Type.World
                                        ' Started makes the scan start show once per [ID]; it
                                        ' is set again only when a new ID is seen.
                                        If Started Then
                                            Do_Agent_Start(Experience, The_Scope_Time)
                                            Started = False
                                        End If
                                    Case Scope_Type.Task
                                        Do_Task_Start(Task_Experience, Task_Name, The_Scope_Time)
                                    Case Scope_Type.Task_Item
                                        Do_Task_Item_start(Task_Item_Experience, Task_Name, Task_Item_Name, The_Scope_Time)
                                End Select
                            End If

                            ' Every bracketed line is offered to the parsers of the current scope,
                            ' and each parser ignores keywords it does not know. License lines
                            ' count only in World scope, and tray settings are applied only when a
                            ' TrayIcon_Finish line closes the block.
                            Select Case The_Scope
                                Case Scope_Type.World
                                    Catch_License(The_Line)
                                    Catch_Status(KeyWord_Status, KeyWord_Scope, The_Line)
                                    If Catch_Experience(Experience, KeyWord_Scope, The_Line) Then Do_Experience(Experience, False)
                                Case Scope_Type.Task
                                    Catch_Status(Task_Status, KeyWord_Scope, The_Line)
                                    If Catch_Experience(Task_Experience, KeyWord_Scope, The_Line) Then
                                        ' Without Tray_Set=True in its block, the task takes the
                                        ' world settings whole, including their text lists by
                                        ' reference; an item falls back to the task's settings in
                                        ' the same way.
                                        If Not Task_Experience.Properties_Set Then
                                            Task_Experience = Experience
                                        End If
                                        Do_Experience(Task_Experience, True)
                                    End If
                                Case Scope_Type.Task_Item
                                    Catch_Status(Task_Item_Status, KeyWord_Scope, The_Line)
                                    If Catch_Experience(Task_Item_Experience, KeyWord_Scope, The_Line) Then
                                        If Not Task_Item_Experience.Properties_Set Then
                                            Task_Item_Experience = Task_Experience
                                        End If
                                        Do_Experience(Task_Item_Experience, True)
                                    End If
                            End Select
                            ' Status_Finish closes the innermost open scope: an item returns to
                            ' Task, a task returns to World, and in World it ends the scan
                            ' display.
                            If KeyWord_Scope = Keyword_Status_Finish Then
                                Select Case The_Scope
                                    Case Scope_Type.World
                                        Do_Agent_Stop(Experience, The_Scope_Time)
                                    Case Scope_Type.Task
                                        Do_Task_Stop(Task_Experience, Task_Status, Task_Name)
                                        The_Scope = Scope_Type.World
                                    Case Scope_Type.Task_Item
                                        Do_Task_Item_Stop(Task_Item_Experience, Task_Item_Status, Task_Name, Task_Item_Name)
                                        The_Scope = Scope_Type.Task
                                End Select
                            End If
                            ' The Select above already turned Scope-Stop into World, and it is now
                            ' marked Agent_Stop; the scan ends and the tray switches to its idle
                            ' look.
                            If KeyWord_Scope = KeyWord_Scope_Agent_Stop Then
                                The_Scope = Scope_Type.Agent_Stop
                                Catch_Status(KeyWord_Status, KeyWord_Scope, The_Line)
                                Do_Agent_Stop(Experience, The_Scope_Time)
                                Do_Experience(Experience, False)
                            End If
                            ' Deploy_Finish returns to World without printing a summary.
                            If KeyWord_Scope = Keyword_Deploy_Finish Then
                                The_Scope = Scope_Type.World
                            End If
                        End If

                    End If
                Next
            End If
        Catch ex As Exception
            Result = False
            ReadAgain_Timer.Enabled = True
            ReadAgain_Timer.Start()
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Stops itself first so it fires once per failure, then rereads both files; a new failure
    ''' starts it again.
    ''' </summary>
    Private Sub ReadAgain_Timer_Tick(sender As Object, e As EventArgs) Handles ReadAgain_Timer.Tick
        ReadAgain_Timer.Enabled = False
        On_System_Change()
        On_User_Change()
    End Sub

    Public Function Env_Substitute(Sub_String As String) As String

        ' SOLMEREN placeholders are turned into ^name^ so ExpandEnvironmentVariables leaves them
        ' alone, then ^ becomes % again, so the agent gets them unexpanded;
        ' "%SOLMEREN-Deploy_Share%\x" ends up as "%SOLMEREN-gbl_deployshare%\x". Only
        ' %SOLMEREN-UserName% is expanded here, through %USERNAME%. Any ^ already in the input
        ' also comes out as %.
        Sub_String = Sub_String.Replace("%SOLMEREN-UserName%", "%USERNAME%")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_Share%", "^SOLMEREN-gbl_deployshare^")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_Task_Name%", "^SOLMEREN-Deploy_Task_Name^")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_Library%", "^SOLMEREN-Deploy_Library^")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_Task_Location%", "^SOLMEREN-Deploy_Task_Location^")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_Task_Item_Location%", "^SOLMEREN-Deploy_Task_Item_Location^")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_NetLog%", "^SOLMEREN-Deploy_NetLog^")
        Sub_String = Sub_String.Replace("%SOLMEREN-Deploy_LocalLog%", "^SOLMEREN-Deploy_LocalLog^")
        ' ExpandEnvironmentVariables leaves any name that is not defined in its % form.
        Dim Result = System.Environment.ExpandEnvironmentVariables(Sub_String).Replace("^", "%")

        Return Result
    End Function
    ''' <summary>
    ''' Reads positional arguments: the first is the server ini, the second the PC ini, and a third
    ''' equal to "debug" in any letter case turns on Debug_Flag; further arguments only join
    ''' Parameters. Returns True only when both ini arguments are present, checked before
    ''' substitution. Example: "a.ini b.ini DEBUG" gives Parameters "a.ini b.ini DEBUG " with a
    ''' trailing space.
    ''' </summary>
    Public Function Get_Parameters() As Boolean

        Server_Ini = ""
        PC_Ini = ""
        Dim Result As Boolean = True

        For I = 0 To My.Application.CommandLineArgs.Count - 1
            Parameters = Parameters & My.Application.CommandLineArgs(I) & " "
            Select Case I
                Case 0
                    Server_Ini = My.Application.CommandLineArgs(I)

                Case 1
                    PC_Ini = My.Application.CommandLineArgs(I)
                Case 2
                    Debug_Flag = My.Application.CommandLineArgs(I).ToUpper = "DEBUG"
            End Select
        Next
        Result = Server_Ini <> "" And PC_Ini <> ""
        Server_Ini = Env_Substitute(Server_Ini)
        PC_Ini = Env_Substitute(PC_Ini)

        Return Result
    End Function
    ''' <summary>
    ''' Starts the agent executable from the deploy folder under native Program Files, with a hidden
    ''' window and the raw command-line arguments. Returns True only when Process.Start hands back a
    ''' process; a missing file, a Nothing result or unusable arguments log an error line and return
    ''' False.
    ''' </summary>
    Public Function Run_User_Agent() As Boolean

        Dim Result As Boolean
        Dim Process_Name As String = ""

        If Get_Parameters() Then
            Result = False

            If Debug_Flag Then AppendText("***  Starting User agent" & Now.ToString)
            Process_Name = Get_Native_ProgramFiles() & "\SOLMEREN-Deploy\SOLMEREN-Agent.Exe"
            If Not System.IO.File.Exists(Process_Name) Then
                AppendText("Error file not found: " & Process_Name)
            Else
            Dim My_Start_Info As New ProcessStartInfo(Process_Name)
            My_Start_Info.ErrorDialog = False
            ' With UseShellExecute True, Process.Start can return Nothing when no new process is
            ' started, which the check below handles.
            My_Start_Info.UseShellExecute = True
            My_Start_Info.WorkingDirectory = Get_Native_ProgramFiles() & "\SOLMEREN-Deploy"
            My_Start_Info.Arguments = Parameters
            My_Start_Info.CreateNoWindow = False
            My_Start_Info.WindowStyle = ProcessWindowStyle.Hidden
            My_Process = System.Diagnostics.Process.Start(My_Start_Info)
            If IsNothing(My_Process) Then
                Result = False
                AppendText("Error from User Agent " & Process_Name & " " & Parameters)
            Else
                Result = True

                If Debug_Flag Then AppendText("User agent started " & Process_Name & " " & Parameters)
            End If
            End If

        Else
            ' Command() supplies the raw command line for the error message.
            AppendText("Error from User Agent, Parameters not read or valid " & Command() & " " & Parameters)
            Result = False
        End If

        Return Result

    End Function

End Class
