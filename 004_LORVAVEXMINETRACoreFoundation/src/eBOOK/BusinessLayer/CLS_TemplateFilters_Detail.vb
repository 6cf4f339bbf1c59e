Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_Masters


Namespace eBook.BusinessLayer
    Public Class CLS_TemplateFilters_Detail

        ''' <summary>
        ''' Passing Nothing is allowed and leaves every property at its default, the same as the
        ''' parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal Filter As DataLayer.CLS_TemplateFilters_Detail)
            _LoadObject(Filter)
        End Sub

        ''' <summary>
        ''' Strings start as String.Empty, the flags as False, and Id, FieldHelpId and
        ''' EnvironmentVariable as zero.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Obtiene o establece el id de la ayuda que se utilizará en este filtro.
        ''' </summary>
        <Category("Data"), _
        Description("Obtiene o establece el id de la ayuda que se utilizará en este filtro."), _
        DisplayName("Id Ayuda"), _
        Browsable(True), _
        [ReadOnly](True), _
        Bindable(True), _
        DesignOnly(False)> _
        Public Property FieldHelpId() As Integer

        ''' <summary>
        ''' Obtiene o establece la variable de entorno que se utilizará como el valor para comparar el filtro.
        ''' </summary>
        <Category("Data"), _
        Description("Obtiene o establece la variable de entorno que se utilizará como el valor para comparar el filtro."), _
        DisplayName("VariableEntorno"), _
        Browsable(True), _
        [ReadOnly](True), _
        Bindable(True), _
        DesignOnly(False)> _
        Public Property EnvironmentVariable() As Common.EntityObjects.CLS_EnvironmentVariables.eVariable

        ''' <summary>
        ''' The ReadOnly attribute only affects designers and property grids; code can still assign
        ''' this property, as _LoadObject does.
        ''' </summary>
        <Category("Data"), _
            Description("Valor booleano que indica si el valor con el cual se comparará debe preguntarse al usuario."), _
            DisplayName("Preguntar"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property Ask() As Boolean

        ''' <summary>
        ''' Valor default con el caul se comparará.
        ''' </summary>
        <Category("Data"), _
            Description("Valor default con el caul se comparará."), _
            DisplayName("ValorDefault"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property DefValue() As String = String.Empty

        ''' <summary>
        ''' Operador que se utiliza para comparar el campo con su valor.
        ''' </summary>
        <Category("Data"), _
            Description("Operador que se utiliza para comparar el campo con su valor."), _
            DisplayName("Operador"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property [Operator]() As String = String.Empty

        ''' <summary>
        ''' Sección a la cual pertenece el campo con el cual se realiza el filtrado de la información.
        ''' </summary>
        <Category("Data"), _
            Description("Sección a la cual pertenece el campo con el cual se realiza el filtrado de la información."), _
            DisplayName("Seccion"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property SectionType() As String = String.Empty

        ''' <summary>
        ''' Tipo de campo de minetra que corresponde al campo con el cual se hace el filtrado de la información.
        ''' </summary>
        <Category("Data"), _
            Description("Tipo de campo de minetra que corresponde al campo con el cual se hace el filtrado de la información."), _
            DisplayName("Tipo"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property FieldBookType() As String = String.Empty

        ''' <summary>
        ''' Obtiene o establece la descripción del filtro
        ''' </summary>
        <Category("Data"), _
            Description("Obtiene o establece la descripción del filtro"), _
            DisplayName("Descripcion"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property FieldDescription() As String = String.Empty

        ''' <summary>
        ''' Nombre del campo de la base de datos que se utilizará para filtrar la información.
        ''' </summary>
        <Category("Data"), _
            Description("Nombre del campo de la base de datos que se utilizará para filtrar la información."), _
            DisplayName("NombreCampo"), _
            Browsable(True), _
            [ReadOnly](True), _
            Bindable(True), _
            DesignOnly(False)> _
        Public Property FieldName() As String = String.Empty

        ''' <summary>
        ''' Operador booleano tipo and/or que se utilizará para concatenar este filtro con los demás.
        ''' </summary>
        <Category("Data"), _
          Description("Operador booleano tipo and/or que se utilizará para concatenar este filtro con los demás."), _
          DisplayName("Concatenador"), _
          Browsable(True), _
          [ReadOnly](True), _
          Bindable(True), _
          DesignOnly(False)> _
        Public Property Concatena() As String = String.Empty

        ''' <summary>
        ''' Nombre de la variable que se utilizará para identificar este filtro.
        ''' </summary>
        <Category("Data"), _
          Description("Nombre de la variable que se utilizará para identificar este filtro."), _
          DisplayName("NombreVariable"), _
          Browsable(True), _
          [ReadOnly](True), _
          Bindable(True), _
          DesignOnly(False)> _
        Public Property VariableName() As String = String.Empty

        ''' <summary>
        ''' Every field copied here must also be copied in CloneArray, or a round trip through the
        ''' data layer loses it.
        ''' </summary>
        Private Sub _LoadObject(ByVal Filter As DataLayer.CLS_TemplateFilters_Detail)
            Try
                ' A Nothing row is skipped silently, so the object keeps its defaults.
                If Not Filter Is Nothing Then
                    With Filter
                        Ask = .Ask
                        Concatena = .Concatena
                        DefValue = .DefValue
                        FieldBookType = .FieldBookType
                        FieldDescription = .FieldDescription
                        FieldName = .FieldName
                        Id = .Id
                        ' Me is needed because a bare Operator is read as the keyword rather than
                        ' the property.
                        Me.Operator = .Operator
                        SectionType = .SectionType
                        VariableName = .VariableName
                        ' The cast to the enum does not check that the stored integer is a defined
                        ' member, so an unknown value is kept as is.
                        EnvironmentVariable = CType(.EnvironmentVariable, Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                        Obligatorio = .Obligatorio
                        SoloLectura = .SoloLectura
                        FieldHelpId = .FieldHelpId
                    End With
                End If
            Catch ex As Exception
                ' Only the message of the caught exception is carried into the new one, and it is
                ' also written to the console.
                Dim ErrMsg As String = String.Format(ResourceStrings2.Lookup(889443295), ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try

        End Sub

        ''' <summary>
        ''' A Nothing array gives Nothing, but an array whose elements are all Nothing gives an
        ''' empty array. Elements that are Nothing are dropped, so output positions can differ from
        ''' input positions.
        ''' </summary>
        Friend Shared Function CloneArray(ByVal Filters() As CLS_TemplateFilters_Detail) As DataLayer.CLS_TemplateFilters_Detail()
            Dim Temp() As DataLayer.CLS_TemplateFilters_Detail = Nothing
            Dim ReturnValue As DataLayer.CLS_TemplateFilters_Detail() = Nothing
            Try
                If Not Filters Is Nothing Then
                    ' Starting from an empty array rather than Nothing lets Temp.Length be read on
                    ' the first pass.
                    Temp = New DataLayer.CLS_TemplateFilters_Detail() {}
                    For Each Fil As CLS_TemplateFilters_Detail In Filters
                        If Not Fil Is Nothing Then
                            ' The new upper bound equals the old length, so the array grows by
                            ' exactly one and keeps its contents. For example, length 2 becomes
                            ' length 3, and the new row goes at index 2.
                            ReDim Preserve Temp(Temp.Length)
                            Temp(Temp.Length - 1) = New DataLayer.CLS_TemplateFilters_Detail()
                            With Temp(Temp.Length - 1)
                                .Ask = Fil.Ask
                                .Concatena = Fil.Concatena
                                .DefValue = Fil.DefValue
                                .FieldBookType = Fil.FieldBookType
                                .FieldDescription = Fil.FieldDescription
                                .FieldName = Fil.FieldName
                                .Id = Fil.Id
                                .Operator = Fil.Operator
                                .SectionType = Fil.SectionType
                                .VariableName = Fil.VariableName
                                ' The data layer holds the environment variable as an Integer, so
                                ' the enum is stored by its numeric value.
                                .EnvironmentVariable = CType(Fil.EnvironmentVariable, Integer)
                                .Obligatorio = Fil.Obligatorio
                                .SoloLectura = Fil.SoloLectura
                                .FieldHelpId = Fil.FieldHelpId
                            End With
                        End If
                    Next
                End If
                ' This is still Nothing when Filters was Nothing.
                ReturnValue = Temp
            Catch ex As Exception
                ' Only the message of the caught exception is kept in the new one, and it is also
                ' written to the console.
                Dim ErrMsg As String = String.Format(ResourceStrings2.Lookup(889443215), ex.Message)
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
            Return ReturnValue
        End Function

        ''' <summary>
        ''' Obtiene o establece un valor que indica si éste filtro corresponde a un campo obligatorio al momento de ingresar a crear una nueva información.
        ''' </summary>
        Public Property Obligatorio() As Boolean
            Get
                Return _Obligatorio
            End Get
            Set(ByVal value As Boolean)
                _Obligatorio = value
            End Set
        End Property
        Private _Obligatorio As Boolean = False

        ''' <summary>
        ''' Obtiene o establece un valor que indica si este filtro puede asignársele el dato y una vez asignada, no puede modificarse el valor.
        ''' </summary>
        Public Property SoloLectura() As Boolean
            Get
                Return _SoloLectura
            End Get
            Set(ByVal value As Boolean)
                _SoloLectura = value
            End Set
        End Property
        Private _SoloLectura As Boolean = False

        Public Property Id() As Integer
            Get
                Return _Id
            End Get
            Set(ByVal value As Integer)
                _Id = value
            End Set
        End Property
        Private _Id As Integer

    End Class
End Namespace
