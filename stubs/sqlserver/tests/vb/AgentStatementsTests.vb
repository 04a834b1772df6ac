' The SQL Server stand-in (stubs/sqlserver) through Mono's SqlClient, with the agent's connection
' string shape (Get_SQL_ConnectionString), its snapshot transaction and its statement texts.
' SQLSTUB_PORT: the stand-in's port.
Public Class AgentStatementsTests

    Private Shared ReadOnly Cs As String = "server=127.0.0.1," & Environment.GetEnvironmentVariable("SQLSTUB_PORT") _
        & ";integrated security=no;User ID=SOLMEREN-Deploy;Password=pw;database=SOLMEREN-Deploy"

    Shared Sub New()
        For Each ddl In {"CREATE TABLE [dbo].[Manufacturers] ([Manufacturers_ID] [int] IDENTITY(1,1) NOT NULL PRIMARY KEY, [Manufacturer_Name] [nvarchar](255) NOT NULL, [Memo] [nvarchar](max) NULL, CONSTRAINT [Unique_Manufacturer] UNIQUE NONCLUSTERED ([Manufacturer_Name] ASC))",
                         "CREATE TABLE Purchases (Purchases_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Date datetime NULL, Purchaser nvarchar(255) NULL, Units int NULL, CostTotal float NULL, WarrantyMonths int NULL)",
                         "CREATE TABLE LogicalDisks (Systems_ID int NOT NULL, DeviceID nvarchar(255) NOT NULL, IsSystemDrive bit NULL, FileSystem nvarchar(50) NULL, Size bigint NULL, FreeSpace bigint NULL, ScanDate datetime NOT NULL)",
                         "CREATE TABLE [dbo].[Systems] ([Systems_ID] [int] IDENTITY(1,1) NOT NULL, [SystemName] [nvarchar](255) NOT NULL, [Purchases_ID] [int] NULL, [First_ScanTime] [datetime] NULL, [Last_ScanTime] [datetime] NULL, [Blacklist] [bit] NOT NULL DEFAULT ((0)), CONSTRAINT [PK_Systems] PRIMARY KEY CLUSTERED ([Systems_ID] ASC), CONSTRAINT [Unique_SystemName] UNIQUE NONCLUSTERED ([SystemName] ASC)) ON [PRIMARY]"}
            Try
                Using cn As New SqlConnection(Cs)
                    cn.Open()
                    Call New SqlCommand(ddl, cn).ExecuteNonQuery()
                End Using
            Catch ex As SqlException When ex.Number = 2714 ' made by the other test project
            End Try
        Next
    End Sub

    Private Shared Function Read(cmd As SqlCommand, sql As String) As Object
        cmd.CommandText = sql
        Dim r As Object = Nothing
        Using rd = cmd.ExecuteReader()
            While rd.Read()
                r = rd(0)
            End While
        End Using
        Return r
    End Function

    <Fact>
    Public Sub ManufacturerUpsertInsertsThenUpdates()
        Dim name = "Maker " & Guid.NewGuid().ToString("N")
        Using cn As New SqlConnection(Cs)
            cn.Open()
            Dim tx = cn.BeginTransaction(IsolationLevel.Snapshot)
            Dim cmd = cn.CreateCommand()
            cmd.Parameters.AddWithValue("@Manufacturer_Name", name)
            cmd.Transaction = tx
            Dim ids As New List(Of Object)
            For Each n In {name, name.ToUpper()}
                cmd.Parameters(0).Value = n
                Read(cmd, "UPDATE [Manufacturers] SET Manufacturer_Name=@Manufacturer_Name WHERE Manufacturer_Name=@Manufacturer_Name IF @@ROWCOUNT=0 INSERT INTO Manufacturers (Manufacturer_Name) VALUES (@Manufacturer_Name)")
                ids.Add(Read(cmd, "SELECT Manufacturers_ID FROM [Manufacturers] WHERE Manufacturer_Name=@Manufacturer_Name"))
            Next
            tx.Commit()
            Assert.IsType(Of Integer)(ids(0))
            Assert.Equal(ids(0), ids(1))
            cmd.Transaction = cn.BeginTransaction(IsolationLevel.Snapshot)
            Assert.Equal(1, Read(cmd, "SELECT COUNT(*) FROM Manufacturers WHERE Manufacturer_Name=@Manufacturer_Name"))
        End Using
    End Sub

    <Fact>
    Public Sub SystemUpsertLinksItsPurchase()
        Dim now = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
        Using cn As New SqlConnection(Cs)
            cn.Open()
            Dim cmd = cn.CreateCommand()
            cmd.Transaction = cn.BeginTransaction(IsolationLevel.Snapshot)
            cmd.Parameters.AddWithValue("@SystemName", "")
            For i = 1 To 2
                cmd.Parameters(0).Value = "PC-" & Guid.NewGuid().ToString("N")
                ' Module1.2.vb: Begin/End block, glued INSERTs, @@IDENTITY of the purchase
                Read(cmd, "UPDATE [Systems] SET Last_ScanTime='" & now & "' WHERE SystemName = @SystemName IF @@ROWCOUNT=0 Begin INSERT INTO Purchases (Date, Purchaser, Units, CostTotal, WarrantyMonths) VALUES ('" & now & "' , 'SOLMEREN-Deploy Scan','1','0','36')INSERT INTO Systems (Purchases_ID, SystemName,First_ScanTime,Last_ScanTime) VALUES (@@IDENTITY,@SystemName,'" & now & "','" & now & "') End")
                Assert.Equal(Read(cmd, "SELECT MAX(Purchases_ID) FROM Purchases"), Read(cmd, "SELECT Purchases_ID FROM Systems WHERE SystemName = @SystemName"))
            Next
            Assert.Equal(DateTime.Parse(now), Read(cmd, "SELECT Last_ScanTime FROM Systems WHERE SystemName = @SystemName"))
            cmd.Transaction.Commit()
        End Using
    End Sub

    <Fact>
    Public Sub LogicalDiskUpsertKeepsOneRowPerDay()
        Dim disk = Guid.NewGuid().ToString("N").Substring(0, 8) & ":"
        Using cn As New SqlConnection(Cs)
            cn.Open()
            Dim cmd = cn.CreateCommand()
            For Each sys_drive In {True, False}
                ' Module1.4.vb DB_SQL_LogicalDisks: Boolean text into bit, keyed on a 'yyyy-MM-dd' day
                Read(cmd, "UPDATE [LogicalDisks] SET IssystemDrive='" & sys_drive.ToString & "', FileSystem='NTFS' ,Size ='500' ,FreeSpace ='" & If(sys_drive, "100", "90") & "'  WHERE  Systems_ID = '1'  AND DeviceID='" & disk & "'  AND ScanDate='" & Today.ToString("yyyy-MM-dd") & "'  IF @@ROWCOUNT=0  INSERT INTO LogicalDisks (Systems_ID, DeviceID, IsSystemDrive, FileSystem, Size, FreeSpace, ScanDate) VALUES ('1','" & disk & "','" & sys_drive.ToString & "', 'NTFS','500','" & If(sys_drive, "100", "90") & "','" & Today.ToString("yyyy-MM-dd") & "')")
            Next
            Assert.Equal(1, Read(cmd, "SELECT COUNT(*) FROM LogicalDisks WHERE DeviceID='" & disk & "'"))
            Assert.Equal(False, Read(cmd, "SELECT IsSystemDrive FROM LogicalDisks WHERE DeviceID='" & disk & "'"))
            Assert.Equal(90L, Read(cmd, "SELECT FreeSpace FROM LogicalDisks WHERE DeviceID='" & disk & "'"))
            Assert.Equal(Today, Read(cmd, "SELECT ScanDate FROM LogicalDisks WHERE DeviceID='" & disk & "'"))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateManufacturerInBatchIsError2627AndTheBatchGoesOn()
        Dim name = "Dup " & Guid.NewGuid().ToString("N")
        Using cn As New SqlConnection(Cs)
            cn.Open()
            Dim tx = cn.BeginTransaction(IsolationLevel.Snapshot)
            ' DB_do: queued statements joined with ";" behind a leading ";"
            Dim cmd As New SqlCommand(";INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & name & "');INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & name & "');INSERT INTO Manufacturers(Manufacturer_NAME) VALUES ('" & name & "2')", cn, tx)
            Dim ex = Assert.Throws(Of SqlException)(Sub() cmd.ExecuteReader().Close())
            Assert.Equal(2627, ex.Number)
            Assert.Contains("Violation of UNIQUE KEY constraint 'Unique_Manufacturer'", ex.Message)
            tx.Commit()
            Assert.Equal(2, New SqlCommand("SELECT COUNT(*) FROM Manufacturers WHERE Manufacturer_Name LIKE '" & name & "%'", cn).ExecuteScalar())
        End Using
    End Sub
End Class
