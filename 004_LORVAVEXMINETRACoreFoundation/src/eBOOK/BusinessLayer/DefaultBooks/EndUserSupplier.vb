Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.Net

Namespace eBook.BusinessLayer.DefaultBooks
    ''' <summary>
    ''' Business-layer entry point for the "eEndUser" book: contact lookups, saves and searches are
    ''' handed to the CLS_EndUserSupplierDAL held in dal. The class also validates user data, sends
    ''' the welcome email built from a stored template, and supplies the book's template field
    ''' layout, help screen link and book package. Most methods catch any exception, write the
    ''' message to the console and throw a new Exception whose message adds context to the original
    ''' message.
    ''' </summary>
    Public Class EndUserSupplier
        Inherits CLS_BaseDefaultBook
        ''' <summary>
        ''' Book key used by Book_Name, GetOrCreateHelp and VerifyHelpinFields to find the book.
        ''' GetEndUserBookStructure writes the same text as a literal, so renaming the book means
        ''' changing both places.
        ''' </summary>
        Public Const BookName As String = "eEndUser"
        ''' <summary>
        ''' Name under which the welcome template is stored and looked up. SendWelcomeEmail sends
        ''' nothing unless a template with this name exists. VerifyWelcomeUserEmailTemplate creates
        ''' that template when it is missing.
        ''' </summary>
        Protected Const WelcomeEmailTemplateName As String = "Publecom_WelcomeUser"
        ''' <summary>
        ''' Holds the same text as the local Version in GetEndUserBookStructure, which is what
        ''' actually gets stamped on the book package.
        ''' </summary>
        Public Const TemplateVersion As String = "4.2.0.2"
        ''' <summary>
        ''' Data access object that every query and save in this class goes through. It also stores
        ''' the connection string that the ConnectionString property exposes.
        ''' </summary>
        Private dal As New CLS_EndUserSupplierDAL
        Public Sub New()
            dal = New CLS_EndUserSupplierDAL
        End Sub
        ''' <summary>
        ''' Reads and writes the connection string on dal. The email template objects created in
        ''' this class copy their connection string from this property, so it must be set before the
        ''' email and template methods are called.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return dal.ConnectionString
            End Get
            Set(ByVal value As String)
                dal.ConnectionString = value
            End Set
        End Property
        ''' <summary>
        ''' Obtains an user's <see cref="CLS_ContactUserInfo">contact information</see> based on its Id
        ''' </summary>
        ''' <param name="Id">The user's Id</param>
        ''' <returns>The user's <see cref="CLS_ContactUserInfo">contact information</see></returns>
        Public Function GetContactInfo(ByVal Id As Integer) As CLS_ContactUserInfo
            Return dal.GetContactInfo(Id)
        End Function
        ''' <summary>
        ''' Obtains an user's <see cref="CLS_ContactUserInfo">contact information</see> based on its UserName
        ''' </summary>
        ''' <param name="UserName">The user's login name</param>
        ''' <returns>The user's <see cref="CLS_ContactUserInfo">contact information</see></returns>
        Public Function GetContactInfo(ByVal UserName As String) As CLS_ContactUserInfo
            Return dal.GetContactInfo(UserName)
        End Function
        ''' <summary>
        ''' Returns the full contact list exactly as dal builds it, with no filtering or ordering
        ''' applied here.
        ''' </summary>
        Public Function GetContactsList() As List(Of CLS_ContactUserInfo)
            Return dal.GetContactsList
        End Function
        ''' <summary>
        ''' Obtains an user's <see cref="CLS_ContactUserInfo">contact information</see> based on its UserName and its Password
        ''' </summary>
        ''' <param name="UserName">The user's login name</param>
        ''' <param name="Password">The user's password</param>
        ''' <returns>The user's <see cref="CLS_ContactUserInfo">contact information</see></returns>
        Public Function GetContactInfo(ByVal UserName As String, ByVal Password As String) As CLS_ContactUserInfo
            Return dal.GetContactInfo(UserName, Password)
        End Function

        ''' <summary>
        ''' Looks a contact up by its supplier key rather than by its own Id. The query is done
        ''' entirely by dal.
        ''' </summary>
        Public Function GetContactInfoByClaveSupplier(ByVal ClaveSupplier As Integer) As CLS_ContactUserInfo
            Return dal.GetContactInfoByClaveSupplier(ClaveSupplier)
        End Function

        ''' <summary>
        ''' Obtains a <see cref="DataTable"> Data Table </see> with the most important fields (a Helping Data Table)
        ''' </summary>
        ''' <returns>A <see cref="DataTable"> Data Table </see> with the most important fields</returns>
        ''' <remarks>This method is used prinicpally in helping screens (to choose a record to find and/or add).</remarks>
        Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Integer) As DataTable
            Return dal.GetSimpleHelpTable(DirectoryCode, BookId)
        End Function
        ''' <summary>
        ''' Saves or updates an user's contact information on the data base
        ''' </summary>
        ''' <param name="Contact">The contact information to save or update</param>
        ''' <returns>The unique identifier of the inserted or updated record</returns>
        Public Function Save(ByVal Contact As CLS_ContactUserInfo) As Integer
            Try
                If Not Contact Is Nothing Then
                    ' An Id of 0 marks a new record, which dal.Insert stores. Any other Id,
                    ' negative values included, goes to dal.Update. In both cases the caller
                    ' receives the integer that dal returns.
                    If Contact.Id = 0 Then
                        Dim oIdBook As Integer
                        oIdBook = dal.Insert(Contact)
                        Return oIdBook
                    Else
                        Dim oIdBook As Integer
                        oIdBook = dal.Update(Contact)
                        Return oIdBook
                    End If
                Else
                    ' A Nothing contact is reported through the catch below. The caller therefore
                    ' sees "There was an error while saving ... (CLS_EndUserSupplier): " followed
                    ' by this text.
                    Throw New Exception("Error al obtener un contacto..Contact is Nothing")
                End If
            Catch ex As Exception
                ' Every failure, from dal or from the Nothing check, is rethrown as a plain
                ' Exception. Only the message text of the original exception is kept.
                Dim ErrMsg As String
                ErrMsg = String.Format("There was an error while saving an user's contact information (CLS_EndUserSupplier): {0}", ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
        End Function
        ''' <summary>
        ''' Verifies the configuration of an user
        ''' </summary>
        ''' <returns>True is the user is correctly configured, otherwise false.</returns>
        Public Function UserConfigurationIsValid(ByVal Contact As CLS_ContactUserInfo) As Boolean
            ' The contact is checked in a fixed order: Email, then Name, then Password, then
            ' UserName. The first empty value throws, so the message names only that one field.
            ' This method returns True or throws; it never returns False.
            Try
                With Contact
                    ' If Contact itself is Nothing, this property access raises a
                    ' NullReferenceException. The catch below wraps it like the other failures.
                    If String.IsNullOrEmpty(Contact.Email) Then
                        Throw New Exception("El usuario no tiene asignada una cuenta de correo electrónico")
                    End If
                    If String.IsNullOrEmpty(.Name) Then
                        Throw New Exception("El usuario no tiene asignado un nombre trabajo")
                    End If
                    If String.IsNullOrEmpty(.Password) Then
                        Throw New Exception("El usuario no tiene una contraseña asignada")
                    End If
                    If String.IsNullOrEmpty(.UserName) Then
                        Throw New Exception("El usuario no tiene nombre de usuario")
                    End If
                    Return True
                End With
            Catch ex As Exception
                ' Validation failures come back to the caller as a new Exception. Its message is a
                ' fixed prefix followed by the Spanish text of whichever check failed.
                Dim ErrMsg As String
                ErrMsg = "Error al intentar verificar la configuración del usuario. " & ex.Message
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
        End Function
        ''' <summary>
        ''' Sends a welcome email to the user
        ''' </summary>
        ''' <param name="Contact">The user to send the welcome email.</param>
        Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_ContactUserInfo)
            ' The contact's values are placed into the stored welcome template and the result is
            ' sent to the contact's own address. If Email is empty, or no template named
            ' WelcomeEmailTemplateName exists, the method returns quietly and nothing is sent.
            Try
                If Not Contact Is Nothing Then
                    With Contact
                        ' An empty or Nothing Email skips everything without an error. Only a
                        ' Nothing contact throws.
                        If Not String.IsNullOrEmpty(.Email) Then
                            Dim template As New CLS_EmailTemplate
                            template.ConnectionString = Me.ConnectionString
                            Dim email As CLS_EmailTemplateInfo
                            ' A new CLS_EmailTemplate is created on every call and given this
                            ' class's connection string, so the template is read fresh from
                            ' storage each time.
                            email = template.GetEmailTemplate(WelcomeEmailTemplateName)
                            If Not email Is Nothing Then
                                ' Each «...» placeholder is replaced with the HTML-encoded contact
                                ' value. Encoding keeps characters such as < and & in user data
                                ' from being read as markup. A placeholder that is absent from the
                                ' body leaves the body unchanged.
                                email.Body = Replace(email.Body, "«Client_ClientId»", HtmlText(.ClientId))
                                email.Body = Replace(email.Body, "«Client_Fax»", HtmlText(.Fax))
                                email.Body = Replace(email.Body, "«Client_Name»", HtmlText(.Name))
                                email.Body = Replace(email.Body, "«Client_Password»", HtmlText(.Password))
                                email.Body = Replace(email.Body, "«Client_Phone»", HtmlText(.Telephone))
                                email.Body = Replace(email.Body, "«Client_UserName»", HtmlText(.UserName))
                                email.Body = Replace(email.Body, "«Supplier_Mail»", HtmlText(.Email))
                                ' The single recipient is the unencoded Email value, while the
                                ' body uses the encoded form of the same address.
                                Dim dest As New List(Of String)
                                dest.Add(.Email)
                                template.SendEmail(email, dest)
                            End If
                        End If
                    End With
                Else
                    Throw New Exception("Error al obtener un contacto..Contact is Nothing")
                End If
            Catch ex As Exception
                Dim ErrMsg As String = "Error al intentar enviar correo de bienvenida." & ex.Message
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
        End Sub
        ''' <summary>
        ''' Sends a welcome email to the user
        ''' </summary>
        ''' <param name="Contact">The user to send the welcome email.</param>
        ''' <param name="GeneralConfig">The general configuration used to send the email.</param>
        Public Overridable Sub SendWelcomeEmail(ByVal Contact As CLS_ContactUserInfo, ByVal GeneralConfig As CLS_WelraviaConfigurationInfo)
            ' Does the same work as the one-argument overload. The only difference is that
            ' GeneralConfig is handed to SendEmail, which then sends using that configuration.
            Try
                If Not Contact Is Nothing Then
                    With Contact
                        If Not String.IsNullOrEmpty(.Email) Then
                            Dim template As New CLS_EmailTemplate
                            template.ConnectionString = Me.ConnectionString
                            Dim email As CLS_EmailTemplateInfo
                            email = template.GetEmailTemplate(WelcomeEmailTemplateName)
                            ' When the template lookup returns Nothing, the method ends without
                            ' sending and without an error, the same as the overload above.
                            If Not email Is Nothing Then
                                email.Body = Replace(email.Body, "«Client_ClientId»", HtmlText(.ClientId))
                                email.Body = Replace(email.Body, "«Client_Fax»", HtmlText(.Fax))
                                email.Body = Replace(email.Body, "«Client_Name»", HtmlText(.Name))
                                email.Body = Replace(email.Body, "«Client_Password»", HtmlText(.Password))
                                email.Body = Replace(email.Body, "«Client_Phone»", HtmlText(.Telephone))
                                email.Body = Replace(email.Body, "«Client_UserName»", HtmlText(.UserName))
                                email.Body = Replace(email.Body, "«Supplier_Mail»", HtmlText(.Email))
                                Dim dest As New List(Of String)
                                dest.Add(.Email)
                                template.SendEmail(email, dest, GeneralConfig)
                            End If
                        End If
                    End With
                Else
                    Throw New Exception("Error al obtener un contacto..Contact is Nothing")
                End If
            Catch ex As Exception
                Dim ErrMsg As String = "Error al intentar enviar correo de bienvenida." & ex.Message
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
        End Sub
        ''' <summary>
        ''' Looks a contact up by Id scoped to a book. dal uses both ContactId and BookId for the
        ''' match.
        ''' </summary>
        Public Function GetContactInfo(ByVal ContactId As Integer, ByVal BookId As Integer) As CLS_ContactUserInfo
            Return dal.GetContactInfo(ContactId, BookId)
        End Function
        ''' <summary>
        ''' Convert.ToString turns Nothing into an empty string and numbers into their text form.
        ''' HtmlEncode then escapes special characters, so for example "A&amp;B" becomes
        ''' "A&amp;amp;B".
        ''' </summary>
        Private Shared Function HtmlText(ByVal value As Object) As String
            Return WebUtility.HtmlEncode(Convert.ToString(value))
        End Function
        ''' <summary>
        ''' Builds, in code, the list of field definitions for the end-user book template. Fields
        ''' appear in the collection in the order they are added; TabIndex does not decide that
        ''' order. The method is Shared and reads no instance state, and GetEndUserBookStructure
        ''' uses it as the template's Fields.
        ''' </summary>
        Public Shared Function EndUserFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim oTemplateFieldCollection As New CLS_Template_Field_Collection
                Dim oTemplateField As New CLS_Template_Fields
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 1
                oTemplateField.Coord_Y = 13
                oTemplateField.Description = "NOMBRE DEL CONTACTO"
                oTemplateField.Documentation = "Nombre legal del usuario, es decir su nombre real"
                oTemplateField.FieldName = "Name"
                oTemplateField.FieldType = "String"
                ' Name is one of only two mandatory fields in this collection. The other is
                ' Referencia_Nombre, further down.
                oTemplateField.isMandatory = True
                oTemplateField.Length = 300
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 0
                oTemplateField.Width = 300
                oTemplateFieldCollection.Add(oTemplateField)
                'Campo : Job name
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 237
                oTemplateField.Description = "Cargo"
                oTemplateField.Documentation = "Cargo dentro de la empresa"
                oTemplateField.FieldName = "JobName"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 200
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 10
                oTemplateField.Width = 150
                oTemplateFieldCollection.Add(oTemplateField)
                'campo : Client Id
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 5
                oTemplateField.Coord_Y = 5
                oTemplateField.Description = "ID USUARIO"
                oTemplateField.Documentation = "ID del Usuario de la base de datos de la empresa"
                oTemplateField.FieldName = "ClientId"
                oTemplateField.FieldType = "Integer"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 15
                oTemplateField.Letter = String.Empty
                ' ClientId is both read-only and hidden. It is carried with the record, but the
                ' user cannot see or change it.
                oTemplateField.Read_Only = True
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 2
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)
                'campo : Password
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 305
                oTemplateField.Coord_Y = 5
                oTemplateField.Description = "PASSWORD"
                oTemplateField.Documentation = "Password del usuario"
                oTemplateField.FieldName = "Password"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                ' isPassword marks this field for masked entry. Like ClientId, it is also
                ' read-only and hidden.
                oTemplateField.isPassword = True
                oTemplateField.Length = 100
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = True
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 4
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)
                'Campo : Work area, SINÓNIMO DE DIRECCION ASISTENTE WEB
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 5
                oTemplateField.Coord_Y = 45
                oTemplateField.Description = "Company"
                oTemplateField.Documentation = "DIRECCION WEB"
                oTemplateField.FieldName = "WorkArea"
                oTemplateField.FieldType = "Text"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 0
                oTemplateField.Letter = "Helvetica"
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 16
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                'campo : Email
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 36
                oTemplateField.Description = "DIRECCIÓN DE EMAIL"
                oTemplateField.Documentation = "Dirección de mail"
                oTemplateField.FieldName = "Email"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.IsEmail = True
                oTemplateField.Length = 400
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 2
                oTemplateField.Width = 250
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 58
                oTemplateField.Description = "DIRECCIÓN ALTERNATIVA"
                oTemplateField.Documentation = "Dirección de mail alterna"
                oTemplateField.FieldName = "AlternativeEmail"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.IsEmail = True
                oTemplateField.Length = 400
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 3
                oTemplateField.Width = 112
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 103
                oTemplateField.Description = "DIRECCIÓN WEB ASISTENTE"
                oTemplateField.Documentation = "DIRECCIÓN WEB ASISTENTE"
                oTemplateField.FieldName = "AssistantWebPage"
                oTemplateField.FieldType = "Text"
                oTemplateField.isMandatory = False
                oTemplateField.IsEmail = False
                oTemplateField.Length = 0
                oTemplateField.Letter = "Helvetica"
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 5
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 82
                oTemplateField.Description = "DIRECCIÓN WEB DEL TRABAJO"
                oTemplateField.Documentation = "DIRECCIÓN WEB DEL TRABAJO"
                oTemplateField.FieldName = "WebPage"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.IsEmail = False
                oTemplateField.Length = 100
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 4
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 500
                oTemplateField.Coord_Y = 85
                oTemplateField.Description = "DIRECCIÓN WEB"
                oTemplateField.Documentation = "DIRECCIÓN WEB"
                oTemplateField.FieldName = "WebPage2"
                oTemplateField.FieldType = "Text"
                oTemplateField.isMandatory = False
                oTemplateField.IsEmail = False
                oTemplateField.Length = 100
                oTemplateField.Letter = "Helvetica"
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 36
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 261
                oTemplateField.Description = "Dirección correo de perfil de pago"
                oTemplateField.Documentation = "Dirección de correo del usuario para el perfil de pago. Si no se establece el campo de correo en los dos perfiles
