' Holds the mapping between a book, an import template and the columns of an Excel worksheet,
' loading it through stored procedures and writing it back. Each loading constructor takes the
' sheet name, book name, codes, last file and last date from the first returned row. It then
' builds three parallel arrays, with one entry per row in row order, plus ColumnCode holding the
' positions of the rows whose include value equals IMPORT_COLUMN_OWNER_NAME. saveConf sends the
' current fields as one batched command. The shared getConfigInfo and replaceConfigInfo read a
' template's rows as a table and write such a table back under a template id.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Namespace eBook.BusinessLayer
'Clase para poder guardar la configuracion recibida del cliente winForm
'para la importacion de archivos Excel
Public Class CLS_EXCEL_IMPORT_CNF
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Loads the mapping of one book under one template. The book name is quoted with single quotes
    ''' doubled, so a name like O'Brien is sent as 'O''Brien'. If no row comes back, or an error is
    ''' caught, the fields keep their initial values: codes -1 and one-element arrays.
    ''' </summary>
    Public Sub New(bookCode As Integer, templatecode As Integer, bookname As String)

        Dim db As New CLS_DATA(CONFIG.SystemConnectionString)
        Dim ds As New DataSet("SELECT_BOOK_2_IMPORT_CONF")
        Dim rowCount As Integer
        Dim i As Integer
        Dim z As Integer = 0
        Try

            'Recuperar los datos de la base de datos
            Dim sSql As String = _
                "SELECT_import2Book_conf " _
                & bookCode & "," _
                & templatecode & ",'" _
                & Replace(bookname, "'", "''") & "'"

            db.SetDataAdapter_(sSql)
            db.DataAdapter.Fill(ds, "importBookConf")
            rowCount = ds.Tables("importBookConf").Rows.Count

            If rowCount > 0 Then
                _WorkSheetName = ds.Tables("importBookConf").Rows(0).Item("WORK_SHEET_NAME").ToString.Trim
                _BookName = ds.Tables("importBookConf").Rows(0).Item("BOOK_NAME").ToString.Trim

                _bookCode = bookCode
                _templateCode = templatecode
                ' The date and file name are assigned without conversion, so a database null here
                ' throws, is caught below, and leaves the arrays unfilled.
                _lastImportDate = ds.Tables("importBookConf").Rows(0).Item("LAST_IMPORT_DATE")
                _lastFileImported = ds.Tables("importBookConf").Rows(0).Item("LAST_FILE_NAME")
                _IncludeColumn = New String(rowCount - 1) {}
                _ColumnName = New String(rowCount - 1) {}
                _ColumnType = New String(rowCount - 1) {}

                ' Row i-1 feeds index i-1 of all three arrays, so the same index always refers to
                ' the same column across IncludeColumn, ColumnName and ColumnType.
                For i = 1 To rowCount
                    _IncludeColumn(i - 1) = ds.Tables("importBookConf").Rows(i - 1).Item("IMPORT_COLUMN_NAME")
                    _ColumnName(i - 1) = ds.Tables("importBookConf").Rows(i - 1).Item("supplier_COLUMN_NAME")
                    _ColumnType(i - 1) = ds.Tables("importBookConf").Rows(i - 1).Item("COLUMN_TYPE")
                Next

                z = 0

                ' ColumnCode grows by one with ReDim Preserve for each matching row. For example,
                ' with four rows where rows 1 and 3 match, it becomes {1, 3}. If no row matches,
                ' it stays Nothing.
                For i = 1 To rowCount
                    If _IncludeColumn(i - 1) = IMPORT_COLUMN_OWNER_NAME Then
                        ReDim Preserve _ColumnCode(z)
                        _ColumnCode(z) = i - 1
                        z = z + 1
                    End If
                Next

            End If
        Catch ex As Exception
            ' The error is only shown and not rethrown, so the caller gets a half-filled or
            ' default object and must check bookCode or the array contents.
            MessageBox.Show("Error al intentar recuperar la información:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the default book of a template. The first query only finds that book's code; the
    ''' second, called with that code, supplies the mapping rows.
    ''' </summary>
    Public Sub New(templatecode As Integer)

        Dim db As New CLS_DATA(CONFIG.SystemConnectionString)
        Dim ds As New DataSet("SELECT_BOOK_2_IMPORT_CONF")
        Dim rowCount As Integer
        Dim i As Integer
        Dim z As Integer = 0
        Try

            'Recuperar los datos de la base de datos
            Dim sSql As String = _
             "SELECT_IMPORT2BOOK_TEMPLATE_DEFAULT " & templatecode & _
             ""
            db.SetDataAdapter_(sSql)
            db.DataAdapter.Fill(ds, "importBookConfLast")
            Dim bookCode As Integer
            If ds.Tables("importBookConfLast").Rows.Count > 0 Then
                ' The trimmed text is converted implicitly to Integer; a non-numeric value throws
                ' and ends in the message below.
                bookCode = ds.Tables("importBookConfLast").Rows(0).Item("book_code").ToString.Trim
            Else
                rowCount = 0
                Exit Sub

            End If

            ' The same procedure is called again with the book code added. Its rows go into a
            ' second table of the same DataSet, so the lookup table above stays separate.
            sSql = _
                "SELECT_IMPORT2BOOK_TEMPLATE_DEFAULT " _
                & templatecode & "," _
                & bookCode
            db.SetDataAdapter_(sSql)
            db.DataAdapter.Fill(ds, "importBookConf")
            rowCount = ds.Tables("importBookConf").Rows.Count

            If rowCount > 0 Then
                _WorkSheetName = ds.Tables("importBookConf").Rows(0).Item("WORK_SHEET_NAME").ToString.Trim
                _BookName = ds.Tables("importBookConf").Rows(0).Item("BOOK_NAME").ToString.Trim

                _bookCode = bookCode
                _templateCode = templatecode
                _lastImportDate = ds.Tables("importBookConf").Rows(0).Item("LAST_IMPORT_DATE")
                _lastFileImported = ds.Tables("importBookConf").Rows(0).Item("LAST_FILE_NAME")
                _IncludeColumn = New String(rowCount - 1) {}
                _ColumnName = New String(rowCount - 1) {}
                _ColumnType = New String(rowCount - 1) {}

                For i = 1 To rowCount
                    _IncludeColumn(i - 1) = ds.Tables("importBookConf").Rows(i - 1).Item("IMPORT_COLUMN_NAME")
                    _ColumnName(i - 1) = ds.Tables("importBookConf").Rows(i - 1).Item("supplier_COLUMN_NAME")
                    _ColumnType(i - 1) = ds.Tables("importBookConf").Rows(i - 1).Item("COLUMN_TYPE")
                Next

                z = 0

                For i = 1 To rowCount
                    If _IncludeColumn(i - 1) = IMPORT_COLUMN_OWNER_NAME Then
                        ReDim Preserve _ColumnCode(z)
                        _ColumnCode(z) = i - 1
                        z = z + 1
                    End If
                Next

            End If
        Catch ex As Exception
            MessageBox.Show("Error al intentar recuperar la información:" & ex.Message)
        End Try
    End Sub


    Public Property lastFileImported() As String

        Get
            Return _lastFileImported
        End Get
        Set(ByVal Value As String)
            _lastFileImported = Value
        End Set
    End Property 'lastFileImported
    Public Property lastImportDate() As DateTime

        Get
            Return _lastImportDate
        End Get
        Set(ByVal Value As DateTime)
            _lastImportDate = Value
        End Set
    End Property 'lastImportDate

    Public Property bookCode() As Integer
        Get
            Return _bookCode
        End Get
        Set(ByVal Value As Integer)
            _bookCode = Value
        End Set
    End Property 'bookCode

    Public Property templateCode() As Integer

        Get
            Return _templateCode
        End Get
        Set(ByVal Value As Integer)
            _templateCode = Value
        End Set
    End Property 'templateCode

    Public Property WorkSheetName() As String

        Get
            Return _WorkSheetName
        End Get
        Set(ByVal Value As String)
            _WorkSheetName = Value
        End Set
    End Property 'WorkSheetName

    Public Property BookName() As String

        Get
            Return _BookName
        End Get
        Set(ByVal Value As String)
            _BookName = Value
        End Set
    End Property 'BookName

    Public Property IncludeColumn() As String()

        Get
            Return _IncludeColumn
        End Get
        Set(ByVal Value As String())
            _IncludeColumn = Value
        End Set
    End Property 'IncludeColumn

    Public Property ColumnName() As String()

        Get
            Return _ColumnName
        End Get
        Set(ByVal Value As String())
            _ColumnName = Value
        End Set
    End Property 'ColumnName

    Public Property ColumnType() As String()

        Get
            Return _ColumnType
        End Get
        Set(ByVal Value As String())
            _ColumnType = Value
        End Set
    End Property 'ColumnType

    Public Property ColumnCode() As Integer()

        Get
            Return _ColumnCode
        End Get
        Set(ByVal Value As Integer())
            _ColumnCode = Value
        End Set
    End Property 'ColumnCode


    ''' <summary>
    ''' Sends one command: a header with book code, template and book name, then one parenthesised
    ''' group per column. Each group repeats book, template, sheet, book name and last file, and
    ''' ends with the include, name and type of that column. ColumnName and ColumnType must be at
    ''' least as long as IncludeColumn, or the indexing throws; a message is shown and the error passed on. The last
    ''' import date is not sent.
    ''' </summary>
    Public Sub saveConf()
        Try
            ' The header carries the book-level keys once. Every column group appended below
            ' repeats them so each group is self-contained.
            Dim strSql As String = "INSERT_2_supplier_BOOK_CONF " &
                                    Me._bookCode & "," &
                                    Me._templateCode & "," &
                                    "'" & Replace(Me._BookName, "'", "''") & "'" & ","
            Dim rowStart As String = " ("
            ' The loop is driven by IncludeColumn's length, so all four column-related arrays must
            ' be replaced together when the mapping changes.
            For i = 1 To Me._IncludeColumn.Length
                strSql = _
                    strSql _
                    & rowStart & _
                    Me._bookCode & "," & _
                    Me._templateCode & "," & _
                    "'" & Replace(Me._WorkSheetName, "'", "''") & "'" & "," & _
                    "'" & Replace(Me._BookName, "'", "''") & "'" & "," & _
                    "'" & Replace(Me._lastFileImported, "'", "''") & "'" & "," & _
                    "'" & Replace(Me._IncludeColumn(i - 1), "'", "''") & "'" & "," & _
                    "'" & Replace(Me._ColumnName(i - 1), "'", "''") & "'" & "," & _
                    "'" & Replace(Me._ColumnType(i - 1), "'", "''") & "'),"

            Next
            SqlHelper.ExecuteNonQuery(strSql, CONFIG.SystemConnectionString)
        Catch ex As Exception
            MessageBox.Show("Error al intentar guardar la configuración:" & ex.Message)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns Nothing on failure after showing the message, which replaceConfigInfo treats as -1.
    ''' </summary>
    Public Shared Function getConfigInfo(templateId As Integer) As DataTable
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT_IMPORT2BOOK_CONF " & templateId, CONFIG.SystemConnectionString)
            Return dt
        Catch ex As Exception
            MessageBox.Show("Error al tratar de salvar la configuración del libro para importar." & ex.Message, "Configurción Libro a importar")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes a table like the one from getConfigInfo under templateId. The table needs the columns
    ''' WORK_SHEET_NAME, LAST_FILE_NAME, IMPORT_COLUMN_NAME, supplier_COLUMN_NAME and COLUMN_TYPE,
    ''' or the lookup throws and -1 is returned. Returns 0 on success.
    ''' </summary>
    Public Shared Function replaceConfigInfo(templateId As Integer, dt As DataTable) As Integer
        Try
            If IsNothing(dt) Then
                Return -1
            End If
            ' With zero rows only this header is sent, so the command still runs with no column
            ' groups.
            Dim strSql As String = "INSERT_FROM_template " & templateId & "," & ""
            Dim rowStart As String = " ("

            For i = 1 To dt.Rows.Count
                ' Each group holds the template id and five trimmed texts with single quotes
                ' doubled. Book code and book name from the table are not sent.
                strSql = _
                    strSql _
                    & rowStart & _
                    templateId & "," & _
                    "'" & Replace(dt.Rows(i - 1)("WORK_SHEET_NAME").ToString.Trim, "'", "''") & "'" & "," & _
                    "'" & Replace(dt.Rows(i - 1)("LAST_FILE_NAME").ToString.Trim, "'", "''") & "'" & "," & _
                    "'" & Replace(dt.Rows(i - 1)("IMPORT_COLUMN_NAME").ToString.Trim, "'", "''") & "'" & "," & _
                    "'" & Replace(dt.Rows(i - 1)("supplier_COLUMN_NAME").ToString.Trim, "'", "''") & "'" & "," & _
                    "'" & Replace(dt.Rows(i - 1)("COLUMN_TYPE").ToString.Trim, "'", "''") & "'),"

            Next
            SqlHelper.ExecuteNonQuery(strSql, CONFIG.SystemConnectionString)
            Return 0

        Catch ex As Exception
            MessageBox.Show("Error al intentar guardar la configuración:" & ex.Message)
            Return -1
        End Try

    End Function


    '=== Private Data --------------------------------------------- 
    Private _WorkSheetName As String = String.Empty
    ''' <summary>
    ''' The defaults persist whenever a constructor finds no rows or fails, and the parameterless
    ''' constructor keeps them as they are.
    ''' </summary>
    Private _BookName As String = String.Empty
    ''' <summary>
    ''' The one-element default arrays make saveConf append one group on an object that was never
    ''' loaded.
    ''' </summary>
    Private _IncludeColumn As String() = New String(0) {}
    Private _ColumnName As String() = New String(0) {}
    Private _ColumnType As String() = New String(0) {}
    ''' <summary>
    ''' Stays Nothing until a load finds at least one row matching IMPORT_COLUMN_OWNER_NAME, so
    ''' callers must check for Nothing before indexing.
    ''' </summary>
    Private _ColumnCode As Integer()
    ''' <summary>
    ''' -1 in either code means no configuration has been loaded or set yet.
    ''' </summary>
    Private _bookCode As Integer = -1
    Private _templateCode As Integer = -1
    Private _bandNumber As Integer = 1
    Private _lastImportDate As DateTime
    Private _lastFileImported As String
End Class
End Namespace
