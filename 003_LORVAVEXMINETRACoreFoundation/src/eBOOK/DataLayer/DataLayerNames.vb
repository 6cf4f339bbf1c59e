' Constants and SQL pieces the eBook data layer reads and that the files leave out, each written
' from its callers.
Namespace eBOOK.DataLayer

    Partial Public Class CLS_VIEW
        ''' <summary>The column the templates are listed by (as GLOBAL.Criterio_Busqueda_Simple_Help2 orders them).</summary>
        Private Const Order_Type As String = "Desc_Doc"
    End Class

    Partial Public Class CLS_HELP
        Private Const MSG_ERROR_HELP_NO_VALIDO As String = "La ayuda no es válida."
        Private Const MSG_ERROR_TABLE_OPTIONS As String = "Error al leer las opciones de la tabla de la ayuda: {0}"
        Private Const MSG_ERROR_GENERAR_HELP As String = "No se pudo generar la ayuda."
        ''' <summary>With " = 0" a condition no row meets: the query returns the columns only.</summary>
        Private Const CAMPO_TOP As String = "1"
        ''' <summary>A condition every row meets.</summary>
        Private Const CAMPO_TOP_10 As String = "1 = 1"
    End Class

    Partial Public Class CLS_Conf_Bloq
        ''' <summary>Format of the dates written into the block configuration's SQL text.</summary>
        Private Const CULTURE_notation_date As String = "yyyy-MM-dd HH:mm:ss"
    End Class

    ''' <summary>Pieces of the codes the data layer builds.</summary>
    Public NotInheritable Class Constantes
        ''' <summary>Separates the book id from the field name in a binding table's code.</summary>
        Public Const CodeBindingSearch As String = "_"
        ''' <summary>The signature-cycle book, whose name ends its annex tables (CLS_CicloDeFirmasBAL.m_BookName).</summary>
        Public Const iCicloDeFirmas As String = "iCicloDeFirmas"
    End Class

    ''' <summary>Appended to an insert script: the scalar read back is the new row's identity.</summary>
    Public NotInheritable Class Test_Select_Identity
        Public Const Script As String = "; SELECT SCOPE_IDENTITY();"
    End Class

    ''' <summary>Appended to an update script: the scalar read back is the number of rows changed.</summary>
    Public NotInheritable Class Get_Execute_Trigger_Control
        Public Const Script As String = "; SELECT @@ROWCOUNT;"
    End Class
End Namespace

Namespace eBOOK.DataLayer.InternalBooks

    Partial Public Class CLS_ProceduresDbDAL
        ' {0} is the procedures book's header table.
        Private Const TABLENAME_ERROR As String = "No se encontró la tabla del libro de procedimientos: {0}"
        Private Const SQL_SELECT_ALL As String = "SELECT * FROM {0}"
        ' The list's columns under the names its grid binds; the book has no order, status or object name of a procedure.
        Private Const SQL_SIMPLE_SELECT_ALL As String = "SELECT num_doc AS ID, Name AS ProcedureName, Description, NULL AS OrderBy, NULL AS Status, NULL AS ObjectName FROM {0} ORDER BY num_doc"
        ' The columns GetEntityObjects(Row) reads, the procedure's Id being its num_doc (the key that the insert gives back
        ' and the list shows; only an update writes ProcedureDbId).
        Private Const SQL_SELECT_BY_ID As String = "SELECT num_doc AS ProcedureDbId, ProcedureDbCode, Description, Name, StoredProcedure, InteractiveMode, ConfirmationMenssage FROM {0} WHERE num_doc = {1}"
        Private Const SQL_SELECT_BY_Code As String = "SELECT * FROM {0} WHERE {1} = '{2}'"
        Private Const SQL_SELECT_BY_LIST_Code As String = "SELECT * FROM {0} WHERE {1} LIKE '{2}%'"
        ' The scalar read back is the number of rows deleted (the list reloads when it is above 0).
        Private Const SQL_DELETE As String = "DELETE FROM {0} WHERE num_doc = {1}; SELECT @@ROWCOUNT;"
        ''' <summary>1 when a procedure of that name ({0}) is in the table ({1}).</summary>
        Private Const SQL_VERIFICA_EXISTENCIA As String = "SELECT CASE WHEN EXISTS (SELECT 1 FROM {1} WHERE Name = '{0}') THEN 1 ELSE 0 END"
    End Class

    ''' <summary>The parameters book of a stored procedure and its IoDirection values (upper case).</summary>
    Public NotInheritable Class CLS_ProceduresParamsInfo
        Public Const BookName As String = "ProceduresParams"
        Public Const DIRECTIONINPUT As String = "INPUT"
        Public Const DIRECTIONOUTPUT As String = "OUTPUT"
        Public Const DIRECTIONINOUT As String = "INOUT"
        Public Const DIRECTIONMULTIVALUES As String = "MULTIVALUES"
    End Class

    ''' <summary>Field types of a book filter (FieldBookType, upper case).</summary>
    Public NotInheritable Class bkFieldType
        Public Const FieldType_Caracter As String = "CHAR"
        Public Const FieldType_CaracterGlobal As String = "VARCHAR"
        Public Const FieldType_Fecha As String = "DATETIME"
    End Class

    Public NotInheritable Class bkOperator
        Public Const EqualTo_IgualComparacion As String = "="
    End Class

    ''' <summary>Concatena value that joins a filter with AND (any other joins with OR).</summary>
    Public NotInheritable Class bkConcat
        Public Const AND_Y As String = "Y"
    End Class
    ''' <summary>
    ''' SQL of the books kept by code (Clave) whose rows Functions writes: {0} is the book's header table;
    ''' the key is CVE_ENC, read back as Id.
    ''' </summary>
    Public NotInheritable Class CT_General
        Public Const GetEntityObject_ByPriKey As String = "SELECT CVE_ENC AS Id, * FROM {0} WHERE CVE_ENC = {1}"
        Public Const GetEntityObject_ByUnique As String = "SELECT CVE_ENC AS Id, * FROM {0} WHERE Clave = '{1}'"
        Public Const GetEntityObject_All As String = "SELECT CVE_ENC AS Id, * FROM {0}"
        Public Const DeleteEntityObject_ByPriKey As String = "DELETE FROM {0} WHERE CVE_ENC = {1}; SELECT @@ROWCOUNT;"
        Public Const GetSimpleHelpTable As String = "SELECT CVE_ENC AS Id, Clave, Nombre FROM {0} ORDER BY Clave"
        ''' <summary>The stored code equal to {1}, if any.</summary>
        Public Const VerifyNameCodeOR As String = "SELECT TOP 1 Clave FROM {0} WHERE Clave = '{1}'"
    End Class
End Namespace
