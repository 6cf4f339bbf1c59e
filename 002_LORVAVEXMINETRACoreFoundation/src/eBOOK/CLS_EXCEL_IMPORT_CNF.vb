Imports LORVAVEX.MINETRA.CoreFoundation.GLOBAL
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook

    ''' <summary>
    ''' Classe della gestione della configurazione del file da importare ossia una singola riga della tabella
    ''' che gestisce la lista dei libri con le configurazioni dei file da importare in GOLD (table temp_book_import_lst)
    ''' </summary>
    ''' <remarks>Per eseguire le operazioni su database questa classe istanzia la classe di accesso al db CLS_DATA</remarks>
    Public Class CLS_EXCEL_IMPORT_CNF

        Private m_worksheetName As String
        Private m_bookName As String
        Private m_includeColum() As String
        Private m_ColumnName() As String
        Private m_ColumnType() As String
        Private m_ColumnCode() As Integer
        Private m_bookCode As Integer
        Private m_templateCode As Integer
        Private m_importFolderId As Integer
        Private m_lastImportDate As DateTime
        Private m_lastFileImported As String

        Public Sub New()
            Me.m_worksheetName = String.Empty
            Me.m_bookName = String.Empty
            Me.m_includeColum = New String(0) {}
            Me.m_ColumnName = New String(0) {}
            Me.m_ColumnType = New String(0) {}
            Me.m_bookCode = -1
            Me.m_templateCode = -1
            Me.m_importFolderId = 1
        End Sub

        Public Sub New(ByVal bookCode As Integer, ByVal templatecode As Integer, ByVal bookname As String)

            Dim dm_data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim st_sql As String
            Dim ds_data As New DataSet(_LS(-1911025824))
            Dim n_rows As Integer
            Dim i As Integer
            Dim i2 As Integer = 0

            Me.m_worksheetName = String.Empty
            Me.m_bookName = String.Empty
            Me.m_includeColum = New String(0) {}
            Me.m_ColumnName = New String(0) {}
            Me.m_ColumnType = New String(0) {}
            Me.m_bookCode = -1
            Me.m_templateCode = -1
            Me.m_importFolderId = 1


            Try

                st_sql = _LS(-1911025801) & CStr(bookCode) & _LS(-1911025759) & CStr(templatecode) & _LS(-1911025780) & Replace(bookname, "'", "''") & _LS(-1911025770)

                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025696))

                n_rows = ds_data.Tables(_LS(-1911025696)).Rows.Count

                If n_rows > 0 Then

                    Me.m_worksheetName = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1911025673)).ToString().Trim()
                    Me.m_bookName = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1910986329)).ToString().Trim()
                    Me.m_bookCode = bookCode
                    Me.m_templateCode = templatecode
                    Me.m_lastImportDate = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1911025726))
                    Me.m_lastFileImported = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1911025709))

                    ReDim Me.m_includeColum(n_rows - 1)
                    ReDim Me.m_ColumnName(n_rows - 1)
                    ReDim Me.m_ColumnType(n_rows - 1)

                    For i = 1 To n_rows

                        Me.m_includeColum(i - 1) = CStr(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1911026143)))
                        Me.m_ColumnName(i - 1) = CType(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1911026125)), String)
                        Me.m_ColumnType(i - 1) = CType(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1911026171)), String)

                    Next

                    i2 = 0
                    For i = 1 To n_rows

                        If Me.m_includeColum(i - 1) = _LS(-1911026153) Then

                            ReDim Preserve Me.m_ColumnCode(i2)
                            Me.m_ColumnCode(i2) = i - 1
                            i2 += 1

                        End If

                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(_LS(-1911026065) & ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' Imposta un file template comune a un altra tipologia di libro e al libro stesso
        ''' </summary>
        ''' <param name="templatecode"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal templatecode As Integer)
            Dim i As Integer
            Dim i2 As Integer = 0
            Dim booknumber As Integer
            Dim dm_data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim st_sql As String
            Dim ds_data As New DataSet(_LS(-1911025824))
            Dim n_rows As Integer
            Me.m_worksheetName = String.Empty
            Me.m_bookName = String.Empty
            Me.m_includeColum = New String(0) {}
            Me.m_ColumnName = New String(0) {}
            Me.m_ColumnType = New String(0) {}
            Me.m_bookCode = -1
            Me.m_templateCode = -1
            Me.m_importFolderId = 1


            Try
                st_sql = _LS(-1911026006) & CStr(templatecode) & _LS(-1911026025)


                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025928))
                If ds_data.Tables(_LS(-1911025928)).Rows.Count > 0 Then
                    booknumber = ds_data.Tables(_LS(-1911025928)).Rows(0).Item(_LS(-1910985440)).ToString().Trim()
                Else
                    n_rows = 0
                    Exit Sub
                End If
                st_sql = _LS(-1911026006) & CStr(templatecode) & _LS(-1911025972) & CStr(booknumber) & _LS(-1911025959)


                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025696))

                n_rows = ds_data.Tables(_LS(-1911025696)).Rows.Count

                If n_rows > 0 Then

                    Me.m_worksheetName = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1911025673)).ToString().Trim()
                    Me.m_bookName = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1910986329)).ToString().Trim()
                    Me.m_bookCode = booknumber
                    Me.m_templateCode = templatecode
                    Me.m_lastImportDate = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1911025726))
                    Me.m_lastFileImported = ds_data.Tables(_LS(-1911025696)).Rows(0).Item(_LS(-1911025709))

                    ReDim Me.m_includeColum(n_rows - 1)
                    ReDim Me.m_ColumnName(n_rows - 1)
                    ReDim Me.m_ColumnType(n_rows - 1)

                    For i = 1 To n_rows

                        Me.m_includeColum(i - 1) = CStr(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1911026143)))
                        Me.m_ColumnName(i - 1) = CType(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1911026125)), String)
                        Me.m_ColumnType(i - 1) = CType(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1911026171)), String)

                    Next

                    i2 = 0
                    For i = 1 To n_rows

                        If Me.m_includeColum(i - 1) = _LS(-1911026153) Then

                            ReDim Preserve Me.m_ColumnCode(i2)
                            Me.m_ColumnCode(i2) = i - 1
                            i2 += 1

                        End If

                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(_LS(-1911027419) & ex.Message)
            End Try

        End Sub
        ''' <summary>
        ''' data ultimo importato
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property lastImportDate() As DateTime
            Get

                Return Me.m_lastImportDate

            End Get
            Set(ByVal value As Date)

                Me.m_lastImportDate = value

            End Set
        End Property

        ''' <summary>
        ''' nome dell'ultimo file importato
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property lastFileImported() As String
            Get

                Return Me.m_lastFileImported

            End Get
            Set(ByVal value As String)

                Me.m_lastFileImported = value

            End Set
        End Property

        ''' <summary>
        ''' codice libro
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property bookCode() As Integer
            Get
                Return Me.m_bookCode
            End Get
            Set(ByVal value As Integer)

                Me.m_bookCode = value

            End Set
        End Property

        ''' <summary>
        ''' codice template
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property templateCode() As Integer
            Get
                Return Me.m_templateCode
            End Get
            Set(ByVal value As Integer)

                Me.m_templateCode = value

            End Set
        End Property

        ''' <summary>
        ''' nome del workSheet da importare ad esempio Foglio1
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property WorkSheetName() As String
            Get
                Return Me.m_worksheetName
            End Get
            Set(ByVal value As String)

                Me.m_worksheetName = value

            End Set
        End Property

        ''' <summary>
        ''' nome del libro ad esempio Tabelle Le Autorità
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property BookName() As String
            Get
                Return Me.m_bookName
            End Get
            Set(ByVal value As String)

                Me.m_bookName = value

            End Set
        End Property

        ''' <summary>
        ''' array che identifica se la colonna associata va importata o meno: CTR analizza la colonna solo per la tipologia di importazione che è CTR
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property IncludeColumn() As String()
            Get
                Return Me.m_includeColum
            End Get
            Set(ByVal value As String())

                Me.m_includeColum = value

            End Set
        End Property

        ' i due array sotto hanno gli indici associati a colonna, cioè m_ColumnName(0) e m_ColumnType e m_includeColum

        ''' <summary>
        ''' array del nomi delle colonne
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ColumnName() As String()
            Get
                Return Me.m_ColumnName
            End Get
            Set(ByVal value As String())

                Me.m_ColumnName = value

            End Set
        End Property

        ''' <summary>
        ''' array del tipo delle colonne es Int VarChar
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ColumnType() As String()
            Get
                Return Me.m_ColumnType
            End Get
            Set(ByVal value As String())

                Me.m_ColumnType = value

            End Set
        End Property

        ''' <summary>
        ''' array dei codici delle colonne associate. Generalmente si nomeCampo l+'ottava cifra del libro
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ColumnCode() As Integer()
            Get
                Return Me.m_ColumnCode
            End Get
            Set(ByVal value As Integer())

                Me.m_ColumnCode = value

            End Set
        End Property

        ''' <summary>
        ''' Salva la configurazione su database
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub saveConf()

            Dim sql_cmd As String
            Dim sql_cmd1 As String
            Dim sql_cmd2 As String
            Dim i As Integer
            Dim n_cols As Integer

            Try
                sql_cmd = _LS(-1910988681) & CStr(Me.m_bookCode) & _LS(-1911027332) & CStr(Me.m_templateCode) & _LS(-1911027381) & Replace(Me.m_bookName, "'", "''") & _LS(-1910978276)
                sql_cmd1 = _LS(-1911027371)

                n_cols = Me.m_includeColum.Length
                i = 1
                While i <= n_cols

                    sql_cmd2 = sql_cmd & sql_cmd1 & CStr(Me.m_bookCode) & _LS(-1910988354) _
                               & CStr(Me.m_templateCode) & _LS(-1910988362) & Replace(Me.m_worksheetName, "'", "''") _
                               & _LS(-1910988401) & Replace(Me.m_bookName, "'", "''") & _LS(-1911027247) _
                               & Replace(Me.m_lastFileImported, "'", "''") & _LS(-1910988401) & Replace(Me.m_includeColum(i - 1), "'", "''") & _LS(-1910988401) _
                               & Replace(Me.m_ColumnName(i - 1), "'", "''") & _LS(-1910988401) & Replace(Me.m_ColumnType(i - 1), "'", "''") & _LS(-1910988411)
                    i += 1
                    sql_cmd = sql_cmd2

                End While

                SQLHelper.ExecuteNonQuery(sql_cmd, CONFIG.CONN_STRING_BOOK)
            Catch ex As Exception
                MessageBox.Show(_LS(-1911027651) & ex.Message)
                Throw
            End Try
        End Sub


        ''' <summary>
        ''' Legge dalla tabella TEMP_BOOK_IMPORT_LST la configurazione dei dati di import restituendoli in Data Table
        ''' </summary>
        ''' <param name="templateId"></param>
        ''' <returns>Ritorna un datatabe avvalorato se l'operazione va a buon fine, Nothing altrimenti </returns>
        ''' <remarks></remarks>
        Public Shared Function getConfigInfo(ByVal templateId As Integer) As DataTable
            Try
                Dim Dt_Cnf As DataTable = SQLHelper.ExecuteDatatable(_LS(-1911027588) & CStr(templateId) & _LS(-1911027525),
                                                                     CONFIG.CONN_STRING_BOOK)
                Return Dt_Cnf
            Catch ex As Exception
                MessageBox.Show(_LS(-1911027577) & ex.Message, _LS(-1910983464))
                Return Nothing
            End Try
        End Function


        ''' <summary>
        ''' Fa il replace dei dati i infomazione con quelli nuovi passati in ingresso, operazione di sostituzione che viene eseguita quando si 
        ''' aggiunge una colonna di informazione tramite il balloon addColumn
        ''' </summary>
        ''' <param name="templateId"></param>
        ''' <param name="dt"></param>
        ''' <returns>Integer 0 se l'editing e il caricamento va a buon  
        '''          -1 se c'è stato errore con la prima operazione di delete
        ''' </returns>
        ''' <remarks>L'esito non positivo genera un messagbox sul client</remarks>
        Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer

            Try
                If IsNothing(dt) Then
                    Return -1
                End If
                Dim n_cols As Integer
                Dim st_sql As String = _LS(-1911027469) & CStr(templateId) & _LS(-1910982143)
                Dim rowTable As String = _LS(-1911027371)
                Dim i As Integer

                n_cols = dt.Rows.Count
                i = 1

                While i <= n_cols

                    st_sql = st_sql & rowTable & _LS(-1911026896) & templateId & _LS(-1910988362) _
                    & Replace(dt.Rows(i - 1).Item(_LS(-1911025673)).ToString().Trim(), "'", "''") & _LS(-1911026935) _
                    & Replace(dt.Rows(i - 1).Item(_LS(-1911025709)).ToString().Trim(), "'", "''") & _LS(-1910988401) _
                    & Replace(dt.Rows(i - 1).Item(_LS(-1911026143)).ToString().Trim(), "'", "''") & _LS(-1910988401) _
                    & Replace(dt.Rows(i - 1).Item(_LS(-1911026125)).ToString().Trim(), "'", "''") & _LS(-1910988401) _
                    & Replace(dt.Rows(i - 1).Item(_LS(-1911026171)).ToString().Trim(), "'", "''") & _LS(-1910988411)

                    i += 1

                End While


                SQLHelper.ExecuteNonQuery(st_sql, CONFIG.CONN_STRING_BOOK)

                Return 0

            Catch ex As Exception
                MessageBox.Show(_LS(-1911026928) & ex.Message)
                Return -1


            End Try

        End Function

    End Class
End Namespace
