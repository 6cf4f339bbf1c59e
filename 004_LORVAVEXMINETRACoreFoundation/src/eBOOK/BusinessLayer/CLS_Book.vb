Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer


Namespace eBOOK.BusinessLayer


    ''' <summary>
    ''' Business facade for eBook definitions. Most reads delegate to CLS_Conf_Bloq, while table
    ''' creation goes through CLS_MAESTRA with the same connection string.
    ''' </summary>
    Public Class CLS_Book

        ''' <summary>The book that the CRM client window (005 xCRC150011) opens on load; its name is in no part (String.Empty).</summary>
        Public Const const_sClave As String = ""

#Region "Fields Section"
        ''' <summary>
        ''' ConfigBloq instance.
        ''' </summary>
        ''' <remarks></remarks>
        Private ConfigBloq As CLS_Conf_Bloq

        ''' <summary>
        ''' Connection string to db
        ''' </summary>
        ''' <remarks></remarks>
        Private m_connectionString As String
#End Region

#Region "Constructor Region"
        ''' <summary>
        ''' Constructor
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Without a global configuration, the connection string stays Nothing until the
            ' ConnectionString property is set.
            If Not LORVAVEX.EVRERA.GLOBAL.CONFIG Is Nothing Then
                m_connectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            End If
            ConfigBloq = New CLS_Conf_Bloq(m_connectionString)
        End Sub
#End Region

#Region "Properties Region"
        ''' <summary>
        ''' Gets or sets the connection string to be used while working with data.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ConnectionString() As String
            Get
                Return m_connectionString
            End Get
            Set(ByVal value As String)
                m_connectionString = value
                ' The new value is pushed to ConfigBloq so that calls delegated to it use the same
                ' database as this instance.
                If Not ConfigBloq Is Nothing Then
                    ConfigBloq.ConnectionString = m_connectionString
                End If
            End Set
        End Property
#End Region

#Region "Public Methods"
        ''' <summary>
        ''' Get all propeties  of a book
        ''' </summary>
        ''' <param name="BookId">book Id</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetBook(ByVal BookId As Integer) As CLS_BookInfo
            Return ConfigBloq.GetBook(BookId)
        End Function

        ''' <summary>
        ''' Get all properties of a book by BookName
        ''' </summary>
        ''' <param name="BookName">BookName name</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetBook(ByVal BookName As String) As CLS_BookInfo
            Return ConfigBloq.GetBook(BookName)
        End Function

        ''' <summary>
        ''' Saves a given entity, either inserts or updates it depending on Primary key value.
        ''' </summary>
        ''' <param name="BookInfo">Entity to be saved</param>
        ''' <returns>ID of entity saved</returns>
        ''' <remarks></remarks>
        Public Function Save(ByVal BookInfo As CLS_BookInfo) As Integer
            Try
                If Not BookInfo Is Nothing Then
                    Dim id As Integer = 0
                    ' An Id of 0 means insert. The new id is written back onto the caller's
                    ' BookInfo, so a second Save of the same object updates instead of inserting
                    ' again.
                    If BookInfo.Id = 0 Then
                        id = ConfigBloq.Insert(BookInfo)
                        BookInfo.Id = id
                    Else
                        id = ConfigBloq.Update(BookInfo)
                    End If

                    ' The value returned by Update is not used; the result is always the Id held
                    ' by the entity.
                    Return BookInfo.Id
                Else
                    Throw New Exception("the entity CLS_BookInfo is null!!!")
                End If
            Catch ex As Exception
                Dim exc As String = String.Format("An error ocurred while trying to save entity of type CLS_BookInfo. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(exc)
                ' Callers only get a plain Exception whose message embeds the inner message; the
                ' inner exception is not attached.
                Throw New Exception(exc)
            End Try
        End Function

        ''' <summary>
        ''' Delete Logically a Book  
        ''' </summary>
        ''' <param name="BookId">book Id</param>        
        ''' <remarks></remarks>
        Public Function DeleteLogic(ByVal BookId As Integer) As Integer
            Return ConfigBloq.DeleteLogic(BookId)
        End Function

        ''' <summary>
        ''' Obtiene el nombre del archivo asociado al libro
        ''' </summary>
        ''' <param name="BookId">Identificador del libro</param>
        ''' <returns>Nombre del archivo asociado</returns>
        ''' <remarks></remarks>
        Public Function GetRelatedFileName(ByVal BookId As Integer) As String

            Try
                Dim bllFileAttach As CLS_FileAttach = New CLS_FileAttach()
                bllFileAttach.ConnectionString = ConnectionString

                Dim bookFile As CLS_FileAttachInfo = New CLS_FileAttachInfo()

                ' Attachments are keyed by program "eBOOK" and the book Id; only the first match
                ' is used.
                bookFile.ProgramSec = "eBOOK"
                bookFile.IdSec = BookId
                Dim lstBooksFiles As List(Of CLS_FileAttachInfo) = bllFileAttach.SimpleHelpFindBy(bookFile)

                If Not lstBooksFiles Is Nothing Then
                    If lstBooksFiles.Count > 0 Then
                        ' Only the file name is returned, so a stored "C:\docs\a.pdf" gives
                        ' "a.pdf". An empty string means no attachment was found.
                        Return Path.GetFileName(lstBooksFiles.Item(0).FileName)
                    End If
                End If

                Return String.Empty
            Catch ex As Exception
                Dim excMessage As String = String.Format("Eror obtaining related file to eBook. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(excMessage)
                Throw New Exception(excMessage)
            End Try

        End Function

        ''' <summary>
        ''' Obtiene el string correspondiente al tipo de libro que se esta creando en la base de datos.
        ''' </summary>
        ''' <param name="BookInfo">Libro del que se desean obtener caracteristicas de tipo</param>
        ''' <returns>Un string, con n alor adecuado para ser insertado en la tabla eBOOK99</returns>
        ''' <remarks></remarks>
        Public Function GetBookType(ByVal BookInfo As CLS_BookInfo) As String
            Try
                'values accordingly to database specifications in eBook.
                Dim bookTypeString As String = "Normal"

                ' Later checks override earlier ones, so the order fixes precedence: IsForModule
                ' wins over all. A book flagged both Excel and Monthly yields "Monthly", and with
                ' no flag set it stays "Normal".
                If BookInfo.IsExcelBook Then bookTypeString = "Excel"
                If BookInfo.IsInternalBook Then bookTypeString = "Reference"
                If BookInfo.IsWorkSpace Then bookTypeString = "WorkSpace"
                If BookInfo.IsVirtualBook Then bookTypeString = "Virtual"
                If BookInfo.isMonthlyBook Then bookTypeString = "Monthly"
                If BookInfo.IsForModule Then bookTypeString = "Module"

                Return bookTypeString

            Catch ex As Exception
                Console.WriteLine("Error in method " & ex.TargetSite.Name & "Error Message:  " & ex.Message)
                ' Any failure, including a null BookInfo, yields an empty string instead of an
                ' exception.
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' Creates the header and detail tables of a regular book.
        ''' </summary>
        ''' <param name="BookInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateNormalBookTables(ByVal BookInfo As CLS_BookInfo) As Integer
            Dim resp As Integer = 0
            Try
                If Not BookInfo Is Nothing Then
                    ' The book must already be saved, because an Id of 0 means it has not been
                    ' inserted yet.
                    If BookInfo.Id > 0 Then
                        ' Stored table names win; otherwise the names derive from the Id, so Id 42
                        ' gives eBOOKENC42 and eBOOKDET42. IIf evaluates both branches, so
                        ' String.Format always runs.
                        Dim lEncName As String = IIf(Not String.IsNullOrEmpty(BookInfo.HeaderTableName), BookInfo.HeaderTableName, String.Format("eBOOKENC{0}", BookInfo.Id))
                        Dim lDetName As String = IIf(Not String.IsNullOrEmpty(BookInfo.DetailTableName), BookInfo.DetailTableName, String.Format("eBOOKDET{0}", BookInfo.Id))
                        Dim lMaestra As CLS_MAESTRA = New CLS_MAESTRA() With {.ConnectionString = m_connectionString}
                        ' The header table is created before the detail table, and a negative
                        ' result from either aborts. If the detail step fails, the header table
                        ' already created is not removed here.
                        resp = lMaestra.CreateTabEnc(lEncName, BookInfo.TemplateId)
                        If resp >= 0 Then
                            resp = lMaestra.CreateTabDet(lDetName, BookInfo.TemplateId)
                            If resp < 0 Then
                                Throw New Exception("It was not possible to create the necessary table to store assignment data in this book.")
                            End If
                        Else
                            Throw New Exception("It was not possible to create the necessary table to store assignment data in this book.")
                        End If

                    Else
                        Throw New Exception("BookInfo without Identifier.")
                    End If

                Else
                    Throw New Exception("A BookInfo instance is required.")
                End If
                Return resp
            Catch ex As Exception
                Dim errorMssg As String = String.Format("A problem ocurred while creating book tables. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(errorMssg)
                Throw New Exception(errorMssg)
            End Try
        End Function

        ''' <summary>
        ''' Creates tables for a book only considering fixed fiel ds, avoiding any extra fields for book annexed or substituted.
        ''' </summary>
        ''' <param name="BookId">Book Identifier</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateBookTablesOnlyFixedFields(ByVal BookId As Integer) As Boolean
            Dim maestra As CLS_MAESTRA = New CLS_MAESTRA()
            maestra.ConnectionString = m_connectionString
            Return maestra.CreateBookTablesOnlyFixedFields(BookId)
        End Function

        ''' <summary>
        ''' Gets the last documnet number assigned in BookId.
        ''' </summary>
        ''' <param name="BookId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetLastAssignedDocumentNumber(ByVal BookId As Integer) As Integer
            ' This is a shared data layer call, and this instance's ConnectionString is not passed
            ' to it.
            Return DataLayer.CLS_Book.GetLastAssignedDocumentNumber(BookId)
        End Function

        ''' <summary>
        ''' Gets the last documnet number assigned in a book. 
        ''' </summary>
        ''' <param name="BookName">Book name</param>        
        ''' <remarks></remarks>
        Public Function GetLastAssignedDocumentNumber(ByVal BookName As String) As Integer
            Return DataLayer.CLS_Book.GetLastAssignedDocumentNumber(BookName)
        End Function

        ''' <summary>
        ''' Checks if a Book exists, returns true only if an identifier assigned to the book name is found.
        ''' </summary>
        ''' <param name="BookName">Book to be verified </param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ChkifBookExists(ByVal BookName As String) As Boolean
            ' A book exists only when its name resolves to an Id greater than 0.
            Return Me.ConfigBloq.GetBookId(BookName) > 0
        End Function

        ''' <summary>
        ''' Gets the name of a book indetified as BookId. 
        ''' </summary>
        ''' <param name="BookId">Book identifier</param>        
        ''' <remarks></remarks>
        Public Function GetBookName(ByVal BookId As Integer) As String
            Dim BookName As String = String.Empty
            Dim lstBooks As List(Of CLS_BookInfo)
            Try
                Dim book As CLS_BookInfo = New CLS_BookInfo()
                book.Id = BookId
                lstBooks = ConfigBloq.SimpleHelp_FindBy(book)
                If Not lstBooks Is Nothing Then
                    If lstBooks.Count > 0 Then
                        ' An empty string is returned both when no book matches and when the first
                        ' match has no positive Id.
                        If lstBooks(0).Id > 0 Then
                            BookName = lstBooks(0).Name

                        End If
                    End If
                End If

            Catch ex As Exception
                Dim excMessage = String.Format("Error en mètodo GetBookName. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(excMessage)
                Throw New Exception(excMessage)
            End Try

            Return BookName
        End Function

        ''' <summary>
        ''' Gets the list of fixed fields an their attributes for any eBook.
        ''' </summary>
        ''' <param name="Tiposec">Type of file: Enc, Det, Hvie or Lvie.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetFixedFields(ByVal Tiposec As String) As CLS_Template_Field_Collection

            Dim FixedFields As CLS_Template_Field_Collection = Nothing

            Try
                ' Only "Enc" produces a list, in the order the fields are added below; any other
                ' section type returns Nothing.
                If Tiposec = "Enc" Then
                    Dim FixedFieldsList = New CLS_Template_Field_Collection()
                    Dim fieldconfig As CLS_Template_Fields = New CLS_Template_Fields()
                    fieldconfig.Description = "Document Identifier"
                    fieldconfig.FieldName = "Id"
                    fieldconfig.FieldType = "Integer"
                    fieldconfig.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig)

                    Dim fieldconfig1 As CLS_Template_Fields = New CLS_Template_Fields()
                    fieldconfig1.Description = "Responsible Consortium Member"
                    fieldconfig1.FieldName = "Responsibl"
                    fieldconfig1.FieldType = "String"
                    fieldconfig1.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig1)

                    Dim fieldconfig2 As CLS_Template_Fields = New CLS_Template_Fields()
                    fieldconfig2.Description = "Responsible Name"
                    fieldconfig2.FieldName = "NomResponsabl"
                    fieldconfig2.FieldType = "String"
                    fieldconfig2.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig2)

                    Dim fieldconfig3 As CLS_Template_Fields = New CLS_Template_Fields()
                    fieldconfig3.Description = "Revisor"
                    fieldconfig3.FieldName = "Revisor"
                    fieldconfig3.FieldType = "Integer"
                    fieldconfig3.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig3)

                    Dim fieldconfig4 As CLS_Template_Fields = New CLS_Template_Fields()
                    fieldconfig4.Description = "Responsible Consortium Member"
                    fieldconfig4.FieldName = "InsReview"
                    fieldconfig4.FieldType = "Integer"
                    fieldconfig4.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig4)

                    fieldconfig = New CLS_Template_Fields()
                    fieldconfig.Description = "Responsible Consortium Member

