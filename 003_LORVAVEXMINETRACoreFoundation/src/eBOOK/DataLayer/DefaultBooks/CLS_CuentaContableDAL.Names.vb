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
    End Class
End Namespace
