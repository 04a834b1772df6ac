' Reads every Win32_NetworkAdapterConfiguration instance through WMI and turns each adapter into
' two outputs: an HTML table of its settings and a NetworkAdapters_Type record. Each record is
' appended to System_Rec.NetworkAdapters_Rec_Array. The tables are sorted into an IP-enabled group
' and an "other" group, and both groups are written to NetworkAdapterConfiguration.Html. SQL goes
' into the shared Sql_Str collection: a DELETE for the current Systems_ID is queued first, then
' the statements from DB_SQL_NetworkAdapters for IP-enabled adapters only, so running the
' collection in order replaces that system's earlier rows.
Imports System.Management

Partial Module Module1

	Public Function ShowNetworkAdapterConfiguration()
		' Shrinks the array to a single slot so each run starts empty; the first adapter is
		' written into slot 0 and later ones grow the array (see the check near the end of the
		' loop).
		ReDim System_Rec.NetworkAdapters_Rec_Array(0)

		' A WMI property that is Nothing makes .ToString throw, and execution then continues at
		' the next statement. The affected field keeps its blank default, and an HTML row whose
		' value fails to convert is left out.
		On Error Resume Next

		Dim Outfile As String = Outfile_HWDir() & "\NetworkAdapterConfiguration.Html"

		Dim TableRows As String = ""
		Dim TableTCP As String = ""
		Dim TableNonTCP As String = ""

		Dim i As Integer

		' Indexed directly by the IGMPLevel value, so levels 0, 1 and 2 map to the three labels
		' filled in below.
		Dim Multicast(3) As String
		Multicast(0) = "No Multicast"
		Multicast(1) = "IP Multicast"
		Multicast(2) = "IP and IGMP Multicast (default)"
		' Indexed by TcpipNetbiosOptions, so values 0, 1 and 2 map to these names in order.
		Dim NetbiosOptions(3) As String
		NetbiosOptions(0) = "EnableNetbiosViaDhcp"
		NetbiosOptions(1) = "EnableNetbios"
		NetbiosOptions(2) = "DisableNetbios"

		'pre delete data before inserting
		Sql_Str.Add("DELETE FROM [HW_NetworkAdapters] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString.Replace("'", "''") & "'")

		' The query returns both IP-enabled and non-IP adapters; the split between them happens
		' after each table is built.
		Dim query As New ManagementObjectSearcher("Select * from Win32_NetworkAdapterConfiguration ")
		Dim queryResults As ManagementObjectCollection = query.Get
		For Each WmiObject As ManagementBaseObject In queryResults
			' The record is declared without an initializer inside the loop. Setting every field
			' to "" first means a property read that fails leaves the field empty instead of
			' holding some earlier value.
			Dim NetworkAdapters_Rec As NetworkAdapters_Type
			NetworkAdapters_Rec.Description = ""
			NetworkAdapters_Rec.Manufacturer = ""
			NetworkAdapters_Rec.IP_Enabled = ""
			NetworkAdapters_Rec.MAC = ""
			NetworkAdapters_Rec.IPv4_Address = ""
			NetworkAdapters_Rec.IPv6_Address = ""
			NetworkAdapters_Rec.IPv4_Subnet = ""
			NetworkAdapters_Rec.IPv6_Subnet = ""
			NetworkAdapters_Rec.IP_Default_Gateway = ""
			NetworkAdapters_Rec.IP_Gateway_Cost_Metric = ""
			NetworkAdapters_Rec.DHCP_Enabled = ""
			NetworkAdapters_Rec.DHCP_Server = ""
			NetworkAdapters_Rec.DHCP_LeaseObtained = ""
			NetworkAdapters_Rec.DHCP_LeaseExpired = ""
			NetworkAdapters_Rec.Netbios_Options = ""
			NetworkAdapters_Rec.DNS_Domain = ""
			NetworkAdapters_Rec.DNS_Hostname = ""
			NetworkAdapters_Rec.DNS_Primary = ""
			NetworkAdapters_Rec.DNS_Secondary = ""
			NetworkAdapters_Rec.DNS_Tertiary = ""
			NetworkAdapters_Rec.DNS_DomainSuffixSearchOrder = ""
			NetworkAdapters_Rec.DNS_Enabled_For_WINS = ""
			NetworkAdapters_Rec.DNS_Enabled_Domain_Registration = ""
			NetworkAdapters_Rec.DNS_Enabled_Full_Registration = ""
			NetworkAdapters_Rec.WINS_Enable_LMHosts = ""
			NetworkAdapters_Rec.WINS_Primary = ""
			NetworkAdapters_Rec.WINS_Secondary = ""
			NetworkAdapters_Rec.Database_Path = ""
			NetworkAdapters_Rec.IP_Filter_Security_Enabled = ""
			NetworkAdapters_Rec.Tcp_Window_Size = ""

			' Falls back to Name when Description is blank, so the stored record always has some
			' label when either property is present.
			NetworkAdapters_Rec.Description = WmiObject("Description").ToString
			If NetworkAdapters_Rec.Description.Trim = "" Then
				NetworkAdapters_Rec.Description = WmiObject("Name").ToString
			End If
			NetworkAdapters_Rec.Manufacturer = WmiObject("Manufacturer").ToString
			' The table is restarted for every adapter and is only added to a group once its
			' footer has been appended.
			TableRows = GetTableHeader()

			' When Name and Description are equal, only one row is emitted so the same text does
			' not appear twice.
			If WmiObject("Name").ToString = WmiObject("Description").ToString Then
				TableRows = TableRows & GetRow("Description", WmiObject("Description").ToString)
			Else
				TableRows = TableRows & GetRow("Name", WmiObject("Name").ToString)
				TableRows = TableRows & GetRow("Description", WmiObject("Description").ToString)
			End If

			TableRows = TableRows & GetRow("ServiceName", WmiObject("ServiceName").ToString)

			NetworkAdapters_Rec.MAC = WmiObject("MacAddress").ToString
			TableRows = TableRows & GetRow("MAC Address", WmiObject("MacAddress").ToString)

			i = 1
			Dim Y As Integer = 1
			For Each element As Object In WmiObject("IPAddress")
				If Not element.ToString.Contains(":") Then
					If i = 1 Then
						NetworkAdapters_Rec.IPv4_Address = element.ToString
					Else
						NetworkAdapters_Rec.IPv4_Address = NetworkAdapters_Rec.IPv4_Address & ";" & element.ToString
					End If
					i += 1
				Else
					If Y = 1 Then
						NetworkAdapters_Rec.IPv6_Address = element.ToString
					Else
						NetworkAdapters_Rec.IPv6_Address = NetworkAdapters_Rec.IPv6_Address & ";" & element.ToString
					End If
					Y += 1
				End If

				TableRows = TableRows & GetRow("IP Address", element.ToString)
			Next

			i = 1
			Y = 1
			For Each element As Object In WmiObject("IPSubnet")
				If element.ToString.Contains(".") Then
					If i = 1 Then
						NetworkAdapters_Rec.IPv4_Subnet = element.ToString
					Else
						NetworkAdapters_Rec.IPv4_Subnet = NetworkAdapters_Rec.IPv4_Subnet & ";" & element.ToString
					End If
					i += 1
				Else
					If Y = 1 Then
						NetworkAdapters_Rec.IPv6_Subnet = element.ToString
					Else
						NetworkAdapters_Rec.IPv6_Subnet = NetworkAdapters_Rec.IPv6_Subnet & ";" & element.ToString
					End If
					Y += 1
				End If
				TableRows = TableRows & GetRow("IP Subnet", element.ToString)
			Next

			i = 1
			' Every gateway is kept, joined with ";", and each one also gets its own HTML row.
			For Each element As Object In WmiObject("DefaultIPGateway")
				If i = 1 Then
					NetworkAdapters_Rec.IP_Default_Gateway = element.ToString
				Else
					NetworkAdapters_Rec.IP_Default_Gateway = NetworkAdapters_Rec.IP_Default_Gateway & ";" & element.ToString
				End If
				i += 1
				TableRows = TableRows & GetRow("Default IP Gateway", element.ToString)
			Next
			i = 1
			' Cost metrics are joined the same way, so their positions line up with the gateway
			' list above.
			For Each element As Object In WmiObject("GatewayCostMetric")
				If i = 1 Then
					NetworkAdapters_Rec.IP_Gateway_Cost_Metric = element.ToString
				Else
					NetworkAdapters_Rec.IP_Gateway_Cost_Metric = NetworkAdapters_Rec.IP_Gateway_Cost_Metric & ";" & element.ToString
				End If
				i += 1
				TableRows = TableRows & GetRow("Gateway Cost Metric", element.ToString)
			Next

			TableRows = TableRows & GetRow("Dead GW Detect Enabled", WmiObject("DeadGWDetectEnabled").ToString)
			' Convert.ToString turns Nothing into "", so a missing flag is stored as "0" rather
			' than raising. A Boolean True becomes "True", which matches once upper-cased.
			If Convert.ToString(WmiObject("DHCPEnabled")).ToUpper = "TRUE" Then
				NetworkAdapters_Rec.DHCP_Enabled = "1"
			Else
				NetworkAdapters_Rec.DHCP_Enabled = "0"
			End If


			NetworkAdapters_Rec.DHCP_Server = WmiObject("DHCPServer").ToString
			' Lease times are converted with WMIDateStringToDate before storing, and the same
			' conversion is repeated for the HTML rows.
			NetworkAdapters_Rec.DHCP_LeaseObtained = WMIDateStringToDate(WmiObject("DHCPLeaseObtained").ToString)
			NetworkAdapters_Rec.DHCP_LeaseExpired = WMIDateStringToDate(WmiObject("DHCPLeaseExpires").ToString)

			TableRows = TableRows & GetRow("DHCP Enabled", WmiObject("DHCPEnabled").ToString)
			TableRows = TableRows & GetRow("DHCP LeaseObtained", WMIDateStringToDate(WmiObject("DHCPLeaseObtained").ToString))
			TableRows = TableRows & GetRow("DHCP LeaseExpires", WMIDateStringToDate(WmiObject("DHCPLeaseExpires").ToString))
			TableRows = TableRows & GetRow("DHCP Server", WmiObject("DHCPServer").ToString)

			TableRows = TableRows & GetRow("Database Path", WmiObject("DatabasePath").ToString)


			NetworkAdapters_Rec.DNS_Domain = WmiObject("DNSDomain").ToString
			NetworkAdapters_Rec.DNS_Hostname = WmiObject("DNSHostName").ToString

			If Convert.ToString(WmiObject("DNSEnabledForWINSResolution")).ToUpper = "TRUE" Then
				NetworkAdapters_Rec.DNS_Enabled_For_WINS = "1"
			Else
				NetworkAdapters_Rec.DNS_Enabled_For_WINS = "0"
			End If

			If Convert.ToString(WmiObject("DomainDNSRegistrationEnabled")).ToUpper = "TRUE" Then
				NetworkAdapters_Rec.DNS_Enabled_Domain_Registration = "1"
			Else
				NetworkAdapters_Rec.DNS_Enabled_Domain_Registration = "0"
			End If

			If Convert.ToString(WmiObject("FullDNSRegistrationEnabled")).ToUpper = "TRUE" Then
				NetworkAdapters_Rec.DNS_Enabled_Full_Registration = "1"
			Else
				NetworkAdapters_Rec.DNS_Enabled_Full_Registration = "0"
			End If


			TableRows = TableRows & GetRow("DNS Domain", WmiObject("DNSDomain").ToString)
			TableRows = TableRows & GetRow("DNS HostName", WmiObject("DNSHostName").ToString)

			i = 1
			For Each element As Object In WmiObject("DNSServerSearchOrder")
				' Only the first three DNS servers are stored in the record; a fourth or later
				' server appears only in the HTML table.
				If i = 1 Then NetworkAdapters_Rec.DNS_Primary = element.ToString
				If i = 2 Then NetworkAdapters_Rec.DNS_Secondary = element.ToString
				If i = 3 Then NetworkAdapters_Rec.DNS_Tertiary = element.ToString
				i += 1
				TableRows = TableRows & GetRow("DNS Servers (In Search Order)", element.ToString)
			Next

			i = 1
			' The suffix list is joined with " ; " (spaces included), unlike the ";" separator
			' used for the address lists.
			For Each element As Object In WmiObject("DNSDomainSuffixSearchOrder")
				If i = 1 Then
					NetworkAdapters_Rec.DNS_DomainSuffixSearchOrder = element.ToString
				Else
					NetworkAdapters_Rec.DNS_DomainSuffixSearchOrder = NetworkAdapters_Rec.DNS_DomainSuffixSearchOrder & " ; " & element.ToString
				End If
				i += 1
				TableRows = TableRows & GetRow("DNS Domain Suffix Search Order", element.ToString)
			Next

			TableRows = TableRows & GetRow("DNS Enabled For WINS Resolution", WmiObject("DNSEnabledForWINSResolution").ToString)
			TableRows = TableRows & GetRow("Domain DNS Registration Enabled", WmiObject("DomainDNSRegistrationEnabled").ToString)
			TableRows = TableRows & GetRow("Full DNS Registration Enabled", WmiObject("FullDNSRegistrationEnabled").ToString)

			NetworkAdapters_Rec.WINS_Primary = WmiObject("WINSPrimaryServer").ToString
			NetworkAdapters_Rec.WINS_Secondary = WmiObject("WINSSecondaryServer").ToString

			If Convert.ToString(WmiObject("WINSEnableLMHostsLookup")).ToUpper = "TRUE" Then
				NetworkAdapters_Rec.WINS_Enable_LMHosts = "1"
			Else
				NetworkAdapters_Rec.WINS_Enable_LMHosts = "0"
			End If

			NetworkAdapters_Rec.Database_Path = WmiObject("DatabasePath").ToString

			TableRows = TableRows & GetRow("WINS Enable LMHosts Lookup", WmiObject("WINSEnableLMHostsLookup").ToString)
			TableRows = TableRows & GetRow("WINS Host Lookup File", WmiObject("WINSHostLookupFile").ToString)
			TableRows = TableRows & GetRow("WINS Primary Server", WmiObject("WINSPrimaryServer").ToString)
			TableRows = TableRows & GetRow("WINS Secondary Server", WmiObject("WINSSecondaryServer").ToString)
			TableRows = TableRows & GetRow("WINS Scope ID", WmiObject("WINSScopeID").ToString)

			' CInt turns the property text into an index into NetbiosOptions, so a value of 1 is
			' stored as "EnableNetbios".
			NetworkAdapters_Rec.Netbios_Options = NetbiosOptions(CInt(WmiObject("TcpipNetbiosOptions").ToString))
			TableRows = TableRows & GetRow("TcpIp Netbios Options", NetbiosOptions(CInt(WmiObject("TcpipNetbiosOptions").ToString)))

			If Convert.ToString(WmiObject("IPFilterSecurityEnabled")).ToUpper = "TRUE" Then
				NetworkAdapters_Rec.IP_Filter_Security_Enabled = "1"
			Else
				NetworkAdapters_Rec.IP_Filter_Security_Enabled = "0"
			End If

			TableRows = TableRows & GetRow("IP Connection Metric", WmiObject("IPConnectionMetric").ToString)
			TableRows = TableRows & GetRow("IP Filter Security Enabled", WmiObject("IPFilterSecurityEnabled").ToString)
			TableRows = TableRows & GetRow("IP Port Security Enabled", WmiObject("IPPortSecurityEnabled").ToString)

			For Each element As Object In WmiObject("IPSecPermitIPProtocols")
				TableRows = TableRows & GetRow("IPSec Permit IP Protocols", element.ToString)
			Next

			For Each element As Object In WmiObject("IPSecPermitTCPPorts")
				TableRows = TableRows & GetRow("IPSec Permit TCP Ports", element.ToString)
			Next

			For Each element As Object In WmiObject("IPSecPermitUDPPorts")
				TableRows = TableRows & GetRow("IPSec Permit UDP Ports", element.ToString)
			Next

			TableRows = TableRows & GetRow("IP Use Zero Broadcast", WmiObject("IPUseZeroBroadcast").ToString)
			TableRows = TableRows & GetRow("KeepAlive Interval", WmiObject("KeepAliveInterval").ToString)
			TableRows = TableRows & GetRow("KeepAlive Time", WmiObject("KeepAliveTime").ToString)
			TableRows = TableRows & GetRow("MTU", WmiObject("MTU").ToString)
			TableRows = TableRows & GetRow("Num Forward Packets", WmiObject("NumForwardPackets").ToString)
			TableRows = TableRows & GetRow("PMTUBH Detect Enabled", WmiObject("PMTUBHDetectEnabled").ToString)
			TableRows = TableRows & GetRow("PMTU Discovery Enabled", WmiObject("PMTUDiscoveryEnabled").ToString)

			NetworkAdapters_Rec.Tcp_Window_Size = WmiObject("TcpWindowSize").ToString

			TableRows = TableRows & GetRow("Tcp Max Connect Retransmissions", WmiObject("TcpMaxConnectRetransmissions").ToString)
			TableRows = TableRows & GetRow("Tcp Max Data Retransmissions", WmiObject("TcpMaxDataRetransmissions").ToString)
			TableRows = TableRows & GetRow("Tcp Num Connections", WmiObject("TcpNumConnections").ToString)
			TableRows = TableRows & GetRow("Tcp Use RFC1122 Urgent Pointer", WmiObject("TcpUseRFC1122UrgentPointer").ToString)
			TableRows = TableRows & GetRow("Tcp Window Size", WmiObject("TcpWindowSize").ToString)
			TableRows = TableRows & GetRow("Default TOS", WmiObject("DefaultTOS").ToString)
			TableRows = TableRows & GetRow("Default TTL", WmiObject("DefaultTTL").ToString)

			TableRows = TableRows & GetRow("Arp Always Source Route", WmiObject("ArpAlwaysSourceRoute").ToString)
			TableRows = TableRows & GetRow("Arp Use EtherSNAP", WmiObject("ArpUseEtherSNAP").ToString)
			TableRows = TableRows & GetRow("Forward Buffer Memory", WmiObject("ForwardBufferMemory").ToString)

			' IGMPLevel is used directly as the array index through late binding, with no explicit
			' CInt.
			TableRows = TableRows & GetRow("IGMP Level", Multicast(WmiObject("IGMPLevel")))

			'base on whether ip enabled for network card add table to a different if not end it
			TableRows = TableRows & GetTableFooter()

			' IPEnabled decides both the stored flag and which HTML group this adapter's finished
			' table joins.
			If WmiObject("IPEnabled").ToString.ToUpper = "TRUE" Then
				NetworkAdapters_Rec.IP_Enabled = "1"
				TableTCP = TableTCP & TableRows
			Else
				NetworkAdapters_Rec.IP_Enabled = "0"
				TableNonTCP = TableNonTCP & TableRows

			End If

			' Commencing Database Update
			If NetworkAdapters_Rec.IP_Enabled = "1" Then
				' Only IP-enabled adapters produce insert statements, while every adapter is still
				' kept in the in-memory array below.
				For Each sSql As String In DB_SQL_NetworkAdapters(NetworkAdapters_Rec)
					'Add this network adapter information to the Sql_Str collection.
					Sql_Str.Add(sSql)
				Next
			End If

			' Slot 0 holds an unset record only until the first adapter is stored, and every
			' stored record has a non-Nothing Description. After that, the array grows by one per
			' adapter. For example, with two adapters the first goes to index 0; for the second,
			' Length is 1, so ReDim Preserve gives length 2 and the record goes to index 1.
			If Not IsNothing(System_Rec.NetworkAdapters_Rec_Array(0).Description) Then
				ReDim Preserve System_Rec.NetworkAdapters_Rec_Array(System_Rec.NetworkAdapters_Rec_Array.Length)
			End If
			System_Rec.NetworkAdapters_Rec_Array(System_Rec.NetworkAdapters_Rec_Array.Length - 1) = NetworkAdapters_Rec
			' Each WMI object is released as soon as its values have been copied out; the
			' collection and searcher are released after the loop.
			WmiObject.Dispose()
		Next
		queryResults.Dispose()
		query.Dispose()

		' An empty group still produces visible text in the report instead of a blank section.
		If TableTCP = "" Then TableTCP = "          * * * No Data Available * * *" & vbCrLf
		If TableNonTCP = "" Then TableNonTCP = "          * * * No Data Available * * *" & vbCrLf

		' The second group gets its own heading because it is written straight after the
		' IP-enabled tables in the same file.
		TableNonTCP = "        <br /><br />" & vbCrLf & "<H2><center>Other Network Adapters</H2>" & vbCrLf & TableNonTCP

		' The header is written first, then the IP-enabled tables, then the other adapters, so the
		' report keeps that section order.
		DisplayOutputHeader(Outfile, "TCP/IP Enabled Network Adapters")
		DisplayOutput(Outfile, TableTCP, True)
		DisplayOutput(Outfile, TableNonTCP, True)

	End Function


End Module
