-- System (eBook) database: what the programs' starts read in it.
-- LOCALLICENSE: the local licence row that CLS_LIC_LOCAL.ReadLicInfo looks up by FIELD12 (the encrypted object id)
-- and CLS_LocalLicense writes; every field is encrypted text (010 My.Resources PK_HOST_LIC_TABLE_SCRIPT, PK_LOCAL_*).
-- It ships empty: no licence is registered.
IF OBJECT_ID('LOCALLICENSE') IS NULL
CREATE TABLE [dbo].[LOCALLICENSE] (
    [FIELD01] NVARCHAR(500) NULL, [FIELD02] NVARCHAR(500) NULL, [FIELD03] NVARCHAR(500) NULL, [FIELD04] NVARCHAR(500) NULL,
    [FIELD05] NVARCHAR(500) NULL, [FIELD06] NVARCHAR(500) NULL, [FIELD07] NVARCHAR(500) NULL, [FIELD08] NVARCHAR(500) NULL,
    [FIELD09] NVARCHAR(500) NULL, [FIELD10] NVARCHAR(500) NULL, [FIELD11] NVARCHAR(500) NULL, [FIELD12] NVARCHAR(500) NULL,
    [FIELD13] NVARCHAR(500) NULL, [FIELD14] NVARCHAR(500) NULL, [FIELD15] NVARCHAR(500) NULL, [FIELD16] NVARCHAR(500) NULL)
GO
-- Satellite: the products whose expiry 005's BaseMenuOptions checks (CLS_License.VerifyProductExpiration) each time a
-- menu option is made, as CoreFoundation's provisioning script (ChksheetNet_CreateSharedTables) lays it out. Empty: no
-- product is registered, so none has expired.
IF OBJECT_ID('Satellite') IS NULL
CREATE TABLE [dbo].[Satellite] (
    [ProgramCode] VARCHAR(50) NOT NULL,
    [SerialKey] VARCHAR(255) NULL,
    [CreationDate] DATETIME NULL DEFAULT (GETDATE()),
    [Active] BIT NULL,
    [ExpirationDate] DATETIME NULL,
    [Version] VARCHAR(20) NULL,
    [VerificationDate] DATETIME NULL,
    [LicenseEnabled] BIT NULL DEFAULT (0))
GO
-- eBOOK_CONF_BLOQ: the books (CLS_Book.GetBook), laid out as that same script does. Program 001's CAPITULO1 copies the
-- users into the book named PassBook, whose header table (HEADER_TABLE_NAME) is PassBook_Tab: the row tag, the book,
-- the user who copied, then the columns ModFunciones.updateTabPassBook writes, in the order of its INSERT.
IF OBJECT_ID('eBOOK_CONF_BLOQ') IS NULL
CREATE TABLE [dbo].[eBOOK_CONF_BLOQ] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NAME] VARCHAR(100) NOT NULL,
    [DESCRIPTION] VARCHAR(255) NULL,
    [FULL_DESCRIPTION] VARCHAR(MAX) NULL,
    [TEMPLATE_ID] INT NULL,
    [CREATE_DATE] DATETIME NULL DEFAULT (GETDATE()),
    [CLOSE_DATE] DATETIME NULL,
    [INITIAL_FOLIO] INT NULL,
    [ACTUAL_FOLIO] INT NULL,
    [STATUS] VARCHAR(20) NULL DEFAULT ('ACTIVO'),
    [LAST_USER] VARCHAR(50) NULL,
    [LAST_MODIFICATION] DATETIME NULL,
    [REPORT1] INT NULL,
    [REPORT2] INT NULL,
    [POSITION] INT NULL,
    [IS_MONTHLY_BOOK] VARCHAR(2) NULL,
    [OPTIONAL_PROCESS] VARCHAR(255) NULL,
    [OPTIONAL_PARAMETERS] VARCHAR(255) NULL,
    [MANDATORY_PROCESS] VARCHAR(255) NULL,
    [MANDATORY_PARAMETERS] VARCHAR(255) NULL,
    [IS_VIRTUAL_BOOK] BIT NULL,
    [ISWORKSPACE] BIT NULL,
    [IS_INTERNAL_BOOK] BIT NULL,
    [IS_EXCEL_BOOK] BIT NULL,
    [PARTIAL_NAME_1] VARCHAR(50) NULL,
    [PARTIAL_NAME_2] VARCHAR(50) NULL,
    [PARTIAL_NAME_3] VARCHAR(50) NULL,
    [PARTIAL_NAME_4] VARCHAR(50) NULL,
    [PARTIAL_NAME_5] VARCHAR(50) NULL,
    [TASK_LIST_1] INT NULL,
    [TASK_LIST_2] INT NULL,
    [FOLDER] VARCHAR(255) NULL,
    [ISUSEDBYMODULE] BIT NULL,
    [MODULENAME] VARCHAR(100) NULL,
    [IdObjetoOblifatorio] INT NULL,
    [HEADER_TABLE_NAME] VARCHAR(128) NULL,
    [DETAIL_TABLE_NAME] VARCHAR(128) NULL,
    [ELIMINADO] BIT NULL DEFAULT (0),
    [projectId] INT NULL)
