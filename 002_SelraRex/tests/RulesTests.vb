Imports System.Collections.Specialized
Imports System.Security.Cryptography
Imports System.Text
Imports SelraRex
Imports SelraRex.Module1

''' <summary>
''' The rules that the switches rest on, called in this process.
''' </summary>
Public Class RulesTests

    ''' <summary>
    ''' Each test instance calls In_Process, which makes a new root and sets ProgramFiles and
    ''' Computername only when they are unset, before Module1's fields first read them.
    ''' </summary>
    Private ReadOnly Root As String = Agent.In_Process()

    <Fact>
    Public Sub Pages_start_anew_append_and_are_created_when_missing()
        Dim Page As String = Root & "/Page.Html"
        ' The page does not exist yet, so this call creates it, holding "old".
        DisplayOutput(Page, "old", True)
        ' The header call starts the page over, which is why "old" is gone; it writes the title
        ' and the centred H2 heading.
        DisplayOutputHeader(Page, "Time Zone")
        ' With True the table is appended after the header; GetRow with Nothing gives an empty
        ' second cell.
        DisplayOutput(Page, GetTableHeader() & GetRow("<hr/>", Nothing) & GetTableFooter(), True)
        Dim Text As String = File.ReadAllText(Page)
        Assert.DoesNotContain("old", Text)
        Assert.Contains("<title>Time Zone</title>", Text)
        Assert.Contains("<H2><center>Time Zone</H2>", Text)
        Assert.Contains("<td width=""35%""><hr/></td><td></td></tr>", Text)
        Assert.True(Text.IndexOf("<table") < Text.IndexOf("</table>"))
        ' With False the whole file is replaced by the new text.
        DisplayOutput(Page, "; Software", False)
        Assert.Equal("; Software", File.ReadAllText(Page))
    End Sub

    <Fact>
    Public Sub WMI_dates_become_readable_and_short_text_empty()
        ' A WMI datetime is yyyymmddHHMMSS.ffffff followed by the UTC offset in minutes; the
        ' fraction and the offset are dropped, so +060 leaves 12:30:45 as written.
        Assert.Equal("2024-01-15 12:30:45", WMIDateStringToDate("20240115123045.000000+060"))
        Assert.Equal("", WMIDateStringToDate(""))
    End Sub

    <Fact>
    Public Sub Structures_serialize_to_xml()
        Dim Users() As User_Rec_Type = {New User_Rec_Type With {.UserName = "ann", .DomainName = "CORP", .Affinity_Code = "2"}}
        ' An array serializes under an ArrayOf<type> root element, with each field as a child
        ' element.
        Dim Text As String = XML.structToXML(Users)
        Assert.Contains("<ArrayOfUser_Rec_Type", Text)
        Assert.Contains("<UserName>ann</UserName>", Text)
    End Sub

    <Fact>
    Public Sub HW_statements_insert_the_manufacturer_then_one_value_per_column()
        ' The shared Systems_ID becomes the first value of every HW statement.
        System_Rec.Systems_ID = 7
        Dim Builders As New Dictionary(Of String, StringCollection) From {
            {"HW_BaseBoards", DB_SQL_BaseBoards(New BaseBoards_Type With {.Manufacturer = "O'Neil", .Description = "it's"})},
            {"HW_Keyboards", DB_SQL_KeyBoards(New KeyBoards_Type)}, {"HW_OnboardDevices", DB_SQL_OnboardDevices(New OnboardDevices_Type)},
            {"HW_ParallelPorts", DB_SQL_ParallelPorts(New ParallelPorts_Type)}, {"HW_Processors", DB_SQL_Processors(New Processor_Type)},
            {"HW_SerialPorts", DB_SQL_SerialPorts(New SerialPorts_Type)}, {"HW_SoundCards", DB_SQL_SoundCards(New SoundCards_Type)},
            {"HW_VideoAdapters", DB_SQL_VideoAdapters(New VideoAdapters_Type)}, {"HW_Batteries", DB_SQL_Battery(New Batteries_Type)},
            {"HW_BIOS", DB_SQL_BIOS(New BIOS_Type)}, {"HW_NetworkAdapters", DB_SQL_NetworkAdapters(New NetworkAdapters_Type)},
            {"HW_Enclosures", DB_SQL_Enclosures(New Enclosure_Type)}}
        For Each Builder In Builders
            Dim SQL As StringCollection = Builder.Value
            Assert.Equal(2, SQL.Count)
            Assert.StartsWith("INSERT INTO Manufacturers(Manufacturer_NAME) VALUES (", SQL(0))
            Assert.StartsWith("INSERT INTO " & Builder.Key & " (Systems_ID,Manufacturers_ID,", SQL(1))
            ' Columns are counted up to the first ")" and values up to " FROM "; this holds only
            ' while no value contains a comma, which is why the structures here are default or
            ' comma-free.
            Dim Columns As Integer = SQL(1).Substring(0, SQL(1).IndexOf(")")).Split(","c).Length
            Dim Values As String = SQL(1).Substring(SQL(1).IndexOf(" SELECT "))
            Assert.Equal(Columns, Values.Substring(0, Values.IndexOf(" FROM ")).Split(","c).Length)
        Next
        ' Single quotes are doubled, so O'Neil becomes 'O''Neil'; the second statement finds the
        ' manufacturer's ID by that same name.
        Assert.Equal("INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('O''Neil')", Builders("HW_BaseBoards")(0))
        Assert.Contains("SELECT '7',Manufacturers.Manufacturers_ID,'it''s'", Builders("HW_BaseBoards")(1))
        Assert.EndsWith("FROM Manufacturers where (Manufacturer_Name ='O''Neil')", Builders("HW_BaseBoards")(1))
        ' Features use a plain VALUES list instead of a manufacturer lookup, and Nothing for the
        ' status becomes ''.
        Assert.Equal("INSERT INTO Systems_Features (Systems_ID,Name,DisplayName,InstallState,Status) VALUES ('7','IIS','Web''s','Enabled','')",
                     DB_SQL_Features("IIS", "Web's", "Enabled", Nothing)(0))
    End Sub

    <Fact>
    Public Sub The_SQL_password_decrypts_and_anything_else_gives_0()
        Dim Encrypted As String
        ' PKCS7 is the default padding, so this matches the scheme used in DbModeTests.
        Using MD5_Hash As New MD5CryptoServiceProvider, DES As New TripleDESCryptoServiceProvider With {.Mode = CipherMode.ECB}
            DES.Key = MD5_Hash.ComputeHash(Encoding.UTF8.GetBytes("key"))
            Dim Plain As Byte() = Encoding.UTF8.GetBytes("S3cret")
            Encrypted = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Plain, 0, Plain.Length))
        End Using
        Assert.Equal("S3cret", Crypto.DecryptTripleDES(Encrypted, "key"))
        ' A wrong key makes the padding fail, and text that is not Base64 cannot be decoded; both
        ' give "0" instead of an exception.
        Assert.Equal("0", Crypto.DecryptTripleDES(Encrypted, "other"))
        Assert.Equal("0", Crypto.DecryptTripleDES("SOLMEREN-Deploy", "key"))
    End Sub

    <Fact>
    Public Sub A_CA_request_that_fails_reports_False()
        ' DP_URL is shared module state, so it is reset in Finally; with nothing expected to
        ' answer at this address, DP_CAReq returns False instead of throwing.
        DP_URL = "http://127.0.0.1"
        Try
            Assert.False(DP_CAReq())
        Finally
            DP_URL = ""
        End Try
    End Sub

    <Fact>
    Public Sub Tasks_are_read_per_item_from_the_status_file()
        ' Points ProgramFiles at this root's pf folder, where System.Txt is written below.
        Environment.SetEnvironmentVariable("ProgramFiles", Root & "/pf")
        Directory.CreateDirectory(Root & "/pf/solmeren-deploy/Temp")
        ' Indented lines belong to the item; the Office task has one item, and the Empty task has
        ' none.
        File.WriteAllLines(Root & "/pf/solmeren-deploy/Temp/System.Txt", {
            "[ID]=1", "[Scope-Task]=Office", "[Scope-Time]=10.00.00", "    [Scope-Task_Item]=Setup", "    [Scope-Time]=10.00.01",
            "    Installing", "    [Status_Time]=10.02.03", "    [Status_Task_Item-Sevirity]=2", "    [Status_Task_Item-Error]=1603",
            "    [Status_Finish]", "[Status_Finish]", "[Scope-Task]=Empty", "[Status_Finish]"})
        Assert.True(GetTasks())
        ' Only items become records, so the task without an item adds nothing.
        Assert.Equal(1, TaskAction_Rec_Array.Length)
        With TaskAction_Rec_Array(0)
            ' StartTime comes from the item's Scope-Time, EndTime from Status_Time, ExitCode from
            ' the severity and ExitString from the error.
            Assert.Equal({"Office", "Setup", "10.00.01", "10.02.03", "2", "1603", ""}, {.TaskName, .ItemName, .StartTime, .EndTime, .ExitCode, .ExitString, .TaskDescription})
        End With
        File.Delete(Root & "/pf/solmeren-deploy/Temp/System.Txt")
        ' With no status file, GetTasks returns False.
        Assert.False(GetTasks())
    End Sub

    <Fact>
    Public Sub Updates_are_added_with_one_empty_slot_left_at_the_end()
        File.WriteAllLines(Root & "/updates.txt", {"a1" & vbTab & "3" & vbTab & "KB1 fix" & vbTab & "1", "b2" & vbTab & "1" & vbTab & "KB2" & vbTab & "0"})
        Environment.SetEnvironmentVariable("WUAPI_UPDATES", Root & "/updates.txt")
        ' A one-slot array; after two updates the length is 3, because each update fills the last
        ' slot and a new empty slot is added after it.
        Dim Updates(0) As WU_Structure_Type
        Try
            WUScan(WUApiLib.ServerSelection.ssManagedServer, Updates)
        Finally
            Environment.SetEnvironmentVariable("WUAPI_UPDATES", Nothing)
        End Try
        Assert.Equal(3, Updates.Length)
        Assert.Equal({"a1", "3", "KB1 fix", ""}, {Updates(0).Update_ID, Updates(0).Revision, Updates(0).Title, Updates(0).Deadline})
        ' ssManagedServer sets IsManagedServer and leaves IsWindowsUpdate False; the flag "1" sets
        ' IsInstalled.
        Assert.True(Updates(0).IsInstalled And Updates(0).IsManagedServer And Not Updates(0).IsWindowsUpdate)
        Assert.False(Updates(1).IsInstalled)
        ' The trailing slot stays unfilled, so its Update_ID is Nothing.
        Assert.Null(Updates(2).Update_ID)
    End Sub

End Class
