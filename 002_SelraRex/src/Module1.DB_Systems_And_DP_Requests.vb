Imports System.IO
Imports Ionic.Zip
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Text
Partial Public Module Module1

    ''' <summary>
    ''' Finds the OperatingSystems row matching the given values, creating it if absent, and returns
    ''' its ID as text, or "0" on an exception. On success it commits the shared SQL_Transaction and
    ''' opens a new one, so any uncommitted work the caller left in that transaction is committed
    ''' too.
    ''' </summary>
    Public Function DB_DO_OperatingSystems(OSName As String, ServicePack As String, OSArchitecture As String, OSVersion As String, OSReleaseID As String) As String


        ' Stays "0" unless one of the branches below assigns the ID it read.
        DB_DO_OperatingSystems = "0"

        Dim DB_Command As SqlClient.SqlCommand
        DB_Command = SQL_Connection.CreateCommand

        ' All five parameters are added once and shared by every command below, including the
        ' queries that use only three of them.
        DB_Add_Parameter(DB_Command, "@OSName", OSName)
        DB_Add_Parameter(DB_Command, "@ServicePack", ServicePack)
        DB_Add_Parameter(DB_Command, "@OSArchitecture", OSArchitecture)
        DB_Add_Parameter(DB_Command, "@OSVersion", OSVersion)
        DB_Add_Parameter(DB_Command, "@OSReleaseID", OSReleaseID)

        Dim Query As String
        ' Assigning 0 stores "0", so CDbl(ID) < 1 holds when no row is read.
        Dim ID As String = 0

        Try
            ' Versions starting with "7", "8.2" or "8.3" match on name, service pack and
            ' architecture only; any other version, such as "8.4" or "9", also matches OSVersion
            ' and OSReleaseID.
            If DB_Version.StartsWith("7") Or DB_Version.StartsWith("8.2") Or DB_Version.StartsWith("8.3") Then
                'Get the current ID
                DB_Command.Transaction = SQL_Transaction
                DB_Command.CommandText = "SELECT OperatingSystems_ID FROM [OperatingSystems] WHERE OsName=@OSName AND ServicePack=@ServicePack AND OSArchitecture=@OSArchitecture"
                ' SQL_Datareader is a shared module field, and each reader is closed before the
                ' next ExecuteReader on the same connection.
                SQL_Datareader = DB_Command.ExecuteReader()
                ' If several rows match, the last one read wins.
                Do While SQL_Datareader.Read
                    ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

                'If ID is < 1 Then Create Operating System record.
                If CDbl(ID) < 1 Then
                    ' The insert stores only the three columns this schema keys on.
                    Query = "INSERT INTO OperatingSystems (OSName,ServicePack, OSArchitecture) VALUES (@OSName,@ServicePack,@OSArchitecture)"
                    DB_Command.Transaction = SQL_Transaction
                    DB_Command.CommandText = Query
                    ' An INSERT returns no rows, so this loop normally logs nothing.
                    SQL_Datareader = DB_Command.ExecuteReader()

                    Do While SQL_Datareader.Read
                        Log(SQL_Datareader(0))
                    Loop
                    SQL_Datareader.Close()

                    'Get the new ID
                    DB_Command.Transaction = SQL_Transaction
                    ' The ID is read back with the same filter, because the insert does not return
                    ' it.
                    DB_Command.CommandText = "SELECT OperatingSystems_ID FROM [OperatingSystems] WHERE OsName=@OSName AND ServicePack=@ServicePack AND OSArchitecture=@OSArchitecture"
                    SQL_Datareader = DB_Command.ExecuteReader()
                    Do While SQL_Datareader.Read
                        ID = SQL_Datareader(0)
                    Loop
                    SQL_Datareader.Close()

                End If

                ' The value is returned only after the commit below; an exception skips that
                ' commit.
                DB_DO_OperatingSystems = ID

            Else
                'Get the current ID
                DB_Command.Transaction = SQL_Transaction
                ' This is the same lookup, with OSVersion and OSReleaseID added to the key.
                DB_Command.CommandText = "SELECT OperatingSystems_ID FROM [OperatingSystems] WHERE OsName=@OSName AND ServicePack=@ServicePack AND OSArchitecture=@OSArchitecture AND OSVersion=@OSVersion AND OSReleaseID=@OSReleaseID"
                SQL_Datareader = DB_Command.ExecuteReader()
                Do While SQL_Datareader.Read
                    ID = SQL_Datareader(0)
                Loop
                SQL_Datareader.Close()

                'If ID is < 1 Then Create Operating System record.
                If CDbl(ID) < 1 Then
                    ' The insert writes all five key columns, so the re-select below finds it.
                    Query = "INSERT INTO OperatingSystems (OSName,ServicePack, OSArchitecture, OSVersion, OSReleaseID) VALUES (@OSName,@ServicePack,@OSArchitecture,@OSVersion,@OSReleaseID)"
                    DB_Command.Transaction = SQL_Transaction
                    DB_Command.CommandText = Query
                    SQL_Datareader = DB_Command.ExecuteReader()

                    Do While SQL_Datareader.Read
                        Log(SQL_Datareader(0))
                    Loop
                    SQL_Datareader.Close()

                    'Get the new ID
                    DB_Command.Transaction = SQL_Transaction
                    ' This repeats the filter of the first lookup in this branch, to pick up the
                    ' new row's ID.
                    DB_Command.CommandText = "SELECT OperatingSystems_ID FROM [OperatingSystems] WHERE OsName=@OSName AND ServicePack=@ServicePack AND OSArchitecture=@OSArchitecture AND OSVersion=@OSVersion AND OSReleaseID=@OSReleaseID"
                    SQL_Datareader = DB_Command.ExecuteReader()
                    Do While SQL_Datareader.Read
                        ID = SQL_Datareader(0)
                    Loop
                    SQL_Datareader.Close()

                End If

                DB_DO_OperatingSystems = ID

            End If


        Catch exp As Exception
            ' On failure the function returns "0" and leaves SQL_Transaction uncommitted and still
            ' open.
            Log("DB_DO_OperatingSystems: " & exp.Message)
            DB_DO_OperatingSystems = "0"
            Exit Function
        End Try

        'Commit
        SQL_Transaction.Commit()
        ' Snapshot isolation is reopened at once, so every DB_ function can assume that
        ' SQL_Transaction is live.
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)

    End Function


    ''' <summary>
    ''' Updates or creates the Systems row for SystemName and returns its Systems_ID, or -1 on
    ''' failure. With Basic set, only Last_ScanTime is touched, or a bare row is created.
    ''' </summary>
    Public Function DB_Do_Systems(Basic As Boolean) As Integer

        DB_Do_Systems = -1

        Dim DB_Command As SqlClient.SqlCommand
        DB_Command = SQL_Connection.CreateCommand

        ' @SystemName serves both the upsert batch and the ID lookup that follows it.
        DB_Add_Parameter(DB_Command, "@SystemName", SystemName)

        Dim Query As String

        If Basic = True Then
            ' This is one T-SQL batch. If the UPDATE changes no row, a Purchases row is inserted,
            ' and @@IDENTITY then carries its new ID into the Systems insert. Quoting the colons
            ' in the format keeps them literal whatever the culture's time separator is.
            Query = "UPDATE [Systems] SET Last_ScanTime='" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "' WHERE SystemName = @SystemName IF @@ROWCOUNT=0 Begin INSERT INTO Purchases (Date, Purchaser, Units, CostTotal, WarrantyMonths) VALUES ('" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "' , 'SOLMEREN-Deploy Scan','1','0','36')INSERT INTO Systems (Purchases_ID, SystemName,First_ScanTime,Last_ScanTime) VALUES (@@IDENTITY,@SystemName,'" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "','" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "') End"
        Else
            'Get the Manufacturers_ID
            If DB_Version.StartsWith("7.") Then
                ' This branch applies only to DB_Version values beginning "7.", whose Systems
                ' table lacks the description, role, product-key and OS-version columns.
                Dim Manufacturers_ID As String = DB_DO_Manufacturers(System_Rec.Manufacturer_Name)

                'Get the OperatingSystems_ID
                Dim OperatingSystems_ID As String = "0"
                ' DB_DO_OperatingSystems commits and reopens SQL_Transaction, so it has to run
                ' before the batch below takes that transaction. If it fails, "0" is stored as the
                ' ID.
                OperatingSystems_ID = DB_DO_OperatingSystems(System_Rec.OperatingSystem, System_Rec.ServicePack, System_Rec.OSArchitecture, System_Rec.OSVersion, System_Rec.OSReleaseID)

                ' DB_Add_Parameter sends each value as text.
                DB_Add_Parameter(DB_Command, "@ChassisType", System_Rec.ChassisType)
                DB_Add_Parameter(DB_Command, "@Manufacturers_ID", Manufacturers_ID)
                DB_Add_Parameter(DB_Command, "@OperatingSystems_ID", OperatingSystems_ID)
                DB_Add_Parameter(DB_Command, "@Serial", System_Rec.Serial)
                DB_Add_Parameter(DB_Command, "@Model", System_Rec.Model)
                DB_Add_Parameter(DB_Command, "@IEVersion", System_Rec.IEVersion)
                DB_Add_Parameter(DB_Command, "@Version", System_Rec.Version)
                DB_Add_Parameter(DB_Command, "@Memory", System_Rec.Memory)
                DB_Add_Parameter(DB_Command, "@MemoryMax", System_Rec.MemoryMax)
                DB_Add_Parameter(DB_Command, "@MemoryBanks", System_Rec.MemoryBanks)
                DB_Add_Parameter(DB_Command, "@MemoryBanks_Used", System_Rec.MemoryBanks_Used)
                DB_Add_Parameter(DB_Command, "@MemoryBanks_Free", System_Rec.MemoryBanks_Free)
                DB_Add_Parameter(DB_Command, "@OperatingSystem", System_Rec.OperatingSystem)
                DB_Add_Parameter(DB_Command, "@OSArchitecture", System_Rec.OSArchitecture)
                DB_Add_Parameter(DB_Command, "@ServicePack", System_Rec.ServicePack)

                ' The UPDATE and the fallback insert write the same fields, so a new system and a
                ' rescanned one end up with the same columns filled.
                Query = "UPDATE [Systems] SET " _
                        & "ChassisType=@ChassisType," _
                        & "Manufacturers_ID=@Manufacturers_ID," _
                        & "OperatingSystems_ID =@OperatingSystems_ID," _
                        & "Serial=@Serial," _
                        & "Model=@Model," _
                        & "IEVersion=@IEVersion," _
                        & "Version=@Version," _
                        & "Memory=@Memory," _
                        & "MemoryMax=@MemoryMax," _
                        & "MemoryBanks=@MemoryBanks," _
                        & "MemoryBanks_Used=@MemoryBanks_Used," _
                        & "MemoryBanks_Free=@MemoryBanks_Free," _
                        & "OperatingSystem=@OperatingSystem," _
                       & "OSArchitecture=@OSArchitecture," _
                        & "ServicePack=@ServicePack," _
                        & "Last_ScanTime='" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "'" _
                        & " WHERE SystemName = @SystemName" _
                        & " IF @@ROWCOUNT=0 Begin INSERT INTO Purchases (Date, Purchaser, Units, CostTotal, WarrantyMonths) VALUES ('" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "' , 'SOLMEREN-Deploy Scan','1','0','36')" _
                        & "INSERT INTO Systems (Purchases_ID, SystemName,ChassisType,Manufacturers_ID,OperatingSystems_ID,Serial,Model,IEVersion,Version,Memory,MemoryMax,MemoryBanks,MemoryBanks_Used,MemoryBanks_Free,OperatingSystem,OSArchitecture,ServicePack,First_ScanTime,Last_ScanTime) VALUES (@@IDENTITY," _
                        & "@SystemName," _
                        & "@ChassisType," _
                        & "@Manufacturers_ID," _
                        & "@OperatingSystems_ID," _
                        & "@Serial," _
                        & "@Model," _
                        & "@IEVersion," _
                        & "@Version," _
                        & "@Memory," _
                        & "@MemoryMax," _
                        & "@MemoryBanks," _
                        & "@MemoryBanks_Used," _
                        & "@MemoryBanks_Free," _
                        & "@OperatingSystem," _
                       & "@OSArchitecture," _
                        & "@ServicePack,'" _
                        & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "','" _
                        & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "') End"

            Else
                'Get the Manufacturers_ID
                Dim Manufacturers_ID As String = DB_DO_Manufacturers(System_Rec.Manufacturer_Name)

                'Get the OperatingSystems_ID
                Dim OperatingSystems_ID As String = "0"
                ' As above, the ID lookups run first because they commit and replace
                ' SQL_Transaction.
                OperatingSystems_ID = DB_DO_OperatingSystems(System_Rec.OperatingSystem, System_Rec.ServicePack, System_Rec.OSArchitecture, System_Rec.OSVersion, System_Rec.OSReleaseID)

                'If AD_Description Is "MISSING" Then try to get it from AD
                If System_Rec.AD_Description = "MISSING" Then System_Rec.AD_Description = DB_Get_AD_Description(SystemName)

                ' There are 22 parameters here, one for each placeholder in both halves of the
                ' batch below.
                DB_Add_Parameter(DB_Command, "@ChassisType", System_Rec.ChassisType)
                DB_Add_Parameter(DB_Command, "@OS_Description", System_Rec.OS_Description)
                DB_Add_Parameter(DB_Command, "@AD_Description", System_Rec.AD_Description)
                DB_Add_Parameter(DB_Command, "@DomainRole", System_Rec.DomainRole)
                DB_Add_Parameter(DB_Command, "@Manufacturers_ID", Manufacturers_ID)
                DB_Add_Parameter(DB_Command, "@OperatingSystems_ID", OperatingSystems_ID)
                DB_Add_Parameter(DB_Command, "@Serial", System_Rec.Serial)
                DB_Add_Parameter(DB_Command, "@ProductKey", System_Rec.ProductKey)
                DB_Add_Parameter(DB_Command, "@ProductKeyOEM", System_Rec.ProductKeyOEM)
                DB_Add_Parameter(DB_Command, "@Model", System_Rec.Model)
                DB_Add_Parameter(DB_Command, "@IEVersion", System_Rec.IEVersion)
                DB_Add_Parameter(DB_Command, "@Version", System_Rec.Version)
                DB_Add_Parameter(DB_Command, "@Memory", System_Rec.Memory)
                DB_Add_Parameter(DB_Command, "@MemoryMax", System_Rec.MemoryMax)
                DB_Add_Parameter(DB_Command, "@MemoryBanks", System_Rec.MemoryBanks)
                DB_Add_Parameter(DB_Command, "@MemoryBanks_Used", System_Rec.MemoryBanks_Used)
                DB_Add_Parameter(DB_Command, "@MemoryBanks_Free", System_Rec.MemoryBanks_Free)
                DB_Add_Parameter(DB_Command, "@OperatingSystem", System_Rec.OperatingSystem)
                DB_Add_Parameter(DB_Command, "@OSArchitecture", System_Rec.OSArchitecture)
                DB_Add_Parameter(DB_Command, "@OSVersion", System_Rec.OSVersion)
                DB_Add_Parameter(DB_Command, "@OSReleaseID", System_Rec.OSReleaseID)
                DB_Add_Parameter(DB_Command, "@ServicePack", System_Rec.ServicePack)

                ' This is the full schema: the same update-or-insert pattern, adding the
                ' OS_Description, AD_Description, DomainRole, ProductKey, ProductKeyOEM, OSVersion
                ' and OSReleaseID columns.
                Query = "UPDATE [Systems] SET " _
                        & "ChassisType=@ChassisType," _
                        & "OS_Description=@OS_Description," _
                        & "AD_Description=@AD_Description," _
                        & "DomainRole=@DomainRole," _
                        & "Manufacturers_ID=@Manufacturers_ID," _
                        & "OperatingSystems_ID =@OperatingSystems_ID," _
                        & "Serial=@Serial," _
                        & "ProductKey=@ProductKey," _
                        & "ProductKeyOEM=@ProductKeyOEM," _
                        & "Model=@Model," _
                        & "IEVersion=@IEVersion," _
                        & "Version=@Version," _
                        & "Memory=@Memory," _
                        & "MemoryMax=@MemoryMax," _
                        & "MemoryBanks=@MemoryBanks," _
                        & "MemoryBanks_Used=@MemoryBanks_Used," _
                        & "MemoryBanks_Free=@MemoryBanks_Free," _
                        & "OperatingSystem=@OperatingSystem," _
                        & "OSArchitecture=@OSArchitecture," _
                        & "OSVersion=@OSVersion," _
                        & "OSReleaseID=@OSReleaseID," _
                        & "ServicePack=@ServicePack," _
                        & "Last_ScanTime='" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "'" _
                        & " WHERE SystemName = @SystemName" _
                        & " IF @@ROWCOUNT=0 Begin INSERT INTO Purchases (Date, Purchaser, Units, CostTotal, WarrantyMonths) VALUES ('" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "' , 'SOLMEREN-Deploy Scan','1','0','36')" _
                        & "INSERT INTO Systems (Purchases_ID, SystemName,ChassisType,OS_Description,AD_Description,DomainRole,Manufacturers_ID,OperatingSystems_ID,Serial,ProductKey,ProductKeyOEM,Model,IEVersion,Version,Memory,MemoryMax,MemoryBanks,MemoryBanks_Used,MemoryBanks_Free,OperatingSystem,OSArchitecture,OSVersion,OSReleaseID,ServicePack,First_ScanTime,Last_ScanTime) VALUES (@@IDENTITY," _
                        & "@SystemName," _
                        & "@ChassisType," _
                        & "@OS_Description," _
                        & "@AD_Description," _
                        & "@DomainRole," _
                        & "@Manufacturers_ID," _
                        & "@OperatingSystems_ID," _
                        & "@Serial," _
                        & "@ProductKey," _
                        & "@ProductKeyOEM," _
                        & "@Model," _
                        & "@IEVersion," _
                        & "@Version," _
                        & "@Memory," _
                        & "@MemoryMax," _
                        & "@MemoryBanks," _
                        & "@MemoryBanks_Used," _
                        & "@MemoryBanks_Free," _
                        & "@OperatingSystem," _
                        & "@OSArchitecture," _
                        & "@OSVersion," _
                        & "@OSReleaseID," _
                        & "@ServicePack,'" _
                        & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "','" _
                        & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "') End"

            End If
        End If

        Try
            DB_Command.Transaction = SQL_Transaction
            DB_Command.CommandText = Query
            ' The batch returns no rows; the loop would log any that came back.
            SQL_Datareader = DB_Command.ExecuteReader()

            Do While SQL_Datareader.Read
                Log(SQL_Datareader(0))
            Loop
            SQL_Datareader.Close()

            'We need to get the Systems_ID
            DB_Command.Transaction = SQL_Transaction
            ' The batch does not return the ID, so it is read back by name. If no row is found,
            ' the result stays -1.
            DB_Command.CommandText = "Select Systems_ID FROM Systems WHERE SystemName = @SystemName"
            SQL_Datareader = DB_Command.ExecuteReader()

            Do While SQL_Datareader.Read
                ' CInt throws on a non-numeric value, which the Catch turns into -1.
                DB_Do_Systems = CInt(SQL_Datareader(0))
            Loop
            SQL_Datareader.Close()

        Catch exp As Exception
            ' The full query text is logged along with the message to show which batch failed.
            Log("DB_DO_Systems: " & Query)
            Log("DB_DO_Systems: " & exp.Message)
            DB_Do_Systems = -1
            Exit Function
        End Try

        'Commit
        SQL_Transaction.Commit()
        ' The transaction is committed only when the ID was read without an exception.
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)

    End Function


    ''' <summary>
    ''' Updates Last_ScanTime for the user, or inserts them, keyed on name and domain, and returns
    ''' Users_ID or -1.
    ''' </summary>
    Public Function DB_Do_User(User_Rec As User_Rec_Type) As Integer

        DB_Do_User = -1

        Dim DB_Command As SqlClient.SqlCommand
        DB_Command = SQL_Connection.CreateCommand

        ' A blank name or domain after trimming returns -1 before any SQL is run and without a
        ' commit.
        If User_Rec.UserName.Trim = "" Or User_Rec.DomainName.Trim = "" Then

            DB_Do_User = -1
            Exit Function
        End If

        DB_Add_Parameter(DB_Command, "@UserName", User_Rec.UserName)
        DB_Add_Parameter(DB_Command, "@DomainName", User_Rec.DomainName)

        Dim Query As String
        ' UPDATE first; only when it touches no row does the insert set both scan times.
        Query = "UPDATE [Users] SET Last_ScanTime='" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "' WHERE (UserName= @UserName AND DomainName= @DomainName)" _
                & " IF @@ROWCOUNT=0 Begin INSERT INTO Users (UserName, DomainName,First_ScanTime,Last_ScanTime) VALUES (@UserName,@DomainName,'" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "','" & DateTime.Now.ToString("yyyy-MM-dd HH':'mm':'ss") & "') End"

        Try
            DB_Command.Transaction = SQL_Transaction
            DB_Command.CommandText = Query
            SQL_Datareader = DB_Command.ExecuteReader()

            Do While SQL_Datareader.Read
                Log(SQL_Datareader(0))
            Loop
            SQL_Datareader.Close()

            'We need to get the Users_ID
            DB_Command.Transaction = SQL_Transaction
            ' The ID is read back with the same name-and-domain key.
            DB_Command.CommandText = "Select Users_ID FROM Users WHERE UserName = @UserName AND DomainName=@DomainName"
            SQL_Datareader = DB_Command.ExecuteReader()

            Do While SQL_Datareader.Read
                DB_Do_User = CInt(SQL_Datareader(0))
            Loop
            SQL_Datareader.Close()

        Catch exp As Exception
            Log("DB_DO_User: " & exp.Message)
            DB_Do_User = -1
            Exit Function
        End Try

        'Commit
        SQL_Transaction.Commit()
        ' As in the other DB_ functions, a fresh snapshot transaction replaces the committed one.
        SQL_Transaction = SQL_Connection.BeginTransaction(IsolationLevel.Snapshot)

    End Function

    ''' <summary>
    ''' Concatenating with "" turns Nothing into "" and any other value into its string form. As a
    ''' result every parameter goes to AddWithValue as a non-null string.
    ''' </summary>
    Private Sub DB_Add_Parameter(DB_Command As SqlClient.SqlCommand, Name As String, Value As Object)
        DB_Command.Parameters.AddWithValue(Name, "" & Value)
    End Sub

    ''' <summary>
    ''' Returns True for any certificate, chain and policy-error combination; DP_CAReq and
    ''' DP_CertReq attach it to their requests.
    ''' </summary>
    Function AcceptAllCertifications(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, _
     ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' POSTs this machine's identity to CAREQ.aspx on port 4444 of DP_URL and imports the returned
    ''' bytes into the LocalMachine Root store. Returns True only when the store Add succeeds.
    ''' </summary>
    Public Function DP_CAReq() As Boolean

        DP_CAReq = False

        ' With no DP_URL, it returns False without touching the network.
        If DP_URL = "" Then Exit Function

        ' The port is appended directly, so DP_URL has to end at the host name.
        Dim URL As String = DP_URL & ":4444/CAREQ.aspx"

        Log("Request CA Root certificate from " & URL)

        Try

            ' This setting is process-wide and also applies to every later connection made through
            ' ServicePointManager.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls

            Dim MachineName As String = System.Environment.MachineName
            Dim UserName As String = System.Environment.UserName
            Dim DomainName As String = System.Environment.UserDomainName
            ' A fresh GUID is sent as PassWord; this function never uses it again.
            Dim PassWord As String = System.Guid.NewGuid.ToString


            Dim post_data As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&PassWord={3}", DomainName, MachineName, UserName, PassWord)

            ' ASCIIEncoding replaces any non-ASCII character in the names with '?'.
            Dim encoding As New ASCIIEncoding()
            Dim postdata() As Byte = encoding.GetBytes(post_data)

            'Create the HTTP request object to the Web server and "POST" data to the .aspx file.
            Dim request As System.Net.HttpWebRequest = FileWebRequest.Create(URL)
            ' Only this request accepts any server certificate, the one that fetches the trust.
            request.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

            ' The process's own Windows credentials are used for authentication.
            request.Credentials = System.Net.CredentialCache.DefaultCredentials
            ' MutualAuthRequired makes the request fail unless mutual authentication is achieved.
            request.AuthenticationLevel = AuthenticationLevel.MutualAuthRequired

            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"

            ' ContentLength must equal the byte count written below.
            request.ContentLength = postdata.Length

            ' Need to get the request stream to write the post data into
            Dim requestStream As System.IO.Stream = request.GetRequestStream()
            requestStream.Write(postdata, 0, postdata.Length)
            requestStream.Close()

            ' GetResponse throws on an error status, which lands in the outer Catch; the Else
            ' branch sees only responses whose description is not "OK".
            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            Dim Stream As System.IO.Stream = response.GetResponseStream()
            Dim streamReader As System.IO.StreamReader = Nothing

            If response.StatusDescription = "OK" Then
                'Import the CA Root cert
                Dim certdata() As Byte
                Log("Import CA Root certificate")
                Using binaryReader As New System.IO.BinaryReader(Stream)
                    ' At most 1,000,000 bytes are read; anything beyond that is not imported.
                    certdata = binaryReader.ReadBytes(1000000)
                    binaryReader.Close()
                End Using

                ' Extract the certificate from the response.

                Dim The_DP_Cert As New X509Certificate2
                ' Import parses the raw bytes, and a malformed body throws to the outer Catch.
                The_DP_Cert.Import(certdata)

                'Import the Root Cert to the trusted root records...
                'Open the certificate store
                ' Import the certificate into the local machine's root store.
                Dim rootStore As New X509Store(StoreName.Root, StoreLocation.LocalMachine)

                ' Opening the LocalMachine Root store for writing needs administrative rights; a
                ' failure here throws to the outer Catch.
                rootStore.Open(OpenFlags.ReadWrite)

                Try
                    ' The inner Try makes sure Finally closes the store whether Add succeeds or
                    ' not.
                    rootStore.Add(The_DP_Cert)
                    Log("Import CA Root certificate OK")
                    DP_CAReq = True
                Catch excp As Exception
                    Log("Import CA Root certificate Error: " & excp.Message)
                    DP_CAReq = False
                    Exit Function
                Finally
                    rootStore.Close()
                End Try
            Else
                ' The request to the server failed.  Display the reason provided by the 
                ' server.
                Dim reason As String
                ' For a non-OK reply, the body is read as text and logged as the reason.
                streamReader = New System.IO.StreamReader(Stream)
                reason = streamReader.ReadToEnd()

                Log("Request CA Root certificate Error: " & reason)
            End If
        Catch exp As Exception
            ' Every network, parsing or store-open failure ends here with False.
            DP_CAReq = False
            Log("Request CA Root certificate Error: " & exp.Message)
            Exit Function

        End Try


    End Function

    ''' <summary>
    ''' Like DP_CAReq, but it also requires X500MachineName and posts to CERTREQ.aspx. It expects a
    ''' PFX back, which it imports into the LocalMachine My store.
    ''' </summary>
    Public Function DP_CertReq() As Boolean

        DP_CertReq = False

        'Exit if there is no DP or X500MachineName issued
        If DP_URL = "" Or X500MachineName = "" Then Exit Function

        ' Uses the same port 4444 as the CA request.
        Dim URL As String = DP_URL & ":4444/CERTREQ.aspx"

        Log("Request client certificate from " & URL)

        Try

            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls

            Dim MachineName As String = System.Environment.MachineName
            Dim UserName As String = System.Environment.UserName
            Dim DomainName As String = System.Environment.UserDomainName
            ' The GUID is both sent to the server and used below to open the returned PFX, so the
            ' server must protect the PFX with this exact value.
            Dim PassWord As String = System.Guid.NewGuid.ToString


            ' X500MachineName is the first field, ahead of the fields DP_CAReq sends.
            Dim post_data As String = String.Format("X500MachineName={0}&DomainName={1}&SystemName={2}&UserName={3}&PassWord={4}", X500MachineName, DomainName, MachineName, UserName, PassWord)

            Dim encoding As New ASCIIEncoding()
            Dim postdata() As Byte = encoding.GetBytes(post_data)


            'Create the HTTP request object to the Web server and "POST" data to the .aspx file.
            Dim request As System.Net.HttpWebRequest = FileWebRequest.Create(URL)
            ' Only this request accepts any server certificate, the one that fetches the trust.
            request.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

            request.Credentials = System.Net.CredentialCache.DefaultCredentials
            request.AuthenticationLevel = AuthenticationLevel.MutualAuthRequired

            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = postdata.Length

            ' Need to get the request stream to write the post data into
            Dim requestStream As System.IO.Stream = request.GetRequestStream()
            requestStream.Write(postdata, 0, postdata.Length)
            requestStream.Close()


            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            Dim Stream As System.IO.Stream = response.GetResponseStream()

            Dim streamReader As System.IO.StreamReader = Nothing

            If response.StatusDescription = "OK" Then
                'Import the cert
                Dim pfxdata() As Byte
                Log("Import client certificate")
                Using binaryReader As New System.IO.BinaryReader(Stream)
                    pfxdata = binaryReader.ReadBytes(1000000)
                    binaryReader.Close()
                End Using

                ' Extract the certificate from the response.

                Dim the_Client_Cert As New X509Certificate2
                ' MachineKeySet stores the private key in the machine key store, and PersistKeySet
                ' keeps it after this object is gone, so the key stays available once imported
                ' into the store.
                the_Client_Cert.Import(pfxdata, PassWord, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.PersistKeySet)

                ' Open the certificate store.
                Dim certStore As New X509Store(StoreName.My, StoreLocation.LocalMachine)

                ' Open the certificate store with read/write permissions and
                ' import the certificate.
                certStore.Open(OpenFlags.ReadWrite)

                Try
                    ' Adding to LocalMachine My needs write access to the store; failures are
                    ' logged and return False.
                    certStore.Add(the_Client_Cert)
                    Log("Import client certificate OK")
                    DP_CertReq = True
                Catch excp As Exception
                    Log("Import client certificate Error: " & excp.Message)
                    DP_CertReq = False
                    Exit Function
                Finally
                    certStore.Close()
                End Try

            Else
                ' The request to the server failed.  Display the reason provided by the 
                ' server.
                Dim reason As String
                streamReader = New System.IO.StreamReader(Stream)
                reason = streamReader.ReadToEnd()

                ' The server's reason is logged, and the result stays False.
                Log("Request client certificate Error: " & reason)
            End If
        Catch exp As Exception
            DP_CertReq = False
            Log("Request client certificate Error: " & exp.Message)
            Exit Function

        End Try

    End Function

    ''' <summary>
    ''' POSTs Path to File_Get.aspx, authenticated with The_Client_Certificate. It saves the reply
    ''' as a zip in a fresh temp folder, extracts every entry into Destination, and deletes the temp
    ''' folder afterwards.
    ''' </summary>
    Public Function DP_File_Get(Path As String, Destination As String) As Boolean

        DP_File_Get = False
        ' The temp folder gets a GUID name so that concurrent calls never share it; it is only
        ' created further down.
        Dim Temp_Path As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, Guid.NewGuid.ToString)

        If DP_URL = "" Then Exit Function

        ' No port is added here, so the default port of DP_URL's scheme applies. No validation
        ' callback is set either, so the server certificate is checked against the machine's
        ' stores, such as the Root store that DP_CAReq adds to.
        Dim URL As String = DP_URL & "/File_Get.aspx"

        Log("Requesting file " & Path)

        Try

            'Create Data to send

            Dim MachineName As String = System.Environment.MachineName
            Dim UserName As String = System.Environment.UserName
            Dim DomainName As String = System.Environment.UserDomainName

            ' Path is sent as-is in the form body alongside the machine, user and domain names.
            Dim post_data As String = String.Format("DomainName={0}&SystemName={1}&UserName={2}&Path={3}", DomainName, MachineName, UserName, Path)
            Dim encoding As New ASCIIEncoding()
            Dim postdata() As Byte = encoding.GetBytes(post_data)

            'Create the HTTP request object to the Web server and "POST" data to the .aspx file.
            Dim request As System.Net.HttpWebRequest = FileWebRequest.Create(URL)

            ' Install the client certificate in the request.
            request.ClientCertificates.Add(The_Client_Certificate)

            'use the machine account
            request.Credentials = System.Net.CredentialCache.DefaultCredentials

            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = postdata.Length

            ' Need to get the request stream to write the post data into
            Dim requestStream As System.IO.Stream = request.GetRequestStream()
            requestStream.Write(postdata, 0, postdata.Length)
            requestStream.Close()

            Dim response As System.Net.HttpWebResponse = request.GetResponse()
            Dim Stream As System.IO.Stream = response.GetResponseStream()

            Dim strResponse As String = response.StatusDescription

            'Create Directory
            System.IO.Directory.CreateDirectory(Temp_Path)

            ' A VB array bound is inclusive, so this buffer holds 16346 bytes.
            Dim FileBuffer(16345) As Byte
            Dim BytesRead As Integer

            Using fileStream As New FileStream(Temp_Path & "\" & "PayLoad.Zip", IO.FileMode.Create, IO.FileAccess.Write, FileShare.None)
                ' The copy reads until Read returns 0, which signals the end of the response
                ' stream.
                BytesRead = Stream.Read(FileBuffer, 0, FileBuffer.Length)
                Do While BytesRead > 0
                    fileStream.Write(FileBuffer, 0, BytesRead)
                    BytesRead = Stream.Read(FileBuffer, 0, FileBuffer.Length)
                Loop
                fileStream.Close()
            End Using


            'Unzip File
            Using zip1 As ZipFile = ZipFile.Read(Temp_Path & "\" & "PayLoad.Zip")
                Dim e As ZipEntry
                For Each e In zip1
                    ' Existing files in Destination are replaced without prompting, and entries
                    ' keep their relative paths under Destination.
                    e.Extract(Destination, ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using


            ' True is returned only after every entry has been extracted.
            DP_File_Get = True
            Log("Get File OK : ")

        Catch exp As Exception
            Log("Get File Fail: " & exp.Message)

            DP_File_Get = False
            Exit Function


        Finally
            ' This runs on success and failure alike. The Exists check covers a failure that
            ' happens before the folder is created.
            If System.IO.Directory.Exists(Temp_Path) Then System.IO.Directory.Delete(Temp_Path, True)

        End Try

    End Function

End Module