GO
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'PassBook')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [HEADER_TABLE_NAME]) VALUES ('PassBook', 'PassBook', 'PassBook_Tab')
GO
-- tab_mc_blqs: the book catalogue as CoreFoundation's CLS_MAESTRA reads it (GetHeaderTableName, GetDetailTableName,
-- GetBookIdbyTableName; 010 SqlSentences' trigger scripts): each book's id (CVE_BLOQ), header table (NOM_BLQ) and
-- detail table (nom_blqdet), read off the books that CLS_Book saves in eBOOK_CONF_BLOQ, under the names that
-- CLS_Book.CreateNormalBookTables gives a book whose row names no table.
IF OBJECT_ID('tab_mc_blqs') IS NULL
EXEC('CREATE VIEW [dbo].[tab_mc_blqs] AS SELECT [ID] AS [CVE_BLOQ],
    ISNULL(NULLIF([HEADER_TABLE_NAME], ''''), ''eBOOKENC'' + CAST([ID] AS VARCHAR(10))) AS [NOM_BLQ],
    ISNULL(NULLIF([DETAIL_TABLE_NAME], ''''), ''eBOOKDET'' + CAST([ID] AS VARCHAR(10))) AS [nom_blqdet]
    FROM [dbo].[eBOOK_CONF_BLOQ]')
GO
-- A902BLQ: the books as CoreFoundation's CLS_BLOQUE.GetAllDescBloques reads them (the F4 help of the book fields in 006's
-- BookHeaderForm, OPCION_14, and of the template forms): each book's id (CVE_BLOQ), name (DES_BLOQ) and status (STATUS, 'A'
-- while the book is not deleted), read off the book registry as tab_mc_blqs is.
IF OBJECT_ID('A902BLQ') IS NULL
EXEC('CREATE VIEW [dbo].[A902BLQ] AS SELECT [ID] AS [CVE_BLOQ], [NAME] AS [DES_BLOQ],
    CASE WHEN ISNULL([ELIMINADO], 0) = 0 THEN ''A'' ELSE ''B'' END AS [STATUS]
    FROM [dbo].[eBOOK_CONF_BLOQ]')
GO
-- A944TBS: the templates' fields as CoreFoundation's CLS_BLOQUE reads them (GetPlantillabyNombre, the new-book name check of
-- 006's DatabaseSetupWizard, OPCION_01: a template of that name, CVE_DOC, by NOMCMP). No part writes it: it ships empty.
IF OBJECT_ID('A944TBS') IS NULL
CREATE TABLE [dbo].[A944TBS] (
    [CVE_DOC] INT NULL,
    [CVE_TAB] INT NULL,
    [NUMCMP] INT NULL,
    [NOMCMP] NVARCHAR(100) NULL,
    [TIPFUE] INT NULL
)
GO
IF OBJECT_ID('PassBook_Tab') IS NULL
CREATE TABLE [dbo].[PassBook_Tab] (
    [typTabPassBook] NVARCHAR(50) NULL,
    [IDBook] INT NULL,
    [Usuario] NVARCHAR(10) NULL,
    [IDpersona] NVARCHAR(50) NOT NULL,
    [APELLIDOPADRE] NVARCHAR(100) NULL,
    [APELLIDOMADRE] NVARCHAR(100) NULL,
    [APELLIDOHOMBRECASADA] NVARCHAR(100) NULL,
    [NOMBRES] NVARCHAR(100) NULL,
    [APELLIDOMUJERCASADA] NVARCHAR(100) NULL,
    [FECHANAC] NVARCHAR(30) NULL,
    [LUGARNAC] NVARCHAR(100) NULL,
    [IDPERSONAS] NVARCHAR(50) NULL,
    [LinkOfficersToBook] NVARCHAR(50) NULL)
-- Report launcher (011): LaunchModule.LoadSessionVariables reads a session's variables (the report id among them) through
-- CoreFoundation's eBook.CLS_SESS_VARS.getVar, by ID_SESSIONP and VARNAME (upper case) among the rows not closed.
IF SCHEMA_ID('LORVAVEX') IS NULL EXEC('CREATE SCHEMA [LORVAVEX]')
GO
IF OBJECT_ID('LORVAVEX.EBOOK_VARS_SESSION') IS NULL
CREATE TABLE [LORVAVEX].[EBOOK_VARS_SESSION] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [ID_SESSIONP] INT NULL, [IUSUARIO] NVARCHAR(50) NULL,
    [VARNAME] NVARCHAR(100) NULL, [VARVALUE] NVARCHAR(MAX) NULL, [CREATION_DATE] DATETIME NULL DEFAULT GETDATE(), [CLOSED_DATE] DATETIME NULL)
GO
-- Stored reports: CLS_ReportBAL.GetReport (CLS_BaseConf_ReportesDAL) reads the row of an active report (ACTIVE = '1').
IF OBJECT_ID('BK_REPORT') IS NULL
CREATE TABLE [dbo].[BK_REPORT] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [NAME] NVARCHAR(200) NULL, [DESCRIPTION] NVARCHAR(MAX) NULL,
    [REPORTTYPE] INT NULL, [CONFIGURATION] NVARCHAR(MAX) NULL, [ISBASIC] BIT NULL, [SQLSTATEMENT] NVARCHAR(MAX) NULL,
    [REPORTEX] BIT NULL, [BOOKWORKSPACEID] INT NULL, [STOREDPROCEDURE] NVARCHAR(200) NULL, [ISACTIVE] NVARCHAR(1) NULL,
    [ISCOMMONTEMPLATE] BIT NULL, [GENERATEXLS] BIT NULL, [GENERATEXML] BIT NULL, [IDMAILHELP] INT NULL,
    [ActualizarPorPrilaza] BIT NULL, [ACTIVE] NVARCHAR(1) NULL DEFAULT '1')
GO
-- Attached files (CLS_FileAttach): a report's .rpt file is the newest row of ProgramSec 'CONF_REPORTES' for its id.
IF OBJECT_ID('EF_FileAttach') IS NULL
CREATE TABLE [dbo].[EF_FileAttach] (
    [Id] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [FileName] NVARCHAR(260) NULL, [FileSize] INT NULL, [AttachDate] DATETIME NULL,
    [ContentType] NVARCHAR(100) NULL, [ProgramSec] NVARCHAR(50) NULL, [IdSec] INT NULL, [FileData] VARBINARY(MAX) NULL)
GO
-- Dashboards' questions (CLS_DashboardQuestionDAL): the variables a dashboard (ID_CONF) asks for before it runs.
IF OBJECT_ID('DashboardQuestion') IS NULL
CREATE TABLE [dbo].[DashboardQuestion] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [VARIABLE] NVARCHAR(100) NULL, [DESCRIPCION] NVARCHAR(200) NULL,
    [TIPO_DATO] NVARCHAR(50) NULL, [TABLADATO] NVARCHAR(100) NULL, [CAMPO] NVARCHAR(100) NULL, [COMPARATIVO] NVARCHAR(20) NULL,
    [DEFVALUE] NVARCHAR(200) NULL, [ID_CONF] INT NULL, [HELPID] INT NULL, [ENVIRONMENTVARIABLE] INT NULL,
    [Obligatorio] BIT NULL, [SoloLectura] BIT NULL, [FiltroPadre] NVARCHAR(100) NULL, [AyudaMultiple] BIT NULL)
