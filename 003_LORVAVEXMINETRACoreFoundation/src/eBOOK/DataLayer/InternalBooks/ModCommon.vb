' Used by CLS_ProductoSatelliteDAL: the column names of the satellite products book
' (FN_PRODUCTOS, the names CLS_ProductoSatelliteInfo.Fieldnames gives), the SQL fragments the DAL joins into its
' statements (ModCommon) and its error texts (ModMensajesExceptions). A book's header table keys its documents by
' NUM_DOC; the copy in the DbMinetra database is a table named after the book that adds the project and the licence
' the product is registered to.
Namespace eBOOK.DataLayer.InternalBooks

    Public Module FN_PRODUCTOS
        Public Const ID As String = CLS_ProductoSatelliteInfo.Fieldnames.Id
        Public Const NOMBRE As String = CLS_ProductoSatelliteInfo.Fieldnames.Name
        Public Const VERSION As String = CLS_ProductoSatelliteInfo.Fieldnames.Version
        Public Const DESCRIPCION As String = CLS_ProductoSatelliteInfo.Fieldnames.Description
        Public Const URL As String = CLS_ProductoSatelliteInfo.Fieldnames.URL
        Public Const EXE As String = CLS_ProductoSatelliteInfo.Fieldnames.ExeFile
        Public Const ICON As String = CLS_ProductoSatelliteInfo.Fieldnames.Icon
        Public Const FECHA_VENCIMIENTO As String = CLS_ProductoSatelliteInfo.Fieldnames.ExpirationDate
        Public Const FECHA_INSTALACION As String = CLS_ProductoSatelliteInfo.Fieldnames.InstallationDate
        Public Const LICENCIA As String = CLS_ProductoSatelliteInfo.Fieldnames.License
    End Module

    Public Module ModCommon
        Public Const FORMAT_DATE_YYYYMMDD As String = "yyyyMMdd"

        ' {0} table, {1} document number / {0} table / {0} table, {1} column, {2} the value's parameter.
        Public Const QUERY_SELECTROW As String = "SELECT * FROM {0} WHERE " & FN_PRODUCTOS.ID & " = {1}"
        Public Const QUERY_SELECTTABLE As String = "SELECT * FROM {0}"
        Public Const QUERY_DELETEROW As String = "DELETE FROM {0} WHERE " & FN_PRODUCTOS.ID & " = {1}"
        Public Const CMD_ENTITY_OBJECT_BY_NAME As String = "SELECT * FROM {0} WHERE {1} = {2}"

        ' The DbMinetra copy: a row by name, project and licence.
        Public Const CMD_SELECT_ROW_TABLE As String = "SELECT * FROM {0}"
        Public Const CMD_WHERE_VALUE As String = " WHERE {0} = {1}"
        Public Const CMD_WHERE_PROJECT_ID_VALUE As String = " AND PROJECT_ID = {0}"
        Public Const CMD_WHERE_LICENSE_VALUE As String = " AND LICENSE = {0}"
        Public Const CMD_SELECT_MAXIMO_ID As String = "SELECT MAX(" & FN_PRODUCTOS.ID & ") FROM {0} WHERE LICENSE = {1} AND PROJECT_ID = {2}"

        ' INSERT INTO table (id, columns…, PROJECT_ID, LICENSE, last column) VALUES (id, @values…, @last value).
        Public Const CMD_INSERT_INTO_TABLE_ENTERPRISE As String = "INSERT INTO {0} "
        Public Const CMD_INSERT_INTO_COL_ENTERPRISE_OPEN As String = "(" & FN_PRODUCTOS.ID & ", "
        Public Const CMD_INSERT_INTO_COL_ENTERPRISE_CLOSE As String = "{0}, "
        Public Const CMD_INSERT_INTO_COL_ENTERPRISE_BOOK As String = "PROJECT_ID, LICENSE, "
        Public Const CMD_INSERT_INTO_COL_ENTERPRISE_LAST As String = "{0})"
        Public Const CMD_INSERT_INTO_VALUES_ENTERPRISE_OPEN As String = " VALUES ("
        Public Const CMD_INSERT_INTO_VALUE_ENTERPRISE_OPEN As String = "{0}, "
        Public Const CMD_INSERT_INTO_VALUE_ENTERPRISE_CLOSE As String = "{0}, "
        Public Const CMD_INSERT_INTO_VALUE_ENTERPRISE_LAST As String = "{0}"

        ' UPDATE table SET column = @value, … LICENSE = @licence, last column = @value WHERE id, licence and project.
        Public Const CMD_UPDATE_TABLE As String = "UPDATE {0} SET "
        Public Const CMD_UPDATE_SET_COLUM As String = "{0} = {1}, "
        Public Const CMD_UPDATE_WHERE_CONDITION As String = "LICENSE = {0}"
        Public Const CMD_UPDATE_WHERE_CONDITION_EQUAL As String = ", {0} = {1}"
        Public Const CMD_UPDATE_WHERE_CONDITION_EQUAL_AND As String = " WHERE " & FN_PRODUCTOS.ID & " = {0} AND LICENSE = {1} AND PROJECT_ID = {2}"
        Public Const CMD_DELETE_FROM_TABLE_WHERE As String = "DELETE FROM {0} WHERE " & FN_PRODUCTOS.ID & " = {1}"

        ' The change log: date, start, end, user initials, object type, column, field, old value, new value.
        Public Const CMD_INSERT_INTO As String = "INSERT INTO "
        Public Const CMD_INSERT_INTO_TABLE_BITACORA As String = "BITACORA_CAMBIOS "
        Public Const CMD_INSERT_CAMPOS_BITACORA As String = "(FECHA, FECHA_INICIO, FECHA_FIN, USUARIO, TIPO_OBJETO, COLUMNA, CAMPO, VALOR_ANTERIOR, VALOR) VALUES ("
        Public Const CMD_INSERT_INTO_VALUE As String = "{0}, "
        Public Const CMD_INSERT_INTO_VALUES_CLOSE As String = "{0}"
        Public Const CMD_INSERT_INTO_CLOSE As String = ")"
    End Module

    Public Module ModMensajesExceptions
        Public Const ENTERR_FILL_RETRIEVING_DATA As String = "Error al recuperar los datos: {0}"
        Public Const ENTERR_INSERTANDO_REGISTROS_BITACORA As String = "Error al insertar los registros de la bitácora: {0}"
    End Module

End Namespace
