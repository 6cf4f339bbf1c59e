-- Pass database: the users, groups and positions that the login members of CLS_USUARIO (010 Classes, 001) read,
-- the systems list and the permission tables that CLS_PERMISOS reads for the user who logs in. Empty.
IF OBJECT_ID('XP_USUARIOS') IS NULL
CREATE TABLE [dbo].[XP_USUARIOS] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Inicial] NVARCHAR(10) NOT NULL,
    [Nombre] NVARCHAR(100) NOT NULL,
    [Login] NVARCHAR(50) NOT NULL,
    [Pass] NVARCHAR(500) NULL,
    [Email] NVARCHAR(100) NULL,
    [Codigo] NVARCHAR(50) NULL,
    [Puesto] INT NOT NULL DEFAULT 0,
    [Jefe] INT NULL,
    [Nivel] INT NOT NULL DEFAULT 99,
    [DiaLIni] INT NOT NULL DEFAULT 1,
    [DiaLFin] INT NOT NULL DEFAULT 31,
    [HoraIni] DATETIME NULL,
    [HoraFin] DATETIME NULL,
    [DiasLaborales] NVARCHAR(7) NULL,
    [UseEmail] INT NULL DEFAULT 0,
    [GroupId] INT NULL,
    [Group_Code] NVARCHAR(50) NULL,
    [Position_Code] NVARCHAR(50) NULL,
    [ADUserGUID] NVARCHAR(50) NULL)
GO
IF OBJECT_ID('XP_PERMISOS') IS NULL
CREATE TABLE [dbo].[XP_PERMISOS] ([UserID] INT NOT NULL, [Permiso] INT NULL)
GO
IF OBJECT_ID('GroupUser') IS NULL
CREATE TABLE [dbo].[GroupUser] ([GroupId] INT NOT NULL, [UserId] INT NOT NULL, [CreatorId] INT NULL)
GO
IF OBJECT_ID('grupos') IS NULL
CREATE TABLE [dbo].[grupos] (
    [grupo_id] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [clave] NVARCHAR(50) NOT NULL,
    [grupo] NVARCHAR(100) NULL,
    [nivel] INT NULL,
    [diaini] INT NULL,
    [diafin] INT NULL,
    [dias] NVARCHAR(7) NULL,
    [horaini] DATETIME NULL,
    [horafin] DATETIME NULL)
GO
IF OBJECT_ID('TAB_PUESTOS_RH') IS NULL
CREATE TABLE [dbo].[TAB_PUESTOS_RH] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CLAVE] NVARCHAR(50) NOT NULL,
    [DESCRIP] NVARCHAR(100) NULL,
    [NIVEL] INT NULL,
    [DIAINI] INT NULL,
    [DIAFIN] INT NULL,
    [DIAS] NVARCHAR(7) NULL,
    [HORAINI] DATETIME NULL,
    [HORAFIN] DATETIME NULL)
GO
IF OBJECT_ID('TPUESTOS') IS NULL
CREATE TABLE [dbo].[TPUESTOS] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Clave] NVARCHAR(50) NOT NULL,
    [Descripcion] NVARCHAR(100) NULL,
    [Nivel] INT NULL,
    [DIAINI] INT NULL,
    [DIAFIN] INT NULL,
    [DIAS] NVARCHAR(7) NULL,
    [HORAINI] DATETIME NULL,
    [HORAFIN] DATETIME NULL,
    [License] NVARCHAR(100) NULL)
GO
IF OBJECT_ID('IN_Sistema') IS NULL
CREATE TABLE [dbo].[IN_Sistema] ([Id] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [Clave] NVARCHAR(50) NOT NULL, [Sistema] NVARCHAR(100) NULL)
GO
IF OBJECT_ID('SEG_SISTEMA') IS NULL
CREATE TABLE [dbo].[SEG_SISTEMA] ([ID_SIST] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [SIGL_SIST] NVARCHAR(50) NOT NULL)
GO
IF OBJECT_ID('SEG_USUARIO') IS NULL
CREATE TABLE [dbo].[SEG_USUARIO] (
    [ID_USUA] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [LOGI_USUA] NVARCHAR(50) NOT NULL UNIQUE,
    [NOMB_USUA] NVARCHAR(100) NULL,
    [APEP_USUA] NVARCHAR(100) NULL,
    [APEM_USUA] NVARCHAR(100) NULL)
