' Describes one parameter of a procedure: its name, description, field type, comparator and
' default value, flags for mandatory and read-only input, and links to a procedure, a help entry
' and a father field. DataBaseFieldNames gives the column for each property. The backing fields
' are Protected, with non-zero starting values for Id and ProcedureId, so a new instance is not
' all zeros; the properties store and return values without checks.
Namespace eBook.EntityObjects.InternalBooks

    Public Class CLS_ProgramParametersInfo

#Region "Definiciones"
        ''' <summary>
        ''' ReadOnly is a VB keyword, so the constant and property are named Read_Only while the
        ''' column name itself stays ReadOnly; every other constant's value matches its own name.
        ''' </summary>
        Public Class DataBaseFieldNames

            Public Const Id As String = "NUM_DOC"
            Public Const Name As String = "Name"
            Public Const Description As String = "Description"
            Public Const FieldType As String = "FieldType"
            Public Const Comparator As String = "Comparator"
            Public Const DefaultValue As String = "DefaultValue"
            Public Const ProcedureId As String = "ProcedureId"
            Public Const Type As String = "Type"
            Public Const EnvironmentVariable As String = "EnvironmentVariable"
            Public Const IdHelp As String = "IdHelp"
            Public Const Mandatory As String = "Mandatory"
            Public Const Read_Only As String = "ReadOnly"
            Public Const FatherField As String = "FatherField"


        End Class
#End Region

#Region "Variables Locales"
        ''' <summary>
        ''' A new parameter has Id -1, not 0, until one is assigned, so code that treats 0 as unset
        ''' will not see a new parameter as unset.
        ''' </summary>
        Protected mId As Integer = -1
        ''' <summary>
        ''' ProcedureId starts at 1, so a parameter never given a procedure still points at
        ''' procedure id 1.
        ''' </summary>
        Protected mProcedureId As Integer = 1
        ''' <summary>
        ''' Type, FieldType, Comparator and DefaultValue are plain strings with no allowed values
        ''' enforced; DefaultValue stays a String whatever FieldType holds, so a numeric or date
        ''' default has to be converted by whoever uses it.
        ''' </summary>
        Protected mType As String
        Protected mName As String
        Protected mDescription As String
        Protected mFieldType As String
        Protected mComparator As String
        Protected mDefaultValue As String
        ''' <summary>
        ''' EnvironmentVariable and IdHelp are Integers that default to 0; Mandatory and Read_Only
        ''' default to False.
        ''' </summary>
        Protected mEnvironmentVariable As Integer
        Protected mIdHelp As Integer
        Protected mMandatory As Boolean
        Protected mRead_Only As Boolean
        ''' <summary>
        ''' FatherField is a String, not an id, and is Nothing until set.
        ''' </summary>
        Protected mFatherField As String
#End Region

#Region "Propiedades"

        Public Property Id As Integer
            Set(ByVal value As Integer)
                mId = value
            End Set
            Get
                Return mId
            End Get
        End Property

        Public Property ProcedureId As Integer
            Get
                Return mProcedureId
            End Get
            Set(ByVal value As Integer)
                mProcedureId = value
            End Set
        End Property


        Public Property Type As String
            Get
                Return mType
            End Get
            Set(ByVal value As String)
                mType = value
            End Set
        End Property


        Public Property Name As String
            Get
                Return mName
            End Get
            Set(ByVal value As String)
                mName = value
            End Set
        End Property


        Public Property Description As String
            Get
                Return mDescription
            End Get
            Set(ByVal value As String)
                mDescription = value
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


        Public Property Comparator As String
            Get
                Return mComparator
            End Get
            Set(ByVal value As String)
                mComparator = value
            End Set
        End Property


        Public Property DefaultValue As String
            Get
                Return mDefaultValue
            End Get
            Set(ByVal value As String)
                mDefaultValue = value
            End Set
        End Property


        Public Property EnvironmentVariable As Integer
            Get
                Return mEnvironmentVariable
            End Get
            Set(ByVal value As Integer)
                mEnvironmentVariable = value
            End Set
        End Property


        Public Property IdHelp As Integer
            Get
                Return mIdHelp
            End Get
            Set(ByVal value As Integer)
                mIdHelp = value
            End Set
        End Property


        Public Property Mandatory As Boolean
            Get
                Return mMandatory
            End Get
            Set(ByVal value As Boolean)
                mMandatory = value
            End Set
        End Property


        Public Property Read_Only As Boolean
            Get
                Return mRead_Only
            End Get
            Set(ByVal value As Boolean)
                mRead_Only = value
            End Set
        End Property


        Public Property FatherField As String
            Get
                Return mFatherField
            End Get
            Set(ByVal value As String)
                mFatherField = value
            End Set
        End Property


#End Region

    End Class

End Namespace
