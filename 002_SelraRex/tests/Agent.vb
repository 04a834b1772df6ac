''' <summary>
''' Runs SelraRex.exe the way the README starts it: mono, a sample deploy share with
''' Schedule\System.Ini, and ProgramFiles, Computername and TMPDIR inside a new test folder.
''' </summary>
Friend Module Agent

    Private Registry_Store As String

    Public Function New_Root() As String
        Dim Root As String = Path.Combine(Path.GetTempPath(), "SelraRex_" & Guid.NewGuid.ToString("N"))
        ' Mono's registry store (Microsoft.Win32.Registry here, stubs/win32 in the agent, which
        ' inherits it): a new folder for this test run, never the machine's store.
        If Registry_Store Is Nothing Then
            Registry_Store = Path.Combine(Path.GetTempPath(), "SelraRex_registry_" & Guid.NewGuid.ToString("N"))
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Registry_Store)
        End If
        Directory.CreateDirectory(Root & "/share/Schedule")
        Directory.CreateDirectory(Root & "/pf/solmeren-deploy/Inventory")
        Directory.CreateDirectory(Root & "/tmp")
        File.WriteAllText(Root & "/share/Schedule/System.Ini", "[Deploy-Product-Information]" & vbLf)
        Return Root
    End Function

    ''' <summary>
    ''' Runs the agent on Root's share and returns its console log.
    ''' </summary>
    Public Function Run(ByVal Root As String, ByVal ParamArray Switches() As String) As String
        Dim Start As New ProcessStartInfo("mono", """" & GetType(SelraRex.Module1).Assembly.Location & """ """ & Root & "/share"" " & String.Join(" ", Switches))
        Start.UseShellExecute = False
        Start.RedirectStandardOutput = True
        Start.EnvironmentVariables("ProgramFiles") = Root & "/pf"
        Start.EnvironmentVariables("Computername") = "PC01"
        Start.EnvironmentVariables("MONO_IOMAP") = "all"
        Start.EnvironmentVariables("TMPDIR") = Root & "/tmp"
        Using Agent_Process As Process = Process.Start(Start)
            Dim Output As String = Agent_Process.StandardOutput.ReadToEnd()
            Agent_Process.WaitForExit()
            Return Output
        End Using
    End Function

    ''' <summary>
    ''' Writes an Uninstall entry's values (name, value, …) with Microsoft.Win32.Registry; Key is
    ''' "Uninstall\<entry>", under HKEY_LOCAL_MACHINE, or "<SID>\Uninstall\<entry>" under HKEY_USERS.
    ''' </summary>
    Public Sub Seed_Software(ByVal Hive As Microsoft.Win32.RegistryKey, ByVal Key As String, ByVal ParamArray Values() As String)
        Using Entry As Microsoft.Win32.RegistryKey = Hive.CreateSubKey(Key.Replace("Uninstall\", "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"))
            For i As Integer = 0 To Values.Length - 1 Step 2
                Entry.SetValue(Values(i), Values(i + 1))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Module1's fields read ProgramFiles and Computername when it is first used in this process.
    ''' </summary>
    Public Function In_Process() As String
        Dim Root As String = New_Root()
        If Environment.GetEnvironmentVariable("ProgramFiles") Is Nothing Then Environment.SetEnvironmentVariable("ProgramFiles", Root & "/pf")
        If Environment.GetEnvironmentVariable("Computername") Is Nothing Then Environment.SetEnvironmentVariable("Computername", "PC01")
        Return Root
    End Function

End Module
