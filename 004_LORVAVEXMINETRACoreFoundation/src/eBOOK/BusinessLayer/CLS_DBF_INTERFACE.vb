' Checks both arguments before passing them to CLS_DBFQUERY.QueryDBF, and returns Nothing for
' blank input or any exception.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
Public Class CLS_DBF_INTERFACE
    ''' <summary>
    ''' CONSULTA UMA TABELA DADA NO DIRETÓRIO DADO E RETORNA UM DATATABLE
    ''' </summary>
    Public Shared Function getDBFTable(TableName As String, Path As String) As DataTable
        Try
            ' Whitespace-only values count as blank, so "  " for either argument skips the query.
            If TableName IsNot Nothing AndAlso TableName.Trim() <> String.Empty AndAlso Path IsNot Nothing AndAlso Path.Trim <> String.Empty Then
                Return CLS_DBFQUERY.QueryDBF(TableName, Path)
            End If

            Return Nothing
        Catch ex As Exception
            ' Errors only reach the console, so callers must test the result for Nothing.
            Console.WriteLine(Cripto.NomeMetodo & ex.TargetSite.Name & ": " & ex.Message)
            Return Nothing
        End Try
    End Function

End Class
End Namespace
