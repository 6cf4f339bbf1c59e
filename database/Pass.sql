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
-- USUARIOS: the users as CLS_PUESTO.Delete reads them (IdPuesto, their position), so that a position that a user holds
-- is not deleted.
IF OBJECT_ID('USUARIOS') IS NULL
EXEC('CREATE VIEW [dbo].[USUARIOS] AS SELECT [ID], [Login], [Puesto] AS [IdPuesto] FROM [dbo].[XP_USUARIOS]')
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
-- The user groups that 010's CLS_GROUP (and CLS_USUARIO through it) reads and writes in grupos and GroupUser, each
-- procedure taking its arguments in the order its caller sends them. Hours come day-first ("dd/MM/yyyy HH:mm", the
-- date part 01/01/0001 when unset) and only their hour is kept, as 001's own CLS_GROUP stores it.
-- SP_LISTAR_GROUP: CLS_GROUP.GetAllGroupsDbPass (GetAllGroups_). ID, Clave, Descripcion come first (xPWC320010 and
-- xPWC100012 read them by position); DESCRIPCION_GROUP for xPWC100011, ClaveConvocatoria and Titulo for xPWC290010's grid.
IF OBJECT_ID('SP_LISTAR_GROUP') IS NOT NULL DROP PROCEDURE [dbo].[SP_LISTAR_GROUP]
GO
CREATE PROCEDURE [dbo].[SP_LISTAR_GROUP] AS
SELECT [grupo_id] AS [ID], [clave] AS [Clave], [grupo] AS [Descripcion], [grupo] AS [DESCRIPCION_GROUP],
    [clave] AS [ClaveConvocatoria], [grupo] AS [Titulo] FROM [dbo].[grupos]
GO
-- SP_INSERTAR_GRUPO1: CLS_GROUP.Insert; gives the new group's id.
IF OBJECT_ID('SP_INSERTAR_GRUPO1') IS NOT NULL DROP PROCEDURE [dbo].[SP_INSERTAR_GRUPO1]
GO
CREATE PROCEDURE [dbo].[SP_INSERTAR_GRUPO1] @CLAVE NVARCHAR(50), @DESCRIPCION NVARCHAR(100), @NIVEL INT, @DIAINI INT, @DIAFIN INT,
    @DIAS NVARCHAR(7), @HORAINI NVARCHAR(20), @HORAFIN NVARCHAR(20) AS
INSERT INTO [dbo].[grupos] ([clave], [grupo], [nivel], [diaini], [diafin], [dias], [horaini], [horafin])
VALUES (@CLAVE, @DESCRIPCION, @NIVEL, @DIAINI, @DIAFIN, @DIAS, RIGHT(@HORAINI, 5), RIGHT(@HORAFIN, 5))
SELECT CAST(SCOPE_IDENTITY() AS INT)
GO
-- SP_ACTUALIZAR_GRUPO: CLS_GROUP.Update; the group is the one of the code sent last.
IF OBJECT_ID('SP_ACTUALIZAR_GRUPO') IS NOT NULL DROP PROCEDURE [dbo].[SP_ACTUALIZAR_GRUPO]
GO
CREATE PROCEDURE [dbo].[SP_ACTUALIZAR_GRUPO] @DESCRIPCION NVARCHAR(100), @NIVEL INT, @DIAINI INT, @DIAFIN INT, @DIAS NVARCHAR(7),
    @HORAINI NVARCHAR(20), @HORAFIN NVARCHAR(20), @CLAVE NVARCHAR(50) AS
UPDATE [dbo].[grupos] SET [grupo] = @DESCRIPCION, [nivel] = @NIVEL, [diaini] = @DIAINI, [diafin] = @DIAFIN, [dias] = @DIAS,
    [horaini] = RIGHT(@HORAINI, 5), [horafin] = RIGHT(@HORAFIN, 5) WHERE [clave] = @CLAVE
