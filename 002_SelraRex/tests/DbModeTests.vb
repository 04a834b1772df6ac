Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' The agent in DB mode: System.Ini names a database on the SQL Server stand-in (stubs/sqlserver),
''' whose tables are the console's Schema.sql; each switch's writes land in its tables.
''' </summary>
Public Class DbModeTests

    <Fact>
    Public Sub Switches_write_their_inventory_into_the_database()
        ' Server stays Nothing when SQLSTUB_PORT already names a running server, so the Finally
        ' block at the end kills only a process that this test started itself.
        Dim Port As String = Environment.GetEnvironmentVariable("SQLSTUB_PORT"), Server As Process = Nothing
        ' The search starts from the test binary's folder and climbs until a folder holding
        ' stubs/sqlserver/tds_sqlite.py is found; that folder is also where Schema.sql is read
        ' from below.
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not File.Exists(Path.Combine(Dir, "stubs/sqlserver/tds_sqlite.py"))
            Dir = Path.GetDirectoryName(Dir)
        End While
        If String.IsNullOrEmpty(Port) Then
            ' Binding to port 0 lets the OS choose a free loopback port; the listener is stopped
            ' at once so that the Python server can bind that same number.
            Dim Listener As New TcpListener(IPAddress.Loopback, 0)
            Listener.Start()
            Port = CType(Listener.LocalEndpoint, IPEndPoint).Port.ToString
            Listener.Stop()
            ' The server gets a new temp file as its SQLite database, so a server started here
            ' begins with no tables.
            Server = Process.Start(New ProcessStartInfo("python3", """" & Dir & "/stubs/sqlserver/tds_sqlite.py"" --port " & Port & " --db """ & Path.GetTempFileName() & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' This blocks until the server prints its first line, which the test treats as the
            ' sign that it is listening before the connection below is opened.
            Server.StandardOutput.ReadLine()
        End If
        Try
            ' SQL authentication with the same user and password that are written, encrypted, into
            ' System.Ini further down, so the test and the agent reach the same database.
            Using Db As New SqlConnection("server=127.0.0.1," & Port & ";integrated security=no;User ID=deploy;Password=s3cret;database=AgentDb")
                Db.Open()
                ' GO separates batches only for client tools and is not T-SQL, so the schema is
                ' split on lines that hold only GO and blank pieces are dropped before each batch
                ' runs.
                For Each Batch As String In Regex.Split(File.ReadAllText(Dir & "/001_SysaTec/src/Schema.sql"), "^\s*GO\s*$", RegexOptions.Multiline).Where(Function(B) B.Trim <> "")
                    Try
                        Call New SqlCommand(Batch, Db).ExecuteNonQuery()
                    Catch ex As SqlException When ex.Number = 2714 ' already there: a stand-in shared with other tests
                    End Try
                Next
                ' The version row is inserted only when Metadata is empty, so a reused server
                ' keeps a single row; the agent prints this value as "DB Version", which is
                ' asserted after the run.
                Dim Version As New SqlCommand("INSERT INTO Metadata (DBVersion) VALUES (@DBVersion)", Db)
                Version.Parameters.AddWithValue("@DBVersion", "8.2.5")
                If CInt(New SqlCommand("SELECT COUNT(*) FROM Metadata", Db).ExecuteScalar()) = 0 Then Version.ExecuteNonQuery()
                ' Removing PC01's Systems row from an earlier run makes every count below reflect
                ' this run alone.
                Dim Delete As New SqlCommand("DELETE FROM Systems WHERE SystemName = @SystemName", Db)
                Delete.Parameters.AddWithValue("@SystemName", "PC01")
                Delete.ExecuteNonQuery()

                ' The agent's SQL password, encrypted as its Crypto decrypts it, under the agent's own key literal.
                Dim Password As String
                ' The Triple DES key is the 16-byte MD5 of the key text, with ECB and PKCS7, the
                ' scheme Crypto.DecryptTripleDES reverses; the Base64 ciphertext becomes
                ' SQL_Password.
                Using MD5_Hash As New MD5CryptoServiceProvider, DES As New TripleDESCryptoServiceProvider With {.Mode = CipherMode.ECB, .Padding = PaddingMode.PKCS7}
                    DES.Key = MD5_Hash.ComputeHash(Encoding.UTF8.GetBytes("<TRIPLEDES-KEY>"))
                    Dim Plain As Byte() = Encoding.UTF8.GetBytes("s3cret")
                    Password = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Plain, 0, Plain.Length))
                End Using
                Dim Root As String = Agent.New_Root()
                ' New_Root wrote only the [Deploy-Product-Information] header line, so these
                ' appended keys fall inside that section.
                File.AppendAllText(Root & "/share/Schedule/System.Ini", "SQL_Instance=127.0.0.1," & Port & vbLf & "SQL_DB=AgentDb" & vbLf & "SQL_Authentication=SQL" & vbLf & "SQL_UserName=deploy" & vbLf & "SQL_Password=" & Password & vbLf)
                Directory.CreateDirectory(Root & "/pf/solmeren-deploy/Temp")
                ' One task with one item at severity 0, for /TASKS to write into
                ' Systems_TaskActions.
                File.WriteAllLines(Root & "/pf/solmeren-deploy/Temp/System.Txt", {"[Scope-Task]=Office", "[Scope-Task_Item]=Setup", "[Status_Task_Item-Sevirity]=0", "[Status_Finish]"})
                ' Tab-separated update ID, revision, title and installed flag; the agent process
                ' inherits WUAPI_UPDATES because Run does not override it.
                File.WriteAllLines(Root & "/updates.txt", {"a1b2-0001" & vbTab & "1" & vbTab & "Security Update KB1" & vbTab & "1", "a1b2-0002" & vbTab & "1" & vbTab & "Update KB2" & vbTab & "0"})
                Environment.SetEnvironmentVariable("WUAPI_UPDATES", Root & "/updates.txt")
                ' A machine-wide entry with version and publisher, for the check at the end that
                ' it is stored once with its manufacturer.
                Agent.Seed_Software(Microsoft.Win32.Registry.LocalMachine, "Uninstall\Gamma", "DisplayName", "Gamma Suite", "DisplayVersion", "3.2", "Publisher", "Gamma Inc")
                ' A user hive with its profile path, then one without Volatile Environment.
                Agent.Seed_Software(Microsoft.Win32.Registry.Users, "S-1-5-21-7\Volatile Environment", "USERPROFILE", "C:\Users\alice")
                ' This hive has the Volatile Environment key written just above, so its entry's
                ' profile comes from that USERPROFILE path.
                Agent.Seed_Software(Microsoft.Win32.Registry.Users, "S-1-5-21-7\Uninstall\Delta", "DisplayName", "Delta Notes")
                ' This hive has no Volatile Environment, so the assertions expect its SID as the
                ' profile.
                Agent.Seed_Software(Microsoft.Win32.Registry.Users, "S-1-5-21-8\Uninstall\Epsilon", "DisplayName", "Epsilon Pad")
                ' /HW and /SW are passed twice, so the counts of exactly one row also show that
                ' repeated switches do not insert duplicates.
                Dim Log As String = Agent.Run(Root, "/HW", "/SW", "/TASKS", "/WSUS", "/HW", "/SW")
                ' Cleared after the run so that later tests in this process do not inherit the
                ' update list.
                Environment.SetEnvironmentVariable("WUAPI_UPDATES", Nothing)

                Assert.Contains("DB Version: 8.2.5", Log)
                Assert.DoesNotContain("SQL Error", Log)
                ' Count appends a filter on SystemName 'PC01' to each query, so every query given
                ' to it must end with a join that reaches Systems.
                Dim Count = Function(Query As String) As Integer
                                Dim Command As New SqlCommand(Query & " WHERE Systems.SystemName = @SystemName", Db)
                                Command.Parameters.AddWithValue("@SystemName", "PC01")
                                Return CInt(Command.ExecuteScalar())
                            End Function
                ' Exactly one Systems row, even though /HW ran twice.
                Assert.Equal(1, Count("SELECT COUNT(*) FROM Systems"))
                Assert.Equal(1, Count("SELECT COUNT(*) FROM HW_MemDevices JOIN Systems ON Systems.Systems_ID = HW_MemDevices.Systems_ID"))
                ' The task and item from System.Txt are joined through Tasks by name.
                Assert.Equal(1, Count("SELECT COUNT(*) FROM Systems_TaskActions JOIN Tasks ON Tasks.Tasks_ID = Systems_TaskActions.Tasks_ID AND Tasks.Name = 'Office' AND ItemName = 'Setup' JOIN Systems ON Systems.Systems_ID = Systems_TaskActions.Systems_ID"))
                ' The installed update from updates.txt is linked to PC01 through the WU table by
                ' its title.
                Assert.Equal(1, Count("SELECT COUNT(*) FROM Systems_WU JOIN WU ON WU.WU_ID = Systems_WU.WU_ID AND WU.Title = 'Security Update KB1' JOIN Systems ON Systems.Systems_ID = Systems_WU.Systems_ID"))
                ' The browser's version, in the Systems row (/HW) and in its Software entry (/SW).
                Assert.Equal(1, Count("SELECT COUNT(*) FROM Systems JOIN Software ON Software.DisplayName LIKE 'Internet Explorer V%' AND Software.DisplayVersion = Systems.IEVersion AND Systems.IEVersion LIKE '_%'"))
                ' Each record's profile: the browser's is machine-wide, a hive without a profile path gives its own name.
                Assert.Equal(3, Count("SELECT COUNT(*) FROM Systems_Software JOIN Software ON Software.Software_ID = Systems_Software.Software_ID AND (Software.DisplayName LIKE 'Internet Explorer V%' AND Profile = 'All Users' OR Software.DisplayName = 'Delta Notes' AND Profile = 'alice' OR Software.DisplayName = 'Epsilon Pad' AND Profile = 'S-1-5-21-8') JOIN Systems ON Systems.Systems_ID = Systems_Software.Systems_ID"))
                ' Seen twice (two /SW), stored once, with its version and publisher.
                Assert.Equal(1, Count("SELECT COUNT(*) FROM Systems_Software JOIN Software ON Software.Software_ID = Systems_Software.Software_ID AND Software.DisplayName = 'Gamma Suite' AND Software.DisplayVersion = '3.2' JOIN Manufacturers ON Manufacturers.Manufacturers_ID = Software.Manufacturers_ID AND Manufacturers.Manufacturer_Name = 'Gamma Inc' JOIN Systems ON Systems.Systems_ID = Systems_Software.Systems_ID"))
            End Using
        Finally
            ' WaitForExit after Kill makes sure the server process has ended before the test
            ' returns.
            If Server IsNot Nothing Then Server.Kill() : Server.WaitForExit()
        End Try
    End Sub

End Class
