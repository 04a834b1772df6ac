Imports SelraRex

''' <summary>
''' One run of the agent per switch, from Main, against a sample share (no WMI, registry, AD or
''' database here: the code's own handling goes on).
''' </summary>
Public Class SwitchTests

    Private ReadOnly Root As String = Agent.New_Root()
    Private ReadOnly Status As String

    Public Sub New()
        Status = Root & "/share/Status/PC01"
    End Sub

    <Fact>
    Public Sub HW_writes_its_pages_on_the_share_and_the_chassis_types()
        Dim Log As String = Agent.Run(Root, "/HW")
        Assert.Contains("Deploy share is Online", Log)
        Assert.Equal(24, Directory.GetFiles(Status & "/Inventory/HardWare", "*.Html").Length)
        Dim Page As String = File.ReadAllText(Status & "/Inventory/HardWare/Baseboard.Html")
        Assert.StartsWith("<html>", Page)
        Assert.Contains("<title>Baseboard</title>", Page)
        Assert.Contains("[Inventory]", File.ReadAllText(Root & "/tmp/SOLMEREN-Deploy/Status/PC01/inventory.ini"))
        Assert.Contains("Finish", Log)
    End Sub

    <Fact>
    Public Sub SW_writes_the_software_list_and_features_page()
        Dim Log As String = Agent.Run(Root, "/sw")
        Dim Ini As String = File.ReadAllText(Status & "/Inventory/SoftWare/SW_Inventory.Ini")
        Assert.StartsWith("; Software", Ini)
        Assert.Contains("[Internet Explorer V", Ini)
        Assert.Contains("<title>Features</title>", File.ReadAllText(Status & "/Inventory/SoftWare/Features.Html"))
        Assert.Contains("End Enumerate installed Software", Log)
    End Sub

    <Fact>
    Public Sub SYSTEMAFFINITY_without_users_writes_nothing()
        Dim Log As String = Agent.Run(Root, "/SYSTEMAFFINITY")
        Assert.Contains("Get_Users_Logon", Log)
        Assert.DoesNotContain("Get connection string", Log)
        Assert.Contains("Finish", Log)
    End Sub

    <Fact>
    Public Sub SCHEDULE_sends_and_removes_the_inventory_ini()
        Dim Ini As String = Root & "/tmp/SOLMEREN-Deploy/Status/PC01/inventory.ini"
        Dim Log As String = Agent.Run(Root, "/HW", "/SCHEDULE")
        Assert.Contains("Get_Schedule_Site", Log)
        Assert.False(File.Exists(Ini))
        Assert.Contains("Finish", Log)
    End Sub

    <Fact>
    Public Sub TASKS_reads_the_agent_status_file()
        Assert.Contains("Task information not present", Agent.Run(Root, "/TASKS"))
        Directory.CreateDirectory(Root & "/pf/solmeren-deploy/Temp")
        File.WriteAllLines(Root & "/pf/solmeren-deploy/Temp/System.Txt", {"[Scope-Task]=Office", "[Scope-Task_Item]=Setup", "[Status_Finish]"})
        Dim Log As String = Agent.Run(Root, "/TASKS")
        Assert.Contains("Task information present", Log)
        Assert.Contains("Get connection string", Log)
    End Sub

    <Fact>
    Public Sub WSUS_scans_both_servers_through_the_update_session()
        Dim Log As String = Agent.Run(Root, "/WSUS")
        Assert.Contains("Windows Update scan: ssWindowsUpdate", Log)
        Assert.Contains("Windows Update scan: ssManagedServer", Log)
        Assert.DoesNotContain("WUScan:", Log)
        Assert.Contains("Finish", Log)
    End Sub

End Class
