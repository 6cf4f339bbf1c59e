''' <summary>
''' SQL text, column names and messages of GLOBAL that other parts use: the task-list headers of
''' the Welravia database (STATEMENTS, table TBETUDSTASK_HDR) and the template search of
''' eBOOK.DataLayer.CLS_VIEW (table conf_doc). Values that callers pass through String.Format
''' carry their {n} places in the order the callers give the arguments.
''' </summary>
Partial Public Module [GLOBAL]

#Region "Template search (CLS_VIEW)"
    Public Const Busqueda As String = "SELECT Cve_Doc FROM conf_doc"
    Public Const Busqueda_Simple_Help As String = "SELECT Cve_Doc, Desc_Doc FROM conf_doc"
    Public Const Criterio_Busqueda As String = " WHERE "
    Public Const Criterio_Busqueda_Simple_Help As String = " WHERE "
    Public Const Criterio_Busqueda_Simple_Help2 As String = " ORDER BY Desc_Doc"
    Public Const CID As String = "Cve_Doc"
    Public Const DESC_DOC As String = "Desc_Doc"
    Public Const MSG_CRIT_NULL As String = "No se indicó ningún criterio de búsqueda."
    Public Const ERR_MSG As String = "Error en "
    Public Const MSG_DETAIL As String = ": "
    Public Const MSG_DETAIL_GET_DATATABLE As String = "Error al obtener los datos: {0}"
    ''' <summary>The templates' help list (key, description), as CLS_CONF_DOC.GetSimpleHelpTable reads it.</summary>
    Public Const Help_Template As String = "SELECT Cve_Doc, Desc_Doc FROM conf_doc"
    Public Const Help_Template2 As String = Help_Template
    ''' <summary>{0} the book (Cve_Bloq) whose templates are listed.</summary>
    Public Const HelpTemplate_PNLENC_By_Cve_Bloq As String = Help_Template & " WHERE Cve_Bloq = {0}"
    ''' <summary>{0} the template key (Cve_Doc).</summary>
    Public Const HelpTemplate_BK_EXTERNO_By_Cve_Doc As String = Help_Template & " WHERE Cve_Doc = {0}"

    Public NotInheritable Class QueryHelper
        ''' <summary>Followed by the view name and a closing quote.</summary>
        Public Const GetViewId As String = "SELECT Cve_Doc FROM conf_doc WHERE Desc_Doc = '"
    End Class
