Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Names the chart-of-accounts business object reads its book, trees, columns and messages by. Columns are
    ''' CLS_CuentaContableInfo's where one fits; the rest are inferred from their names.
    ''' </summary>
    Partial Public Class CLS_CuentaContableBAL
        Private Const CatalogoCuentasTable As String = DataLayer.DefaultBooks.CLS_CuentaContableDAL.HeaderTableName
        Private Const PrimaryKeyCatalogoCuentasTable As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable
        Private Const CveCtaContable As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable
        Private Const CUENTA_CONTABLE_fld_CveCtaContable As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable
        Private Const CUENTA_CONTABLE_fld_NombreCta As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Descripcion
        Private Const CUENTA_CONTABLE_fld_CuentaPadre As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.IdCuentaPadre
        Private Const CUENTA_CONTABLE_fld_NivelAcumula_Name As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.NivelSum
        ' The account's own level: inferred from the name (no such column in CLS_CuentaContableInfo).
        Private Const CUENTA_CONTABLE_fld_Nivel_Name As String = "Nivel"
        Private Const CUENTA_CONTABLE_fld_Nivel_Desc As String = "Nivel"
        Private Const Cuenta_Nivel_Doc As String = "Nivel de la cuenta en el catálogo."
        ' A field's validation names the field itself, as the catalogue's "orden" field does.
        Private Const Cuenta_NivelAcumula As String = CUENTA_CONTABLE_fld_NivelAcumula_Name
        Private Const Cuenta_NivelAcumula_Doc As String = "Nivel en el que la cuenta acumula."
        ' Relation book's department columns: the description is the one the data layer reads (Desc_Depto); the name inferred.
        Private Const TCUENTA_DEPTO_NOMBREDEPTO_Namme As String = "NombreDepto"
        Private Const TCUENTA_DEPTO_DESCRIPCION_Namme As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Desc_Depto
        ' Field type codes that CLS_Template_Fields reads (text, number, a field linked from another book).
        Private Const SIR_CA_c_String As String = AppFieldTypes.APP_STRING
        Private Const SIR_CA_c_Int As String = "NMR"
        Private Const SIR_CA_c_FromOtherBook As String = "LNK"
        ' The catalogue's template is the accounts book itself (GetBookStructure's "eCuentaContable").
        Private Const BOOK_PLANTILLA_CATALOGO_CUENTAS As String = DataLayer.DefaultBooks.CLS_CuentaContableDAL.BookName
        ' Book, tree codes and titles, file and folder names: inferred from their names.
        Private Const BOOK_LAYOUT_CATALOGO_CUENTAS_NOMBRE As String = "Catalogo de Cuentas"
        Private Const TCuentasContablesFlujo As String = BookNameCuentaFlujo
        Private Const TCuentasContablesTree As String = "CUENTASCONTABLES"
        Private Const TCuentasContablesTree_Title As String = "Catálogo de Cuentas Contables"
        Private Const TCuentasContablesFlujoTree As String = "CUENTASFLUJO"
        Private Const TCuentasContablesFlujoTree_Title As String = "Catálogo de Cuentas de Flujo"
        Private Const TCUENTA_CONTABLE_TNAME As String = "eCuentaContable{0}"
        ' The catalogue's mandatory process is the level update it registers (GetOrCreateActualizaNivelesProcess).
        Private Const TCUENTACONTABLE_MANDATORY_PROCESS As String = "ACTUALIZA_NIVELES"
        Private Const TCUENTACONTABLE_MANDATORY As String = ""
        Private Const TCatalogoSAT_CodigosAgrupadoresSAT As String = "eCodigosAgrupadoresSAT"
        ' Pieces of the SAT grouping-code queries, joined as query & table & criteria [& code criterion & code & closing].
        Private Const TCATALOG_NOT_DELETED_QUERY As String = "SELECT * FROM "
        Private Const TAPPLY_NUMSEQUENCE_CRITERIA As String = " WHERE Id > 0"
        Private Const TCODIGO_AGRUPADOR_CRITERIA As String = " AND (" & EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodAgrupacionSAT & " = '"
        Private Const TAPPLY_CLOSING_PARENTHESIS_CRITERIA As String = "')"
        Private Const SIR_REPORTES As String = "Reportes"
        Private Const TCUENTA_FILENAME_TEMPLATE As String = "{0}_{1}.bmp"
        Private Const EXCEL_DateString_Format As String = "yyyyMMdd_HHmmss"
        Private Const rpt_Cliente As String = "Cliente"
        Private Const rpt_Proveedor As String = "Proveedor"
        Private Const rpt_Empleado As String = "Empleado"
        ' Messages ({0} takes the original message or the book name).
        Private Const SIR_ERR_M_OBTENER_ESTRUCTURA As String = "No se ha podido obtener la estructura del libro. {0}"
        Private Const NO_SE_ENCONTRO_CONFIGURACION As String = "No se encontró el libro {0} para crear su configuración."
        Private Const SIR_ERR_CUENTA_CONTABLE_INFO_OBJ_NULL As String = "No se ha definido la información de la cuenta contable."
        Private Const SIR_ERR_AL_GUARDAR As String = "Error al guardar la cuenta contable: {0}"

        ' The attachment section the accounting reports' templates are kept under: the reports' own (CLS_ReportBAL reads it).
        Private Const vProgramSecReports As String = DataLayer.CLS_Conf_ReportesInfo.IdSec

        ''' <summary>Level a report's Nivel question defaults to: inferred from the name.</summary>
        Public Enum eNivelCuenta
            TresMasMenos = 3
        End Enum

        ''' <summary>
        ''' The annual department-by-level report's script: the annual department script (its level comes from the
        ''' report's Nivel question), as the script of no other resource is named for it.
        ''' </summary>
        Public Function GetAuxiliarAnualDeptoNivelScript(ByVal CuentasTableName As String, ByVal DeptosTableName As String,
                                                         ByVal SaldosTableName As String, ByVal PolizasTableName As String) As String
            Return GetAuxiliarAnualDeptoScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)
        End Function

        ''' <summary>Report question field types (the codes report questions store: TXT text) and the prompts' prefix: inferred.</summary>
        Private NotInheritable Class SConstantes
            Public Const Campo_Char As String = "TXT"
            Public Const Campo_String As String = "TXT"
            Public Const SNPS As String = "Seleccione"
        End Class

        ''' <summary>Captions of the catalogue's fields and books: inferred from their names.</summary>
        Private NotInheritable Class msg
            Public Const Cuenta As String = "Cuenta"
            Public Const Descripcion As String = "Descripción"
            Public Const ClsFlujoEf As String = "Catálogo de cuentas de flujo de efectivo"
            Public Const ClsCentas As String = "Catálogo de cuentas contables"
        End Class
    End Class
End Namespace
