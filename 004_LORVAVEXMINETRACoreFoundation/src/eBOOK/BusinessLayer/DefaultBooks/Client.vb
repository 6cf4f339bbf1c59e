' Defines the business-layer class for the client book "eClient", which describes that book's
' template fields, hands client reads and writes to a CLS_ClientDAL instance, and sets up the help
' glossaries, schedule, subset and integrador that go with it. GetClientsBookStructure joins the
' book header data with the field list from ClientsFieldCollection, and VerifyHelpinFields later
' attaches country and state helps to fields of the saved template. Every GetOrCreate method first
' searches by a fixed code or description and inserts a record only when the search comes back
' empty, so repeated calls reuse earlier records. GetOrCreateDefaultIntegrador calls the schedule
' and subset creators, so those records are created in a set order. Record access methods pass
' straight through to the data layer.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks

Namespace eBOOK.BusinessLayer.DefaultBooks

    ''' <summary>
    ''' Specialises CLS_BaseDefaultBook for the client book. Shared members work from the BookName
    ''' constant, and instance members share one data-access object held in _DAL.
    ''' </summary>
    Public Class Client
        Inherits eBook.BusinessLayer.DefaultBooks.CLS_BaseDefaultBook

        ''' <summary>
        ''' Book name used to look up the book id, to derive the header table name, and as the book
        ''' and template name in GetClientsBookStructure.
        ''' </summary>
        Public Const BookName = "eClient"


        ''' <summary>
        ''' Has no body. The _DAL field initializer still runs at construction, so ConnectionString
        ''' and the data methods can be used straight after New.
        ''' </summary>
        Sub New()

        End Sub
        ''' <summary>
        ''' Overrides the Book_Name property in order to provide
        ''' the Name of the Book
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property
        ''' <summary>
        ''' Reads and writes the connection string on the _DAL instance, so a value set here applies
        ''' to every later data call made through this object.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _DAL.ConnectionString
            End Get
            Set(ByVal value As String)
                _DAL.ConnectionString = value
            End Set
        End Property
        ''' <summary>
        ''' Single data-access instance behind all instance data methods. It is created with the
        ''' object, so the ConnectionString property and the data methods can reach it even though
        ''' it is declared after the property.
        ''' </summary>
        Private _DAL As New CLS_ClientDAL
        ''' <summary>
        ''' Lookup key for the integrador. GetOrCreateDefaultIntegrador searches by it first and
        ''' writes it into the Clave of a new record, so later calls find the same record.
        ''' </summary>
        Public Const m_DefaultIntegradorCode As String = "eIntegradorClientes"
        ''' <summary>
        ''' Code used by GetOrCreateDefaultSubset both to find the subset and to store on a new one,
        ''' which keeps the method repeatable.
        ''' </summary>
        Public Const m_DefaultSubsetCode As String = "eSubconjuntoClientes"
        ''' <summary>
        ''' Schedule code used by GetOrCreateDefaultSchedule to find an existing schedule and to tag
        ''' a new one. It also appears in the error message raised when the schedule cannot be
        ''' created.
        ''' </summary>
        Public Const m_DefaultScheduleCode As String = "eAgendaCRM"
        Public Const TemplateVersion As String = "4.7.0.8"

        ''' <summary>
        ''' Attaches the country help to the template's conPais field and the state help to its
        ''' conEstado field. Each field is changed only while its HelpId is 0, so a help already set
        ''' by hand is kept and repeated runs change nothing.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()

            Try
                ' The country help id is fetched or created first because it is written into the
                ' country field below. This call can insert a help record even when the template
                ' has no country field.
                Dim CountryHelpId As Integer = eBOOK.BusinessLayer.DefaultBooks.Country.GetOrCreateHelp
                Dim bl As New BusinessLayer.CLS_Book
                ' Uses the overridable Book_Name to find the book. If no book is returned, reading
                ' TemplateId below raises an exception, which the Catch turns into the glossary
                ' error.
                Dim bookInfo As eBook.EntityObjects.CLS_BookInfo = bl.GetBook(Book_Name)
                Dim TemplateField As CLS_Template_Fields
                Dim FieldsCol As CLS_Template_Field_Collection

                ' A new CLS_Template_Fields instance serves as a search filter: FieldName, section
                ' "E" and the book's TemplateId select the field to patch.
                TemplateField = New CLS_Template_Fields
                TemplateField.FieldName = conPais
                TemplateField.SectionType = "E"
                TemplateField.TemplateId = bookInfo.TemplateId
                ' Only the first match is used. An empty or Nothing result leaves the template
                ' unchanged without raising an error.
                FieldsCol = eBook.BusinessLayer.CLS_Template_Fields.FindBy(TemplateField)
                If Not FieldsCol Is Nothing Then
                    If FieldsCol.Count > 0 Then
                        TemplateField = FieldsCol(0)
                        ' HelpId 0 means no help is attached yet. Skipping fields that already
                        ' have one keeps the method safe to run more than once.
                        If TemplateField.HelpId = 0 Then
                            TemplateField.HelpId = CountryHelpId
                            TemplateField.Save()
                        End If
                    End If
                End If

                ' The state help id is fetched or created before the lookup, the same way as the
                ' country help, so its record exists even if the state field is missing or already
                ' has a help.
                Dim StateHelpId As Integer = eBook.BusinessLayer.DefaultBooks.State.GetOrCreateHelp
                TemplateField = New CLS_Template_Fields
                TemplateField.FieldName = conEstado
                TemplateField.SectionType = "E"
                TemplateField.TemplateId = bookInfo.TemplateId
                FieldsCol = CLS_Template_Fields.FindBy(TemplateField)
                If Not FieldsCol Is Nothing Then
                    If FieldsCol.Count > 0 Then
                        TemplateField = FieldsCol(0)
                        If TemplateField.HelpId = 0 Then
                            ' Makes the state field depend on the country field. ParentField names
                            ' the country field, and FilterField names the state table column that
                            ' holds the country id, so the state help can be narrowed to the
                            ' chosen country.
                            TemplateField.ParentField = conPais
                            TemplateField.FilterField = eBOOK.DataLayer.DefaultBooks.State.CountryIdField
                            TemplateField.HelpId = StateHelpId
                            TemplateField.Save()
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any failure in either lookup or save ends here. The caller gets a new exception
                ' whose message holds the original message, and the same text is written to the
                ' console.
                Dim sMessage As String = String.Format("Error al crear el Glosario del Libro {0}.", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

        End Sub
        ''' <summary>
        ''' Returns the id of the client help glossary identified by the description conClientes,
        ''' and creates it when absent. Because the method is Shared, it reads the BookName constant
        ''' rather than the overridable Book_Name.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Dim BookBL As New BusinessLayer.CLS_Book
            ' A BookId of 0 or less means the client book is not registered. No Return runs on
            ' that path, so the caller receives 0, the Integer default.
            Dim BookId As Integer = BookBL.GetId(BookName)
            ' Header table name worked out from the book name. It is stored on a new help as the
            ' table the glossary reads from.
            Dim sHeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If BookId > 0 Then
                Dim HelpDL As New eBook.DataLayer.CLS_HELP
                Dim searchHelp As New eBook.EntityObjects.CLS_TabEstInfo
                ' The search matches on Description only. The same object is later filled in and
                ' inserted, so the new record keeps this description and the next search finds it.
                searchHelp.Description = conClientes
                Dim lst As List(Of eBook.EntityObjects.CLS_TabEstInfo) = HelpDL.FindBy(searchHelp)

                ' Returns the first match. With several helps sharing the description, the one the
                ' data layer lists first wins.
                If Not lst Is Nothing Then
                    If lst.Count > 0 Then
                        Return lst(0).Id
                    End If
                End If

                ' Builds a one-column glossary: Field1 is the commercial-name column, shown under
                ' the header conNombre.
                searchHelp.Field1 = conNombreComercial
                ' The book id is formatted into the conAgregarCondicionIN template. With BookId 7,
                ' the text "7" goes into the template's {0} slot, which ties the help to this
                ' book's records.
                searchHelp.Code = String.Format(conAgregarCondicionIN, BookId.ToString)
                searchHelp.Header1 = conNombre
                searchHelp.TableName = sHeaderTableName
                ' Insert returns the id of the new help, and the method returns that id, so
                ' callers get a usable id on the first call as well.
                Return HelpDL.Insert(searchHelp)
            End If
        End Function
        ''' <summary>
        ''' Works the same way as GetOrCreateHelp but for the RFC glossary found by conClientesRFC.
        ''' This glossary has two columns, RFC and commercial name, and all errors are wrapped in a
        ''' glossary-specific message.
        ''' </summary>
        Public Shared Function GetOrCreateRFCHelp() As Integer

            Try
                Dim BookBL As New BusinessLayer.CLS_Book
                Dim BookId As Integer = BookBL.GetId(BookName)
                Dim sHeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                ' As in GetOrCreateHelp, an unregistered book leaves the function with no Return,
                ' so it gives 0.
                If BookId > 0 Then
                    Dim HelpDL As New eBook.DataLayer.CLS_HELP
                    Dim searchHelp As New eBook.EntityObjects.CLS_TabEstInfo
                    searchHelp.Description = conClientesRFC
                    Dim lst As List(Of eBook.EntityObjects.CLS_TabEstInfo) = HelpDL.FindBy(searchHelp)

                    If Not lst Is Nothing Then
                        If lst.Count > 0 Then
                            Return lst(0).Id
                        End If
                    End If

                    ' Field1/Header1 show the RFC and Field2/Header2 show the commercial name
                    ' under the business-name heading, so a user can pick a client by tax id and
                    ' see the name beside it.
                    searchHelp.Field1 = conRFC
                    searchHelp.Field2 = conNombreComercial
                    searchHelp.Code = String.Format(conAgregarCondicionIN, BookId.ToString)
                    searchHelp.Header1 = conRFC
                    searchHelp.Header2 = conCampo_RazonSocial
                    searchHelp.TableName = sHeaderTableName
                    Return HelpDL.Insert(searchHelp)
                End If
            Catch ex As Exception
                ' The wrapped message joins the original error text straight after the fixed
                ' prefix and adds no separator.
                Dim sMessage As String = String.Format("Error al crear el Glosario del RFC del Cliente{0}.", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

        End Function

        ''' <summary>
        ''' Obtiene un registro del Libro de Clientes
        ''' </summary>
        ''' <param name="Id">Identificador Unico del Cliente</param>
        Public Function GetClient(ByVal Id As Long) As CLS_ClientInfo
            ' Lookup by numeric id. GetClient also has overloads that take the RFC and both RFC
            ' and id, each sent to the matching DAL method.
            Return _DAL.GetClient(Id)
        End Function

        ''' <summary>
        ''' Returns every client row as entity objects, loaded by the DAL with no filter.
        ''' </summary>
        Public Function GetClients() As List(Of eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo)
            Return _DAL.GetClients
        End Function
        ''' <summary>
        ''' Passes the id and observation text to the DAL and returns the DAL's integer result
        ''' unchanged.
        ''' </summary>
        Public Function UpdateObservacion(id As Integer, observ As String) As Integer
            Return _DAL.UpdateObservacion(id, observ)
        End Function
        Public Function GetClient(ByVal RFC As String) As CLS_ClientInfo
            Return _DAL.GetClient(RFC)
        End Function

        ''' <summary>
        ''' Tells whether a client with the given RFC exists. The matching rules belong to the DAL.
        ''' </summary>
        Public Function ClientExists(ByVal RFC As String) As Boolean
            Return _DAL.ClientExists(RFC)
        End Function

        ''' <summary>
        ''' Stores a client. The Id picks insert or update: Id 0 inserts, and any other Id, for
        ''' example 15, updates that row. The DAL's integer result is returned.
        ''' </summary>
        Public Function Save(ByVal Client As CLS_ClientInfo) As Integer
            Try
                If Not Client Is Nothing Then
                    ' A new client must come with Id 0. A stale non-zero Id would turn the insert
                    ' into an update of another row.
                    If Client.Id = 0 Then
                        Return _DAL.Insert(Client)
                    Else
                        Return _DAL.Update(Client)
                    End If
                Else
                    ' A Nothing argument raises the missing-parameters error here. The Catch below
                    ' catches it too, so the caller sees it inside the general information-error
                    ' message.
                    Throw New Exception(conErrFaltanParametrosCliente)
                End If
            Catch ex As Exception
                ' Every failure, including the missing-client case, leaves as a new exception
                ' built from Con_ErrorObtenerInformacion__ and the original message.
                Dim sMessage As String = String.Format(Con_ErrorObtenerInformacion__, ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Asks the table-structure layer for the binding id of a field in this book. The field
        ''' name is passed as both the field and the binding argument.
        ''' </summary>
        Public Function GetBindingTable(ByVal FieldName As String) As Integer
            Dim _TAB_EST As New eBook.DataLayer.CLS_TAB_EST
            Return _TAB_EST.GetBindingId(BookName, FieldName, FieldName)
        End Function

        ''' <summary>
        ''' Builds the full in-memory list of template fields for the client book, with no database
        ''' writes apart from the help lookups at the conAnioPremio field and the sales-executive
        ''' field, which can create help records. Each field's Coord_X/Coord_Y places it on the
        ''' form, and the fields fall into visible columns at X 0 and 325, a mostly hidden column at
        ''' X 538, an extra column at X 600/601, and one field at X 955. The list order is the order
        ''' in which fields are added.
        ''' </summary>
        Public Shared Function ClientsFieldCollection() As CLS_Template_Field_Collection
            Try

                Dim FieldCollection As New eBook.BusinessLayer.CLS_Template_Field_Collection
                Dim Field As New eBook.BusinessLayer.CLS_Template_Fields
                ' Each field starts from a fresh instance, so no setting carries over from the
                ' previous field. Fields that leave a property unset keep the class default for
                ' it.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                ' The three hidden fields at the top (client id, client, previous key) all sit at
                ' 0,0 with Hide True, so they hold values without taking space on the form.
                Field.BaseField = 0
                Field.Coord_X = 0
                Field.Coord_Y = 0
                Field.Description = conCampo_ID_CLIENTE
                Field.FieldName = conClave
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 255
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 0
                Field.Width = 112
                Field.Hide = True
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.BaseField = 0
                Field.Coord_X = 0
                Field.Coord_Y = 0
                Field.Description = conClientes
                Field.FieldName = conClientes
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 255
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 0
                Field.Width = 112
                Field.Hide = True
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.BaseField = 0
                Field.Coord_X = 0
                Field.Coord_Y = 0
                Field.Description = conCampo_ClaveANTERIOR
                Field.FieldName = conClaveAnterior
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 255
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 0
                Field.Width = 112
                Field.Hide = True
                FieldCollection.Add(Field)


                ' RFC is the first visible field and the only one with BaseField 1. It is
                ' mandatory, limited to 20 characters, and SpecialValidation conBuscarEnHelp ties
                ' its entry to a help lookup.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.BaseField = 1
                Field.Coord_X = 0
                Field.Coord_Y = 0
                Field.Description = conRFC
                Field.Documentation = conNombreComercialDelCliente
                Field.FieldName = conRFC
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 20
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                ' Applies the special validation to the RFC value only. No other field in this
                ' list sets SpecialValidation to a non-empty value.
                Field.SpecialValidation = conBuscarEnHelp
                Field.TabIndex = 0
                Field.Width = 112
                FieldCollection.Add(Field)

                ' Business name and legal representative go below RFC in the left column at Y 20
                ' and 40, are mandatory and 300 long, and carry BaseField 0 and 2.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.BaseField = 0
                Field.Coord_X = 0
                Field.Coord_Y = 20
                Field.Description = conCampo_RazonSocial
                Field.Documentation = conRazonSocialCliente
                Field.FieldName = conNombreComercial
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 4
                Field.Width = 437
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.BaseField = 2
                Field.Coord_X = 0
                Field.Coord_Y = 40
                Field.Description = conCampo_REPRESENTANTE_LEGAL
                Field.Documentation = conRepresentanteLegalCliente
                Field.FieldName = conCampo_REPRESENTANTE_LEGAL
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 8
                Field.Width = 437
                FieldCollection.Add(Field)

                ' The address block fills the left column from Y 60: street, exterior number,
                ' colonia, interior number, municipality, state and country, each 20 units lower
                ' than the one before.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 60
                Field.Description = conCalle
                Field.Documentation = conCalle
                Field.FieldName = conCalle
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 500
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 12
                Field.Width = 437
                FieldCollection.Add(Field)

                ' The field stored under conCodigoPostal is shown with the description
                ' conHACAtencion and the documentation conPersonaControl. Renaming either constant
                ' changes only the label, not the stored column.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 325
                Field.Coord_Y = 120
                Field.Description = conHACAtencion
                Field.Documentation = conPersonaControl
                Field.FieldName = conCodigoPostal
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 32
                Field.Width = 112
                FieldCollection.Add(Field)

                ' Right column at X 325 begins here at Y 100. The field is named conCodisN,
                ' labelled with conEjecutivoCap, and is optional.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 325
                Field.Coord_Y = 100
                Field.Description = conEjecutivoCap
                Field.Documentation = conEjecutivoCap
                Field.FieldName = conCodisN
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 24
                Field.Width = 112
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 80
                Field.Description = conNumeroExterior
                Field.Documentation = conNumeroExterior
                Field.FieldName = conNumeroExterior
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 16
                Field.Width = 437
                FieldCollection.Add(Field)


                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 100
                Field.Description = conColonia
                Field.Documentation = conColonia
                Field.FieldName = conColonia
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 20
                Field.Width = 200
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 120
                Field.Description = conNumeroInterior
                Field.Documentation = conNumeroInterior
                Field.FieldName = conNumeroInterior
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 28
                Field.Width = 200
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 140
                Field.Description = conMunicipio
                Field.Documentation = conMunicipio
                Field.FieldName = conMunicipio
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 36
                Field.Width = 200
                FieldCollection.Add(Field)

                ' The state field has no help here. VerifyHelpinFields attaches the state help and
                ' makes conPais its parent once the template is saved, and that method matches on
                ' this FieldName.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 160
                Field.Description = conEstado
                Field.Documentation = conEstado
                Field.FieldName = conEstado
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 44
                Field.Width = 200
                FieldCollection.Add(Field)

                ' The country field's FieldName must stay conPais, because VerifyHelpinFields
                ' finds it by that name and also uses it as the state field's parent.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 180
                Field.Description = conPais
                Field.Documentation = conPais
                Field.FieldName = conPais
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 52
                Field.Width = 200
                FieldCollection.Add(Field)

                ' Starts-with and ends-with values are put at X 325, Y 140 and 160. Only the
                ' starts-with value is mandatory.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 325
                Field.Coord_Y = 140
                Field.Description = conEmpiezaCon
                Field.Documentation = conEmpiezaCon
                Field.FieldName = conEmpiezaCon
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 40
                Field.Width = 112
                FieldCollection.Add(Field)

                ' The conPlazo field, labelled with conMonedaCredito, is one of the first fields
                ' in the X 600 column and uses the conCTABLA type instead of conCTREDITO.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 20
                Field.Description = conMonedaCredito
                Field.Documentation = conPlazo
                Field.FieldName = conPlazo
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 42
                Field.Width = 112
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 40
                Field.Description = conCampos_Descuento
                Field.Documentation = conClienteconEspecialidad
                Field.FieldName = conClienteconEspecialidad
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                ' ActualizaChecka is set True here and on the sales-executive field. No other
                ' field in the list sets it.
                Field.ActualizaChecka = True
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 44
                Field.Width = 112
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 60
                Field.Description = conCampo_BajoConsignacion
                Field.Documentation = conCampo_BajoConsignacion
                Field.FieldName = conCampo_BajoConsignacion
                Field.FieldType = conCTABLA
                Field.isMandatory = True
                Field.Hide = False
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 46
                Field.Width = 112
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 325
                Field.Coord_Y = 160
                Field.Description = conFinalizaCon
                Field.Documentation = conFinalizaCon
                Field.FieldName = conFinalizaCon
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 48
                Field.Width = 112
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 325
                Field.Coord_Y = 180
                Field.Description = conCodigoEmpresa
                Field.Documentation = conCodigoEmpresa
                Field.FieldName = conCodigoEmpresa
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 56
                Field.Width = 112
                FieldCollection.Add(Field)


                ' Email is mandatory, 500 long and flagged IsEmail, which switches on email-format
                ' handling for this field.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 201
                Field.Description = conEmail
                Field.Documentation = conEmail
                Field.FieldName = conEmail
                Field.FieldType = conCTREDITO
                Field.isMandatory = True
                Field.IsEmail = True
                Field.Length = 500
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 60
                Field.Width = 437
                FieldCollection.Add(Field)

                ' The print name and letterhead fields share position 0,320 and are both hidden,
                ' so the shared coordinates never overlap on screen.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 320
                Field.Description = conClienteNombreImpresion
                Field.Documentation = conClienteNombreImpresion
                Field.FieldName = conClienteNombreImpresion
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 255
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 255
                Field.Width = 500
                Field.Hide = True
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 0
                Field.Coord_Y = 320
                Field.Description = conClienteHOJAMEMBRETE
                Field.Documentation = conClienteHOJAMEMBRETE
                Field.FieldName = conClienteHOJAMEMBRETE
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 250
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 62
                Field.Width = 500
                FieldCollection.Add(Field)


                ' The hidden X 538 column starts here. Most of its entries take a
                ' cgLocalParam_CRM_* constant in Letter, and their Y values step by 20.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 0
                Field.Description = conCalendarioClientes
                Field.Documentation = conPersonaControl
                Field.FieldName = conCalendarioClientes
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 50
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 65
                Field.Width = 112
                Field.Hide = True
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 20
                Field.Description = conInviteFCRM
                Field.Documentation = conPersonaControl
                Field.FieldName = conTemplateFCRM
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Length = 50
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 70
                Field.Width = 112
                Field.Hide = True
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 40
                Field.Description = "RepresentanteLegal"
                Field.Documentation = conRegistroIFE
                Field.FieldName = "RepresentanteLegal"
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 4
                Field.Letter = ""
                Field.Read_Only = True
                Field.SectionType = "E"
                Field.TabIndex = 75
                FieldCollection.Add(Field)

                ' DefaultValue is set to 0 twice for this boolean, and both times to the same
                ' value. Letter links it to cgLocalParam_CRM_TelefonoAgenda.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 60
                Field.DefaultValue = 0
                Field.Description = conGeneraFacturas
                Field.Documentation = conGeneraFacturasSiONo
                Field.DefaultValue = 0
                Field.FieldName = conGeneraFacturaSiONo
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_TelefonoAgenda
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 80
                FieldCollection.Add(Field)

                ' Unlike the boolean flags around it, the purchase-order flag defaults to 1.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 80
                Field.DefaultValue = 1
                Field.Description = conOrdenCompra
                Field.Documentation = conOrdenDeCompraSiONo
                Field.FieldName = conRequiereOrdenCompra
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_TelefonoCliente
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 85
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 100
                Field.DefaultValue = 0
                Field.Description = conGeneraCartaPortEnrutados
                Field.Documentation = conGeneraCartaPortaEnrutados
                Field.FieldName = conRequiereCartaPortaEnrutados
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_EMailPrincipal
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 90
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 120
                Field.DefaultValue = 0
                Field.Description = conTieneEjecutivoCuenta
                Field.Documentation = conTieneEjecutivoCXCSiONo
                Field.FieldName = conTieneEjecutivoCXC
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Calle
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 95
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 140
                Field.DefaultValue = 0
                Field.Description = conGeneraAccesoWebCCC
                Field.Documentation = conGeneraAccesoWebCCC
                Field.FieldName = conGeneraAccesoWeb
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_MunicipioCliente
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 100
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 160
                Field.DefaultValue = 0
                Field.Description = conRequiereGuia
                Field.Documentation = conRequiereGuiaSiNo
                Field.FieldName = conRequiereGuiaSiNo
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_EstadoCliente
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 105
                FieldCollection.Add(Field)

                ' The conCvePais and conCvePaisXML fields reuse the descriptions conPais and
                ' conEstado from the address block but are hidden booleans with other stored
                ' names, so the labels match and the stored columns do not.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 180
                Field.Description = conPais
                Field.Documentation = conCampo_CVEPAIS
                Field.FieldName = conCvePais
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 100
                Field.Letter = cgLocalParam_CRM_PaisCliente
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 110
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 200
                Field.Description = conEstado
                Field.Documentation = conContienePaisParaExportar
                Field.FieldName = conCvePaisXML
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 100
                Field.Letter = cgLocalParam_CRM_TelefonoAgenda
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 115
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 220
                Field.Description = conExportarA
                Field.Documentation = conContienePaisParaExportarIdxml
                Field.FieldName = conCvePaisXMLId
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 120
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 240
                Field.Description = conCveEstado
                Field.Documentation = conCveEstado
                Field.FieldName = conCveEstado
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Estado
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 125
                FieldCollection.Add(Field)

                ' Contact person 1, the client EmbV field and the ProyectoNoTach field all sit at
                ' 538,400. They are hidden, so the shared position does not show.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 400
                Field.Description = conCampo_CONTACT_PERSON1
                Field.Documentation = conCampo_CONTACT_PERSON1
                Field.FieldName = conCampo_CONTACT_PERSON1
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Estado
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 130
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 280
                Field.Description = conCampo_CONTACT_PERSON2
                Field.Documentation = conCampo_CONTACT_PERSON2
                Field.FieldName = conCampo_CONTACT_PERSON2
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Estado
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 125
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 300
                Field.Description = conCampo_CONTACT_PERSON3
                Field.Documentation = conCampo_CONTACT_PERSON3
                Field.FieldName = conCampo_CONTACT_PERSON3
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 100
                Field.Letter = cgLocalParam_CRM_Estado
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 125
                FieldCollection.Add(Field)

                ' The accounting-account field is visible from the start with Letter "H".
                ' cxcCampo_CveCtaContable later finds it by conCuentaContable to attach the
                ' account glossary, so the FieldName must stay as it is.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 0
                Field.Description = conCuentaContable
                Field.Documentation = conCuentaContable
                Field.FieldName = conCuentaContable
                Field.FieldType = conCBOOLEANO
                Field.isMandatory = False
                Field.Hide = False
                Field.Length = 50
                Field.Letter = "H"
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 125
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 155
                Field.Description = conDia_Premio
                Field.Documentation = conDiasPremio
                Field.FieldName = conDiaPremio
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Width = 200
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 120
                FieldCollection.Add(Field)

                ' This field's help comes from GetHelpCatalogoBancosSAT. Building the collection
                ' may therefore insert that help, and when the catalog book is missing the HelpId
                ' is 0.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 175
                Field.Description = conAnio_Premio
                Field.Documentation = conAnio_Premio
                Field.FieldName = conAnioPremio
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Estado
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 125
                Field.HelpId = GetHelpCatalogoBancosSAT()
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 195
                Field.Description = conMesPremio
                Field.Documentation = conMesPremio
                Field.FieldName = cgcmesPremio
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 150
                Field.Width = 300
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 120
                FieldCollection.Add(Field)

                ' Checklist, commission and financial-cost fields sit at X 601 instead of 600 and
                ' use the table type conCTABLA.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 601
                Field.Coord_Y = 93
                Field.Description = conCampo_Comisionable
                Field.Documentation = conCampo_Comisionable
                Field.FieldName = cgcComisionable
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 145
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 601
                Field.Coord_Y = 114
                Field.Description = conCampo_GastosFinancieros
                Field.Documentation = conCampo_GastosFinancieros
                Field.FieldName = cgcGastosFinancieros
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 150
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 601
                Field.Coord_Y = 134
                Field.Description = cgCampo_url_checklist_Main
                Field.Documentation = cgCampo_url_checklist_Main
                Field.FieldName = cgCampo_url_checklist_Main_campo
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 155
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 80
                Field.Description = cgSegOficinaExt
                Field.Documentation = conCampo_NumeroSustitucion4
                Field.FieldName = cgSegOficinaExt
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = False
                Field.Length = 10
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 160
                FieldCollection.Add(Field)


                ' The master-savings flag takes its default from the constant
                ' cgCanjeoDeMasterAhorroDefualt, while the other boolean defaults in this list are
                ' literal numbers.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 123
                Field.Description = conTieneMasterAhorro
                Field.Documentation = conTieneMasterAhorroCXC
                Field.FieldName = cgCanjeoDeMasterAhorro
                Field.FieldType = conCBOOLEANO
                Field.DefaultValue = cgCanjeoDeMasterAhorroDefualt
                Field.isMandatory = False
                Field.Hide = False
                Field.Length = 10
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 165
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 600
                Field.Coord_Y = 101
                Field.Description = conCampo_MSegOficinaExt
                Field.Documentation = conCampo_MSegOficinaExt
                Field.FieldName = cgmSegOficinaExt
                Field.FieldType = conCTABLA
                Field.DefaultValue = String.Empty
                Field.isMandatory = False
                Field.Hide = False
                Field.Length = 10
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 165
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 601
                Field.Coord_Y = 214
                Field.Description = cgCampo_document_path_checklist_Main
                Field.Documentation = cgCampo_document_path_checklist_Main
                Field.FieldName = cgCampo_document_path_checklist_Main_campo
                Field.FieldType = conCTABLA
                Field.DefaultValue = String.Empty
                Field.isMandatory = False
                Field.Hide = False
                Field.Length = 10
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 165
                FieldCollection.Add(Field)


                ' The empty-group field sets only a few properties. Everything else, including
                ' Hide, mandatory and Letter, keeps the class default.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Description = conGrupoVacio
                Field.SectionType = "E"
                Field.FieldType = conCTREDITO
                Field.Length = 50
                Field.TabIndex = 304
                Field.FieldName = conGrupoVacio
                Field.Coord_X = 597
                Field.Coord_Y = 334
                Field.Width = 112
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 400
                Field.Description = conClienteEmbV
                Field.Documentation = conClienteEmbV
                Field.FieldName = conClienteEmbV
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Latitud
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 130
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 400
                Field.Description = conProyectoNoTach
                Field.Documentation = conProyectoNoTach
                Field.FieldName = conProyectoNoTach
                Field.FieldType = conCTABLA
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 50
                Field.Letter = cgLocalParam_CRM_Longitud
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 130
                FieldCollection.Add(Field)

                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Description = conTomadoDeClienteNO
                Field.SectionType = "E"
                Field.FieldType = conCTREDITO
                Field.Length = 100
                Field.TabIndex = 134
                Field.FieldName = conTomadoDeClienteNO
                Field.Coord_X = 538
                Field.Coord_Y = 421
                Field.Width = 112
                FieldCollection.Add(Field)

                ' The sales-executive field sets every property through an initializer. It is the
                ' only key field (isKeyField True) in the list, it binds to its own name, and it
                ' gets its help from CLS_EjecutivoVentasBAL, which may create that help as a side
                ' effect.
                Field = New eBook.BusinessLayer.CLS_Template_Fields With {
                    .FieldName = cgc_EjecutivoVtasCliente,
                    .Description = conEjecutivoVentas,
                    .isMandatory = False,
                    .SectionType = "E",
                    .ParentField = String.Empty,
                    .FilterField = String.Empty,
                    .BindingField = cgc_EjecutivoVtasCliente,
                    .isKeyField = True,
                    .FieldType = conCTABLA,
                    .Hide = False,
                    .ActualizaChecka = True,
                    .isPassword = False,
                    .PasswordTable = 0,
                    .Length = 50,
                    .Validation = String.Empty,
                    .TabIndex = 152,
                    .BaseField = 0,
                    .WebService = String.Empty,
                    .Unique = False,
                    .Multiple = False,
                    .Formula = String.Empty,
                    .Letter = String.Empty,
                    .CalculationOrder = 0,
                    .Read_Only = False,
                    .Definitive = False,
                    .Documentation = String.Empty,
                    .SpecialValidation = String.Empty,
                    .SpecialFunction = String.Empty,
                    .AutomaticSpecialFunction = False,
                    .View = 0,
                    .DefaultValue = String.Empty,
                    .HourType = False,
                    .PageIndex = 0,
                    .Coord_X = 955,
                    .Coord_Y = 2,
                    .Width = 112,
                    .isTotalizable = False,
                    .MultiLine = False,
                    .HelpId = CLS_EjecutivoVentasBAL.GetOrCreateHelpCveEjecutivo()
                    }
                FieldCollection.Add(Field)

                ' Client type is the last field added, so it comes last in the returned
                ' collection.
                Field = New eBook.BusinessLayer.CLS_Template_Fields
                Field.Coord_X = 538
                Field.Coord_Y = 442
                Field.Description = conTipoCliente
                Field.Documentation = conTipoCliente
                Field.FieldName = cgcTipoCliente
                Field.FieldType = conCTREDITO
                Field.isMandatory = False
                Field.Hide = True
                Field.Length = 100
                Field.Letter = ""
                Field.Read_Only = False
                Field.SectionType = "E"
                Field.TabIndex = 156
                Field.Width = 112
                FieldCollection.Add(Field)

                Return FieldCollection

            Catch ex As Exception
                ' Any failure while building the fields, including a failing help lookup, is
                ' reported with Con_FailedToGetBookFields.
                Dim sMessage As String = String.Format(Con_FailedToGetBookFields, ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

        End Function
        ''' <summary>
        ''' Returns the id of the help built on the conCatalogoComercioSAT book and described by
        ''' conCatalogoBancosSAT, and creates that help when it is not found. A missing catalog book
        ''' gives 0.
        ''' </summary>
        Public Shared Function GetHelpCatalogoBancosSAT() As Integer

            Try
                Dim HelpId As Integer

                Dim BookBL As New CLS_Book
                Dim BookInfo As eBook.EntityObjects.CLS_BookInfo = BookBL.GetBook(conCatalogoComercioSAT)

                ' Return Nothing in an Integer function gives 0, so a missing catalog book gives
                ' HelpId 0, the same as "no help".
                If BookInfo Is Nothing Then Return Nothing

                ' A book found with Id 0 or less skips the block, and the unassigned HelpId, 0, is
                ' returned.
                If BookInfo.Id > 0 Then


                    ' Uses the business-layer CLS_HELP and its Save, whereas the other help
                    ' creators in this class call Insert on the data-layer CLS_HELP.
                    Dim HelpDL As New eBook.BusinessLayer.CLS_HELP
                    Dim searchHelp As New eBook.EntityObjects.CLS_TabEstInfo
                    searchHelp.Description = conCatalogoBancosSAT
                    Dim lst As List(Of eBook.EntityObjects.CLS_TabEstInfo) = HelpDL.FindBy(searchHelp)


                    If lst IsNot Nothing AndAlso lst.Count > 0 Then
                        Return lst(0).Id
                    End If

                    ' The new help reads from the catalog book's own header table and shows two
                    ' columns. Its Code is conFrom followed by the book id, so for book 12 the
                    ' Code is conFrom then "12".
                    searchHelp.Field1 = conCatalogoComercioSAT
                    searchHelp.Field2 = conCatalogoBancosSAT
                    searchHelp.Header1 = conCatalogoComercioSAT
                    searchHelp.Header2 = conCatalogoBancosSAT
                    searchHelp.TableName = BookInfo.HeaderTableName
                    searchHelp.Code = conFrom + BookInfo.Id.ToString
                    ' The status is set to Active outright. The other help creators here leave
                    ' Status at its default.
                    searchHelp.Status = eBook.EntityObjects.CLS_TabEstInfo.eStatus.Active
                    HelpId = HelpDL.Save(searchHelp)
                End If

                Return HelpId

            Catch ex As Exception
                ' Errors are passed on unchanged. The glossary helpers above wrap theirs in a new
                ' message.
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' construye la estructura del libro estándar de CLIENTE
        ''' </summary>
        ''' <returns>
        ''' Retorna un objeto CLS_BookStructure para un libro estándar de CLIENTE
        ''' </returns>
        Public Function GetClientsBookStructure(ByVal AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            ' Builds the structure only and saves nothing itself. ClientsFieldCollection, called
            ' below, may create help records while it runs.
            Try
                ' The same version constant is given to both the structure and the template, so
                ' they always carry matching versions.
                Dim FieldsVersion As String = conVersion_478
                Dim BookInfo As New eBook.EntityObjects.CLS_BookInfo
                With BookInfo
                    ' A new book starts its folio counter at 1 for both the initial and the
                    ' current folio.
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' The last-user field takes the login of the session user held in a global, so
                    ' that user must be set before this method is called.
                    .LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
                    .Name = BookName
                    .Description = conLibroClientes
                    .HeaderTableName = BookName 'Esto hará que las tablas tengan un nombre
                    '                            de la forma eBook_Book_X_x donde "eBook_" es el
                    '                            prefijo constante que se le antepone al nombre del
                    '                            libro para formar el nombre de la tabla. 
                    .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active

                    ' The mandatory process and its parameters are stored on the book as given.
                    ' What runs them is outside this class.
                    .MandatoryProcess = conClientesInf
                    .MandatoryParameters = conAlAlmacenarElClienteSeConfigura
                End With

                Dim TemplateInfo As New eBook.BusinessLayer.CLS_Template
                With TemplateInfo
                    .Description = BookName
                    ' The field list comes from ClientsFieldCollection. To change the book's
                    ' fields, change that method.
                    .Fields = ClientsFieldCollection()
                    .Version = conVersion_478
                End With

                ' The assembly name is passed through as given, together with the book info, the
                ' fields version and the template.
                Dim BookStructure As New eBook.BusinessLayer.CLS_BookStructure(AssemblyName, BookInfo, FieldsVersion, TemplateInfo)
                Return BookStructure

            Catch ex As Exception
                ' Failures in building the book info or the field list are wrapped with
                ' con_ErrorGetOrCreateBookStructure.
                Dim sMessage As String = String.Format(con_ErrorGetOrCreateBookStructure, ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Returns a DataTable from the DAL to fill a simple help list.
        ''' </summary>
        Public Function GetSimpleHelpTable() As System.Data.DataTable
            Return _DAL.GetSimpleHelpTable
        End Function

        Public Function GetClientsByClave(ByVal Clave As String) As System.Data.DataTable
            Return _DAL.GetClientsByClave(Clave)
        End Function

        ''' <summary>
        ''' Finds clients that match the filled-in properties of the example object. Errors are
        ''' logged with conErrorBookMsg and rethrown, so an exception never leaves the method
        ''' returning the initial Nothing.
        ''' </summary>
        Public Function FindBy(ByVal Client As eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo) As List(Of eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo)
            Dim objCte As List(Of eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo) = Nothing
            Try
                objCte = _DAL.FindBy(Client)
            Catch ex As Exception
                Console.WriteLine(String.Format(conErrorBookMsg, ex.Message))
                Throw ex
            End Try
            Return objCte
        End Function

        ''' <summary>
        ''' Same search, but the DAL runs it in the caller's transaction, so uncommitted changes
        ''' made in that transaction can be part of the result.
        ''' </summary>
        Public Function FindBy(ByVal Client As eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo, ByVal Transaction As LORVAVEX.EVRERA.DataAccess.CLS_SqlCommandWithTransaction) As List(Of eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo)
            Dim objCte As List(Of eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo) = Nothing
            Try
                objCte = _DAL.FindBy(Client, Transaction)
            Catch ex As Exception
                Console.WriteLine(String.Format(conErrorBookMsg, ex.Message))
                Throw ex
            End Try
            Return objCte
        End Function

        ''' <summary>
        ''' Sends the tree rows to the DAL in one call. The DAL's Boolean result tells the caller
        ''' whether the update worked.
        ''' </summary>
        Public Function UpdateClientTree(ByVal Rows() As System.Data.DataRow) As Boolean
            Return _DAL.UpdateClientTree(Rows)

        End Function

        ''' <summary>
        ''' Works out the next client code from the last key assigned in the SAT client table. A
        ''' table with no key yet gives the constant starting code, and a numeric key gives that key
        ''' plus one.
        ''' </summary>
        Public Shared Function GetNextClientCode() As String
            Dim sReturn As String = Nothing
            Try
                ' Reads the highest assigned value of conCVEINT through the system connection
                ' string, not this object's ConnectionString.
                Dim cNextKey = Common.DataLayer.DataAccess.SQL.SQLFunctions.GetLastAssignedKey(conSAT_CLIENTE, conCVEINT, conCVEINT_TXT, LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)

                If cNextKey IsNot Nothing Then
                    ' DBNull means no key has been assigned yet, so the constant
                    ' conCatalogoComercioSATDatos is used as the first code.
                    If IsDBNull(cNextKey) Then
                        sReturn = conCatalogoComercioSATDatos
                    ElseIf IsNumeric(cNextKey) AndAlso CInt(cNextKey) + 1 < 10000 Then
                        sReturn = (CInt(cNextKey) + 1).ToString(con0000)
                    End If
                Else
                    ' A Nothing key, as opposed to DBNull, raises conNoSeEncontroCampoFK. The
                    ' Catch below wraps it in conErrXGCK.
                    Throw New Exception(conNoSeEncontroCampoFK)
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format(conErrXGCK, ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
            Return sReturn
        End Function

        ''' <summary>
        ''' Passes every search criterion to the DAL unchanged and in the same order. How empty
        ''' strings or zero ids are treated is up to the DAL.
        ''' </summary>
        Public Function GetSimpleSearchTable(ByVal ComercialName As String, ByVal RFC As String, Code As String, CoreBusinessId As Integer, ExecutiveId As Integer,
                                             MarketSegmentId As Integer, StatusId As Integer, ContactName As String, CountryId As Integer, StateId As Integer, Phone As String, CampainId As Integer) As System.Data.DataTable
            Return _DAL.GetSimpleSearchTable(ComercialName, RFC, Code, CoreBusinessId, ExecutiveId, MarketSegmentId, StatusId, ContactName, CountryId, StateId, Phone, CampainId)

        End Function

        ''' <summary>
        ''' Fetches client-tree production for one hotel within the given date range.
        ''' </summary>
        Public Function GetClientTreeProduction(ByVal HotelId As Integer, ByVal InitialDate As Date, ByVal FinalDate As Date) As System.Data.DataTable
            Return _DAL.GetClientTreeProduction(HotelId, InitialDate, FinalDate)
        End Function

        Public Function GetSimpleTreeReport() As System.Data.DataTable
            Return _DAL.GetSimpleTreeReport()
        End Function

        ''' <summary>
        ''' Fetches the statistics report for one close date and hotel, filtered by the two
        ''' statistic codes.
        ''' </summary>
        Public Function GetStatisticReport(ByVal CloseDate As Date, ByVal HotelId As Integer, ByVal StatCode1 As String,
                                           ByVal StatCode2 As String) As System.Data.DataTable
            Return _DAL.GetStatisticReport(CloseDate, HotelId, StatCode1, StatCode2)

        End Function

        ''' <summary>
        ''' Obtiene o crea el integrador CRM de Clientes
        ''' </summary>
        Public Function GetOrCreateDefaultIntegrador() As eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            ' Sets up the CRM integrador for clients, in order: schedule, integrador, subset link,
            ' and the contacts tab. Each step needs the id saved by the step before it. The method
            ' returns Nothing when the client book is not registered.
            Dim IntegradorInfo As eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = Nothing
            Dim BookId As Integer
            Dim PestanasInfo As eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
            Dim IntegradorBL As New eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
            ' A record found with Id above 0 is returned at once, and nothing below runs.
            IntegradorInfo = IntegradorBL.GetEntityObject(m_DefaultIntegradorCode)
            If Not IntegradorInfo Is Nothing Then
                If IntegradorInfo.Id > 0 Then
                    Return IntegradorInfo
                End If
            End If

            Dim oBL As New CLS_Book
            ' The integrador points at the client book, so it can only be built once that book
            ' exists.
            BookId = oBL.GetId(BookName)
            If BookId > 0 Then
                ' The schedule must exist first, because its Id is stored on the integrador.
                Dim ScheduleInfo = GetOrCreateDefaultSchedule()
                ' GetOrCreateDefaultSchedule gives Nothing only when the conSolicitudesCliente
                ' book is missing, and this message reports that case.
                If ScheduleInfo Is Nothing Then Throw New Exception(String.Format("No se pudo crear la agenda {0}: el libro {1} no se encuentra dado de alta.", m_DefaultScheduleCode, conSolicitudesCliente))

                ' An object returned without a valid Id is reused and filled in, not replaced.
                If IntegradorInfo Is Nothing Then
                    IntegradorInfo = New eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
                End If
                IntegradorInfo.BookId = BookId
                IntegradorInfo.Clave = m_DefaultIntegradorCode
                IntegradorInfo.Descripcion = conCRMClientes
                IntegradorInfo.Nombre = conCRMClientes
                IntegradorInfo.ScheduleId = ScheduleInfo.Id
                IntegradorInfo.UsarAgenda = True
                ' Save returns the new id. It is written back because the subset link and the tab
                ' below both need it.
                IntegradorInfo.Id = IntegradorBL.Save(IntegradorInfo)

                ' The subset is found or created on the same client book, which was just confirmed
                ' to exist.
                Dim Subset As eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = GetOrCreateDefaultSubset()

                Dim SubConjuntoBL As New eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL
                Dim SubConjuntoInfo As New eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo
                With SubConjuntoInfo
                    .IntegradorId = IntegradorInfo.Id
                    .SubconjuntoId = Subset.Id
                    .SubconjuntoName = Subset.Title
                End With

                ' The link between integrador and subset is saved each time this creation path
                ' runs.
                SubConjuntoBL.Save(SubConjuntoInfo)


                ' The contacts tab is added only when the conCLIENTESPROPIOS book is registered.
                ' Otherwise the integrador is returned without the tab.
                Dim iBookId As Integer = oBL.GetId(conCLIENTESPROPIOS)

                If iBookId > 0 Then
                    Dim dlPestanas As New eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL
                    PestanasInfo = New eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo
                    PestanasInfo.BookId = iBookId
                    PestanasInfo.IdConfiguracion = IntegradorInfo.Id
                    ' Looks for a tab that already has this book and integrador, so the tab is not
                    ' added a second time.
                    Dim col As List(Of eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo) = dlPestanas.FindBy(PestanasInfo)
                    If col Is Nothing OrElse col.Count <= 0 Then
                        PestanasInfo.BookId = iBookId
                        PestanasInfo.IdConfiguracion = IntegradorInfo.Id
                        PestanasInfo.OrderIndex = 1
                        PestanasInfo.PageDescription = conTabContactosDeCliente
                        PestanasInfo.PageName = conTabContactosDeCteCapital
                        PestanasInfo.RelationFieldName = conTabContactosDeCteFN
                        ' IdToId relates the contacts book to the client record through the field
                        ' conTabContactosDeCteFN. The tab is first in order (OrderIndex 1).
                        PestanasInfo.RelationType = eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo.eRelationType.IdToId
                        dlPestanas.Save(PestanasInfo)
                    End If
                End If

                Return IntegradorInfo
            End If

        End Function

        ''' <summary>
        ''' Obtiene o crea un CRM de Clientes
        ''' </summary>
        Public Function GetOrCreateDefaultSchedule() As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
            ' Returns the schedule identified by m_DefaultScheduleCode and creates it when absent.
            ' Creation needs the conSolicitudesCliente book, and without it the method returns
            ' Nothing.
            Dim ScheduleInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = Nothing

            Dim ConfigScheduleBL As New eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL
            ScheduleInfo = ConfigScheduleBL.GetScheduleConfig(m_DefaultScheduleCode)
            If Not ScheduleInfo Is Nothing Then
                Return ScheduleInfo
            End If

            Dim oBL As New CLS_Book
            ' The schedule is based on the client requests book conSolicitudesCliente, not on the
            ' client book.
            Dim BookId As Integer = oBL.GetId(conSolicitudesCliente)

            If BookId > 0 Then
                'Si no la encuentra, 
                'la crea 
                ScheduleInfo = New eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
                ScheduleInfo.BookId = BookId
                ScheduleInfo.Code = m_DefaultScheduleCode
                ScheduleInfo.Description = conCRMClientes
                ' The client glossary from GetOrCreateHelp becomes the schedule's first help,
                ' which may create that glossary now. If the client book is missing, the id is 0.
                ScheduleInfo.Help1Id = GetOrCreateHelp()
                ScheduleInfo.Name = conCRMClientes
                ScheduleInfo.EsAvanzada = conNo
                ' The returned object carries the id from Save, so callers can use it at once as a
                ' foreign key.
                ScheduleInfo.Id = ConfigScheduleBL.Save(ScheduleInfo)
                Return ScheduleInfo
            End If
        End Function

        ''' <summary>
        ''' Returns the subset identified by m_DefaultSubsetCode and creates it when absent, based
        ''' on the client book with editing, new records and the email, Excel and preview buttons
        ''' all allowed. The method returns Nothing when the client book is not registered.
        ''' </summary>
        Public Function GetOrCreateDefaultSubset() As eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
            Dim SubsetInfo As eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing

            Dim ConfigSubsetBL As New eBook.BusinessLayer.InternalBooks.CLS_SubSet
            SubsetInfo = ConfigSubsetBL.GetSubSetConfiguration(m_DefaultSubsetCode)
            If Not SubsetInfo Is Nothing Then
                Return SubsetInfo
            End If

            Dim oBL As New CLS_Book
            Dim BookId As Integer = oBL.GetId(BookName)

            If BookId > 0 Then
                'Si no la encuentra, 
                'la crea 
                SubsetInfo = New eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
                SubsetInfo.AllowEdit = True
                SubsetInfo.AllowNew = True
                SubsetInfo.Code = m_DefaultSubsetCode
                SubsetInfo.DisplayEmailButton = True
                SubsetInfo.DisplayExcelButton = True
                SubsetInfo.DisplayPreviewButton = True
                ' SourceId and SourceType Book make the subset read from the client book.
                SubsetInfo.SourceId = BookId
                SubsetInfo.SourceType = eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Book
                SubsetInfo.Title = CBook
                ' The id from Save is written back because GetOrCreateDefaultIntegrador links the
                ' subset by it.
                SubsetInfo.Id = ConfigSubsetBL.Save(SubsetInfo)
                Return SubsetInfo
            End If
        End Function

        ''' <summary>
        ''' Lookup by both RFC and id. How the DAL combines the two is up to the DAL.
        ''' </summary>
        Public Function GetClient(ByVal RFC As String, ByVal ID As Integer) As eBOOK.EntityObjects.DefaultBooks.CLS_ClientInfo
            Return _DAL.GetClient(RFC, ID)
        End Function

        ''' <summary>
        ''' Attaches the glossary described by conCuentasContables336 to the accounting-account
        ''' field and makes that field visible. When the glossary is missing, nothing changes and no
        ''' error is raised.
        ''' </summary>
        Public Shared Sub cxcCampo_CveCtaContable()
            Dim BookBL As New BusinessLayer.CLS_Book
            Dim BookInfo As eBook.EntityObjects.CLS_BookInfo = BookBL.GetBook(BookName)
            Dim TemplateField As New CLS_Template_Fields
            Dim HelpId As Integer = 0

            'Busca el Glosario de Cuentas Contables336
            Dim HelpDL As New eBook.BusinessLayer.CLS_HELP
            Dim searchHelp As New eBook.EntityObjects.CLS_TabEstInfo
            ' The glossary is only searched for, never created, and the search runs outside the
            ' Try. Only the first match is used.
            searchHelp.Description = conCuentasContables336
            Dim lst As List(Of eBook.EntityObjects.CLS_TabEstInfo) = HelpDL.FindBy(searchHelp)
            If Not lst Is Nothing Then
                If lst.Count > 0 Then
                    HelpId = lst(0).Id
                End If
            End If

            Try
                ' Unlike VerifyHelpinFields, this step overwrites the field's help whatever HelpId
                ' it had before.
                If HelpId > 0 Then
                    TemplateField.FieldName = conCuentaContable
                    TemplateField.SectionType = "E"
                    ' A missing client book makes BookInfo Nothing, so this line raises an
                    ' exception, which the Catch rethrows.
                    TemplateField.TemplateId = BookInfo.TemplateId
                    Dim FieldsCol As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TemplateField)
                    If Not FieldsCol Is Nothing AndAlso FieldsCol.Count > 0 Then
                        TemplateField = FieldsCol(0)
                        TemplateField.HelpId = HelpId
                        ' Clearing Hide shows the field, which the field list creates as visible
                        ' with Letter "H".
                        TemplateField.Hide = 0
                        TemplateField.Save()
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Shared pass-through to the DAL, returning clients that have no account as a DataTable.
        ''' </summary>
        Public Shared Function cxc_ObtenClientesSinCuenta() As DataTable
            Return DataLayer.DefaultBooks.CLS_ClientDAL.cxc_ObtenClientesSinCuenta()
        End Function


    End Class


End Namespace
