' Business logic for the eTrabajador book: it defines the book's header template fields, builds
' the structure used to register the book, and reads, saves and searches worker records by
' forwarding to a per-instance CLS_TrabajadorDAL. It also sets up the book's catalog help entries,
' the eAgendaTrabajador schedule, the eSubconjuntoTrabajador subset and the eIntegradorTrabajador
' integrador. Each of these is created only when a lookup does not already find it, so repeated
' calls are meant to reuse what exists. GetOrCreateDefaultIntegrador drives the chain: it calls
' GetOrCreateDefaultSchedule, which calls GetOrCreateHelp, and then it calls
' GetOrCreateDefaultSubset. VerifyHelpinFields attaches help to the Trabajador.Country and
' Trabajador.State fields that ClientsFieldCollection defines, so it only has an effect once a
' template holding those fields has been stored. Every catch block writes its message to the
' console; all except FindBy's then throw a new Exception that carries only that message.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Concrete default book built on CLS_BaseDefaultBook. Its instance members work through the
    ''' private DAL. Its Shared members never touch DAL: they go through CLS_Book, CLS_HELP,
    ''' SQLFunctions and CONFIG.SystemConnectionString, so the instance ConnectionString does not
    ''' affect them.
    ''' </summary>
    Public Class Trabajador

        Inherits CLS_BaseDefaultBook

#Region "Campos"

        ''' <summary>
        ''' Created together with each Trabajador instance and never replaced. Every instance data
        ''' method, and the ConnectionString property, forwards to this object, so two Trabajador
        ''' instances can point at different connections.
        ''' </summary>
        Private DAL As New CLS_TrabajadorDAL

        ''' <summary>
        ''' Shadows hides any base member with the same name; code in the base class reaches this
        ''' value through the Book_Name override below. The same text also appears as a literal in
        ''' several methods here, so renaming the book means changing those literals too.
        ''' </summary>
        Public Shadows Const BookName As String = "eTrabajador"

        ' Integrador predeterminado.
        Public Const m_DefaultIntegradorCode As String = "eIntegradorTrabajador"

        ' Subconjunto predeterminado.
        Public Const m_DefaultSubsetCode As String = "eSubconjuntoTrabajador"

        ' Agenda predeterminada.
        Public Const m_DefaultScheduleCode As String = "eAgendaTrabajador"

