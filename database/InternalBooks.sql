-- The internal books (System database): each public IInternalBook class of CoreFoundation that the project's verification
-- (CLS_Book_Verification.ExecuteBookVerification) verifies. Their templates are saved through the server procedure
-- p_Conf_doc, which is in no part, so each book ships here as CLS_Book and CLS_MAESTRA would have made it: its row in
-- the book registry (no template: TEMPLATE_ID 0, so the verification keeps the book as it is), its header table (the
-- book's name: CLS_MAESTRA's fixed header columns, then the header fields of the book's GetTemplateFieldStruct and the
-- columns its data layer writes and reads) and its detail table (the name and _DOCS: the fixed detail columns and the
-- detail fields). Run by create.sh after System.sql.
-- Meses (CLS_MesesBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Meses')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Meses', 'Meses del año', 0, 1, 1, 1, 'Meses', 'Meses_DOCS')
GO
IF OBJECT_ID('Meses') IS NULL CREATE TABLE [dbo].[Meses] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Idice] INT, [Descripcion] NVARCHAR(100), [seltab] NVARCHAR(100))
GO
IF OBJECT_ID('Meses_DOCS') IS NULL CREATE TABLE [dbo].[Meses_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Anios (CLS_AniosBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Anios')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Anios', 'Años', 0, 1, 1, 1, 'Anios', 'Anios_DOCS')
GO
IF OBJECT_ID('Anios') IS NULL CREATE TABLE [dbo].[Anios] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Anio] INT)
GO
IF OBJECT_ID('Anios_DOCS') IS NULL CREATE TABLE [dbo].[Anios_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- TiposDeCuenta (CLS_TiposDeCuentaBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'TiposDeCuenta')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('TiposDeCuenta', 'Tipos de cuenta contable', 0, 1, 1, 1, 'TiposDeCuenta', 'TiposDeCuenta_DOCS')
GO
IF OBJECT_ID('TiposDeCuenta') IS NULL CREATE TABLE [dbo].[TiposDeCuenta] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [consecutivo] INT, [TipoCuenta] NVARCHAR(100), [nombre] NVARCHAR(100))
GO
IF OBJECT_ID('TiposDeCuenta_DOCS') IS NULL CREATE TABLE [dbo].[TiposDeCuenta_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- eTipoMovimiento (CLS_TipoMovimientosBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'eTipoMovimiento')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('eTipoMovimiento', 'Tipos de movimiento', 0, 1, 1, 1, 'eTipoMovimiento', 'eTipoMovimiento_DOCS')
GO
IF OBJECT_ID('eTipoMovimiento') IS NULL CREATE TABLE [dbo].[eTipoMovimiento] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [consecutivo] INT, [nombre] NVARCHAR(100))
GO
IF OBJECT_ID('eTipoMovimiento_DOCS') IS NULL CREATE TABLE [dbo].[eTipoMovimiento_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- ClaveBusqueda (CLS_ClaveBusquedaBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'ClaveBusqueda')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('ClaveBusqueda', 'Claves de búsqueda de pólizas', 0, 1, 1, 1, 'ClaveBusqueda', 'ClaveBusqueda_DOCS')
GO
IF OBJECT_ID('ClaveBusqueda') IS NULL CREATE TABLE [dbo].[ClaveBusqueda] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [CveBusqueda] NVARCHAR(100), [Descripcion] NVARCHAR(100), [CveEquivContpaq] NVARCHAR(100), [TipoPolizaSAT] NVARCHAR(100))
GO
IF OBJECT_ID('ClaveBusqueda_DOCS') IS NULL CREATE TABLE [dbo].[ClaveBusqueda_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- AyudaTablerosCrystal (CLS_AyudaTablerosCrystalBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'AyudaTablerosCrystal')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('AyudaTablerosCrystal', 'Ayudas de tableros Crystal', 0, 1, 1, 1, 'AyudaTablerosCrystal', 'AyudaTablerosCrystal_DOCS')
GO
IF OBJECT_ID('AyudaTablerosCrystal') IS NULL CREATE TABLE [dbo].[AyudaTablerosCrystal] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [AyudaId] INT, [MENU_ORDEN] INT, [Valor] NVARCHAR(100), [Descripcion] NVARCHAR(100))
GO
IF OBJECT_ID('AyudaTablerosCrystal_DOCS') IS NULL CREATE TABLE [dbo].[AyudaTablerosCrystal_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iForumTopic (CLS_ForumTopic), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iForumTopic')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iForumTopic', 'Temas del foro', 0, 1, 1, 1, 'iForumTopic', 'iForumTopic_DOCS')
GO
IF OBJECT_ID('iForumTopic') IS NULL CREATE TABLE [dbo].[iForumTopic] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Name] NVARCHAR(100), [Description] NVARCHAR(100), [ENABLED] INT)
GO
IF OBJECT_ID('iForumTopic_DOCS') IS NULL CREATE TABLE [dbo].[iForumTopic_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- eAccountingSystem (CLS_AccountingSystemBAL), version 4.4.6.5
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'eAccountingSystem')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('eAccountingSystem', '', 0, 1, 1, 1, 'eAccountingSystem', 'eAccountingSystem_DOCS')
GO
IF OBJECT_ID('eAccountingSystem') IS NULL CREATE TABLE [dbo].[eAccountingSystem] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Clave] NVARCHAR(255), [Descripcion] NVARCHAR(255), [MinetraFramework] NVARCHAR(70), [Rfc] INT, [Curp] INT, [RepresentanteLegal] INT, [Ciudad] INT, [Colonia] INT, [CodigoPostal] INT, [Calle] INT, [Telefono] INT, [numeroExterior] INT, [NumeroInterior] INT, [MinetraDaysInYear] INT, [MinetraCurrentYear] INT, [MinetraDaysOfFebruary] INT, [MinetraFirstDayFirstWeekInYear] INT, [MinetraTypeOfContract] INT, [MinetraDayOfWithdrawal] INT, [MinetraDaysForPayment] INT, [MinetraIncomeAccountFrozenBalance] INT, [MinetraDefaultKitCode] INT, [MinetraCostKitCode] INT, [MinetraHomeDeliveredKitKode] INT, [Activo] NVARCHAR(1), [LogicoEliminado] NVARCHAR(1), [IdBookPolizas] INT, [IdBookSaldos] INT, [IdBookPresupuestos] INT, [IdCapturaContable] INT, [IdCatalogoCuentas] INT, [IdCatalogoDeptos] INT, [Nombre] NVARCHAR(255), [IdBalanzaComprobacion] INT, [IdPolizasPorFecha] INT, [IdPolizasXFechaResumen] INT, [IdAuxAnual] INT, [IdAuxMensual] INT, [BookRelacionCuentaDepto] INT, [IdBalanzaComprobacionAnual] INT, [IdAuxiliarMensualDepto] INT, [IdAuxiliarMensualDeptoNivel] INT, [IdAuxiliarAnualDepto] INT, [IdAuxiliarAnualDeptoNivel] INT, [IdPolizasXFechaResumenDepto] INT, [IdEstadoResultados] INT, [IdEstadoResultadosxDepto] INT, [IdBalanceGeneral] INT, [EsEmpresaConsolidadora] NVARCHAR(255), [lBloquearEditarPolizas] NVARCHAR(255), [Id] AS ([CVE_ENC]))
GO
IF OBJECT_ID('eAccountingSystem_DOCS') IS NULL CREATE TABLE [dbo].[eAccountingSystem_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Configuracione_Libros_Invitado (CLS_AppExtAssemblyBookConfig), version 5.2.3.3
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Configuracione_Libros_Invitado')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Configuracione_Libros_Invitado', 'Libro para configurar más campos para capturar los libros generados por las aplicaciones extendidas.', 0, 1, 1, 1, 'Configuracione_Libros_Invitado', 'Configuracione_Libros_Invitado_DOCS')
GO
IF OBJECT_ID('Configuracione_Libros_Invitado') IS NULL CREATE TABLE [dbo].[Configuracione_Libros_Invitado] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Tipo_App_Extendida] NVARCHAR(50), [Libro_Invitado] NVARCHAR(50), [Documentacion_Libro_Invitado] NVARCHAR(500), [Es_Tolerante_Book] BIT, [AssemblyName] NVARCHAR(255), [AssemblyBookId] INT, [AssemblyBookName] NVARCHAR(255), [AssemblyBookDescription] NVARCHAR(500))
GO
IF OBJECT_ID('Configuracione_Libros_Invitado_DOCS') IS NULL CREATE TABLE [dbo].[Configuracione_Libros_Invitado_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [id] NVARCHAR(50), [Campo_App_Extendida] NVARCHAR(50), [Campo_Libro_Invitado] NVARCHAR(50), [Documentacion_Campo] NVARCHAR(500), [AssemblyField] NVARCHAR(128), [BookField] NVARCHAR(128), [SectionType] INT, [FieldDocumentation] NVARCHAR(500))
GO
-- Evento Especial (CLS_BookSpecialEvent), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Evento Especial')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Evento Especial', 'Permite definir eventos en función de campos anotados dentro del libro', 0, 1, 1, 1, 'Evento Especial', 'Evento Especial_DOCS')
GO
IF OBJECT_ID('Evento Especial') IS NULL CREATE TABLE [dbo].[Evento Especial] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [EventName] NVARCHAR(50), [EventDescription] NVARCHAR(50), [BookDelegateName] NVARCHAR(50), [EventValue] NVARCHAR(100), [att_criteria] NVARCHAR(400), [proc_criteria] NVARCHAR(400))
GO
IF OBJECT_ID('Evento Especial_DOCS') IS NULL CREATE TABLE [dbo].[Evento Especial_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- CfgTreeStruct (CLS_BookTreeStructCfg), version 20211026
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'CfgTreeStruct')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('CfgTreeStruct', 'Configuracion TreeStruct', 0, 1, 1, 1, 'CfgTreeStruct', 'CfgTreeStruct_DOCS')
GO
IF OBJECT_ID('CfgTreeStruct') IS NULL CREATE TABLE [dbo].[CfgTreeStruct] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Code] NVARCHAR(50), [Title] NVARCHAR(50), [Description] NVARCHAR(50), [BookName] NVARCHAR(50), [ParentFieldName] NVARCHAR(50), [ParentCode] NVARCHAR(50), [FieldName_Prefix] NVARCHAR(50), [FieldDescription_Prefix] NVARCHAR(50), [ValueExp_Prefix] NVARCHAR(50), [HideInBase_Prefix] NVARCHAR(50), [CodeGenerator_Prefix] NVARCHAR(50), [PropertyID_A_Prefix] NVARCHAR(50), [Lenght_Prefix] NVARCHAR(50))
GO
IF OBJECT_ID('CfgTreeStruct_DOCS') IS NULL CREATE TABLE [dbo].[CfgTreeStruct_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Estructura de Arbol de los Libros (CLS_BookTreeStructField), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Estructura de Arbol de los Libros')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Estructura de Arbol de los Libros', 'Configuracion de Estructura de arboles', 0, 1, 1, 1, 'Estructura de Arbol de los Libros', 'Estructura de Arbol de los Libros_DOCS')
GO
IF OBJECT_ID('Estructura de Arbol de los Libros') IS NULL CREATE TABLE [dbo].[Estructura de Arbol de los Libros] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [ParFieldId] INT, [FieldName] NVARCHAR(50), [FieldDescription] NVARCHAR(50), [ParFieldCode] INT)
GO
IF OBJECT_ID('Estructura de Arbol de los Libros_DOCS') IS NULL CREATE TABLE [dbo].[Estructura de Arbol de los Libros_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Variables globales (CLS_BOOK_GLOVALVARIABLES), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Variables globales')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Variables globales', 'Variables globales para llenar desde anota', 0, 1, 1, 1, 'Variables globales', 'Variables globales_DOCS')
GO
IF OBJECT_ID('Variables globales') IS NULL CREATE TABLE [dbo].[Variables globales] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [PARAM_DESC] NVARCHAR(50), [BOOKFIELD] NVARCHAR(50))
GO
IF OBJECT_ID('Variables globales_DOCS') IS NULL CREATE TABLE [dbo].[Variables globales_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iProcess (CLS_Button), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iProcess')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iProcess', 'Configuracion de Procesos', 0, 1, 1, 1, 'iProcess', 'iProcess_DOCS')
GO
IF OBJECT_ID('iProcess') IS NULL CREATE TABLE [dbo].[iProcess] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Code] NVARCHAR(50), [Color] INT, [Prompt] NVARCHAR(100), [ProgramName] INT, [ProgramSectionName] NVARCHAR(50), [MessageBox] NVARCHAR(500), [CheckVal] INT, [FieldTrack] NVARCHAR(500), [ServerCommand] NVARCHAR(500), [Connection] NVARCHAR(500), [FormName] NVARCHAR(500), [LocalCommand] INT, [RequireSave] INT, [iProcess_CreatedBy] NVARCHAR(500), [IconUri] INT, [ImageUri] INT, [ButtonImage] NVARCHAR(50), [iProcess_Modified] NVARCHAR(50), [eProgramName] NVARCHAR(50), [eProgramSectionName] NVARCHAR(50), [eProcessType] INT, [eOrder] INT, [ExeFullPath] NVARCHAR(500), [StoredProcedure] NVARCHAR(500), [ePrompt] NVARCHAR(100), [eDescription] NVARCHAR(500), [eIconPath] NVARCHAR(500), [ExeParameters] NVARCHAR(500), [OptionType] INT, [IdOptionType] NVARCHAR(50), [IdConfiguracion] INT, [MinetraParameters] NVARCHAR(500), [UpdateAfterExecution] INT, [Enabled] INT, [GroupKey] NVARCHAR(50))
GO
IF OBJECT_ID('iProcess_DOCS') IS NULL CREATE TABLE [dbo].[iProcess_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iButtonsGroup (CLS_ButtonsGroup_BAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iButtonsGroup')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iButtonsGroup', 'Configuracion de Grupos de botones.', 0, 1, 1, 1, 'iButtonsGroup', 'iButtonsGroup_DOCS')
GO
IF OBJECT_ID('iButtonsGroup') IS NULL CREATE TABLE [dbo].[iButtonsGroup] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Clave] NVARCHAR(50), [Nombre] NVARCHAR(50), [Descripcion] NVARCHAR(500))
GO
IF OBJECT_ID('iButtonsGroup_DOCS') IS NULL CREATE TABLE [dbo].[iButtonsGroup_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iCatalogoConfig (CLS_CatalogoConfigBAL), version 4.0.9.2
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iCatalogoConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iCatalogoConfig', 'Configuracion de Catalogos', 0, 1, 1, 1, 'iCatalogoConfig', 'iCatalogoConfig_DOCS')
GO
IF OBJECT_ID('iCatalogoConfig') IS NULL CREATE TABLE [dbo].[iCatalogoConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] AS ([CVE_ENC]), [Code] NVARCHAR(50), [Description] NVARCHAR(500), [IdTreeConfig] INT, [Letter] INT, [Name] NVARCHAR(255), [IdCatalog] INT)
GO
IF OBJECT_ID('iCatalogoConfig_DOCS') IS NULL CREATE TABLE [dbo].[iCatalogoConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iCicloDeFirmas (CLS_CicloDeFirmasBAL), version 4.4.6.7
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iCicloDeFirmas')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iCicloDeFirmas', 'Configuracion de Ciclo de Firmas.', 0, 1, 1, 1, 'iCicloDeFirmas', 'iCicloDeFirmas_DOCS')
GO
IF OBJECT_ID('iCicloDeFirmas') IS NULL CREATE TABLE [dbo].[iCicloDeFirmas] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Nombre de la plantilla: (Formalidades a Solicitar Actualización) / (Tablas de Códigos) / (Guía de Avalúo, Definiciones y Ejemplos) / (Guía de Avalúo, Insumos y procedimientos) / (Planos y Entregables) / (Planos y Entregables para Catastros no integrados) / (Tipologías Avalúos) / (Ajustes de comparables)] NVARCHAR(50), [Id de plantilla] INT, [Instruccion para el ciclo de firmas] INT, [IdPlantillaConOrigen] INT, [Ciclo Firmas de Políticas] INT, [Fecha de inicio de Políticas Pendientes] DATETIME, [Fecha Fin de Políticas Pendientes] DATETIME, [Ver políticas posterior a Fecha de Inicio (1) o Últimas No Firmadas(0)?] INT, [dato_fechaactualiz] DATETIME, [Cambio] INT, [Fec_Cread] DATETIME, [Fec_Activ] DATETIME, [Estado] INT, [Fec_Cierr] DATETIME, [Numero_de_aparacion] INT, [Tipo_de_vigencia] INT, [Id] AS ([CVE_ENC]), [Clave] NVARCHAR(50), [BookId] INT, [Descripcion] NVARCHAR(500), [Name] NVARCHAR(100), [TipodeCiclo] INT, [PermitirCancelar] BIT, [PermitirDescartar] BIT, [ProcesoTerminalCiclo] INT, [UseSchedule] BIT, [ScheduleId] INT, [ActivarFirmaLote] BIT, [AutoFinalizaProceso] BIT, [ReporteLotes] INT, [ActivaDevolucion] BIT, [ReporteDevolucion] INT, [CamposValidacionSustitucion] NVARCHAR(500))
GO
IF OBJECT_ID('iCicloDeFirmas_DOCS') IS NULL CREATE TABLE [dbo].[iCicloDeFirmas_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iCicloDocDescartado (CLS_CicloDocDescartadoBAL), version 4.4.6.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iCicloDocDescartado')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iCicloDocDescartado', 'Documentos descartados.', 0, 1, 1, 1, 'iCicloDocDescartado', 'iCicloDocDescartado_DOCS')
GO
IF OBJECT_ID('iCicloDocDescartado') IS NULL CREATE TABLE [dbo].[iCicloDocDescartado] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Código del documento] NVARCHAR(50), [Nombre del documento] NVARCHAR(50), [IdDocumento] INT, [BookId] INT)
GO
IF OBJECT_ID('iCicloDocDescartado_DOCS') IS NULL CREATE TABLE [dbo].[iCicloDocDescartado_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iCicloDocDevuelto (CLS_CicloDocDevueltoBAL), version 4.4.7.7
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iCicloDocDevuelto')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iCicloDocDevuelto', 'Documentos Devueltos.', 0, 1, 1, 1, 'iCicloDocDevuelto', 'iCicloDocDevuelto_DOCS')
GO
IF OBJECT_ID('iCicloDocDevuelto') IS NULL CREATE TABLE [dbo].[iCicloDocDevuelto] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [TD_IdMotivoDevDocumento] NVARCHAR(50), [TD_MotivoDevDocumento] NVARCHAR(50), [TD_Nombre] DATETIME, [TD_IdEtapaFutura] NVARCHAR(50), [TD_prilazaTipoNR] NVARCHAR(1), [TD_CicloCalidad] NVARCHAR(50), [TD_IdTareaEspColec] NVARCHAR(50), [TD_prilazaTareasVigentes] NVARCHAR(50), [TD_prilazaTareasHistoricas] NVARCHAR(50), [TD_TareasEspecificas] NVARCHAR(10), [CicloId] INT, [GrupoFirmanteId] INT, [FechaDevolucion] DATETIME, [Iniciales] NVARCHAR(50), [MotivoDevolucion] NVARCHAR(500), [OrdenPasoDestino] INT, [OrdenPasoOrigen] INT, [ClaveSerie] NVARCHAR(50), [FolioSerie] INT, [DescripcionDevolucion] NVARCHAR(500))
GO
IF OBJECT_ID('iCicloDocDevuelto_DOCS') IS NULL CREATE TABLE [dbo].[iCicloDocDevuelto_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [TD_Comentarios] NVARCHAR(50), [TD_Observaciones] NVARCHAR(50), [TD_Valor] DECIMAL(18,2), [TD_Referencia] NVARCHAR(50), [IdDocto] INT, [BookNumId] INT, [Cancelado] INT, [FolioSerieDevuelto] INT)
GO
-- Template padrão de configuração (CLS_CommonTemplateConfigBook), version 0.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Template padrão de configuração')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Template padrão de configuração', 'Template padrão de configuração de objectos da aplicação', 0, 1, 1, 1, 'Template padrão de configuração', 'Template padrão de configuração_DOCS')
GO
IF OBJECT_ID('Template padrão de configuração') IS NULL CREATE TABLE [dbo].[Template padrão de configuração] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [NomeTemplateAutomatico] NVARCHAR(50), [IdBook] INT, [Template Actual:] NVARCHAR(50), [CARACTER_NUMERO] NVARCHAR(50))
GO
IF OBJECT_ID('Template padrão de configuração_DOCS') IS NULL CREATE TABLE [dbo].[Template padrão de configuração_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Template padrão de relatórios (CLS_CommonTemplateReportBook), version 0.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Template padrão de relatórios')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Template padrão de relatórios', 'Template padrão de relatório de objectos da aplicação', 0, 1, 1, 1, 'Template padrão de relatórios', 'Template padrão de relatórios_DOCS')
GO
IF OBJECT_ID('Template padrão de relatórios') IS NULL CREATE TABLE [dbo].[Template padrão de relatórios] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [utilizador] INT, [IdBook] INT, [IdView] INT, [OrderByFields] INT, [Template_ActualName] INT, [Change_Pages] INT, [Printer_ModeName] INT, [Decimal_Mask] INT, [Template Actual:] NVARCHAR(50))
GO
IF OBJECT_ID('Template padrão de relatórios_DOCS') IS NULL CREATE TABLE [dbo].[Template padrão de relatórios_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- LOCKING_FIELDS_BOOK (CLS_ComplementaryTemplateControls), version 0.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'LOCKING_FIELDS_BOOK')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('LOCKING_FIELDS_BOOK', 'Livro dos campos de bloqueio dos principais templates', 0, 1, 1, 1, 'LOCKING_FIELDS_BOOK', 'LOCKING_FIELDS_BOOK_DOCS')
GO
IF OBJECT_ID('LOCKING_FIELDS_BOOK') IS NULL CREATE TABLE [dbo].[LOCKING_FIELDS_BOOK] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [IdControl] INT, [ControlName] NVARCHAR(50), [ControlDescription] INT, [FormCallID] INT, [NomeTemplateAutomatico] INT, [BlockType] INT, [ControlType] INT, [InternalBlock] INT, [SourceType] INT, [SourceId] INT, [ControlBlockTemplateName] NVARCHAR(1000), [DefaultValue] INT)
GO
IF OBJECT_ID('LOCKING_FIELDS_BOOK_DOCS') IS NULL CREATE TABLE [dbo].[LOCKING_FIELDS_BOOK_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [Field_Name] NVARCHAR(50), [Control_Name] NVARCHAR(50))
GO
-- iDBConnection (005 xEBC730011's servers, users and machines; 003 CLS_DatabaseConnection, which is no IInternalBook, so
-- the verification leaves it alone): the columns that class writes and reads; Id is the row's key, written after the insert.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iDBConnection')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iDBConnection', 'Conexiones a bases de datos', 0, 1, 1, 1, 'iDBConnection', 'iDBConnection_DOCS')
GO
IF OBJECT_ID('iDBConnection') IS NULL CREATE TABLE [dbo].[iDBConnection] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] INT, [Database] NVARCHAR(128), [DatabaseType] INT, [Password] NVARCHAR(128), [ProgramName] NVARCHAR(100), [ProgramSectionName] NVARCHAR(100), [Server] NVARCHAR(255), [UserName] NVARCHAR(128))
GO
IF OBJECT_ID('iDBConnection_DOCS') IS NULL CREATE TABLE [dbo].[iDBConnection_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iDirectoryConfig (CLS_ContactDirectoryConfigBAL), version 4.2.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iDirectoryConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iDirectoryConfig', 'Configuracion de Directorios', 0, 1, 1, 1, 'iDirectoryConfig', 'iDirectoryConfig_DOCS')
GO
IF OBJECT_ID('iDirectoryConfig') IS NULL CREATE TABLE [dbo].[iDirectoryConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [iDirectoryCode] NVARCHAR(50), [iDirectoryName] NVARCHAR(50), [iDirectoryDescription] NVARCHAR(500), [iDirectoryBaseData] INT, [iDirectoryTableName] INT, [BookId] INT, [Code] NVARCHAR(255), [Description] NVARCHAR(255), [IsPublic] INT, [Name] NVARCHAR(255), [Id] AS ([CVE_ENC]))
GO
IF OBJECT_ID('iDirectoryConfig_DOCS') IS NULL CREATE TABLE [dbo].[iDirectoryConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Dashboard (CLS_DashboardBAL), version v1.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Dashboard')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Dashboard', 'Books - CLS_DashboardBAL', 0, 1, 1, 1, 'Dashboard', 'Dashboard_DOCS')
GO
IF OBJECT_ID('Dashboard') IS NULL CREATE TABLE [dbo].[Dashboard] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] NVARCHAR(50), [Nombre] NVARCHAR(200), [XMLName] NVARCHAR(MAX), [XMLContent] NVARCHAR(MAX), [DBRebind] BIT, [Estado_idEstado] INT, [Eliminado] INT, [name] NVARCHAR(200), [description] NVARCHAR(500), [UpdateByPrilaza] BIT, [DashboardType] INT, [ReloadInterval] INT)
GO
IF OBJECT_ID('Dashboard_DOCS') IS NULL CREATE TABLE [dbo].[Dashboard_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- eControlLayout (CLS_eControlLayout_BAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'eControlLayout')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('eControlLayout', 'Almacena los layouts de las formas para los usuarios y layouts por defecto.', 0, 1, 1, 1, 'eControlLayout', 'eControlLayout_DOCS')
GO
IF OBJECT_ID('eControlLayout') IS NULL CREATE TABLE [dbo].[eControlLayout] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [FormName] NVARCHAR(255), [LayoutName] NVARCHAR(255), [ExtraKey] NVARCHAR(255), [LayoutXml] NVARCHAR(MAX), [IsDefault] BIT, [Id] AS ([CVE_ENC]), [UserLogin] NVARCHAR(50), [fha_adicion] AS ([FHA_ALTA]))
GO
IF OBJECT_ID('eControlLayout_DOCS') IS NULL CREATE TABLE [dbo].[eControlLayout_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iEmailTemplate (CLS_EmailTemplate), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iEmailTemplate')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iEmailTemplate', 'Plantillas de correo electrónico', 0, 1, 1, 1, 'iEmailTemplate', 'iEmailTemplate_DOCS')
GO
IF OBJECT_ID('iEmailTemplate') IS NULL CREATE TABLE [dbo].[iEmailTemplate] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Name] NVARCHAR(100), [EmailSender] NVARCHAR(200), [DisplayName] NVARCHAR(200), [Subject] NVARCHAR(500), [Body] NVARCHAR(4000), [ProgramSec] NVARCHAR(100), [IdSec] INT, [SendViaWebService] BIT)
GO
IF OBJECT_ID('iEmailTemplate_DOCS') IS NULL CREATE TABLE [dbo].[iEmailTemplate_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iGruposFirmantes (CLS_GruposFirmantesBAL), version 4.1.0.5
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iGruposFirmantes')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iGruposFirmantes', 'Configuracion de Grupos de firmantes.', 0, 1, 1, 1, 'iGruposFirmantes', 'iGruposFirmantes_DOCS')
GO
IF OBJECT_ID('iGruposFirmantes') IS NULL CREATE TABLE [dbo].[iGruposFirmantes] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Iniciales] NVARCHAR(50), [Nombre] NVARCHAR(50), [Descripcion] NVARCHAR(500), [CicloDescripcion] INT, [Cargo] INT, [Campo3] INT, [Campo4] DATETIME, [Campo5] NVARCHAR(500), [Campo6] NVARCHAR(500), [Campo7] NVARCHAR(500), [Campo8] NVARCHAR(500), [Campo9] NVARCHAR(500), [Campo10] NVARCHAR(500), [Clave] NVARCHAR(50), [OrdenJerarquico] INT, [CicloId] INT, [PasoFlujoTrabajo] INT, [FiltroId] INT, [DirDigitalizador] NVARCHAR(255), [ActivarFirma] BIT, [ActivarCancelar] BIT, [ActivarDescartar] BIT, [ActivarAnticipar] BIT, [ActivarSustitucion] BIT, [DigiFileDelete] BIT)
GO
IF OBJECT_ID('iGruposFirmantes_DOCS') IS NULL CREATE TABLE [dbo].[iGruposFirmantes_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION (CLS_HEADERDETAILBOOKIMPORT), version 2.9.14.4
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION', ' MODIFICAR CABECERA-DETALLE-ENTRADA-DEVOLUCION ', 0, 1, 1, 1, 'MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION', 'MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION_DOCS')
GO
IF OBJECT_ID('MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION') IS NULL CREATE TABLE [dbo].[MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [CAB_ENTRADA_DEVOLUCION] NVARCHAR(50), [IMP_CABECERA_ENTRADA_DEV] NVARCHAR(50), [IMP_DETALLE_ENTRADA_DEV] NVARCHAR(50))
GO
IF OBJECT_ID('MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION_DOCS') IS NULL CREATE TABLE [dbo].[MODIFY_CABECERA_DETALLE_ENT_DEVOLUCION_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [PREC_IVAC] NVARCHAR(50), [DESCUENTO] NVARCHAR(50), [O_IM] NVARCHAR(50))
GO
-- iHistorialDeFirmas (CLS_HistorialDeFirmasBAL), version 4.4.6.1
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iHistorialDeFirmas')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iHistorialDeFirmas', 'Historial de firmas del documento.', 0, 1, 1, 1, 'iHistorialDeFirmas', 'iHistorialDeFirmas_DOCS')
GO
IF OBJECT_ID('iHistorialDeFirmas') IS NULL CREATE TABLE [dbo].[iHistorialDeFirmas] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [WF_DocumentoBookId] NVARCHAR(50), [FechaVisto] DATETIME, [Iniciales] NVARCHAR(50), [GrupoFirmante] INT, [IdDocumento] INT, [IdCiclo] INT, [FirmaEncriptada] NVARCHAR(MAX), [Cancelada] BIT, [FechaCancelacion] DATETIME, [GrupoOrden] INT, [DocumentoBookId] INT, [OrdenPaso] INT, [Devuelto] BIT)
GO
IF OBJECT_ID('iHistorialDeFirmas_DOCS') IS NULL CREATE TABLE [dbo].[iHistorialDeFirmas_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iCicloFirmaAnticipo (CLS_iCicloFirmaAnticipoBAL), version 1.0.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iCicloFirmaAnticipo')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iCicloFirmaAnticipo', 'Anticipo de firmas.', 0, 1, 1, 1, 'iCicloFirmaAnticipo', 'iCicloFirmaAnticipo_DOCS')
GO
IF OBJECT_ID('iCicloFirmaAnticipo') IS NULL CREATE TABLE [dbo].[iCicloFirmaAnticipo] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [IdCarta] NVARCHAR(112), [Ciclo] NVARCHAR(300), [DocID] INT, [Firmante] INT, [Nivel] INT, [IdTarea] INT, [UsuarioDestino] INT, [Referencia] NVARCHAR(112), [Estatus] INT, [Observaciones] NVARCHAR(40), [Iniciales] NVARCHAR(50), [MotivoAnticipo] NVARCHAR(500), [FechaAnticipo] DATETIME, [CicloId] INT, [GrupoFirmanteId] INT, [OrdenPasoOrigen] INT, [OrdenPasoDestino] INT, [ClaveSerie] NVARCHAR(50), [FolioSerie] INT, [DescripcionAnticipo] NVARCHAR(500))
GO
IF OBJECT_ID('iCicloFirmaAnticipo_DOCS') IS NULL CREATE TABLE [dbo].[iCicloFirmaAnticipo_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [CreationDate] DATETIME, [UsuarioOrigen] INT, [Departamento] INT, [Prioridad] INT, [FechaLimiteIncr] DATETIME, [Cancelado] INT, [IdDocto] INT, [BookNumId] INT, [FolioSerieAnticipo] INT, [Procesado] INT)
GO
-- iCicloFirmaDocNotas (CLS_iCicloFirmaDocNotasBAL), version 4.4.7.2
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iCicloFirmaDocNotas')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iCicloFirmaDocNotas', 'Book para almacenar las Notas/Observaciones de cada Documento en el ciclo de firmas.', 0, 1, 1, 1, 'iCicloFirmaDocNotas', 'iCicloFirmaDocNotas_DOCS')
GO
IF OBJECT_ID('iCicloFirmaDocNotas') IS NULL CREATE TABLE [dbo].[iCicloFirmaDocNotas] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] INT, [IdCiclo] INT, [IdDocumento] INT, [Comment] NVARCHAR(112), [Nombre] NVARCHAR(300), [CreationDate] DATETIME, [BookIdDoc] INT, [ClaveUsuario] NVARCHAR(50), [Nota] NVARCHAR(MAX), [Cancelado] BIT)
GO
IF OBJECT_ID('iCicloFirmaDocNotas_DOCS') IS NULL CREATE TABLE [dbo].[iCicloFirmaDocNotas_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iDigitalizador_Doctos (CLS_iDigitalizador_DoctosBAL), version 4.0.9.5
-- (iDigitalizador_Doctos_TV and iDigitalizador_Doctos_Bajas_TV are added by the verification itself: AlterTable_iDigitalizador.)
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iDigitalizador_Doctos')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iDigitalizador_Doctos', 'Digitalizador de archivos adjuntos durante el ciclo de firmas.', 0, 1, 1, 1, 'iDigitalizador_Doctos', 'iDigitalizador_Doctos_DOCS')
GO
IF OBJECT_ID('iDigitalizador_Doctos') IS NULL CREATE TABLE [dbo].[iDigitalizador_Doctos] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [iDigitalizador_Doctos_IdentificadorArchivo] NVARCHAR(60), [iDigitalizador_Doctos_Estatus] NVARCHAR(60), [iDigitalizador_Doctos_UsuarioRegistroId] BIT, [iDigitalizador_Doctos_UsuarioRegistroName] BIT, [iDigitalizador_Doctos_FechaRegistro] NVARCHAR(250), [iDigitalizador_Doctos_UsuarioBajaId] NVARCHAR(112), [iDigitalizador_Doctos_UsuarioBajaName] BIT, [iDigitalizador_Doctos_FechaBaja] BIT, [iDigitalizador_Doctos_Motivo_Baja] INT, [CicloId] INT, [GrupoFirmanteId] INT, [Descripcion] NVARCHAR(500), [ArchivoDir] NVARCHAR(500), [FileSize] NVARCHAR(50), [FileData] VARBINARY(MAX), [DocId] INT, [BookId] INT, [FileType] NVARCHAR(50), [FileName] NVARCHAR(255), [FileDeleted] BIT)
GO
IF OBJECT_ID('iDigitalizador_Doctos_DOCS') IS NULL CREATE TABLE [dbo].[iDigitalizador_Doctos_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iIntegradorConfig (CLS_IntegradorConfigBAL), version 1.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iIntegradorConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iIntegradorConfig', 'Configuracion de Integrador', 0, 1, 1, 1, 'iIntegradorConfig', 'iIntegradorConfig_DOCS')
GO
IF OBJECT_ID('iIntegradorConfig') IS NULL CREATE TABLE [dbo].[iIntegradorConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Descripcion] NVARCHAR(255), [ConnectionString] NVARCHAR(50), [Consulta] NVARCHAR(500), [ActualizarProyecto] INT, [Destino] INT, [PadreId] INT, [id] AS ([CVE_ENC]), [Tabla] NVARCHAR(50), [Activo] INT, [BookName] INT, [InternalBookIdOrigen] INT, [UsuarioActualizacion] INT, [Empresa] INT, [Campus] INT, [Bodega] INT, [UsuarioCreacion] INT, [FechaCreacion] INT, [FechaActualizacion] INT, [Clave] NVARCHAR(255), [Nombre] NVARCHAR(255), [BookWork] INT, [ViewWork] INT, [StageMigrate] INT, [ScheduleLog] INT, [ShowEmailButton] BIT, [SysAdd] INT, [NoAdd] INT, [SysEdit] INT, [NoEdit] INT, [SysDelete] INT, [NoDelete] INT, [SysTracing] INT, [NoTracing] INT, [SysTools] INT, [NoTools] INT, [TipoCifra] BIT, [Iden] INT)
GO
IF OBJECT_ID('iIntegradorConfig_DOCS') IS NULL CREATE TABLE [dbo].[iIntegradorConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iIntegradorPestanas (CLS_IntegradorPestanasBAL), version 4.0.4.2
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iIntegradorPestanas')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iIntegradorPestanas', 'Pestañas del Integrador', 0, 1, 1, 1, 'iIntegradorPestanas', 'iIntegradorPestanas_DOCS')
GO
IF OBJECT_ID('iIntegradorPestanas') IS NULL CREATE TABLE [dbo].[iIntegradorPestanas] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] AS ([CVE_ENC]), [IdConfig] NVARCHAR(50), [NombrePagina] NVARCHAR(500), [Tabla] NVARCHAR(50), [TablaCOID] INT, [IdReporte] INT, [MostrarRegistro] INT, [Ordenacion] INT, [Asc] NVARCHAR(50), [BookId] INT, [PageName] NVARCHAR(100), [PageDescription] NVARCHAR(500), [RelationType] INT, [RelationField] NVARCHAR(100), [IdConfiguracion] INT, [ViewId] INT, [OrderIndex] INT, [CampoPadreRelacional] NVARCHAR(100))
GO
IF OBJECT_ID('iIntegradorPestanas_DOCS') IS NULL CREATE TABLE [dbo].[iIntegradorPestanas_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- eIntegratorConfig (CLS_IntegratorConfig_BAL), version 0.0.1
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'eIntegratorConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('eIntegratorConfig', 'Configuración eIntegrator', 0, 1, 1, 1, 'eIntegratorConfig', 'eIntegratorConfig_DOCS')
GO
IF OBJECT_ID('eIntegratorConfig') IS NULL CREATE TABLE [dbo].[eIntegratorConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] INT, [Clave de Configuración] NVARCHAR(50), [Encabezado de Columnas] NVARCHAR(500), [ReadOnly] BIT, [RefreshButton] BIT, [FilterButton] BIT, [SearchButton] INT, [AddButton] INT, [EditButton] INT, [DeleteButton] INT, [CustomButton1] INT, [CustomButton2] INT, [CustomButton3] INT, [PrintButton] BIT, [Key] NVARCHAR(50), [Name] NVARCHAR(100), [Description] NVARCHAR(500), [ShowEmailButton] BIT, [SummaryTypeNum] BIT, [UseSchedule] BIT, [BookName] NVARCHAR(100), [ViewKey] NVARCHAR(50), [ScheduleKey] NVARCHAR(50), [AddProcessId] INT, [EditProcessId] INT, [DeleteProcessId] INT, [RefreshDataTime] INT, [AllowUsercustomization] BIT)
GO
IF OBJECT_ID('eIntegratorConfig_DOCS') IS NULL CREATE TABLE [dbo].[eIntegratorConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- MailReportRelationBAL (CLS_MailReportRelationBAL), version 4.0.4.3
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'MailReportRelationBAL')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('MailReportRelationBAL', 'Building the connection between the the available mail reports pipeline', 0, 1, 1, 1, 'MailReportRelationBAL', 'MailReportRelationBAL_DOCS')
GO
IF OBJECT_ID('MailReportRelationBAL') IS NULL CREATE TABLE [dbo].[MailReportRelationBAL] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [RelationshipCode] INT, [ReportCode] INT)
GO
IF OBJECT_ID('MailReportRelationBAL_DOCS') IS NULL CREATE TABLE [dbo].[MailReportRelationBAL_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iMatriculaConfig (CLS_MatriculaBAL), version 4.0.4.2
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iMatriculaConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iMatriculaConfig', 'Configuracion de matriculas', 0, 1, 1, 1, 'iMatriculaConfig', 'iMatriculaConfig_DOCS')
GO
IF OBJECT_ID('iMatriculaConfig') IS NULL CREATE TABLE [dbo].[iMatriculaConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Serie] NVARCHAR(50), [Formato] NVARCHAR(50), [Timer] INT, [DESCRIPCION] NVARCHAR(255), [SIGUIENTE_FOLIO] INT, [Id] AS ([CVE_ENC]), [FOLIO_ACTUAL] INT, [Folio] INT, [NOMBRE_SERIE] NVARCHAR(50), [IMPRESO] BIT, [CFD] BIT)
GO
IF OBJECT_ID('iMatriculaConfig_DOCS') IS NULL CREATE TABLE [dbo].[iMatriculaConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- LBPasswords (CLS_PasswordsTable), version LBPasswords Version 1.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'LBPasswords')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('LBPasswords', 'LBPApwordsDesc', 0, 1, 1, 1, 'LBPasswords', 'LBPasswords_DOCS')
GO
IF OBJECT_ID('LBPasswords') IS NULL CREATE TABLE [dbo].[LBPasswords] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Tabpass_Id] INT, [Usuario_Id] NVARCHAR(1000), [NombreUsuario] NVARCHAR(1000), [Nivel] NVARCHAR(1000), [IdJefe] NVARCHAR(1000), [Login] NVARCHAR(1000), [NombrePw] NVARCHAR(1000), [Email] NVARCHAR(1000), [Usar_Email] NVARCHAR(1000), [Puesto] NVARCHAR(50))
GO
IF OBJECT_ID('LBPasswords_DOCS') IS NULL CREATE TABLE [dbo].[LBPasswords_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Catálogo de Polizas (CLS_PolicyBAL), version 02.09.2010
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Catálogo de Polizas')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Catálogo de Polizas', 'Catalogo de Polizas', 0, 1, 1, 1, 'Catálogo de Polizas', 'Catálogo de Polizas_DOCS')
GO
IF OBJECT_ID('Catálogo de Polizas') IS NULL CREATE TABLE [dbo].[Catálogo de Polizas] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [IdConfiguracion] INT, [Serie] NVARCHAR(50), [Documento] INT, [Secuencia_Documento] INT, [Cuenta_Contable] NVARCHAR(50), [Cargo] INT, [Abono] INT)
GO
IF OBJECT_ID('Catálogo de Polizas_DOCS') IS NULL CREATE TABLE [dbo].[Catálogo de Polizas_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- PolicyFieldConfig (CLS_PolicyFieldConfigBAL), version 5.2.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'PolicyFieldConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('PolicyFieldConfig', 'Configuración de Campos de las Políticas', 0, 1, 1, 1, 'PolicyFieldConfig', 'PolicyFieldConfig_DOCS')
GO
IF OBJECT_ID('PolicyFieldConfig') IS NULL CREATE TABLE [dbo].[PolicyFieldConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [INTERNALCODE] NVARCHAR(50), [CODE] NVARCHAR(50), [NAME] NVARCHAR(50), [LABEL_TXT] NVARCHAR(50), [DATE_INSERT] NVARCHAR(50), [DESCRIPTION] NVARCHAR(50), [EXTERNALCODE] NVARCHAR(50), [FIELDTYPES] NVARCHAR(50), [INHERITFIELDS] NVARCHAR(50), [USER_UPDATE] NVARCHAR(50))
GO
IF OBJECT_ID('PolicyFieldConfig_DOCS') IS NULL CREATE TABLE [dbo].[PolicyFieldConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Position (CLS_Position), version 5.2.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Position')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Position', 'Posiciones', 0, 1, 1, 1, 'Position', 'Position_DOCS')
GO
IF OBJECT_ID('Position') IS NULL CREATE TABLE [dbo].[Position] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [INTERNALCODE] NVARCHAR(50), [CODE] NVARCHAR(50), [NAME] NVARCHAR(50), [DATE_INSERT] NVARCHAR(50))
GO
IF OBJECT_ID('Position_DOCS') IS NULL CREATE TABLE [dbo].[Position_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- ProceduresDb (CLS_ProceduresDbBAL), version 4.2.8.2
-- (InteractiveMode and ConfirmationMenssage are added by the verification itself: CLS_ProceduresDbDAL.UpdateTableShema.)
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'ProceduresDb')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('ProceduresDb', 'Procedimientos Almacenados', 0, 1, 1, 1, 'ProceduresDb', 'ProceduresDb_DOCS')
GO
IF OBJECT_ID('ProceduresDb') IS NULL CREATE TABLE [dbo].[ProceduresDb] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [NAME] NVARCHAR(50), [DATE_INSERT] NVARCHAR(200), [USER_INSERT] NVARCHAR(50), [DESCRIPTION] NVARCHAR(4000), [DATE_UPDATE] NVARCHAR(20), [USER_UPDATE] NVARCHAR(500), [ProcedureDbCode] NVARCHAR(255), [StoredProcedure] NVARCHAR(255), [ProcedureDbId] INT)
GO
IF OBJECT_ID('ProceduresDb_DOCS') IS NULL CREATE TABLE [dbo].[ProceduresDb_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- ProgramParameters (CLS_ProgramParametersBAL), version 4.0.4.6
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'ProgramParameters')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('ProgramParameters', 'Parametros de los programas', 0, 1, 1, 1, 'ProgramParameters', 'ProgramParameters_DOCS')
GO
IF OBJECT_ID('ProgramParameters') IS NULL CREATE TABLE [dbo].[ProgramParameters] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Description] NVARCHAR(50), [CommentED] NVARCHAR(50), [CommentEC] NVARCHAR(50), [CommentLR] NVARCHAR(50), [Value] INT, [ValueType] NVARCHAR(50), [FullParameterValue] INT, [CheckList] INT, [CheckValue] INT, [ValueCheckList] INT, [Module] NVARCHAR(500), [Id] AS ([CVE_ENC]), [Comparator] NVARCHAR(50), [Name] NVARCHAR(100), [DefaultValue] NVARCHAR(255), [EnvironmentVariable] INT, [FieldType] NVARCHAR(50), [IdHelp] INT, [ProcedureId] INT, [Mandatory] BIT, [Read_Only] BIT, [Type] NVARCHAR(50), [FatherField] NVARCHAR(100), [RecipeId] AS ([ProcedureId]), [Position] INT)
GO
IF OBJECT_ID('ProgramParameters_DOCS') IS NULL CREATE TABLE [dbo].[ProgramParameters_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Agenda_Sistema (CLS_ScheduleAppointment), version 5.2.3.3 (Diciembre-2021)
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Agenda_Sistema')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Agenda_Sistema', 'Citas de la Agenda', 0, 1, 1, 1, 'Agenda_Sistema', 'Agenda_Sistema_DOCS')
GO
IF OBJECT_ID('Agenda_Sistema') IS NULL CREATE TABLE [dbo].[Agenda_Sistema] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Id] INT, [nombre de la agenda] NVARCHAR(1000), [Nombre de la Actividad] NVARCHAR(1000), [descripción / activo asociado] NVARCHAR(1000), [Tipo de Actividad] INT, [Comentario de la Actividad] NVARCHAR(1000), [Día de la actividad] DATETIME, [Mes de la actividad] DATETIME, [Año de la actividad] DATETIME, [Duración Estimada] NVARCHAR(1000), [Hora programada] INT, [Minuto programado] INT, [Primer activo asociado a la Actividad] INT, [Segundo activo asociado a la Actividad] INT, [Tercer activo asociado a la Actividad] INT, [Primer Proceso asociado a la Actividad] INT, [Segundo Proceso Asociado a la Actividad] INT, [Notificar] BIT, [Correo Enviado] BIT, [Ejecutado] BIT, [Cancelado] BIT, [Reprogramado] BIT, [Código de Inspección] NVARCHAR(1000), [Orden de la Actividad] NVARCHAR(1000), [orden de mantenimiento] NVARCHAR(1000), [orden de servicio] NVARCHAR(1000), [acción ] INT, [objeto ] INT, [operación ] INT, [Act. Programada] NVARCHAR(1000), [Desborde A] NVARCHAR(255), [Tiempo Intervalo] NVARCHAR(255), [Desborde A uTiempo] NVARCHAR(255), [Tipo de Programación] NVARCHAR(50), [Agenda de mantenimiento] NVARCHAR(1000), [Var. Asociada Activo 1] INT, [Var. Asociada Proceso 1] INT, [Colección Act. Programadas] NVARCHAR(1000), [Ruta de la Actividad] NVARCHAR(1000), [Programación asignada al usuario] NVARCHAR(1000), [Estado de la Actividad] NVARCHAR(1), [Ubicación del Punto] NVARCHAR(200), [Estado del Punto] NVARCHAR(255), [Comentario del Punto] NVARCHAR(200), [Marcado de Feroz] NVARCHAR(255), [AGE_TIPO_ACTIVIDAD] NVARCHAR(255), [AGE_USR_ASIGNADO] NVARCHAR(255), [AGE_COMENTARIO] NVARCHAR(255), [AGE_FECHA_ESTIMADA] DATETIME, [AGE_AY1] NVARCHAR(255), [AGE_AY_CODIGO1] INT, [AGE_AY2] NVARCHAR(255), [AGE_AY_CODIGO2] INT, [AGE_AY3] NVARCHAR(255), [AGE_AY_CODIGO3] INT, [AGE_ALTA_PRIORIDAD] NVARCHAR(255), [AGE_FECHA_MODIFICACION] DATETIME, [AGE_FECHA_ORIGINAL] DATETIME, [AGE_FECHA_INICIO] DATETIME, [AGE_HORA_INICIO] INT, [AGE_MINUTO_INICIO] INT, [AGE_ESTADO] INT, [AGE_SUBTIPO_ACTIVIDAD] NVARCHAR(255), [AGE_USR_Supervisor] NVARCHAR(255), [AGC_PK_Clave] NVARCHAR(255), [AGE_Resultado] NVARCHAR(255), [Age_UserCveOriginal] NVARCHAR(255), [Age_cvedep] NVARCHAR(50), [Age_cvegpo] NVARCHAR(50), [Age_cveunims] NVARCHAR(50), [Age_cveuadmin] NVARCHAR(50), [Age_cvecc] NVARCHAR(50), [Age_ActividadComercial] NVARCHAR(50), [AGE_NOTIFY] INT, [AGC_FK_Meta] NVARCHAR(255), [AGE_Supervisor2] NVARCHAR(255), [AGE_AsignadoPor] NVARCHAR(255), [AGE_Enterado] NVARCHAR(255), [AGE_PK_CODIGO] INT, [AGE_FECHA_CANCELACION] DATETIME, [AGE_FECHA_FIN] DATETIME, [AGE_FECHA_REPROGRAMACION] DATETIME, [AGE_AllDay] INT, [AGE_Location] NVARCHAR(255), [AGE_PercentComplete] INT, [AGE_ReminderInfo] NVARCHAR(255), [AGE_Type] INT, [AGE_FECHA_CREACION] DATETIME DEFAULT (getdate()), [AGE_FK_Activity] INT)
GO
IF OBJECT_ID('Agenda_Sistema_DOCS') IS NULL CREATE TABLE [dbo].[Agenda_Sistema_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Actividades: the activities book that the calendar's appointments join (003 CLS_Activity.BookName; CLS_ScheduleAppointment's
-- GetAppointments and its list query: AGE_FK_Activity = ACT_PK_HERE, the appointment's Label and the activity's columns).
-- No part fills it: it ships empty, so the calendar lists the appointments of the activities that a user's data holds.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Actividades')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Actividades', 'Actividades', 0, 1, 1, 1, 'Actividades', 'Actividades_DOCS')
GO
IF OBJECT_ID('Actividades') IS NULL CREATE TABLE [dbo].[Actividades] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [ACT_PK_HERE] INT, [Label] NVARCHAR(255), [Act_Codigo_Naturaleza] NVARCHAR(50), [Act_Codigo_Tipo] NVARCHAR(50), [Act_Tipoh] NVARCHAR(255), [Act_SubTipo] NVARCHAR(255), [Act_Modoh] NVARCHAR(255), [Act_Asunto] NVARCHAR(500), [Act_DruUsr1] NVARCHAR(255))
GO
IF OBJECT_ID('Actividades_DOCS') IS NULL CREATE TABLE [dbo].[Actividades_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iScheduleConfig (CLS_ScheduleConfigBAL), version 4.2.8.9
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iScheduleConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iScheduleConfig', 'Configuracion de Agendas', 0, 1, 1, 1, 'iScheduleConfig', 'iScheduleConfig_DOCS')
GO
IF OBJECT_ID('iScheduleConfig') IS NULL CREATE TABLE [dbo].[iScheduleConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Code] NVARCHAR(50), [Id] NVARCHAR(50), [Name] NVARCHAR(500), [Etiqueta] NVARCHAR(50), [EtiquetaAgendasProgramadas] NVARCHAR(50), [EtiquetaAgendaConsolidada] NVARCHAR(50), [EtiquetaReportesAgendaConsolidados] NVARCHAR(50), [ElementoMenu] NVARCHAR(50), [NumVersion] NVARCHAR(500), [IdFormConcAsoc] INT, [IDAgendaSaldoMenorUtil] INT, [IDVarRecUtilANP1] NVARCHAR(500), [IDVarRecUtilREG] NVARCHAR(500), [IdVarCuantia] NVARCHAR(500), [IdVarAsegurador] NVARCHAR(50), [IdVarRamo] NVARCHAR(50), [IdVarProducto] NVARCHAR(50), [IdVarNoGrupo] NVARCHAR(50), [IdVarTipoPoliza] NVARCHAR(50), [IdVarTipoAcuerdo] NVARCHAR(50), [IndAsegurador] NVARCHAR(1), [BookId] INT, [Description] NVARCHAR(500), [Help1Id] INT, [Help2Id] INT, [Help3Id] INT, [IsPublic] INT, [ViewName] NVARCHAR(255), [SeguimientoAlTerminar] BIT, [Notificar] BIT, [CampoFiltroHelp2] NVARCHAR(255), [ValorFiltroHelp2] NVARCHAR(255), [FiltroCadenaHelp2] NVARCHAR(1000), [ReportId1] INT, [ReportId2] INT, [ReportId3] INT, [MailTemplateId1] INT, [MailTemplateId2] INT, [MailTemplateId3] INT, [EsAvanzada] NVARCHAR(50))
GO
IF OBJECT_ID('iScheduleConfig_DOCS') IS NULL CREATE TABLE [dbo].[iScheduleConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- AgendaResptasReporte (CLS_ScheduleResptasReportesBAL), version 5.2.3.3
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'AgendaResptasReporte')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('AgendaResptasReporte', 'Config. Respuestas Reportes Agenda', 0, 1, 1, 1, 'AgendaResptasReporte', 'AgendaResptasReporte_DOCS')
GO
IF OBJECT_ID('AgendaResptasReporte') IS NULL CREATE TABLE [dbo].[AgendaResptasReporte] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [FormatoReporte] NVARCHAR(50), [RespuestasReportes] NVARCHAR(50), [FuenteRespuesta] NVARCHAR(50), [ValorPorDefecto] NVARCHAR(50), [ListadeValores] NVARCHAR(50))
GO
IF OBJECT_ID('AgendaResptasReporte_DOCS') IS NULL CREATE TABLE [dbo].[AgendaResptasReporte_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iScheduleUserConfig (CLS_ScheduleUserBookConfigurationBAL), version 5.1.4
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iScheduleUserConfig')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iScheduleUserConfig', 'Config. Colores de la Agenda', 0, 1, 1, 1, 'iScheduleUserConfig', 'iScheduleUserConfig_DOCS')
GO
IF OBJECT_ID('iScheduleUserConfig') IS NULL CREATE TABLE [dbo].[iScheduleUserConfig] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [mtdHDesde] NVARCHAR(255), [mtdHHasta] NVARCHAR(255), [mtdIntervalo] NVARCHAR(255), [MTDANTICIPADIAS] NVARCHAR(255), [mtdVerVencidas] NVARCHAR(255), [DURATION] NVARCHAR(255), [TEXT] NVARCHAR(255), [BACKGROUND] NVARCHAR(255), [DURATIONINPROCESS] NVARCHAR(255), [TEXTINPROCESS] NVARCHAR(255), [BACKGROUNDINPROCESS] NVARCHAR(255), [DURATIONFINISHED] NVARCHAR(255), [TEXTFINISHED] NVARCHAR(255), [BACKGROUNDFINISHED] NVARCHAR(255), [DURATIONCANCELED] NVARCHAR(255), [TEXTCANCELED] NVARCHAR(255), [BACKGROUNDCANCELED] NVARCHAR(255), [DURATIONFinalizado] NVARCHAR(255), [TEXTFinalizado] NVARCHAR(255), [BACKGROUNDFinalizado] NVARCHAR(255), [LstGroup] INT, [mtiLstMostrar] INT, [mtdFec] DATETIME)
GO
IF OBJECT_ID('iScheduleUserConfig_DOCS') IS NULL CREATE TABLE [dbo].[iScheduleUserConfig_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- Its one row (CVE_ENC 1, the row its data layer updates), read by the calendar (CLS_ScheduleUserBookConfigurationDAL
-- .GetEntityObject): working hours, interval and the activity statuses' colours (ARGB). CreateInitialCatalog, which
-- the verification calls, keeps a row that is there; its own install copies one from a table iUser that no part holds.
IF NOT EXISTS (SELECT 1 FROM [dbo].[iScheduleUserConfig]) INSERT INTO [dbo].[iScheduleUserConfig] ([CVE_BLOQ], [mtdHDesde], [mtdHHasta], [mtdIntervalo], [MTDANTICIPADIAS], [mtdVerVencidas], [DURATION], [DURATIONINPROCESS], [DURATIONFINISHED], [DURATIONCANCELED], [LstGroup], [mtiLstMostrar], [mtdFec]) SELECT [ID], '08:00', '18:00', '30', '0', '0', '-23296', '-12490271', '-14513374', '-65536', 0, 0, GETDATE() FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iScheduleUserConfig'
GO
-- iIntegradorSubConjuntos (CLS_SubConjuntosIntegradorBAL), version 9.0.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iIntegradorSubConjuntos')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iIntegradorSubConjuntos', 'Subconjuntos del Integrador', 0, 1, 1, 1, 'iIntegradorSubConjuntos', 'iIntegradorSubConjuntos_DOCS')
GO
IF OBJECT_ID('iIntegradorSubConjuntos') IS NULL CREATE TABLE [dbo].[iIntegradorSubConjuntos] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [IntegradorId] INT, [SubconjuntoId] INT, [Subconjunto] NVARCHAR(500))
GO
IF OBJECT_ID('iIntegradorSubConjuntos_DOCS') IS NULL CREATE TABLE [dbo].[iIntegradorSubConjuntos_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- SubSet (CLS_SubSet), version VICENTE
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'SubSet')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('SubSet', 'Configuraciones de Subconjuntos de Documentación de Interna', 0, 1, 1, 1, 'SubSet', 'SubSet_DOCS')
GO
IF OBJECT_ID('SubSet') IS NULL CREATE TABLE [dbo].[SubSet] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [titulo] NVARCHAR(50), [nombreproyecto] NVARCHAR(50), [NumDocumento] NVARCHAR(50), [Fecha] NVARCHAR(50), [DocumentType] NVARCHAR(50), [Type] NVARCHAR(50), [State] NVARCHAR(50), [DocumentNumber] NVARCHAR(50), [Number] NVARCHAR(50), [JNumDocument] NVARCHAR(50), [Side] NVARCHAR(50), [EntryNumber] NVARCHAR(50), [matrixList] NVARCHAR(50), [emailtype] NVARCHAR(50), [listName] NVARCHAR(50), [SeguridadSerie] NVARCHAR(50), [Clasification] NVARCHAR(50), [SelloEntrega] NVARCHAR(50), [Observations] NVARCHAR(100), [sLastState] NVARCHAR(100), [JOrigin] NVARCHAR(50), [iOneLevelMatrixList] NVARCHAR(50), [id_subset] AS ([CVE_ENC]), [cod_subset] NVARCHAR(50), [source_id_type] INT, [source_id] INT, [id_filter] INT, [editar_campo] INT, [editar_consulta] INT, [visible_excel] INT, [usa_session] INT, [id_formasn] INT, [visible_correo] INT, [visible_preview] INT, [solo_lectura] INT, [permite_borrar] INT, [permite_edit_in_grid] INT, [id_ciclofirmas] INT, [nivel_abc] INT, [genera_archivo] INT, [source_id_type_det] INT, [source_id_det] INT, [source_det] INT, [relacion_campo_detalle] NVARCHAR(100), [relacion_campo_encabezado] NVARCHAR(100), [estado] INT DEFAULT (1))
GO
IF OBJECT_ID('SubSet_DOCS') IS NULL CREATE TABLE [dbo].[SubSet_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [cedula_jv] NVARCHAR(50), [email_jv] NVARCHAR(150), [opinion_expert] NVARCHAR(150), [fecha_revisor] NVARCHAR(50), [hora_revision] NVARCHAR(50), [id_subset] AS ([CVE_ENC]), [id_sub_subset] AS ([CVE_ENC]), [proceso] NVARCHAR(100), [directorio] NVARCHAR(255), [parametros] NVARCHAR(255), [actualiza_encabezado] INT, [ver_flujo] INT)
GO
-- BOOK_FILTER (CLS_TemplateFilters), version 1.0
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'BOOK_FILTER')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('BOOK_FILTER', 'BOOK_TEMPLATE_FILTER', 0, 1, 1, 1, 'BOOK_FILTER', 'BOOK_FILTER_DOCS')
GO
IF OBJECT_ID('BOOK_FILTER') IS NULL CREATE TABLE [dbo].[BOOK_FILTER] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [ID] INT, [FilterDescription] NVARCHAR(4000), [Filter_String] NVARCHAR(1000), [TemplateId] INT)
GO
IF OBJECT_ID('BOOK_FILTER_DOCS') IS NULL CREATE TABLE [dbo].[BOOK_FILTER_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1), [Field_No] INT, [Field_Name] INT, [Field_Description] INT, [Vinc_Book_Name] INT, [Vinc_Field_Name] INT, [Vinc_Data_Type] INT, [Vinc_Status_Dependence] INT, [DefValue] NVARCHAR(1000), [Ask] BIT, [Concatena] BIT, [Vinc_Dependence] BIT)
GO
-- Parametros_Proyecto (CLS_ProjectVariableBAL), version 5.2.3.3
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'Parametros_Proyecto')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('Parametros_Proyecto', 'Parametros de Proyecto', 0, 1, 1, 1, 'Parametros_Proyecto', 'Parametros_Proyecto_DOCS')
GO
IF OBJECT_ID('Parametros_Proyecto') IS NULL CREATE TABLE [dbo].[Parametros_Proyecto] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [ProgramName] NVARCHAR(50), [SectionName] NVARCHAR(50), [VariableName] NVARCHAR(100), [VariableType] NVARCHAR(50), [NumeroValue] DECIMAL(18,4), [StringValue] NVARCHAR(50), [TextoValor] NVARCHAR(1000), [LogicValue] BIT, [FechaValue] DATETIME, [CalculatedAlphabeticField] NVARCHAR(255), [ValueType] NVARCHAR(50), [ClaveValue] NVARCHAR(255), [TextoValue] NVARCHAR(1000), [FileValue] NVARCHAR(MAX))
GO
IF OBJECT_ID('Parametros_Proyecto_DOCS') IS NULL CREATE TABLE [dbo].[Parametros_Proyecto_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- TiposAct_Sistema (CLS_ScheduleActivityTypes), version 5.2.3.3
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'TiposAct_Sistema')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('TiposAct_Sistema', 'Helps administrables para Tipos de Actividad de la Agenda', 0, 1, 1, 1, 'TiposAct_Sistema', 'TiposAct_Sistema_DOCS')
GO
IF OBJECT_ID('TiposAct_Sistema') IS NULL CREATE TABLE [dbo].[TiposAct_Sistema] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Name] NVARCHAR(1000), [DescrTipo] NVARCHAR(1000))
GO
IF OBJECT_ID('TiposAct_Sistema_DOCS') IS NULL CREATE TABLE [dbo].[TiposAct_Sistema_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- dbCONF_CAPTURAS (CLS_PolicyDAL, the data layer of CLS_PolicyBAL): the accounting capture configurations, a book
-- of its own ("Catálogo de Polizas" shares none of its columns, and its name, with spaces, is no table the data layer's
-- SQL can name). Before dbCONF_CAPTURAScampos: the book is looked up by a NOM_BLQ LIKE '%dbCONF_CAPTURAS%' whose first row wins.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'dbCONF_CAPTURAS')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('dbCONF_CAPTURAS', 'Configuraciones de captura contable', 0, 1, 1, 1, 'dbCONF_CAPTURAS', 'dbCONF_CAPTURAS_DOCS')
GO
IF OBJECT_ID('dbCONF_CAPTURAS') IS NULL CREATE TABLE [dbo].[dbCONF_CAPTURAS] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [CodSeq_t0] INT, [tabref] INT, [f5_010_text] NVARCHAR(50), [f5_020] NVARCHAR(100), [icref] NVARCHAR(20), [IdMasterF3] INT, [f5_190] INT, [f5_030_real] BIGINT)
GO
IF OBJECT_ID('dbCONF_CAPTURAS_DOCS') IS NULL CREATE TABLE [dbo].[dbCONF_CAPTURAS_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- dbCONF_CAPTURAScampos (CLS_PolicyFieldConfigDAL): the fields of each capture configuration, written by CLS_PolicyBAL.Save.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'dbCONF_CAPTURAScampos')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('dbCONF_CAPTURAScampos', 'Campos de las configuraciones de captura contable', 0, 1, 1, 1, 'dbCONF_CAPTURAScampos', 'dbCONF_CAPTURAScampos_DOCS')
GO
IF OBJECT_ID('dbCONF_CAPTURAScampos') IS NULL CREATE TABLE [dbo].[dbCONF_CAPTURAScampos] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Num_Configuration] INT, [Txt_fieldName_db] NVARCHAR(128), [Txt_fieldType] NVARCHAR(50), [IsCharge] NVARCHAR(1), [IsCredit] NVARCHAR(1), [IsGroup] NVARCHAR(1), [IsCaptura] NVARCHAR(1), [Txt_sectionType] NVARCHAR(1), [Num_field] INT)
GO
IF OBJECT_ID('dbCONF_CAPTURAScampos_DOCS') IS NULL CREATE TABLE [dbo].[dbCONF_CAPTURAScampos_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iTriggersSQL (CLS_TriggersSQL_DAL, through CLS_TriggersSQL_BAL; 010 SqlSentences.Sp_Sel_iTriggersSQL): the triggers book.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iTriggersSQL')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iTriggersSQL', 'Disparadores SQL', 0, 1, 1, 1, 'iTriggersSQL', 'iTriggersSQL_DOCS')
GO
IF OBJECT_ID('iTriggersSQL') IS NULL CREATE TABLE [dbo].[iTriggersSQL] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Name] NVARCHAR(128), [Description] NVARCHAR(500), [Code] NVARCHAR(50), [TriggerScript] NVARCHAR(MAX), [BookNameTrigger] NVARCHAR(128), [IsTriggerInserted] INT, [IsTriggerUpdated] INT, [IsTriggerDeleted] INT)
GO
IF OBJECT_ID('iTriggersSQL_DOCS') IS NULL CREATE TABLE [dbo].[iTriggersSQL_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- eAviso (CLS_AlertasConfigDAL, through CLS_AlertasConfigBAL): the alerts book.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'eAviso')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('eAviso', 'Avisos', 0, 1, 1, 1, 'eAviso', 'eAviso_DOCS')
GO
IF OBJECT_ID('eAviso') IS NULL CREATE TABLE [dbo].[eAviso] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [ID] INT, [Activo] INT, [IdProceso] INT, [Instrucciones] NVARCHAR(MAX), [Titulo] NVARCHAR(255), [Valor] NVARCHAR(255))
GO
IF OBJECT_ID('eAviso_DOCS') IS NULL CREATE TABLE [dbo].[eAviso_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- MenuVisual (CLS_MenuVisualBAL): the visual menus, with their background picture. Before MenuVisualBoton (looked up by LIKE).
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'MenuVisual')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('MenuVisual', 'Menús visuales', 0, 1, 1, 1, 'MenuVisual', 'MenuVisual_DOCS')
GO
IF OBJECT_ID('MenuVisual') IS NULL CREATE TABLE [dbo].[MenuVisual] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [Clave] NVARCHAR(50), [Nombre] NVARCHAR(100), [Descripcion] NVARCHAR(255), [NombreImagen] NVARCHAR(255), [Imagen] VARBINARY(MAX))
GO
IF OBJECT_ID('MenuVisual_DOCS') IS NULL CREATE TABLE [dbo].[MenuVisual_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- MenuVisualBoton (CLS_MenuVisualButtonBAL): the buttons of the visual menus.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'MenuVisualBoton')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('MenuVisualBoton', 'Botones de los menús visuales', 0, 1, 1, 1, 'MenuVisualBoton', 'MenuVisualBoton_DOCS')
GO
IF OBJECT_ID('MenuVisualBoton') IS NULL CREATE TABLE [dbo].[MenuVisualBoton] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [IdMenuVisual] INT, [Clave] NVARCHAR(50), [Nombre] NVARCHAR(100), [Descricion] NVARCHAR(255), [TipoBoton] INT, [ColorFoco] INT, [CoordenadaX] INT, [CoordenadaY] INT, [IdOpcion] INT)
GO
IF OBJECT_ID('MenuVisualBoton_DOCS') IS NULL CREATE TABLE [dbo].[MenuVisualBoton_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- iDirectorioSistema: the end-user book of the system's default directory, which CLS_ContactDirectoryConfigBAL's
-- GetOrInstallDefaultDirectory looks up by this name before it installs that directory. EndUser.GetEndUserBookStructure
-- would make it, but its names and fields are hidden strings, so it has CLS_MAESTRA's fixed columns only.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'iDirectorioSistema')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('iDirectorioSistema', 'iDirectorioSistema', 0, 1, 1, 1, 'iDirectorioSistema', 'iDirectorioSistema_DOCS')
GO
IF OBJECT_ID('iDirectorioSistema') IS NULL CREATE TABLE [dbo].[iDirectorioSistema] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1))
GO
IF OBJECT_ID('iDirectorioSistema_DOCS') IS NULL CREATE TABLE [dbo].[iDirectorioSistema_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
-- eCuentaContable (CLS_CuentaContableDAL, through CLS_CuentaContableBAL): the chart of accounts, a default book (not
-- internal). Its columns: those its data layer writes and reads (CLS_CuentaContableInfo.FieldNames), and the BLO_ ones
-- that the book data set (DataLayer.Datasets.CLS_BookDataset, through EstructuraCatalago and SaveCatalogo) orders by,
-- defaults and stamps. Its accounts: the three major accounts CLS_CuentaContableBAL names (CtaMayorBancos,
-- CtaMayorClientes, CtaMayorProducts), each a root (NivelSum 1) of the type its key's first digit gives.
IF NOT EXISTS (SELECT [ID] FROM [dbo].[eBOOK_CONF_BLOQ] WHERE [NAME] = 'eCuentaContable')
INSERT INTO [dbo].[eBOOK_CONF_BLOQ] ([NAME], [DESCRIPTION], [TEMPLATE_ID], [INITIAL_FOLIO], [ACTUAL_FOLIO], [IS_INTERNAL_BOOK], [HEADER_TABLE_NAME], [DETAIL_TABLE_NAME]) VALUES ('eCuentaContable', 'Libro que contiene las Cuentas Contables.', 0, 1, 1, 0, 'eCuentaContable', 'eCuentaContable_DOCS')
GO
IF OBJECT_ID('eCuentaContable') IS NULL CREATE TABLE [dbo].[eCuentaContable] (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), ACTUALIZADO bit, NUMDOCPADRE numeric(9) DEFAULT (0), BLQPADRE numeric(9) DEFAULT (0), CONT_ENC int DEFAULT (1), [BLO_ID_ASOCIADO] INT, [BLO_ID_BLOQ] INT, [BLO_FC_CREA] INT, [BLO_FC_PUBLICA] INT, [BLO_IN_STATUS] INT, [BLO_ID_USUA_CREA] NVARCHAR(50), [BLO_FC_MODI] DATETIME, [BLO_ID_USUA_MODI] NVARCHAR(50), [CveCtaContable] NVARCHAR(50), [Descripcion] NVARCHAR(255), [TipoCuenta] INT, [NivelSum] INT, [CategoriaCuenta] NVARCHAR(50), [CveCtaEquivalencia] NVARCHAR(50), [CodAgrupacionSAT] NVARCHAR(50), [CodigoBancoSAT] NVARCHAR(50), [CtaBeneficiario] NVARCHAR(50), [IdCuentaPadre] INT, [Nivel1] NVARCHAR(50), [Nivel2] NVARCHAR(50), [Nivel3] NVARCHAR(50), [Nivel4] NVARCHAR(50), [Nivel5] NVARCHAR(50), [Nivel6] NVARCHAR(50), [Nivel7] NVARCHAR(50), [Nivel8] NVARCHAR(50), [TextoNivel1] NVARCHAR(255), [TextoNivel2] NVARCHAR(255), [TextoNivel3] NVARCHAR(255), [TextoNivel4] NVARCHAR(255), [TextoNivel5] NVARCHAR(255), [TextoNivel6] NVARCHAR(255), [TextoNivel7] NVARCHAR(255), [TextoNivel8] NVARCHAR(255), [EsDolares] BIT, [CveCtaComplementaria] NVARCHAR(50))
GO
IF OBJECT_ID('eCuentaContable_DOCS') IS NULL CREATE TABLE [dbo].[eCuentaContable_DOCS] (idDet numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), CVE_ENC numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime DEFAULT (getdate()), FHA_CAMBIO datetime, ACTUALIZADO bit, USUARIO char(20), CONT_DET int DEFAULT (1))
GO
IF NOT EXISTS (SELECT 1 FROM [dbo].[eCuentaContable] WHERE [NUM_DOC] = 1) INSERT INTO [dbo].[eCuentaContable] ([NUM_DOC], [CveCtaContable], [Descripcion], [TipoCuenta], [NivelSum]) VALUES (1, '1120000000', 'Bancos', 1, 1)
GO
IF NOT EXISTS (SELECT 1 FROM [dbo].[eCuentaContable] WHERE [NUM_DOC] = 2) INSERT INTO [dbo].[eCuentaContable] ([NUM_DOC], [CveCtaContable], [Descripcion], [TipoCuenta], [NivelSum]) VALUES (2, '1140000000', 'Clientes', 1, 1)
GO
IF NOT EXISTS (SELECT 1 FROM [dbo].[eCuentaContable] WHERE [NUM_DOC] = 3) INSERT INTO [dbo].[eCuentaContable] ([NUM_DOC], [CveCtaContable], [Descripcion], [TipoCuenta], [NivelSum]) VALUES (3, '4140000000', 'Productos', 4, 1)
GO
