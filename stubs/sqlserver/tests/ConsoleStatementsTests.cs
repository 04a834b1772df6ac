// The SQL Server stand-in (stubs/sqlserver) through Mono's SqlClient, with the console's connection
// string shape (Preferences_Class.cs) and the console's statement texts. SQLSTUB_PORT: its port.
using System;
using System.Data;
using System.Data.SqlClient;
using Xunit;

namespace SqlServer.Tests
{
    public class ConsoleStatementsTests
    {
        // SQL_Instance = "127.0.0.1,<port>", SQL_Authentication = "SQL", as the console builds it.
        static readonly string Cs = "server=127.0.0.1," + Environment.GetEnvironmentVariable("SQLSTUB_PORT")
            + ";integrated security=no;User ID=SOLMEREN-Deploy;Password=pw;database=SOLMEREN-Deploy";

        static ConsoleStatementsTests()
        {
            foreach (var ddl in new[] {
                "CREATE TABLE [dbo].[Systems] ([Systems_ID] [int] IDENTITY(1,1) NOT NULL, [SystemName] [nvarchar](255) NOT NULL, [Purchases_ID] [int] NULL, [First_ScanTime] [datetime] NULL, [Last_ScanTime] [datetime] NULL, [Blacklist] [bit] NOT NULL DEFAULT ((0)), CONSTRAINT [PK_Systems] PRIMARY KEY CLUSTERED ([Systems_ID] ASC), CONSTRAINT [Unique_SystemName] UNIQUE NONCLUSTERED ([SystemName] ASC)) ON [PRIMARY]",
                "CREATE TABLE Users (Users_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, UserName nvarchar(255) NOT NULL, DomainName nvarchar(255) NULL, First_ScanTime datetime NULL, Last_ScanTime datetime NULL, Blacklist bit NOT NULL DEFAULT 0)",
                "CREATE TABLE Systems_Users (Systems_Users_ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Systems_ID int NOT NULL, Users_ID int NOT NULL, Affinity_Code nvarchar(50) NULL, Affinity_Time datetime NULL, First_ScanTime datetime NULL, Last_ScanTime datetime NULL, Blacklist bit NOT NULL DEFAULT 0, CONSTRAINT Systems_Users_FK00 FOREIGN KEY (Systems_ID) REFERENCES dbo.Systems (Systems_ID) ON DELETE CASCADE, CONSTRAINT Systems_Users_FK01 FOREIGN KEY (Users_ID) REFERENCES dbo.Users (Users_ID) ON DELETE CASCADE)",
                "CREATE TABLE Metadata (DBVersion nvarchar(50) NULL, Update_Type int NULL, Update_Source int NULL, Update_Age int NULL) INSERT INTO Metadata (DBVersion, Update_Type, Update_Source, Update_Age) VALUES ('8.2.5', 0, 0, 0)" })
            {
                try { Exec(null, ddl); }
                catch (SqlException ex) when (ex.Number == 2714) { }   // made by the other test project
            }
        }

        static int Exec(SqlTransaction tx, string sql, params object[] nameValues)
        {
            var cn = tx?.Connection ?? new SqlConnection(Cs);
            if (tx == null) cn.Open();
            try
            {
                var cmd = cn.CreateCommand();
                cmd.Transaction = tx;
                cmd.CommandText = sql;
                for (int i = 0; i < nameValues.Length; i += 2) cmd.Parameters.AddWithValue((string)nameValues[i], nameValues[i + 1]);
                return cmd.ExecuteNonQuery();
            }
            finally { if (tx == null) cn.Close(); }
        }

