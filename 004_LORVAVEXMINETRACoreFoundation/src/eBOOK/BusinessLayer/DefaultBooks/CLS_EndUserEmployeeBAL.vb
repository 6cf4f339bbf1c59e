Imports System.Collections.Generic
Imports system.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace eBook.BusinessLayer.DefaultBooks

    Public Class CLS_EndUserEmployeeBAL
        Inherits CLS_BaseDefaultBook
        ''' <summary>
        ''' Name used to look up, and if absent to create, the welcome email template. The second
        ''' SendWelcomeEmail overload and VerifyWelcomeUserEmailTemplate read it from here, but the
        ''' first overload passes the same text as a literal, so both places must change together.
        ''' </summary>
        Protected Const WelcomeEmailTemplateName = "Lanlavio_WelcomeUser"
        ''' <summary>
        ''' Book identifier. It becomes the book name, header table name and template description,
        ''' and it is the key for CLS_Book.GetId and GetBook. Changing it means lookups no longer
        ''' find a book created under the previous value.
        ''' </summary>
        Public Const BookName As String = "eEmployeeUser"
        ''' <summary>
        ''' Data access object that every query and save delegates to. The constructor replaces it
        ''' with a fresh instance, so any connection string set on the field-initialised one would
        ''' be lost.
        ''' </summary>
        Dim _eEmployeeDAL As New CLS_EndUserEmployeeDAL
        ''' <summary>
        ''' Stamped onto the generated template by GetEndUserEmployeeBookStructure.
        ''' </summary>
        Public Const TemplateVersion As String = "4.2.0.2"

        Public Sub New()
            MyBase.New()
            ' After construction the DAL has no connection string from this class, so
            ' ConnectionString must be set before any data or email call.
            _eEmployeeDAL = New CLS_EndUserEmployeeDAL
        End Sub

        ''' <summary>
        ''' The connection string is stored only in the DAL. The email methods copy it into each
        ''' CLS_EmailTemplate they create, so one setting serves both the contact data and the
        ''' templates.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _eEmployeeDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                _eEmployeeDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Every lookup below is a pass-through to the DAL. What comes back when nothing matches,
        ''' whether Nothing or an empty result, is decided there.
        ''' </summary>
        Public Function GetContactInfo(ByVal Id As Int32) As CLS_EmployeeUserInfo
            Return _eEmployeeDAL.GetContactInfo(Id)
        End Function

        Public Function GetContactInfo(ByVal UserName As String) As CLS_EmployeeUserInfo
            Return _eEmployeeDAL.GetContactInfo(UserName)
        End Function

        Public Function GetContactInfoByNumEmpleado(ByVal NumEmpleado As String) As CLS_EmployeeUserInfo
            Return _eEmployeeDAL.GetContactInfoByNumEmpleado(NumEmpleado)
        End Function

        Public Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
            Return _eEmployeeDAL.GetContactsList
        End Function

        ''' <summary>
        ''' The credential check happens entirely in the DAL; this layer adds no hashing or
        ''' validation of its own.
        ''' </summary>
        Public Function GetContactInfo(ByVal UserName As String, ByVal Password As String) As CLS_EmployeeUserInfo
            Return _eEmployeeDAL.GetContactInfo(UserName, Password)
        End Function

        Public Function GetContactInfoByClaveSupplier(ByVal ClaveSupplier As Int32) As CLS_EmployeeUserInfo
            Return _eEmployeeDAL.GetContactInfoByClaveSupplier(ClaveSupplier)
        End Function

        ''' <summary>
        ''' Help-table query filtered by directory code and book; the parameterless overload further
        ''' down returns the unfiltered version.
        ''' </summary>
        Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Int32) As DataTable
            Return _eEmployeeDAL.GetSimpleHelpTable(DirectoryCode, BookId)
        End Function



        ''' <summary>
        ''' Chooses insert or update by Id: 0 means a new contact and goes to Insert, and any other
        ''' value goes to Update. The DAL's return value is passed back unchanged. A Nothing contact
        ''' raises "E001", which the catch block rewraps, so the caller sees "Error al guardar el
        ''' contacto: E001". The rewrap keeps only the message, not the original exception.
        ''' </summary>
        Public Function Save(ByVal Contact As CLS_EmployeeUserInfo) As Int32
            Try
                If Not Contact Is Nothing Then

                    If Contact.Id = 0 Then

                        Return _eEmployeeDAL.Insert(Contact)
                    Else
                        Return _eEmployeeDAL.Update(Contact)
                    End If
                Else
                    Throw New Exception("E001")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al guardar el contacto: {0}", ex.Message))
                Throw New Exception(String.Format("Error al guardar el contacto: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Determines if the Contact Info meets the needed criterias 
        ''' for to be store as a Contact
        ''' </summary>
        ''' <param name="Contact">Represents a CLS_EmployeeUserInfo object</param>
        ''' <returns>Boolean</returns>
        Public Function UserConfigurationIsValid(ByVal Contact As CLS_EmployeeUserInfo) As Boolean
            ' Checks run in a fixed order: Email, Name, Password, UserName. The first empty one
            ' stops validation. The function never returns False; it either returns True or throws
            ' the wrapped message. A Nothing contact fails on the first property access and is
            ' wrapped the same way.
            Try
                With Contact
                    If String.IsNullOrEmpty(Contact.Email) Then Throw New Exception("Se necesita capturar el correo electrónico")
                    If String.IsNullOrEmpty(.Name) Then Throw New Exception("Se necesita el nombre de usuario")
                    If String.IsNullOrEmpty(.Password) Then Throw New Exception("Se necesita verificar la contraseña")
                    If String.IsNullOrEmpty(.UserName) Then Throw New Exception("Se necesita capturar el Usuario, este será el identificador del contacto")
                    Return True
                End With
            Catch ex As Exception
                Console.WriteLine("No se pudo validar el contacto: " + ex.Message)
                Throw New Exception("No se pudo validar el contacto: " + ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Allows to send a email to a Lanlavio End user
        ''' </summary>
        ''' <param name="Contact">Represents the Contact that is going to recive the mail</param>
        Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_EmployeeUserInfo)
            ' Only a Nothing contact is an error. A contact with no email, or a template name that
            ' finds no template, makes the method return without sending and without any signal to
            ' the caller.
            Try
                If Not Contact Is Nothing Then
                    Dim EditContact As CLS_EmployeeUserInfo = Contact
                    If Not String.IsNullOrEmpty(EditContact.Email) Then
                        Dim _EmailTemplateBAL As New CLS_EmailTemplate
                        _EmailTemplateBAL.ConnectionString = Me.ConnectionString

                        ' Fetches the template by a literal name, which must stay equal to
                        ' WelcomeEmailTemplateName.
                        Dim _EmailTemplate As CLS_EmailTemplateInfo = _EmailTemplateBAL.GetEmailTemplate("Lanlavio_WelcomeUser")
                        If Not _EmailTemplate Is Nothing Then
                            With _EmailTemplate
                                ' Each of the seven {{ token }} placeholders is substituted into
                                ' the body of the fetched template object. Tokens must match the
                                ' stored body exactly, including the spaces inside the braces. For
                                ' example, "Hola {{ nombre_usuario }}" with Name "Ana" becomes
                                ' "Hola Ana".
                                .Body = Replace(.Body, "{{ cve_usuario }}", EditContact.ClientId)
                                .Body = Replace(.Body, "{{ fax }}", EditContact.Fax)
                                .Body = Replace(.Body, "{{ nombre_usuario }}", EditContact.Name)
                                .Body = Replace(.Body, "{{ password }}", EditContact.Password)
                                .Body = Replace(.Body, "{{ telefono }}", EditContact.Telephone)
                                .Body = Replace(.Body, "{{ username }}", EditContact.UserName)
                                .Body = Replace(.Body, "{{ correo_usuario }}", EditContact.Email)
                                ' The recipient list always holds exactly one address, the
                                ' contact's own email.
                                Dim _ContactsEmails As New List(Of String)
                                _ContactsEmails.Add(EditContact.Email)
                                _EmailTemplateBAL.SendEmail(_EmailTemplate, _ContactsEmails)
                            End With
                        End If
                    End If
                    ' Clearing the local variable only drops this method's reference; the caller's
                    ' contact object is not changed.
                    EditContact = Nothing
                Else
                    Throw New Exception("E001")
                End If
            Catch ex As Exception
                Console.WriteLine("No se pudo enviar el correo de bienvenida al contacto: " + ex.Message)
                Throw New Exception("No se pudo enviar el correo de bienvenida al contacto: " + ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Allows to send a email to a Lanlavio End user
        ''' </summary>
        ''' <param name="Contact">Represents the Contact that is going to recive the mail</param>
        Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_EmployeeUserInfo, ByVal GeneralConfig As CLS_WelraviaConfigurationInfo)
            ' Same flow as the single-argument overload, but it takes the template name from the
            ' constant and hands GeneralConfig to SendEmail. Any change to the placeholder list
            ' has to be made in both overloads.
            Try
                If Not Contact Is Nothing Then
                    Dim EditContact As CLS_EmployeeUserInfo = Contact
                    If Not String.IsNullOrEmpty(EditContact.Email) Then
                        Dim _EmailTemplateBAL As New CLS_EmailTemplate
                        _EmailTemplateBAL.ConnectionString = Me.ConnectionString
                        Dim _EmailTemplate As CLS_EmailTemplateInfo = _EmailTemplateBAL.GetEmailTemplate(CLS_EndUserEmployeeBAL.WelcomeEmailTemplateName)
                        If Not _EmailTemplate Is Nothing Then
                            With _EmailTemplate
                                .Body = Replace(.Body, "{{ cve_usuario }}", EditContact.ClientId)
                                .Body = Replace(.Body, "{{ fax }}", EditContact.Fax)
                                .Body = Replace(.Body, "{{ nombre_usuario }}", EditContact.Name)
                                .Body = Replace(.Body, "{{ password }}", EditContact.Password)
                                .Body = Replace(.Body, "{{ telefono }}", EditContact.Telephone)
                                .Body = Replace(.Body, "{{ username }}", EditContact.UserName)
                                .Body = Replace(.Body, "{{ correo_usuario }}", EditContact.Email)
                                Dim _ContactsEmails As New List(Of String)
                                _ContactsEmails.Add(EditContact.Email)

                                ' The only difference in the send step is that GeneralConfig is
                                ' passed through to SendEmail.
                                _EmailTemplateBAL.SendEmail(_EmailTemplate, _ContactsEmails, GeneralConfig)

                            End With
                        End If
                    End If
                    EditContact = Nothing
                Else
                    Throw New Exception("E001")
                End If
            Catch ex As Exception
                Console.WriteLine("No se pudo enviar el correo de bienvenida al contacto: " + ex.Message)
                Throw New Exception("No se pudo enviar el correo de bienvenida al contacto: " + ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Lookup scoped to a contact id within a given book id.
        ''' </summary>
        Public Function GetContactInfo(ByVal ContactId As Int32, ByVal BookId As Int32) As CLS_EmployeeUserInfo
            Return _eEmployeeDAL.GetContactInfo(ContactId, BookId)
        End Function

        ''' <summary>
        ''' Builds the template field list. Two fixed fields come first, First4Fields and Domicilio,
        ''' followed by every field from EndUser.EndUserFieldCollection(). It is Shared, so it needs
        ''' no connection, and GetEndUserEmployeeBookStructure uses it for the template definition.
        ''' </summary>
        Shared Function EndUserEmployeeFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim _Fields As New CLS_Template_Field_Collection

                'Populate values for known external fields
                Dim _Field As New CLS_Template_Fields
                ' Each field gets its own new instance before it is added, so collection entries
                ' never share one object. The instance created on the declaration line is
                ' discarded here.
                _Field = New CLS_Template_Fields
                _Field.BaseField = 0
                _Field.Coord_X = 0
                _Field.Coord_Y = 0
                _Field.Description = "First4Fields"
                _Field.FieldName = "First4Fields"
                _Field.FieldType = "T"
                _Field.isMandatory = True
                ' Length 20 is the capture limit for the field; Width 112 is its display size, and
                ' the two are set independently.
                _Field.Length = 20
                _Field.Letter = String.Empty
                _Field.Read_Only = False
                _Field.SectionType = "E"

                _Field.SpecialValidation = "ValidUserName" 'La validación sólo se hace en la captura del usuario
                _Field.TabIndex = 0
                _Field.Width = 112
                _Field.Hide = False

                _Fields.Add(_Field)

                _Field = New CLS_Template_Fields
                _Field.BaseField = 0
                _Field.Coord_X = 0
                ' Coord_Y 120 and TabIndex 16 position Domicilio below the first field.
                ' VerifyHelpinFields later finds this field by FieldName "Domicilio" and
                ' SectionType "E", so changing either value breaks that lookup.
                _Field.Coord_Y = 120
                _Field.Description = "Domicilio"
                _Field.Documentation = "Domicilio"
                _Field.FieldName = "Domicilio"
                _Field.FieldType = "T"
                _Field.isMandatory = True
                _Field.Length = 300
                _Field.Letter = String.Empty
                _Field.Read_Only = False
                _Field.SectionType = "E"
                _Field.TabIndex = 16
                _Field.Width = 437
                _Fields.Add(_Field)

                'Add dynamic fields
                For Each _MixedField As CLS_Template_Fields In EndUser.EndUserFieldCollection()
                    ' The dynamic fields are appended after the two fixed ones, so they always
                    ' follow them in the returned collection.
                    _Fields.Add(_MixedField)
                Next
                Return _Fields
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al generar la estructura de campos: {0}", ex.Message))
                Throw New Exception(String.Format("Error al generar la estructura de campos: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Assembles the book definition. Folios start at 1, LastUser is the login held in the
        ''' global user object at the moment of the call, and the template is built fresh from
        ''' EndUserEmployeeFieldCollection and tagged with TemplateVersion as a Directory template.
        ''' </summary>
        Public Function GetEndUserEmployeeBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                ' A fixed script text is passed to the CLS_BookStructure constructor together with
                ' the book and template.
                Dim _Script As String = "Script for field"
                Dim _Book As New CLS_BookInfo
                With _Book
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                    .Name = BookName
                    .HeaderTableName = BookName
                    .Description = "Libro de Directorio de Empleados"
                    .Status = CLS_BookInfo.eStatus.Synchronized 'Se establece como sincronizado, no tiene necesidad de Tipo de Hojas, con lo que se estructura el libro y se crean tablas, no requieren configuraciones especiales
                    .IsInternalBook = True 'esta marca indica que el sistema puede editar plantillas del libro al actualizar de acuerdo a los cambios del paquete del sistema
                End With
                Dim _Template As New CLS_Template
                With _Template
                    .Description = BookName
                    .Fields = CLS_EndUserEmployeeBAL.EndUserEmployeeFieldCollection()
                    .Version = CLS_EndUserEmployeeBAL.TemplateVersion 'Este es un campo usado solo para verificaciones futuras y controlar la actualizacion de las plantillas
                    .TemplateType = CLS_TemplateInfo.eType.Directory
                End With

                ' AssemblyName is passed through untouched to the resulting structure.
                Return New CLS_BookStructure(AssemblyName, _Book, _Script, _Template)

            Catch ex As Exception
                Console.WriteLine(String.Format("Error al crear la estructura del libro: {0}", ex.Message))
                Throw New Exception(String.Format("Error al crear la estructura del libro: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Takes an example object as the search filter. The existence checks below fill a single
        ''' property on a fresh CLS_EmployeeUserInfo and pass it here.
        ''' </summary>
        Public Function FindBy(ByVal User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
            Return _eEmployeeDAL.FindBy(User)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return _eEmployeeDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Report query by user, name and company; how empty arguments are treated is decided in
        ''' the DAL.
        ''' </summary>
        Public Function GetReport(ByVal User As String, ByVal Name As String, ByVal Company As String) As DataTable
            Return _eEmployeeDAL.GetReport(User, Name, Company)
        End Function

        ''' <summary>
        ''' Returns True when FindBy returns at least one user. A Nothing result or an empty list
        ''' both give False. An empty or Nothing name raises "E001", which is rewrapped with the
        ''' existence-check message.
        ''' </summary>
        Public Function UserExists(ByVal UserName As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(UserName) Then
                    Dim _User As New CLS_EmployeeUserInfo
                    _User.UserName = UserName
                    Dim _Users As List(Of CLS_EmployeeUserInfo) = _eEmployeeDAL.FindBy(_User)
                    If Not _Users Is Nothing AndAlso _Users.Count > 0 Then
                        Return True
                    End If
                Else
                    Throw New Exception("E001")
                End If
                Return False
            Catch ex As Exception
                Console.WriteLine("Error permitir saber si existe un contacto: " + ex.Message)
                Throw New Exception("Error permitir saber si existe un contacto: " + ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Same check as UserExists, but the filter sets only NumEmpleado.
        ''' </summary>
        Public Function UserExistsByNumEmpleado(ByVal NumEmpleado As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(NumEmpleado) Then
                    Dim _User As New CLS_EmployeeUserInfo
                    _User.NumEmpleado = NumEmpleado
                    Dim _Users As List(Of CLS_EmployeeUserInfo) = _eEmployeeDAL.FindBy(_User)
                    If Not _Users Is Nothing AndAlso _Users.Count > 0 Then
                        Return True
                    End If
                Else
                    Throw New Exception("E001")
                End If
                Return False
            Catch ex As Exception
                Console.WriteLine("Error permitir saber si existe un contacto: " + ex.Message)
                Throw New Exception("Error permitir saber si existe un contacto: " + ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Unlike the other existence checks, this one has no Try/Catch. An empty email throws a
        ''' bare "E001", and DAL exceptions reach the caller unwrapped.
        ''' </summary>
        Public Function EmailExists(ByVal Email As String) As Boolean
            If Not String.IsNullOrEmpty(Email) Then
                Dim _Users As List(Of CLS_EmployeeUserInfo) = _eEmployeeDAL.FindBy(New CLS_EmployeeUserInfo With {.Email = Email})
                If Not _Users Is Nothing AndAlso _Users.Count > 0 Then
                    Return True
                End If
                Return False
            Else
                Throw New Exception("E001")
            End If
        End Function

        ''' <summary>
        ''' Returns True only when the name is 6 to 15 characters long inclusive and FindBy also
        ''' finds a matching user. A 3-character name such as "abc" returns False without querying.
        ''' A 9-character name returns True only if that user is already stored.
        ''' </summary>
        Public Function UserIsValid(ByVal UserName As String) As Boolean
            Try
                'El nombre de usuario debe ser de entre 6 y 15 caracteres
                If Not String.IsNullOrEmpty(UserName) Then
                    If UserName.Length >= 6 AndAlso UserName.Length <= 15 Then
                        Dim _User As New CLS_EmployeeUserInfo
                        _User.UserName = UserName
                        Dim _Users As List(Of CLS_EmployeeUserInfo) = _eEmployeeDAL.FindBy(_User)
                        If Not _Users Is Nothing AndAlso _Users.Count > 0 Then
                            Return True
                        End If
                    End If
                Else
                    Throw New Exception("E001")
                End If
                Return False
            Catch ex As Exception
                Console.WriteLine("Error permitir saber si existe un contacto: " + ex.Message)
                Throw New Exception("Error permitir saber si existe un contacto: " + ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Shared, so it needs no instance. The bounds are strict: only lengths 9 to 14 return
        ''' True. An 8- or 15-character password falls through with no Return, and the function
        ''' yields its default value, False. An empty or Nothing password raises "E001", which is
        ''' wrapped.
        ''' </summary>
        Public Shared Function PasswordIsValid(ByVal Password As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(Password) Then
                    If Password.Length > 8 AndAlso Password.Length < 15 Then
                        Return True
                    End If
                Else
                    Throw New Exception("E001")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al validar contraseña: {0}", ex.Message))
                Throw New Exception(String.Format("Error al validar contraseña: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Creates the welcome template only when the lookup returns Nothing or an Id that is not
        ''' positive. An existing template, including any body edited since, is left untouched, so
        ''' repeated calls are harmless.
        ''' </summary>
        Public Sub VerifyWelcomeUserEmailTemplate()
            Try
                Dim _Template As CLS_EmailTemplateInfo = Nothing
                Dim _EmailTemplateBAL As New CLS_EmailTemplate
                _EmailTemplateBAL.ConnectionString = Me.ConnectionString
                _Template = _EmailTemplateBAL.GetEmailTemplate(CLS_EndUserEmployeeBAL.WelcomeEmailTemplateName)
                If _Template Is Nothing OrElse Not _Template.Id > 0 Then
                    Dim _BookTemplate As New CLS_EmailTemplateInfo
                    _BookTemplate.Name = CLS_EndUserEmployeeBAL.WelcomeEmailTemplateName
                    _BookTemplate.DisplayName = "Correo de Bienvenida"
                    _BookTemplate.EmailSender = "correoinfo@mail.example"
                    _BookTemplate.Subject = "Gracias por registrarte en Lanlavio"
                    ' The default body includes the {{ nombre_usuario }} token, which
                    ' SendWelcomeEmail replaces with the contact's name.
                    _BookTemplate.Body = "Mensaje de bienvenida, se define en el DASHBOARD: {{ nombre_usuario }}"
                    _EmailTemplateBAL.Save(_BookTemplate)
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al verificar el libro de empleados: {0}", ex.Message))
                Throw New Exception(String.Format("Error al verificar el libro de empleados: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Resolves the book id by name. If a help entry with the description "Directorio de
        ''' Empleados" exists, it returns the Id of the first match; otherwise it inserts a new
        ''' entry and returns the Insert result. If the book id is not positive, no Return runs and
        ''' the function returns the default 0.
        ''' </summary>
        Shared Function GetOrCreateHelp() As Int32
            Try
                Dim _eBookBAL As New CLS_Book
                Dim _BookId As Int32 = _eBookBAL.GetId(CLS_EndUserEmployeeBAL.BookName)
                Dim _TableName As String
                ' The header table name is computed up front but is only used when a new help
                ' entry is inserted.
                _TableName = DataLayer.Functions.GetHeaderTableName(CLS_EndUserEmployeeBAL.BookName)

                If _BookId > 0 Then
                    Dim _eHelpDalObject As New CLS_HELP
                    Dim _TabEst As New CLS_TabEstInfo
                    _TabEst.Description = "Directorio de Empleados"
                    ' At this point the filter object carries only the description. Field1, Code,
                    ' Header1 and TableName are set afterwards and are used only for the insert.
                    Dim _HelpInfo As List(Of CLS_TabEstInfo) = _eHelpDalObject.FindBy(_TabEst)
                    If Not _HelpInfo Is Nothing AndAlso _HelpInfo.Count > 0 Then
                        Return _HelpInfo.Item(0).Id
                    Else
                        _TabEst.Field1 = "0"
                        ' The code is the prefix "000" joined to the id, not zero padding. Book id
                        ' 7 gives "0007", and 12 gives "00012".
                        _TabEst.Code = String.Format("000{0}", _BookId.ToString)
                        _TabEst.Header1 = "Directorio de Empleados"
                        _TabEst.TableName = _TableName
                        Return _eHelpDalObject.Insert(_TabEst)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al guardar la ayuda: {0}", ex.Message))
                Throw New Exception(String.Format("Error al guardar la ayuda: {0}", ex.Message))
            End Try
        End Function

#Region "Overrides"
        ''' <summary>
        ''' Reports the shared BookName constant, so the base class and the lookups in this class
        ''' agree on the same book.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return CLS_EndUserEmployeeBAL.BookName
            End Get
        End Property

        ''' <summary>
        ''' Ensures the help entry exists, then loads the book's template and finds its Domicilio
        ''' field in section "E". The help id is assigned only when the field's HelpId is 0, so an
        ''' existing assignment is kept.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            Try
                Dim _HelpId As Int32 = CLS_EndUserEmployeeBAL.GetOrCreateHelp()
                'Set the  employee field with help
                Dim _eBook As New CLS_Book
                Dim _eBookInfo As CLS_BookInfo = _eBook.GetBook(CLS_EndUserEmployeeBAL.BookName)

                Dim _eCodeField As New CLS_Template_Fields
                _eCodeField.FieldName = "Domicilio"
                _eCodeField.SectionType = "E"
                _eCodeField.TemplateId = _eBookInfo.TemplateId

                ' The field object doubles as its own search filter. Only the first match is
                ' updated and saved; if there is no match, nothing happens.
                Dim _FieldCollection As CLS_Template_Field_Collection = _eCodeField.FindBy(_eCodeField)
                If Not _FieldCollection Is Nothing AndAlso _FieldCollection.Count > 0 Then
                    _eCodeField = _FieldCollection(0)
                    If _eCodeField.HelpId = 0 Then
                        _eCodeField.HelpId = _HelpId
                        _eCodeField.Save()
                    End If
                End If
            Catch ex As Exception
                ' Every failure, including one raised inside GetOrCreateHelp, is rewrapped here
                ' with this message.
                Console.WriteLine(String.Format("Error al verificar los Helps del libro de Clientes: {0}", ex.Message))
                Throw New Exception(String.Format("Error al verificar los Helps del libro de Clientes: {0}", ex.Message))
            End Try
        End Sub
#End Region
    End Class
End Namespace
