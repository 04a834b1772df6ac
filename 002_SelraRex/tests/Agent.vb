''' <summary>
''' Runs SelraRex.exe the way the README starts it: mono, a sample deploy share with
''' Schedule\System.Ini, and ProgramFiles, Computername and TMPDIR inside a new test folder.
''' </summary>
Friend Module Agent

    Public Function New_Root() As String
        Dim Root As String = Path.Combine(Path.GetTempPath(), "SelraRex_" & Guid.NewGuid.ToString("N"))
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
    ''' Module1's fields read ProgramFiles and Computername when it is first used in this process.
    ''' </summary>
    Public Function In_Process() As String
        Dim Root As String = New_Root()
        If Environment.GetEnvironmentVariable("ProgramFiles") Is Nothing Then Environment.SetEnvironmentVariable("ProgramFiles", Root & "/pf")
        If Environment.GetEnvironmentVariable("Computername") Is Nothing Then Environment.SetEnvironmentVariable("Computername", "PC01")
        Return Root
    End Function

End Module
