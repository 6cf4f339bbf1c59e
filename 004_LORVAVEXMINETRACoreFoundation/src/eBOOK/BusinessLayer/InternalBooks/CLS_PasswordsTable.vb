' Keeps an internal book of user password records. It copies user rows from CLS_USUARIO into the
' pass book held by m_oTabsPass, finds or registers lookup help entries through CLS_HELP, and
' describes the fixed header form layout for the book. The constructor takes the global
' configuration when one exists, and the ConnectionStringObject setter passes its system
' connection string on to m_oTabsPass. Set that property before calling UpdateFromTabPass,
' GetSimpleHelpTable or any GetOrCreateHelp method, because the help methods read
' ConnectionStringObject.SystemConnectionString directly.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataLayer

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Serves as the internal book for passwords. It inherits the shared book behaviour from
    ''' CLS_InternalBook and exposes name, description, version, header mode and template through
    ''' IInternalBook.
    ''' </summary>
    Public Class CLS_PasswordsTable
        Inherits CLS_InternalBook
        Implements IInternalBook
        ''' <summary>
        ''' The FixedHeaderTable property returns this constant, so the book always reports a fixed
        ''' header table.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
        ''' <summary>
        ''' Created together with the object, but it only gets a connection string when
        ''' ConnectionStringObject is assigned.
        ''' </summary>
        Private m_oTabsPass As New CLS_TabPassBook

        Public Sub New()
            ' When [GLOBAL].CONFIG is Nothing the setter is skipped, and m_oTabsPass has no
            ' connection string until a caller assigns ConnectionStringObject.
            If [GLOBAL].CONFIG IsNot Nothing Then Me.ConnectionStringObject = [GLOBAL].CONFIG
        End Sub

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                ' The same literal is passed to GetId and GetHeaderTableName in the help methods
                ' below, so the book name and those lookups stay in step only while every copy
                ' matches.
                Return "LBPasswords"
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "LBPApwordsDesc"
            End Get
        End Property

        Private m_oConfigObject As CLS_Config99

        ''' <summary>
        ''' The setter stores the config first and then reads it. Assigning Nothing therefore leaves
        ''' the field as Nothing and raises a NullReferenceException on the next line.
        ''' </summary>
        Public Property ConnectionStringObject As CLS_Config99
            Get
                Return m_oConfigObject
            End Get
            Set(value As CLS_Config99)
                m_oConfigObject = value
                m_oTabsPass.ConnectionString = m_oConfigObject.SystemConnectionString
            End Set
        End Property

        ''' <summary>
        ''' Insert-only synchronisation. Each source row whose TabPass_Id is not already in the pass
        ''' book is added, and rows that already exist are left unchanged. Returns 0 whenever it
        ''' completes without an exception.
        ''' </summary>
        Public Function UpdateFromTabPass() As Integer
            Try

                ' Called on the type itself, so the source rows do not depend on this object's
                ' connection string.
                Dim dt As DataTable = CLS_USUARIO.GetAllUsuario_()
                Dim miltab As DataTable = dt

                ' A Nothing or empty source table skips the loop, nothing is inserted, and the
                ' method still returns 0.
                If miltab IsNot Nothing AndAlso miltab.Rows.Count > 0 Then
                    For Each dr As DataRow In miltab.Rows
                        'Existe en el libro de pass?
                        Dim objTab As New CLS_TabPassInfo
                        'Find by id
                        objTab.TabPass_Id = dr("TabPass_Id").ToString().Trim()
                        ' At this point objTab carries only TabPass_Id, so the existence check
                        ' depends on the id alone.
                        Dim l_lst = m_oTabsPass.FindBy(objTab)

                        ' A Nothing result and an empty list are both treated as "not present",
                        ' and either one leads to an insert.
                        If l_lst Is Nothing OrElse l_lst.Count <= 0 Then
                            'Crear
                            objTab.Codigo = dr("Codigo").ToString.Trim
                            objTab.Email = dr("Email").ToString.Trim
                            objTab.IdJefe = dr("IdJefe").ToString.Trim
                            objTab.InicPw = dr("InicPw").ToString.Trim
                            objTab.Login = dr("Login").ToString.Trim
                            objTab.Nivel = dr("Nivel").ToString.Trim
                            objTab.NombrePw = dr("NombrePw").ToString.Trim
                            objTab.Puesto = dr("Puesto").ToString.Trim
                            objTab.TabPass_Id = dr("TabPass_Id").ToString.Trim
                            objTab.Usar_Email = dr("Usar_Email").ToString.Trim
                            ' Rows inserted before a failure stay inserted, because the loop has
                            ' no rollback.
                            Me.m_oTabsPass.Insert(objTab)
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Logs the message to the console and then rethrows the same exception object to
                ' the caller.
                Console.WriteLine("UpdateFromTabdDoc --> " & ex.Message)
                Throw ex
            End Try
            ' Reached only when no exception occurred.
            Return 0
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Delegates straight to the pass book, so it needs a connection string set through
            ' ConnectionStringObject.
            Return m_oTabsPass.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Finds the help entry described as "LBPasswordsHelp", or creates it with code and
        ''' user-name columns, and returns its id. Returns 0 when the book id is not positive. Any
        ''' failure is rethrown as a new Exception carrying only the prefixed message.
        ''' </summary>
        Public Function GetOrCreateHelp() As Integer
            Dim l_id As Integer
            Try
                Dim m_oBook As New CLS_Book
                ' No connection string is assigned to this CLS_Book instance, while CLS_MAESTRA
                ' below gets one explicitly.
                Dim l_idBook = m_oBook.GetId("LBPasswords")
                Dim m_oMaestra As New CLS_MAESTRA
                m_oMaestra.ConnectionString = ConnectionStringObject.SystemConnectionString
                ' The header table name is fetched even when the book id turns out not to be
                ' positive, in which case it goes unused.
                Dim __TableName As String = m_oMaestra.GetHeaderTableName("LBPasswords")
                Dim l_tableName = __TableName

                ' With l_idBook zero or negative, l_id keeps its default of 0 and that is
                ' returned.
                If l_idBook > 0 Then
                    Dim m_oHelp As New CLS_HELP
                    Dim objHelp As New CLS_TabEstInfo
                    objHelp.Description = "LBPasswordsHelp"
                    ' The search object has only Description set, so an existing help entry is
                    ' matched by description alone.
                    Dim l_lst = m_oHelp.FindBy(objHelp)

                    If l_lst IsNot Nothing AndAlso l_lst.Count > 0 Then
                        ' If several entries share the description, the first one returned wins.
                        l_id = l_lst(0).Id
                    Else
                        '-----------------------------------------------------------------
                        'Crear help
                        '-----------------------------------------------------------------
                        objHelp.Field1 = "Tabpass_Id"
                        objHelp.Field2 = "NombreUsuario"
                        ' For example, a book id of 12 gives the code "TabPasswordsHelp_12". All
                        ' three help methods build this same code, so their entries differ only by
                        ' Description and fields.
                        objHelp.Code = String.Format("TabPasswordsHelp_{0}", l_idBook.ToString)
                        objHelp.Header1 = "LBPUserCode"
                        objHelp.Header2 = "LBPUserName"
                        objHelp.TableName = l_tableName
                        ' The value returned by Insert becomes the help id handed back to the
                        ' caller.
                        l_id = m_oHelp.Insert(objHelp)
                    End If
                End If
            Catch ex As Exception
                Dim l_Err As String = String.Format("GetOrCreateHelp --> {0}", ex.Message)
                Console.WriteLine(l_Err)
                ' The original exception's type and stack are not carried into the new Exception,
                ' only its message text.
                Throw New Exception(l_Err)
            End Try
            Return l_id
        End Function

        ''' <summary>
        ''' Follows the same find-or-create flow as GetOrCreateHelp, but with the single column
        ''' NombreUsuario and no Try/Catch, so exceptions reach the caller unwrapped. Returns 0 when
        ''' the book id is not positive.
        ''' </summary>
        Public Function GetOrCreateHelpByName() As Integer
            Dim m_oBook As New CLS_Book
            Dim l_idBook = m_oBook.GetId("LBPasswords")
            Dim m_oMaestra As New CLS_MAESTRA
            m_oMaestra.ConnectionString = ConnectionStringObject.SystemConnectionString
            Dim __TableName As String = m_oMaestra.GetHeaderTableName("LBPasswords")
            Dim l_tableName = __TableName
            Dim l_id As Integer
            If l_idBook > 0 Then
                Dim m_oHelp As New CLS_HELP
                Dim objHelp As New CLS_TabEstInfo
                ' This description is the key that makes later calls reuse the entry instead of
                ' inserting another one.
                objHelp.Description = "LBPasswordNameHelp"
                Dim l_lst = m_oHelp.FindBy(objHelp)

                If l_lst IsNot Nothing AndAlso l_lst.Count > 0 Then
                    l_id = l_lst(0).Id
                Else
                    '-----------------------------------------------------------------
                    'Crear help
                    '-----------------------------------------------------------------
                    objHelp.Field1 = "NombreUsuario"
                    objHelp.Code = String.Format("TabPasswordsHelp_{0}", l_idBook.ToString)
                    objHelp.Header1 = "LBPUserName"
                    objHelp.TableName = l_tableName
                    l_id = m_oHelp.Insert(objHelp)
                End If
            End If
            Return l_id
        End Function

        ''' <summary>
        ''' Find-or-create for a help entry described as "LBPasswordInitHelp", listing Usuario_Id
        ''' and NombreUsuario. Like GetOrCreateHelpByName, it lets exceptions propagate unwrapped
        ''' and returns 0 for a non-positive book id.
        ''' </summary>
        Public Function GetOrCreateHelpByInitials() As Integer
            Dim m_oBook As New CLS_Book
            Dim l_idBook = m_oBook.GetId("LBPasswords")
            Dim m_oMaestra As New CLS_MAESTRA
            m_oMaestra.ConnectionString = ConnectionStringObject.SystemConnectionString
            Dim __TableName As String = m_oMaestra.GetHeaderTableName("LBPasswords")
            Dim l_tableName = __TableName
            Dim l_id As Integer

            If l_idBook > 0 Then
                Dim m_oHelp As New CLS_HELP
                Dim objHelp As New CLS_TabEstInfo
                objHelp.Description = "LBPasswordInitHelp"
                Dim l_lst = m_oHelp.FindBy(objHelp)

                If l_lst IsNot Nothing AndAlso l_lst.Count > 0 Then
                    l_id = l_lst(0).Id
                Else
                    '-----------------------------------------------------------------
                    'Crear help
                    '-----------------------------------------------------------------
                    objHelp.Field1 = "Usuario_Id"
                    objHelp.Field2 = "NombreUsuario"
                    objHelp.Code = String.Format("TabPasswordsHelp_{0}", l_idBook.ToString)
                    ' Uses the same header text as the Usuario_Id field description in
                    ' GetTemplateFieldStruct.
                    objHelp.Header1 = "LBUsuarios.Template.Usuario_Id.Description"
                    objHelp.Header2 = "LBPUserName"
                    objHelp.TableName = l_tableName
                    l_id = m_oHelp.Insert(objHelp)
                End If
            End If
            Return l_id
        End Function

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "LBPasswords Version 1.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds ten header fields, all in section "E" at X = 5, read-only, mandatory, with
        ''' TabIndex 0. Coord_Y starts at 5 and grows by 20 per field, so the tenth field, Puesto,
        ''' sits at 5 + 9 × 20 = 185.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim l_template As CLS_Template_Field_Collection = Nothing
            Try
                Dim lst As New CLS_Template_Field_Collection
                Dim template_field As New CLS_Template_Fields
                '******************************************************************
                'FIELDS FOR FORM HEADER SECTION 
                '******************************************************************
                template_field.Coord_X = 5
                template_field.Coord_Y = 5
                template_field.Description = "LBPUserCode"
                template_field.FieldName = "Tabpass_Id"
                ' Tabpass_Id is the only field typed HELP. Every other field is TEXTO.
                template_field.FieldType = "HELP"
                template_field.isMandatory = True
                template_field.Length = 50
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                ' A fresh instance is created for each field so that each list entry is built
                ' separately instead of overwriting the previous field's settings.
                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 25
                template_field.Description = "LBUsuarios.Template.Usuario_Id.Description"
                template_field.FieldName = "Usuario_Id"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 45
                template_field.Description = "LBPUserName"
                template_field.FieldName = "NombreUsuario"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 65
                template_field.Description = "LBPUserCode"
                template_field.FieldName = "Nivel"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 85
                template_field.Description = "LBPUserJefe"
                template_field.FieldName = "IdJefe"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 105
                template_field.Description = "LBPUsername"
                template_field.FieldName = "Login"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 125
                template_field.Description = "LBPPasswordValue"
                template_field.FieldName = "NombrePw"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 145
                template_field.Description = "LBPUserMail"
                template_field.FieldName = "Email"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 165
                template_field.Description = "LBPUserMailOn"
                template_field.FieldName = "Usar_Email"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                template_field.Length = 1000
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                template_field = New CLS_Template_Fields
                template_field.Coord_X = 5
                template_field.Coord_Y = 185
                template_field.Description = "Puesto"
                template_field.FieldName = "Puesto"
                template_field.FieldType = "TEXTO"
                template_field.isMandatory = True
                ' Puesto and Tabpass_Id use length 50, while the other eight fields use 1000.
                template_field.Length = 50
                template_field.Letter = String.Empty
                template_field.Read_Only = True
                template_field.SectionType = "E"c
                template_field.TabIndex = 0
                lst.Add(template_field)

                ' Assigned only after all ten fields were added, so the method never returns a
                ' partial list.
                l_template = lst
            Catch ex As Exception
                Console.WriteLine("GetTemplateFieldStruct --> " & ex.Message)
                ' Rethrows after logging, so callers never receive a Nothing template from a
                ' failure.
                Throw ex
            End Try

            Return l_template
        End Function

    End Class


End Namespace
