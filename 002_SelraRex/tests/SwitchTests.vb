Imports Microsoft.Win32
Imports SelraRex

''' <summary>
''' One run of the agent per switch, from Main, against a sample share (no WMI, AD or database
''' here: the code's own handling goes on; the registry is Mono's store, seeded by the tests).
''' </summary>
Public Class SwitchTests

    ''' <summary>
    ''' Each test instance gets its own root, so runs do not share a share, a pf or a tmp folder.
    ''' </summary>
    Private ReadOnly Root As String = Agent.New_Root()
    Private ReadOnly Status As String

    Public Sub New()
        ' Status pages go under the share's Status folder, in a subfolder named after the
        ' Computername that Run sets.
        Status = Root & "/share/Status/PC01"
    End Sub

    <Fact>
    Public Sub HW_writes_its_pages_on_the_share_and_the_chassis_types()
        ' Without WMI the agent's own handling continues, so every page is still written.
        Dim Log As String = Agent.Run(Root, "/HW")
        Assert.Contains("Deploy share is Online", Log)
        Assert.Equal(24, Directory.GetFiles(Status & "/Inventory/HardWare", "*.Html").Length)
        Dim Page As String = File.ReadAllText(Status & "/Inventory/HardWare/Baseboard.Html")
        Assert.StartsWith("<html>", Page)
        Assert.Contains("<title>Baseboard</title>", Page)
        ' inventory.ini lives under TMPDIR, which Run points inside the root.
        Assert.Contains("[Inventory]", File.ReadAllText(Root & "/tmp/SOLMEREN-Deploy/Status/PC01/inventory.ini"))
        Assert.Contains("Finish", Log)
    End Sub

    <Fact>
    Public Sub SW_writes_the_software_list_and_features_page()
        ' Uninstall entries in Mono's registry store, which the agent reads through stubs/win32.
        Agent.Seed_Software(Registry.LocalMachine, "Uninstall\{11111111-2222-3333-4444-555555555555}", "DisplayName", "Zeta Tool", "DisplayVersion", "2.1.0", "Publisher", "Zeta Soft")
        ' An entry with ParentDisplayName is listed as an update section, U_1, that names its
        ' parent instead of taking its own name as the section.
        Agent.Seed_Software(Registry.LocalMachine, "Uninstall\KB1", "DisplayName", "Update KB1", "ParentDisplayName", "Zeta Tool")
        Agent.Seed_Software(Registry.Users, "S-1-5-21-1\Uninstall\UserApp", "DisplayName", "User App", "DisplayVersion", "1.0", "Publisher", "Alpha & Co")
        ' The switch is given in lower case here, so the agent matches it regardless of case.
        Dim Log As String = Agent.Run(Root, "/sw")
        Dim Ini As String = File.ReadAllText(Status & "/Inventory/SoftWare/SW_Inventory.Ini")
        Assert.StartsWith("; Software", Ini)
        ' The backreference requires the version number in the section name to equal the start of
        ' DisplayVersion.
        Assert.Matches("\[Internet Explorer V(\d+)\]\r\nDisplayName=Internet Explorer V\1\r\nPublisher=Microsoft Corporation\r\nDisplayVersion=\1\.", Ini)
        Assert.Contains("[User App]" & vbCrLf & "DisplayName=User App" & vbCrLf & "Publisher=Alpha & Co" & vbCrLf & "DisplayVersion=1.0" & vbCrLf, Ini)
        ' A key named like a GUID adds that GUID as ProductCode.
        Assert.Contains("[Zeta Tool]" & vbCrLf & "DisplayName=Zeta Tool" & vbCrLf & "Publisher=Zeta Soft" & vbCrLf & "DisplayVersion=2.1.0" & vbCrLf & "ProductCode={11111111-2222-3333-4444-555555555555}", Ini)
        Assert.Contains("[U_1]" & vbCrLf & "ParentName=Zeta Tool" & vbCrLf & "DisplayName=Update KB1", Ini)
        Assert.Contains("<title>Features</title>", File.ReadAllText(Status & "/Inventory/SoftWare/Features.Html"))
        Assert.Contains("End Enumerate installed Software", Log)
    End Sub

    <Fact>
    Public Sub SYSTEMAFFINITY_and_USERAFFINITY_without_users_write_nothing()
        ' With no users logged on, the agent never asks for a connection string, so nothing is
        ' written.
        Dim Log As String = Agent.Run(Root, "/SYSTEMAFFINITY")
        Assert.Contains("Get_Users_Logon", Log)
        Assert.DoesNotContain("Get connection string", Log)
        Assert.Contains("Finish", Log)
        ' /USERAFFINITY does the same, and stamps the same ini.
        Dim Ini As String = Root & "/pf/solmeren-deploy/Inventory/SYSTEMAFFINITY.Ini"
        File.WriteAllText(Ini, "")
        ' An old timestamp, so the next check can prove that /USERAFFINITY rewrote the file.
        File.SetLastWriteTimeUtc(Ini, New DateTime(2020, 1, 1))
        Assert.Contains("Get_Users_Logon", Agent.Run(Root, "/USERAFFINITY"))
        Assert.True(File.GetLastWriteTimeUtc(Ini).Year > 2020)
    End Sub

    <Fact>
    Public Sub SCHEDULE_sends_and_removes_the_inventory_ini()
        Dim Ini As String = Root & "/tmp/SOLMEREN-Deploy/Status/PC01/inventory.ini"
        ' /HW creates inventory.ini first; /SCHEDULE then sends it and deletes it.
        Dim Log As String = Agent.Run(Root, "/HW", "/SCHEDULE")
        Assert.Contains("Get_Schedule_Site", Log)
        Assert.False(File.Exists(Ini))
        Assert.Contains("Finish", Log)
    End Sub

    <Fact>
    Public Sub TASKS_reads_the_agent_status_file()
        ' A run with no System.Txt only reports that task information is missing.
        Assert.Contains("Task information not present", Agent.Run(Root, "/TASKS"))
        Directory.CreateDirectory(Root & "/pf/solmeren-deploy/Temp")
        File.WriteAllLines(Root & "/pf/solmeren-deploy/Temp/System.Txt", {"[Scope-Task]=Office", "[Scope-Task_Item]=Setup", "[Status_Finish]"})
        Dim Log As String = Agent.Run(Root, "/TASKS")
        Assert.Contains("Task information present", Log)
        ' Once tasks are present, the agent goes on to ask for a connection string to store them.
        Assert.Contains("Get connection string", Log)
    End Sub

    <Fact>
    Public Sub WSUS_scans_both_servers_through_the_update_session()
        ' Both server selections are scanned in one run, and no "WUScan:" error line appears.
        Dim Log As String = Agent.Run(Root, "/WSUS")
        Assert.Contains("Windows Update scan: ssWindowsUpdate", Log)
        Assert.Contains("Windows Update scan: ssManagedServer", Log)
        Assert.DoesNotContain("WUScan:", Log)
        Assert.Contains("Finish", Log)
    End Sub

End Class