#End Region

        Public Const TemplateVersion As String = "4.1.5.8"

        ''' <summary>
        ''' Overrides the base property so that code holding a CLS_BaseDefaultBook reference still
        ''' gets "eTrabajador" rather than the base class's value.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' No local storage: reading returns the DAL's current value and writing changes the DAL
        ''' directly, so the new value applies to every later instance call on this object.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return Me.DAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.DAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Makes sure the header fields Trabajador.Country and Trabajador.State of this book's
        ''' template carry help ids. The State field is also given a parent field and a filter
        ''' column. Fields that already have a nonzero HelpId are left untouched, so the method can
        ''' run repeatedly. Any failure is logged and rethrown as a plain Exception with a fixed
        ''' prefix.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            Try
                ' The country help id is fetched, or created, before any template lookup. It is
                ' obtained even when the field turns out to be missing or to already have help, in
                ' which case the id goes unused.
                Dim CountryHelpId As Integer = Country.GetOrCreateHelp

                ' Obtiene información del libro eTrabajador.
                Dim BookInfo As CLS_BookInfo = (New CLS_Book).GetBook(BookName)
                ' This object serves only as search criteria for CLS_Template_Fields.FindBy; it is
                ' replaced by the stored record when a match exists.
                Dim TemplateField As New CLS_Template_Fields
                Dim Fields As CLS_Template_Field_Collection

                ' Obtiene el identificador del campo "Trabajador.Country" para establecer el identificador de ayuda.
                TemplateField.FieldName = "Trabajador.Country"
                ' "E" is the same section type that ClientsFieldCollection gives every field, so
                ' the lookup matches the fields created there.
                TemplateField.SectionType = "E" ' (E)ncabezado
                ' If GetBook returns Nothing, reading TemplateId throws a NullReferenceException,
                ' which the catch block below turns into the wrapped error message.
                TemplateField.TemplateId = BookInfo.TemplateId

                ' Obtiene la colección de campos.
                Fields = CLS_Template_Fields.FindBy(TemplateField)

                ' A Nothing result and an empty collection are treated alike: the field is skipped
                ' without an error and the method goes on to the State field.
                If Not Fields Is Nothing Then
                    ' Si el campo existe, actualiza el identificador de ayuda si el mismo no lo tiene.
                    If Fields.Count > 0 Then
                        ' Only the first match is used; other rows with the same name, section and
                        ' template id are ignored.
                        TemplateField = Fields(0)

                        ' A HelpId of 0 means no help is assigned. Only in that case is the record
                        ' changed and saved, so an existing assignment is never overwritten.
                        If TemplateField.HelpId = 0 Then
                            TemplateField.HelpId = CountryHelpId
                            TemplateField.Save()
                        End If
                    End If
                End If

                ' Obtiene el identificador de la ayuda del campo simple "State".
                Dim StateHelpId As Integer = State.GetOrCreateHelp

                ' Establece la ayuda del campo simple Trabajador.State.
                TemplateField = New CLS_Template_Fields
                ' A new criteria object is needed because TemplateField may now refer to the
                ' stored Country record; setting its name here would change that record instead of
                ' building a new search.
                TemplateField.FieldName = "Trabajador.State"
                TemplateField.SectionType = "E" '(E)ncabezado
                TemplateField.TemplateId = BookInfo.TemplateId

                ' Obtiene la colección de campos.
                Fields = CLS_Template_Fields.FindBy(TemplateField)

                ' Same Nothing and empty handling as for the Country field: a missing State field
                ' is skipped silently.
                If Not Fields Is Nothing Then
                    If Fields.Count > 0 Then
                        TemplateField = Fields(0)

                        ' Si el campo simple tiene establecida su ayuda, no hace nada.
                        ' Si no la tiene, la actualiza.
                        If TemplateField.HelpId = 0 Then
                            ' Links the State field to the Country field by name. It must match
                            ' the FieldName "Trabajador.Country" used in ClientsFieldCollection
                            ' and in the lookup above.
                            TemplateField.ParentField = "Trabajador.Country"
                            ' The filter column name comes from the DataLayer State class, so the
                            ' State help is tied to the column named there.
                            TemplateField.FilterField = DataLayer.DefaultBooks.State.CountryIdField
                            ' ParentField, FilterField and HelpId are written together in one
                            ' Save, so a stored State field with help always carries its parent
                            ' and filter as well.
                            TemplateField.HelpId = StateHelpId

                            ' Guarda la ayuda del campo simple "State".
                            TemplateField.Save()
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The message names GetOrCreateSimpleHelp rather than this method's own name, so
                ' search logs for this text when tracing failures from here.
                Dim exMsg As String = String.Format("Error al actualizar el campo simple" + _
                    " VerifyHelpinFields::Trabajador.GetOrCreateSimpleHelp. {0}", ex.Message)

                Console.WriteLine(exMsg)

                ' The new Exception has no InnerException; callers see only the formatted message,
                ' and the original type and stack are lost.
                Throw New Exception(exMsg)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the id of the catalog help whose Description is "eTrabajador", inserting it
        ''' first when no such entry exists. When the eTrabajador book is not registered (GetId
        ''' returns 0 or less), no branch returns a value, so Visual Basic yields the Integer
        ''' default 0. GetOrCreateDefaultSchedule stores the result as the schedule's Help1Id.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Dim Ayuda As New CLS_Book
            Dim Estructura As CLS_TabEstInfo
            Dim Coleccion As List(Of CLS_TabEstInfo)
            Dim Helper As DataLayer.CLS_HELP

            ' Recupera el identificador del Libro.
            Dim iBookId As Integer = Ayuda.GetId("eTrabajador")
            ' Recupera el nombre de la tabla de encabezado.
            Dim sHeaderTableName As String = DataLayer.Functions.GetHeaderTableName("eTrabajador")

            ' Si existe el libro.
            If iBookId > 0 Then
                ' Instancia un objeto de la capa de datos para búsquedas y actualizaciones.
                Helper = New DataLayer.CLS_HELP()

                ' Establece los criterios de búsqueda por el campo Description del objeto de ayuda.
                Estructura = New CLS_TabEstInfo()
                ' Description is both the search key and, because the same object is reused for
                ' the insert below, the value stored in the new row. That is why the next call
                ' finds the row instead of inserting a duplicate.
                Estructura.Description = "eTrabajador"

                ' Realiza una selección en el catálogo de ayuda insertada por el libro.
                Coleccion = Helper.FindBy(Estructura)

                ' Verifica que ya exista la ayuda interna del libro en el catálogo de ayuda.
                If Not Coleccion Is Nothing Then
                    ' Si existe, sólo la construye y la regresa.
                    If Coleccion.Count > 0 Then
                        ' With several matching entries, the first one returned by FindBy wins.
                        Return Coleccion(0).Id
                    End If
                End If

                ' Prepara la estructura del catálogo con la definición de los datos que se van a ingresar.
                Estructura.Field1 = "ComercialName"
                ' The book id from GetId is formatted into the query text. For example, book id 7
                ' gives "USE [eTrabajador] SELECT Trabajador.Id FROM Trabajador (NoLock) WHERE
                ' Trabajador.Id = 7".
                Estructura.Code = String.Format("USE [eTrabajador] SELECT Trabajador.Id FROM Trabajador (NoLock) WHERE Trabajador.Id = {0}", iBookId.ToString())
                Estructura.Header1 = "Id"
                ' The header table name was read before the book check, so it is looked up even
                ' when the book turns out to be missing.
                Estructura.TableName = sHeaderTableName

                ' Whatever Insert returns becomes the help id that callers store.
                Return Helper.Insert(Estructura)
            End If
        End Function

        ''' <summary>
        ''' Same find-or-insert pattern as GetOrCreateHelp, keyed on the Description
        ''' "eTrabajador.RFC". This entry defines two display columns, Name and ComercialName.
        ''' Unlike GetOrCreateHelp, it is wrapped in error handling that logs and rethrows a plain
        ''' Exception.
        ''' </summary>
        Public Shared Function GetOrCreateRFCHelp() As Integer
            Try
                Dim Helper As DataLayer.CLS_HELP = Nothing
                ' Stays 0 when the book is not registered, so 0 is the "no help" result in that
                ' case.
                Dim Retorno As Integer
                Dim Ayuda As New CLS_Book
                Dim iBookId As Integer = Ayuda.GetId("eTrabajador")
                Dim sTableName As String = DataLayer.Functions.GetHeaderTableName("eTrabajador")

                If iBookId > 0 Then
                    Helper = New DataLayer.CLS_HELP()

                    Dim [Structure] As New CLS_TabEstInfo()

                    ' Keeping this description distinct from "eTrabajador" keeps the two help
                    ' entries apart; if they were equal, each lookup would return the other's row.
                    [Structure].Description = "eTrabajador.RFC"

                    ' The criteria object still has only Description set here, so the search
                    ' matches on that field alone.
                    Dim Collection As List(Of CLS_TabEstInfo) = Helper.FindBy([Structure])

                    If Not Collection Is Nothing Then
                        If Collection.Count > 0 Then
                            Return Collection(0).Id
                        End If
                    End If

                    ' Field1/Header1 and Field2/Header2 pair up positionally: Name is shown under
                    ' the header "Name" and ComercialName under "ComercialName".
                    [Structure].Field1 = "Name"
                    [Structure].Field2 = "ComercialName"
                    ' Uses the same query text as GetOrCreateHelp, with the book id embedded the
                    ' same way.
                    [Structure].Code = String.Format("USE [eTrabajador] SELECT Trabajador.Id FROM Trabajador (NoLock) WHERE Trabajador.Id = {0}", iBookId.ToString())
                    [Structure].Header1 = "Name"
                    [Structure].Header2 = "ComercialName"
                    [Structure].TableName = sTableName

                    ' The inserted row keeps the Description "eTrabajador.RFC", so later calls
                    ' return it from the lookup above.
                    Retorno = Helper.Insert([Structure])
                End If

                ' Reached only after an insert or when the book is missing; an existing entry has
                ' already returned inside the If.
                Return Retorno
            Catch ex As Exception
                Dim exMsg As String = String.Format("Error al insertar la ayuda de Trabajador dentro del catálogo de Ayuda. Método GetOrCreateRFCHelp. {0}", ex.Message)

                Console.WriteLine(exMsg)

                Throw New Exception(exMsg)
            End Try
        End Function

        ''' <summary>
        ''' Thin pass-through to the DAL with no error wrapping; any exception reaches the caller
        ''' unchanged.
        ''' </summary>
        Public Function GetTrabajador(ByVal Id As Long) As CLS_ClientInfo
            Return DAL.GetTrabajador(Id)
        End Function

        ''' <summary>
        ''' Chooses insert or update from the record's Id and returns the DAL's integer result. A
        ''' Nothing argument is rejected, and every error, including that rejection, comes back as a
        ''' plain Exception prefixed with "Error al guardar el Trabajador".
        ''' </summary>
        Public Function Save(ByVal Client As CLS_ClientInfo) As Integer
            Try
                If Not Client Is Nothing Then
                    ' Id 0 marks a new record: a client with Id 0 goes to Insert, while one with
                    ' Id 15 skips this block and goes to Update.
                    If Client.Id = 0 Then
                        Return Me.DAL.Insert(Client)
                    End If

                    Return Me.DAL.Update(Client)
                Else
                    ' This Throw happens inside the Try, so the caller actually receives the catch
                    ' block's message with this text appended after the prefix.
                    Throw New Exception("CLS_TrabajadorBAL::Save::Error el objeto Trabajador no puede ser nulo")
                End If
            Catch ex As Exception
                Dim exMsg As String = String.Format("Error al guardar el Trabajador {0}", ex.Message)
                Console.WriteLine(exMsg)
                Throw New Exception(exMsg)
            End Try
        End Function

        ''' <summary>
        ''' Builds, in memory only, the ordered list of header field definitions for the eTrabajador
        ''' template. Nothing is stored and there is no instance state, so the method is Shared and
        ''' returns a new list on each call. GetClientsBookStructure uses the list as the template's
        ''' Fields, and the names "Trabajador.Country" and "Trabajador.State" defined here are the
        ''' ones VerifyHelpinFields later searches for.
        ''' </summary>
        Public Shared Function ClientsFieldCollection() As CLS_Template_Field_Collection
            Try
                ' Entries come out in the order they are added, so the layout below follows this
                ' sequence rather than TabIndex.
                Dim FieldCollection As New CLS_Template_Field_Collection
                Dim TemplateField As New CLS_Template_Fields

                'Aqui Agregamos la lista de campos que corresponden a la plantilla que estamos creando
                Dim TField As New CLS_Template_Fields

                ' Only the first few entries set BaseField; the rest keep the default value of
                ' CLS_Template_Fields.
                TemplateField.BaseField = 1
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 00
                TemplateField.Description = "Action"
                TemplateField.FieldName = "Action"
                TemplateField.FieldType = "String" 'FieldType 
                TemplateField.isMandatory = False
                TemplateField.Length = 255 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 0
                TemplateField.Width = 112
                ' The Action, Apps.Id and Apps.Description entries are all hidden string fields of
                ' length 255 at position 0,0, so they take up no visible layout space.
                TemplateField.Hide = True
                FieldCollection.Add(TemplateField)

                ' A new instance is needed before each entry; setting the properties again on the
                ' same object would add one shared reference several times and leave every entry
                ' with the last values.
                TemplateField = New CLS_Template_Fields
                TemplateField.BaseField = 1
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 00
                TemplateField.Description = "Apps.Id"
                TemplateField.FieldName = "Apps.Id"
                TemplateField.FieldType = "String" 'FieldType 
                TemplateField.isMandatory = False
                TemplateField.Length = 255 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 0
                TemplateField.Width = 112
                TemplateField.Hide = True
                FieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                TemplateField.BaseField = 1
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 00
                TemplateField.Description = "Apps.Description"
                TemplateField.FieldName = "Apps.Description"
                TemplateField.FieldType = "String" 'FieldType 
                TemplateField.isMandatory = False
                TemplateField.Length = 255 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 0
                TemplateField.Width = 112
                TemplateField.Hide = True
                FieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                TemplateField.BaseField = 1
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 00
                TemplateField.Description = "Name"
                TemplateField.Documentation = "Razon Social"
                TemplateField.FieldName = "Name"
                TemplateField.FieldType = "String" 'FieldType 
                ' Name is mandatory with length 20, while ComercialName below allows 100
                ' characters.
                TemplateField.isMandatory = True
                TemplateField.Length = 20 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.SpecialValidation = ""
                TemplateField.TabIndex = 0
                TemplateField.Width = 112
                FieldCollection.Add(TemplateField)

                ' The visible fields from here on form a left column at X 0, stepping Y by 20 (0,
                ' 20, 40, 60, ...), with a narrower right column at X 325.
                TemplateField = New CLS_Template_Fields
                TemplateField.BaseField = 00
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 20
                TemplateField.Description = "ComercialName"
                TemplateField.Documentation = "Name"
                TemplateField.FieldName = "ComercialName"
                TemplateField.FieldType = "String" 'FieldType 
                TemplateField.isMandatory = True
                TemplateField.Length = 100 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 4
                ' Width 437 spans the left column, whereas the 112-wide fields fit beside the
                ' right column at X 325.
                TemplateField.Width = 437
                FieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields
                TemplateField.BaseField = 02
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 40
                TemplateField.Description = "Address"
                TemplateField.Documentation = "Domicilio"
                TemplateField.FieldName = "address"
                TemplateField.FieldType = "String" 'FieldType
                TemplateField.isMandatory = True
                TemplateField.Length = 100 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 8
                TemplateField.Width = 437
                FieldCollection.Add(TemplateField)

                ' From here on BaseField is not set, so these entries carry the class default.
                TemplateField = New CLS_Template_Fields
                TemplateField.Coord_X = 00
                TemplateField.Coord_Y = 60
                TemplateField.Description = "City"
                TemplateField.Documentation = "City"
                TemplateField.FieldName = "City"
                TemplateField.FieldType = "String" 'FieldType
                TemplateField.isMandatory = True
                TemplateField.Length = 80 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 12
                TemplateField.Width = 437
                FieldCollection.Add(TemplateField)

                ' ZipCode sits in the right column at Y 120, beside Email in the left column at
                ' the same height.
                TemplateField = New CLS_Template_Fields
                TemplateField.Coord_X = 325
                TemplateField.Coord_Y = 120
                TemplateField.Description = "ZipCode"
                TemplateField.Documentation = "ZipCode"
                TemplateField.FieldName = "ZipCode"
                TemplateField.FieldType = "String" 'FieldType
                TemplateField.isMandatory = True
                TemplateField.Length = 30 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 32
                TemplateField.Width = 112
                FieldCollection.Add(TemplateField)

                ' TabIndex values step by 4 across both columns (e.g. ContactName 20, MobilePhone
                ' 24, Email 28, ZipCode 32), so the tab order alternates between the left and
                ' right columns.
                TemplateField = New CLS_Template_Fields
                TemplateField.Coord_X = 325
                TemplateField.Coord_Y = 100
                TemplateField.Description = "MobilePhone"
                TemplateField.Documentation = "MobilePhone"
                TemplateField.FieldName = "MobilePhone"
                TemplateField.FieldType = "String" 'FieldType
                TemplateField.isMandatory = False
                TemplateField.Length = 30 'Field length
                TemplateField.Letter = String.Empty
                TemplateField.Read_Only = False
                TemplateField.SectionType = "E"
                TemplateField.TabIndex = 24
                TemplateField.Width = 112
                FieldCollection.Add(TemplateField)

                'Aqui se agrego el campo de telefono
                TField = New CLS_Template_Fields
                ' TField follows the same build-and-add pattern as TemplateField; each New here
                ' again starts a distinct entry.
                TField.Coord_X = 00
                TField.Coord_Y = 80
                TField.Description = "Phone"
                TField.Documentation = "Phone"
                TField.FieldName = "Phone"
                TField.FieldType = "String"  'Actualiza el campo para que permita 60 caracteres
                TField.isMandatory = False
                ' Phone allows 60 characters, twice the 30 allowed for MobilePhone above.
                TField.Length = 60 ' Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 16
                TField.Width = 437
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 00
                TField.Coord_Y = 100
                TField.Description = "ContactName"
                TField.Documentation = "ContactName"
                TField.FieldName = "ContactName"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = True
                TField.Length = 80 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 20
                TField.Width = 200
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 00
                TField.Coord_Y = 120
                TField.Description = "Email"
                TField.Documentation = "Email"
                TField.FieldName = "Email"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Length = 60 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 28
                TField.Width = 200
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 0
                TField.Coord_Y = 140
                TField.Description = "Honorifics"
                TField.Documentation = "Honorifics"
                TField.FieldName = "Honorifics"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = True
                TField.Length = 60 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 36
                TField.Width = 200
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 0
                TField.Coord_Y = 160
                TField.Description = "FirstName"
                TField.Documentation = "FirstName"
                TField.FieldName = "FirstName"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = True
                TField.Length = 60 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 44
                TField.Width = 200
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 0
                TField.Coord_Y = 180
                TField.Description = "SecondName"
                TField.Documentation = "SecondName"
                TField.FieldName = "SecondName"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = True
                TField.Length = 60 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 52
                TField.Width = 200
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 325
                TField.Coord_Y = 140
                TField.Description = "CellPhone"
                TField.Documentation = "CellPhone"
                TField.FieldName = "CellPhone"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = True
                ' CellPhone is mandatory and limited to 10 characters, tighter than the other
                ' phone fields.
                TField.Length = 10 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 40
                TField.Width = 112
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 325
                TField.Coord_Y = 160
                TField.Description = "Fax"
                TField.Documentation = "Fax"
                TField.FieldName = "Fax"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Length = 20 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 48
                TField.Width = 112
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 325
                TField.Coord_Y = 180
                TField.Description = "Supervisor"
                TField.Documentation = "Supervisor"
                TField.FieldName = "Supervisor"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Length = 20 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 56
                TField.Width = 112
                FieldCollection.Add(TField)

                ' Note starts at Y 201 rather than 200 and allows 500 characters, the longest
                ' field in the list.
                TField = New CLS_Template_Fields
                TField.Coord_X = 00
                TField.Coord_Y = 201
                TField.Description = "Note"
                TField.Documentation = "Note"
                TField.FieldName = "Note"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = True
                TField.Length = 500 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 60
                TField.Width = 437
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 00
                TField.Coord_Y = 320
                TField.Description = "Nacionalidad"
                TField.Documentation = "Nacionalidad"
                TField.FieldName = "Nacionalidad"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Length = 100 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 60
                TField.Width = 500
                ' Nacionalidad and Code are hidden, so sharing Y 320 with each other does not
                ' overlap anything visible.
                TField.Hide = True
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 00
                TField.Coord_Y = 320
                TField.Description = "Code"
                TField.Documentation = "Code"
                TField.FieldName = "Code"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 250 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 62
                TField.Width = 500
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                ' All entries at X 538 are hidden; together they form a column of stored values
                ' that are not shown to the user.
                TField.Coord_X = 538
                TField.Coord_Y = 00
                TField.Description = "ExecutiveId"
                TField.Documentation = "Name"
                TField.FieldName = "ExecutiveId"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Length = 50 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 65
                TField.Width = 112
                TField.Hide = True
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 20
                TField.Description = "CoreBusinessId"
                TField.Documentation = "Name"
                TField.FieldName = "CoreBusinessId"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Length = 50 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 70
                TField.Width = 112
                TField.Hide = True
                FieldCollection.Add(TField)

                ' The record key is hidden, read-only and has length 4. Width is not set here, so
                ' it keeps the class default.
                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 40
                TField.Description = "Id"
                TField.Documentation = "Id"
                TField.FieldName = "Id"
                TField.FieldType = "String" 'FieldType
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 4 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = True
                TField.SectionType = "E"
                TField.TabIndex = 75
                FieldCollection.Add(TField)

                ' The Integer entries from here carry a DefaultValue and a one-letter Letter code;
                ' TareaTipoId is the only one whose default is 1 rather than 0.
                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 60
                TField.DefaultValue = 0
                TField.Description = "TareaEstadoId"
                TField.Documentation = "TareaEstadoId"
                TField.DefaultValue = 0
                TField.FieldName = "TareaEstadoId"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "E"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 80
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 80
                TField.DefaultValue = 1
                TField.Description = "TareaTipoId"
                TField.Documentation = "TareaTipoId"
                TField.FieldName = "TareaTipoId"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "L"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 85
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 100
                TField.DefaultValue = 0
                TField.Description = "TareaPrioridadId"
                TField.Documentation = "TareaPrioridadId"
                TField.FieldName = "TareaPrioridadId"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "P"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 90
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 120
                TField.DefaultValue = 0
                TField.Description = "SegmentoMercadoId"
                TField.Documentation = "SegmentoMercadoId"
                TField.FieldName = "SegmentoMercadoId"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "S"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 95
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 140
                TField.DefaultValue = 0
                TField.Description = "CampañaId"
                TField.Documentation = "CampañaId"
                TField.FieldName = "CampañaId"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "C"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 100
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 160
                TField.DefaultValue = 0
                TField.Description = "NegocioPadreId"
                TField.Documentation = "NegocioPadreId"
                TField.FieldName = "NegocioPadreId"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "N"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 105
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 180
                TField.Description = "CountryId"
                TField.Documentation = "CountryId"
                ' FieldName differs from Description here: "Trabajador.Country" is the exact name
                ' VerifyHelpinFields looks up and that the State field names as its ParentField.
                ' Renaming it breaks both.
                TField.FieldName = "Trabajador.Country"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 0 'Field length
                TField.Letter = "R"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 110
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 200
                TField.Description = "StateId"
                TField.Documentation = "StateId"
                ' "Trabajador.State" must also match the name VerifyHelpinFields searches for, or
                ' the State help is never attached.
                TField.FieldName = "Trabajador.State"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 0 'Field length
                TField.Letter = "E"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 115
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 220
                TField.Description = "Rfc"
                TField.Documentation = "Rfc"
                TField.FieldName = "Rfc"
                TField.FieldType = "String"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = String.Empty
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 120
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 240
                TField.Description = "LastUser"
                TField.Documentation = "LastUser"
                TField.FieldName = "LastUser"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "L"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 125
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 260
                TField.Description = "LastUpdate"
                TField.Documentation = "LastUpdate"
                TField.FieldName = "LastUpdate"
                ' LastUpdate, Creation and LastDate are the only DateTime entries.
                TField.FieldType = "DateTime"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "L"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 125
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 280
                TField.Description = "Creation"
                TField.Documentation = "Creation"
                TField.FieldName = "Creation"
                TField.FieldType = "DateTime"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "L"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 125
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 300
                TField.Description = "LastDate"
                TField.Documentation = "LastDate"
                TField.FieldName = "LastDate"
                TField.FieldType = "DateTime"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "L"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 125
                FieldCollection.Add(TField)

                TField = New CLS_Template_Fields
                TField.Coord_X = 538
                TField.Coord_Y = 320
                TField.Description = "TrabajadorBaja"
                TField.Documentation = "TrabajadorBaja"
                TField.FieldName = "TrabajadorBaja"
                TField.FieldType = "Integer"
                TField.isMandatory = False
                TField.Hide = True
                TField.Length = 50 'Field length
                TField.Letter = "B"
                TField.Read_Only = False
                TField.SectionType = "E"
                TField.TabIndex = 130
                FieldCollection.Add(TField)

                ' Reached only when every entry was built without error; any failure goes to the
                ' catch block and no partial list is returned.
                Return FieldCollection

            Catch ex As Exception
                ' The message is built with no separator, so the inner message follows "Clientes"
                ' directly.
                Dim msg As String = String.Format("Error al crear la coleccion de Clientes{0}", ex.Message)
                Console.WriteLine(msg)

                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Assembles the registration structure for the eTrabajador book from a fresh CLS_BookInfo
        ''' and a CLS_Template whose fields come from ClientsFieldCollection. AssemblyName is passed
        ''' through unchanged. Nothing is stored by this method.
        ''' </summary>
        Public Function GetClientsBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                ' File name handed to CLS_BookStructure; it differs from the book name
                ' "eTrabajador".
                Dim strfileName As String = "Trabajadores"
                Dim BookInfo As New CLS_BookInfo
                Dim template As New CLS_Template

                With BookInfo
                    ' Actual and initial folio both start at 1 for a new book.
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' The last user is taken from gUsuario at call time, so a session login must
                    ' already be set.
                    .LastUser = gUsuario.Login
                    .Name = "eTrabajador"
                    .Description = "Book vs Affiliate"
                    ' The book is described as open from the start.
                    .Status = CLS_BookInfo.eStatus.Abierto
                End With

                With template
                    .Description = "eTrabajador"
                    ' Each call builds a new field list, so the returned structure shares no field
                    ' objects with earlier calls.
                    .Fields = ClientsFieldCollection()
                    .Version = "4.0.0.0"
                End With

                ' Argument order is assembly name, book info, file name, template.
                Return New CLS_BookStructure(AssemblyName, BookInfo, strfileName, template)
            Catch ex As Exception
                Dim ExMsg As String = String.Format("Error al construir la estructura del libro" + _
                " Clientes {0}", ex.Message)
                Console.WriteLine(ExMsg)
                Throw New Exception(ExMsg)
            End Try
        End Function

        ''' <summary>
        ''' Pass-through to the DAL using this instance's connection; no local error handling.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return DAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Pass-through: the key text goes to the DAL as given.
        ''' </summary>
        Public Function GetClientsByClave(ByVal Clave As String) As DataTable
            Return DAL.GetClientsByClave(Clave)
        End Function

        ''' <summary>
        ''' Returns the DAL's list for the given criteria. On failure it logs and rethrows the same
        ''' exception object.
        ''' </summary>
        Public Function FindBy(ByVal Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)
            Dim Retorno As List(Of CLS_ClientInfo) = Nothing

            Try
                Retorno = DAL.FindBy(Client)
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al buscar Clientes. {0}", ex.Message))
                ' Throw ex rethrows the original exception, but the stack trace then starts at
                ' this line.
                Throw ex
            End Try

            Return Retorno
        End Function

        ''' <summary>
        ''' Forwards the rows to the DAL and returns its success flag; no error wrapping.
        ''' </summary>
        Public Function UpdateTrabajadorTree(ByVal Rows() As DataRow) As Boolean
            Return DAL.UpdateTrabajadorTree(Rows)
        End Function

        ''' <summary>
        ''' Works out the next worker code from the last assigned one by adding 1 and formatting to
        ''' four digits. It returns "1" when no code exists yet, and Nothing when the stored value
        ''' is not numeric or the next number would reach 10000. A Nothing result from the key
        ''' lookup itself is treated as an error.
        ''' </summary>
        Public Shared Function GetNextClientCode() As String
            Dim MaxCode As Object
            Dim Retorno As String = Nothing

            Try
                ' Uses the system connection from CONFIG, not this class's DAL connection, which
                ' is why the method can be Shared.
                MaxCode = SQLFunctions.GetLastAssignedKey("Trabajador", "Code", "Trabajador.Id", CONFIG.SystemConnectionString)

                If Not MaxCode Is Nothing Then
                    ' A DBNull value means no code has been assigned yet; the first code is "1",
                    ' without zero padding.
                    If IsDBNull(MaxCode) Then
                        Retorno = "1"
                    ElseIf IsNumeric(MaxCode) Then
                        ' The guard keeps codes at four digits: 9998 gives "9999", while 9999
                        ' would give 10000, so Retorno stays Nothing.
                        If CInt(MaxCode) + 1 < 10000 Then
                            ' Traced example: a stored value of 41 gives 42, formatted as "0042".
                            Retorno = (CInt(MaxCode) + 1).ToString("0000")
                        End If
                    End If
                Else
                    ' Thrown inside the Try, so the caller receives this text nested inside the
                    ' catch block's message.
                    Throw New Exception("Error al obtener el siguiente número de código del Trabajador" + _
                    " a traves del método CLS_BookFunctions.GetNextBookCode.")
                End If
            Catch ex As Exception
                Dim exMsg As String = String.Format("Error al obtener el siguiente código de Trabajador," + _
                " el error interno fué: {0}", ex.Message)
                Console.WriteLine(exMsg)
                Throw New Exception(exMsg)
            End Try

            ' Nothing is possible here for non-numeric or exhausted codes; callers must check for
            ' it.
            Return Retorno
        End Function

        ''' <summary>
        ''' Passes every filter straight to the DAL in the same order; no defaults or validation are
        ''' applied here.
        ''' </summary>
        Public Function GetSimpleSearchTable( _
                ByVal ComercialName As String, _
                ByVal RFC As String, _
                ByVal Code As String, _
                ByVal CoreBusinessId As Integer, _
                ByVal ExecutiveId As Integer, _
                ByVal MarketSegmentId As Integer, _
                ByVal StatusId As Integer, _
                ByVal ContactName As String, _
                ByVal CountryId As Integer, _
                ByVal StateId As Integer, _
                ByVal Phone As String, _
                ByVal CampainId As Integer) As DataTable

            Return DAL.GetSimpleSearchTable(ComercialName, RFC, Code, CoreBusinessId, ExecutiveId, MarketSegmentId, StatusId, ContactName, CountryId, StateId, Phone, CampainId)
        End Function

        ''' <summary>
        ''' Pass-through with the hotel id and date range unchanged; the DAL decides how the range
        ''' bounds are treated.
        ''' </summary>
        Public Function GetTrabajadorTreeProduction(ByVal HotelId As Integer, ByVal InitialDate As DateTime, ByVal FinalDate As DateTime) As DataTable
            Return DAL.GetTrabajadorTreeProduction(HotelId, InitialDate, FinalDate)
        End Function

        ''' <summary>
        ''' Pass-through to the DAL; no parameters.
        ''' </summary>
        Public Function GetSimpleTreeReport() As DataTable
            Return DAL.GetSimpleTreeReport()
        End Function

        ''' <summary>
        ''' Pass-through; both statistic codes are handed over unchanged.
        ''' </summary>
        Public Function GetStatisticReport(CloseDate As Date, HotelId As Integer, ByVal StatCode1 As String, ByVal StatCode2 As String) As DataTable
            Return DAL.GetStatisticReport(CloseDate, HotelId, StatCode1, StatCode2)
        End Function

        ''' <summary>
        ''' Returns the integrador stored under m_DefaultIntegradorCode, creating it when needed.
        ''' Creation needs the eTrabajador book and the eTareas book (through the default schedule);
        ''' creating it also links the default subset and, when the tbl_Trabajadores book exists,
        ''' adds a Categorías tab. When the eTrabajador book is missing, no branch returns, so the
        ''' result is Nothing.
        ''' </summary>
        Public Function GetOrCreateDefaultIntegrador() As CLS_IntegradorConfigInfo
            Dim IntegradorInfo As CLS_IntegradorConfigInfo = Nothing
            Dim IntegradorBal As New CLS_IntegradorConfigBAL()

            ' Verifica si ya existe el integrador predeterminado.
            IntegradorInfo = IntegradorBal.GetEntityObject(m_DefaultIntegradorCode)

            ' Only a record with a positive Id counts as existing. A non-Nothing object with Id 0
            ' falls through and is filled in and saved below.
            If Not IntegradorInfo Is Nothing Then
                If IntegradorInfo.Id > 0 Then
                    Return IntegradorInfo
                End If
            End If

            ' Looked up only once an existing integrador has been ruled out.
            Dim LibroBal As New CLS_Book
            ' Obtiene el identificador del libro Trabajador.
            Dim BookId As Integer = LibroBal.GetId("eTrabajador")
            Dim TableId As Integer

            If BookId > 0 Then
                ' Obtiene o crea la agenda trabajador.
                Dim ScheduleInfo As CLS_ScheduleConfigInfo = GetOrCreateDefaultSchedule()
                ' The schedule is created before the integrador because the integrador stores
                ' ScheduleId. A Nothing schedule means the eTareas book is not registered, so the
                ' method stops with an error before saving anything.
                If ScheduleInfo Is Nothing Then Throw New Exception(String.Format("No se pudo crear la agenda {0}: el libro eTareas no se encuentra dado de alta.", m_DefaultScheduleCode))

                ' Si no existe, lo crea.
                If IntegradorInfo Is Nothing Then
                    ' Reached only when the lookup returned Nothing; otherwise the object returned
                    ' with Id 0 is reused and overwritten.
                    IntegradorInfo = New CLS_IntegradorConfigInfo
                End If

                IntegradorInfo.BookId = BookId
                IntegradorInfo.Clave = m_DefaultIntegradorCode
                IntegradorInfo.Descripcion = "Integrador predeterminado Trabajador, este integrador usa la agenda eAgendaTrabajador"
                IntegradorInfo.Nombre = "eIntegradorTrabajador"
                IntegradorInfo.ScheduleId = ScheduleInfo.Id
                IntegradorInfo.UsarAgenda = True
                ' Save's result becomes the Id, and that Id is needed by the subset link and the
                ' tab page below.
                IntegradorInfo.Id = IntegradorBal.Save(IntegradorInfo)

                ' The subset lookup also uses the "eTrabajador" book, which is already known to
                ' exist here, so a missing subset is created rather than left as Nothing.
                Dim SubconjuntoInfo As CLS_SubsetInfo = GetOrCreateDefaultSubset()
                Dim SubconjuntoBal As New CLS_SubConjuntosIntegradorBAL
                Dim subconjunto As New CLS_SubConjuntosIntegradorInfo
                subconjunto.IntegradorId = IntegradorInfo.Id
                subconjunto.SubconjuntoId = SubconjuntoInfo.Id
                subconjunto.SubconjuntoName = SubconjuntoInfo.Title
                ' The link is saved without first checking for an existing one; this path is
                ' reached only when no integrador with a positive Id was found.
                SubconjuntoBal.Save(subconjunto)

                ' The tab page refers to the id of a book named "tbl_Trabajadores", not to the
                ' eTrabajador book id.
                TableId = LibroBal.GetId("tbl_Trabajadores")

                If TableId > 0 Then
                    Dim bal As New CLS_IntegradorPestanasBAL
                    Dim PageInfo As New CLS_IntegradorPestanasInfo With {.BookId = TableId, .IdConfiguracion = IntegradorInfo.Id}
                    ' Searches by book id and integrador id so that an existing tab page is not
                    ' added twice.
                    Dim Pestanas As List(Of CLS_IntegradorPestanasInfo) = bal.FindBy(PageInfo)

                    ' Nothing and an empty list both mean no tab exists yet; the same PageInfo
                    ' used as search criteria is completed and saved.
                    If Pestanas Is Nothing OrElse Pestanas.Count <= 0 Then
                        PageInfo.BookId = TableId
                        PageInfo.IdConfiguracion = IntegradorInfo.Id
                        PageInfo.OrderIndex = 1
                        PageInfo.PageDescription = "Categorías"
                        PageInfo.PageName = "eCategorias"
                        PageInfo.RelationFieldName = "Trabajador.Id"
                        PageInfo.RelationType = CLS_IntegradorPestanasInfo.eRelationType.lnkField
                        bal.Save(PageInfo)
                    End If
                End If
                ' Returned whether or not the tab step ran, since a missing tbl_Trabajadores book
                ' only skips that step.
                Return IntegradorInfo
            End If
        End Function

        ''' <summary>
        ''' Returns the schedule stored under m_DefaultScheduleCode, creating it only when the
        ''' lookup returns Nothing. The new schedule is attached to the eTareas book and gets its
        ''' first help from GetOrCreateHelp. When eTareas is not registered, the result is Nothing,
        ''' and GetOrCreateDefaultIntegrador turns that into an error.
        ''' </summary>
        Public Function GetOrCreateDefaultSchedule() As CLS_ScheduleConfigInfo
            Dim Retorno As CLS_ScheduleConfigInfo = Nothing
            Dim scbal As New CLS_ScheduleConfigBAL
            Dim BookBal As New CLS_Book
            ' Only a Nothing result triggers creation; any returned object is used as it is,
            ' whatever its Id.
            Dim Schedule As CLS_ScheduleConfigInfo = scbal.GetScheduleConfig(m_DefaultScheduleCode)

            With BookBal
                If Not Schedule Is Nothing Then
                    Retorno = Schedule
                Else
                    ' The schedule belongs to the eTareas book, not to eTrabajador.
                    Dim BookId As Integer = .GetId("eTareas")
                    If BookId > 0 Then

                        ' Si la agenda no existe, la crea.
                        Schedule = New CLS_ScheduleConfigInfo
                        Schedule.BookId = BookId
                        Schedule.Code = m_DefaultScheduleCode
                        Schedule.Description = "Agenda Trabajador predeterminada"
                        ' This can insert the "eTrabajador" catalog help as a side effect; it
                        ' gives 0 if the eTrabajador book is missing.
                        Schedule.Help1Id = GetOrCreateHelp()
                        Schedule.Name = "Agenda para Trabajadores"
                        ' The id returned by Save is written back so callers can use the
                        ' schedule's Id straight away.
                        Schedule.Id = scbal.Save(Schedule)
                        Retorno = Schedule
                    End If
                End If
            End With

            ' Nothing when eTareas is not registered.
            Return Retorno
        End Function

        ''' <summary>
        ''' Returns the subset stored under m_DefaultSubsetCode, creating it over the eTrabajador
        ''' book when the lookup returns Nothing. The new subset allows editing and new records and
        ''' shows the email, Excel and preview buttons. When the book is missing, the result is
        ''' Nothing.
        ''' </summary>
        Public Function GetOrCreateDefaultSubset() As CLS_SubsetInfo
            Dim Retorno As CLS_SubsetInfo = Nothing
            Dim subsetBal As New InternalBooks.CLS_SubSet
            Dim BookBal As New CLS_Book
            ' As with the schedule, any non-Nothing result is returned as it is, with no check on
            ' its Id.
            Dim Subset As CLS_SubsetInfo = subsetBal.GetSubSetConfiguration(m_DefaultSubsetCode)

            With BookBal
                If Not Subset Is Nothing Then
                    Retorno = Subset
                Else
                    ' SourceId below takes this book id, tying the subset to the eTrabajador book.
                    Dim BookId As Integer = .GetId("eTrabajador")
                    If BookId > 0 Then

                        ' Si el subconjunto no existe, lo crea.
                        Subset = New CLS_SubsetInfo
                        Subset.AllowEdit = True
                        Subset.AllowNew = True
                        Subset.Code = m_DefaultSubsetCode
                        Subset.DisplayEmailButton = True
                        Subset.DisplayExcelButton = True
                        Subset.DisplayPreviewButton = True
                        Subset.SourceId = BookId
                        ' Marks SourceId as a book id rather than another kind of source.
                        Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.Book
                        Subset.Title = "eSubconjuntoTrabajador"

                        ' Writing the saved id back lets GetOrCreateDefaultIntegrador link the
                        ' subset by Id right after creation.
                        Subset.Id = subsetBal.Save(Subset)
                        Retorno = Subset
                    End If
                End If
            End With

            ' Nothing only when the eTrabajador book is not registered.
            Return Retorno
        End Function

    End Class
End Namespace
