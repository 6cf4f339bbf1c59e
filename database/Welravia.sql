-- Welravia database: what the programs' starts read in it.
-- Configuration: the client configuration that CoreFoundation's Welravia.DataLayer.CLS_CONFIG99 reads (GetConfig:
-- SELECT TOP(1) * FROM Configuration) and writes (Insert/Update); columns as CLS_WelraviaConfigurationInfo.FieldName
-- names them, typed as GetConfig(Row) reads them (the S/N flags as text) and sized as Insert's parameters.
IF OBJECT_ID('Configuration') IS NULL
CREATE TABLE [dbo].[Configuration] (
    [Id] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Nombre] NVARCHAR(150) NULL,
    [Direccion] NVARCHAR(150) NULL,
    [Empresa] NVARCHAR(150) NULL,
    [NombreImg] NVARCHAR(150) NULL,
    [Imagen] VARBINARY(MAX) NULL,
    [SmtpServer] NVARCHAR(100) NULL,
    [SmtpPort] INT NULL,
    [SmtpLogin] NVARCHAR(50) NULL,
    [SmtpPass] NVARCHAR(50) NULL,
    [SmtpSSL] NVARCHAR(1) NULL,
    [AdminEmail] NVARCHAR(300) NULL,
    [RespAvisos] INT NULL,
    [RespDias] INT NULL,
    [RespDirect] NVARCHAR(100) NULL,
    [BackupFrecuency] INT NOT NULL DEFAULT 0,
    [LogoFileName] NVARCHAR(500) NULL,
    [LogoFileData] VARBINARY(MAX) NULL,
    [IsProxy] NVARCHAR(1) NULL,
    [ProxyServer] NVARCHAR(100) NULL,
    [ProxyPort] INT NULL,
    [ProxyDomain] NVARCHAR(100) NULL,
    [ProxyLogin] NVARCHAR(50) NULL,
    [ProxyPass] NVARCHAR(50) NULL,
    [IsTraining] NVARCHAR(1) NULL,
    [LastProductionProjectId] INT NULL,
    [OptionTypeId] INT NOT NULL DEFAULT 0,
    [UserName] NVARCHAR(50) NULL,
    [CultureFormat] NVARCHAR(50) NULL,
    [Theme] NVARCHAR(100) NULL,
    [BitacoraDays] INT NULL,
    [BitacoraStorage] INT NULL)
GO
-- First run: one row with no client name. 006's start reads the first row without a null check
-- (MainCoverForm.DefaultCilent); a blank Nombre is what makes 006 open the client setup xESC320010. BackupFrecuency and OptionTypeId are the two columns GetConfig(Row) converts with CInt: 0 (Nunca).
IF NOT EXISTS (SELECT Id FROM [dbo].[Configuration])
INSERT INTO [dbo].[Configuration] ([BackupFrecuency], [OptionTypeId]) VALUES (0, 0)
GO
-- The menu (NIVMEN00) and its permission rows per user (NIVSEG00), position (NIVSEGPUESTO00) and group
-- (NIVSEGGRUPO00) that CoreFoundation's CLS_NIVMEN00 and CLS_MenuPermitions read and write (program 001's key
-- ESC150011, xESC150011), as CoreFoundation's own provisioning script (ChksheetNet_CreateDefaultData_CreatwelraVia)
-- lays them out. Empty.
IF OBJECT_ID('NIVMEN00') IS NULL
CREATE TABLE [dbo].[NIVMEN00] (
    [NIVMENI0] NUMERIC(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NIVMENP0] NUMERIC(18,0) NULL,
    [NIVMENC0] INT NULL,
    [NIVMENN0] VARCHAR(100) NULL,
    [NIVMEND0] VARCHAR(255) NULL,
    [NIVMENB0] BIT NULL DEFAULT (1),
    [NIVMENS0] INT NULL,
    [NIVMENB1] BIT NULL,
    [NIVMENC1] VARCHAR(50) NULL,
    [NIVMENN1] VARCHAR(100) NULL)