#End Region

    Public NotInheritable Class STATEMENTS
        Private Const Table As String = "TBETUDSTASK_HDR"

        Public Const DBFIELD_001007_ID As String = "ID"
        Public Const DBFIELD_003091_CODE As String = "CODE"
        Public Const DBFIELD_001021_NAME As String = "NAME"
        Public Const DBFIELD_002016_DESCRIPTION As String = "DESCRIPTION"
        Public Const DBFIELD_001025_ENABLED As String = "ENABLED"
        Public Const DBFIELD_003049_CREATIONDATE As String = "CREATIONDATE"
        Public Const DBFIELD_003049_CREATIONUSER As String = "CREATIONUSER"
        Public Const DBFIELD_001041_STEP As String = "STEP"
        Public Const DBFIELD_001044_ISSILENCEMODE As String = "ISSILENCEMODE"

        ''' <summary>{0} code, {1} name, {2} description, {3} enabled, {4} user, {5} step, {6} silence mode; returns the new ID.</summary>
        Public Const SQL_002011_INSERT_INTO_TBETUDSTASK_HDR As String = "INSERT INTO " & Table & " (CODE, NAME, DESCRIPTION, ENABLED, CREATIONUSER, CREATIONDATE, STEP, ISSILENCEMODE) VALUES ('{0}', '{1}', '{2}', {3}, '{4}', GETDATE(), {5}, {6}); SELECT CAST(SCOPE_IDENTITY() AS INT);"
        ''' <summary>The insert's values, then {7} the ID; returns the rows changed.</summary>
        Public Const SQL_002012_UPDATE_TBETUDSTASK_HDR As String = "UPDATE " & Table & " SET CODE = '{0}', NAME = '{1}', DESCRIPTION = '{2}', ENABLED = {3}, CREATIONUSER = '{4}', STEP = {5}, ISSILENCEMODE = {6} WHERE ID = {7}; SELECT @@ROWCOUNT;"
        Public Const SQL_002011_DELETE_TBETUDSTASK_HDR As String = "DELETE FROM " & Table & " WHERE ID = {0}; SELECT @@ROWCOUNT;"
        Public Const SQL_002011_SELECT_TBETUDSTASK_HDR As String = "SELECT * FROM " & Table & " WHERE ID = {0}"
        Public Const SQL_05024_SELECT_FROM_TBETUDSTASK As String = "SELECT * FROM " & Table
        Public Const SQL_06010_SIMPLE_HELP_SELECT_OF_TBETUDSTASK_HEADER As String = "SELECT ID, CODE, NAME, DESCRIPTION FROM " & Table
        Public Const SQL_005010_SELECT_ID_CODE_NAME_DESCRIPTION_OF_TBETUDSTASK_HEADER_TABLE As String = "SELECT {0}, {1}, {2}, {3} FROM " & Table
        Public Const SQL_004023_SELECT_TBETUDSTASK_HDR_NAME_FROM_ID As String = "SELECT NAME FROM " & Table & " WHERE ID = "
        Public Const SQL_004022_SELECT_TBETUDSTASK_HDR_ID_FROM_NAME As String = "SELECT ID FROM " & Table & " WHERE NAME = '{0}'"
        ''' <summary>Put before the first condition of a search.</summary>
        Public Const SQL_06009_AND_CONDITION As String = " WHERE "
        Public Const SQL_05111_CREATION_FILTER As String = " CREATIONUSER = '{0}'"
        Public Const SQL_05112_CREATION_FILTER As String = " AND CREATIONUSER = '{0}'"
        Public Const SQL_05113_CODE_FILTER As String = " CODE LIKE '%{0}%'"
        Public Const SQL_05114_CODE_FILTER As String = " AND CODE LIKE '%{0}%'"
        Public Const SQL_05115_DESCRIPTION_FILTER As String = " DESCRIPTION LIKE '%{0}%'"
        Public Const SQL_05116_DESCRIPTION_FILTER As String = " AND DESCRIPTION LIKE '%{0}%'"
        Public Const SQL_003021_CURRENTSTEP_FILTER_FIRST_CONDITION As String = " STEP = "
        Public Const SQL_003010_CURRENTSTEP_FILTER_OTHER_CONDITION As String = " AND STEP = "
        Public Const SQL_00005_ID_FILTER_FIRST_CONDITION As String = " ID = "
        Public Const SQL_06003_ID_FILTER_OTHER_CONDITION As String = " AND ID = "
        Public Const SQL_06022_NAME_FILTER_FIRST_CONDITION As String = " NAME LIKE '%{0}%'"
        Public Const SQL_06023_NAME_FILTER_OTHER_CONDITION As String = " AND NAME LIKE '%{0}%'"

        Public Const ERROR_001035_THE_TASKLIST_CANNOT_BE_NULL As String = "La lista de tareas no puede ser nula."
        Public Const ERROR_001047_THE_TASKLIST_CANNOT_BE_NULL As String = "La lista de tareas no puede ser nula."
        Public Const ERROR_002018_TASKLIST_TO_FIND_CANNOT_BE_NULL As String = "La lista de tareas a buscar no puede ser nula."
        Public Const ERROR_002041_ROW_CANNOT_BE_NULL As String = "El registro de la lista de tareas no puede ser nulo."
        Public Const ERROR_001019_INSERT_TASKLIST_FAILS As String = "Error al insertar la lista de tareas: {0}"
        Public Const ERROR_001035_UPDATE_TASKLIST_FAILS As String = "Error al actualizar la lista de tareas: {0}"
        Public Const ERROR_002024_DELETE_TASKLIST_FAILS As String = "Error al eliminar la lista de tareas: {0}"
        Public Const ERROR_002041_GET_TASKLIST_FAILS As String = "Error al obtener la lista de tareas: {0}"
        Public Const ERROR_002012_FIND_BY_TASKLIST_FAILS As String = "Error al buscar listas de tareas: {0}"
        Public Const ERROR_003020_SIMPLE_HELP_FIND_BY_TASKLIST_FAILS As String = "Error al buscar listas de tareas para la ayuda: {0}"
        Public Const ERROR_004035_GET_TASK_LIST_NAME_FAILS As String = "Error al obtener el nombre de la lista de tareas: {0}"
        Public Const ERROR_004057_GET_SIMPLE_HELP_TABLE_OF_TBETUDSTASK_HEADER_TABLE_FAILS As String = "Error al obtener la ayuda de listas de tareas: {0}"
    End Class

End Module