se tomará como dirección de correo la que se coloque como principal."
                ' The Documentation string above spans two source lines, so the stored text
                ' contains a line break. This field is mandatory and flagged as an email even
                ' though its FieldName is Referencia_Nombre.
                oTemplateField.FieldName = "Referencia_Nombre"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = True
                oTemplateField.IsEmail = True
                oTemplateField.Length = 500
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 11
                oTemplateField.Width = 350
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 125
                oTemplateField.Description = "Teléfono del Trabajo"
                oTemplateField.Documentation = "Illustrates the worker number of phone"
                oTemplateField.FieldName = "PhoneNumber_Work"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 200
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 6
                oTemplateField.Width = 112
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 147
                oTemplateField.Description = "Tel-Trabajo-2"
                oTemplateField.Documentation = "Illustrates the worker number of phone"
                oTemplateField.FieldName = "HomePhone2"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 200
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 7
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 170
                oTemplateField.Description = "Tel. Asistente"
                oTemplateField.Documentation = "Número telefónico del asiste empresarial"
                oTemplateField.FieldName = "AssistantPhoneNumber"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 200
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 8
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 102
                oTemplateField.Coord_Y = 378
                oTemplateField.Description = "Email2"
                oTemplateField.Documentation = "Alternative Email"
                oTemplateField.FieldName = "Email2"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 200
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 56
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 500
                oTemplateField.Coord_Y = 125
                oTemplateField.Description = "Teléfono trabajo-2 "
                oTemplateField.Documentation = "Teléfono secundario"
                oTemplateField.FieldName = "PhoneNumber_Work2"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 200
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.Hide = True
                oTemplateField.TabIndex = 60
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 5
                oTemplateField.Coord_Y = 145
                oTemplateField.Description = "Internet free/busy"
                oTemplateField.Documentation = "Web-site to consult the agenda of a person"
                oTemplateField.FieldName = "Internet_Free_Busy"
                oTemplateField.FieldType = "Text"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 0
                oTemplateField.Letter = "Helvetica"
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 56
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 5
                oTemplateField.Coord_Y = 145
                oTemplateField.Description = "Referencia de Nombre"
                oTemplateField.Documentation = "Collection of data to the user's billing information"
                oTemplateField.FieldName = "AccountName"
                oTemplateField.FieldType = "Text"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 50
                oTemplateField.Letter = "Helvetica"
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 60
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 5
                oTemplateField.Coord_Y = 165
                oTemplateField.Description = "Referencia"
                oTemplateField.Documentation = "Name of the enterprise"
                oTemplateField.FieldName = "AccountReference"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 50
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 60
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 216
                oTemplateField.Description = "Empresa"
                oTemplateField.Documentation = "Empresa"
                oTemplateField.FieldName = "Company"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 50
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 9
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 0
                oTemplateField.Coord_Y = 281
                oTemplateField.Description = "FullMailAddress"
                oTemplateField.Documentation = "Dirección Completa"
                oTemplateField.FieldName = "FullMailAddress"
                oTemplateField.FieldType = "String"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 500
                oTemplateField.MultiLine = True
                oTemplateField.Letter = String.Empty
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 13
                oTemplateField.Hide = False
                oTemplateFieldCollection.Add(oTemplateField)

                'campo : Reference
                oTemplateField = New CLS_Template_Fields
                oTemplateField.Coord_X = 5
                oTemplateField.Coord_Y = 305
                oTemplateField.Description = "Referencia de Nombre"
                oTemplateField.Documentation = "Referencia de la cuenta"
                oTemplateField.FieldName = "AccountName2"
                oTemplateField.FieldType = "Text"
                oTemplateField.isMandatory = False
                oTemplateField.Length = 50
                oTemplateField.Letter = "Helvetica"
                oTemplateField.Read_Only = False
                oTemplateField.SectionType = "E"c
                oTemplateField.TabIndex = 60
                oTemplateField.Hide = True
                oTemplateFieldCollection.Add(oTemplateField)

                ' The method is only reached after all fields have been added. Any exception while
                ' setting a property is reported through the catch below with the Spanish context
                ' message.
                Return oTemplateFieldCollection

            Catch ex As Exception
                Dim msg = String.Format("Error durante la obtención de la colección de campos de usuario de Editorial. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        Public Function GetEndUserBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                'Preparando paquete de libro
                Dim Version As String = "4.2.0.2"
                'Preparando paquete de libro
                Dim oBook As New CLS_BookInfo
                ' Book and template are built separately and then combined into one
                ' CLS_BookStructure, together with the caller's AssemblyName and the version
                ' string.
                Dim oTemplate As New CLS_Template
                ' Both the initial and the current folio start at 1 for a newly packaged book.
                oBook.ActualFolio = 1
                oBook.InitialFolio = 1
                ' The last user is taken from the global gUsuario at the time of the call, so this
                ' method needs that global to be set.
                oBook.LastUser = gUsuario.Login
                oBook.Name = "eEndUser"
                oBook.HeaderTableName = "eEndUser"
                oBook.Description = "Libro para el control de usuarios finales o clientes"
                oBook.Status = CLS_BookInfo.eStatus.Active
                ' The book is flagged as internal and active, and it is named with the same
                ' "eEndUser" text as BookName.
                oBook.IsInternalBook = True
                'Plantilla de libro
                oTemplate.Description = "eEndUser"
                ' The template's field list is the Shared collection built by
                ' EndUserFieldCollection. The template is stamped with the local Version and typed
                ' as EndUser.
                oTemplate.Fields = EndUserFieldCollection()
                oTemplate.Version = Version
                oTemplate.TemplateType = CLS_TemplateInfo.eType.EndUser
                'Encapsular libro y plantilla en empaquetador
                Dim [Structure] As New CLS_BookStructure(AssemblyName, oBook, Version, oTemplate)
                Return [Structure]
            Catch ex As Exception
                Dim msg = String.Format("Error al tratar de obtener el paquete de libro de redactores : {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        ''' <summary>
        ''' Search by example: the values set on User are passed to dal.FindBy, which decides how
        ''' they are matched.
        ''' </summary>
        Public Function FindBy(ByVal User As CLS_ContactUserInfo) As List(Of CLS_ContactUserInfo)
            Return dal.FindBy(User)
        End Function
        Public Function GetSimpleHelpTable() As DataTable
            Return dal.GetSimpleHelpTable()
        End Function
        ''' <summary>
        ''' The report is filtered by user, name and company. How empty arguments are treated
        ''' depends on dal.GetReport.
        ''' </summary>
        Public Function GetReport(ByVal User As String, ByVal Name As String, ByVal Company As String) As DataTable
            Return dal.GetReport(User, Name, Company)
        End Function
        Public Function UserExists(ByVal UserName As String) As Boolean
            ' Builds a probe contact with only UserName set and asks dal.FindBy for matches. Any
            ' match gives True. With no match the function ends without a Return, so Visual Basic
            ' returns the default, False.
            Try
                If Not String.IsNullOrEmpty(UserName) Then
                    Dim oUser As New CLS_ContactUserInfo
                    Dim oFind As List(Of CLS_ContactUserInfo)
                    With oUser
                        .UserName = UserName
                        oFind = dal.FindBy(oUser)
                        If Not oFind Is Nothing Then
                            If oFind.Count > 0 Then
                                Return True
                            End If
                        End If
                    End With
                Else
                    ' A Nothing or empty user name is rejected through the catch below rather than
                    ' being queried.
                    Throw New Exception("User name is an empty string.")
                End If
            Catch ex As Exception
                Dim msg = "Error al tratar de saber si el correo tiene ya una cuenta de usuario. " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        Public Function EmailExists(ByVal Email As String) As Boolean
            If Not String.IsNullOrEmpty(Email) Then
                ' Same probe approach as UserExists, but with only Email set. This method has no
                ' Try block, so dal exceptions reach the caller unwrapped.
                Dim res = dal.FindBy(New CLS_ContactUserInfo() With {.Email = Email})
                If Not res Is Nothing AndAlso res.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                ' A Nothing or empty email throws directly, with the message text shown here.
                Throw New Exception("User name is an empty string.")
            End If
        End Function
        Public Function UserIsValid(ByVal UserName As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(UserName) Then
                    ' The database is queried only for names 6 to 15 characters long. For example,
                    ' "jdoe" (4 characters) returns False without a query, while "jdoe2024" (8
                    ' characters) returns True only if dal.FindBy finds it.
                    If UserName.Length >= 6 AndAlso UserName.Length <= 15 Then
                        Dim oUser As New CLS_ContactUserInfo
                        Dim oFind As List(Of CLS_ContactUserInfo)
                        With oUser
                            .UserName = UserName
                            ' True means the name is within the length range and already belongs
                            ' to a stored contact. A name that fits the range but has no match
                            ' returns False.
                            oFind = dal.FindBy(oUser)
                            If Not oFind Is Nothing Then
                                If oFind.Count > 0 Then
                                    Return True
                                End If
                            End If
                        End With
                    End If
                Else
                    Throw New Exception("User name is an empty string.")
                End If
            Catch ex As Exception
                Dim msg = "Error al tratar de saber si el correo tiene ya una cuenta de usuario. " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        Public Shared Function PasswordIsValid(ByVal Password As String) As Boolean
            Try
                If Not String.IsNullOrEmpty(Password) Then
                    ' Both bounds are strict, so only lengths 9 to 14 return True. An 8-character
                    ' password returns False, a 9-character one True, and a 15-character one
                    ' False, by falling through to the default return value.
                    If Password.Length > 8 AndAlso Password.Length < 15 Then
                        Return True
                    End If
                Else
                    ' A Nothing or empty password throws through the catch below; it does not
                    ' return False.
                    Throw New Exception("User name is an empty string.")
                End If
            Catch ex As Exception
                Dim msg = String.Format("Error al tratar de saber si el correo tiene ya una cuenta de usuario. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Sub VerifyWelcomeUserEmailTemplate()
            Try
                Dim template As New CLS_EmailTemplate
                template.ConnectionString = Me.ConnectionString
                Dim email As CLS_EmailTemplateInfo
                email = template.GetEmailTemplate(WelcomeEmailTemplateName)
                ' The default template is created when the lookup finds nothing or returns a
                ' record whose Id is not positive. An existing template is never overwritten here.
                If email Is Nothing OrElse email.Id <= 0 Then
                    Dim newEmail As New CLS_EmailTemplateInfo
                    newEmail.Name = WelcomeEmailTemplateName
                    newEmail.DisplayName = "Correo de bienvenida a Publecom"
                    newEmail.EmailSender = "eventos@eventos.example"
                    newEmail.Subject = "Bienvenido al Congreso: Los Efectos del Wi-Fi y otras tecnologías sin cables"
                    ' Only «Client_UserName», «Client_Password» and «Client_Name» appear in this
                    ' default body. The ClientId, Fax, Phone and Supplier_Mail replacements in
                    ' SendWelcomeEmail therefore leave it unchanged.
                    newEmail.Body = "<HTML>
<BODY>
<H2 align=center></H2>
<TABLE style=""WIDTH: 100%; HEIGHT: 118px"">
  <TBODY>
  <TR>
    <TD width=155 height=30 bgColor=gray></TD>
    <TD style=""WIDTH: 401px"">&nbsp;</TD></TR>
  <TR>
    <TD height=89>&nbsp;</TD>
    <TD style=""WIDTH: 401px; FONT-FAMILY: Arial, 'MS Sans Serif'; FONT-SIZE: 8pt"" 
    vAlign=bottom><STRONG>Felicidades, 
      <BR><BR>
      Usted ha sido registrado en el Centro Ejemplo de Innovación<BR>
      <BR>
      Sus datos son los siguientes:</STRONG></TD></TR>
  <TR>
    <TD height=23>&nbsp;</TD>
    <TD style=""WIDTH: 401px; FONT-FAMILY: Arial, Helvetica, sans-serif; FONT-SIZE: 8pt"" 
  vAlign=top><STRONG>Color Azul</STRONG></TD></TR>
  <TR>
    <TD height=41></TD>
    <TD style=""WIDTH: 401px; FONT-FAMILY: Arial, 'MS Sans Serif'; FONT-SIZE: 8pt"" 
    vAlign=top 
    ><P><STRONG>Usuario: </STRONG>«Client_UserName»<BR><STRONG>Contraseña: </STRONG>«Client_Password»<BR><BR><STRONG>Nombre: </STRONG>«Client_Name»<BR><BR></P></TD></TR>
  <TR>
    <TD height=42>&nbsp;</TD>
    <TD style=""WIDTH: 401px; FONT-FAMILY: Arial, 'MS Sans Serif'; FONT-SIZE: 8pt""><I>Cualquier duda o aclaración comuníquese con la mesa de servicios</I></TD>
  </TR></TBODY></TABLE></BODY></HTML>"
                    ' Saving is done by the CLS_EmailTemplate created with this class's connection
                    ' string, so the new template goes to the same store that SendWelcomeEmail
                    ' reads from.
                    template.Save(newEmail)
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error tratar de verificar la existencia de la plantilla de bienvenida a usuarios. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub
        ''' <summary>
        ''' Gives the base class the BookName constant as this book's name.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property
        ''' <summary>
        ''' Creates the help screen and returns its identifier
        ''' </summary>
        ''' <returns>The Id of the existing or created help screen</returns>
        Public Shared Function GetOrCreateHelp() As Integer
            ' Finds or creates the help screen entry tied to this book, matching on a Description
            ' built from BookName. When the book is not found (Id not positive), the function ends
            ' without a Return and yields 0.
            Try
                Dim sql As New CLS_Book
                ' The book Id is looked up by name, and it is also placed in the help entry's Code
                ' below.
                Dim bookId = sql.GetId(BookName)
                Dim headerName = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                If bookId > 0 Then
                    Dim oHelp As New CLS_HELP
                    Dim oTabEst As New CLS_TabEstInfo
                    oTabEst.Description = "Name of the author in the book index: " & BookName
                    ' The search object has only Description set. The same object later receives
                    ' the remaining fields and is inserted, so a found entry and a created entry
                    ' share that Description.
                    Dim oFind = oHelp.FindBy(oTabEst)
                    If Not oFind Is Nothing Then
                        If oFind.Count > 0 Then
                            ' When several entries match, the first one returned by FindBy is
                            ' used.
                            Return oFind(0).Id
                        End If
                    End If
                    'No se encontró, se crea 
                    oTabEst.Field1 = "Name"
                    ' The Code embeds the book Id followed by a fixed field label. For example,
                    ' with book Id 12 it becomes "Book: 12       Field:Name", keeping the spaces
                    ' exactly as written.
                    oTabEst.Code = String.Format("Book: {0}       Field:Name", bookId.ToString)
                    oTabEst.Header1 = "Name"
                    oTabEst.TableName = headerName
                    ' The Id returned by the insert becomes the result, so later calls will find
                    ' this entry through the Description search above.
                    Dim helpId = oHelp.Insert(oTabEst)
                    Return helpId
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error al tratar de verificar la existencia de la pantalla de ayuda para lo redactores. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Overrides Sub VerifyHelpinFields()
            Try
                ' GetOrCreateHelp runs first, so a help entry can be created even when no matching
                ' template field is found below.
                Dim helpId = GetOrCreateHelp()
                Dim book As New CLS_Book
                Dim oBook = book.GetBook(BookName)
                Dim oField As New CLS_Template_Fields
                oField.FieldName = "Name"
                oField.SectionType = "E"c
                oField.TemplateId = oBook.TemplateId
                ' The search looks for the "Name" field in the book's template. If GetBook returns
                ' Nothing, reading TemplateId throws, and the catch wraps that error.
                Dim oFind = CLS_Template_Fields.FindBy(oField)
                If Not oFind Is Nothing Then
                    If oFind.Count > 0 Then
                        oField = oFind(0)
                        ' Only a field that has no help link (HelpId 0) is changed. A field that
                        ' already has a HelpId keeps it.
                        If oField.HelpId = 0 Then
                            oField.HelpId = helpId
                            oField.Save()
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Error al tratar de verificar que los libro de Author estén vinculados a una pantalla de ayuda. {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub
    End Class
End Namespace