GO
-- SP_ELIMINAR_GRUPO: CLS_GROUP.Delete(Code) sends the group's code, Delete(IdGroup) (xPWC290010's delete) its id.
IF OBJECT_ID('SP_ELIMINAR_GRUPO') IS NOT NULL DROP PROCEDURE [dbo].[SP_ELIMINAR_GRUPO]
GO
CREATE PROCEDURE [dbo].[SP_ELIMINAR_GRUPO] @GRUPO NVARCHAR(50) AS
DELETE FROM [dbo].[grupos] WHERE [clave] = @GRUPO OR CONVERT(NVARCHAR(50), [grupo_id]) = @GRUPO
GO
-- SP_ELIMINAR_USER_RELATION_GROUP: CLS_GROUP.Delete (both), the group's users.
IF OBJECT_ID('SP_ELIMINAR_USER_RELATION_GROUP') IS NOT NULL DROP PROCEDURE [dbo].[SP_ELIMINAR_USER_RELATION_GROUP]
GO
CREATE PROCEDURE [dbo].[SP_ELIMINAR_USER_RELATION_GROUP] @GroupId INT AS
DELETE FROM [dbo].[GroupUser] WHERE [GroupId] = @GroupId
GO
-- SP_RECUPERAR_IDGRUPO_CLAVE: CLS_GROUP.GetIdGroup, which names the database ('DBPASS', this one) before the code.
IF OBJECT_ID('SP_RECUPERAR_IDGRUPO_CLAVE') IS NOT NULL DROP PROCEDURE [dbo].[SP_RECUPERAR_IDGRUPO_CLAVE]
GO
CREATE PROCEDURE [dbo].[SP_RECUPERAR_IDGRUPO_CLAVE] @BASE NVARCHAR(50), @CLAVE NVARCHAR(50) AS
SELECT [grupo_id] FROM [dbo].[grupos] WHERE [clave] = @CLAVE
GO
-- SP_RECUPERAR_GROUPSIDS_BY_USERID: CLS_GROUP.GroupsIdsByUserId (CLS_USUARIO.GroupsInfo, CLS_PERMISOS).
IF OBJECT_ID('SP_RECUPERAR_GROUPSIDS_BY_USERID') IS NOT NULL DROP PROCEDURE [dbo].[SP_RECUPERAR_GROUPSIDS_BY_USERID]
GO
CREATE PROCEDURE [dbo].[SP_RECUPERAR_GROUPSIDS_BY_USERID] @UserId INT AS
SELECT [GroupId] AS [ID_GROUPS] FROM [dbo].[GroupUser] WHERE [UserId] = @UserId
GO
-- SP_RECUPERAR_TODADAS_RELACIONES_USUARIO_GRUPO: CLS_GROUP.GetAllRelations.
IF OBJECT_ID('SP_RECUPERAR_TODADAS_RELACIONES_USUARIO_GRUPO') IS NOT NULL DROP PROCEDURE [dbo].[SP_RECUPERAR_TODADAS_RELACIONES_USUARIO_GRUPO]
GO
CREATE PROCEDURE [dbo].[SP_RECUPERAR_TODADAS_RELACIONES_USUARIO_GRUPO] AS
SELECT [GroupId], [UserId], [CreatorId] FROM [dbo].[GroupUser]
GO
-- SP_RECUPERAR_GRUPO: CLS_GROUP.GetGroupByIdDbPass (GetGroupById_), read by CLS_GROUP.GetGroup.
IF OBJECT_ID('SP_RECUPERAR_GRUPO') IS NOT NULL DROP PROCEDURE [dbo].[SP_RECUPERAR_GRUPO]
GO
CREATE PROCEDURE [dbo].[SP_RECUPERAR_GRUPO] @Id INT AS
SELECT [grupo_id] AS [ID_GROUPS], [clave] AS [CLAVE_GROUP], [grupo] AS [DESCRIPCION_GROUP], [nivel] AS [NIVEL], [diaini] AS [DIAINI],
    [diafin] AS [DIAFIN], [horaini] AS [HORAINI], [horafin] AS [HORAFIN], [dias] AS [DIAS] FROM [dbo].[grupos] WHERE [grupo_id] = @Id
GO
-- SP_RECUPERAR_GRUPO_BY_ID: CLS_GROUP.GetGroupByIdDbMinetra, read by CLS_GROUP.GetGroupDbMinetra (ID_GROUP).
IF OBJECT_ID('SP_RECUPERAR_GRUPO_BY_ID') IS NOT NULL DROP PROCEDURE [dbo].[SP_RECUPERAR_GRUPO_BY_ID]
GO
CREATE PROCEDURE [dbo].[SP_RECUPERAR_GRUPO_BY_ID] @Id INT AS
SELECT [grupo_id] AS [ID_GROUP], [clave] AS [CLAVE_GROUP], [grupo] AS [DESCRIPCION_GROUP], [nivel] AS [NIVEL], [diaini] AS [DIAINI],
    [diafin] AS [DIAFIN], [horaini] AS [HORAINI], [horafin] AS [HORAFIN], [dias] AS [DIAS] FROM [dbo].[grupos] WHERE [grupo_id] = @Id
GO
-- SP_RECUPERAR_GRUPO_BY_CLAVE: CLS_GROUP.GetGroupByCodeDbPass (GetGroupByCode_, read by GetGroup: ID_GROUPS) and
-- GetGroupByCodeDbMinetra (read by GetGroupDbMinetra: ID_GROUP).
IF OBJECT_ID('SP_RECUPERAR_GRUPO_BY_CLAVE') IS NOT NULL DROP PROCEDURE [dbo].[SP_RECUPERAR_GRUPO_BY_CLAVE]
GO
CREATE PROCEDURE [dbo].[SP_RECUPERAR_GRUPO_BY_CLAVE] @CLAVE NVARCHAR(50) AS
SELECT [grupo_id] AS [ID_GROUPS], [grupo_id] AS [ID_GROUP], [clave] AS [CLAVE_GROUP], [grupo] AS [DESCRIPCION_GROUP], [nivel] AS [NIVEL],
    [diaini] AS [DIAINI], [diafin] AS [DIAFIN], [horaini] AS [HORAINI], [horafin] AS [HORAFIN], [dias] AS [DIAS]
FROM [dbo].[grupos] WHERE [clave] = @CLAVE
GO
-- TB_FAQ_SUBJECTS: the subjects of the FAQ tool (010 frmFAQSubjects, opened by Preguntas: the subject's key, given by
-- the window, and its name). Empty.
IF OBJECT_ID('TB_FAQ_SUBJECTS') IS NULL
CREATE TABLE [dbo].[TB_FAQ_SUBJECTS] ([ID_SUBJECT] INT NOT NULL PRIMARY KEY, [NM_SUBJECT] NVARCHAR(200) NULL)
GO