GO
IF OBJECT_ID('SEG_USUARIO_GRUPO') IS NULL
CREATE TABLE [dbo].[SEG_USUARIO_GRUPO] ([ID_GROU] BIGINT NOT NULL, [ID_USUA] BIGINT NOT NULL)
GO
IF OBJECT_ID('SEG_USUA_SIST') IS NULL
CREATE TABLE [dbo].[SEG_USUA_SIST] ([ID_USUA] BIGINT NOT NULL, [id_puesto] BIGINT NULL, [id_sist] BIGINT NOT NULL)
GO
IF OBJECT_ID('SEG_PERMISOS_USUARIO') IS NULL
CREATE TABLE [dbo].[SEG_PERMISOS_USUARIO] ([ID_USUA] BIGINT NOT NULL, [ID_SIST] BIGINT NOT NULL, [ID_PERM] BIGINT NOT NULL)
GO
IF OBJECT_ID('SEG_PERMISOS_PUES') IS NULL
CREATE TABLE [dbo].[SEG_PERMISOS_PUES] ([ID_PUES] BIGINT NOT NULL, [ID_SIST] BIGINT NOT NULL, [ID_PERM] BIGINT NOT NULL)
GO
IF OBJECT_ID('SEG_PERMISOS_GRUPO') IS NULL
CREATE TABLE [dbo].[SEG_PERMISOS_GRUPO] ([ID_GROU] BIGINT NOT NULL, [ID_SIST] BIGINT NOT NULL, [ID_PERM] BIGINT NOT NULL)
GO
-- Program 001 DORVOVIK.NET. PARAM_UPLPV: the client/supplier codes that RecordEditorForm (key PWC100012) edits through
-- a SqlCommandBuilder, which needs the key. Clts: the stations per system that SystemMaintenanceForm (key PWC100013)
-- edits the same way. PassBook_User: the users that CAPITULO1 (CLS_USUARIO.UpdateBookPassBook) copies into the
-- PassBook book, with the columns ModFunciones.updateTabPassBook reads (UserName: CLS_USUARIO.Update's filter). Empty.
IF OBJECT_ID('PARAM_UPLPV') IS NULL
CREATE TABLE [dbo].[PARAM_UPLPV] ([COD_CLIPRV] NVARCHAR(20) NOT NULL PRIMARY KEY, [NOM_CLIPRV] NVARCHAR(100) NULL, [OBSERVACIONES] NVARCHAR(200) NULL)
GO
IF OBJECT_ID('Clts') IS NULL
CREATE TABLE [dbo].[Clts] ([ID_Sistema] INT NOT NULL, [C_ciclico] INT NOT NULL, [Estacion] NVARCHAR(50) NULL, PRIMARY KEY ([ID_Sistema], [C_ciclico]))
GO
IF OBJECT_ID('PassBook_User') IS NULL
CREATE TABLE [dbo].[PassBook_User] (
    [UserName] NVARCHAR(10) NULL,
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
GO
-- Log_Estaciones: what SystemMaintenanceForm (key PWC100013) runs, with the signed-in user's id, the system, the cyclic
-- code and a note, when it adds a station; it keeps them in Clts_Log.
IF OBJECT_ID('Clts_Log') IS NULL
CREATE TABLE [dbo].[Clts_Log] (
    [ID] INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserID] INT NOT NULL,
    [ID_Sistema] INT NOT NULL,
    [C_ciclico] INT NOT NULL,
    [Observaciones] NVARCHAR(200) NULL,
    [Fecha] DATETIME NULL DEFAULT (GETDATE()))
GO
IF OBJECT_ID('Log_Estaciones') IS NOT NULL DROP PROCEDURE [dbo].[Log_Estaciones]
GO
CREATE PROCEDURE [dbo].[Log_Estaciones] @UserID INT, @ID_Sistema INT, @C_ciclico INT, @Observaciones NVARCHAR(200) AS
INSERT INTO [dbo].[Clts_Log] ([UserID], [ID_Sistema], [C_ciclico], [Observaciones]) VALUES (@UserID, @ID_Sistema, @C_ciclico, @Observaciones)
GO
-- SYSTEM and Permission: the systems and their numbered permissions that CoreFoundation's DORVOVIK data layer reads and
-- writes (CLS_System by Code, CLS_Permission by SystemId and ButtonIndex); the project's verification (008
-- VerifyProjectDatabases) registers the signature-cycle and integrator systems there. PermissionByUser: the
-- permission a user holds (CLS_Permission.CreateSystemPermission updates it).
IF OBJECT_ID('SYSTEM') IS NULL
CREATE TABLE [dbo].[SYSTEM] (
    [iSystemId] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [Code] NVARCHAR(50) NOT NULL, [Description] NVARCHAR(255) NULL,
    [WorkingPath] NVARCHAR(255) NULL)
GO
IF OBJECT_ID('Permission') IS NULL
CREATE TABLE [dbo].[Permission] (
    [Id] INT IDENTITY(1,1) NOT NULL PRIMARY KEY, [Name] NVARCHAR(255) NULL, [ButtonIndex] INT NOT NULL, [SystemId] INT NOT NULL)
GO
IF OBJECT_ID('PermissionByUser') IS NULL
CREATE TABLE [dbo].[PermissionByUser] ([Id] INT NOT NULL, [Permission] INT NULL)
GO