"
                    fieldconfig.FieldName = "NomRevisor"
                    fieldconfig.FieldType = "Integer"
                    fieldconfig.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig)

                    fieldconfig = New CLS_Template_Fields()
                    fieldconfig.Description = "Approver"
                    fieldconfig.FieldName = "Approver"
                    fieldconfig.FieldType = "Integer"
                    fieldconfig.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig)

                    fieldconfig = New CLS_Template_Fields()
                    fieldconfig.Description = "Responsible Consortium Member
"
                    fieldconfig.FieldName = "InsApprov"
                    fieldconfig.FieldType = "Integer"
                    fieldconfig.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig)

                    fieldconfig = New CLS_Template_Fields()
                    fieldconfig.Description = "Responsible Consortium Member
"
                    fieldconfig.FieldName = "NomApprov"
                    fieldconfig.FieldType = "Integer"
                    fieldconfig.SectionType = "E"
                    FixedFieldsList.Add(fieldconfig)
                    FixedFields = FixedFieldsList
                End If

            Catch ex As Exception

                Dim excMessage = String.Format("Eror obtaining a fixed fields list. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(excMessage)
                Throw New Exception(excMessage)

            End Try

            Return FixedFields

        End Function

        ''' <summary>
        ''' Finds all Books that comply with the specifications defined in the Book paramenter
        ''' </summary>
        ''' <param name="Book">Book with specifications</param>                
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SimpleHelp_FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)

            Return ConfigBloq.SimpleHelp_FindBy(Book)

        End Function


        ''' <summary>
        ''' Finds all Books that comply with the specifications defined in the Book paramenter
        ''' </summary>
        ''' <param name="Book">Book with specifications</param>                
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindBy(ByVal Book As CLS_BookInfo) As List(Of CLS_BookInfo)

            Return ConfigBloq.FindBy(Book)

        End Function


        ''' <summary>
        ''' Gets the book Id ( Identifier)  given an Existing table name
        ''' </summary>
        ''' <param name="TableName">A valid table name</param>        
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetBookId(ByVal TableName As String) As Integer
            ' A new CLS_MAESTRA is given this instance's connection string, so the lookup runs
            ' against the same database as the other calls.
            Dim maestra As CLS_MAESTRA = New CLS_MAESTRA()
            maestra.ConnectionString = m_connectionString
            Return maestra.GetBookIdbyTableName(TableName)
        End Function

        ''' <summary>
        ''' Gets a Book Id by its Name. 
        ''' </summary>
        ''' <param name="BookName">Name To match</param>        
        ''' <returns>Identifier of the any book if that book can be found in the system, else 0.</returns>
        ''' <remarks></remarks>
        Public Function GetId(ByVal BookName As String) As Integer
            Return ConfigBloq.GetBookId(BookName)
        End Function
        ''' <summary>
        ''' Gets a Book simplified list containing 
        ''' </summary>
        ''' <returns> </returns>
        ''' <remarks></remarks>
        Public Function GetBookSimpleReport() As DataTable
            Return ConfigBloq.GetBookSimpleReport()
        End Function


        ''' <summary>
        ''' Gets a list of all books 
        ''' </summary>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Function GetSimpleHelpTable() As DataTable
            Return ConfigBloq.GetSimpleHelpTable(String.Empty)

        End Function


        ''' <summary>
        ''' Gets a list of all books using the given connection string
        ''' </summary>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Function GetSimpleHelpTable(ByVal ConnectionString As String) As DataTable

            Return ConfigBloq.GetSimpleHelpTable(ConnectionString)

        End Function


        ''' <summary>
        ''' Gets a list of all books by TemplateId
        ''' </summary>
        ''' <param name="TemplateId"></param>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Function GetSimpleHelpTable(ByVal TemplateId As Integer) As DataTable

            Return ConfigBloq.GetSimpleHelpTable(TemplateId)

        End Function

        ''' <summary>
        ''' Performs a verification to determine wich is the structure of a book, creates it if the book does not exists,
        ''' if the book exists, then the function will compare the structure of the template of the book with the one given
        ''' Updates the template structure with the given structure if the book exists.
        ''' </summary>
        ''' <param name="Book">Book instance to be verified </param>
        ''' <param name="Template">A Template instnace with the schema to be assigned to the given book.</param>
        ''' <param name="BookCreated">Returns True if the book was crteated, False if the structure was simply updated</param>
        ''' <returns>BookId ( an Integer) if the book was created or its structure modified succesfully</returns>
        ''' <remarks></remarks>
        Public Function VerifyBookStruct(ByVal Book As CLS_BookInfo, ByVal Template As CLS_Template, ByRef BookCreated As Boolean) As Integer
            Dim currentBook As CLS_BookInfo
            Dim bookId As Integer
            Dim tmpRes As Boolean = False
            Try
                BookCreated = False


                ' Book.Name is trimmed without a null check, so a book with no name throws here
                ' and surfaces as the wrapped exception below.
                If Not Book Is Nothing AndAlso Not Book.Name.Trim = String.Empty AndAlso _
                     Not Template Is Nothing AndAlso Not Template.Fields Is Nothing AndAlso Template.Fields.Count > 0 Then
                    'Exists book ?, Attempts to get the book Id, internally by its name
                    bookId = ConfigBloq.GetBookId(Book.Name)

                    If bookId > 0 Then 'already exists
                        BookCreated = False
                        currentBook = ConfigBloq.GetBook(bookId) 'get current book properties
                        ' Only ModuleName, MandatoryProcess and MandatoryParameters are copied
                        ' from the given book; every other stored property of the existing book is
                        ' kept.
                        currentBook.ModuleName = Book.ModuleName 'Update module name
                        currentBook.MandatoryProcess = Book.MandatoryProcess  'Update mandatory processes
                        currentBook.MandatoryParameters = Book.MandatoryParameters 'Update mandatory proceeses parameters

                        ' A failed save is caught and ignored here, so the structure update below
                        ' and the return of bookId still happen.
                        Try
                            'Save book properties

                            Dim tmpBook As CLS_Book = New CLS_Book With {.ConnectionString = m_connectionString}

                            tmpBook.Save(currentBook)
                        Catch ex As Exception

                        End Try
                        'Update structure if the attribute TemplateId>0
                        If currentBook.TemplateId > 0 Then
                            Template.VerifyTemplateStruct(m_connectionString, tmpRes, True)
                        End If


                        Return bookId

                    Else
                        ' The flag is set before CreateBook runs, so the caller still sees True if
                        ' creation throws.
                        BookCreated = True
                        Return Me.CreateBook(New CLS_BookStructure(STR_UserCreator, Book, String.Empty, Template))

                    End If


                Else
                    Throw New Exception("Debe proporcinar una plantilla vlida para poder crear o actualizar la estructura del libro")
                End If

            Catch ex As Exception
                Dim errMessage As String = String.Format("Eror obtaining a fixed fields list. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try


        End Function

        ''' <summary>
        ''' Performs a verification to determine wich is the structure of a book, creates it if the book does not exists.
        ''' if the book exists, then the function will compare the structure of the template of the book with the one given
        ''' Updates the template structure with the given structure.
        ''' </summary>
        ''' <param name="BookStruct">Book structure requested </param>
        ''' <returns>BookId of the book verified or created</returns>
        ''' <remarks></remarks>
        Public Function VerifyBookStruct(ByVal BookStruct As CLS_BookStructure, ByRef BookCreated As Boolean) As Integer
            Return Me.VerifyBookStruct(BookStruct.Book, BookStruct.Template, BookCreated)

        End Function

        ''' <summary>
        ''' Creates a Book based on the information defined in the BookStruct parameter.
        ''' </summary>
        ''' <param name="BookStruct">Book structure to be Created</param>
        ''' <returns>Identifier of the book created.</returns>
        ''' <remarks></remarks>
        Public Function CreateBook(ByVal BookStruct As CLS_BookStructure) As Integer

            Try
                ' Only Book and its name are checked; a null Template or Book here throws a
                ' NullReferenceException, which is wrapped like any other failure.
                If Not BookStruct Is Nothing AndAlso Not BookStruct.Book.Name Is Nothing AndAlso Not BookStruct.Book.Name.Trim = String.Empty Then

                    ' Order matters here. The template is resolved first so its id can be stored
                    ' on the book. Save then assigns the book Id, which CreateNormalBookTables
                    ' requires to be greater than 0. The helps are matched by name last.
                    Dim templateId As Integer = BookStruct.Template.VerifyTemplateStruct(m_connectionString, Nothing)
                    BookStruct.Book.TemplateId = templateId
                    Dim bookId As Integer = Save(BookStruct.Book)
                    CreateNormalBookTables(BookStruct.Book)
                    VerifyDefaultBookHelps(BookStruct.Book.Name)
                    Return bookId
                Else
                    Throw New Exception("Debe especificar un libro vlido para poder crear la estructura de tablas requerida")
                End If
            Catch ex As Exception

                Dim errMessage As String = String.Format("Eror found in Book structure. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try

        End Function

        ''' <summary>
        ''' Determines whether "Ayudas" has been defined for the given book or not.
        ''' </summary>
        ''' <param name="BookName">Book Name.</param>
        ''' <remarks>It is expected that only the necessary books will have a customized "Source Code" of the book helps
        ''' the rest of the books ( all of them with more or less the same caracteristics of the ones defined)
        ''' </remarks>
        Public Sub VerifyDefaultBookHelps(ByVal BookName As String)
            Dim t As Type()
            Dim types As Type()
            Try

                t = System.Reflection.Assembly.GetExecutingAssembly().GetExportedTypes()
                If Not t Is Nothing Then
                    If t.Length > 0 Then
                        types = t
                        For x As Integer = 0 To types.Length - 1
                            Dim tipo As Type = types(x)
                            ' Only types whose direct base is CLS_BaseDefaultBook match; a class
                            ' derived from one of those is not found.
                            If GetType(DefaultBooks.CLS_BaseDefaultBook).Equals(tipo.BaseType) Then
                                ' Every matching type is instantiated through its parameterless
                                ' constructor, even when its book name does not match.
                                Dim o As Object = System.Reflection.Assembly.GetExecutingAssembly().CreateInstance(tipo.FullName)
                                ' The member calls are late-bound. The compare is case-insensitive
                                ' and trims only BookName, so "ventas " matches a definition named
                                ' "VENTAS". Every matching definition runs its post-creation
                                ' event, not just the first.
                                If o.BookDefinition.Name.ToUpper = BookName.Trim().ToUpper() Then
                                    o.RunEventPostCreation()
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Dim errMessage As String = String.Format("Eror during book helps verification ProcessDefaults. ERROR DESCRIPTION: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Sub

        ''' <summary>
        ''' Determines whether a Document Exists in a book or not.
        ''' </summary>
        ''' <param name="BookId">Book Id</param>
        ''' <param name="DocumentId">Document Identifier</param>
        ''' <returns>Boolean</returns>
        ''' <remarks>Intended to validate if a doucment was created in a book, the function uses the Id of the book
        ''' to be consistent with Book names changes.</remarks>
        Public Function DocumentExistsInBook(ByVal BookId As Integer, ByVal DocumentId As Integer) As Boolean
            ' This is a shared data layer call, and this instance's ConnectionString is not passed
            ' to it.
            Return DataLayer.CLS_Book.DocumentExistsInBook(BookId, DocumentId)
        End Function

        ''' <summary>
        ''' Gets the number of documents in a book that comply with the filter specified
        ''' </summary>
        ''' <param name="BookId">Identifier of the BOok</param>
        ''' <param name="FilterString">Filter to be applied to the table using a Filter Old syntax</param>
        ''' <returns>Number</returns>
        ''' <remarks></remarks>
        Public Function GetNumDocFromFilter(ByVal BookId As Integer, ByVal FilterString As String) As Integer
            Return ConfigBloq.GetNumDocFromFilter(BookId, FilterString)
        End Function

        ''' <summary>
        ''' Checks for a projectId value in the book properties to determine whether a project was mapped
        ''' to any data from an external BOOkName. If the project (ProjectId) is specified, then the connection string
        ''' will be obtained from the project associated to the book
        ''' </summary>
        ''' <param name="BookInfo">BookInfo instance</param>
        ''' <param name="OriginalConnectionString">To return the original connection string while the Connection string 
        ''' of the function performing the query is changed to point to the book data as specified for the book parameters.</param>
        ''' <returns>Boolean</returns>
        ''' <remarks></remarks>
        Public Function CheckAndGetExternalBookData(ByRef BookInfo As CLS_BookInfo, ByRef OriginalConnectionString As String) As Boolean
            Dim Result As Boolean = False

            Try

                If Not BookInfo Is Nothing AndAlso Not BookInfo.projectId = 0 Then
                    Dim prilaza_oNet As MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project = New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project()
                    Dim ProjInfo As MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_ProjectInfo =
                        CoreFoundation.Corp.BusinessLayer.CLS_Projects_BAL.GetProject(BookInfo.projectId)

                    Dim ConectionStrings As Object = prilaza_oNet.GetConnectionStringsObject(ProjInfo)

                    ' Despite the parameter name, it receives the external project's
                    ' MinetraConnectionString, not the connection this instance was using. The
                    ' value is read late-bound, so a missing member fails only at run time.
                    OriginalConnectionString = ConectionStrings.MinetraConnectionString
                    Dim BookMng As CLS_Book = New CLS_Book() With {.ConnectionString = OriginalConnectionString}
                    ' Same comma rule as the other overload: "P1,Invoices" gives "Invoices", and a
                    ' name with nothing after a comma makes the index of 1 throw.
                    Dim BookName As String = BookInfo.Name.Split(",", 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    BookInfo = BookMng.GetBook(BookName)
                    Result = True

                End If

            Catch ex As Exception
                ' Unlike the other methods, this failure is not written to the console before it
                ' is rethrown.
                Throw New Exception(String.Format("Error wile trying to obtain book external data. ERROR DESCRIPTION: {0}", ex.Message))
            End Try

            Return Result
        End Function
        ''' <summary>
        ''' Checks for a projectId value in the book properties to determine whether a project was mapped
        ''' to any data from an external BOOkName. If the project (ProjectId) is specified, then the connection string
        ''' will be obtained from the project associated to the book
        ''' </summary>
        ''' <param name="BookInfo">BookInfo instance</param>
        ''' <param name="OriginalConnectionString">To return the original connection string while the Connection string 
        ''' of the function performing the query is changed to point to the book data as specified for the book parameters.</param>
        ''' <param name="MinetraCorpConection">The connection string used by this function to obtain the corp information, </param>
        ''' <returns>Boolean</returns>
        ''' <remarks></remarks>
        Public Function CheckAndGetExternalBookData(ByRef BookInfo As CLS_BookInfo, ByRef OriginalConnectionString As String, ByVal MinetraCorpConection As String) As Boolean
            Dim Result As Boolean = False

            Try

                ' A projectId of 0 means the book is local: nothing is looked up, BookInfo and
                ' OriginalConnectionString stay untouched, and the result is False.
                If Not BookInfo Is Nothing AndAlso Not BookInfo.projectId = 0 Then
                    Dim prilaza_oNet As MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project = New CoreFoundation.Prilaza_Net.BusinessLayer.CLS_Project()
                    ' This overload differs only in reading the project through the given
                    ' corporate connection rather than the default one.
                    Dim ProjInfo As MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects.CLS_ProjectInfo =
                        CoreFoundation.Corp.BusinessLayer.CLS_Projects_BAL.GetProject(BookInfo.projectId, MinetraCorpConection)

                    Dim ConectionStrings As Object = prilaza_oNet.GetConnectionStringsObject(ProjInfo)

                    OriginalConnectionString = ConectionStrings.MinetraConnectionString
                    Dim BookMng As CLS_Book = New CLS_Book() With {.ConnectionString = OriginalConnectionString}
                    ' The name must hold a prefix and the book name separated by a comma, and only
                    ' the text after the first comma is kept, so "P1,Invoices" gives "Invoices"
                    ' and "P1,A,B" gives "A,B". A name with no text after a comma leaves a single
                    ' element, and the index of 1 then throws.
                    Dim BookName As String = BookInfo.Name.Split(",", 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    ' BookInfo is ByRef and is replaced by the book read from the external
                    ' project's database. The caller's reference then points to that object, or to
                    ' whatever GetBook returns when the name is not found there.
                    BookInfo = BookMng.GetBook(BookName)
                    Result = True

                End If

            Catch ex As Exception
                Throw New Exception(String.Format("Error wile trying to obtain book external data. ERROR DESCRIPTION: {0}", ex.Message))
            End Try

            Return Result
        End Function

#End Region

    End Class
End Namespace
