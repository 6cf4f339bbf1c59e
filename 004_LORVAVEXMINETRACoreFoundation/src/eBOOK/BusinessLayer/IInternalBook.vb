' Defines internal book templates and the startup routine that makes sure each internal book is
' registered with its current field structure. ExecuteBookVerification finds exported classes
' assignable to IInternalBook and runs VerifyBookStruct for each one. It then lets specific books
' install default data while advancing a shared progress row. VerifyBookStruct either saves a new
' template, book record and tables, or refreshes an existing template when IsNewerVersion finds
' the declared version newer. Two book classes supply a name and field layout, CLS_Notes loads and
' saves one note per table and document, and CLS_RELATED_FILE loads one attached file by book
' code.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Windows.Forms

Namespace eBook.BusinessLayer
#Region "OTROS"

#Region "METASEMESTRE"

    ''' <summary>
    ''' Internal book keyed by the name in m_BookName; its field layout comes from the shared
    ''' GetTemplateFieldStruct, so the structure can be read without creating an instance.
    ''' </summary>
    Public Class CLS_IND_METASEM
        Inherits CLS_InternalBook
#Region "Metodos Instanciables"
        ''' <summary>
        ''' The same value is the key VerifyBookStruct looks up with CLS_Book.GetId, so changing it
        ''' makes startup treat the book as new and create another template and book.
        ''' </summary>
        Public Const m_BookName As String = "IND_METASEM"

        ''' <summary>
        ''' Shared access to the name for callers that have no instance; it returns the same
        ''' constant as BookName.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call with four header fields stacked in one column: X
        ''' stays at 5 while Y steps by 20 (5, 25, 45, 65) and TabIndex steps by 4 (0, 4, 8, 12).
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tplStruct As CLS_Template_Field_Collection = Nothing

            Try

                tplStruct = New CLS_Template_Field_Collection

                ' Each following block starts from a fresh object, so no property value carries
                ' over from the previous field.
                Dim tplField As New CLS_Template_Fields

                '#############################################################
                'SECCION ENCABEZADO - (Edicion por el Planeador)
                '#############################################################
                tplField.Coord_X = 5
                tplField.Coord_Y = 5
                tplField.Description = "VIGENCIA"
                tplField.FieldName = "MetaAnualVigencia"
                tplField.FieldType = "ID_TABLA_TEMP"
                ' Vigencia, Unidad and Subunidad are mandatory; only the Anexo field below is
                ' optional.
                tplField.isMandatory = True
                tplField.Length = 50
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 0

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 5
                tplField.Coord_Y = 25
                tplField.Description = "UNIDAD"
                tplField.FieldName = "Unidad"
                tplField.FieldType = "ID_TABLA_TEMP"
                tplField.isMandatory = True
                tplField.Length = 50
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 4

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 5
                tplField.Coord_Y = 45
                tplField.Description = "SUBUNIDAD"
                tplField.FieldName = "Subunidad"
                tplField.FieldType = "ID_TABLA_TEMP"
                tplField.isMandatory = True
                ' Subunidad allows 250 characters, against 50 for the other header fields.
                tplField.Length = 250
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 8

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 5
                tplField.Coord_Y = 65
                tplField.Description = "ANEXO"
                tplField.FieldName = "Anexo"
                ' Anexo differs from the fields above: it has the "NoEditable" type, is not
                ' mandatory, and has a Letter value of "S" instead of an empty string.
                tplField.FieldType = "NoEditable"
                tplField.isMandatory = False
                tplField.Length = 50
                tplField.Letter = "S"
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 12

                tplStruct.Add(tplField)

            Catch ex As System.Exception
                System.Console.WriteLine("GetTemplateFieldStruct_IND_METASEM" & ex.Message)
                Throw ex
            End Try

            Return tplStruct
        End Function
#End Region
    End Class
#End Region
#Region "META_ANUAL"
    ''' <summary>
    ''' Second internal book with the same shape as CLS_IND_METASEM: a constant name, a BookName
    ''' property and a shared template builder.
    ''' </summary>
    Public Class CLS_IND_META_ANUAL
        Inherits CLS_InternalBook

