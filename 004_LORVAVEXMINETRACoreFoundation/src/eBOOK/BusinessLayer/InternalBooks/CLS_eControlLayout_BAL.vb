' Wraps a data-access object for a book of saved form layouts, keyed by form name, layout name and
' an optional extra key, with both per-user and default records. It describes the book's
' five-field template for structure generation. It passes reads, id lookups, existence checks and
' deletion straight to the DAL object it creates. Saves go through SaveUserLayout or
' SaveDefaultLayout, which first look up an existing record so that the private SaveLayout can
' choose update or insert by Id. GetLayoutXml falls back from the user layout (or the default in
' design mode) to the default layout, and then to an empty string.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA

Namespace eBOOK.BusinessLayer.InternalBooks
    Public Class CLS_eControlLayout_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        ''' <summary>
        ''' Used as the template version in GetBookStructure; the Version property returns its own
        ''' literal, so changing one does not change the other.
        ''' </summary>
        Public Const TemplateVersion As String = "1.0.0.0"
        ''' <summary>
        ''' Serves as the book name, the template description and the suffix of the template name,
        ''' which gives "Structure.eControlLayout".
        ''' </summary>
        Public Const m_BookName As String = "eControlLayout"
#Region "Campos Privados"
        ''' <summary>
        ''' Created with each instance; every data call and the connection string go through this
        ''' one object.
        ''' </summary>
        Protected m_eControlLayout_DAL As New DataLayer.InternalBooks.CLS_eControlLayout_DAL()
#End Region
#Region "Propiedades Publicas"
        ''' <summary>
        ''' Holds no value of its own: reading or writing it goes to the DAL, so setting it here
        ''' configures every later call.
        ''' </summary>
        Public Overloads Property ConnectionString() As String
            Get
                Return m_eControlLayout_DAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                m_eControlLayout_DAL.ConnectionString = Value
            End Set
        End Property
