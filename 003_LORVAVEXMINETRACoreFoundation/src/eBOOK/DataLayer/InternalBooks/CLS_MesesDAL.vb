' Reads the help list of the book keyed as Meses, returning the Idice and Descripcion columns of
' its header table through the shared system connection string.
Option Explicit On
Option Strict Off

Imports System.Data
Imports System.Data.OleDb
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA

Namespace eBook.DataLayer.InternalBooks

    Public Class CLS_MesesDAL

        ''' <summary>
        ''' Clave del libro en la IMSS_CONF_EBOOK
        ''' </summary>
        Public Const BookName As String = "Meses"

        Public Shared Function GetSimpleHelpTable() As DataTable
            Try
                Dim BookHeaderName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, [GLOBAL].CONFIG.SystemConnectionString)
                ' The header table name comes from the book configuration. Rows whose seltab is
                ' '*' are dropped, and under SQL comparison rules so are rows where seltab is
                ' NULL. The rest come back sorted by Idice.
                Dim Sql As String = String.Format("select {0}, {1} from {2} WHERE seltab <> '*' order by {0}", "Idice", "Descripcion", BookHeaderName)
                Return DataAccess.SqlHelper.ExecuteDatatable(Sql, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_MesesDAL.GetSimpleHelpTable(): {0}", ex.Message))
                Throw New Exception(String.Format("CLS_MesesDAL.GetSimpleHelpTable(): {0}", ex.Message))
            End Try
        End Function

    End Class

End Namespace
