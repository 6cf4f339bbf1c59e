Imports LORVAVEX.MINETRA.CoreFoundation.GLOBAL
Imports LORVAVEX.EVRERA.GLOBAL
Namespace eBook
    Public Class CLS_EXCEL_IMPORT_LIST
        Private m_list As CLS_EXCEL_IMPORT_CNF()

        ''' <summary>
        ''' Questo costruttore carica la lista dei libri da poter gestire la configurazione
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            getList()

        End Sub

        ''' <summary>
        ''' array di libri gestiti dalla configurazione dell'importazione: è letto dalla tabella di configurazione temp_book_import_lst
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property list() As CLS_EXCEL_IMPORT_CNF()
            Get
                Return m_list
            End Get
            Set(value As CLS_EXCEL_IMPORT_CNF())
                m_list = value
            End Set
        End Property

        ''' <summary>
        ''' Legge dalla tabella TEMP_BOOK_IMPORT_LST la lista dei libri che hanno una configurazione da gestire. Il risultato della pooletion
        ''' esite in un array della classe CLS_EXCEL_IMPORT_CNF
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub getList()

            Dim dm_data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim st_sql As String
            Dim ds_data As New DataSet(_LS(-1911025824))
            Dim n_rows As Integer
            Dim ctnf() As CLS_EXCEL_IMPORT_CNF
            Dim i As Integer
            Dim bookCode As Integer
            Dim templatecode As Integer
            Dim bookname As String
            Dim cnf As CLS_EXCEL_IMPORT_CNF
            Try

                st_sql = _LS(-1911026856)
                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025696))

                n_rows = ds_data.Tables(_LS(-1911025696)).Rows.Count
                If n_rows > 0 Then


                    ReDim ctnf(n_rows - 1)

                    For i = 1 To n_rows
                        bookCode = CInt(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1910985440)).ToString())
                        templatecode = CInt(ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1910982119)).ToString())
                        bookname = ds_data.Tables(_LS(-1911025696)).Rows(i - 1).Item(_LS(-1910986329)).ToString

                        cnf = New CLS_EXCEL_IMPORT_CNF(bookCode, templatecode, bookname)

                        ctnf(i - 1) = cnf


                    Next

                    Me.list = ctnf
                Else
                    Me.list = Nothing
                End If


            Catch ex As Exception
                MessageBox.Show(_LS(-1911026696) & ex.Message)
            End Try

        End Sub
        ''' <summary>
        ''' torna la lista dei libri dalla tabella table temp_book_import_lst senza relazionarli a nessun template
        ''' è utile per vedere tutti i libri e non quelli relazioni a template
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function getAllBookList() As DataTable
            Dim dm_data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim st_sql As String
            Dim ds_data As New DataSet(_LS(-1911025824))

            Try

                st_sql = _LS(-1911027148)
                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025696))

                Dim dt As DataTable = ds_data.Tables(_LS(-1911025696))
                Return dt

            Catch ex As Exception
                MessageBox.Show(_LS(-1911027011) & ex.Message)
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' torna la lista dei Templates dalle tabella TEMP_BOOK_TEMPLATE, anche quelli non relazionati a nessun template
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function getAllTemplatesList() As DataTable
            Dim dm_data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim st_sql As String
            Dim ds_data As New DataSet(_LS(-1911025824))

            Try

                st_sql = _LS(-1911027051)
                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025696))

                Dim dt As DataTable = ds_data.Tables(_LS(-1911025696))
                Return dt

            Catch ex As Exception
                MessageBox.Show(_LS(-1911028383) & ex.Message)
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' torna la lista dei Templates di libri di tipologia comune ad altri libri 
        ''' rappresenta i libri comunei  ad esempio la tabella tems linguistici ma anche le tavole statistiche 
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function getAllCommonTemplatesList() As DataTable
            Dim dm_data As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(CONFIG.CONN_STRING_BOOK)
            Dim st_sql As String
            Dim ds_data As New DataSet(_LS(-1911025824))

            Try

                st_sql = _LS(-1911028395)
                dm_data.SetDataAdapter_(st_sql)
                dm_data.DataAdapter.Fill(ds_data, _LS(-1911025696))

                Dim dt As DataTable = ds_data.Tables(_LS(-1911025696))
                Return dt

            Catch ex As Exception
                MessageBox.Show(_LS(-1911028383) & ex.Message)
                Return Nothing
            End Try

        End Function

    End Class


End Namespace
