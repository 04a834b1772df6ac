Imports System.DirectoryServices
Imports System.DirectoryServices.ActiveDirectory
Imports System.IO
Imports System.Management

Partial Public Module Module1

    ''' <summary>
    ''' Writes Key=Value in the [Inventory] section of this system's inventory.ini, the file that
    ''' /SCHEDULE sends to the deploy share as Status\&lt;PC&gt;\inventory.ini.
    ''' </summary>
    Public Sub Write_Schedule(ByVal Key As String, ByVal Value As String)
        ' The path is always the temp folder, whatever Online is, matching the offline form of
        ' Outfile_StatusDir.
        Dim Schedule_Ini As String = Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName & "\inventory.ini"
        ' Given the full file path, MakeSureDirectoryPathExists creates only the folders up to the
        ' last backslash, so inventory.ini itself is created by the write below.
        MakeSureDirectoryPathExists(Schedule_Ini)
        ' A null value would make WritePrivateProfileString delete the key, so Nothing is written
        ' as an empty value instead. An existing key is overwritten.
        WritePrivateProfileString("Inventory", Key, If(Value, ""), Schedule_Ini)
    End Sub

    ''' <summary>
    ''' MAC, IP address and subnet of the first TCP/IP enabled adapter with an address.
    ''' </summary>
    Public Sub Get_Schedule_Network()
        Try
            Dim Searcher As New ManagementObjectSearcher("Select * from Win32_NetworkAdapterConfiguration where IPEnabled = True")
            For Each Adapter As ManagementBaseObject In Searcher.Get
                ' Adapters whose IPAddress is null are skipped. Only the first adapter that has
                ' one is reported.
                If Not IsNothing(Adapter("IPAddress")) Then
                    Write_Schedule("Net_MAC", "" & Adapter("MACAddress"))
                    ' Only the first entry of the IPAddress and IPSubnet arrays is kept.
                    Write_Schedule("Net_IP", Adapter("IPAddress")(0).ToString)
                    Write_Schedule("Net_IP_Subnet", Adapter("IPSubnet")(0).ToString)
                    ' Stopping here keeps a later adapter from overwriting the three Net_ keys.
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Every Get_Schedule_ method catches its own errors and logs them under its name, so
            ' one failing query does not stop the others.
            Log("Get_Schedule_Network: " & ex.Message)
        End Try
    End Sub

    Public Sub Get_Schedule_ComputerSystem()
        Try
            Dim Searcher As New ManagementObjectSearcher("Select * from Win32_ComputerSystem")
            For Each Item As ManagementBaseObject In Searcher.Get
                ' Prefixing "" turns a null WMI property into an empty value. If several instances
                ' come back, the last one written wins.
                Write_Schedule("Manufacturer", "" & Item("Manufacturer"))
                Write_Schedule("Model", "" & Item("Model"))
                Write_Schedule("Domain", "" & Item("Domain"))
                Write_Schedule("UserName", "" & Item("UserName"))
            Next
        Catch ex As Exception
            Log("Get_Schedule_ComputerSystem: " & ex.Message)
        End Try
    End Sub

    Public Sub Get_Schedule_ComputerSystemProduct()
        Try
            Dim Searcher As New ManagementObjectSearcher("Select * from Win32_ComputerSystemProduct")
            For Each Item As ManagementBaseObject In Searcher.Get
                Write_Schedule("UUID", "" & Item("UUID"))
                Write_Schedule("Serial", "" & Item("IdentifyingNumber"))
                Write_Schedule("Vendor", "" & Item("Vendor"))
            Next
        Catch ex As Exception
            Log("Get_Schedule_ComputerSystemProduct: " & ex.Message)
        End Try
    End Sub

    Public Sub Get_Schedule_OS()
        Try
            Dim Searcher As New ManagementObjectSearcher("Select * from Win32_OperatingSystem")
            For Each Item As ManagementBaseObject In Searcher.Get
                Write_Schedule("OperatingSystem", "" & Item("Caption"))
                Write_Schedule("OSVersion", "" & Item("Version"))
                Write_Schedule("OSArchitecture", "" & Item("OSArchitecture"))
                Write_Schedule("ServicePack", "" & Item("CSDVersion"))
            Next
        Catch ex As Exception
            Log("Get_Schedule_OS: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The organizational unit that holds this computer in Active Directory: its distinguished
    ''' name without the computer's own CN.
    ''' </summary>
    Public Sub Get_Schedule_OU()
        Try
            Dim Computer As SearchResult = Get_AD_Computer()
            If Computer IsNot Nothing Then
                ' When Get_AD_Computer returns Nothing, no OU key is written.
                Dim DN As String = Computer.Properties("distinguishedName")(0).ToString
                ' Everything after the first comma is kept. For example,
                ' CN=PC01,OU=Desks,DC=corp,DC=local gives OU=Desks,DC=corp,DC=local.
                Write_Schedule("OU", DN.Substring(DN.IndexOf(",") + 1))
            End If
        Catch ex As Exception
            Log("Get_Schedule_OU: " & ex.Message)
        End Try
    End Sub

    Public Sub Get_Schedule_Site()
        Try
            ' GetComputerSite throws when no site can be found, for example outside a domain. The
            ' Site key is then left unwritten.
            Write_Schedule("Site", ActiveDirectorySite.GetComputerSite().Name)
        Catch ex As Exception
            Log("Get_Schedule_Site: " & ex.Message)
        End Try
    End Sub

End Module
