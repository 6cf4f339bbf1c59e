Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Business-layer class for the end-user default book. Contact reads and writes are handed to
    ''' one CLS_EndUserDAL instance. The book structure, field layout, help record and welcome email
    ''' template are built or checked here.
    ''' </summary>
    Public Class EndUser
        Inherits CLS_BaseDefaultBook
        ''' <summary>
        ''' Shadows hides the base class's BookName member by name. Code that reads BookName through
        ''' a CLS_BaseDefaultBook reference still gets the base value, not "eEndUser". The
        ''' overridden Book_Name property below returns a looked-up string instead of this constant.
        ''' </summary>
        Public Shadows Const BookName As String = "eEndUser"

        ''' <summary>
        ''' Every contact query, save and help-table call on an instance goes through this one DAL
        ''' object. The ConnectionString property reads and writes the DAL's connection string
        ''' directly, so whatever is set there is what these calls use.
        ''' </summary>
        Private _Data As CLS_EndUserDAL = New CLS_EndUserDAL

        Protected Const WelcomeEmailTemplateName As String = "Publecom_WelcomeUser"
        Public Const TemplateVersion As String = "4.2.7.2"
        Public Const Book_Description As String = "Usuarios finales"


        Public Sub New()
            MyBase.New()
            ' The instance ends up with its own data-access object, created after the base
            ' constructor has run. Nothing here assigns a connection string; that is left to the
            ' ConnectionString property before any data call.
            _Data = New CLS_EndUserDAL
        End Sub

        ''' <summary>
        ''' There is no separate copy of the value on EndUser; get and set go straight to _Data.
        ''' SendWelcomeEmail and VerifyWelcomeUserEmailTemplate copy this value into the email
        ''' object they create, so it must be set before calling them.
        ''' </summary>
        Public Overloads Property ConnectionString As String
            Get
                Return _Data.ConnectionString
            End Get
            Set(ByVal value As String)
                _Data.ConnectionString = value
            End Set
        End Property


        ''' <summary>
        ''' Looks up one contact by its numeric Id. What comes back when no row matches is decided
        ''' by the DAL.
        ''' </summary>
        Public Overloads Function GetContactInfo(ByVal Id As Integer) As CLS_ContactUserInfo
            Return _Data.GetContactInfo(Id)
        End Function
        ''' <summary>
        ''' Devuelve un contacto con el nombre de usuario recibido como parámetro.
        ''' </summary>
        ''' <param name="UserName">Nombre de usuario.</param>
        Public Overloads Function GetContactInfo(ByVal UserName As String) As CLS_ContactUserInfo
            ' Same lookup keyed by user name. No check is made on the name before it reaches the
            ' DAL.
            Return _Data.GetContactInfo(UserName)
        End Function


        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Obtener Lista de clientes 
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Function GetContactsList() As List(Of CLS_ContactUserInfo)
            ' Returns the DAL's full contact list as it comes back, with no filtering or ordering
            ' applied here.
            Return _Data.GetContactsList()
        End Function

        Public Overloads Function GetContactInfo(ByVal UserName As String,
                                                 ByVal Password As String) As CLS_ContactUserInfo
            ' Both credentials are passed to the DAL, which does the matching. Neither value is
            ' checked or transformed here.
            Return _Data.GetContactInfo(UserName, Password)
        End Function


        ''' <summary>
        ''' Devuelve un contacto con la ClaveCliente recibida como parámetro.
        ''' </summary>
        ''' <param name="ClaveCliente">Clave del cliente.</param>
        Public Function GetContactInfoByClaveCliente(ByVal ClaveCliente As Integer) As CLS_ContactUserInfo
            ' Looks up by ClaveCliente rather than by Id. Both lookups resolve in the DAL.
            Return _Data.GetContactInfoByClaveCliente(ClaveCliente)
        End Function


        Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Integer) As DataTable
            ' Passes a directory code and book id through to the DAL. The parameterless overload
            ' further down calls a different DAL method.
            Return _Data.GetSimpleHelpTable(DirectoryCode, BookId)
        End Function

        Public Function Save(ByVal Contact As CLS_ContactUserInfo) As Integer
            ' An Id of 0 marks a new contact: the DAL's Insert result is returned, presumably the
            ' new id. Any other Id, negative included, is treated as existing, and the DAL's
            ' Update result is returned. Example: a contact with Id 0 goes to Insert; if that
            ' yields 57, a later Save of the same contact with Id 57 goes to Update.
            Try
                If Contact IsNot Nothing Then
                    If Contact.Id = 0 Then
                        Dim ContactId As Integer = _Data.Insert(Contact)
                        Return ContactId
                    Else
                        Dim UpdateResult As Integer = _Data.Update(Contact)
                        Return UpdateResult
                    End If
                Else
                    ' This is thrown inside the Try, so a Nothing contact is caught by the handler
                    ' below. It is re-thrown with its text wrapped in the save-error format, so
                    ' callers never see this message on its own.
                    Throw New Exception(ResourceStrings2.Lookup(889376375))
                End If
            Catch ex As Exception
                ' Every failure, DAL exceptions included, is written to the console and re-thrown
                ' as a plain Exception carrying only the formatted text. The original exception is
                ' not attached as InnerException, so its type and stack trace do not reach the
                ' caller.
                Dim message As String = String.Format(ResourceStrings2.Lookup(889421878), ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        Public Function UserConfigurationIsValid(ByVal Contact As CLS_ContactUserInfo) As Boolean
            ' Checks Email, Name, Password and UserName in that order and stops at the first value
            ' that is Nothing or empty. The function either returns True or throws; it never
            ' returns False. A Nothing contact fails on the first property read and is reported
            ' through the same handler.
            Try
                With Contact
                    'validar email existence
                    If String.IsNullOrEmpty(Contact.Email) Then
                        Throw New Exception(ResourceStrings2.Lookup(889422286))

                    End If

                    'Validar name
                    If String.IsNullOrEmpty(.Name) Then
                        Throw New Exception(ResourceStrings2.Lookup(889422216))
                    End If

                    'Validar password
                    If String.IsNullOrEmpty(.Password) Then
                        Throw New Exception(ResourceStrings2.Lookup(889422153))
                    End If

                    'validate userName existence
                    If String.IsNullOrEmpty(.UserName) Then
                        Throw New Exception(ResourceStrings2.Lookup(889422088))
                    End If

                    ' Reached only when all four values are non-empty. Format and length are not
                    ' checked here; UserIsValid and PasswordIsValid hold the length rules
                    ' separately.
                    Return True
                End With

            Catch ex As Exception
                ' The field-specific message raised above is appended to a fixed looked-up prefix.
                ' The caller therefore sees the prefix followed by the text naming the missing
                ' value.
                Dim message As String = ResourceStrings2.Lookup(889423574) & ex.Message
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function


        Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_ContactUserInfo)
            ' Returns quietly, sending nothing, when the contact has no email or when no template
            ' is found under the looked-up name. An exception is raised only for a Nothing contact
            ' or for a failure while fetching or sending. VerifyWelcomeUserEmailTemplate creates
            ' the template this depends on.
            Try
                If Contact IsNot Nothing Then
                    With Contact
                        If Not String.IsNullOrEmpty(.Email) Then
                            ' Get Template
                            Dim EmailBO As CLS_EmailTemplate = New CLS_EmailTemplate()
                            ' The email object is new and has no connection until it receives this
                            ' instance's connection string. ConnectionString must therefore be set
                            ' on EndUser first.
                            EmailBO.ConnectionString = Me.ConnectionString

                            ' The template name key is the same one VerifyWelcomeUserEmailTemplate
                            ' searches for and saves under. Changing one without the other breaks
                            ' the pairing.
                            Dim EmailTemplate As CLS_EmailTemplateInfo = EmailBO.GetEmailTemplate(ResourceStrings2.Lookup(889423489))
                            If EmailTemplate IsNot Nothing Then
                                ' Asignar campos con datos del contacto
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423518), CStr(.ClientId))
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423533), .Fax)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423544), .Name)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423434), .Password)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423444), .Telephone)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423465), .UserName)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423487), .Email)

                                ' Asignar destinatario
                                Dim Recipients As New List(Of String)
                                ' The contact's own address is the only recipient.
                                Recipients.Add(.Email)

                                ' Enviar correo de bienvenida
                                EmailBO.SendEmail(EmailTemplate, Recipients)
                            End If
                        End If
                    End With
                Else
                    Throw New Exception(ResourceStrings2.Lookup(889376375))
                End If
            Catch ex As Exception
                ' The prefix is concatenated, not formatted, so the inner message follows it
                ' directly. As in Save, only the text survives into the new exception.
                Dim message As String = ResourceStrings2.Lookup(889423415) & ex.Message
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Sub

        Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_ContactUserInfo,
                      ByVal GeneralConfig As CLS_WelraviaConfigurationInfo)
            ' Same steps as the single-argument overload, except that GeneralConfig is handed on
            ' to SendEmail. The placeholder substitutions are duplicated, so a change to them has
            ' to be made in both overloads.
            Try
                If Contact IsNot Nothing Then
                    With Contact
                        If Not String.IsNullOrEmpty(.Email) Then
                            ' Get Template
                            Dim EmailBO As CLS_EmailTemplate = New CLS_EmailTemplate()
                            EmailBO.ConnectionString = Me.ConnectionString

                            Dim EmailTemplate As CLS_EmailTemplateInfo = EmailBO.GetEmailTemplate(ResourceStrings2.Lookup(889423489))
                            If EmailTemplate IsNot Nothing Then
                                ' Asignar campos con datos del contacto
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423518), CStr(.ClientId))
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423533), .Fax)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423544), .Name)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423434), .Password)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423444), .Telephone)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423465), .UserName)
                                EmailTemplate.Body = Replace(EmailTemplate.Body, ResourceStrings2.Lookup(889423487), .Email)

                                ' Asignar destinatario
                                Dim Recipients As New List(Of String)
                                Recipients.Add(.Email)

                                ' Enviar correo de bienvenida
                                EmailBO.SendEmail(EmailTemplate, Recipients, GeneralConfig)
                            End If
                        End If
                    End With
                Else
                    Throw New Exception(ResourceStrings2.Lookup(889376375))
                End If
            Catch ex As Exception
                Dim message As String = ResourceStrings2.Lookup(889423415) & ex.Message
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Sub

        Public Overloads Function GetContactInfo(ByVal ContactId As Integer, ByVal BookId As Integer) As CLS_ContactUserInfo
            ' Looks up a contact within a given book. The pairing of ContactId and BookId is
            ' resolved by the DAL.
            Return _Data.GetContactInfo(ContactId, BookId)
        End Function

        ''' <summary>
        ''' Retorna la coleccion de campos de la el Libro EndUser (Definicion Coordenadas).
        ''' </summary>
        Public Shared Function EndUserFieldCollection() As CLS_Template_Field_Collection
            ' Shared and independent of instance state: each call builds a fresh collection of 24
            ' field definitions, in the order they are added here. GetEndUserBookStructure uses it
            ' as the template's Fields. Every field is placed in section "E". Any error while
            ' building is logged and re-thrown wrapped in a looked-up format.
            Try
                Dim fields As New CLS_Template_Field_Collection

                Dim fieldInfo As New CLS_Template_Fields
                fieldInfo = New CLS_Template_Fields

                ' Coord_X and Coord_Y place the field on the layout, TabIndex sets its tab
                ' position, Width its display width and Length its maximum size. This first field
                ' sits at x=1, y=13, is 300 wide and takes up to 300 characters. It is one of only
                ' two mandatory fields.
                fieldInfo.Coord_X = 1
                fieldInfo.Coord_Y = 13
                fieldInfo.Description = ResourceStrings2.Lookup(889378619)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432792)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889378014)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = True
                fieldInfo.Length = 300
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 0
                fieldInfo.Width = 300

                fields.Add(fieldInfo)


                fieldInfo = New CLS_Template_Fields
                ' Properties left unassigned on a field, such as Hide here or Width on several
                ' later fields, keep whatever default CLS_Template_Fields gives them.
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 237
                fieldInfo.Description = ResourceStrings2.Lookup(889336885)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432822)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432742)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 200
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 10
                fieldInfo.Width = 150

                fields.Add(fieldInfo)


                fieldInfo = New CLS_Template_Fields
                ' Hidden and read-only. Its FieldType comes from a different key than the text
                ' fields around it, and its Length is 15.
                fieldInfo.Coord_X = 5
                fieldInfo.Coord_Y = 5
                fieldInfo.Description = ResourceStrings2.Lookup(889364656)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432759)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889364408)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378607)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 15
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = True
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 2
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                ' Contraseña
                fieldInfo = New CLS_Template_Fields
                ' isPassword is set only on this field. It is also hidden and read-only.
                fieldInfo.Coord_X = 305
                fieldInfo.Coord_Y = 5
                fieldInfo.Description = ResourceStrings2.Lookup(889432655)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432670)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889361469)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.isPassword = True
                fieldInfo.Length = 100
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = True
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 4
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' Its FieldName key is the one VerifyHelpinFields searches for in section "E", so
                ' this field receives the end-user help id. Changing its FieldName key or section
                ' breaks that link. Fields using FieldType key 889378241, like this one, are the
                ' only ones given a non-empty Letter.
                fieldInfo.Coord_X = 5
                fieldInfo.Coord_Y = 45
                fieldInfo.Description = ResourceStrings2.Lookup(889347260)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432696)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889351797)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378241)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 0
                fieldInfo.Letter = ResourceStrings2.Lookup(889378252)
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 16
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' IsEmail is set to True on six consecutive fields starting here. What the flag
                ' enforces is decided by the code that reads the template.
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 36
                fieldInfo.Description = ResourceStrings2.Lookup(889432618)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432634)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889433045)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.IsEmail = True
                fieldInfo.Length = 400
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 2
                fieldInfo.Width = 250
                fieldInfo.Hide = False

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 58
                fieldInfo.Description = ResourceStrings2.Lookup(889348744)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889433056)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432976)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.IsEmail = True
                fieldInfo.Length = 400
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 3
                fieldInfo.Width = 112
                fieldInfo.Hide = False

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' Length is 0 on this and the other Letter-bearing fields that have no explicit
                ' size.
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 103
                fieldInfo.Description = ResourceStrings2.Lookup(889348690)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432993)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432923)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378241)
                fieldInfo.isMandatory = False
                fieldInfo.IsEmail = True
                fieldInfo.Length = 0
                fieldInfo.Letter = ResourceStrings2.Lookup(889379669)
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 5
                fieldInfo.Hide = False

                fields.Add(fieldInfo)


                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 82
                fieldInfo.Description = ResourceStrings2.Lookup(889432932)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432951)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432864)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.IsEmail = True
                fieldInfo.Length = 100
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 4
                fieldInfo.Hide = False

                fields.Add(fieldInfo)
                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 500
                fieldInfo.Coord_Y = 85
                fieldInfo.Description = ResourceStrings2.Lookup(889348794)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432877)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432292)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378241)
                fieldInfo.isMandatory = False
                fieldInfo.IsEmail = True
                fieldInfo.Length = 100
                fieldInfo.Letter = ResourceStrings2.Lookup(889367579)
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 36
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' The second of the two mandatory fields. Its Length of 500 is the largest in the
                ' collection, shared only with the multi-line field below.
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 261
                fieldInfo.Description = ResourceStrings2.Lookup(889446708)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432310)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889361450)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = True
                fieldInfo.IsEmail = True

                fieldInfo.Length = 500
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 11
                fieldInfo.Width = 350

                fields.Add(fieldInfo)
                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 125
                fieldInfo.Description = ResourceStrings2.Lookup(889432222)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432239)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432139)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False

                fieldInfo.Length = 200
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 6
                fieldInfo.Width = 112

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 147
                fieldInfo.Description = ResourceStrings2.Lookup(889337073)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432239)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432155)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False

                fieldInfo.Length = 200
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 7
                fieldInfo.Hide = False

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 170
                fieldInfo.Description = ResourceStrings2.Lookup(889432170)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432186)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432103)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False

                fieldInfo.Length = 200
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 8
                fieldInfo.Hide = False

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' Description and FieldName use the same lookup key here, as they do on two later
                ' fields.
                fieldInfo.Coord_X = 102
                fieldInfo.Coord_Y = 378
                fieldInfo.Description = ResourceStrings2.Lookup(889349111)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432119)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889349111)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False

                fieldInfo.Length = 200
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 56
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 500
                fieldInfo.Coord_Y = 125
                fieldInfo.Description = ResourceStrings2.Lookup(889432520)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432540)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432454)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 200
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.Hide = True
                fieldInfo.TabIndex = 60

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' This field and the next share Coord_X 5 and Coord_Y 145, and both are hidden.
                ' TabIndex values repeat across the collection (56 and 60 appear more than once),
                ' so TabIndex alone does not give a strict order.
                fieldInfo.Coord_X = 5
                fieldInfo.Coord_Y = 145
                fieldInfo.Description = ResourceStrings2.Lookup(889348316)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432475)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889348250)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378241)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 0
                fieldInfo.Letter = ResourceStrings2.Lookup(889367941)
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 56
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 5
                fieldInfo.Coord_Y = 145
                fieldInfo.Description = ResourceStrings2.Lookup(889432496)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889432392)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889432345)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378241)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 50
                fieldInfo.Letter = ResourceStrings2.Lookup(889367923)
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 60
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 5
                fieldInfo.Coord_Y = 165
                fieldInfo.Description = ResourceStrings2.Lookup(889432366)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889433803)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889433852)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 50

                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 60
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 216
                fieldInfo.Description = ResourceStrings2.Lookup(889433744)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889433771)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889347260)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False

                fieldInfo.Length = 50
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 9
                fieldInfo.Hide = False

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 0
                fieldInfo.Coord_Y = 281
                fieldInfo.Description = ResourceStrings2.Lookup(889433688)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889433700)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889433688)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889376154)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 500
                ' MultiLine is set only on this field.
                fieldInfo.MultiLine = True
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 13
                fieldInfo.Hide = False

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 5
                fieldInfo.Coord_Y = 305
                fieldInfo.Description = ResourceStrings2.Lookup(889433615)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889433629)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889434057)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378241)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 50
                fieldInfo.Letter = ResourceStrings2.Lookup(889367923)
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 60
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                fieldInfo.Coord_X = 200
                fieldInfo.Coord_Y = 0
                fieldInfo.Description = ResourceStrings2.Lookup(889349040)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889434073)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889349040)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889378607)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 50
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 65
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                fieldInfo = New CLS_Template_Fields
                ' The last field has the highest TabIndex, 70. Its FieldType key is used nowhere
                ' else in the collection.
                fieldInfo.Coord_X = 200
                fieldInfo.Coord_Y = 25
                fieldInfo.Description = ResourceStrings2.Lookup(889434106)
                fieldInfo.Documentation = ResourceStrings2.Lookup(889434001)
                fieldInfo.FieldName = ResourceStrings2.Lookup(889434038)
                fieldInfo.FieldType = ResourceStrings2.Lookup(889343559)
                fieldInfo.isMandatory = False
                fieldInfo.Length = 50
                fieldInfo.Letter = String.Empty
                fieldInfo.Read_Only = False
                fieldInfo.SectionType = "E"c
                fieldInfo.TabIndex = 70
                fieldInfo.Hide = True

                fields.Add(fieldInfo)

                Return fields

            Catch ex As Exception
                ' The formatted text replaces the original exception; the caller gets only the
                ' message.
                Dim Message As String = String.Format(ResourceStrings2.Lookup(889423830), ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)

            End Try

        End Function


        Public Function GetEndUserBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            ' Builds the book description (CLS_BookInfo) and its template, then packages them with
            ' AssemblyName and a looked-up version string into a CLS_BookStructure. Nothing is
            ' saved by this method.
            Try
                Dim Version As String = ResourceStrings2.Lookup(889423868)
                Dim Book As CLS_BookInfo
                Dim Template As CLS_Template

                ' The book model Info
                Book = New CLS_BookInfo
                ' A new book starts with both its initial and current folio at 1.
                Book.ActualFolio = 1
                Book.InitialFolio = 1
                ' LastUser comes from the global gUsuario, which must be populated before this
                ' runs.
                Book.LastUser = gUsuario.Login
                ' Name and HeaderTableName use the same lookup key that Book_Name, GetOrCreateHelp
                ' and VerifyHelpinFields use to identify the book. Changing that key here without
                ' the others separates the structure from the help and field-linking code.
                Book.Name = ResourceStrings2.Lookup(889351836)
                Book.HeaderTableName = ResourceStrings2.Lookup(889351836)
                Book.DetailTableName = ResourceStrings2.Lookup(889433928)
                Book.Description = ResourceStrings2.Lookup(889351781)

                Book.Status = CLS_BookInfo.eStatus.Active
                ' Created as active and marked as an internal book.
                Book.IsInternalBook = True

                ' The templateInfo and definition for the new Default Book 
                Template = New CLS_Template
                Template.Description = ResourceStrings2.Lookup(889351836)
                ' The field list comes from EndUserFieldCollection, so layout edits there flow
                ' into every structure built here.
                Template.Fields = EndUserFieldCollection()
                ' Template.Version and the structure's Version come from two separate lookup keys.
                Template.Version = ResourceStrings2.Lookup(889445343)
                Template.TemplateType = CLS_TemplateInfo.eType.DefaultBooks
                Dim BookStructure As New CLS_BookStructure(AssemblyName, Book, Version, Template)
                Return BookStructure

            Catch ex As Exception
                Dim Message As String = String.Format(ResourceStrings2.Lookup(889423624),
                                                     ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)

            End Try

        End Function


        Public Function FindBy(ByVal User As CLS_ContactUserInfo) As List(Of CLS_ContactUserInfo)
            ' Takes an example contact and returns the DAL's matches. UserExists, UserIsValid and
            ' EmailExists each build a contact with one property set and rely on this same DAL
            ' call.
            Return _Data.FindBy(User)
        End Function


        Public Function GetSimpleHelpTable() As DataTable
            ' Parameterless counterpart of the help-table overload above, using the DAL's own
            ' defaults.
            Return _Data.GetSimpleHelpTable()
        End Function

        Public Function GetReport(ByVal User As String, ByVal Name As String, ByVal Company As String) As DataTable
            ' The three filter strings go to the DAL unchanged; how they match is decided there.
            Return _Data.GetReport(User, Name, Company)
        End Function

        '''' <summary>
        ''''      Metodo que dado un Nombre de Usuario, regresa Verdadero si existe el Nombre
        ''''      de Usuario y si no existe, regresa Falso.
        '''' </summary>
        '''' <param name="UserName"></param>
        Public Function UserExists(ByVal UserName As String) As Boolean
            Try

                ' Returns True when FindBy yields at least one contact. When the result is Nothing
                ' or empty, control reaches End Function and the Boolean default False is
                ' returned. An empty or Nothing UserName throws inside the Try, so it comes back
                ' wrapped with the looked-up prefix.
                If Not String.IsNullOrEmpty(UserName) Then

                    Dim User As New CLS_ContactUserInfo
                    With User


                        ' Only UserName is set on the probe contact; every other property keeps
                        ' its default when passed to FindBy.
                        .UserName = UserName

                        Dim UsersList As List(Of CLS_ContactUserInfo) = _Data.FindBy(User)
                        If UsersList IsNot Nothing Then
                            If UsersList.Count > 0 Then
                                Return True
                            End If
                        End If
                    End With


                Else
                    Throw New Exception(ResourceStrings2.Lookup(889423669))
                End If
            Catch ex As Exception
                Dim message As String = ResourceStrings2.Lookup(889423068) & ex.Message
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        '''' <summary>
        ''''      Metodo que dado un Email, regresa Verdadero si existe el Email
        ''''      y si no existe, regresa Falso.
        '''' </summary>
        '''' <param name="Email"></param>
        Public Function EmailExists(ByVal Email As String) As Boolean

            ' Unlike UserExists, this method has no Try. The exception for an empty Email
            ' therefore reaches the caller with its own message, and FindBy errors pass through
            ' unwrapped.
            If Not String.IsNullOrEmpty(Email) Then
                Dim AuxList As List(Of CLS_ContactUserInfo) = _Data.FindBy(New CLS_ContactUserInfo With {.Email = Email})
                If AuxList IsNot Nothing AndAlso AuxList.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Throw New Exception(ResourceStrings2.Lookup(889423669))
            End If


        End Function

        Public Function UserIsValid(ByVal UserName As String) As Boolean
            Try

                If Not String.IsNullOrEmpty(UserName) Then
                    'validar lenght
                    If UserName.Length >= 6 AndAlso UserName.Length <= 15 Then
                        Dim User As New CLS_ContactUserInfo
                        With User


                            .UserName = UserName

                            Dim UsersList As List(Of CLS_ContactUserInfo) = _Data.FindBy(User)
                            If UsersList IsNot Nothing Then
                                If UsersList.Count > 0 Then
                                    Return True
                                End If
                            End If
                        End With
                    End If


                Else
                    ' A Nothing or empty name throws and is wrapped with the same prefix
                    ' UserExists uses.
                    Throw New Exception(ResourceStrings2.Lookup(889423669))
                End If
                ' Reached for out-of-range lengths and for names with no match alike, so False
                ' does not tell the two apart.
                Return False
            Catch ex As Exception
                Dim message As String = ResourceStrings2.Lookup(889423068) & ex.Message
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        ''' <summary>
        ''' Shared and makes no data call. Both bounds are strict, so valid lengths are 9 through
        ''' 14: an 8-character or a 15-character password fails. Out-of-range values reach End
        ''' Function and return the Boolean default False. Only Nothing or empty throws, wrapped
        ''' through String.Format.
        ''' </summary>
        Public Shared Function PasswordIsValid(ByVal Password As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(Password) Then
                    If Password.Length > 8 AndAlso Password.Length < 15 Then
                        Return True
                    End If
                Else
                    Throw New Exception(ResourceStrings2.Lookup(889423669))
                End If

            Catch ex As Exception
                Dim message As String = String.Format(ResourceStrings2.Lookup(889423097), ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        ''' <summary>
        ''' Looks for the welcome template under the same name key SendWelcomeEmail uses. A new one
        ''' is saved from looked-up name, display name, sender, subject and body only when none is
        ''' found or the one found has an Id of 0 or less. ConnectionString must be set first, since
        ''' the new email object copies it from this instance.
        ''' </summary>
        Public Sub VerifyWelcomeUserEmailTemplate()
            Try

                Dim EmailBO As CLS_EmailTemplate = New CLS_EmailTemplate()
                EmailBO.ConnectionString = Me.ConnectionString
                Dim EmailTemplate As CLS_EmailTemplateInfo = EmailBO.GetEmailTemplate(ResourceStrings2.Lookup(889423489))

                If EmailTemplate Is Nothing OrElse EmailTemplate.Id <= 0 Then
                    Dim WelcomeEmailTemplate As CLS_EmailTemplateInfo = New CLS_EmailTemplateInfo With {
                                                                        .Name = ResourceStrings2.Lookup(889423489),
                                                                        .DisplayName = ResourceStrings2.Lookup(889423006),
                                                                        .EmailSender = ResourceStrings2.Lookup(889423021),
                                                                        .Subject = ResourceStrings2.Lookup(889422923),
                                                                        .Body = ResourceStrings2.Lookup(889422944)}
                    EmailBO.Save(WelcomeEmailTemplate)
                End If


            Catch ex As Exception
                Dim message As String = String.Format(ResourceStrings2.Lookup(889424760), ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Sub

        ''' <summary>
        ''' Shared: it creates its own CLS_Book and CLS_HELP objects and does not use this class's
        ''' DAL or ConnectionString. It returns the id of the end-user help record, inserting one
        ''' when none with the looked-up description exists. If the book is not found (Id of 0 or
        ''' less), nothing is searched or inserted and the Integer default 0 is returned.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Try

                Dim oCLS_BOOK As New CLS_Book
                Dim Id As Integer = oCLS_BOOK.GetId(ResourceStrings2.Lookup(889351836))
                ' The value comes from GetHeaderTableName for the book's name key and is stored as
                ' the help record's TableName when a record is inserted.
                Dim EndUserDetailTable As String = eBOOK.DataLayer.Functions.GetHeaderTableName(ResourceStrings2.Lookup(889351836))
                ' Solo si el libro existe (Id > 0)
                If Id > 0 Then
                    Dim CLS_TAB_EST_DAL As New eBook.DataLayer.CLS_HELP
                    Dim tabest As New EntityObjects.CLS_TabEstInfo
                    Dim coll As List(Of EntityObjects.CLS_TabEstInfo)
                    'Busco si ya existe un registro con la descripcion del error
                    With tabest
                        .Description = ResourceStrings2.Lookup(889424686)
                        ' Existence is judged by Description alone. The other values are assigned
                        ' only on the insert path, after the search, so they do not narrow it.
                        coll = CLS_TAB_EST_DAL.FindBy(tabest)
                        If coll Is Nothing OrElse coll.Count <= 0 Then
                            .Field1 = ResourceStrings2.Lookup(889378014)
                            ' Code fills the looked-up format with the book id as text; a book id
                            ' of 12 supplies "12". Field1 uses the same key as the first field's
                            ' FieldName in EndUserFieldCollection.
                            .Code = String.Format(ResourceStrings2.Lookup(889381410), Id.ToString())
                            .Header1 = ResourceStrings2.Lookup(889424065)
                            .TableName = EndUserDetailTable
                            Dim Help_Id As Integer = CLS_TAB_EST_DAL.Insert(tabest)
                            Return Help_Id
                        Else
                            ' When several records share the description, the first one returned
                            ' is used.
                            Return coll(0).Id
                        End If
                    End With
                End If

            Catch ex As Exception
                Dim message As String = String.Format(ResourceStrings2.Lookup(889424082), ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

#Region "Properties"

        Public Overrides ReadOnly Property Book_Name As String
            Get
                ' Looked up on each read from the same key used for the book's Name, not from the
                ' BookName constant.
                Return ResourceStrings2.Lookup(889351836)
            End Get
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Attaches the help record to the template field in section "E" of this book's template
        ''' whose FieldName key matches the fifth field of EndUserFieldCollection. GetOrCreateHelp
        ''' runs first so the help record exists before linking. Only the first match is changed,
        ''' and only if its HelpId is still 0, so a field already linked to other help is left
        ''' alone.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            Try

                Dim EndUserHelpId As Integer = GetOrCreateHelp()
                Dim Book As New BusinessLayer.CLS_Book
                ' If GetBook returns Nothing for the book name, reading TemplateId below throws,
                ' and the error is re-thrown through the handler.
                Dim oEndUserBookInfo As CLS_BookInfo = Book.GetBook(ResourceStrings2.Lookup(889351836))

                Dim FieldsCollection As CLS_Template_Field_Collection
                Dim Field As CLS_Template_Fields = New CLS_Template_Fields

                Field.FieldName = ResourceStrings2.Lookup(889351797)
                Field.SectionType = "E"c
                Field.TemplateId = oEndUserBookInfo.TemplateId

                FieldsCollection = CLS_Template_Fields.FindBy(Field)
                If FieldsCollection IsNot Nothing Then
                    If FieldsCollection.Count > 0 Then
                        Field = FieldsCollection.Item(0)

                        If Field.HelpId = 0 Then
                            Field.HelpId = EndUserHelpId
                            ' Save is called on the field object itself, not through this
                            ' instance's DAL.
                            Field.Save()
                        End If

                    End If
                End If

            Catch ex As Exception
                ' As elsewhere, the failure is logged and re-thrown as a new Exception that
                ' carries only the formatted message.
                Dim Message As String = String.Format(ResourceStrings2.Lookup(889424119), ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Sub

#End Region

    End Class
End Namespace
