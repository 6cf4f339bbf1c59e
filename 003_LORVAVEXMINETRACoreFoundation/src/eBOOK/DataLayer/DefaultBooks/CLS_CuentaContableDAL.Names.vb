Namespace eBook.DataLayer

    ''' <summary>
    ''' Columns that the chart-of-accounts data layer (DefaultBooks.CLS_CuentaContableDAL) reads from book
    ''' tables: Id as its own statements name it ("order by id", "{1}.Id"); the relation book's table-name
    ''' columns inferred from their names.
    ''' </summary>
    Public Class ColumnName
        Public Const Id As String = "Id"
        Public Const IdTabEst As String = "IdTabEst"
        Public Const IdTabEstMaster As String = "IdTabEstMaster"
        Public Const Descripcion As String = EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Descripcion
    End Class

    Public NotInheritable Class Enums
        ''' <summary>
        ''' Whose catalogue an account is in; the DAL compares the count of the account's rows in the
        ''' user's catalogue (eCuentaContable) with Personalisada. Values inferred from that use.
        ''' </summary>
        Public Enum TipoCuentaContable
            Sistema = 0
            Personalisada = 1
        End Enum
    End Class

End Namespace

Namespace eCatalogo.DataLayer
    ''' <summary>The same columns, under the name the account deletions read the company's description by.</summary>
    Public Class ColumnName
        Inherits eBook.DataLayer.ColumnName
    End Class
End Namespace

Namespace eBook.DataLayer.DefaultBooks
    Partial Public Class CLS_CuentaContableDAL
        ' Key of the catalogue's root account, which DeleteCuentaCatalogo refuses to delete: inferred, none set.
        Private Const strCuentaContablePadre As String = ""

        ''' <summary>
        ''' Writes an existing account (its Id) with the fields Insert writes; what CLS_CuentaContableBAL.Save
        ''' calls for an account that is not new.
        ''' </summary>
        Public Function Update(Cuenta As EntityObjects.DefaultBooks.CLS_CuentaContableInfo) As Integer
            If Cuenta Is Nothing Then Throw New Exception("No se ha definido la información de la cuenta a actualizar.")
            Dim Fields As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)
            Dim Add = Sub(Name As String, Value As Object, Type As ModEnums.FieldType) Fields.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues(Name, Value, Type))
            With Cuenta
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaContable, .CveCtaContable, ModEnums.FieldType.Clave)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.Descripcion, .Descripcion, ModEnums.FieldType.Texto)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.TipoCuenta, .TipoCuenta, ModEnums.FieldType.Numero)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.NivelSum, .NivelSum, ModEnums.FieldType.Numero)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CategoriaCuenta, .CategoriaCuenta, ModEnums.FieldType.Clave)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaEquivalencia, .CveCtaEquivalencia, ModEnums.FieldType.Clave)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodAgrupacionSAT, .CodAgrupacionSAT, ModEnums.FieldType.Clave)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CodigoBancoSAT, .CodigoBancoSAT, ModEnums.FieldType.Clave)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CtaBeneficiario, .CtaBeneficiario, ModEnums.FieldType.Clave)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.IdCuentaPadre, .IdCuentaPadre, ModEnums.FieldType.Numero)
                Dim Niveles() As String = {.Nivel1, .Nivel2, .Nivel3, .Nivel4, .Nivel5, .Nivel6, .Nivel7, .Nivel8}
                Dim Textos() As String = {.TextoNivel1, .TextoNivel2, .TextoNivel3, .TextoNivel4, .TextoNivel5, .TextoNivel6, .TextoNivel7, .TextoNivel8}
                For i As Integer = 0 To 7
                    Add("Nivel" & (i + 1), Niveles(i), ModEnums.FieldType.Texto)
                Next
                For i As Integer = 0 To 7
                    Add("TextoNivel" & (i + 1), Textos(i), ModEnums.FieldType.Texto)
                Next
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.EsDolares, .EsDolares, ModEnums.FieldType.SiNo)
                Add(EntityObjects.DefaultBooks.CLS_CuentaContableInfo.FieldNames.CveCtaComplementaria, .CveCtaComplementaria, ModEnums.FieldType.Texto)
            End With
            Return Functions.UpdateinBook(IIf(BookId > 0, BookId, BookName), Fields, Nothing, Cuenta.Id, ConnectionString)
        End Function
    End Class
End Namespace

Namespace eBook.DataLayer.DefaultBooks
    ''' <summary>
    ''' Data layer of the department (cost centre) book: what CLS_CuentaContableBAL's account-department
    ''' relation fields call.
    ''' </summary>
    Public Class CLS_DepartamentoDAL
        Public Const BookName As String = "eDepartamentoContable"

        ''' <summary>
        ''' The departments as a simple help (DBVALUE, REALVALUE, DESCRIPTION) over their key and name, as
        ''' CLS_DepartamentoBAL.GetHelp_Departamento shows them; Nothing while the book has no table.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable(Optional ByVal ConnectionString As String = Nothing) As DataTable
            If ConnectionString Is Nothing Then ConnectionString = CONFIG.SystemConnectionString
            Dim TableName As String = Functions.GetHeaderTableName(BookName, ConnectionString)
            If String.IsNullOrEmpty(TableName) Then Return Nothing
            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("SELECT Id DBVALUE, {0} REALVALUE, {1} DESCRIPTION FROM {2} ORDER BY {0}",
                                                                                      sColKeyFName, sColName, TableName), ConnectionString)
        End Function

        ''' <summary>The help that binds a department field, as CLS_CuentaContableDAL.GetBindingCuentas does for accounts.</summary>
        Public Shared Function GetBindingDepartamentos(BookName As String, FieldName As String, FieldDescription As String) As Integer
            Return New CLS_TAB_EST().GetBindingId(BookName, FieldName, FieldDescription)
        End Function
    End Class
End Namespace

Namespace eBook.DataLayer.DefaultBooks
    ''' <summary>
    ''' Columns of the department (cost centre) book that CLS_DepartamentoBAL seeds, helps and trees read: the key is
    ''' CLS_DepartamentoInfo's, the name its Descripcion; number, level and parent inferred from their names.
    ''' </summary>
    Public Module DepartamentoColumns
        Public Const sColKeyFName As String = EntityObjects.DefaultBooks.CLS_DepartamentoInfo.FieldNames.CveDepartamento
        Public Const sColName As String = "Descripcion"
        Public Const sColNumber As String = "Numero"
        Public Const sColIndnt As String = "Nivel"
        Public Const sColParent As String = "IdPadre"
        ' The key of the root department, which also filters the seeding read: inferred, none (all rows).
        Public Const BsCtrlDB As String = ""
    End Module
End Namespace
