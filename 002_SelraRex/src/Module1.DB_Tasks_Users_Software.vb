' Writes scan results for one system into a SQL Server database: task actions, user links,
' software catalog entries, per-system software and update links, and SQL text for disks and
' memory modules. Every method shares module-level state held elsewhere in Module1:
' SQL_Connection, the open SQL_Transaction, one SQL_Datareader variable, System_Rec and
' DB_Version. Most writes are a single batch that runs an UPDATE and, when @@ROWCOUNT shows no row
' matched, an INSERT, so a rescan refreshes a row rather than adding a second one. Several methods
' end by committing SQL_Transaction and opening a new snapshot transaction, so writes from methods
' that do not commit wait in the open transaction until one that does. The DB_SQL_ functions only
' build statement text for a caller to run.
Imports System.Data.SqlClient
Partial Public Module Module1


    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' literal in the built SQL, e.g.
    ''' it's becomes it''s; Nothing becomes an empty string, so a missing field is stored as ''
    ''' instead of raising on Replace.
    ''' </summary>
    Private Function SQL_Escape(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Upserts one task action row keyed by system, task and ItemName, and returns False only when
    ''' the batch throws. It does not commit, so the row waits in the open SQL_Transaction until a
    ''' later committing method in this module commits it.
    ''' </summary>
    Public Function DB_DO_Systems_TaskActions(ByVal Systems_ID As Int32, Task_ID As Int32, ByVal TaskAction As TasksAction_Structure_Type) As Boolean
        DB_DO_Systems_TaskActions = True
        Dim Insert As String
        ' The command is created once and reused for every statement in the method; only
        ' CommandText and Transaction change between runs.
        Dim SQL_Command As SqlCommand = SQL_Connection.CreateCommand

        If Not IsNothing(TaskAction.TaskName) Then
            TaskAction.TaskName = TaskAction.TaskName.Replace("'", "´")
        End If

        If Not IsNothing(TaskAction.TaskDescription) Then
            TaskAction.TaskDescription = TaskAction.TaskDescription.Replace("'", "´")
        End If
        ' Dots in the times become colons, so 12.30.05 is stored as 12:30:05. These two calls sit
        ' outside the Try, so a Nothing StartTime or EndTime throws to the caller instead of being
        ' logged.
        TaskAction.StartTime = TaskAction.StartTime.Replace(".", ":")
        TaskAction.EndTime = TaskAction.EndTime.Replace(".", ":")
        Try
            ' The UPDATE sets the descriptive columns; if @@ROWCOUNT shows it matched no row, the
            ' same batch inserts one with all nine columns, so the item is written either way in
            ' one round trip.
            Insert =
           "UPDATE Systems_TaskActions SET " _
            & "ItemDescription = '" & SQL_Escape(TaskAction.ItemDescription) _
            & "',Action ='" & SQL_Escape(TaskAction.Action) _
            & "',ExitCode ='" & SQL_Escape(TaskAction.ExitCode) _
            & "',ExitString ='" & SQL_Escape(TaskAction.ExitString) _
            & "',StartTime ='" & SQL_Escape(TaskAction.StartTime) _
            & "',EndTime ='" & SQL_Escape(TaskAction.EndTime) _
            & "' WHERE Systems_Id = '" & Systems_ID.ToString _
            & "' AND Tasks_ID = '" & Task_ID.ToString _
            & "' AND ItemName = '" & SQL_Escape(TaskAction.ItemName) _
            & "' IF @@ROWCOUNT=0 " _
            & "INSERT INTO Systems_TaskActions (Systems_ID,Tasks_ID,ItemName,ItemDescription,Action,ExitCode,ExitString,StartTime,EndTime) VALUES " _
            & "('" & Systems_ID.ToString _
                   & "','" & Task_ID.ToString _
                   & "','" & SQL_Escape(TaskAction.ItemName) _
                   & "','" & SQL_Escape(TaskAction.ItemDescription) _
                   & "','" & SQL_Escape(TaskAction.Action) _
                   & "','" & SQL_Escape(TaskAction.ExitCode) _
                   & "','" & SQL_Escape(TaskAction.ExitString) _
                   & "','" & SQL_Escape(TaskAction.StartTime) _
                   & "','" & SQL_Escape(TaskAction.EndTime) _
                   & "')"

            ' Attaching the shared transaction is needed because SqlClient refuses to run a
            ' command on a connection that has a pending local transaction unless the command is
            ' enlisted in it.
            SQL_Command.Transaction = SQL_Transaction
            SQL_Command.CommandText = Insert
            ' ExecuteReader runs a batch that returns no rows; the loop only drains it, and Close
            ' frees the connection for the next command, since SQL_Datareader is one variable
            ' shared by every method here and an open reader blocks further commands on the
            ' connection.
            SQL_Datareader = SQL_Command.ExecuteReader

            Do While SQL_Datareader.Read()
            Loop
            SQL_Datareader.Close()

        Catch ex As Exception
            ' Both the message and the full statement text are logged so the values that failed
            ' can be seen.
            Log("DB_DO_Systems_TaskActions: " & ex.Message)
            Log("DB_DO_Systems_TaskActions SQL: " & Insert)
            DB_DO_Systems_TaskActions = False
        End Try
        Return DB_DO_Systems_TaskActions
    End Function

    ''' <summary>
    ''' Upserts the link between a system and one user, returning False only if the batch throws;
    ''' like the task action write, it leaves committing to a later call.
    ''' </summary>
    Public Function DB_DO_Systems_Users(ByVal Systems_ID As Int32, ByVal User As User_Rec_Type) As Boolean
        DB_DO_Systems_Users = True
        Dim Insert As String
        Dim SQL_Command As SqlCommand = SQL_Connection.CreateCommand

        Try
            ' On update only Affinity_Time and Last_ScanTime change, so Affinity_Code and
            ' First_ScanTime keep their first stored values; a new row gets Affinity_Code and both
            ' scan times. The format quotes the colons so they stay literal whatever the culture's
            ' time separator, e.g. 9:05:07 is written 09:05:07. Each Date.Now call is separate, so
            ' the two insert times can differ if the clock passes a second between them.
            Insert =
            "UPDATE Systems_Users SET " _
             & "Affinity_Time='" & SQL_Escape(User.LastUseTime) _
             & "',Last_ScanTime='" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
             & "' WHERE Systems_Id = '" & Systems_ID.ToString _
             & "' AND Users_ID = '" & User.Users_ID.ToString _
             & "' IF @@ROWCOUNT=0 " _
             & "INSERT INTO Systems_Users (Systems_ID,Users_ID,Affinity_Code,Affinity_Time,First_ScanTime,Last_ScanTime) VALUES " _
             & "('" & Systems_ID.ToString _
                    & "','" & User.Users_ID.ToString _
                    & "','" & SQL_Escape(User.Affinity_Code) _
                    & "','" & SQL_Escape(User.LastUseTime) _
                    & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "')"
            SQL_Command.Transaction = SQL_Transaction
            SQL_Command.CommandText = Insert
            SQL_Datareader = SQL_Command.ExecuteReader

            Do While SQL_Datareader.Read()
            Loop
            SQL_Datareader.Close()
        Catch ex As Exception
            Log("DB_DO_Systems_Users    : " & ex.Message)
            Log("DB_DO_Systems_Users SQL: " & Insert)
            DB_DO_Systems_Users = False
        End Try
        Return DB_DO_Systems_Users
    End Function

    ''' <summary>
    ''' Sets Active to 0 on every software and update link of the current System_Rec system, then
    ''' commits. DB_Do_Systems_Software and DB_Do_Systems_Software_Updates write Active 1 for each
    ''' item they store, so running this first leaves Active 0 only on links those calls do not
    ''' touch afterwards. Returns False on any error; that path exits before the commit, so the
    ''' changes stay pending in the open transaction.
    ''' </summary>
    Public Function DB_Deatcivate_all_Software() As Boolean
        Dim Update As String
        Dim SQL_Command As SqlCommand = SQL_Connection.CreateCommand
        DB_Deatcivate_all_Software = True
        Try
            Update =
                "UPDATE Systems_Software SET " _
                  & "Active='0'" _
                  & " WHERE Systems_Id = '" & System_Rec.Systems_ID.ToString & "'"

            SQL_Command.Transaction = SQL_Transaction
            SQL_Command.CommandText = Update
            ' An UPDATE returns no result set, so the loop body does not run; Close frees the
            ' connection for the second statement.
            SQL_Datareader = SQL_Command.ExecuteReader

            Do While SQL_Datareader.Read()
                Log(SQL_Datareader(0))
            Loop
            SQL_Datareader.Close()

            ' The update links get the same treatment, keyed by the same Systems_ID.
            Update =
                "UPDATE Systems_Software_Updates SET " _
                  & "Active='0'" _
                  & " WHERE Systems_Id = '" & System_Rec.Systems_ID.ToString & "'"

            SQL_Command.Transaction = SQL_Transaction
            SQL_Command.CommandText = Update
            SQL_Datareader = SQL_Command.ExecuteReader

            Do While SQL_Datareader.Read()
                Log(SQL_Datareader(0))
            Loop
            SQL_Datareader.Close()
        Catch ex As Exception
            Log("DB_Deatcivate_all_Software: " & ex.Message)
            DB_Deatcivate_all_Software = False
            Exit Function
        End Try
        ' Committing and at once opening a new snapshot transaction keeps SQL_Transaction always
        ' usable by the next method; SQL Server accepts the Snapshot level only when the database
        ' allows snapshot isolation.
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
    End Function

    ''' <summary>
    ''' Returns the Software_ID of the catalog row matching ProductCode, DisplayName and
    ''' DisplayVersion, creating the row and its manufacturer when none matches, or -1 when a lookup
    ''' or the write throws. It commits on success, including when the row already existed, and
    ''' DB_Do_Systems_Software_Updates calls it to create a missing parent entry.
    ''' </summary>
    Public Function DB_Do_Software(ByVal SW As SW_Rec_Type) As Integer
        Dim Update As String
        Dim SQL_Command As SqlCommand = SQL_Connection.CreateCommand
        ' -1 marks not found; the first query leaves it there when no row matches.
        Dim Software_ID As Integer = -1


        Try
            SQL_Command.Transaction = SQL_Transaction
            SQL_Command.CommandText = "Select Software_ID FROM Software WHERE " _
                 & "ProductCode='" & SQL_Escape(SW.ProductCode) & "' " _
                 & "AND DisplayName='" & SQL_Escape(SW.DisplayName) & "' " _
                 & "AND DisplayVersion='" & SQL_Escape(SW.DisplayVersion) & "'"

            SQL_Datareader = SQL_Command.ExecuteReader

            ' If several rows match, the loop keeps the last one read.
            Do While SQL_Datareader.Read()
                Software_ID = SQL_Datareader(0)
            Loop
            SQL_Datareader.Close()
        Catch ex As Exception
            Log("DB_DO_Software: " & ex.Message)
            ' This early return skips the commit at the end.
            Return -1
        End Try

        If Software_ID = -1 Then
            Try
                ' Any error from this insert is dropped by the empty Catch; the lookup below finds
                ' the manufacturer by name either way, as long as a row with that name exists.
                SQL_Command.CommandText = "INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & SQL_Escape(SW.Publisher) & "')"
                SQL_Command.Transaction = SQL_Transaction
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                Loop
                SQL_Datareader.Close()

            Catch ex As Exception

            End Try

            Try
                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = "Select Manufacturers_ID FROM Manufacturers WHERE " _
                   & "Manufacturer_NAME='" & SQL_Escape(SW.Publisher) & "'"

                SQL_Datareader = SQL_Command.ExecuteReader

                ' SW.Manufacturers_ID keeps its incoming value when no row matches, and the last
                ' match wins if several do.
                Do While SQL_Datareader.Read()
                    SW.Manufacturers_ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()
            Catch ex As Exception
                Log("DB_DO_Software, Manufacturer not found: " & ex.Message)
            End Try

            Try
                ' Although the first lookup found no row, the write is still an update-or-insert
                ' keyed by the same three columns; Manufacturers_ID comes from the lookup above.
                Update =
                "UPDATE Software SET " _
                  & "Manufacturers_ID='" & SW.Manufacturers_ID.ToString _
                  & "',UninstallString='" & SQL_Escape(SW.UninstallString) _
                  & "',IsUpdate='" & SQL_Escape(SW.IsUpdate) _
                  & "',IsSystemComponent='" & SQL_Escape(SW.IsSystemComponent) _
                  & "' " _
                  & " WHERE (ProductCode='" & SQL_Escape(SW.ProductCode) _
                  & "' AND DisplayName='" & SQL_Escape(SW.DisplayName) _
                  & "' AND DisplayVersion='" & SQL_Escape(SW.DisplayVersion) _
                  & "') IF @@ROWCOUNT=0  " _
                  & "INSERT INTO Software (Manufacturers_ID,ProductCode,DisplayName,DisplayVersion,UninstallString,IsUpdate,IsSystemComponent)  " _
                  & "VALUES ('" & SW.Manufacturers_ID.ToString _
                    & "','" & SQL_Escape(SW.ProductCode) _
                    & "','" & SQL_Escape(SW.DisplayName) _
                    & "','" & SQL_Escape(SW.DisplayVersion) _
                    & "','" & SQL_Escape(SW.UninstallString) _
                    & "','" & SQL_Escape(SW.IsUpdate) _
                    & "','" & SQL_Escape(SW.IsSystemComponent) & "')"

                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = Update
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Log(SQL_Datareader(0))
                Loop
                SQL_Datareader.Close()

                SQL_Command.Transaction = SQL_Transaction
                ' The new row's id is read back by the same three keys, because the batch itself
                ' returns none; if nothing is found Software_ID stays -1, and -1 is returned after
                ' the commit.
                SQL_Command.CommandText = "Select Software_ID FROM Software WHERE " _
                        & "ProductCode='" & SQL_Escape(SW.ProductCode) & "' " _
                        & "AND DisplayName='" & SQL_Escape(SW.DisplayName) & "' " _
                        & "AND DisplayVersion='" & SQL_Escape(SW.DisplayVersion) & "'"
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Software_ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()
            Catch ex As Exception
                Log("DB_DO_Software: " & ex.Message)
                Return -1
            End Try
        End If

        DB_Do_Software = Software_ID

        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)

    End Function

    ''' <summary>
    ''' Upserts the link between one system and a catalog entry whose id is already in
    ''' SW.Software_ID, marks it Active 1, refreshes Last_ScanTime and returns its
    ''' Systems_Software_ID. Returns 0 without committing if a statement throws.
    ''' </summary>
    Public Function DB_Do_Systems_Software(ByVal SW As SW_Rec_Type, ByVal Systems_ID As Int32) As Integer
        Dim Update As String
        Dim SQL_Command As SqlCommand = SQL_Connection.CreateCommand

        ' -1 is the result when the read-back below finds no row.
        DB_Do_Systems_Software = -1
        If SW.Profile <> "" Then
            SW.Profile = SW.Profile.Replace("\NTUser.Dat", "")
            If SW.Profile.LastIndexOf("\") <> -1 Then
                SW.Profile = SW.Profile.Substring(SW.Profile.LastIndexOf("\") + 1)
            End If

        End If
        Dim format As String = "yyyyMMdd"
        Dim dateResult As Date
        ' InstallDate is kept only if it parses against yyyyMMdd with the en-US culture; any other
        ' text, including Nothing, is stored as an empty string.
        If Not Date.TryParseExact(SW.InstallDate, format, New System.Globalization.CultureInfo("en-US"), System.Globalization.DateTimeStyles.None, dateResult) Then
            SW.InstallDate = ""
        End If

        ' Only when DB_Version starts with 8.2.5 is the Profile column written; otherwise the
        ' statements are the same without that column.
        If DB_Version.StartsWith("8.2.5") Then
            Try

                ' Updating an existing link keeps its First_ScanTime; a new link gets both scan
                ' times set to now.
                Update =
                        "UPDATE Systems_Software SET Last_ScanTime='" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                        & "',InstallDate='" & SQL_Escape(SW.InstallDate) _
                        & "',InstallLocation='" & SQL_Escape(SW.InstallLocation) _
                        & "',InstallSource='" & SQL_Escape(SW.InstallSource) _
                        & "',LocalInstallSource='" & SQL_Escape(SW.LocalInstallSource) _
                        & "',UninstallString='" & SQL_Escape(SW.UninstallString) _
                        & "',Profile='" & SQL_Escape(SW.Profile) _
                        & "',Active='" & "1" _
                        & "'  WHERE (Systems_ID='" & Systems_ID.ToString _
                        & "' AND Software_ID='" & SW.Software_ID.ToString _
                        & "') IF @@ROWCOUNT=0  " _
                        & "INSERT INTO Systems_Software (Systems_ID,Software_ID,First_ScanTime,Last_ScanTime,InstallDate,InstallLocation,InstallSource,LocalInstallSource,UninstallString,Profile,Active)  " _
                        & "VALUES ('" & Systems_ID.ToString _
                        & "','" & SW.Software_ID.ToString _
                        & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                        & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                        & "','" & SQL_Escape(SW.InstallDate) _
                        & "','" & SQL_Escape(SW.InstallLocation) _
                        & "','" & SQL_Escape(SW.InstallSource) _
                        & "','" & SQL_Escape(SW.LocalInstallSource) _
                        & "','" & SQL_Escape(SW.UninstallString) _
                        & "','" & SQL_Escape(SW.Profile) _
                        & "','" & "1" _
                        & "' )"
                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = Update
                SQL_Datareader = SQL_Command.ExecuteReader
                Do While SQL_Datareader.Read()
                    Log(SQL_Datareader(0))
                Loop
                SQL_Datareader.Close()

                SQL_Command.Transaction = SQL_Transaction
                ' The id is read back separately because the upsert batch returns no rows; the
                ' last matching row wins.
                SQL_Command.CommandText = "Select Systems_Software_ID FROM Systems_Software WHERE " _
                        & "Systems_ID='" & Systems_ID.ToString _
                        & "' AND Software_ID='" & SW.Software_ID.ToString _
                        & "'"
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    DB_Do_Systems_Software = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

            Catch ex As Exception
                Log("DB_DO_Systems_Software: " & ex.Message)
                ' Returning 0 here skips the commit below.
                Return 0
            End Try

        Else
            Try

                Update =
                        "UPDATE Systems_Software SET Last_ScanTime='" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                        & "',InstallDate='" & SQL_Escape(SW.InstallDate) _
                        & "',InstallLocation='" & SQL_Escape(SW.InstallLocation) _
                        & "',InstallSource='" & SQL_Escape(SW.InstallSource) _
                        & "',LocalInstallSource='" & SQL_Escape(SW.LocalInstallSource) _
                        & "',UninstallString='" & SQL_Escape(SW.UninstallString) _
                        & "',Active='" & "1" _
                        & "'  WHERE (Systems_ID='" & Systems_ID.ToString _
                        & "' AND Software_ID='" & SW.Software_ID.ToString _
                        & "') IF @@ROWCOUNT=0  " _
                        & "INSERT INTO Systems_Software (Systems_ID,Software_ID,First_ScanTime,Last_ScanTime,InstallDate,InstallLocation,InstallSource,LocalInstallSource,UninstallString,Active)  " _
                        & "VALUES ('" & Systems_ID.ToString _
                        & "','" & SW.Software_ID.ToString _
                        & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                        & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                        & "','" & SQL_Escape(SW.InstallDate) _
                        & "','" & SQL_Escape(SW.InstallLocation) _
                        & "','" & SQL_Escape(SW.InstallSource) _
                        & "','" & SQL_Escape(SW.LocalInstallSource) _
                        & "','" & SQL_Escape(SW.UninstallString) _
                        & "','" & "1" _
                        & "' )"
                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = Update
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Log(SQL_Datareader(0))
                Loop
                SQL_Datareader.Close()

                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = "Select Systems_Software_ID FROM Systems_Software WHERE " _
                        & "Systems_ID='" & Systems_ID.ToString _
                        & "' AND Software_ID='" & SW.Software_ID.ToString _
                        & "'"
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    DB_Do_Systems_Software = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

            Catch ex As Exception
                Log("DB_DO_Systems_Software: " & ex.Message)
                Return 0
            End Try
        End If

        ' Commits this link together with any writes made earlier on the shared transaction and
        ' not yet committed, such as task actions or user links.
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)
    End Function

    ''' <summary>
    ''' Records one update installed on a system under its parent product. It resolves the parent's
    ''' Software_ID and that parent's Systems_Software_ID on this system, creating both through
    ''' DB_Do_Software and DB_Do_Systems_Software when missing, then upserts the update row keyed by
    ''' system, update Software_ID and parent link, and returns its id or -1.
    ''' </summary>
    Public Function DB_Do_Systems_Software_Updates(ByVal SW As SW_Rec_Type, Systems_ID As Integer) As Integer
        Dim Update As String
        Dim SQL_Command As SqlCommand = SQL_Connection.CreateCommand

        DB_Do_Systems_Software_Updates = -1
        If SW.Profile <> "" Then
            SW.Profile = SW.Profile.Replace("\NTUser.Dat", "")
            If SW.Profile.LastIndexOf("\") <> -1 Then
                SW.Profile = SW.Profile.Substring(SW.Profile.LastIndexOf("\") + 1)
            End If

        End If
        ' Both start at 0, the Integer default, which the steps below treat as not found.
        Dim ParentSoftware_ID As Integer
        Dim Systems_Software_ID As Integer
        Dim format As String = "yyyyMMdd"
        Dim dateResult As Date
        If Not Date.TryParseExact(SW.InstallDate, format, New System.Globalization.CultureInfo("en-US"), System.Globalization.DateTimeStyles.None, dateResult) Then
            SW.InstallDate = ""
        End If

        If DB_Version.StartsWith("8.2.5") Then
            Try
                SQL_Command.Transaction = SQL_Transaction
                ' ParentName is matched against either DisplayName or ProductCode; the last row
                ' read wins, and with no match ParentSoftware_ID stays 0.
                SQL_Command.CommandText = "Select Software_ID FROM Software WHERE DisplayName='" & SQL_Escape(SW.ParentName) _
                    & "' OR ProductCode='" & SQL_Escape(SW.ParentName) & "'"

                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    ParentSoftware_ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

                ' With ParentSoftware_ID at 0 this lookup finds nothing, so the placeholder path
                ' below runs.
                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = "Select Systems_Software_ID FROM Systems_Software WHERE " _
                            & "Software_ID='" & ParentSoftware_ID.ToString _
                            & "' AND Systems_ID='" & Systems_ID.ToString & "'"

                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Systems_Software_ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

                ' A missing parent link gets a placeholder catalog entry flagged as a system
                ' component and named after ParentName. Both nested calls commit and open a new
                ' SQL_Transaction, which is why each command below sets SQL_Command.Transaction
                ' again before running. A -1 or 0 result from them is written into the update row
                ' as it stands.
                If Systems_Software_ID = 0 Then
                    Dim SWT = Empty_Software_Rec()
                    SWT.Manufacturers_ID = SW.Manufacturers_ID
                    SWT.IsSystemComponent = "1"c
                    SWT.DisplayName = SW.ParentName
                    ' The placeholder carries ParentName as DisplayName, so the catalog lookup
                    ' inside DB_Do_Software keys on that name together with the ProductCode and
                    ' DisplayVersion the empty record holds.
                    If ParentSoftware_ID = 0 Then ParentSoftware_ID = DB_Do_Software(SWT)
                    SWT.Software_ID = ParentSoftware_ID
                    Systems_Software_ID = DB_Do_Systems_Software(SWT, Systems_ID)
                End If

                ' ParentSoftware_ID is written only on insert; updates leave the stored parent
                ' unchanged.
                Update =
                    "UPDATE Systems_Software_Updates SET Last_ScanTime='" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "',InstallDate='" & SQL_Escape(SW.InstallDate) _
                    & "',InstallLocation='" & SQL_Escape(SW.InstallLocation) _
                    & "',InstallSource='" & SQL_Escape(SW.InstallSource) _
                    & "',LocalInstallSource='" & SQL_Escape(SW.LocalInstallSource) _
                    & "',UninstallString='" & SQL_Escape(SW.UninstallString) _
                    & "',Profile='" & SQL_Escape(SW.Profile) _
                    & "',Active='" & "1" _
                    & "'  WHERE (Systems_ID='" & Systems_ID.ToString _
                    & "' AND Software_ID='" & SW.Software_ID.ToString _
                    & "' AND Systems_Software_ID='" & Systems_Software_ID.ToString _
                    & "') IF @@ROWCOUNT=0  " _
                    & "INSERT INTO Systems_Software_Updates (Systems_ID,Software_ID,ParentSoftware_ID,Systems_Software_ID,First_ScanTime,Last_ScanTime,InstallDate,InstallLocation,InstallSource,LocalInstallSource,UninstallString,Profile,Active)  " _
                    & "VALUES ('" & Systems_ID.ToString _
                    & "','" & SW.Software_ID.ToString _
                    & "','" & ParentSoftware_ID.ToString _
                    & "','" & Systems_Software_ID.ToString _
                    & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "','" & SQL_Escape(SW.InstallDate) _
                    & "','" & SQL_Escape(SW.InstallLocation) _
                    & "','" & SQL_Escape(SW.InstallSource) _
                    & "','" & SQL_Escape(SW.LocalInstallSource) _
                    & "','" & SQL_Escape(SW.UninstallString) _
                    & "','" & SQL_Escape(SW.Profile) _
                    & "','" & "1" _
                    & "')"

                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = Update
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Log(SQL_Datareader(0))
                Loop
                SQL_Datareader.Close()

                SQL_Command.Transaction = SQL_Transaction
                ' Reads back the update row's id by the same three keys; it stays -1 if no row
                ' matches.
                SQL_Command.CommandText = "Select Systems_Software_Updates_ID FROM Systems_Software_Updates WHERE " _
                        & "Systems_ID='" & Systems_ID.ToString _
                        & "' AND Software_ID='" & SW.Software_ID.ToString _
                        & "' AND Systems_Software_ID='" & Systems_Software_ID.ToString _
                        & "'"
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    DB_Do_Systems_Software_Updates = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()
            Catch ex As Exception
                ' Unlike DB_Do_Systems_Software, a failure here still reaches the commit below,
                ' which commits whatever the shared transaction holds.
                DB_Do_Systems_Software_Updates = -1
                Log("DB_Do_Systems_Software_Updates: " & ex.Message)
            End Try

        Else

            ' Same steps as the branch above, without the Profile column in the update row.
            Try
                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = "Select Software_ID FROM Software WHERE DisplayName='" & SQL_Escape(SW.ParentName) _
                    & "' OR ProductCode='" & SQL_Escape(SW.ParentName) & "'"

                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    ParentSoftware_ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = "Select Systems_Software_ID FROM Systems_Software WHERE " _
                            & "Software_ID='" & ParentSoftware_ID.ToString _
                            & "' AND Systems_ID='" & Systems_ID.ToString & "'"

                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Systems_Software_ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

                If Systems_Software_ID = 0 Then
                    Dim SWT = Empty_Software_Rec()
                    SWT.Manufacturers_ID = SW.Manufacturers_ID
                    SWT.IsSystemComponent = "1"c
                    SWT.DisplayName = SW.ParentName
                    If ParentSoftware_ID = 0 Then ParentSoftware_ID = DB_Do_Software(SWT)
                    SWT.Software_ID = ParentSoftware_ID
                    Systems_Software_ID = DB_Do_Systems_Software(SWT, Systems_ID)
                End If

                Update =
                    "UPDATE Systems_Software_Updates SET Last_ScanTime='" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "',InstallDate='" & SQL_Escape(SW.InstallDate) _
                    & "',InstallLocation='" & SQL_Escape(SW.InstallLocation) _
                    & "',InstallSource='" & SQL_Escape(SW.InstallSource) _
                    & "',LocalInstallSource='" & SQL_Escape(SW.LocalInstallSource) _
                    & "',UninstallString='" & SQL_Escape(SW.UninstallString) _
                    & "',Active='" & "1" _
                    & "'  WHERE (Systems_ID='" & Systems_ID.ToString _
                    & "' AND Software_ID='" & SW.Software_ID.ToString _
                    & "' AND Systems_Software_ID='" & Systems_Software_ID.ToString _
                    & "') IF @@ROWCOUNT=0  " _
                    & "INSERT INTO Systems_Software_Updates (Systems_ID,Software_ID,ParentSoftware_ID,Systems_Software_ID,First_ScanTime,Last_ScanTime,InstallDate,InstallLocation,InstallSource,LocalInstallSource,UninstallString,Active)  " _
                    & "VALUES ('" & Systems_ID.ToString _
                    & "','" & SW.Software_ID.ToString _
                    & "','" & ParentSoftware_ID.ToString _
                    & "','" & Systems_Software_ID.ToString _
                    & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "','" & Date.Now.ToString("yyyy-MM-dd HH':'mm':'ss") _
                    & "','" & SQL_Escape(SW.InstallDate) _
                    & "','" & SQL_Escape(SW.InstallLocation) _
                    & "','" & SQL_Escape(SW.InstallSource) _
                    & "','" & SQL_Escape(SW.LocalInstallSource) _
                    & "','" & SQL_Escape(SW.UninstallString) _
                    & "','" & "1" _
                    & "')"

                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = Update
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    Log(SQL_Datareader(0))
                Loop
                SQL_Datareader.Close()

                SQL_Command.Transaction = SQL_Transaction
                SQL_Command.CommandText = "Select Systems_Software_Updates_ID FROM Systems_Software_Updates WHERE " _
                        & "Systems_ID='" & Systems_ID.ToString _
                        & "' AND Software_ID='" & SW.Software_ID.ToString _
                        & "' AND Systems_Software_ID='" & Systems_Software_ID.ToString _
                        & "'"
                SQL_Datareader = SQL_Command.ExecuteReader

                Do While SQL_Datareader.Read()
                    DB_Do_Systems_Software_Updates = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()
            Catch ex As Exception
                DB_Do_Systems_Software_Updates = -1
                Log("DB_Do_Systems_Software_Updates: " & ex.Message)
            End Try
        End If

        ' The commit also covers the rows written in this method that the nested calls did not
        ' already commit.
        SQL_Transaction.Commit()
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)

        Return DB_Do_Systems_Software_Updates

    End Function


    ''' <summary>
    ''' Builds, without running, an upsert for one logical disk of the current System_Rec system.
    ''' The key includes ScanDate set to today, so rescans on the same day overwrite that day's row
    ''' while a new day adds a new row, giving one row per disk per day. IsSystemDrive is written as
    ''' the text True or False, and Size and FreeSpace are written as the strings given.
    ''' </summary>
    Public Function DB_SQL_LogicalDisks(ByVal DeviceID As String, ByVal IsSystemDrive As Boolean, ByVal FileSystem As String, ByVal Size As String, ByVal FreeSpace As String) As String
        Return "UPDATE [LogicalDisks] SET " _
             & "IssystemDrive='" & IsSystemDrive.ToString _
             & "', FileSystem='" & SQL_Escape(FileSystem) _
             & "' ,Size ='" & SQL_Escape(Size) _
             & "' ,FreeSpace ='" & SQL_Escape(FreeSpace) _
             & "' " _
             & " WHERE " _
             & " Systems_ID = '" & System_Rec.Systems_ID.ToString _
             & "' " _
             & " AND DeviceID='" & SQL_Escape(DeviceID) _
             & "' " _
             & " AND ScanDate='" & Today.ToString("yyyy-MM-dd") _
             & "' " _
             & " IF @@ROWCOUNT=0 " _
             & " INSERT INTO LogicalDisks (Systems_ID, DeviceID, IsSystemDrive, FileSystem, Size, FreeSpace, ScanDate) VALUES " _
             & "('" & System_Rec.Systems_ID.ToString _
             & "','" & SQL_Escape(DeviceID) _
             & "','" & IsSystemDrive.ToString _
             & "', '" & SQL_Escape(FileSystem) _
             & "','" & SQL_Escape(Size) _
             & "','" & SQL_Escape(FreeSpace) _
             & "','" & Today.ToString("yyyy-MM-dd") & "')"

    End Function

    ''' <summary>
    ''' Returns two statements that must run in order: the first adds the disk's manufacturer name,
    ''' and the second inserts the disk with INSERT ... SELECT, taking Manufacturers_ID from the
    ''' Manufacturers row with that name. If no such row exists the SELECT yields nothing and no
    ''' disk row is written; if several rows share the name, one disk row is written per match. The
    ''' disk insert is not an upsert, so each run adds rows.
    ''' </summary>
    Public Function DB_SQL_HW_PhysicalDisks(ByVal PhysicalDisk As PhysicalDiskDrives_Type) As System.Collections.Specialized.StringCollection
        Dim SQL As New System.Collections.Specialized.StringCollection
        SQL.Clear()
        SQL.Add("INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & SQL_Escape(PhysicalDisk.Manufacturer) & "')")
        ' Index is bracketed because it is a reserved word in T-SQL.
        SQL.Add("INSERT INTO HW_PhysicalDisks ( " _
           & "Systems_ID," _
           & "Manufacturers_ID," _
           & "Name," _
           & "Description," _
           & "Manufacturer," _
           & "Model," _
           & "SerialNumber," _
           & "FirmwareRevision," _
           & "DeviceID," _
           & "ConfigManagerErrorCode," _
           & "[Index]," _
           & "InterfaceType," _
           & "MediaType," _
           & "Partitions," _
           & "PNPDeviceID," _
           & "SCSIBus," _
           & "SCSILogicalUnit," _
           & "SCSIPort," _
           & "SCSITargetId," _
           & "Signature," _
           & "Size," _
           & "Status," _
           & "TotalCylinders," _
           & "TotalHeads," _
           & "TotalSectors," _
           & "TotalTracks," _
           & "TracksPerCylinder," _
           & "SectorsPerTrack" _
   & ")  " _
   & " SELECT " _
           & "'" & System_Rec.Systems_ID.ToString _
           & "',Manufacturers.Manufacturers_ID" _
           & ",'" & SQL_Escape(PhysicalDisk.Name) _
           & "','" & SQL_Escape(PhysicalDisk.Description) _
           & "','" & SQL_Escape(PhysicalDisk.Manufacturer) _
           & "','" & SQL_Escape(PhysicalDisk.Model) _
           & "','" & SQL_Escape(PhysicalDisk.SerialNumber) _
           & "','" & SQL_Escape(PhysicalDisk.FirmwareRevision) _
           & "','" & SQL_Escape(PhysicalDisk.DeviceID) _
           & "','" & SQL_Escape(PhysicalDisk.ConfigManagerErrorCode) _
           & "','" & SQL_Escape(PhysicalDisk.Index) _
           & "','" & SQL_Escape(PhysicalDisk.InterfaceType) _
           & "','" & SQL_Escape(PhysicalDisk.MediaType) _
           & "','" & SQL_Escape(PhysicalDisk.Partitions) _
           & "','" & SQL_Escape(PhysicalDisk.PNPDeviceID) _
           & "','" & SQL_Escape(PhysicalDisk.SCSIBus) _
           & "','" & SQL_Escape(PhysicalDisk.SCSILogicalUnit) _
           & "','" & SQL_Escape(PhysicalDisk.SCSIPort) _
           & "','" & SQL_Escape(PhysicalDisk.SCSITargetId) _
           & "','" & SQL_Escape(PhysicalDisk.Signature) _
           & "','" & SQL_Escape(PhysicalDisk.Size) _
           & "','" & SQL_Escape(PhysicalDisk.Status) _
           & "','" & SQL_Escape(PhysicalDisk.TotalCylinders) _
           & "','" & SQL_Escape(PhysicalDisk.TotalHeads) _
           & "','" & SQL_Escape(PhysicalDisk.TotalSectors) _
           & "','" & SQL_Escape(PhysicalDisk.TotalTracks) _
           & "','" & SQL_Escape(PhysicalDisk.TracksPerCylinder) _
           & "','" & SQL_Escape(PhysicalDisk.SectorsPerTrack) _
   & "' FROM Manufacturers where (Manufacturer_Name ='" & SQL_Escape(PhysicalDisk.Manufacturer) & "')")
        Return SQL
    End Function
    ''' <summary>
    ''' Same two-statement pattern as the physical disk builder, for one memory module: the
    ''' manufacturer insert must run first so the INSERT ... SELECT can resolve Manufacturers_ID by
    ''' name, and a name with no Manufacturers row means no memory row is inserted.
    ''' </summary>
    Public Function DB_SQL_MemoryDevice(ByVal Mem As MemDevice_Type) As System.Collections.Specialized.StringCollection

        Dim SQL As New System.Collections.Specialized.StringCollection
        SQL.Clear()
        SQL.Add("INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & SQL_Escape(Mem.Manufacturer) & "')")
        SQL.Add("INSERT INTO HW_MemDevices ( " _
               & "Systems_ID, " _
               & "Manufacturers_ID, " _
               & "Description," _
               & "PartNumber," _
               & "BankLabel," _
               & "Size," _
               & "Speed," _
               & "FormFactor, " _
               & "MemoryType, " _
               & " DataWidth, " _
               & " DeviceLocator" _
               & ")  " _
               & " SELECT '" & System_Rec.Systems_ID.ToString _
               & "',Manufacturers.Manufacturers_ID" _
               & ",'" & SQL_Escape(Mem.Description) _
               & "','" & SQL_Escape(Mem.PartNumber) _
               & "','" & SQL_Escape(Mem.BankLabel) _
               & "','" & SQL_Escape(Mem.Size) _
               & "','" & SQL_Escape(Mem.Speed) _
               & "','" & SQL_Escape(Mem.FormFactor) _
               & "','" & SQL_Escape(Mem.MemoryType) _
               & "','" & SQL_Escape(Mem.DataWidth) _
               & "','" & SQL_Escape(Mem.DeviceLocator) _
               & "' FROM Manufacturers where (Manufacturer_Name ='" & SQL_Escape(Mem.Manufacturer) & "')")
        Return SQL

    End Function

End Module
