Imports System.Collections.ObjectModel
Imports System.Reflection
Imports GalnoNia

' Each test gets its own Program Files folder, laid out as the README's start command lays it out.
Public Class Form1Tests
    Implements IDisposable
    Private ReadOnly PF As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private ReadOnly Temp As String = PF & "/SOLMEREN-Deploy/Temp/"
    Private ReadOnly User As String = "User_" & Environment.UserName
    Private ReadOnly Forms As New List(Of Form1)

    Public Sub New()
        Sh("mkdir -p " & Temp & " && ln -s SOLMEREN-Deploy " & PF & "/solmeren-deploy")
        Environment.SetEnvironmentVariable("ProgramFiles", PF)
        Environment.SetEnvironmentVariable("MONO_MANAGED_WATCHER", "1")
    End Sub

    ' Mono's NotifyIcon does not join the form's container, so each is disposed here as well.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each F In Forms
            F.NotifyIcon1.Dispose()
            F.Dispose()
        Next
        Sh("rm -rf " & PF)
    End Sub

    Private Shared Sub Sh(Cmd As String)
        Process.Start("sh", "-c '" & Cmd & "'").WaitForExit()
    End Sub

    ' The watchers look for the .txt spelling and the reader opens the .Txt one: both name one file.
    ' Tests that feed lines themselves leave this out, so no watcher reads along.
    Private Sub Link()
        Sh("cd " & Temp & " && for f in System Update " & User & "; do touch $f.Txt; ln $f.Txt $f.txt; done")
    End Sub

    ' Starts the window as the program does, with these command-line arguments.
    Private Function Open(ParamArray Args() As String) As Form1
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(Global.GalnoNia.My.MyProject.Application, New ReadOnlyCollection(Of String)(Args))
        Dim F As New Form1
        Forms.Add(F)
        F.Show()
        Return F
    End Function

    Private Sub Add(Name As String, ParamArray Lines() As String)
        File.AppendAllText(Temp & Name, String.Join(vbLf, Lines) & vbLf)
    End Sub

    ' Pumps the window's messages (the watchers post from their own thread) until Done holds.
    Private Shared Function Until(Done As Func(Of Boolean)) As Boolean
        For I = 1 To 200
            If Done() Then Return True
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Return False
    End Function

    Private Shared Function Shows(F As Form1, Text As String) As Boolean
        Return Until(Function() F.RichTextBox1.Text.Contains(Text))
    End Function

    <Fact> Public Sub Start_ShowsTrayAndStartsAgentWithItsArguments()
        File.WriteAllText(PF & "/SOLMEREN-Deploy/SOLMEREN-Agent.Exe", "#!/bin/sh" & vbLf & "echo ""$@"" > " & PF & "/args" & vbLf)
        Sh("chmod +x " & PF & "/SOLMEREN-Deploy/SOLMEREN-Agent.Exe")
        Dim F = Open("srv.ini", "pc.ini")
        Assert.True(F.NotifyIcon1.Visible)
        Assert.True(Until(Function() File.Exists(PF & "/args") AndAlso File.ReadAllText(PF & "/args").Trim() = "srv.ini pc.ini"))
    End Sub

    ' The agent writes in several writes; each run shows once, the user run between them too,
    ' and two runs in one write each start.
    <Fact> Public Sub Tail_SystemAndUserLinesShowInLog()
        Link()
        Dim F = Open()
        Add("System.Txt", "[ID]=1", "[Scope-Time]=09:00", "[Scope-Task]=Office", "[Scope-Time]=09:01", "[Scope-Task_Item]=Setup",
            "[Scope-Time]=09:02", "[Status_Task_Item-Sevirity]=0", "[Status_Finish]", "[Status_Task-Sevirity]=1", "[Status_Task-Error]=2", "[Status_Time]=09:05")
        Assert.True(Shows(F, "Success" & vbTab & "- Setup"))
        ' A user run while the system task is open keeps its own task and status.
        Add(User & ".Txt", "[ID]=2", "[Scope-Task]=User-Mid", "[Scope-Time]=11:00", "[Status_Time]=11:01", "user line")
        Assert.True(Shows(F, "user line"))
        Add("System.Txt", "[Status_Finish]", "[Status_Finish]")
        Assert.True(Shows(F, "***  Scan Finish"))
        For Each S In {"***  Scan Start  " & vbTab & "09:00", "Start Deploy" & vbTab & "- Office", "Start Item" & vbTab & "- Setup",
                       "Failed" & vbTab & "- 2  times on this system", "Failed" & vbTab & "- 09:05"}
            Assert.Contains(S, F.RichTextBox1.Text)
        Next
        Add("System.Txt", "[ID]=3", "[Scope-Time]=10:00", "second run", "[Status_Finish]", "[ID]=4", "[Scope-Time]=10:30", "third run")
        Assert.True(Shows(F, "third run"))
        Add("System.Txt", "system line")
        Add(User & ".Txt", "more user")
        Assert.True(Shows(F, "system line") And Shows(F, "more user"))
        For Each S In {"Office", "user line", "Scan Start  " & vbTab & "10:00", "second run", "Scan Start  " & vbTab & "10:30"}
            Assert.Equal(1, F.RichTextBox1.Text.Split({S}, StringSplitOptions.None).Length - 1)
        Next
    End Sub

    <Fact> Public Sub Tail_UpdateActivityShowsInLog()
        Link()
        Dim F = Open()
        Add("Update.Txt", "[ID]=7", "KB42 installed", "[ID]=8", "KB43 installed")
        Assert.True(Shows(F, "    KB43 installed"))
        Add("Update.Txt", "KB44 installed")
        Assert.True(Shows(F, "    KB44 installed"))
        ' Each run of the one write under its own header, each line once.
        Assert.Equal(2, F.RichTextBox1.Text.Split({"***  Microsoft update activity"}, StringSplitOptions.None).Length - 1)
        Assert.Matches("activity[^K*]*KB42 installed\s*\*\*\*  Microsoft update activity[^K*]*KB43 installed\s*KB44 installed\s*$", F.RichTextBox1.Text)
        ' A write that ends with a new run's [ID] line: the next write prints only that run's line.
        Add("Update.Txt", "[ID]=9")
        Assert.True(Until(Function() F.RichTextBox1.Text.Split({"***  Microsoft update activity"}, StringSplitOptions.None).Length = 4))
        Add("Update.Txt", "KB45 installed")
        Assert.True(Shows(F, "    KB45 installed"))
        Assert.Equal(3, F.RichTextBox1.Text.Split({"***  Microsoft update activity"}, StringSplitOptions.None).Length - 1)
        Assert.Equal(1, F.RichTextBox1.Text.Split({"KB42"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact> Public Sub TrayBlock_FlashingSetsTooltipBalloonAndAlternatesIcons()
        Dim F = Open()
        Add("System.Txt", "[ID]=1", "[Scope-Task]=T", "[Scope-Time]=1", "[Tray_Set]=TRUE", "[TrayIcon_Work_Style]=Flashing",
            "[TrayIcon_Work_ToolTip_Text]=Busy", "[TrayIcon_Work_Balloon_Text]=Hello", "[TrayIcon_Work_Balloon_Seconds]=20", "[TrayIcon_Finish]")
        F.On_System_Change()
        Assert.True(F.Blink_Timer.Enabled)
        Assert.EndsWith("Busy", F.NotifyIcon1.Text)
        Assert.EndsWith("Hello", F.NotifyIcon1.BalloonTipText)
        ' Mono shows the balloon as a form whose timer closes it after the time in milliseconds
        ' (held between 10 and 30 seconds).
        Dim Balloon As Object = Application.OpenForms.Cast(Of Form).Single(Function(W) W.GetType().Name = "BalloonWindow")
        Assert.Equal(20000, Balloon.Timeout)
        Dim Icon2 = Global.GalnoNia.My.Resources.Icon2.ToBitmap().GetPixel(8, 8)
        Assert.True(Until(Function() F.NotifyIcon1.Icon.ToBitmap().GetPixel(8, 8) = Icon2))
    End Sub

    <Fact> Public Sub Buttons_ScanWritesSignalStatusHideAndExit()
        Dim F = Open()
        F.Scan_Button.PerformClick()
        Assert.True(File.Exists(Temp & "Scan.Txt"))
        File.Delete(Temp & "Scan.Txt")
        F.ScanForUpdatesToolStripMenuItem.PerformClick()
        Assert.True(File.Exists(Temp & "Scan.Txt"))
        Assert.StartsWith("***  Scan Request", F.RichTextBox1.Text)
        F.Minimize_Button.PerformClick()
        Assert.False(F.Visible)
        F.StatusToolStripMenuItem.PerformClick()
        Assert.True(F.Visible)
        F.Exit_Button.PerformClick()
        Assert.True(F.IsDisposed)
    End Sub

    <Fact> Public Sub Start_ReportsMissingArgumentsAndMissingAgent()
        Assert.Contains("Error from User Agent, Parameters not read or valid", Open("only.ini").RichTextBox1.Text)
        Dim F = Open("srv.ini", "pc.ini")
        Assert.Contains("Error file not found: " & PF & "\SOLMEREN-Deploy\SOLMEREN-Agent.Exe", F.RichTextBox1.Text)
        Assert.True(F.Visible)
    End Sub

    ' Through the file watcher, as the tray is changed from the window's own thread.
    <Fact> Public Sub TrayBlock_InheritsOuterBlockWithoutTraySet_AndWindowOpensLog()
        Link()
        Dim F = Open()
        F.Minimize_Button.PerformClick()
        Add("System.Txt", "[ID]=1", "[Tray_Set]=TRUE", "[TrayIcon_Work_Style]=Hidden", "[TrayIcon_Finish]",
            "[Scope-Task]=T", "[TrayIcon_Work_Style]=Window", "[TrayIcon_Finish]", "hidden")
        Assert.True(Shows(F, "hidden"))
        Assert.False(F.NotifyIcon1.Visible Or F.Visible)
        Add("System.Txt", "[Status_Finish]", "[Scope-Task]=U", "[Tray_Set]=TRUE", "[TrayIcon_Work_Style]=Window", "[TrayIcon_Finish]", "window")
        Assert.True(Shows(F, "window"))
        Assert.True(F.Visible)
    End Sub

    <Fact> Public Sub BadValue_StopsThePass_RestIsReadOnNextChange()
        Dim F = Open()
        Add("System.Txt", "[ID]=1", "[Scope-Task]=T", "[Status_Task-Sevirity]=x", "after")
        Assert.False(F.On_System_Change())
        Assert.True(F.ReadAgain_Timer.Enabled)
        Assert.True(Shows(F, "    after"))
    End Sub

    <Fact> Public Sub NewId_RereadsFile_ScanStartOncePerId()
        Dim F = Open()
        Add("System.Txt", "[ID]=1", "[Scope-Time]=a", "[Scope-Time]=b")
        F.On_System_Change()
        File.WriteAllText(Temp & "System.Txt", "[ID]=2" & vbLf & "[Scope-Time]=c" & vbLf)
        F.On_System_Change()
        Assert.Equal(2, F.RichTextBox1.Text.Split({"Scan Start"}, StringSplitOptions.None).Length - 1)
        Assert.Contains(vbTab & "c", F.RichTextBox1.Text)
    End Sub

    <Fact> Public Sub LineValue_KeepsTextAfterFirstEquals()
        Dim F = Open()
        Assert.Equal("a=b", F.Get_Line_Value("[ID]=a=b"))
        Assert.Equal("", F.Get_Line_Value("plain"))
        Assert.Equal("Scope-Task", F.Get_Line_KeyWord("[Scope-Task]=x"))
    End Sub
End Class
