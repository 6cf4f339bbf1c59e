' Defines an abstract base holding the shared settings of a template field, each exposed as a
' plain read/write property with no validation or change notification. Most properties wrap a
' protected backing field, so derived classes can read or change the value directly as well as
' through the property. A new instance starts with an empty name and display format, a Unico flag
' of the character "0", empty function parameter strings and ActualizaChecka set to False.
Namespace eBOOK.DataLayer
    ''' <summary>
    ''' MustInherit, so objects of this type only exist as instances of derived classes.
    ''' </summary>
    Public MustInherit Class CLS_BaseTemplateField
        ''' <summary>
        ''' Cve_Doc indica el tipo de Documento al que pertenece el Objeto
        ''' </summary>
        Protected m_Cve_Doc As Integer
        Public Property Cve_Doc() As Integer
            Set(ByVal value As Integer)
                Me.m_Cve_Doc = value
            End Set
            Get
                Return Me.m_Cve_Doc
            End Get
        End Property

        Protected m_Tipo_Sec As Char = ""
        Public Property Tipo_Sec() As Char
            Set(ByVal value As Char)
                Me.m_Tipo_Sec = value
            End Set
            Get
                Return Me.m_Tipo_Sec
            End Get
        End Property

        Protected m_Nombre As String = String.Empty
        Public Property Nombre() As String
            Set(ByVal value As String)
                Me.m_Nombre = value
            End Set
            Get
                Return Me.m_Nombre
            End Get
        End Property

        ''' <summary>
        ''' Typed Object so a default of any kind can be stored; callers must cast it back to the
        ''' type they expect.
        ''' </summary>
        Protected m_DefValue As Object
        Public Property DefValue() As Object
            Set(ByVal value As Object)
                Me.m_DefValue = value
            End Set
            Get
                Return Me.m_DefValue
            End Get
        End Property

        Protected m_EnvironmentVariable As Integer
        Public Property EnvironmentVariable() As Integer
            Set(ByVal value As Integer)
                Me.m_EnvironmentVariable = value
            End Set
            Get
                Return Me.m_EnvironmentVariable
            End Get
        End Property

        ''' <summary>
        ''' A character flag rather than a Boolean; its default is the digit character "0", not a
        ''' numeric zero.
        ''' </summary>
        Protected m_Unico As Char = "0"
        Public Property Unico() As Char
            Set(ByVal value As Char)
                Me.m_Unico = value
            End Set
            Get
                Return Me.m_Unico
            End Get
        End Property

        Protected m_DisplayFormat As String = String.Empty
        Public Property DisplayFormat() As String
            Set(ByVal value As String)
                m_DisplayFormat = value
            End Set
            Get
                Return m_DisplayFormat
            End Get
        End Property

        ''' <summary>
        ''' These are auto-implemented, so unlike the properties above they have no protected field,
        ''' and derived classes reach them only through the property.
        ''' </summary>
        Public Property FunctionInParameters() As String = String.Empty
        Public Property FunctionOutParameters() As String = String.Empty

        ''' <summary>
        ''' CBool reads the string "0" as the number zero, so the default is False.
        ''' </summary>
        Public Property ActualizaChecka() As Boolean = CBool("0")

    End Class


End Namespace