GO
IF OBJECT_ID('NIVSEG00') IS NULL
CREATE TABLE [dbo].[NIVSEG00] ([NIVSEGI0] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [NIVSEGC0] VARCHAR(20) NOT NULL, [NIVSEGS0] NUMERIC(18,0) NOT NULL)
GO
IF OBJECT_ID('NIVSEGUYVARIA00') IS NULL
CREATE TABLE [dbo].[NIVSEGUYVARIA00] ([NIVSEGUD0] NUMERIC(18,0) NOT NULL)
GO
IF OBJECT_ID('NIVSEGPUESTO00') IS NULL
CREATE TABLE [dbo].[NIVSEGPUESTO00] ([CLAVEPUESTO] VARCHAR(20) NOT NULL, [NIVSEGS0] NUMERIC(18,0) NOT NULL)
GO
IF OBJECT_ID('NIVSEGGRUPO00') IS NULL
CREATE TABLE [dbo].[NIVSEGGRUPO00] ([CLAVEGRUPO] VARCHAR(20) NOT NULL, [NIVSEGS0] NUMERIC(18,0) NOT NULL)
GO
-- The scheduled tasks' log (task_list_log) that CoreFoundation's Welravia.DataLayer.CLS_TASKLIST_LOG writes (Insert)
-- and reads (findBy), and the task log viewer SC280020 lists; columns as those two name them. Empty.
IF OBJECT_ID('task_list_log') IS NULL
CREATE TABLE [dbo].[task_list_log] ([taskList_id] INT NULL, [taskList_Name] VARCHAR(100) NULL, [item_Id] INT NULL,
    [item_desc] VARCHAR(255) NULL, [item_Order] INT NULL, [event_Type] INT NULL, [event_Date] DATETIME NULL,
    [event_Desc] VARCHAR(1000) NULL, [event_Result] INT NULL, [event_User] VARCHAR(50) NULL)
GO
-- Bitacora: the activity log that CoreFoundation's Welravia.DataLayer.CLS_Bitacora writes on the Welravia connection each
-- time a window opens (PushBitacora: the columns of its INSERT; LogID is what scope_identity() gives back) and reads
-- (ExisteEnBitacora by LogDate and LogType; GetSimpleReport also reads LogDateSt).
IF OBJECT_ID('Bitacora') IS NULL
CREATE TABLE [dbo].[Bitacora] (
    [LogID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [UserID] INT NULL, [LogDate] DATETIME NULL, [LogDateSt] VARCHAR(25) NULL,
    [LogType] INT NULL, [LogMessage] NVARCHAR(MAX) NULL, [StationName] NVARCHAR(100) NULL, [formDesktop] NVARCHAR(100) NULL,
    [formName] NVARCHAR(100) NULL, [initials] NVARCHAR(10) NULL, [elementType] INT NULL, [Version] NVARCHAR(50) NULL,
    [nombre] NVARCHAR(100) NULL)
GO
-- Task lists (the task-list windows, 006 key EBC760010): their headers as 010 GLOBAL.STATEMENTS reads and writes them
-- through CLS_TASKLIST_HDR (the INSERT's columns; ID is the CAST(SCOPE_IDENTITY()) it gives back), their items as
-- CLS_TASKLIST_DET writes them (TASK_LIST_DET; LAST_EXECUTION keeps its default) and reads them (VW_TASK_LIST_DET, the
-- same thirteen columns); their run log is task_list_log, above.
IF OBJECT_ID('TBETUDSTASK_HDR') IS NULL
CREATE TABLE [dbo].[TBETUDSTASK_HDR] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [CODE] NVARCHAR(50) NULL, [NAME] NVARCHAR(100) NULL, [DESCRIPTION] NVARCHAR(255) NULL,
    [ENABLED] INT NULL, [CREATIONUSER] NVARCHAR(50) NULL, [CREATIONDATE] DATETIME NULL, [STEP] INT NULL, [ISSILENCEMODE] INT NULL)
GO
IF OBJECT_ID('TASK_LIST_DET') IS NULL
CREATE TABLE [dbo].[TASK_LIST_DET] (
    [TASK_LIST_ID] INT NOT NULL, [ITEM_ID] INT NULL, [ITEM_DESC] NVARCHAR(255) NULL, [ITEM_TYPE_ID] INT NULL,
    [ITEM_PARAM] NVARCHAR(MAX) NULL, [ITEM_ORDER] INT NOT NULL, [ITEM_NEXT_SUCC] INT NULL, [ITEM_NEXT_FAIL] INT NULL,
    [ENABLED_STATUS] INT NULL, [EXECUTION_STATUS] INT NULL, [LAST_EXECUTION] DATETIME NULL, [INPUT_VARIABLES] NVARCHAR(MAX) NULL,
    [OUTPUT_VARIABLES] NVARCHAR(MAX) NULL)
GO
IF OBJECT_ID('VW_TASK_LIST_DET') IS NULL
EXEC('CREATE VIEW [dbo].[VW_TASK_LIST_DET] AS SELECT [TASK_LIST_ID], [ITEM_ID], [ITEM_DESC], [ITEM_TYPE_ID], [ITEM_PARAM], [ITEM_ORDER],
    [ITEM_NEXT_SUCC], [ITEM_NEXT_FAIL], [ENABLED_STATUS], [EXECUTION_STATUS], [LAST_EXECUTION], [INPUT_VARIABLES], [OUTPUT_VARIABLES]
    FROM [dbo].[TASK_LIST_DET]')
GO