        [Fact]
        public void AffinityStatementsFillTypedColumns()
        {
            string pc = "PC-" + Guid.NewGuid().ToString("N").Substring(0, 8), user = "u" + pc;
            // Save_Data.cs: blacklist upsert (insert path, then update path); User_Affinity_Form.cs: user, link
            string a3 = "UPDATE Systems SET BlackList=1 Where (SystemName=@SystemName)  IF @@ROWCOUNT=0 INSERT INTO Systems (SystemName,BlackList) VALUES (@NewSystemName,1)";
            Assert.Equal(1, Exec(null, a3, "@SystemName", pc, "@NewSystemName", pc));
            Assert.Equal(1, Exec(null, a3, "@SystemName", pc.ToLower(), "@NewSystemName", pc));
            Exec(null, "INSERT INTO Users (UserName, DomainName, First_ScanTime, Last_ScanTime) VALUES(@UserName, @DomainName, CURRENT_TIMESTAMP, CURRENT_TIMESTAMP)", "@UserName", user, "@DomainName", "DOM");
            Assert.Equal(1, Exec(null, "DECLARE @Systems_ID INT; SELECT @Systems_Id = Systems_Id FROM Systems WHERE SystemName = @SystemName; DECLARE @Users_Id INT ; SELECT @Users_Id = Users_Id FROM Users WHERE UserName = @UserName And DomainName = @DomainName ; INSERT INTO Systems_Users (Systems_ID, Users_ID, Affinity_Code, Affinity_Time, First_ScanTime, Last_ScanTime) VALUES(@Systems_ID, @Users_ID, '1', CURRENT_TIMESTAMP, CURRENT_TIMESTAMP, CURRENT_TIMESTAMP)",
                "@SystemName", pc, "@UserName", user, "@DomainName", "DOM"));

            // Module1.cs: the users tree's full outer join, filled through a data adapter
            var dt = new DataTable();
            using (var cn = new SqlConnection(Cs))
                new SqlDataAdapter(new SqlCommand(@"SELECT Systems.Systemname, Users.UserName, Systems.Blacklist, Users.Blacklist, Systems_Users.Blacklist, Systems.Last_ScanTime, Systems_Users.Affinity_Time, Systems_Users.Affinity_Code
                    FROM Users FULL OUTER JOIN Systems_Users ON Users.Users_ID = Systems_Users.Users_ID FULL OUTER JOIN Systems ON Systems.Systems_ID = Systems_Users.Systems_ID ORDER BY SystemName,Affinity_Code,Username", cn)).Fill(dt);
            var row = dt.Select("Systemname = '" + pc + "'")[0];
            Assert.Equal(user, row["UserName"]);
            Assert.Equal(true, row[2]);
            Assert.Equal(false, row[3]);
            Assert.Equal(DBNull.Value, row["Last_ScanTime"]);
            Assert.Equal(typeof(DateTime), dt.Columns["Last_ScanTime"].DataType);
            Assert.True(Math.Abs(((DateTime)row["Affinity_Time"] - DateTime.Now).TotalMinutes) < 5);
            Assert.Equal("1", row["Affinity_Code"]);
        }

        [Fact]
        public void UpdateSettingsRollbackThenWrite()
        {
            // Update_Control_Class.cs: read in a transaction, settings update with INT parameters
            string a16 = "UPDATE [MetaData] SET [Update_Type] = @Update_Type, [Update_Source] = @Update_Source, [Update_Age] = @Update_Age";
            using (var cn = new SqlConnection(Cs))
            {
                cn.Open();
                Func<object[]> read = () =>
                {
                    using (var r = new SqlCommand("Select Update_Type, Update_Source, Update_Age FROM Metadata", cn).ExecuteReader())
                        return r.Read() ? new[] { r[0], r[1], r[2] } : null;
                };
                Assert.Equal(1, Exec(null, a16, "@Update_Type", 2, "@Update_Source", 1, "@Update_Age", 30));
                Assert.Equal(new object[] { 2, 1, 30 }, read());
                var tx = cn.BeginTransaction();
                Assert.Equal(1, Exec(tx, a16, "@Update_Type", 9, "@Update_Source", 9, "@Update_Age", 9));
                tx.Rollback();
                Assert.Equal(new object[] { 2, 1, 30 }, read());
            }
        }
    }
}
