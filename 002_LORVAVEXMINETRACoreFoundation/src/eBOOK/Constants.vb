Namespace eBOOK
    ''' <summary>
    ''' Shared names of the eBook layers: the section of a template field
    ''' (CLS_BookTreeStructField, CLS_Button, CLS_ProceduresDbBAL …) and the messages of the default
    ''' books' data classes (CLS_EmployeeDAL; {0} is the book or the error).
    ''' </summary>
    Public NotInheritable Class Constants
        Public NotInheritable Class D_Section_Types
            ''' <summary>The header section (Encabezado), as CLS_Template_Fields.Sections names it.</summary>
            Public Const D_Enc As Char = "E"c
        End Class

        Public Const TABLE_NOT_FOUND As String = "No se encontró la tabla del libro {0}."
        Public Const ROW_WITHOUT_DATA As String = "El registro no tiene datos."
        Public Const ERROR_INSERT_NULL As String = "No hay información que guardar."
        Public Const ERROR_SELECT_DATA_BOOK As String = "Error al leer los datos del libro: {0}"
        Public Const ERROR_INSERT_DATA_BOOK As String = "Error al insertar los datos del libro: {0}"
        Public Const ERROR_UPDATE_DATA_BOOK As String = "Error al actualizar los datos del libro: {0}"

        ' Statement pieces of the buttons' data layer (CLS_Button): a condition added to a WHERE, the order, a
        ' row's deletion by its Id ({0} the table, {1} the Id).
        Public Const AndWhereClause As String = "AND {0} = '{1}'"
        Public Const Clausula_OrderBy As String = "ORDER BY {0}"
        Public Const DELETE_ROW_BY_CLAUSE As String = "DELETE FROM {0} WHERE num_doc = {1}"

        Public NotInheritable Class Sections
            ''' <summary>The BaseField of a book's key field (1, as the internal books' code fields take it).</summary>
            Public Const D_ET As Integer = 1
        End Class

        ''' <summary>The books of the CRM's base reports (CLS_BasicReportsDAL), by book name.</summary>
        Public NotInheritable Class Table
            Public Const Header As String = "eActivity"
            Public Const Status As String = ModFunciones.comBOOKTIPOSTAT
            Public Const Control As String = ModFunciones.comBOOKEJECUTIVOS
            Public Const Company As String = DataLayer.DefaultBooks.CLS_ClientDAL.BookName
            Public Const Contact As String = ModFunciones.comBOOKCONTACTOS
            Public Const ContactType As String = "eContactType"
        End Class
    End Class

    ''' <summary>
    ''' Field types and the "no" default of the fields that the integrator configurator lays out
    ''' (CLS_IntegratorConfig_BAL): the codes CLS_Template_Fields reads; NO inferred, as the template's SI flags.
    ''' </summary>
    Public NotInheritable Class Consts
        Public Const ID As String = D_Field_Header_Type.D_Int
        Public Const NUMERO As String = D_Field_Header_Type.D_Int
        Public Const TEXTO As String = D_Field_Header_Type.D_String
        Public Const SI_NO As String = "BLN"
        Public Const NO As String = "NO"
    End Class

    ''' <summary>
    ''' FieldType codes of the fields that internal books lay out (CLS_Template_Fields.FieldType: NMR a
    ''' number, TXT a text), as CLS_Template_Fields reads them.
    ''' </summary>
    Public NotInheritable Class D_Field_Header_Type
        Public Const D_Int As String = "NMR"
        Public Const D_String As String = "TXT"
    End Class
End Namespace
