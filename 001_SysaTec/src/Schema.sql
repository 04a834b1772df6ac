-- The console's and the agent's database, in T-SQL. SQL_Control.DB_Ensure_Update runs each batch
-- (batches end at GO) whose table or trigger is missing, then gives Metadata its row. Children of a system,
-- user, task, software or update go with it (ON DELETE CASCADE).
CREATE TABLE [Metadata] (
    [DBVersion] nvarchar(50),
    [Update_Type] int,
    [Update_Source] int,
    [Update_Age] int
)
GO
CREATE TABLE [CostCenters] (
    [CostCenters_ID] int IDENTITY(1,1) PRIMARY KEY,
    [CenterName] nvarchar(255)
)
GO
CREATE TABLE [Purchases] (
    [Purchases_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Date] datetime,
    [Purchaser] nvarchar(255),
    [Units] int,
    [CostUnit] float,
    [CostTotal] float,
    [WarrantyMonths] int
)
GO
CREATE TABLE [Manufacturers] (
    [Manufacturers_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Manufacturer_Name] nvarchar(255),
    [Street] nvarchar(255),
    [City] nvarchar(255),
    [State] nvarchar(255),
    [Zip] nvarchar(255),
    [Country] nvarchar(255),
    [WebPage] nvarchar(255),
    [OfficePhone] nvarchar(255),
    [KeyAccount] nvarchar(255),
    [KeyAccountPhone] nvarchar(255),
    [KeyAccountCellPhone] nvarchar(255),
    [KeyAccountEMail] nvarchar(255),
    [KeyAccountIM] nvarchar(255),
    [TechContact] nvarchar(255),
    [TechContactPhone] nvarchar(255),
    [TechContactCellPhone] nvarchar(255),
    [TechContactEMail] nvarchar(255),
    [TechAccountIM] nvarchar(255),
    CONSTRAINT [Unique_Manufacturer] UNIQUE ([Manufacturer_Name])
)
GO
CREATE TABLE [Vendors] (
    [Vendors_ID] int IDENTITY(1,1) PRIMARY KEY,
    [VendorName] nvarchar(255),
    [Street] nvarchar(255),
    [City] nvarchar(255),
    [State] nvarchar(255),
    [Zip] nvarchar(255),
    [Country] nvarchar(255),
    [WebPage] nvarchar(255),
    [OfficePhone] nvarchar(255),
    [KeyAccount] nvarchar(255),
    [KeyAccountPhone] nvarchar(255),
    [KeyAccountCellPhone] nvarchar(255),
    [KeyAccountEMail] nvarchar(255),
    [KeyAccountIM] nvarchar(255),
    [TechContact] nvarchar(255),
    [TechContactPhone] nvarchar(255),
    [TechContactCellPhone] nvarchar(255),
    [TechContactEMail] nvarchar(255),
    [TechAccountIM] nvarchar(255)
)
GO
CREATE TABLE [OperatingSystems] (
    [OperatingSystems_ID] int IDENTITY(1,1) PRIMARY KEY,
    [OSName] nvarchar(255),
    [ServicePack] nvarchar(255),
    [OSArchitecture] nvarchar(50),
    [OSVersion] nvarchar(50),
    [OSReleaseID] nvarchar(50)
)
GO
CREATE TABLE [Systems] (
    [Systems_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Memo] nvarchar(max),
    [OperatingSystem] nvarchar(255),
    [SystemName] nvarchar(255),
    [Purchases_ID] int,
    [Costcenters_ID] int,
    [Manufacturers_ID] int,
    [OperatingSystems_ID] int,
    [First_ScanTime] datetime,
    [Last_ScanTime] datetime,
    [RebootRequestTime] datetime,
    [ChassisType] nvarchar(255),
    [Location] nvarchar(255),
    [Serial] nvarchar(255),
    [Model] nvarchar(255),
    [IEVersion] nvarchar(255),
    [Version] nvarchar(255),
    [Memory] int,
    [MemoryMax] int,
    [MemoryBanks] int,
    [MemoryBanks_Used] int,
    [MemoryBanks_Free] int,
    [OSArchitecture] nvarchar(50),
    [OSVersion] nvarchar(50),
    [OSReleaseID] nvarchar(50),
    [ServicePack] nvarchar(255),
    [CostCenter] nvarchar(255),
    [Manufacturer] nvarchar(255),
    [PurchDate] datetime,
    [WU_All_Missing] int,
    [WU_All_Missing_MS] int,
    [WU_All_Missing_WSUS] int,
    [WU_Critical_Missing] int,
    [WU_Critical_Missing_MS] int,
    [WU_Critical_Missing_WSUS] int,
    [WU_Security_Missing] int,
    [WU_Security_Missing_MS] int,
    [WU_Security_Missing_WSUS] int,
    [Blacklist] bit NOT NULL DEFAULT 0,
    [AD_Description] nvarchar(255),
    [OS_Description] nvarchar(255),
    [DomainRole] nvarchar(255),
    [ProductKey] nvarchar(255),
    [ProductKeyOEM] nvarchar(255),
    CONSTRAINT [Unique_System] UNIQUE ([SystemName])
)
GO
CREATE TABLE [Users] (
    [Users_ID] int IDENTITY(1,1) PRIMARY KEY,
    [UserName] nvarchar(255),
    [DomainName] nvarchar(255),
    [First_ScanTime] datetime,
    [Last_ScanTime] datetime,
    [Blacklist] bit NOT NULL DEFAULT 0,
    CONSTRAINT [Unique_User] UNIQUE ([UserName], [DomainName])
)
GO
-- UserName and SystemName repeat the names of the user and the system for the affinity queries;
-- the trigger Systems_Users_Names below fills them.
CREATE TABLE [Systems_Users] (
    [Systems_Users_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Users_ID] int NOT NULL,
    [Affinity_Code] nvarchar(50),
    [Affinity_Time] datetime,
    [First_ScanTime] datetime,
    [Last_ScanTime] datetime,
    [Blacklist] bit NOT NULL DEFAULT 0,
    [UserName] nvarchar(255),
    [SystemName] nvarchar(255),
    CONSTRAINT [Systems_Users_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE,
    CONSTRAINT [Systems_Users_FK01] FOREIGN KEY ([Users_ID]) REFERENCES [Users] ([Users_ID]) ON DELETE CASCADE
)
GO
CREATE TRIGGER [Systems_Users_Names] ON [Systems_Users] AFTER INSERT AS
UPDATE [Systems_Users] SET
    [SystemName] = (SELECT [SystemName] FROM [Systems] WHERE [Systems].[Systems_ID] = [Systems_Users].[Systems_ID]),
    [UserName] = (SELECT [UserName] FROM [Users] WHERE [Users].[Users_ID] = [Systems_Users].[Users_ID])
WHERE [Systems_Users_ID] IN (SELECT [Systems_Users_ID] FROM inserted)
GO
CREATE TABLE [Tasks] (
    [Tasks_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Name] nvarchar(255),
    [Description] nvarchar(max)
)
GO
CREATE TABLE [Systems_TaskActions] (
    [Systems_TaskActions_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Tasks_ID] int NOT NULL,
    [ItemName] nvarchar(255),
    [ItemDescription] nvarchar(max),
    [Action] nvarchar(255),
    [ExitCode] nvarchar(50),
    [ExitString] nvarchar(max),
    [StartTime] datetime,
    [EndTime] datetime,
    CONSTRAINT [Systems_TaskActions_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE,
    CONSTRAINT [Systems_TaskActions_FK01] FOREIGN KEY ([Tasks_ID]) REFERENCES [Tasks] ([Tasks_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [Software] (
    [Software_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Manufacturers_ID] int,
    [ProductCode] nvarchar(255),
    [DisplayName] nvarchar(255),
    [DisplayVersion] nvarchar(255),
    [UninstallString] nvarchar(max),
    [IsUpdate] bit NOT NULL DEFAULT 0,
    [IsSystemComponent] bit NOT NULL DEFAULT 0
)
GO
CREATE TABLE [Systems_Software] (
    [Systems_Software_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Software_ID] int NOT NULL,
    [First_ScanTime] datetime,
    [Last_ScanTime] datetime,
    [InstallDate] nvarchar(50),
    [InstallLocation] nvarchar(max),
    [InstallSource] nvarchar(max),
    [LocalInstallSource] nvarchar(max),
    [UninstallString] nvarchar(max),
    [Profile] nvarchar(255),
    [Active] bit NOT NULL DEFAULT 1,
    CONSTRAINT [Systems_Software_FK02] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE,
    CONSTRAINT [Systems_Software_FK01] FOREIGN KEY ([Software_ID]) REFERENCES [Software] ([Software_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [Systems_Software_Updates] (
    [Systems_Software_Updates_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Software_ID] int,
    [ParentSoftware_ID] int,
    [Systems_Software_ID] int,
    [First_ScanTime] datetime,
    [Last_ScanTime] datetime,
    [InstallDate] nvarchar(50),
    [InstallLocation] nvarchar(max),
    [InstallSource] nvarchar(max),
    [LocalInstallSource] nvarchar(max),
    [UninstallString] nvarchar(max),
    [Profile] nvarchar(255),
    [Active] bit NOT NULL DEFAULT 1,
    CONSTRAINT [Systems_Software_Updates_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [WU] (
    [WU_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Update_ID] nvarchar(50),
    [Revision] int,
    [Title] nvarchar(1000),
    [Category] nvarchar(255),
    [LastDeploymentChangeTime] datetime,
    [Description] nvarchar(max),
    [KBArticles] nvarchar(255),
    [SupportUrl] nvarchar(1000),
    [MoreInfoUrl] nvarchar(1000)
)
GO
CREATE TABLE [Systems_WU] (
    [Systems_WU_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [WU_ID] int NOT NULL,
    [Deadline] datetime,
    [IsInstalled] bit,
    [IsManagedServer] bit,
    [IsWindowsUpdate] bit,
    CONSTRAINT [Systems_WU_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE,
    CONSTRAINT [Systems_WU_FK01] FOREIGN KEY ([WU_ID]) REFERENCES [WU] ([WU_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [WU_History] (
    [WU_History_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [WU_ID] int,
    [ActionTime] datetime,
    [Operation] nvarchar(50),
    [OperationText] nvarchar(255),
    [HResult] nvarchar(50),
    [SourceServerType] nvarchar(50),
    [ServerTypeText] nvarchar(255),
    CONSTRAINT [WU_History_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [LogicalDisks] (
    [LogicalDisks_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [DeviceID] nvarchar(50),
    [IsSystemDrive] bit,
    [FileSystem] nvarchar(50),
    [Size] bigint,
    [FreeSpace] bigint,
    [ScanDate] date,
    CONSTRAINT [LogicalDisks_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [Systems_Features] (
    [Systems_Features_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Name] nvarchar(255),
    [DisplayName] nvarchar(255),
    [InstallState] nvarchar(255),
    [Status] nvarchar(255),
    CONSTRAINT [Systems_Features_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
-- Hardware, one row per device and scan, as the agent reads it.
CREATE TABLE [HW_PhysicalDisks] (
    [HW_PhysicalDisks_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Name] nvarchar(1000),
    [Description] nvarchar(1000),
    [Manufacturer] nvarchar(1000),
    [Model] nvarchar(1000),
    [SerialNumber] nvarchar(1000),
    [FirmwareRevision] nvarchar(1000),
    [DeviceID] nvarchar(1000),
    [ConfigManagerErrorCode] nvarchar(1000),
    [Index] nvarchar(1000),
    [InterfaceType] nvarchar(1000),
    [MediaType] nvarchar(1000),
    [Partitions] nvarchar(1000),
    [PNPDeviceID] nvarchar(1000),
    [SCSIBus] nvarchar(1000),
    [SCSILogicalUnit] nvarchar(1000),
    [SCSIPort] nvarchar(1000),
    [SCSITargetId] nvarchar(1000),
    [Signature] nvarchar(1000),
    [Size] nvarchar(1000),
    [Status] nvarchar(1000),
    [TotalCylinders] nvarchar(1000),
    [TotalHeads] nvarchar(1000),
    [TotalSectors] nvarchar(1000),
    [TotalTracks] nvarchar(1000),
    [TracksPerCylinder] nvarchar(1000),
    [SectorsPerTrack] nvarchar(1000),
    CONSTRAINT [HW_PhysicalDisks_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_MemDevices] (
    [HW_MemDevices_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [PartNumber] nvarchar(1000),
    [BankLabel] nvarchar(1000),
    [Size] nvarchar(1000),
    [Speed] nvarchar(1000),
    [FormFactor] nvarchar(1000),
    [MemoryType] nvarchar(1000),
    [DataWidth] nvarchar(1000),
    [DeviceLocator] nvarchar(1000),
    CONSTRAINT [HW_MemDevices_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_BaseBoards] (
    [HW_BaseBoards_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [Product] nvarchar(1000),
    [Version] nvarchar(1000),
    [SerialNumber] nvarchar(1000),
    CONSTRAINT [HW_BaseBoards_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_Keyboards] (
    [HW_Keyboards_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [Layout] nvarchar(1000),
    [NumberOfFunctionKeys] nvarchar(1000),
    CONSTRAINT [HW_Keyboards_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_OnboardDevices] (
    [HW_OnboardDevices_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [PartNumber] nvarchar(1000),
    [DeviceType] nvarchar(1000),
    [SKUNumber] nvarchar(1000),
    CONSTRAINT [HW_OnboardDevices_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_ParallelPorts] (
    [HW_ParallelPorts_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [DeviceID] nvarchar(1000),
    CONSTRAINT [HW_ParallelPorts_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_Processors] (
    [HW_Processors_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Name] nvarchar(1000),
    [Description] nvarchar(1000),
    [DeviceID] nvarchar(1000),
    [ProcessorID] nvarchar(1000),
    [Version] nvarchar(1000),
    [Revision] nvarchar(1000),
    [AddressWidth] nvarchar(1000),
    [Architecture] nvarchar(1000),
    [NumberOfCores] nvarchar(1000),
    [NumberOfLogicalProcessors] nvarchar(1000),
    [Availability] nvarchar(1000),
    [ErrorCode] nvarchar(1000),
    [Status] nvarchar(1000),
    [CurrentClockSpeed] nvarchar(1000),
    [MaximumClockSpeed] nvarchar(1000),
    [ExternalClockSpeed] nvarchar(1000),
    [DataWidth] nvarchar(1000),
    [Family] nvarchar(1000),
    [L2CacheSize] nvarchar(1000),
    [L2CacheSpeed] nvarchar(1000),
    [L3CacheSize] nvarchar(1000),
    [L3CacheSpeed] nvarchar(1000),
    [Level] nvarchar(1000),
    [ProcessorType] nvarchar(1000),
    [Role] nvarchar(1000),
    [SocketDesignation] nvarchar(1000),
    CONSTRAINT [HW_Processors_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_SerialPorts] (
    [HW_SerialPorts_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [DeviceID] nvarchar(1000),
    [ProviderType] nvarchar(1000),
    CONSTRAINT [HW_SerialPorts_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_SoundCards] (
    [HW_SoundCards_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [ProductName] nvarchar(1000),
    CONSTRAINT [HW_SoundCards_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_VideoAdapters] (
    [HW_VideoAdapters_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [AdapterCompatibility] nvarchar(1000),
    [AdapterRAM] nvarchar(1000),
    [AdapterDAC_Type] nvarchar(1000),
    [DriverVersion] nvarchar(1000),
    [DriverDate] nvarchar(1000),
    [DriverFiles] nvarchar(1000),
    [VideoMode] nvarchar(1000),
    [VideoProcessor] nvarchar(1000),
    CONSTRAINT [HW_VideoAdapters_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_Batteries] (
    [HW_Batteries_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [DeviceID] nvarchar(1000),
    [Chemistry] nvarchar(1000),
    [Voltage] nvarchar(1000),
    CONSTRAINT [HW_Batteries_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_BIOS] (
    [HW_BIOS_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [Serial] nvarchar(1000),
    [Version] nvarchar(1000),
    CONSTRAINT [HW_BIOS_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_NetworkAdapters] (
    [HW_NetworkAdapters_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [IP_Enabled] nvarchar(1000),
    [Description] nvarchar(1000),
    [MAC] nvarchar(1000),
    [IPv4_Address] nvarchar(1000),
    [IPv6_Address] nvarchar(1000),
    [IPv4_Subnet] nvarchar(1000),
    [IPv6_Subnet] nvarchar(1000),
    [IP_Default_Gateway] nvarchar(1000),
    [IP_Gateway_Cost_Metric] nvarchar(1000),
    [DHCP_Enabled] nvarchar(1000),
    [DHCP_Server] nvarchar(1000),
    [DHCP_LeaseObtained] nvarchar(1000),
    [DHCP_LeaseExpired] nvarchar(1000),
    [Netbios_Options] nvarchar(1000),
    [DNS_Domain] nvarchar(1000),
    [DNS_Hostname] nvarchar(1000),
    [DNS_Primary] nvarchar(1000),
    [DNS_Secondary] nvarchar(1000),
    [DNS_Tertiary] nvarchar(1000),
    [DNS_DomainSuffixSearchOrder] nvarchar(1000),
    [DNS_Enabled_For_WINS] nvarchar(1000),
    [DNS_Enabled_Domain_Registration] nvarchar(1000),
    [DNS_Enabled_Full_Registration] nvarchar(1000),
    [WINS_Enable_LMHosts] nvarchar(1000),
    [WINS_Primary] nvarchar(1000),
    [WINS_Secondary] nvarchar(1000),
    [Database_Path] nvarchar(1000),
    [IP_Filter_Security_Enabled] nvarchar(1000),
    [Tcp_Window_Size] nvarchar(1000),
    CONSTRAINT [HW_NetworkAdapters_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
CREATE TABLE [HW_Enclosures] (
    [HW_Enclosures_ID] int IDENTITY(1,1) PRIMARY KEY,
    [Systems_ID] int NOT NULL,
    [Manufacturers_ID] int,
    [Description] nvarchar(1000),
    [ChassisType] nvarchar(1000),
    [LockPresent] nvarchar(1000),
    [SerialNumber] nvarchar(1000),
    [ServicePhilosophy] nvarchar(1000),
    CONSTRAINT [HW_Enclosures_FK00] FOREIGN KEY ([Systems_ID]) REFERENCES [Systems] ([Systems_ID]) ON DELETE CASCADE
)
GO
