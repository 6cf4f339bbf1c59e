' Holds and saves the import settings of one book. These are a sheet name, a data name, the last
' imported file and date, and parallel per-column arrays (name, original name, type, key flag,
' include flag) read from BK_CNF_FILE_VIRTUAL. The constructors load the object from the database,
' and saveConf writes it back by deleting the matching rows and inserting one row per column. Two
' shared methods read and replace per-template rows in BK_CNF_FILEVIRTUALIMPORT separately from
' any instance. Database errors show in a message box and are not rethrown.
Imports System.CodeDom
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports SpreadsheetGear
Namespace eBOOK.DataLayer
Public Class CLS_FILE_VIRTUAL_CNF_DATA

    Private _numTotalCabecerasxDefecto As Integer

    ''' <summary>
    ''' Shared by all instances; every query here goes to CONFIG.CONN_STRING_BOOK.
    ''' </summary>
    Private Shared CONFIG As CLS_Config99 = LORVAVEX.EVRERA.GLOBAL.CONFIG

    Public Sub New()
        ' The underscore names are the backing fields of the auto-properties below, because VB
        ' ignores case. New String(0) {} gives a one-element array holding Nothing, not an empty
        ' array. ColumnCode is not set here, so it stays Nothing.
        Me._workSheetName = String.Empty
        Me._BookName = String.Empty
        Me._includeColumn = New String(0) {}
        Me._ColumnName = New String(0) {}
        Me._ColumnType = New String(0) {}
        Me._keyColumn = New String(0) {}
        Me._originalName = New String(0) {}


        ' -1 marks a book or template that was never loaded; the loading constructors leave it at
        ' -1 when no rows match.
        Me._bookCode = -1
        Me._templateCode = -1
        Me._numTotalCabecerasxDefecto = 1
    End Sub

    ''' <summary>
    ''' Loads the rows for one book, template and data name; the name's quotes are doubled so it
    ''' fits in the literal.
    ''' </summary>
    Public Sub New(ByVal bookCode As Integer, ByVal templatecode As Integer, ByVal bookname As String)
        Dim obj_sql As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
        Dim obj_Dataset As New DataSet("cnf")
        Dim n As Integer, k As Integer = 0
        Me._workSheetName = String.Empty
        Me._BookName = String.Empty
        Me._includeColumn = New String(0) {}
        Me._ColumnName = New String(0) {}
        Me._ColumnType = New String(0) {}
        Me._keyColumn = New String(0) {}
        Me._originalName = New String(0) {}
        Me._bookCode = -1
        Me._templateCode = -1

        Me._numTotalCabecerasxDefecto = 1

        Try
            Dim CadenaSelect As String
            CadenaSelect = "select * from BK_CNF_FILE_VIRTUAL where bok_cd=" + CStr(bookCode) + " and tmpl_cd=" + CStr(templatecode) + " and FVData_Name='" + Replace(bookname, "'", "''") + "' order by FVCOL_NM"

            obj_sql.SetDataAdapter_(CadenaSelect)
            obj_sql.DataAdapter.Fill(obj_Dataset, "CNF")
            ' When no rows match, the object keeps the defaults set above and ColumnCode stays
            ' Nothing.
            n = obj_Dataset.Tables("CNF").Rows.Count
            If n > 0 Then
                ' Sheet name, data name, import date and file come from the first row only; every
                ' row is assumed to repeat them.
                Me._workSheetName = obj_Dataset.Tables("CNF").Rows(0).Item("FVData_SheetName").ToString().Trim()
                Me._BookName = obj_Dataset.Tables("CNF").Rows(0).Item("FVData_Name").ToString().Trim()
                Me._bookCode = bookCode
                Me._templateCode = templatecode

                ' A null here cannot convert to DateTime and jumps to the Catch, so the codes and
                ' names are set but the column arrays keep their one-element defaults.
                Me._lastImportDate = obj_Dataset.Tables("CNF").Rows(0).Item("fvcol_lastUpdate")
                Me._lastFileImported = obj_Dataset.Tables("CNF").Rows(0).Item("fvcol_lastFile")


                ' Each array gets one slot per row, so index k in every array describes the same
                ' column, in FVCOL_NM order.
                ReDim Me._ColumnName(n - 1)
                ReDim Me._ColumnType(n - 1)
                ReDim Me._keyColumn(n - 1)
                ReDim Me._includeColumn(n - 1)
                ReDim Me._originalName(n - 1)

                For i As Integer = 1 To n
                    Me._includeColumn(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("fvcol_include"))
                    Me._ColumnName(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_Name"))
                    Me._ColumnType(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_Type"))
                    Me._keyColumn(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_key"))
                    Me._originalName(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_origin_name"))

                Next
                ' This constructor puts every column index in ColumnCode: 3 rows give {0, 1, 2},
                ' whatever the include flags say.
                k = 0
                For i As Integer = 1 To n
                    ReDim Preserve _ColumnCode(k)
                    Me._ColumnCode(k) = i - 1
                    k = k + 1
                Next
            End If

        Catch ex As Exception
            ' Construction still completes after the message, with whatever fields were filled
            ' before the error.
            MessageBox.Show("Error ObtainConfiguration:" + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Loads by book alone and takes the template code from the first row; if the book has rows for
    ''' several templates or names, all of them go into the arrays.
    ''' </summary>
    Public Sub New(ByVal BookId As Integer)
        Dim obj_sql As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
        Dim obj_Dataset As New DataSet("cnf")
        Dim i As Integer, n As Integer, k As Integer = 0
        Me._workSheetName = String.Empty
        Me._BookName = String.Empty
        Me._includeColumn = New String(0) {}
        Me._ColumnName = New String(0) {}
        Me._ColumnType = New String(0) {}
        Me._keyColumn = New String(0) {}
        Me._originalName = New String(0) {}
        Me._bookCode = -1
        Me._templateCode = -1

        Me._numTotalCabecerasxDefecto = 1

        Try
            Dim CadenaSelect As String
            CadenaSelect = "select * from BK_CNF_FILE_VIRTUAL where bok_cd=" & CStr(BookId) & " order by FVCOL_NM"

            obj_sql.SetDataAdapter_(CadenaSelect)
            obj_sql.DataAdapter.Fill(obj_Dataset, "CNF")
            n = obj_Dataset.Tables("CNF").Rows.Count
            If n > 0 Then
                Me._workSheetName = obj_Dataset.Tables("CNF").Rows(0).Item("FVData_SheetName").ToString().Trim()
                Me._BookName = obj_Dataset.Tables("CNF").Rows(0).Item("FVData_Name").ToString().Trim()
                Me._bookCode = BookId
                Me._templateCode = CInt(obj_Dataset.Tables("CNF").Rows(0).Item("tmpl_cd"))
                Me._lastImportDate = obj_Dataset.Tables("CNF").Rows(0).Item("fvcol_lastUpdate")
                Me._lastFileImported = obj_Dataset.Tables("CNF").Rows(0).Item("fvcol_lastFile")


                ReDim Me._ColumnName(n - 1)
                ReDim Me._ColumnType(n - 1)
                ReDim Me._keyColumn(n - 1)
                ReDim Me._includeColumn(n - 1)
                ReDim Me._originalName(n - 1)

                For i = 1 To n
                    Me._includeColumn(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("fvcol_include"))
                    Me._ColumnName(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_Name"))
                    Me._ColumnType(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_Type"))
                    Me._keyColumn(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_key"))
                    Me._originalName(i - 1) = CStr(obj_Dataset.Tables("CNF").Rows(i - 1).Item("FVCol_origin_name"))

                Next
                k = 0
                ' Only columns whose include flag equals ConstColumnaIncluida get into ColumnCode.
                ' If rows 0 and 2 match, it becomes {0, 2}, and if none match it stays Nothing.
                For i = 1 To n
                    If Me._includeColumn(i - 1) = ConstColumnaIncluida Then
                        ReDim Preserve _ColumnCode(k)
                        Me._ColumnCode(k) = i - 1
                        k = k + 1
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error ObtainConfiguration:" + ex.Message)
        End Try

    End Sub

    Public Property lastImportDate As DateTime

    Public Property lastFileImported As String

    Public Property bookCode As Integer
    Public Property templateCode As Integer
    Public Property WorkSheetName As String
    Public Property BookName As String

    Public Property IncludeColumn As String()

    Public Property KeyColumn As String()

    Public Property ColumnName As String()

    Public Property OriginalName As String()

    Public Property ColumnType As String()

    Public Property ColumnCode As Integer()

    Public Sub saveConf()

        Try

            ' Removes every stored row for this book, template and data name, so the inserts below
            ' replace the configuration instead of adding duplicates.
            Dim a As String = "delete from bk_cnf_file_Virtual " + " where bok_cd=" + CStr(Me._bookCode) + " and tmpl_cd=" + CStr(Me._templateCode) + " and FVDATA_NAME='" + Replace(Me._BookName, "'", "''") + "'"

            Dim sqlInsert As String = " into bk_cnf_file_virtual (BOK_CD,TMPL_CD,FVDATA_SHEETNAME,FVDATA_NAME,FVDATA_FNAME,FVCOL_NAME,FVCOL_ORIGIN_NAME,FVCOL_TYPE,FVCOL_KEY,FVCOL_INCLUDE) " + vbCrLf + " values ("
            Dim b As String = "insert all " + vbCrLf

            ' One INTO clause per element of IncludeColumn, so the other column arrays must be at
            ' least that long. Each row repeats the sheet name, the data name and lastFileImported
            ' as FVDATA_FNAME.
            For h = 1 To Me._IncludeColumn.Length
                b = b + sqlInsert + CStr(Me._BookCode) + "," + CStr(Me._templateCode) + ",'" + Replace(Me._workSheetName, "'", "''") + "','" + Replace(Me._BookName, "'", "''") + "','" + Replace(Me._lastFileImported, "'", "''") + "','" + Replace(Me._columnname(h - 1), "'", "''") _
                        + "','" + Replace(Me._originalName(h - 1), "'", "''") + "','" + Replace(Me._columnType(h - 1), "'", "''") + "','" _
                           + Replace(Me._keyColumn(h - 1), "'", "''") + "','" + Replace(Me._IncludeColumn(h - 1), "'", "''") + "')" & vbCrLf
            Next
            ' Oracle's INSERT ALL needs a closing subquery; DUAL returns one row, so each INTO
            ' clause inserts exactly once.
            b = b + "select * from dual"

            ' Delete and inserts go to the database as two commands, the delete first.
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(a, CONFIG.CONN_STRING_BOOK)
            LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(b, CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception

            MessageBox.Show("Error saveFileVirtualconfig:" + ex.Message)
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Returns the template's rows ordered by the first selected column, CNF_ID, or Nothing after
    ''' showing the error.
    ''' </summary>
    Public Shared Function getConfigInfo(ByVal templateId As Integer) As DataTable

        Try
            Dim sqlSelect As String = "SELECT CNF_ID, TMPL_CD, FVCOL_HD_NAME, FVCOL_NEW, FVCOL_NAME, FVCOL_TYPE, FVCOL_KEY FROM BK_CNF_FILEVIRTUALIMPORT WHERE TMPL_CD = " & templateId & " ORDER BY 1 ASC"

            Dim data As DataTable = SqlHelper.ExecuteDatatable(sqlSelect, CONFIG.CONN_STRING_BOOK)
            Return data
        Catch ex As Exception

            MessageBox.Show("Error getConfigInfo:" & ex.Message, "Importar")
            Return Nothing
        End Try


    End Function

    ''' <summary>
    ''' Returns -1 when dt is Nothing or a database call fails.
    ''' </summary>
    Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer
        ' return 0 					Operation OK
        Try
            If IsNothing(dt) Then
                Return -1
            End If

            Dim sqlDelete As String = "DELETE FROM BK_CNF_FILEVIRTUALIMPORT WHERE TMPL_CD = " & templateId & " "
            ' The rows are joined with UNION, so source rows that are identical after trimming are
            ' stored once.
            Dim sqlInsert As String = "INSERT INTO BK_CNF_FILEVIRTUALIMPORT (TMPL_CD,FVCOL_HD_NAME,FVCOL_NEW, FVCOL_NAME, FVCOL_TYPE, FVCOL_KEY) " & vbCrLf
            Dim cantRows As Integer = dt.Rows.Count
            Dim i As Integer
            For i = 1 To cantRows
                If i > 1 Then sqlInsert &= " union " & vbCrLf
                ' The source columns are named as in BK_CNF_FILE_VIRTUAL but land in other target
                ' columns: FVData_SheetName goes to FVCOL_HD_NAME and fvcol_lastFile goes to
                ' FVCOL_NEW. dt must have all five columns, or Item throws and the method returns
                ' -1.
                sqlInsert &= " select " & templateId & ",'" & Replace(dt.Rows(i - 1).Item("FVData_SheetName").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("fvcol_lastFile").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("FVCol_Name").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("FVCol_Type").ToString.Trim, "'", "''") & "','" & Replace(dt.Rows(i - 1).Item("FVCol_key").ToString.Trim, "'", "''") & "' from dual " & vbCrLf
            Next

            SqlHelper.ExecuteNonQuery(sqlDelete, CONFIG.CONN_STRING_BOOK)
            ' With an empty dt only the delete runs, which clears the template's rows and still
            ' returns 0.
            If cantRows > 0 Then SqlHelper.ExecuteNonQuery(sqlInsert, CONFIG.CONN_STRING_BOOK)
            Return 0
        Catch ex As Exception
            MessageBox.Show("Error replaceConfigInfo:" & ex.Message)
            Return -1
        End Try

    End Function

End Class
End Namespace
