Namespace eBook
    ''' <summary>
    ''' Book configuration shared by the layers.
    ''' </summary>
    Public Module ModConfig
        ''' <summary>
        ''' Column names that every book's header or detail table has by itself (CLS_MAESTRA's
        ''' create scripts); a template field may not take one of them.
        ''' </summary>
        Public ReadOnly ReservedNames As String() = {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "CONT_ENC", "idDet", "CONT_DET"}
        ''' <summary>Application title of the eBook message boxes.</summary>
        Public Const gAppNameLong As String = "MINETRA eBook"
        Public Const MSG_TITLE As String = gAppNameLong
        ' Texts of CTRL_SELPROMPT's messages: title, the "error in <method>: <message>" parts and the prompt hints.
        Public Const MESSAGE_01 As String = "Error"
        Public Const MESSAGE_02 As String = "Error al agregar la pregunta en "
        Public Const MESSAGE_03 As String = ": "
        Public Const MESSAGE_66 As String = "La pregunta no tiene una ayuda asignada."
        Public Const MESSAGE_67 As String = "Error al cargar la pregunta en "
        Public Const MESSAGE_68 As String = "Error al actualizar la barra de estado en "
        Public Const MESSAGE_69 As String = "El valor capturado no existe en la ayuda."
        Public Const MESSAGE_70 As String = "Error al validar la respuesta en "
        Public Const MESSAGE_71 As String = "F4 - Ayuda: "
        Public Const MESSAGE_72 As String = "Error al mostrar la ayuda en "
        Public Const MESSAGE_73 As String = "Error al ubicar la pregunta en "
        ''' <summary>
        ''' PRB_BLOQUE codes of the question book ("Consulta") and of the report book ("Reportes"),
        ''' the same books that getBookId and getConfigReportBookId look up by description.
        ''' </summary>
        Public Const BOOK_CODE As String = "(SELECT TOP 1 codigo FROM PRB_BLOQUE WHERE Desc_Bloque = 'Consulta')"
        Public Const REPORT_CODE As String = "(SELECT TOP 1 codigo FROM PRB_BLOQUE WHERE Desc_Bloque = 'Reportes')"
        ''' <summary>Column of a report prompt row that holds the id of its book (CTRL_REPPROMPT reads it as idLibro).</summary>
        Public Const Const_BookTempID As String = "idLibro"
        ''' <summary>tipoCampo of a date filter (a .NET type name, as CTRL_SELFILTRO compares it).</summary>
        Public Const SQL_DATETIME As String = "System.DateTime"
    End Module

    ''' <summary>Marks in the fourth character of a book's DES_BLOQ: parent or sibling book.</summary>
    Public NotInheritable Class General
        Public Const LIBRO_PADRE As String = "P"
        Public Const LIBRO_HERMANO As String = "H"
    End Class

    ''' <summary>Defaults of a filter row (CTRL_FILTRO); field types are .NET type names as CTRL_SELFILTRO compares them.</summary>
    Public NotInheritable Class ConstantesDefault
        Public Const OperadorFiltro As String = "="
        Public Const IntegerTipoCampo As String = "System.Int32"
        Public Const StringTipoCampo As String = "System.String"
        Public Const VariableFechaHoy As String = "@FechaHoy"
    End Class

    ''' <summary>Columns of a prompt row of the question book (CLS_CONFIGIMPORTEXCEL.loadReportConfig: ID, helpid, Prompt, ListOrder).</summary>
    Public NotInheritable Class prmpt
        Public Const column___1 As String = "ID"
        Public Const column___4 As String = "helpid"
        Public Const column___7 As String = "ListOrder"
    End Class

    ''' <summary>Status-bar hint of the prompt controls.</summary>
    Public NotInheritable Class DB
        Public Const page_read As String = "F4 - Ayuda"
    End Class
End Namespace
