' Manages the company-information book: it reads and saves company records through a data-access
' object, builds the book's template definition and links lookup helps to its fields. Reads and
' saves pass straight to the DAO, which also holds the connection string.
' GetCompanyInfoBookStructure describes fourteen header fields, and the Verify routines later find
' some of those fields by FieldName within the book's template. So a field renamed there must also
' be renamed in the matching Verify routine. Every book lookup here uses the literal
' "eFact_CompanyInfo", so that name has to match the book the structure creates.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook.BusinessLayer.DefaultBooks
''' <summary>
''' Sits between callers and CLS_CompaniaDAO. Each instance owns its own DAO, so a connection string
''' set on one instance does not reach another.
''' </summary>
Public Class CLS_CompaniaBAL
    ''' <summary>
    ''' Created with the instance and never replaced, so every DAO-backed method on this object uses
    ''' the same connection settings.
    ''' </summary>
    Private mDao As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks.CLS_CompaniaDAO
    ''' <summary>
    ''' Holds no value of its own: the getter and setter read and write the DAO's ConnectionString.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return Me.mDao.ConnectionString
        End Get
        Set(ByVal Value As String)
            Me.mDao.ConnectionString = Value
        End Set
    End Property
    ''' <summary>
    ''' Not referenced by the methods below, which repeat the same text as literals, so changing
    ''' this constant alone does not change which book they look up or create.
    ''' </summary>
    Public Const BookName As String = "eFact_CompanyInfo"

    ''' <summary>
    ''' Matches the version literal given to the template in GetCompanyInfoBookStructure, but that
    ''' method does not read this constant, so the two must be kept equal by hand.
    ''' </summary>
    Public Const TemplateVersion As String = "3.6.7.0"

    ''' <summary>
    ''' Returns the DAO's result unchanged, with no extra checks or conversion here.
    ''' </summary>
    Public Function GetCompaniaInfo() As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_CompaniaInfo
        Return Me.mDao.GetCompaniaInfo
    End Function
    ''' <summary>
    ''' Gives the same company data as GetCompaniaInfo but as a DataTable, for callers that bind or
    ''' walk rows instead of using the entity object.
    ''' </summary>
    Public Function GetCompaniaInfoAsTable() As DataTable
        Return Me.mDao.GetCompaniaInfoAsTable
    End Function
    ''' <summary>
    ''' Gets the table's schema from the DAO. The Try only catches and rethrows, so any DAO error
    ''' reaches the caller.
    ''' </summary>
    Public Function GetCompaniaTableSchema() As DataTable
        Try
            Dim mTable As DataTable = Me.mDao.GetCompaniaTableSchema()
            Return mTable
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Chooses insert or update from the entity's Id alone and returns the DAO's integer result for
    ''' whichever call ran.
    ''' </summary>
    Public Function Save(ByVal CompaniaInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_CompaniaInfo) As Integer
        ' An Id of zero marks a record that has never been stored. Any nonzero Id, negative ones
        ' included, goes to Update.
        If CompaniaInfo.Id = 0 Then
            Return Me.mDao.Insert(CompaniaInfo)
        Else
            Return Me.mDao.Update(CompaniaInfo)
        End If
    End Function

    ''' <summary>
    ''' Passes through to the DAO. No numbering logic runs in this layer.
    ''' </summary>
    Public Function GetDocumentNumber() As Integer
        Return Me.mDao.GetDocumentNumber()
    End Function

    ''' <summary>
    ''' Returns the Id of the lookup help for choosing a company, creating that help if it is
    ''' missing. If the book is not found or its Id is not positive, neither assignment to the
    ''' function name runs, so the Integer default 0 is returned.
    ''' </summary>
    Public Function GetHelpCompany() As Integer
        Try
            ' Must match the name the book is registered under in GetCompanyInfoBookStructure, or
            ' GetBook finds nothing and the method returns 0.
            Dim mCompaniaBookName As String = "eFact_CompanyInfo"
            Dim mBookMgr As New CLS_Book
            Dim mBook As CLS_BookInfo

            ' A missing book and an unsaved book, with Id 0 or less, are both treated as "no help
            ' available" rather than as errors.
            mBook = mBookMgr.GetBook(mCompaniaBookName)
            If mBook IsNot Nothing Then
                If mBook.Id > 0 Then
                    Dim mTabEstMgr As New CLS_HELP
                    Dim mTabEstInfoA As New CLS_TabEstInfo
                    Dim mTabEstInfo As List(Of CLS_TabEstInfo)


                    ' Description is the only criterion set before the search, so an existing help
                    ' is found by its description text alone.
                    mTabEstInfoA.Description = "Información de la Compañía"
                    ' Reuses the same criteria object for the save below, so a newly created help
                    ' keeps this description and can match later searches on it.
                    mTabEstInfo = mTabEstMgr.FindBy(mTabEstInfoA)

                    ' When several helps match, only the first one in the list is used.
                    If mTabEstInfo IsNot Nothing AndAlso mTabEstInfo.Count > 0 Then
                        GetHelpCompany = mTabEstInfo(0).Id
                    Else
                        ' Field1/Field2 name the columns the help returns, and Header1/Header2 are
                        ' their captions. Field1 and Field2 must match the column names in the
                        ' query below.
                        mTabEstInfoA.Field1 = "Id"
                        mTabEstInfoA.Field2 = "Empresa"
                        ' The table name is built by appending the book Id to "eFact_Compania",
                        ' for example book Id 7 gives "select Id,Empresa from eFact_Compania7".
                        mTabEstInfoA.Code = "select Id,Empresa from eFact_Compania" & mBook.Id.ToString()
                        mTabEstInfoA.Header1 = "Id"
                        mTabEstInfoA.Header2 = "Razon Social"
                        ' Ties the help to the book's header table, the table that holds the
                        ' company records the query reads.
                        mTabEstInfoA.TableName = mBook.HeaderTableName
                        ' Returns whatever the help manager's Save returns as the help Id.
                        GetHelpCompany = mTabEstMgr.Save(mTabEstInfoA)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Builds the full definition of the company book in memory: the book record, fourteen header
    ''' fields and the template that holds them. Nothing is saved here. The caller decides what to
    ''' do with the returned structure, and _AssemblyName is only passed on to its constructor.
    ''' </summary>
    Public Function GetCompanyInfoBookStructure(ByVal _AssemblyName As String) As CLS_BookStructure
        Try
            Dim mBookName As String = "eFact_CompanyInfo"
            ' Folio counters start at 1, and the book is created as Active under the current
            ' global user's login.
            Dim mBook As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            With mBook
                .ActualFolio = 1
                .InitialFolio = 1
                .LastUser = gUsuario.Login
                .Name = "eFact_CompanyInfo"
                .Description = "Información de la Compañía"
                .Status = CLS_BookInfo.eStatus.Active
            End With

            ' fill the fields
            Dim fields As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' Every field is text in the Encabezado (header) section at X = 0. Each field moves
            ' down 20 in Y and 4 in TabIndex from the one before, from Y 0 and tab 0 for Id to Y
            ' 260 and tab 52 for TipoPrecision. A field inserted in the middle needs the later
            ' values shifted to keep that order.
            Dim field As New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "Id"
                .Documentation = "Identificador de la compañia"
                .FieldName = "Id"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                ' Of the fourteen fields, only Id sets SpecialValidation. The rest leave it at its
                ' default.
                .SpecialValidation = "Valores diferentes de cero"
                .TabIndex = 0
                .Width = 112
            End With
            fields.Add(field)
            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 20
                .Description = "Razon Social"
                .Documentation = "Nombre Legal o Razon Social"
                .FieldName = "Empresa"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 100
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                ' From here on TabIndex rises by 4 per field, leaving gaps so a field can be
                ' slotted between two others without renumbering.
                .TabIndex = 4
                .Width = 400
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 40
                .Description = "Direccion"
                .Documentation = "Direccion"
                .FieldName = "Direccion"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 80
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 8
                .Width = 400
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 60
                .Description = "RFC"
                .Documentation = "Registro Federal de Contribuyentes"
                .FieldName = "RFC"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 30
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 12
                .Width = 112
            End With
            fields.Add(field)


            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 80
                .Description = "Telefono Principal"
                .Documentation = "Número de teléfono, lada y extension <Lada><telefono><extension>"
                .FieldName = "TelefonoPrincipal"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = False
                .Length = 30
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 16
                .Width = 112
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 100
                .Description = "EmailPrincipal"
                .Documentation = "Dirección de correo electrónico"
                .FieldName = "EmailPrincipal"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = False
                .Length = 60
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 20
                .Width = 400
            End With
            fields.Add(field)


            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 120
                .Description = "IDPais"
                .Documentation = "IDPais"
                ' The FieldName values IDPais, IDEstado, IDMunicipio, IDColonia, IDLocalidad and
                ' IDCP are the keys the Verify routines search for when they attach lookup helps,
                ' so renaming one here breaks that link.
                .FieldName = "IDPais"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 80
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 24
                .Width = 200
            End With
            fields.Add(field)


            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 140
                .Description = "IDEstado"
                .Documentation = "Estado"
                .FieldName = "IDEstado"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = False
                .Length = 60
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 28
                .Width = 200
            End With
            fields.Add(field)


            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 160
                .Description = "IDMunicipio"
                .Documentation = "IDMunicipio"
                .FieldName = "IDMunicipio"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 60
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 32
                .Width = 200
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 180
                .Description = "IDColonia"
                .Documentation = "IDColonia"
                .FieldName = "IDColonia"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 60
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 36
                .Width = 200
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 200
                .Description = "IDLocalidad"
                .Documentation = "IDLocalidad"
                .FieldName = "IDLocalidad"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 60
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 40
                .Width = 200
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 220
                .Description = "Codigo Postal"
                .Documentation = "Codigo Postal"
                ' The visible caption is "Codigo Postal", but the stored field name is IDCP, and
                ' that name is the one VerifyCPHelpInField searches for.
                .FieldName = "IDCP"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 10
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 44
                .Width = 112
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 240
                .Description = "Version"
                .Documentation = "Version"
                .FieldName = "Version"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = False
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 48
                .Width = 112
            End With
            fields.Add(field)

            field = New CLS_Template_Fields
            With field
                .Coord_X = 0
                .Coord_Y = 260
                .Description = "tipoPrecision"
                .Documentation = "tipoPrecision"
                .FieldName = "TipoPrecision"
                .FieldType = CLS_Template_Fields.enumFieldType.Text
                .isMandatory = True
                .Length = 5
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = CLS_Template_Fields.eSectionType.Encabezado
                .TabIndex = 52
                .Width = 112
            End With
            fields.Add(field)


            ' create the template
            Dim mTemplate As New CLS_Template
            ' The template description is taken from the book's Name, so the template and the book
            ' carry the same name.
            With mTemplate
                .Description = mBook.Name
                .Fields = fields
                ' Kept equal to the TemplateVersion constant by hand.
                .Version = "3.6.7.0"
            End With

            ' create the bookstructure
            Dim mBookStructure As New CLS_BookStructure(_AssemblyName, mBook, mBookName, mTemplate)

            ' The structure is returned only once every field has been added. Any earlier failure
            ' ends in the Catch instead.
            Return mBookStructure
        Catch ex As Exception
            ' The method name is put in front of the message, the message is written to the
            ' console and a new exception is thrown. Only the message text carries over, so the
            ' original exception type and stack trace are not included in the new one.
            Dim mException As String = "GetCompanyInfoBookStructure: " & ex.Message
            Console.WriteLine(mException)
            Throw New Exception(mException)
        End Try
    End Function

    ''' <summary>
    ''' Runs the six help links in a fixed order: country, state, municipality, neighborhood,
    ''' locality, postal code. Each routine rethrows its errors, so a failure stops the ones after
    ''' it while links already saved stay in place.
    ''' </summary>
    Public Sub VerifyHelpsInFieldsCCE()
        VerifyPaisesHelpInField()
        VerifyEstadoHelpInField()
        VerifyMunicipioHelpInField()
        VerifyColoniaHelpInField()
        VerifyLocalidadHelpInField()
        VerifyCPHelpInField()

    End Sub

    ''' <summary>
    ''' Finds the IDPais header field in the company book's template and sets its HelpId to the
    ''' country help, creating that help if needed. The routine does nothing if the field is not
    ''' found.
    ''' </summary>
    Sub VerifyPaisesHelpInField()
        Dim mBookManager As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        ' Runs before the Try and the book is never checked for Nothing. If the book is missing,
        ' reading TemplateId below raises inside the Try and is rethrown.
        Dim mBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = mBookManager.GetBook("eFact_CompanyInfo")
        Dim mField_criteria As New eBook.BusinessLayer.CLS_Template_Fields
        ' Stays Nothing unless the search returns at least one field, so the check further down
        ' skips the update for both a Nothing result and an empty one.
        Dim mFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Try
            ' The search uses three values: field name, section and the template Id of the book
            ' found above.
            mField_criteria.FieldName = "IDPais"  'de la tabla de compañias
            mField_criteria.SectionType = BusinessLayer.CLS_Template_Fields.eSectionType.Encabezado
            mField_criteria.TemplateId = mBook.TemplateId
            ' FindBy is shared on CLS_Template_Fields and returns a collection, which may hold
            ' several matches.
            Dim mTemp As eBOOK.BusinessLayer.CLS_Template_Field_Collection = eBOOK.BusinessLayer.CLS_Template_Fields.FindBy(mField_criteria)

            If mTemp IsNot Nothing Then
                If mTemp.Count > 0 Then
                    mFields = mTemp
                End If
            End If

            If mFields IsNot Nothing Then
                If mFields.Count > 0 Then
                    ' The criteria variable is replaced by the first stored field, so the HelpId
                    ' is set on the real record and not on the search object.
                    mField_criteria = mFields(0)
                    Dim mHelpMgr As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.Country
                    ' GetorCreateHelp returns the Id of the country help, creating the help first
                    ' if needed, so repeated runs point the field at the same help.
                    mField_criteria.HelpId = mHelpMgr.GetorCreateHelp()
                    ' Writes the field back with its new HelpId. The other field values are saved
                    ' as they were loaded.
                    mField_criteria.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the country routine, for the IDEstado field, with the help Id taken from the
    ''' cceEstado help manager.
    ''' </summary>
    Sub VerifyEstadoHelpInField()
        Dim mBookManager As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        Dim mBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = mBookManager.GetBook("eFact_CompanyInfo")
        Dim mField_criteria As New eBook.BusinessLayer.CLS_Template_Fields
        Dim mFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Try
            mField_criteria.FieldName = "IDEstado"  'de la tabla de compañias
            mField_criteria.SectionType = BusinessLayer.CLS_Template_Fields.eSectionType.Encabezado
            mField_criteria.TemplateId = mBook.TemplateId
            Dim mTemp As eBOOK.BusinessLayer.CLS_Template_Field_Collection = eBOOK.BusinessLayer.CLS_Template_Fields.FindBy(mField_criteria)

            If mTemp IsNot Nothing Then
                If mTemp.Count > 0 Then
                    mFields = mTemp
                End If
            End If

            If mFields IsNot Nothing Then
                If mFields.Count > 0 Then
                    mField_criteria = mFields(0)
                    Dim mHelpMgr As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.BookDeAyudas.cceEstado
                    mField_criteria.HelpId = mHelpMgr.GetorCreateHelp()
                    mField_criteria.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the country routine, for the IDMunicipio header field.
    ''' </summary>
    Sub VerifyMunicipioHelpInField()
        Dim mBookManager As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        Dim mBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = mBookManager.GetBook("eFact_CompanyInfo")
        Dim mField_criteria As New eBook.BusinessLayer.CLS_Template_Fields
        Dim mFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Try
            mField_criteria.FieldName = "IDMunicipio"  'de la tabla de compañias
            mField_criteria.SectionType = BusinessLayer.CLS_Template_Fields.eSectionType.Encabezado
            mField_criteria.TemplateId = mBook.TemplateId
            Dim mTemp As eBOOK.BusinessLayer.CLS_Template_Field_Collection = eBOOK.BusinessLayer.CLS_Template_Fields.FindBy(mField_criteria)

            If mTemp IsNot Nothing Then
                If mTemp.Count > 0 Then
                    mFields = mTemp
                End If
            End If

            If mFields IsNot Nothing Then
                If mFields.Count > 0 Then
                    mField_criteria = mFields(0)
                    Dim mHelpMgr As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.BookDeAyudas.cceEstado
                    mField_criteria.HelpId = mHelpMgr.GetorCreateHelp()
                    mField_criteria.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the country routine, for the IDColonia field, with the help Id taken from the
    ''' cceColonias help manager.
    ''' </summary>
    Sub VerifyColoniaHelpInField()
        Dim mBookManager As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        Dim mBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = mBookManager.GetBook("eFact_CompanyInfo")
        Dim mField_criteria As New eBook.BusinessLayer.CLS_Template_Fields
        Dim mFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Try
            mField_criteria.FieldName = "IDColonia"  'de la tabla de compañias
            mField_criteria.SectionType = BusinessLayer.CLS_Template_Fields.eSectionType.Encabezado
            mField_criteria.TemplateId = mBook.TemplateId
            Dim mTemp As eBOOK.BusinessLayer.CLS_Template_Field_Collection = eBOOK.BusinessLayer.CLS_Template_Fields.FindBy(mField_criteria)

            If mTemp IsNot Nothing Then
                If mTemp.Count > 0 Then
                    mFields = mTemp
                End If
            End If

            If mFields IsNot Nothing Then
                If mFields.Count > 0 Then
                    mField_criteria = mFields(0)
                    Dim mHelpMgr As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.BookDeAyudas.cceColonias
                    mField_criteria.HelpId = mHelpMgr.GetorCreateHelp()
                    mField_criteria.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as the country routine, for the IDLocalidad field, with the help Id taken from
    ''' the cceLocalidades help manager.
    ''' </summary>
    Sub VerifyLocalidadHelpInField()
        Dim mBookManager As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        Dim mBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = mBookManager.GetBook("eFact_CompanyInfo")
        Dim mField_criteria As New eBook.BusinessLayer.CLS_Template_Fields
        Dim mFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Try
            mField_criteria.FieldName = "IDLocalidad"  'de la tabla de compañias
            mField_criteria.SectionType = BusinessLayer.CLS_Template_Fields.eSectionType.Encabezado
            mField_criteria.TemplateId = mBook.TemplateId
            Dim mTemp As eBOOK.BusinessLayer.CLS_Template_Field_Collection = eBOOK.BusinessLayer.CLS_Template_Fields.FindBy(mField_criteria)

            If mTemp IsNot Nothing Then
                If mTemp.Count > 0 Then
                    mFields = mTemp
                End If
            End If

            If mFields IsNot Nothing Then
                If mFields.Count > 0 Then
                    mField_criteria = mFields(0)
                    Dim mHelpMgr As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.BookDeAyudas.cceLocalidades
                    mField_criteria.HelpId = mHelpMgr.GetorCreateHelp()
                    mField_criteria.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the country routine, for the IDCP field, with the help Id taken from the
    ''' cceCodigosPostales help manager. It searches the stored field name IDCP, not the caption
    ''' "Codigo Postal".
    ''' </summary>
    Sub VerifyCPHelpInField()
        Dim mBookManager As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        Dim mBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = mBookManager.GetBook("eFact_CompanyInfo")
        Dim mField_criteria As New eBook.BusinessLayer.CLS_Template_Fields
        Dim mFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection

        Try
            ' Must match the FieldName given to the postal-code field in
            ' GetCompanyInfoBookStructure. The search uses the stored name, so a different caption
            ' has no effect on it.
            mField_criteria.FieldName = "IDCP"  'de la tabla de compañias
            mField_criteria.SectionType = BusinessLayer.CLS_Template_Fields.eSectionType.Encabezado
            mField_criteria.TemplateId = mBook.TemplateId
            Dim mTemp As eBOOK.BusinessLayer.CLS_Template_Field_Collection = eBOOK.BusinessLayer.CLS_Template_Fields.FindBy(mField_criteria)

            If mTemp IsNot Nothing Then
                If mTemp.Count > 0 Then
                    mFields = mTemp
                End If
            End If

            If mFields IsNot Nothing Then
                If mFields.Count > 0 Then
                    mField_criteria = mFields(0)
                    Dim mHelpMgr As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.BookDeAyudas.cceCodigosPostales
                    mField_criteria.HelpId = mHelpMgr.GetorCreateHelp()
                    mField_criteria.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
End Namespace