#End Region
#Region "Interface implementation Properties"
        ''' <summary>
        ''' Private, so callers reach it only through an IInternalBook reference.
        ''' </summary>
        Private ReadOnly Property IInternalBook_BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        ''' <summary>
        ''' The same text is repeated as the book description in GetBookStructure, so both need to
        ''' change together.
        ''' </summary>
        Public Overloads ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Almacena los layouts de las formas para los usuarios y layouts por defecto."
            End Get
        End Property
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property
#End Region
#Region "Funciones Publicas"
        ''' <summary>
        ''' Builds an active book info and a template whose fields come from GetTemplateFieldStruct,
        ''' then wraps them with the caller's assembly name. On failure it writes the message to the
        ''' console and throws a plain Exception that carries only the message text.
        ''' </summary>
        Public Overloads Function GetBookStructure(AssemblyName As String) As CoreFoundation.eBook.BusinessLayer.CLS_BookStructure
            Try
                Dim _TemplateName As String = String.Format("Structure.{0}", m_BookName)
                Dim _BookInfo As New CLS_BookInfo
                With _BookInfo
                    .Name = m_BookName
                    .Description = "Almacena los layouts de las formas para los usuarios y layouts por defecto."
                    .Status = CLS_BookInfo.eStatus.Active
                End With
                Dim _Template As New CLS_Template
                With _Template
                    .Version = TemplateVersion
                    .Description = m_BookName
                    .Fields = GetTemplateFieldStruct()
                End With
                Return New CLS_BookStructure(AssemblyName, _BookInfo, _TemplateName, _Template)
            Catch ex As Exception
                Dim msgError As String = String.Format("Error generando la estructura de la plantilla a partir de la clase. Detalles: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Fields are laid out in one column: Coord_Y rises by 21 from 5 (5, 26, 47, 68, 89) and
        ''' TabIndex by 4 (0 to 16), all in section "E". FormName and LayoutName are mandatory and
        ''' ExtraKey is explicitly not. LayoutXml and IsDefault leave isMandatory at the class
        ''' default.
        ''' </summary>
        Public Overloads Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim _Fields As New CLS_Template_Field_Collection()
            Dim _Field As New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            With _Field
                .Description = "FormName"
                .SectionType = "E"c
                .isMandatory = True
                .FieldType = "System.String"
                .TabIndex = 0
                .FieldName = "FormName"
                .Coord_X = 5
                .Coord_Y = 5
                .Width = 112
            End With
            _Fields.Add(_Field)
            ' A new instance is needed before each With block; reusing the previous one would add
            ' the same object to the collection again.
            _Field = New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            With _Field
                .Description = "LayoutName"
                .SectionType = "E"c
                .isMandatory = True
                .FieldType = "System.String"
                .TabIndex = 4
                .FieldName = "LayoutName"
                .Coord_X = 5
                .Coord_Y = 26
                .Width = 112
            End With
            _Fields.Add(_Field)
            _Field = New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            With _Field
                .Description = "ExtraKey"
                .SectionType = "E"c
                .isMandatory = False
                .FieldType = "System.String"
                .TabIndex = 8
                .FieldName = "ExtraKey"
                .Coord_X = 5
                .Coord_Y = 47
                .Width = 112
            End With
            _Fields.Add(_Field)
            _Field = New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            With _Field
                .Description = "LayoutXml"
                .SectionType = "E"c
                .FieldType = "System.Memo"
                ' Only LayoutXml is a memo with an explicit length, and it is the only field wider
                ' than 112.
                .Length = 5000
                .TabIndex = 12
                .FieldName = "LayoutXml"
                .Coord_X = 5
                .Coord_Y = 68
                .Width = 200
            End With
            _Fields.Add(_Field)
            _Field = New CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            With _Field
                .Description = "IsDefault"
                .SectionType = "E"c
                .FieldType = "System.Boolean"
                .TabIndex = 16
                .FieldName = "IsDefault"
                .Coord_X = 5
                .Coord_Y = 89
                .Width = 112
            End With
            _Fields.Add(_Field)
            Return _Fields
        End Function

        Public Overloads Function GetEntityObject(Id As System.Int32) As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info
            Return m_eControlLayout_DAL.GetEntityObject(Id)
        End Function

        Public Overloads Function GetDefaultLayout(FormName As String, LayoutName As String, ByVal ExtraKey As String) As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info
            Return m_eControlLayout_DAL.GetDefaultLayout(FormName, LayoutName, ExtraKey)
        End Function

        Public Overloads Function GetUserLayout(UserLogin As String, FormName As String, LayoutName As String, ByVal ExtraKey As String) As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info
            Return m_eControlLayout_DAL.GetUserLayout(UserLogin, FormName, LayoutName, ExtraKey)
        End Function

        ''' <summary>
        ''' UserName is used only to find the existing record. When one exists, the incoming key
        ''' fields and XML are copied onto it so that it keeps its stored Id and SaveLayout updates
        ''' it instead of inserting a duplicate. A Nothing EntityObject fails on the first member
        ''' access and is rethrown with this method's message.
        ''' </summary>
        Public Overloads Function SaveUserLayout(ByVal UserName As String, EntityObject As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info) As Integer
            Try
                With EntityObject
                    Dim _myObject As eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info = Me.GetUserLayout(UserName, .FormName, .LayoutName, .ExtraKey)
                    If _myObject Is Nothing Then
                        _myObject = New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
                    End If
                    _myObject.FormName = .FormName
                    _myObject.LayoutName = .LayoutName
                    _myObject.ExtraKey = .ExtraKey
                    _myObject.LayoutXml = .LayoutXml
                    ' Forced to False whatever the caller passed, so this path never writes a
                    ' default layout.
                    _myObject.IsDefault = False
                    Return SaveLayout(_myObject)
                End With
            Catch ex As Exception
                Throw New Exception(String.Format("No es posible salvar el layout del usuario. Detalles: {0}", ex.Message))
            End Try
        End Function

        Public Overloads Function SaveDefaultLayout(EntityObject As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info) As Integer
            Try
                With EntityObject
                    ' Same flow as SaveUserLayout, but the existing record is looked up among
                    ' default layouts.
                    Dim _myObject As eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info = Me.GetDefaultLayout(.FormName, .LayoutName, .ExtraKey)
                    If _myObject Is Nothing Then
                        _myObject = New EntityObjects.InternalBooks.CLS_eControlLayout_Info()
                    End If
                    _myObject.FormName = .FormName
                    _myObject.LayoutName = .LayoutName
                    _myObject.ExtraKey = .ExtraKey
                    _myObject.LayoutXml = .LayoutXml
                    ' Forced to True so the saved record is the default one.
                    _myObject.IsDefault = True
                    Return SaveLayout(_myObject)
                End With
            Catch ex As Exception
                Throw New Exception(String.Format("No es posible salvar el layout por defecto. Detalles: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' An Id of 0 inserts and returns the DAL's insert result. Any other Id updates and returns
        ''' that Id if at least one row changed, else 0. For example, Id 42 with Update returning 1
        ''' gives 42, and with Update returning 0 gives 0.
        ''' </summary>
        Private Overloads Function SaveLayout(Layout As eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info) As Integer
            Try
                If Layout IsNot Nothing Then
                    Dim old As eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info = Layout
                    If old.Id = 0 Then
                        Return m_eControlLayout_DAL.Insert(Layout)
                    Else
                        If m_eControlLayout_DAL.Update(Layout) > 0 Then
                            Return old.Id
                        Else
                            Return 0
                        End If
                    End If
                Else
                    ' Caught by the handler below and wrapped again, so callers see this text
                    ' inside this method's message, which mentions user layouts even on default
                    ' saves.
                    Throw New Exception("El objeto a salvar es nulo!")
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("No es posible salvar el layout del usuario. Detalles: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Whitespace-only XML counts as no layout. Any exception returns an empty string, so
        ''' callers cannot tell an error from a missing layout.
        ''' </summary>
        Public Overloads Function GetLayoutXml(FormName As String, LayoutName As String, ExtraKey As String) As String
            Try
                Dim _entity As eBOOK.EntityObjects.InternalBooks.CLS_eControlLayout_Info = Nothing
                If ModFunciones.DesignMode Then
                    'En modo diseño se usa siempre el layout por defecto
                    _entity = Me.GetDefaultLayout(FormName, LayoutName, ExtraKey)
                Else
                    ' The user layout is looked up for the login held in gUsuario.
                    _entity = Me.GetUserLayout(gUsuario.Login, FormName, LayoutName, ExtraKey)
                End If
                If _entity IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_entity.LayoutXml) Then Return _entity.LayoutXml
                ' Fallback when the first lookup found nothing usable; in design mode this repeats
                ' the same default lookup.
                _entity = Me.GetDefaultLayout(FormName, LayoutName, ExtraKey)
                If _entity IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_entity.LayoutXml) Then Return _entity.LayoutXml
                Return String.Empty
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' Takes no user login; the isDefault flag is passed straight to the DAL.
        ''' </summary>
        Public Overloads Function GetLayout_Fha_cambio(FormName As String, LayoutName As String, ExtraKey As String, isDefault As Boolean) As DateTime
            Return m_eControlLayout_DAL.GetLayout_Fha_cambio(FormName, LayoutName, ExtraKey, isDefault)
        End Function

        Public Overloads Function GetDefaultLayoutId(FormName As String, LayoutName As String, ExtraKey As String) As System.Int32
            Return m_eControlLayout_DAL.GetDefaultLayoutId(FormName, LayoutName, ExtraKey)
        End Function

        Public Overloads Function GetUserLayoutId(UserLogin As String, FormName As String, LayoutName As String, ExtraKey As String) As System.Int32
            Return m_eControlLayout_DAL.GetUserLayoutId(UserLogin, FormName, LayoutName, ExtraKey)
        End Function

        ''' <summary>
        ''' Only a positive id counts as existing, so a result of 0 or below means no default
        ''' layout.
        ''' </summary>
        Public Overloads Function ExistsDefaultLayout(FormName As String, LayoutName As String, ByVal ExtraKey As String) As Boolean
            Return m_eControlLayout_DAL.GetDefaultLayoutId(FormName, LayoutName, ExtraKey) > 0
        End Function

        ''' <summary>
        ''' Only a positive id counts as existing, as in ExistsDefaultLayout.
        ''' </summary>
        Public Overloads Function ExistsUserLayout(UserLogin As String, FormName As String, LayoutName As String, ExtraKey As String) As Boolean
            Return m_eControlLayout_DAL.GetUserLayoutId(UserLogin, FormName, LayoutName, ExtraKey) > 0
        End Function

        ''' <summary>
        ''' Passes only the three keys, with no user or default flag, so the rows removed are
        ''' whatever the DAL matches on those keys.
        ''' </summary>
        Public Overloads Sub DeleteLayoutForms(ByVal FormName As String, ByVal LayoutName As String, ByVal ExtraKey As String)
            m_eControlLayout_DAL.DeleteLayoutForms(FormName, LayoutName, ExtraKey)
        End Sub
#End Region
    End Class
End Namespace