GO
-- conf_doc: the templates as CoreFoundation's eBOOK.DataLayer.CLS_CONF_DOC reads them (LoadFromDatabase: the columns it
-- reads, by Cve_Doc) and 010 GLOBAL's template searches list them (Cve_Doc, Desc_Doc, by Cve_Bloq). Empty: templates are
-- saved through the server procedure p_Conf_doc, which is in no part.
IF OBJECT_ID('conf_doc') IS NULL
CREATE TABLE [dbo].[conf_doc] (
    [Cve_Doc] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [tipo] INT NULL, [desc_doc] NVARCHAR(255) NULL, [ult_pasw] NVARCHAR(50) NULL,
    [ult_acc] DATETIME NULL, [alto_pnlenc] INT NULL, [reporte] NVARCHAR(255) NULL, [padre] INT NULL, [cve_bloq] INT NULL,
    [estatus] NVARCHAR(1) NULL, [common] INT NULL, [Version] NVARCHAR(50) NULL)
GO
-- PRB_BLOQUE: the blocks that CoreFoundation's CLS_CONFIGIMPORTEXCEL and ModConfig look up by description ("Consulta",
-- "Reportes") and code (I_BLOQUE, codigo, and the table kinds tiptablas), for the import windows. Empty.
IF OBJECT_ID('PRB_BLOQUE') IS NULL
CREATE TABLE [dbo].[PRB_BLOQUE] (
    [I_BLOQUE] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [codigo] INT NULL, [Desc_Bloque] NVARCHAR(100) NULL, [tiptablas] NVARCHAR(100) NULL)
GO
-- ebs_FilterCatalog: the questions of the reports (003 CLS_ReportQuestionDAL's Insert, Update, Delete and reads), that
-- CLS_ReportBAL.Save writes with each report (006 OPCION_21, the department's auxiliary reports).
IF OBJECT_ID('ebs_FilterCatalog') IS NULL
CREATE TABLE [dbo].[ebs_FilterCatalog] (
    [Id] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [FilterName] NVARCHAR(100) NULL, [FilterPrompt] NVARCHAR(200) NULL,
    [FieldType] NVARCHAR(50) NULL, [FieldTable] NVARCHAR(100) NULL, [FieldName] NVARCHAR(100) NULL, [CompareType] NVARCHAR(20) NULL,
    [DefaultValue] NVARCHAR(200) NULL, [ReportId] INT NULL, [HelpId] INT NULL, [EnvironmentVariableId] INT NULL,
    [Obligatorio] BIT NULL, [SoloLectura] BIT NULL, [FiltroPadre] NVARCHAR(100) NULL, [AyudaMultiple] BIT NULL)
GO
