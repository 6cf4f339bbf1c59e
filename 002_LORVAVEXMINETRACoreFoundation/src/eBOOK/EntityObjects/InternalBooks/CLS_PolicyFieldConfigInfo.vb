' Describes one field of a policy capture setup: its name and type, the section it sits in, and
' flags marking it as a group, charge, credit or capture-id field. ConfigurationId holds the id of
' the configuration the field belongs to, stored in column IdCaptura. The nested DBFieldName class
' lists the column behind each property, and every property just stores and returns its backing
' field.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_PolicyFieldConfigInfo

#Region "Diccionario de datos"
        ''' <summary>
        ''' Column names per property; IsGroupField, IsChargeField and IsCreditField map to IsGrupo,
        ''' IsCargo and IsAbono, while Id is stored in Num_doc.
        ''' </summary>
        Public Class DBFieldName
            Public Const Id As String = "Num_doc"
            Public Const ConfigurationId As String = "IdCaptura"
            Public Const FieldName As String = "NombreCampo"
            Public Const FieldType As String = "TipoCampo"
            Public Const SectionType As String = "Seccion"
            Public Const IsGroupField As String = "IsGrupo"
            Public Const IsChargeField As String = "IsCargo"
            Public Const IsCreditField As String = "IsAbono"
            Public Const IsIdCaptura As String = "IsIdCaptura"

        End Class

#End Region

#Region "Variables Locales"

        Private mId As Integer
        Private mConfigurationId As Integer
        ''' <summary>
        ''' The three text fields start empty rather than Nothing, so string methods can be called
        ''' on them before they are filled.
        ''' </summary>
        Private mFieldName As String = String.Empty
        Private mFieldType As String = String.Empty
        Private mSectionType As String = String.Empty
        ''' <summary>
        ''' The four flags default to False, and the class keeps no rule between them: any
        ''' combination, including IsCharge and IsCredit both True, can be stored.
        ''' </summary>
        Private mIsGroup As Boolean
        Private mIsCharge As Boolean
        Private mIsCredit As Boolean
        Private mIsIdCaptura As Boolean

#End Region

#Region "Propiedades"


        Public Property Id As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property


        Public Property ConfigurationId As Integer
            Get
                Return mConfigurationId
            End Get
            Set(ByVal value As Integer)
                mConfigurationId = value
            End Set
        End Property


        Public Property FieldName As String
            Get
                Return mFieldName
            End Get
            Set(ByVal value As String)
                mFieldName = value
            End Set
        End Property


        Public Property FieldType As String
            Get
                Return mFieldType
            End Get
            Set(ByVal value As String)
                mFieldType = value
            End Set
        End Property

        ''' <summary>
        ''' SectionType is free text; no set of allowed sections is enforced here.
        ''' </summary>
        Public Property SectionType As String
            Get
                Return mSectionType
            End Get
            Set(ByVal value As String)
                mSectionType = value
            End Set
        End Property

        Public Property IsGroup As Boolean
            Get
                Return mIsGroup
            End Get
            Set(ByVal value As Boolean)
                mIsGroup = value
            End Set
        End Property

        Public Property IsCharge As Boolean
            Get
                Return mIsCharge
            End Get
            Set(value As Boolean)
                mIsCharge = value
            End Set
        End Property

        Public Property IsCredit As Boolean
            Get
                Return mIsCredit
            End Get
            Set(value As Boolean)
                mIsCredit = value
            End Set
        End Property

        Public Property IsIdCaptura As Boolean
            Get
                Return mIsIdCaptura
            End Get
            Set(ByVal value As Boolean)
                mIsIdCaptura = value
            End Set
        End Property

#End Region

    End Class
End Namespace
