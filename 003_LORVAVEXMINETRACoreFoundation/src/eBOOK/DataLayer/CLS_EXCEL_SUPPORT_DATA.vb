' Helpers for importing spreadsheet and dBASE files: doubling quotes for SQL literals, checking a
' file's extension and whether it opens, checking that a file exists and getting its size, and
' loading a whole .DBF table into a DataTable. QueryDBF opens a Jet OLE DB connection on the
' folder, builds a SELECT and passes both to CargarDatatable, which fills the table. A failure in
' either method returns Nothing instead of throwing.
Imports System.CodeDom
Imports System.Data.OleDb
Imports System.IO
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports SpreadsheetGear
Namespace eBOOK.DataLayer
Public Class CLS_EXCEL_SUPPORT_DATA


    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal; for example
    ''' "a'b" becomes "a''b".
    ''' </summary>
    Public Shared Function sqlEscape(ByVal s As String) As String
        Dim cnt As Integer = 0
        If IsDBNull(s) Then
            Return String.Empty
        End If

        Dim rs As String = s

        ' The search resumes after the pair just made; for "a'b", the quote is found at 1 and a
        ' quote is inserted there, giving "a''b", so cnt becomes 3 and the next search finds
        ' nothing.
        While True
            cnt = rs.IndexOf("'", cnt)
            If cnt < 0 Then
                Exit While
            End If
            rs = rs.Insert(cnt, "'")
            cnt = cnt + 2
        End While

        Return rs
    End Function
    ''' <summary>
    ''' Valid means SpreadsheetGear could open the workbook without an exception; any error counts
    ''' as invalid.
    ''' </summary>
    Private Shared Function IsValidExcelFile(ByVal fileName As String) As Boolean
        Try
            Dim factory = SpreadsheetGear.Factory.GetWorkbookSet()
            Dim wb = SpreadsheetGear.Factory.GetWorkbook(fileName)
            wb.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function isValidExcelOrDbfFile(ByVal fileName As String) As Boolean

        ' The extension is upper-cased, so ".xls" and ".XLS" are treated the same; ".xlsx" and any
        ' other extension return False.
        Dim ext As String = UCase(System.IO.Path.GetExtension(fileName))
        Select Case ext
            Case ".XLS"
                'abrir archivo verificar si tiene contenido.
                Return IsValidExcelFile(fileName)
            Case ".DBF"
                ' A .DBF file passes on its extension alone, without being opened.
                Return True
            Case Else
                Return False
        End Select

    End Function
    Public Shared Function ValidaArchivoExista(ByVal fileName As String, ByRef length As Long) As Boolean

        Try

            length = 0
            ' A blank or whitespace name returns True with length 0; only a named file that does
            ' not exist returns False.
            If Not fileName.Trim() = String.Empty Then
                Dim fi As New System.IO.FileInfo(fileName.Trim())
                If Not fi.Exists Then Return False

                length = fi.Length

            End If

        Return True
        Catch
            Return False
        End Try

    End Function
    Public Shared Function QueryDBF(ByVal TablaDBF As String, ByVal path As String) As DataTable

        Dim mySQL As String
        Dim MiDatatable As New DataTable

        ' An empty path means the current directory, because the dBASE provider takes a folder as
        ' its Data Source.
        If path.Length = 0 Then path = ".\"

        Try
            Dim AccessConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Trim(path) & ";Extended Properties=dBASE IV")
            Dim builder As New OleDbCommandBuilder()
            builder.QuotePrefix = "["
            builder.QuoteSuffix = "]"
            ' The table name is the file name inside that folder, wrapped in brackets so spaces in
            ' it don't break the SELECT.
            mySQL = "Select * from " & builder.QuoteIdentifier(Trim(TablaDBF)) & " "
            MiDatatable = CargarDatatable(AccessConn, mySQL)
            If MiDatatable IsNot Nothing Then

                MiDatatable.TableName = Trim(TablaDBF)
            End If
        Catch e As Exception
            Console.WriteLine("Error al cargar el DataTable: " & e.Message, "Importar")
            Return Nothing
        End Try

        Return MiDatatable
    End Function


    Private Shared Function CargarDatatable(ByVal AccessConn As OleDbConnection, ByVal mySQL As String) As DataTable

        Dim adapter As OleDbDataAdapter
        Dim mydataset As New DataTable
        ' Starts as Nothing, so a failed Fill returns Nothing after the console message.
        CargarDatatable = Nothing
        Try
            adapter = New OleDbDataAdapter(mySQL, AccessConn)
            adapter.Fill(mydataset)
            CargarDatatable = mydataset

        Catch e As Exception
            Console.WriteLine("Error al cargar el DataTable: " & e.Message)
        End Try

    End Function
End Class
End Namespace
