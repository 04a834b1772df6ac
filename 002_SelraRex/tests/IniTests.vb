''' <summary>
''' The agent's INI path under Mono (stubs/win32): Write_Schedule creates the folders and a new
''' inventory.ini under a backslash path, and Get_Ini reads the key back, whole past its first
''' 4096-character buffer, or gives the default.
''' </summary>
Public Class IniTests

    <Fact>
    Public Sub Write_Schedule_then_Get_Ini_reads_the_key_back_or_the_default()
        Agent.In_Process()
        Dim Ini As String = Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & Environment.GetEnvironmentVariable("Computername") & "\inventory.ini"
        File.Delete(Ini.Replace("\", "/"))
        SelraRex.Module1.Write_Schedule("Net_IP", "127.0.0.1")
        Assert.True(File.Exists(Ini.Replace("\", "/")))
        Assert.Equal("127.0.0.1", SelraRex.Module1.Get_Ini("inventory", "NET_IP", "", Ini))
        Assert.Equal("none", SelraRex.Module1.Get_Ini("Inventory", "Net_IP_Subnet", "none", Ini))
        SelraRex.Module1.Write_Schedule("ChassisTypes", New String("x"c, 5000))
        Assert.Equal(5000, SelraRex.Module1.Get_Ini("Inventory", "ChassisTypes", "", Ini).Length)
        File.Delete(Ini.Replace("\", "/"))
    End Sub

End Class
