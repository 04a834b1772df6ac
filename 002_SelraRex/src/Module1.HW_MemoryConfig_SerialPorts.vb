' Gathers memory-module and serial-port inventory from WMI and writes each set as an HTML report
' under the hardware output folder. The memory and serial-port routines also store their results
' in System_Rec and queue SQL in Sql_Str, while the serial-port configuration routine only writes
' HTML. Each routine resets the shared Str buffer and writes a header with DisplayOutputHeader. It
' then appends one GetTableHeader/GetRow/GetTableFooter table per WMI instance and passes the
' buffer to DisplayOutput. The free-bank figure depends on System_Rec.MemoryBanks having been set
' before the memory routine runs.
Imports System.Management
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Module Module1

	'System_Rec contains inventory info about the system


	Function ShowPhysicalMemoryConfigurations()
		' With On Error Resume Next, any statement that raises an error is skipped and execution
		' goes on with the next one. Calling ToString on a null WMI property is one such case. A
		' missing value therefore loses only its own row or field, not the whole report.
		On Error Resume Next
		Dim Outfile As String
		Outfile = Outfile_HWDir() & "\PhysicalMemoryConfigurations.Html"

		' Lookup table indexed by the numeric WMI FormFactor code. Only slots 0 to 23 are filled,
		' so a code above 23 finds Nothing; the assignment that uses it fails, is skipped, and the
		' field keeps its empty value.
		Dim FormFactor(30) As String
		FormFactor(0) = "Unknown"
		FormFactor(1) = "Other"
		FormFactor(2) = "SIP"
		FormFactor(3) = "DIP"
		FormFactor(4) = "ZIP"
		FormFactor(5) = "SOJ"
		FormFactor(6) = "Proprietary"
		FormFactor(7) = "SIMM"
		FormFactor(8) = "DIMM"
		FormFactor(9) = "TSOP"
		FormFactor(10) = "PGA"
		FormFactor(11) = "RIMM"
		FormFactor(12) = "SODIMM"
		FormFactor(13) = "SRIMM"
		FormFactor(14) = "SMD"
		FormFactor(15) = "SSMP"
		FormFactor(16) = "QFP"
		FormFactor(17) = "TQFP"
		FormFactor(18) = "SOIC"
		FormFactor(19) = "LCC"
		FormFactor(20) = "PLCC"
		FormFactor(21) = "BGA"
		FormFactor(22) = "FPBGA"
		FormFactor(23) = "LGA"

		' Same scheme for the MemoryType code: code 20 gives "DDR", code 21 gives "DDR-2", and
		' codes 22 to 30 find an empty slot and leave the field blank.
		Dim Memory_Type(30) As String
		Memory_Type(0) = "Unknown"
		Memory_Type(1) = "Other"
		Memory_Type(2) = "DRAM"
		Memory_Type(3) = "Synchronous DRAM"
		Memory_Type(4) = "Cache DRAM"
		Memory_Type(5) = "EDO"
		Memory_Type(6) = "EDRAM"
		Memory_Type(7) = "VRAM"
		Memory_Type(8) = "SRAM"
		Memory_Type(9) = "RAM"
		Memory_Type(10) = "ROM"
		Memory_Type(11) = "Flash"
		Memory_Type(12) = "EEPROM"
		Memory_Type(13) = "FEPROM"
		Memory_Type(14) = "EPROM"
		Memory_Type(15) = "CDRAM"
		Memory_Type(16) = "3DRAM"
		Memory_Type(17) = "SDRAM"
		Memory_Type(18) = "SGRAM"
		Memory_Type(19) = "RDRAM"
		Memory_Type(20) = "DDR"
		Memory_Type(21) = "DDR-2"


		' The header is written before the buffer is filled, and DisplayOutput later receives the
		' gathered tables for the same Outfile.
		DisplayOutputHeader(Outfile, "Physical Memory Configurations")

		Str = ""
		Dim HasData As Boolean
		Dim MemDevice_Rec As MemDevice_Type

		HasData = False
		Dim objSearcher As ManagementObjectSearcher = _
			New ManagementObjectSearcher("Select * from Win32_PhysicalMemory")

		' Queued ahead of the per-module statements so this system's old rows come first in the
		' list. Single quotes in the ID are doubled, so an ID of ab'c appears as 'ab''c' in the
		' statement.
		Sql_Str.Add("DELETE FROM [HW_MemDevices] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString.Replace("'", "''") & "'")

		' Resets the module list to one default element whose Description is Nothing, which the
		' append test at the end of the loop treats as an empty list.
		ReDim System_Rec.MemDevice_Rec_Array(0)

		' Counted per WMI instance, so every memory module reported adds one used bank.
		System_Rec.MemoryBanks_Used = 0

		For Each queryObj As ManagementBaseObject In objSearcher.Get()
			HasData = True
			System_Rec.MemoryBanks_Used = System_Rec.MemoryBanks_Used + 1
			' The same record variable is reused for each module, and a failed read below is
			' skipped, so every field is cleared first. Otherwise a module with a null property
			' would keep the previous module's value. The reset also ensures Description is not
			' Nothing once the record is stored, which the slot-zero test relies on.
			MemDevice_Rec.Description = ""
			MemDevice_Rec.Manufacturer = ""
			MemDevice_Rec.PartNumber = ""
			MemDevice_Rec.FormFactor = ""
			MemDevice_Rec.BankLabel = ""
			MemDevice_Rec.MemoryType = ""
			MemDevice_Rec.DataWidth = ""
			MemDevice_Rec.DeviceLocator = ""
			MemDevice_Rec.Size = ""
			MemDevice_Rec.Speed = ""
			MemDevice_Rec.Manufacturer = queryObj("Manufacturer").ToString
			MemDevice_Rec.PartNumber = queryObj("PartNumber").ToString
			MemDevice_Rec.FormFactor = FormFactor(queryObj("FormFactor")).ToString
			MemDevice_Rec.BankLabel = queryObj("BankLabel").ToString
			MemDevice_Rec.MemoryType = Memory_Type(queryObj("MemoryType")).ToString
			MemDevice_Rec.DataWidth = queryObj("DataWidth").ToString
			MemDevice_Rec.DeviceLocator = queryObj("DeviceLocator").ToString
			' Capacity is in bytes, and integer division by 1048576 gives whole megabytes:
			' 8589934592 \ 1048576 = 8192, with any remainder dropped.
			MemDevice_Rec.Size = (queryObj("Capacity") \ 1048576).ToString
			MemDevice_Rec.Speed = queryObj("Speed").ToString

			Str = Str & (GetTableHeader())

			' Description falls back from Tag to Description to Name, taking the first one that is
			' not empty. A null Tag fails and leaves the cleared empty string, so the fallbacks
			' still apply.
			MemDevice_Rec.Description = queryObj("Tag").ToString
			If MemDevice_Rec.Description = "" Then MemDevice_Rec.Description = queryObj("Description").ToString
			If MemDevice_Rec.Description = "" Then MemDevice_Rec.Description = queryObj("Name").ToString

			' Name is always written, and Description gets its own row only when it differs from
			' Name, so identical values are not shown twice.
			If queryObj("Name").ToString = queryObj("Description").ToString Then
				Str = Str & (GetRow("Name", queryObj("Name").ToString))
			Else
				Str = Str & (GetRow("Name", queryObj("Name").ToString))
				Str = Str & (GetRow("Description", queryObj("Description").ToString))
			End If

			Str = Str & (GetRow("Manufacturer", MemDevice_Rec.Manufacturer))
			Str = Str & (GetRow("Model", queryObj("Model").ToString))
			Str = Str & (GetRow("Part Number", MemDevice_Rec.PartNumber))
			Str = Str & (GetRow("Tag", queryObj("Tag").ToString))
			Str = Str & (GetRow("Bank Label", MemDevice_Rec.BankLabel))
			Str = Str & (GetRow("Capacity (Mbytes)", MemDevice_Rec.Size))
			Str = Str & (GetRow("Speed", MemDevice_Rec.Speed))
			Str = Str & (GetRow("Form Factor", MemDevice_Rec.FormFactor))
			Str = Str & (GetRow("Memory Type", MemDevice_Rec.MemoryType))
			Str = Str & (GetRow("Data Width", MemDevice_Rec.DataWidth))
			Str = Str & (GetRow("Device Locator", MemDevice_Rec.DeviceLocator))
			Str = Str & (GetRow("Hot Swappable", queryObj("HotSwappable").ToString))
			Str = Str & (GetTableFooter())

			' DB_SQL_MemoryDevice turns the record into statements, which are appended in order
			' after the DELETE queued above.
			For Each SqlItem As String In DB_SQL_MemoryDevice(MemDevice_Rec)
				Sql_Str.Add(SqlItem)
			Next

			' Slot 0 has a Nothing Description only before the first module is stored; after that,
			' each module grows the array by one. For example, the first module goes into slot 0
			' of a length-1 array, and the second grows it to length 2 and goes into slot 1.
			If Not IsNothing(System_Rec.MemDevice_Rec_Array(0).Description) Then
				ReDim Preserve System_Rec.MemDevice_Rec_Array(System_Rec.MemDevice_Rec_Array.Length)
			End If

			' Always writes to the last slot: slot 0 for the first module, and the newly added
			' slot afterwards.
			System_Rec.MemDevice_Rec_Array(System_Rec.MemDevice_Rec_Array.Length - 1) = MemDevice_Rec


		Next

		' Example: with MemoryBanks of 4 and two modules found, MemoryBanks_Free is 2.
		System_Rec.MemoryBanks_Free = System_Rec.MemoryBanks - System_Rec.MemoryBanks_Used

		' When WMI returned no instances, the buffer is replaced by a single notice line, so the
		' report never has an empty body.
		If HasData = False Then Str = "          * * * No Data Available * * *" & vbCrLf

		DisplayOutput(Outfile, Str, True)

	End Function

	''' <summary>
	''' Produces only the HTML report of Win32_SerialPortConfiguration instances and neither touches
	''' System_Rec nor queues SQL.
	''' </summary>
	Function ShowSerialPortConfigurations()
		On Error Resume Next
		Dim Outfile As String
		Outfile = Outfile_HWDir() & "\SerialPortConfigurations.Html"

		DisplayOutputHeader(Outfile, "Serial Port Configuration")

		Str = ""
		Dim HasData As Boolean

		HasData = False
		Dim objSearcher As ManagementObjectSearcher = _
			New ManagementObjectSearcher("Select * from Win32_SerialPortConfiguration")

		' Each configuration instance becomes one table, and every property is written as its
		' ToString text with no lookup table.
		For Each queryObj As ManagementBaseObject In objSearcher.Get()
			HasData = True

			Str = Str & (GetTableHeader())

			If queryObj("Name").ToString = queryObj("Description").ToString Then
				Str = Str & (GetRow("Name", queryObj("Name").ToString))
			Else
				Str = Str & (GetRow("Name", queryObj("Name").ToString))
				Str = Str & (GetRow("Description", queryObj("Description").ToString))
			End If

			Str = Str & (GetRow("Abort Read Write On Error", queryObj("AbortReadWriteOnError").ToString))
			Str = Str & (GetRow("Baud Rate", queryObj("BaudRate").ToString))
			Str = Str & (GetRow("Binary Mode Enabled", queryObj("BinaryModeEnabled").ToString))
			Str = Str & (GetRow("Bits Per Byte", queryObj("BitsPerByte").ToString))
			Str = Str & (GetRow("Continue XMit On XOff", queryObj("ContinueXMitOnXOff").ToString))
			Str = Str & (GetRow("CTS Outflow Control", queryObj("CTSOutflowControl").ToString))
			Str = Str & (GetRow("Discard NULL Bytes", queryObj("DiscardNULLBytes").ToString))
			Str = Str & (GetRow("DSR Outflow Control", queryObj("DSROutflowControl").ToString))
			Str = Str & (GetRow("DSR Sensitivity", queryObj("DSRSensitivity").ToString))
			Str = Str & (GetRow("DTR Flow Control Type", queryObj("DTRFlowControlType").ToString))
			Str = Str & (GetRow("EOF Character", queryObj("EOFCharacter").ToString))
			Str = Str & (GetRow("Error Replace Character", queryObj("ErrorReplaceCharacter").ToString))
			Str = Str & (GetRow("Error Replacement Enabled", queryObj("ErrorReplacementEnabled").ToString))
			Str = Str & (GetRow("Event Character", queryObj("EventCharacter").ToString))
			Str = Str & (GetRow("Is Busy", queryObj("IsBusy").ToString))
			Str = Str & (GetRow("Parity", queryObj("Parity").ToString))
			Str = Str & (GetRow("Parity Check Enabled", queryObj("ParityCheckEnabled").ToString))
			Str = Str & (GetRow("RTS Flow Control Type", queryObj("RTSFlowControlType").ToString))
			Str = Str & (GetRow("Setting ID", queryObj("SettingID").ToString))
			Str = Str & (GetRow("Stop Bits", queryObj("StopBits").ToString))
			Str = Str & (GetRow("XOff Character", queryObj("XOffCharacter").ToString))
			Str = Str & (GetRow("XOff XMit Threshold", queryObj("XOffXMitThreshold").ToString))
			Str = Str & (GetRow("XOn Character", queryObj("XOnCharacter").ToString))
			Str = Str & (GetRow("XOn XMit Threshold", queryObj("XOnXMitThreshold").ToString))
			Str = Str & (GetRow("XOn XOff InFlow Control", queryObj("XOnXOffInFlowControl").ToString))
			Str = Str & (GetRow("XOn XOff OutFlow Control", queryObj("XOnXOffOutFlowControl").ToString))
			Str = Str & (GetTableFooter())

		Next

		If HasData = False Then Str = "          * * * No Data Available * * *" & vbCrLf

		DisplayOutput(Outfile, Str, True)

	End Function

	Function ShowSerialPortInfo()
		' This reset runs before On Error Resume Next is enabled, so the one-element array is in
		' place before any WMI call. Its default element has a Nothing Description, which marks
		' the list as empty for the append test below.
		System_Rec.SerialPorts_Rec_Array = New SerialPorts_Type(0) {}
		On Error Resume Next

		Dim Outfile As String
		Outfile = Outfile_HWDir() & "\SerialPort.Html"

		' Maps ConfigManagerErrorCode to a message. Slots 0 to 31 are filled, so code 0 reads
		' "Device is working properly." and code 22 reads "Device is disabled."
		Dim ConfigErrorCode(40) As String

		ConfigErrorCode(0) = "Device is working properly."
		ConfigErrorCode(1) = "Device is not configured correctly."
		ConfigErrorCode(2) = "Windows cannot load the driver for this device."
		ConfigErrorCode(3) = "Driver for this device might be corrupted, or the system may be low on memory or other" _
		   + " resources."
		ConfigErrorCode(4) = "Device is not working properly. One of its drivers or the registry might be corrupted."
		ConfigErrorCode(5) = "Driver for the device requires a resource that Windows cannot manage."
		ConfigErrorCode(6) = "Boot configuration for the device conflicts with other devices."
		ConfigErrorCode(7) = "Cannot filter."
		ConfigErrorCode(8) = "Driver loader for the device is missing."
		ConfigErrorCode(9) = "Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device."
		ConfigErrorCode(10) = "Device cannot start."
		ConfigErrorCode(11) = "Device failed."
		ConfigErrorCode(12) = "Device cannot find enough free resources to use."
		ConfigErrorCode(13) = "Windows cannot verify the device's resources."
		ConfigErrorCode(14) = "Device cannot work properly until the computer is restarted."
		ConfigErrorCode(15) = "Device is not working properly due to a possible re-enumeration problem."
		ConfigErrorCode(16) = "Windows cannot identify all of the resources that the device uses."
		ConfigErrorCode(17) = "Device is requesting an unknown resource type."
		ConfigErrorCode(18) = "Device drivers must be reinstalled."
		ConfigErrorCode(19) = "Failure using the VxD loader."
		ConfigErrorCode(20) = "Registry might be corrupted."
		ConfigErrorCode(21) = "System failure. If changing the device driver is ineffective, see the hardware" _
		   + " documentation. Windows is removing the device."
		ConfigErrorCode(22) = "Device is disabled."
		ConfigErrorCode(23) = "System failure. If changing the device driver is ineffective, see the hardware" _
		   + " documentation."
		ConfigErrorCode(24) = "Device is not present, not working properly, or does not have all of its drivers" _
		   + " installed."
		ConfigErrorCode(25) = "Windows is still setting up the device."
		ConfigErrorCode(26) = "Windows is still setting up the device."
		ConfigErrorCode(27) = "Device does not have valid log configuration."
		ConfigErrorCode(28) = "Device drivers are not installed."
		ConfigErrorCode(29) = "Device is disabled. The device firmware did not provide the required resources."
		ConfigErrorCode(30) = "Device is using an IRQ resource that another device is using."
		ConfigErrorCode(31) = "Device is not working properly. Windows cannot load the required device drivers."

		DisplayOutputHeader(Outfile, "Serial Ports")

		Str = ""
		Dim HasData As Boolean
		Dim SerialPort_Rec As SerialPorts_Type

		HasData = False
		' As in the memory routine, this DELETE is queued before any per-port statement, with
		' single quotes in the ID doubled.
		Sql_Str.Add("DELETE FROM [HW_SerialPorts] WHERE Systems_ID = '" & System_Rec.Systems_ID.ToString.Replace("'", "''") & "'")
		Dim objSearcher As ManagementObjectSearcher = _
			New ManagementObjectSearcher("Select * from Win32_SerialPort")

		For Each queryObj As ManagementBaseObject In objSearcher.Get()
			HasData = True
			' Fields are cleared for each port because the record is reused and any failed read
			' below is skipped. A failed read then leaves the cleared value rather than the
			' previous port's value.
			SerialPort_Rec.Manufacturer = ""
			SerialPort_Rec.Description = ""
			SerialPort_Rec.DeviceID = ""
			SerialPort_Rec.ProviderType = ""


			SerialPort_Rec.Description = queryObj("Description").ToString
			' Unlike the memory routine, a Description made only of spaces also counts as blank
			' here and is replaced by Name.
			If SerialPort_Rec.Description.Trim = "" Then SerialPort_Rec.Description = queryObj("Name").ToString
			SerialPort_Rec.Manufacturer = queryObj("Manufacturer").ToString
			SerialPort_Rec.DeviceID = queryObj("DeviceID").ToString
			SerialPort_Rec.ProviderType = queryObj("ProviderType").ToString

			' Here the statements are queued before the HTML table is built, whereas the memory
			' routine builds the table first.
			For Each SqlItem As String In DB_SQL_SerialPorts(SerialPort_Rec)
				Sql_Str.Add(SqlItem)
			Next

			Str = Str & (GetTableHeader())

			If queryObj("Name").ToString = queryObj("Description").ToString Then
				Str = Str & (GetRow("Name", queryObj("Name").ToString))
			Else
				Str = Str & (GetRow("Name", queryObj("Name").ToString))
				Str = Str & (GetRow("Description", queryObj("Description").ToString))
			End If

			Str = Str & (GetRow("Device ID", queryObj("DeviceID").ToString))
			Str = Str & (GetRow("Binary", queryObj("Binary").ToString))

			' Each CapabilityDescriptions entry gets its own "Capabilities" row, so a port with
			' three capabilities shows three rows under the same label.
			For Each Item As Object In queryObj("CapabilityDescriptions")
				Str = Str & (GetRow("Capabilities", Item))
			Next

			' The numeric code indexes ConfigErrorCode directly, so the row shows message text
			' rather than the number.
			Str = Str & (GetRow("Configuration Manager Error Code", _
							   ConfigErrorCode(queryObj("ConfigManagerErrorCode"))))
			Str = Str & (GetRow("Maximum Baud Rate", queryObj("MaxBaudRate").ToString))
			Str = Str & (GetRow("Maximum Input Buffer Size (Bytes)", queryObj("MaximumInputBufferSize").ToString))
			Str = Str & (GetRow("Maximum Output Buffer Size (Bytes)", queryObj("MaximumOutputBufferSize").ToString))
			Str = Str & (GetRow("OS Auto Discovered", queryObj("OSAutoDiscovered").ToString))
			Str = Str & (GetRow("PNP Device ID", queryObj("PNPDeviceID").ToString))
			Str = Str & (GetRow("Provider Type", queryObj("ProviderType").ToString))
			Str = Str & (GetRow("Settable Baud Rate", queryObj("SettableBaudRate").ToString))
			Str = Str & (GetRow("Settable Data Bits", queryObj("SettableDataBits").ToString))
			Str = Str & (GetRow("Settable Flow Control", queryObj("SettableFlowControl").ToString))
			Str = Str & (GetRow("Settable Parity", queryObj("SettableParity").ToString))
			Str = Str & (GetRow("Settable Parity Check", queryObj("SettableParityCheck").ToString))
			Str = Str & (GetRow("Settable RLSD", queryObj("SettableRLSD").ToString))
			Str = Str & (GetRow("Settable Stop Bits", queryObj("SettableStopBits").ToString))
			Str = Str & (GetRow("Supports 16-Bit Mode", queryObj("Supports16BitMode").ToString))
			Str = Str & (GetRow("Supports DTRDSR", queryObj("SupportsDTRDSR").ToString))
			Str = Str & (GetRow("Supports Elapsed Timeouts", queryObj("SupportsElapsedTimeouts").ToString))
			Str = Str & (GetRow("Supports Int Timeouts", queryObj("SupportsIntTimeouts").ToString))
			Str = Str & (GetRow("Supports Parity Check", queryObj("SupportsParityCheck").ToString))
			Str = Str & (GetRow("Supports RLSD", queryObj("SupportsRLSD").ToString))
			Str = Str & (GetRow("Supports RTSCTS", queryObj("SupportsRTSCTS").ToString))
			Str = Str & (GetRow("Supports Special Characters", queryObj("SupportsSpecialCharacters").ToString))
			Str = Str & (GetRow("Supports XOn XOff", queryObj("SupportsXOnXOff").ToString))
			Str = Str & (GetRow("Supports XOn XOff Setting", queryObj("SupportsXOnXOffSet").ToString))
			Str = Str & (GetTableFooter())

			' Same append scheme as for memory modules: the first port fills slot 0, and each
			' later port grows the array by one slot and is stored at the end.
			If Not IsNothing(System_Rec.SerialPorts_Rec_Array(0).Description) Then
				ReDim Preserve System_Rec.SerialPorts_Rec_Array(System_Rec.SerialPorts_Rec_Array.Length)
			End If

			System_Rec.SerialPorts_Rec_Array(System_Rec.SerialPorts_Rec_Array.Length - 1) = SerialPort_Rec

		Next
		' A machine with no Win32_SerialPort instances gets the notice line instead of tables, and
		' System_Rec keeps its single empty element.
		If HasData = False Then Str = "          * * * No Data Available * * *" & vbCrLf

		DisplayOutput(Outfile, Str, True)

	End Function

End Module
