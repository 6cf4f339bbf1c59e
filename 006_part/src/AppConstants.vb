''' <summary>
''' Message, caption and SQL-fragment constants that the program's forms name unqualified
''' (DatabaseSetupWizard, ExcelImportForm3, ImportForm, BookConfigGridControl, ColumnMappingForm,
''' FRM_ActasRevision, ModeSelectionDialog).
''' </summary>
Friend Module AppConstants

#Region " Captions "
    Public Const MSGBOXCAPTION As String = "eBook"
    Public Const NameApp As String = "eBook"
    Public Const PRO_KEY As String = "eBook"
    Public Const ERR_TITLE As String = "Error"
    Public Const ERR_GEN__TITLE As String = "Generación de plantilla"
    Public Const MSG_AST As String = "Asistente"
    Public Const CST_MINETRA_WARNING_TITLE As String = "Advertencia"
    Public Const CST_MSG_TEMPLATE_INSERT_TITLE_ERROR As String = "Importación de Excel"
    Public Const CST_MSG_DETAIL_INSER_TITLE_ERROR As String = "Detalle de la plantilla"
    Public Const CST_MSG_HIDDEN_FIELDS_TITLE_ERROR As String = "Campos ocultos"
#End Region

#Region " Messages "
    Public Const MSG_ERR As String = "Error en "
    Public Const ERR_FRM As String = "Error en "
    Public Const MSG_ERR_EXEC As String = ": "
    Public Const ERR_CMD_AND As String = ": "
    Public Const _ERR_ACCESO_DATOS As String = "Error al acceder a los datos: "
    Public Const MSG_BUS_DATA_OPC As String = "Buscando información, espere por favor..."
    Public Const MSG_WZ_REL_PRO As String = "Seleccione la relación del proceso."
    Public Const MSG_WZ_SELE_CATALOGO As String = "Seleccione un catálogo."
    Public Const MSG_WZ_SELE_CPO_ENTI As String = "Seleccione al menos un campo de la entidad."
    Public Const MSG_BLOQ_FOUND As String = "El bloque ya existe."
    Public Const MSG_ERR_PLANTILLA As String = "No fue posible crear la plantilla."
    Public Const MSG_ERR_BLOQUE As String = "No fue posible crear el bloque."
    Public Const MSG_EST_SET As String = "No fue posible crear la estructura de "
    Public Const MSG_ERR_DAR_ACCESO As String = "No fue posible dar acceso al usuario. "
    Public Const MSG_ERR_CE As String = "Error al crear la estructura: "
    Public Const MSG_ERR_CONEC_ As String = "Error de conexión: "
    Public Const Msg_Sql_User As String = "Capture el servidor, el usuario y la contraseña de SQL Server."
    Public Const MSG_BUS_DATA_TIPO_DOC As String = "TIPO_DOC"
    Public Const MSG_READ_TIPO_DOC As String = "No fue posible leer los tipos de documento de "
    Public Const CST_MSG_TEMPLATE_INSERT_ERROR As String = "No fue posible guardar la plantilla."
    Public Const CST_MSG_DETAIL_INSER_ERROR As String = "No fue posible guardar el detalle de la plantilla."
    Public Const MsgDestinoCamposOcultosNoInsertados As String = "No fue posible insertar los campos ocultos del destino."
    Public Const MsgDestinoCamposOcultosNoInsertados2 As String = "No fue posible insertar los campos ocultos del destino. ¿Desea continuar? "
    Public Const CST_MSG_TEMPLATE_DETAIL_INSERTED As String = "La plantilla del archivo "
    Public Const CST_MSG_Import_GETFROM_DATAGIRD As String = "Error al leer la configuración de la cuadrícula: "
    Public Const CST_MESSAGE_SEARCH_TEMPLATE_ERROR As String = "Error al buscar la plantilla: "
    Public Const CST_MESSAGE_SEARCH_TEMPLATE As String = "F4: buscar plantilla"
    Public Const CST_MESSAGE_HELP_F4 As String = "F4: ayuda"
    Public Const UNIQUE_KEY_INDEX As String = "Seleccione las columnas que forman la llave única."
    Public Const CST_IMPORT_EXCEL_NO_BOOK_INFORMATION As String = "No hay información del libro a importar."
    Public Const CST_MSG_SPREADSHEET_ENGINE_ERROR As String = "No fue posible abrir la hoja de cálculo."
    Public Const CST_MSG_BLANK_SOFILE As String = "Capture el nombre del archivo."
    Public Const CST_MSG_OPEN_SOURCE_FILE As String = "No fue posible abrir el archivo de origen."
#End Region

#Region " Column types and flags of the Excel import grid "
    ' Shown in the grid (destino): U date and hour, C text, D date, N number.
    Public Const CST_FIELD_TYPE_U As String = "Fecha y hora"
    Public Const CST_FIELD_TYPE_C As String = "Carácter"
    Public Const CST_FIELD_TYPE_D As String = "Fecha"
    Public Const CST_FIELD_TYPE_N As String = "Numérico"
    Public Const CST_FIELD_TYPE_DEFAULT As String = CST_FIELD_TYPE_U
    ' The same types as the import configuration stores them.
    Public Const CST_CONF_TYPE_U As String = "U"
    Public Const CST_CONF_TYPE_C As String = "C"
    Public Const CST_CONF_TYPE_D As String = "D"
    Public Const CST_CONF_TYPE_N As String = "N"
    Public Const CST_RECORD_INCLUDE As String = "Incluir"
    Public Const CST_RECORD_SKIP As String = "Omitir"
    Public Const CST_TRUE As String = "Sí"
    Public Const CST_FALSE As String = "No"
    Public Const CST_YES As String = "S"
    Public Const CST_NO As String = "N"
    Public Const CST_EXCEL_SHEET_DEFAULT_NAME As String = "Hoja1"
#End Region

#Region " SQL fragments "
    ' Block tables: header ENC<block>, detail DET<block>, relation REL<block>.
    Public Const CST_SQL_CREATE_TABLE_ENC As String = "CREATE TABLE ENC"
    Public Const CST_SQL_CREATE_TABLE_DET As String = "; CREATE TABLE DET"
    Public Const CST_SQL_TABLE_FIELDS_OPEN As String = " (ID INT IDENTITY(1,1) NOT NULL, "
    Public Const CST_TYPE_CONSTRAIN_PRIMARY_KEY As String = ", PRIMARY KEY (ID))"
    Public Const CST_TYPE_CHAR_SIZE As String = "VARCHAR(255)"
    Public Const CST_TYPE_DATE_HOUR As String = "DATETIME"
    Public Const CST_TYPE_DATE As String = "DATE"
    Public Const CST_TYPE_NUMBER As String = "NUMERIC(18,4)"
    Public Const CST_SQL_INSERT_ENC As String = "; INSERT INTO ENC"
    Public Const CST_SQL_INSERT_ENC_END As String = " DEFAULT VALUES"
    Public Const CST_SQL_INSERT_REL As String = "; INSERT INTO BOOKRELATION (CVE_BLOQ, CVE_HEADER, ID_ENC) SELECT "
    Public Const CST_SQL_INSERT_REL_SELECT As String = ", MAX(ID) FROM ENC"
    Public Const CST_SQL_INSERT_REL_WHERE As String = " WHERE N'' <> N'"
    Public Const CST_COMILLA_SIMPLE_PUNTO_COMA As String = "';"
    ' Database setup wizard: entities of the source database, databases of the server, the
    ' study database, access to it for the signed-in login and a login for the new connection,
    ' the template's fields and the block's key field.
    Public Const STR_SQL_O As String = "SELECT DISTINCT DES_DOC FROM kernel_docperso_camp"
    Public Const STR_SQL_DS As String = "SELECT name AS Name FROM master.dbo.sysdatabases"
    Public Const STR_SQL_CE As String = "CREATE DATABASE ["
    Public Const STR_SQL_CEX As String = "]"
    Public Const STR_SQL_PA_ES As String = "."
    Public Const STR_SQL_NU As String = "USE ["
    Public Const STR_SQL_LO As String = "]; EXEC sp_grantdbaccess @Usuario; EXEC sp_addlogin @Login, @Password"
    Public Const STR_SQL_PIG As String = "SELECT NOM_CAMP, TIP_CAMP, ETI_TAB FROM kernel_docperso_camp WHERE DES_DOC = '"
    Public Const STR_SQL_REL_VAL As String = "SELECT NOM_CAMP FROM kernel_docperso_camp WHERE LLAVE = 1 AND CVE_BLOQ = "
    ' Name of the DataSet table the review minutes are read into, and the version marker of
    ' the minutes kept as Excel files.
    Public Const TABLE_ACTAS_REVISION_EXCEL As String = "EXCEL"
#End Region

End Module