#Region "Metodos Instanciables"
        Public Const m_BookName As String = "IND_META_ANUAL"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Lays out two columns. The left column at X 5 holds Unidad, Programa, Subunidad and
        ''' MetaAnual at Y 25, 45, 65 and 85, with TabIndex 4 to 16. The right column at X 305 holds
        ''' two "NoEditable" fields at Y 45 and 65, with TabIndex 32 and 36, so tab order finishes
        ''' the left column before moving right.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim tplStruct As CLS_Template_Field_Collection = Nothing

            Try

                tplStruct = New CLS_Template_Field_Collection

                Dim tplField As New CLS_Template_Fields

                '#############################################################
                '#############################################################
                '#############################################################
                tplField.Coord_X = 5
                tplField.Coord_Y = 25
                tplField.Description = "UNIDAD"
                tplField.FieldName = "Unidad"
                tplField.FieldType = "ID_TABLA_TEMP"
                ' Unidad, Programa and Subunidad are mandatory; MetaAnual below is not.
                tplField.isMandatory = True
                tplField.Length = 50
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 4

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 5
                tplField.Coord_Y = 45
                tplField.Description = "PROGRAMA"
                tplField.FieldName = "Programa"
                tplField.FieldType = "ID_TABLA_TEMP"
                tplField.isMandatory = True
                tplField.Length = 250
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 8

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 5
                tplField.Coord_Y = 65
                tplField.Description = "SUBUNIDAD"
                tplField.FieldName = "Subunidad"
                tplField.FieldType = "ID_TABLA_TEMP"
                tplField.isMandatory = True
                tplField.Length = 250
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 12

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 5
                tplField.Coord_Y = 85
                tplField.Description = "META_ANUAL"
                tplField.FieldName = "MetaAnual"
                tplField.FieldType = "ID_TABLA_TEMP"
                tplField.isMandatory = False
                tplField.Length = 250
                tplField.Letter = String.Empty
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 16

                tplStruct.Add(tplField)

                '#############################################################
                '#############################################################
                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 305
                tplField.Coord_Y = 45
                ' In the right column the Description repeats the FieldName instead of holding a
                ' separate display label.
                tplField.Description = "col_IND_META_ANUAL_ANEXO"
                tplField.FieldName = "col_IND_META_ANUAL_ANEXO"
                tplField.FieldType = "NoEditable"
                tplField.isMandatory = False
                tplField.Length = 50
                tplField.Letter = "S"
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 32

                tplStruct.Add(tplField)

                '#############################################################
                tplField = New CLS_Template_Fields
                tplField.Coord_X = 305
                tplField.Coord_Y = 65
                tplField.Description = "col_IND_META_ANUAL_CUANTIFICACION"
                tplField.FieldName = "col_IND_META_ANUAL_CUANTIFICACION"
                tplField.FieldType = "NoEditable"
                tplField.isMandatory = False
                tplField.Length = 50
                ' Letter here carries a word rather than the single "S" used by the annex field
                ' above.
                tplField.Letter = "Cuantificacion"
                tplField.Read_Only = False
                tplField.SectionType = "E"c
                tplField.TabIndex = 36

                tplStruct.Add(tplField)


                '#############################################################

            Catch ex As System.Exception
                ' Same log-and-rethrow handling as the first template builder.
                System.Console.WriteLine("GetTemplateFieldStruct_IND_META_ANUAL" & ex.Message)
                Throw ex
            End Try

            Return tplStruct
        End Function
#End Region
    End Class
#End Region

#End Region

    ''' <summary>
    ''' Runs the startup verification of every internal book and reports progress through a data
    ''' table row that a caller can read or display.
    ''' </summary>
    Public Class CLS_InternalBook_StructVerification

#Region "Atributos"
        ''' <summary>
        ''' Shared with callers through ProgressTable; only its first row is written during
        ''' verification.
        ''' </summary>
        Protected m_ProgressTable As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
#End Region
#Region "Constructor"
        Public Sub New()
            ' The field is always Nothing at this point, so construction always starts with an
            ' empty progress table; a caller may replace it afterwards through the property.
            If ProgressTable Is Nothing Then
                ProgressTable = New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
            End If
        End Sub
#End Region

#Region "Propiedades"
        Public Property ProgressTable() As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
            Get
                Return m_ProgressTable
            End Get
            Set(ByVal value As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable)
                m_ProgressTable = value
            End Set
        End Property
#End Region
#Region "Metodos Instanciables"
        ''' <summary>
        ''' Desde esta rutina se hace la verificacion y actualizacioin de la estructura de los libros
        ''' Se debe actualizar con base a la estructura esperada cuya definición se encuentra en el modulo TemplatesEstructures.bas
        ''' Nota: Esta definicion se ejecuta al principio de la ejecucion del programa
        ''' </summary>
        ''' <remarks></remarks>
        Public Function ExecuteBookVerification() As Integer
            ' Discovers book classes by reflection and resets the progress row. For each book it
            ' then verifies or creates the structure first and only afterwards runs any
            ' book-specific default data step, since those steps work on the book that
            ' VerifyBookStruct has just created or checked.
            Try
                ' Only public types of the assembly that contains this code are scanned, so book
                ' classes that are not public, or that live in other assemblies, are not verified.
                Dim lTypes() As System.Type = System.Reflection.Assembly.GetExecutingAssembly.GetExportedTypes

                If Not lTypes Is Nothing AndAlso lTypes.Length > 0 Then

                    Dim lTypes_Instantiable As New List(Of IInternalBook), lCurrentType As Type

                    For Each lCurrentType In lTypes
                        ' Interfaces are skipped by the IsClass check; each matching class is
                        ' created from its full name, which needs a public constructor without
                        ' parameters.
                        If lCurrentType.IsClass Then
                            If GetType(IInternalBook).IsAssignableFrom(lCurrentType) Then
                                lTypes_Instantiable.Add(System.Reflection.Assembly.GetExecutingAssembly.CreateInstance(lCurrentType.FullName))
                            End If
                        End If
                    Next


                    ' Covers a caller having set ProgressTable to Nothing after construction.
                    If ProgressTable Is Nothing Then
                        ProgressTable = New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
                    End If

                    ' A table without rows gets one new row, so Rows(0) below exists.
                    If Not ProgressTable Is Nothing AndAlso ProgressTable.Rows.Count <= 0 Then
                        ProgressTable.Rows.Add(ProgressTable.NewRow)
                    End If

                    Dim lProgressRow As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableRow = CType(ProgressTable.Rows(0), LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableRow)
                    ' Each book advances the bar by 100 divided by the book count, rounded to the
                    ' nearest integer. Three books give 33 each and end at 99; six books give 17
                    ' each and end at 102. The final Value is therefore close to, but not always
                    ' exactly, Maximum.
                    Dim lAdd As Integer = CType((100 / lTypes_Instantiable.Count), Integer)
                    lProgressRow.Value = 0
                    lProgressRow.Maximum = 100
                    ' DoEvents lets the window process pending messages, so any control showing
                    ' the progress row can repaint while this loop runs.
                    Application.DoEvents()

                    Dim lBookCreated As Boolean

                    For Each IBook As eBook.BusinessLayer.InternalBooks.IInternalBook In lTypes_Instantiable

                        ' Message is set before the verification call so the display names the
                        ' book being processed.
                        lProgressRow.Message = String.Format("Verificando libro {0}...", IBook.BookName)

                        ' The book's own description, field list, version and fixed-table flag
                        ' drive VerifyBookStruct; lBookCreated comes back True only when the book
                        ' was created during this call.
                        VerifyBookStruct(IBook.BookName, IBook.BookDescription, IBook.GetTemplateFieldStruct, IBook.Version, IBook.FixedHeaderTable, lBookCreated)
                        ' Names are trimmed and upper-cased on both sides, so the matching below
                        ' ignores case and surrounding spaces.
                        Dim lBookName As String = IBook.BookName.ToString.Trim.ToUpper

                        ' Each branch builds a throwaway instance only to read its BookName. The
                        ' first matching branch wins, and books that match none get no extra step.
                        If lBookName = (New BusinessLayer.InternalBooks.CLS_ScheduleActivityTypes).BookName.Trim.ToUpper Then
                            ' CObj makes this a late-bound call resolved at run time: the install of
                            ' the default rows that both schedule book classes hold (CreateInitialCatalog).
                            CObj(IBook).CreateInitialCatalog()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_ScheduleUserBookConfigurationBAL).BookName.Trim.ToUpper Then
                            CObj(IBook).CreateInitialCatalog()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_PasswordsTable).BookName.Trim.ToUpper Then
                            ' A separate new instance runs the extra step instead of IBook itself,
                            ' here and in the branches below.
                            Dim lPasswordBookBAL As New InternalBooks.CLS_PasswordsTable
                            lPasswordBookBAL.UpdateFromTabPass()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL).BookName.Trim.ToUpper Then
                            Dim lSchDefBal As New InternalBooks.CLS_ScheduleConfigBAL
                            lSchDefBal.GetOrInstallDefaultSchedule()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_ContactDirectoryConfigBAL).BookName.Trim.ToUpper Then
                            Dim ContactDirConfigBAL As New InternalBooks.CLS_ContactDirectoryConfigBAL
                            ContactDirConfigBAL.GetOrInstallDefaultDirectory()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_ForumTopic).BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_ForumTopic
                            lBookBAL.InstallDefaultTopics()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_TiposDeCuentaBAL).BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_TiposDeCuentaBAL
                            lBookBAL.InsertaRegistrosDefault()

                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_MesesBAL).BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_MesesBAL
                            lBookBAL.InsertaRegistrosDefault()

                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_AniosBAL).BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_AniosBAL
                            lBookBAL.InsertaRegistrosDefault()

                        ElseIf lBookName = InternalBooks.CLS_ClaveBusquedaBAL.m_BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_ClaveBusquedaBAL
                            lBookBAL.InsertaRegistrosDefault()
                        ElseIf lBookName = (New InternalBooks.CLS_TipoMovimientosBAL).BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_TipoMovimientosBAL
                            lBookBAL.InsertaRegistrosDefault()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_AyudaTablerosCrystalBAL).BookName.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_AyudaTablerosCrystalBAL
                            lBookBAL.InsertaRegistrosDefault()
                        ElseIf lBookName = (New BusinessLayer.InternalBooks.CLS_iDigitalizador_DoctosBAL).BookName.ToString.Trim.ToUpper Then
                            Dim lBookBAL As New InternalBooks.CLS_iDigitalizador_DoctosBAL
                            lBookBAL.AlterTable_iDigitalizador()

                        End If

                        ' Advances after every book, including those with no extra step.
                        lProgressRow.Value += lAdd
                        Application.DoEvents()
                    Next
                End If

            Catch ex As System.Exception
                ' Errors are logged and rethrown, so one failing book stops the verification of
                ' every book after it in the list.
                Console.WriteLine(String.Format("Error en ExecuteBookVerification: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Verifica que el libro tenga la estructura indicada, si el libro no existe lo creara, de lo contrario revisara si las definiciones estan acrtualizadas
        ''' </summary>
        ''' <param name="BookName"></param>
        ''' <param name="BookDescription"></param>
        ''' <param name="Fields"></param>
        ''' <param name="FixedTableName">Indica que los nombres de las tablas padre e hijo del libro no se deben particularizar usando el id del libro</param>
        ''' <remarks></remarks>
        Public Shared Function VerifyBookStruct(ByVal BookName As String, ByVal BookDescription As String, ByVal Fields As CLS_Template_Field_Collection, ByVal BookVersion As String, ByVal FixedTableName As Boolean, ByRef BookCreated As Boolean) As Integer
            ' Reset first so every early exit reports that nothing was created.
            BookCreated = False
            ' A null or blank name, or an empty field list, does nothing, and the function returns
            ' its default 0.
            If Not BookName Is Nothing AndAlso BookName.Trim <> String.Empty AndAlso Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                Dim book As New CLS_Book
                ' GetId above 0 means the book already exists; any other value leads to the
                ' creation path.
                Dim lId As Integer = book.GetId(BookName)

                If lId > 0 Then
                    BookCreated = False
                    Dim BookI As CLS_BookInfo = book.GetBook(lId)

                    ' An existing book with no template id above 0 is left as it is.
                    If BookI.TemplateId > 0 Then
                        Dim lTmp As New CLS_Template(BookI.TemplateId)
                        ' Type and field list are always replaced on the loaded template, but they
                        ' are only saved when the version check below leads to Save.
                        lTmp.TemplateType = CLS_TemplateInfo.eType.EXTERNALTABLE
                        lTmp.Fields = Fields
                        ' Versions are compared by number when both parse, so "1.10" counts as
                        ' newer than "1.9"; otherwise they are compared as text. A
                        ' null or empty BookVersion always forces the save.
                        If String.IsNullOrEmpty(BookVersion) OrElse IsNewerVersion(BookVersion, lTmp.Version) Then
                            lTmp.Version = BookVersion
                            lTmp.Save()
                        End If
                    End If
                Else
                    ' Creation path: the template has to be saved first because its new id goes
                    ' into the book record.
                    BookCreated = True
                    Dim lTmp As New CLS_Template
                    Dim TemplateId As Integer

                    With lTmp
                        .Description = BookName
                        .LastPassword = gUsuario.Login
                        .Fields = Fields
                        .Version = BookVersion
                        .TemplateType = CLS_TemplateInfo.eType.EXTERNALTABLE 'Las plantillas de libros internos son de tipo tabla externa
                        ' Save returns the new template id; zero or below stops creation with an
                        ' exception before any book record is written.
                        TemplateId = .Save

                        If TemplateId <= 0 Then
                            Throw New System.Exception(String.Format("No fue posible crear la plantilla {0}.", .Description.Trim))
                        End If
                    End With
                    Dim lBookInfo As New CLS_BookInfo
                    With lBookInfo
                        .ActualFolio = 1
                        .Description = BookDescription
                        .InitialFolio = 1
                        .IsInternalBook = True
                        .LastUser = gUsuario.Login
                        .Name = BookName
                        .TemplateId = TemplateId
                        ' With the flag set, the tables take fixed names, for example
                        ' IND_META_ANUAL and IND_META_ANUAL_DOCS; otherwise both names stay unset
                        ' on the record.
                        If FixedTableName Then
                            .HeaderTableName = BookName
                            .DetailTableName = BookName & "_DOCS"
                        End If

                    End With

                    ' The book record is saved before its tables are created, and ModuleName is
                    ' assigned only after that save, right before table creation.
                    book.Save(lBookInfo)
                    lBookInfo.ModuleName = "IndicadoresBussines"
                    ' Only this path returns the result of CreateNormalBookTables; the path for an
                    ' existing book returns the default 0.
                    Return book.CreateNormalBookTables(lBookInfo)

                End If
            End If

        End Function

        ''' <summary>
        ''' Parses both strings with System.Version, which needs at least two parts. When either
        ''' parse fails, the strings are compared as text ignoring case, so "3" against "10" counts
        ''' as newer because "3" sorts after "1".
        ''' </summary>
        Friend Shared Function IsNewerVersion(ByVal NewVersion As String, ByVal OldVersion As String) As Boolean
            Dim lNew As System.Version = Nothing, lOld As System.Version = Nothing
            If System.Version.TryParse(NewVersion, lNew) AndAlso System.Version.TryParse(OldVersion, lOld) Then
                Return lNew > lOld
            End If
            Return String.Compare(NewVersion, OldVersion, True) > 0
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Holds one note for a table name and document number and writes it back through the data
    ''' layer note class, choosing update or insert.
    ''' </summary>
    Public Class CLS_Notes

