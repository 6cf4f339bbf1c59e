' Decides whether the CRM module is present and, for a given book, whether that book is a CRM list
' linked to a master book. The constructor runs Initialize once, which sets the read-only flags,
' the master book, its CLS_Book_Document and the field-info table. Later calls rely on that state:
' setNumDocto passes a document number to the master document, and FieldisinParentBook checks a
' data name against the field table and the master book's name. Most failures are written to the
' console and swallowed, so callers see False or Nothing rather than an exception.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects


Namespace eBook.BusinessLayer
    Public Class CLS_CRM

        ''' <summary>
        ''' Set only when the current book is a CRM list whose master book id is above zero.
        ''' FieldisinParentBook compares against its Name.
        ''' </summary>
        Private _MasterBook As CLS_BookInfo

#Region "|   Data Members   |"
        Private _CurrentBookisCRMList As Boolean
        Private _CurrentBook As CLS_BookInfo
        Private _isCRMInstalled As Boolean
        Private _MasterDocument As CLS_Book_Document
        ''' <summary>
        ''' Filled only together with _MasterDocument, so it stays Nothing for books that are not
        ''' CRM lists.
        ''' </summary>
        Private _dtFieldsInfo As DataTable

        ''' <summary>
        ''' All lookups happen here. The flags reflect only this book and are not recomputed when
        ''' CurrentBook is reassigned later.
        ''' </summary>
        Public Sub New(ByVal CurrentBook As CLS_BookInfo)
            _CurrentBook = CurrentBook

            Initialize()
        End Sub
#End Region

#Region "|   Data Properties   |"

        Public ReadOnly Property CurrentBookisCRMList() As Boolean
            Get
                Return _CurrentBookisCRMList
            End Get
        End Property

        Public Property CurrentBook() As CLS_BookInfo
            Get
                Return _CurrentBook
            End Get
            Set(ByVal value As CLS_BookInfo)
                _CurrentBook = value
            End Set
        End Property

        Public ReadOnly Property isCRMInstalled() As Boolean
            Get
                Return _isCRMInstalled
            End Get
        End Property

        Public Property MasterDocument() As CLS_Book_Document
            Get
                Return _MasterDocument
            End Get
            Set(ByVal value As CLS_Book_Document)
                _MasterDocument = value
            End Set
        End Property

#End Region

#Region "|   Member Properties   |"

        Public ReadOnly Property dtFieldsInfo() As DataTable
            Get
                Return _dtFieldsInfo
            End Get
        End Property
#End Region

#Region "|   Member Functions   |"

        ''' <summary>
        ''' Runs the checks in order: module installed, book present with an id above zero, book is
        ''' a CRM list, master book resolved. Each step runs only when the one before it succeeds.
        ''' Any exception is logged and swallowed, including the wrapped ones from isCRMInstallued
        ''' and GetMasterBook, and the remaining fields keep their defaults of False or Nothing.
        ''' </summary>
        Private Sub Initialize()
            Try
                _isCRMInstalled = isCRMInstallued()

                'Verificar si esta instalado el modulo de CRM
                If _isCRMInstalled Then

                    'Buscar que libro es el maestro 
                    If Not _CurrentBook Is Nothing Then
                        If _CurrentBook.Id > 0 Then
                            _CurrentBookisCRMList = Is_CRMList(_CurrentBook.Id)

                            'Obtener el libro maestro 
                            If _CurrentBookisCRMList Then
                                _MasterBook = GetMasterBook(_CurrentBook.Id)
                                If Not _MasterBook Is Nothing AndAlso _MasterBook.Id > 0 Then
                                    _MasterDocument = New CLS_Book_Document(_MasterBook)
                                    ' The field info is fetched by the current list's id, not by
                                    ' the master book's id.
                                    _dtFieldsInfo = _
                                        CLS_CRM_LISTMASTERFIELDS.GetFieldsInfo(_CurrentBook.Id)
                                Else
                                    Console.WriteLine("No hay Libro Maestro exngrjo")
                                End If
                            End If
                        End If

                    End If
                End If

            Catch ex As Exception
                Console.WriteLine("Error en Initialize del manejador de CRM:" & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Searches for an internal book named CRMLISTMASTER, and any non-empty result counts as
        ''' installed. With no match, the function ends without a Return, so VB yields False. Errors
        ''' are logged and rethrown with a prefixed message.
        ''' </summary>
        Private Function isCRMInstallued() As Boolean
            Try
                Dim SearchFilter As New CLS_BookInfo()
                SearchFilter.Name = CRMLISTMASTER
                SearchFilter.IsInternalBook = True
                Dim objListMaster As List(Of CLS_BookInfo) = New CLS_Conf_Bloq().SimpleHelp_FindBy(SearchFilter)
                If Not objListMaster Is Nothing Then
                    If objListMaster.Count > 0 Then
                        Return True
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo registro maestro de CRM.{0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns True only when the data layer reports True. A False answer or an exception falls
        ''' through to the default False, and the exception is only logged.
        ''' </summary>
        Private Function Is_CRMList(ByVal id As Integer) As Boolean

            Try
                Dim b As Boolean = DataLayer.CLS_CRM_LISTCATALOG.isCRMList(id)
                If b = True Then
                    Return b
                End If
            Catch ex As Exception
                Console.WriteLine("Error al obtener el documento maestro: " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Loads the master book only when the resolved id is above zero. For example, an id of 0
        ''' returns Nothing without calling GetBook. Failures are rethrown as a new Exception
        ''' carrying the original message.
        ''' </summary>
        Public Function GetMasterBook(ByVal listid As Integer) As CLS_BookInfo
            Dim BookIdMaster As Int32
            Dim objMasterBook As CLS_BookInfo = Nothing
            Try
                BookIdMaster = CLS_CRM_LISTCATALOG.GetCRMMasterBookId(listid)

                If BookIdMaster > 0 Then
                    objMasterBook = New CLS_Conf_Bloq().GetBook(BookIdMaster)
                End If

            Catch ex As Exception
                Dim msg As String = String.Format("Error obteniendo libro maestro. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return objMasterBook
        End Function
        ''' <summary>
        ''' Does nothing unless the current book is a CRM list and its master document was built.
        ''' Errors are logged and the Sub exits without rethrowing.
        ''' </summary>
        Public Sub setNumDocto(ByVal DocumentNumber As Integer)
            Try
                If _CurrentBookisCRMList Then
                    If Not _MasterDocument Is Nothing Then
                        _MasterDocument.SetNumDocto(DocumentNumber)
                    End If
                End If

            Catch ex As Exception
                Dim msg As String = "ERROR. setNumdocto, cannot get current document in Master book." & ex.Message
                Console.WriteLine(msg)
                Exit Sub
            End Try
        End Sub

        ''' <summary>
        ''' Verifica si el dato ya se tiene en el libro padre 
        ''' </summary>
        ''' <param name="FieldName"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FieldisinParentBook(ByVal FieldName As String) As Boolean

            ' Returns True only when the name is non-blank, not reserved, found in dtFieldsInfo,
            ' and the first matching row's parent book name equals the master book's name after
            ' trimming and upper-casing. Every other path, including an exception, ends with the
            ' default False.
            Try
                If Not FieldName Is Nothing Then
                    If FieldName.Trim <> String.Empty Then
                        'Validar que no sea ningun default field
                        If Not isReservedField(FieldName) Then
                            'Ok, FieldName Can be checked. 
                            If Not dtFieldsInfo Is Nothing AndAlso dtFieldsInfo.Rows.Count > 0 Then
                                ' Single quotes are doubled so the name forms a valid DataTable
                                ' filter literal; for example, a'b becomes 'a''b'. Only current
                                ' rows are searched, so deleted ones are ignored.
                                Dim searchRows() As DataRow = _
                                    dtFieldsInfo.Select(CRMLISTMASTERIFIELDS_FLD_NAME & " = '" & FieldName.Replace("'", "''") & "'" _
                                    , String.Empty, DataViewRowState.CurrentRows)
                                If Not searchRows Is Nothing AndAlso searchRows.Length > 0 Then
                                    ' When several rows share the name, only the first match is
                                    ' checked.
                                    Dim bookName As String = searchRows(0)(CRMLISTMASTERFIELDS_FLD_PARENTBKNAME).ToString
                                    If bookName.Trim.ToUpper = _MasterBook.Name.Trim.ToUpper Then
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                Console.WriteLine("Fallo en funcion FieldInParentBook.:" & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Analiza si el nombre del dato es un campo reservado de CRM
        ''' </summary>
        ''' <param name="DataName">Nombre del dato </param>
        ''' <returns>True, el dato es un dato reservado</returns>
        ''' <remarks></remarks>
        Private Function isReservedField(ByVal DataName As String) As Boolean

            ' Both sides go through UCase, so "Folio" or "FOLIO" matches "folio". The loop runs i
            ' from 1 to 6 and reads index i - 1, which covers indices 0 to 5.
            Dim ReservedFileds() As String = {"archivo", "documento", "folio", "alta", "modificacion", "user"}

            For i As Integer = 1 To ReservedFileds.Length
                If UCase(DataName) = UCase(ReservedFileds(i - 1)) Then
                    Return True
                End If
            Next

            Return False
        End Function

#End Region

    End Class
End Namespace