#Region "Atributos"
        ''' <summary>
        ''' Data layer record set by Load or by an insert in Save; while it has a table name and a
        ''' document number above 0, Save updates it instead of inserting.
        ''' </summary>
        Private m_Notes As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_NOTAS
        Private m_TableName As String = String.Empty
        Private m_Num_Doc As Integer
        Private m_Note As String = String.Empty

#End Region
#Region "Constructor"
        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <param name="TableName"></param>
        ''' <param name="Num_Doc"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal TableName As String, ByVal Num_Doc As Integer)
            ' Only this constructor loads; the empty one leaves m_Notes unset, so Save inserts
            ' once TableName and Num_Doc are assigned.
            Load(TableName, Num_Doc)

        End Sub
#End Region

#Region "Propiedades"
        ''' <summary>
        ''' Obtiene o establece el identificador del documento
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property TableName() As String
            Get
                Return m_TableName
            End Get
            Set(ByVal Value As String)
                m_TableName = Value
            End Set
        End Property
        ''' <summary>
        ''' Obtiene o establece el numero del documento
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Num_Doc() As Integer
            Get
                Return m_Num_Doc
            End Get
            Set(ByVal Value As Integer)
                m_Num_Doc = Value
            End Set
        End Property
        ''' <summary>
        ''' Obtiene o establece la nota
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Note() As String
            Get
                Return m_Note
            End Get
            Set(ByVal Value As String)
                m_Note = Value
            End Set
        End Property
#End Region

#Region "Metodos Privados"
        ''' <summary>
        ''' Obtiene el valor de la nota solicitada
        ''' </summary>
        ''' <param name="TableName"></param>
        ''' <param name="Num_Doc"></param>
        ''' <remarks></remarks>
        Private Sub Load(ByVal TableName As String, ByVal Num_Doc As Integer)

            Try

                ' A blank table name or a document number of zero or below skips the lookup and
                ' keeps every field at its default.
                If Not TableName Is Nothing AndAlso TableName.Trim <> String.Empty AndAlso Num_Doc > 0 Then

                    m_Notes = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_NOTAS(TableName, Num_Doc)

                    ' Values are copied when a stored note exists (Id above 0). Otherwise the
                    ' requested table and document are kept so Save can insert a new note.
                    If m_Notes.Id > 0 Then
                        m_TableName = m_Notes.TabName
                        m_Num_Doc = m_Notes.Num_Doc
                        m_Note = m_Notes.Nota

                    Else
                        m_TableName = TableName
                        m_Num_Doc = Num_Doc
                    End If

                End If

            Catch ex As System.Exception
                ' Failures are only written to the console; the object keeps whatever values were
                ' set before the error.
                Console.WriteLine("Notas.Load:" & ex.TargetSite.Name & ". " & ex.Message)
            End Try
        End Sub

#End Region

#Region "Metodos Instanciables"

        ''' <summary>
        ''' Guarda la informacion
        ''' </summary>
        ''' <remarks></remarks>
        Public Function Save() As Integer

            Try
                ' A Nothing note saves nothing and returns 0, while an empty string is still
                ' saved.
                If Not m_Note Is Nothing Then
                    ' Update path: used when a record was loaded or inserted earlier, so a second
                    ' Save on the same object updates the note the first one inserted.
                    If Not m_Notes Is Nothing AndAlso Not m_Notes.TabName Is Nothing AndAlso m_Notes.TabName.Trim <> String.Empty AndAlso m_Notes.Num_Doc > 0 Then
                        m_Notes.Nota = m_Note
                        Return m_Notes.Update
                    ElseIf Not m_TableName Is Nothing AndAlso m_TableName.Trim <> String.Empty AndAlso m_Num_Doc > 0 Then
                        m_Notes = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_NOTAS
                        With m_Notes
                            .Nota = m_Note
                            .Num_Doc = m_Num_Doc
                            .TabName = m_TableName
                            Return .Insert
                        End With
                    Else
                        ' This branch writes nothing and the function returns 0.
                        Console.WriteLine("No hay suficientes datos para guardar esta nota")
                    End If
                End If
            Catch ex As System.Exception
                ' Exceptions are swallowed after logging, so a failed save also returns 0, the
                ' same as the cases that save nothing.
                Console.WriteLine("Notas.Save:" & ex.TargetSite.Name & ". " & ex.Message)
            End Try

        End Function
#End Region
    End Class

    ''' <summary>
    ''' Holds one attached file read from the attachments stored under "IND_DOCS_RELATED" for a
    ''' given book code.
    ''' </summary>
    Public Class CLS_RELATED_FILE

#Region "Atributos"
        Private m_FileName As String
        Private m_Extension As String
        Private m_FullPath As String
        Private m_FileData() As Byte

#End Region

#Region "Constructor"
        Public Sub New()
            m_FileName = String.Empty
            m_Extension = String.Empty
            m_FullPath = String.Empty
            ' Every field starts as an empty string or an empty array, so a missing attachment
            ' still leaves non-null values.
            m_FileData = {}

        End Sub
        Public Sub New(ByVal bookCode As Integer)
            Me.New()
            Dim file As eBook.EntityObjects.CLS_FileAttachInfo = (New eBook.DataLayer.CLS_FileAttach).GetFileAttach("IND_DOCS_RELATED", bookCode, True)
            If Not file Is Nothing Then
                ' Without an attachment whose id is above 0, the defaults from the empty
                ' constructor stay.
                If file.Id > 0 Then
                    m_FullPath = file.FileName
                    ' fileName is the last segment of the stored path; for example, a stored
                    ' "C:\docs\plan.pdf" gives "plan.pdf".
                    m_FileName = System.IO.Path.GetFileName(m_FullPath)
                    ' The extension property receives the attachment's content type, not a suffix
                    ' cut from the file name.
                    m_Extension = file.ContentType
                    ' The setter stores the array it is given, so this object and the loaded
                    ' attachment refer to the same byte array.
                    Me.fileData = file.FileData

                End If
            End If
        End Sub

#End Region

#Region "Propiedades"
        Public Property fileName() As String
            Get
                Return m_FileName
            End Get
            Set(ByVal Value As String)
                m_FileName = Value
            End Set
        End Property
        Public Property [extension]() As String
            Get
                Return m_Extension
            End Get
            Set(ByVal Value As String)
                m_Extension = Value
            End Set
        End Property
        Public Property fullPath() As String
            Get
                Return m_FullPath
            End Get
            Set(ByVal Value As String)
                m_FullPath = Value
            End Set
        End Property
        Public Property fileData() As Byte()
            Get
                Return m_FileData
            End Get
            Set(ByVal Value As Byte())
                m_FileData = Value
            End Set
        End Property
#End Region

    End Class
End Namespace
