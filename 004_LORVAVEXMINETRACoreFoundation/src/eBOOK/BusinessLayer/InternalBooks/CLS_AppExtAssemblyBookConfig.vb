' Wraps one persisted configuration record that links an extended application's assembly and one
' of its guest books to a list of field mappings. It also describes this internal book's own
' template layout. Data enters through LoadFromDataLayer, which copies a data-layer object into
' the properties and the business field list. It leaves through Save, which copies everything back
' into the retained data-layer object and then inserts or updates depending on Id. FindBy turns a
' filled instance into sparse search criteria, and RegisterBookStruct chains FindBy, field merging
' and Save. GetInstalledAssemblies writes the shared global CONFIG before querying, and
' SatelliteIsInstalled reads that same global.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.PRILAZA_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Prilaza_Net.BusinessLayer
Imports LORVAVEX.EVRERA.DataLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_AppExtAssemblyBookConfig
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Data-layer object that was loaded or last saved, kept so that Save writes back into the
        ''' same instance. It stays Nothing for objects built with the parameterless constructor
        ''' until Save or DeleteAssemblyInformation creates one.
        ''' </summary>
        Private m_AssemblyBookCfg As DataLayer.CLS_AppExtAssemblyBookConfig
        Private m_Version As String = "5.2.3.3"
        ''' <summary>
        ''' Public constant that FixedHeaderTable returns, so every instance reports a fixed header
        ''' table name.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True 'Este libro posee la tabla con nombre fijo 

        Private m_id As Integer
        Private m_AssemblyName As String = String.Empty
        Private m_AssemblyBookName As String = String.Empty
        Private m_AssemblyBookDescription As String = String.Empty
        Private m_AssemblyBookId As Integer
        ''' <summary>
        ''' Created lazily by the AssemblyBookFields getter, so it can stay Nothing after
        ''' construction. LoadFromDataLayer replaces it only when the source carries at least one
        ''' field.
        ''' </summary>
        Private m_AssemblyBookFields As List(Of CLS_AppExtAssemblyBookField)

        Public Sub New()
            'Creado automáticamente
        End Sub
        ''' <summary>
        ''' Builds the data-layer object from the Id and copies whatever that constructor loaded
        ''' into this instance.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            Me.LoadFromDataLayer(New DataLayer.CLS_AppExtAssemblyBookConfig(Id))
        End Sub
        ''' <summary>
        ''' Wraps an existing data-layer record; FindBy uses this to convert each search result. A
        ''' Nothing argument leaves every property at its default.
        ''' </summary>
        Public Sub New(AssemblyCfg As DataLayer.CLS_AppExtAssemblyBookConfig)
            Me.LoadFromDataLayer(AssemblyCfg)
        End Sub


        <System.ComponentModel.Browsable(False), System.ComponentModel.Category("Configuration"), System.ComponentModel.Bindable(False), _
        System.ComponentModel.ReadOnly(False), System.ComponentModel.DesignOnly(False), _
        System.ComponentModel.Description("Indicates the name of the book.")> Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                ' Fixed name, independent of instance state, so it identifies this book type
                ' rather than a record.
                Return "Configuracione_Libros_Invitado"
            End Get
        End Property
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Libro para configurar más campos para capturar los libros generados por las aplicaciones extendidas."
            End Get
        End Property
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return Me.m_Version
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Reports the class constant, so this is True for every instance.
                Return Me.m_FixedTableName
            End Get
        End Property
        Public Property Id() As Integer
            Get
                Return Me.m_id
            End Get
            Set(ByVal value As Integer)
                Me.m_id = value
            End Set
        End Property
        Public Property AssemblyName() As String
            Get
                Return Me.m_AssemblyName
            End Get
            Set(ByVal value As String)
                Me.m_AssemblyName = value
            End Set
        End Property
        Public Property AssemblyBookName() As String
            Get
                Return Me.m_AssemblyBookName
            End Get
            Set(ByVal value As String)
                Me.m_AssemblyBookName = value
            End Set
        End Property
        Public Property AssemblyBookDescription() As String
            Get
                Return Me.m_AssemblyBookDescription
            End Get
            Set(ByVal value As String)
                Me.m_AssemblyBookDescription = value
            End Set
        End Property
        Public Property AssemblyBookId() As Integer
            Get
                Return Me.m_AssemblyBookId
            End Get
            Set(ByVal value As Integer)
                Me.m_AssemblyBookId = value
            End Set
        End Property
        Public Property AssemblyBookFields() As List(Of CLS_AppExtAssemblyBookField)
            Get
                ' Lazy creation lets callers such as RegisterBookStruct call Add directly without
                ' a null check.
                If Me.m_AssemblyBookFields Is Nothing Then Me.m_AssemblyBookFields = New List(Of CLS_AppExtAssemblyBookField)
                Return Me.m_AssemblyBookFields
            End Get
            Set(value As List(Of CLS_AppExtAssemblyBookField))
                If Me.m_AssemblyBookFields Is Nothing Then Me.m_AssemblyBookFields = New List(Of CLS_AppExtAssemblyBookField)
                ' The assigned value replaces the list created on the previous line, so Nothing
                ' can be stored here. The next getter call then substitutes a fresh empty list.
                Me.m_AssemblyBookFields = value

            End Set
        End Property

        ''' <summary>
        ''' Carga la configuración del ensamblado pasado como parámetro con la configuración del ensamblado actual invocador del método
        ''' </summary>
        ''' <param name="AssemblyCfg">Configuración del ensamblado a cargar en el ensamblado actual.</param>
        Private Sub LoadFromDataLayer(ByVal AssemblyCfg As DataLayer.CLS_AppExtAssemblyBookConfig)
            Try
                ' A Nothing configuration is silently ignored and leaves all properties at their
                ' current values.
                If Not AssemblyCfg Is Nothing Then
                    With Me
                        ' Keeping the reference means a later Save updates this same data-layer
                        ' object instead of creating a new one.
                        Me.m_AssemblyBookCfg = AssemblyCfg
                        .AssemblyBookId = AssemblyCfg.AssemblyBookId
                        .Id = AssemblyCfg.Id
                        .AssemblyBookName = AssemblyCfg.AssemblyBookName
                        .AssemblyBookDescription = AssemblyCfg.AssemblyBookDescription
                        .AssemblyName = AssemblyCfg.AssemblyName
                        If Not AssemblyCfg.AssemblyBookFields Is Nothing Then
                            ' When the source list is Nothing or empty, the business list is not
                            ' touched. On a freshly constructed object the getter therefore yields
                            ' an empty list.
                            If AssemblyCfg.AssemblyBookFields.Count > 0 Then
                                Me.m_AssemblyBookFields = New List(Of CLS_AppExtAssemblyBookField)
                                ' Each non-null data-layer field is copied into a new business
                                ' object with the same four values. Null entries are skipped, so
                                ' the count can be lower than the source count.
                                For Each af As DataLayer.CLS_AppExtAssemblyBookField In AssemblyCfg.AssemblyBookFields
                                    If Not af Is Nothing Then
                                        Dim NewAf As New CLS_AppExtAssemblyBookField()
                                        NewAf.AssemblyField = af.AssemblyField
                                        NewAf.BookField = af.BookField
                                        NewAf.SectionType = af.SectionType
                                        NewAf.FieldDocumentation = af.FieldDocumentation
                                        Me.m_AssemblyBookFields.Add(NewAf)
                                    End If
                                Next
                            End If
                        End If
                    End With
                End If
            Catch ex As Exception
                ' Logs to the console and rethrows, so callers still see the failure.
                Console.WriteLine("LoadFromDataLayer: " + ex.Message)
                Throw ex
            End Try
        End Sub
        Public Overloads Function Save() As Integer
            Try
                ' An object created without loading has no data-layer instance yet, so one is
                ' created here before copying values.
                If Me.m_AssemblyBookCfg Is Nothing Then Me.m_AssemblyBookCfg = New DataLayer.CLS_AppExtAssemblyBookConfig
                With Me.m_AssemblyBookCfg
                    'Asignación de valores de las propiedades de la clase a la instancia de la clase de acceso a datos 
                    '--------------------------------------------------------------------------------
                    .AssemblyBookId = Me.AssemblyBookId
                    .AssemblyBookName = Me.AssemblyBookName
                    .AssemblyBookDescription = Me.AssemblyBookDescription
                    .AssemblyName = Me.AssemblyName
                    .Id = Me.Id

                    ' The data-layer field list is rebuilt from scratch on every Save. Fields
                    ' removed from the business list therefore disappear from the saved list, and
                    ' null entries are dropped.
                    .AssemblyBookFields = New List(Of DataLayer.CLS_AppExtAssemblyBookField)
                    If Not Me.AssemblyBookFields Is Nothing Then
                        If Me.AssemblyBookFields.Count > 0 Then
                            For Each af As CLS_AppExtAssemblyBookField In Me.AssemblyBookFields
                                If Not af Is Nothing Then
                                    Dim NewAf As New DataLayer.CLS_AppExtAssemblyBookField
                                    NewAf.AssemblyField = af.AssemblyField
                                    NewAf.BookField = af.BookField
                                    NewAf.SectionType = af.SectionType
                                    NewAf.FieldDocumentation = af.FieldDocumentation
                                    .AssemblyBookFields.Add(NewAf)
                                End If
                            Next
                        End If
                    End If

                    'INVOCACIÓN A LAS FUNCIONES DE PERSISTENCIA CORRESPONDIENTE PARA INSERTAR O ACTUALIZAR.
                    If Me.Id = 0 Then
                        Dim Result As Integer = .Insert
                        Me.Id = .Id
                        Return Result
                    Else
                        ' Returns whatever the data-layer Update reports; no check of that value
                        ' is made here.
                        Return .Update
                    End If
                    '---------------------------------------------------------------------------------
                End With
            Catch ex As Exception
                Console.WriteLine("Save: " + ex.Message)
                Throw ex
            End Try
        End Function
        Public Function DeleteAssemblyInformation(ByVal ProgramCode As String) As Boolean
            ' Discards the loaded data-layer instance and uses a fresh one only to run the
            ' deletion by program code. Properties of this object are left unchanged.
            Me.m_AssemblyBookCfg = New DataLayer.CLS_AppExtAssemblyBookConfig
            Return Me.m_AssemblyBookCfg.DeleteAssemblyInformation(ProgramCode)
        End Function
        Public Shared Shadows Function FindBy(ByVal Assembly As CLS_AppExtAssemblyBookConfig) As List(Of CLS_AppExtAssemblyBookConfig)
            Dim Assm As DataLayer.CLS_AppExtAssemblyBookConfig
            Try
                If Not Assembly Is Nothing Then
                    ' A default instance serves as the reference. A property becomes a search
                    ' criterion only when it differs from that default, so unset values do not
                    ' filter the query.
                    Dim AssmVal As New CLS_AppExtAssemblyBookConfig
                    Assm = New DataLayer.CLS_AppExtAssemblyBookConfig
                    With Assembly
                        'LA PK SIEMPRE DEBE SER EL PRIMER CRITERIO DE BÚSUEDA 
                        If .AssemblyBookId <> AssmVal.AssemblyBookId Then Assm.AssemblyBookId = .AssemblyBookId
                        ' String criteria are compared trimmed and upper-cased, so a
                        ' whitespace-only name counts as unset. When a value is used, it is passed
                        ' untrimmed; for example "  " is skipped, while " Libro " is sent as "
                        ' Libro ".
                        If .AssemblyBookName.Trim.ToUpper <> AssmVal.AssemblyBookName.Trim.ToUpper Then Assm.AssemblyBookName = .AssemblyBookName
                        If .AssemblyBookDescription.Trim.ToUpper <> AssmVal.AssemblyBookDescription.Trim.ToUpper Then Assm.AssemblyBookDescription = .AssemblyBookDescription
                        If .AssemblyName.Trim.ToUpper <> AssmVal.AssemblyName.Trim.ToUpper Then Assm.AssemblyName = .AssemblyName
                        If .Id <> AssmVal.Id Then Assm.Id = .Id

                    End With
                    ' Each data-layer result is wrapped through the constructor that runs
                    ' LoadFromDataLayer. When the query returns Nothing or an empty list, the
                    ' function ends without a Return and yields Nothing, so callers must check for
                    ' Nothing rather than an empty list.
                    Dim Assmbllys As List(Of DataLayer.CLS_AppExtAssemblyBookConfig) = DataLayer.CLS_AppExtAssemblyBookConfig.FindBy(Assm)
                    If Not Assmbllys Is Nothing Then
                        If Assmbllys.Count > 0 Then
                            Dim LstAssmb As New List(Of CLS_AppExtAssemblyBookConfig)
                            ' Reuses the criteria variable as the loop variable; the criteria
                            ' object is no longer needed after the query.
                            For Each Assm In Assmbllys
                                LstAssmb.Add(New CLS_AppExtAssemblyBookConfig(Assm))
                            Next
                            Return LstAssmb
                        End If
                    End If
                Else
                    ' A Nothing argument is rejected before any data-layer call and passes through
                    ' the catch block, which logs and rethrows it.
                    Throw New Exception("No puede ir nulo el argumento 'Project'.")
                End If
            Catch ex As Exception
                Console.WriteLine("FindBy: " + ex.Message)
                Throw ex
            End Try
        End Function
        Public Shared Shadows Function GetInstalledAssemblies(ByVal Project As CLS_ProjectInfo) As List(Of String)
            Try
                If Not Project Is Nothing Then
                    ' Resolves the project's connection settings through CLS_Project and passes
                    ' the result to the GetInstalledAssemblies overload that matches its type.
                    Return CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies(New Prilaza_Net.BusinessLayer.CLS_Project().GetConnectionStringsObject(Project))
                Else
                    Throw New ArgumentNullException("Project")
                End If
            Catch ex As Exception
                Dim ex2 As Exception = ex
                ' Every failure, including the null-argument case, is rethrown as a plain
                ' Exception whose message is this prefix plus the original message. The original
                ' exception is not attached as an inner exception.
                Dim ErrMsg As String = "Ha ocurrido un error al tratar de obtener la lista de los archivos de ensamblados de las aplicaciones extendidas instalados." + ex2.Message
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
        End Function
        ''' <summary>
        ''' Takes the configuration object directly. Because it assigns it to the global CONFIG,
        ''' calling this changes that shared value for all later code that reads it.
        ''' </summary>
        Public Shared Shadows Function GetInstalledAssemblies(ByVal ProjectCfg As CLS_Config99) As List(Of String)
            Try
                If Not ProjectCfg Is Nothing Then
                    'Esta asignación es necesaria porque esta capa importa la variable de Procnasa para poder verificar si una aplicación extendida
                    'se encuentra instalada y esta variable compartida se rellena cuando se realiza el login del usuario en el sistema.
                    '------------------------------------
                    LORVAVEX.EVRERA.[GLOBAL].CONFIG = ProjectCfg
                    '------------------------------------
                    Return DataLayer.CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies
                Else
                    Throw New ArgumentNullException("Project")
                End If
            Catch ex As Exception
                Dim ex2 As System.Exception = ex
                ' Same wrapping as the other overload: a fixed prefix is joined to the original
                ' message and rethrown as a new Exception.
                Dim ErrMsg As String = "Ha ocurrido un error al tratar de obtener la lista de los archivos de ensamblados de las aplicaciones extendidas instalados." + ex2.Message
                Console.WriteLine(ErrMsg)
                Throw New Exception(ErrMsg)
            End Try
        End Function
        ''' <summary>
        ''' Depends on the global CONFIG already being set, either at login or by an earlier
        ''' GetInstalledAssemblies call. If it is Nothing, the call throws the wrapped exception
        ''' instead of returning False.
        ''' </summary>
        Public Function SatelliteIsInstalled(ProgramCode As String) As Boolean
            Dim Ensmblados = CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies(LORVAVEX.EVRERA.[GLOBAL].CONFIG)
            ' List.Contains performs an exact, case-sensitive match, so the program code must be
            ' spelled exactly as the data layer returns it.
            Return (Ensmblados IsNot Nothing AndAlso Ensmblados.Contains(ProgramCode))
        End Function

        ''' <summary>
        ''' Looks up an existing configuration by assembly name and book name only, and uses the
        ''' first match when several are found. Either path ends in Save, so a new record is
        ''' inserted when nothing was found and updated otherwise. Exceptions from FindBy or Save
        ''' propagate; otherwise the result is True.
        ''' </summary>
        Public Shared Shadows Function RegisterBookStruct(ByVal AssemblyName As String, ByVal BookId As Integer, ByVal BookStructure As CLS_BookStructure) As Boolean
            With BookStructure
                'Buscar un objeto configuración existente de acuerto a la estrutura del libro registrado desde una aplicación extendida.
                '--------------------------------------------------------------------------------------------------------------------------
                Dim Config As New CLS_AppExtAssemblyBookConfig
                Config.AssemblyName = AssemblyName
                Config.AssemblyBookName = .Book.Name
                Dim ExistentConfig As List(Of CLS_AppExtAssemblyBookConfig) = CLS_AppExtAssemblyBookConfig.FindBy(Config)
                '--------------------------------------------------------------------------------------------------------------------------

                If Not ExistentConfig Is Nothing AndAlso ExistentConfig.Count > 0 Then
                    ' On the existing record, the stored AssemblyBookId is kept and the BookId
                    ' argument is ignored.
                    Config = ExistentConfig(0)
                    'Actualizar la configuración existsnte con los campos y su documentación 
                    'de cada plantilla del libro que se haya registrado y que el libro tenga plantilla.
                    '------------------------------------------------------------------------------------------
                    If Not .Template.Fields Is Nothing AndAlso .Template.Fields.Count > 0 Then
                        For Each Field As CLS_Template_Fields In .Template.Fields
                            If Not Field Is Nothing Then
                                Dim tmpAssmField As CLS_AppExtAssemblyBookField = Nothing
                                Dim FieldExists As Boolean = False
                                For Each af As CLS_AppExtAssemblyBookField In Config.AssemblyBookFields
                                    If Not af Is Nothing Then
                                        ' Matching ignores case and surrounding spaces. On a
                                        ' match, the caller's template field is renamed to the
                                        ' mapped book field, so the passed BookStructure is
                                        ' modified. For example, template field "cliente" with an
                                        ' existing mapping "CLIENTE" to "Cliente_Inv" leaves the
                                        ' template field named "Cliente_Inv".
                                        If af.AssemblyField.Trim.ToUpper = Field.FieldName.Trim.ToUpper Then
                                            Field.FieldName = af.BookField
                                            FieldExists = True
                                            Exit For
                                        End If
                                    End If
                                Next
                                ' A template field with no existing mapping is appended with the
                                ' same name on both sides. Existing mappings whose field is no
                                ' longer in the template are kept.
                                If Not FieldExists Then
                                    tmpAssmField = New CLS_AppExtAssemblyBookField
                                    tmpAssmField.AssemblyField = Field.FieldName
                                    tmpAssmField.BookField = Field.FieldName
                                    ' SectionType is set only for detail fields; any other section
                                    ' keeps the default value of the new mapping object.
                                    If CStr(Field.SectionType) = "D" Then tmpAssmField.SectionType = eSectionType.Detail
                                    tmpAssmField.FieldDocumentation = Field.Documentation
                                    Config.AssemblyBookFields.Add(tmpAssmField)
                                End If
                            End If
                        Next
                    End If
                    '------------------------------------------------------------------------------------------

                Else
                    ' A new configuration takes the BookId argument and keeps Id 0, so the Save
                    ' below inserts it.
                    Config.AssemblyBookId = BookId
                    'Agregar los campos 
                    '-------------------------------------------------------------------
                    If Not .Template.Fields Is Nothing AndAlso .Template.Fields.Count > 0 Then
                        ' Every non-null template field becomes an identity mapping, where the
                        ' assembly field name and the book field name are the same.
                        For Each Field As CLS_Template_Fields In .Template.Fields
                            If Not Field Is Nothing Then
                                Dim tmpAssmField As New CLS_AppExtAssemblyBookField
                                tmpAssmField.AssemblyField = Field.FieldName
                                tmpAssmField.BookField = Field.FieldName
                                If CStr(Field.SectionType) = "D" Then tmpAssmField.SectionType = eSectionType.Detail
                                tmpAssmField.FieldDocumentation = Field.Documentation
                                Config.AssemblyBookFields.Add(tmpAssmField)
                            End If
                        Next
                    End If
                    '-------------------------------------------------------------------

                End If
                'Asignación de la documentación del libro 
                '---------------------------------------------------------------------
                Config.AssemblyBookDescription = .BookDocumentation
                '---------------------------------------------------------------------

                'Persistencia de la configuración rellena con los datos del libro invitado registrado 
                '----------------------------------------------------------------------
                Config.Save()
                '----------------------------------------------------------------------
            End With
            Return True
        End Function
        ''' <summary>
        ''' Builds the fixed layout of this internal book: four header fields in section E and four
        ''' detail fields in section D. Within each section the tab order steps by 4 (0, 4, 8, 12).
        ''' Header fields are stacked 20 units apart vertically (Y = 5, 25, 45, 65), while detail
        ''' fields leave their coordinates at 0.
        ''' </summary>
        Public Overloads Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TmpFieldCollection As CLS_Template_Field_Collection = Nothing
            Try
                TmpFieldCollection = New CLS_Template_Field_Collection
                With TmpFieldCollection
                    'CABECERA
                    '----------------------------------------------------------------
                    Dim Campo As CLS_Template_Fields

                    'Tipo de aplicación extendida
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        ' BaseField is set only on the first two header fields; the others keep
                        ' the default of CLS_Template_Fields.
                        .BaseField = 1
                        .Coord_X = 5
                        .Coord_Y = 5
                        .Description = "Tipo de Aplicación"
                        .FieldName = "Tipo_App_Extendida"
                        .FieldType = "1"
                        .isMandatory = True
                        .Length = 50
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "E"c
                        .TabIndex = 0
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------------------

                    'Nombre del Libro Externo
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .BaseField = 2
                        .Coord_X = 5
                        .Coord_Y = 25
                        .Description = "Libro Invitado"
                        .FieldName = "Libro_Invitado"
                        .FieldType = "1"
                        .isMandatory = True
                        .Length = 50
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "E"c
                        .TabIndex = 4
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------------------

                    'Descripcion
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .Coord_X = 5
                        .Coord_Y = 45
                        .Description = "Documentación del libro invitado"
                        .FieldName = "Documentacion_Libro_Invitado"
                        .FieldType = "1"
                        .isMandatory = True
                        ' The documentation fields allow 500 characters against 50 for the other
                        ' text fields.
                        .Length = 500
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "E"c
                        .TabIndex = 8
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------------------

                    'Campo de tipo Booleano
                    '-----------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .Coord_X = 5
                        .Coord_Y = 65
                        .Description = "Permitir modificar estructura del libro compartido"
                        .FieldName = "Es_Tolerante_Book"
                        .FieldType = "7"
                        ' This is the only optional header field; the other three are marked
                        ' mandatory.
                        .isMandatory = False
                        .Length = 50
                        .Letter = "Si"
                        .Read_Only = False
                        .SectionType = "E"c
                        .TabIndex = 12
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------
                    '----------------------------------------------------------------

                    'DETALLE
                    '----------------------------------------------------------------
                    'id
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .Coord_X = 0
                        .Coord_Y = 0
                        .Description = "Id"
                        .FieldName = "id"
                        .FieldType = "1"
                        ' Among the detail fields, id and the guest-book field are mandatory,
                        ' while the extended-application field and its documentation are optional.
                        .isMandatory = True
                        .Length = 50
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "D"c
                        .TabIndex = 0
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------------------

                    'Campo de la aplicación extendida
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .Coord_X = 0
                        .Coord_Y = 0
                        .Description = "Campo de la Aplicación Extendida"
                        .FieldName = "Campo_App_Extendida"
                        .FieldType = "1"
                        .isMandatory = False
                        .Length = 50
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "D"c
                        .TabIndex = 4
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------------------

                    'Campo del libro Invitado
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .Coord_X = 0
                        .Coord_Y = 0
                        .Description = "Campo del Libro Invitado"
                        .FieldName = "Campo_Libro_Invitado"
                        .FieldType = "1"
                        .isMandatory = True
                        .Length = 50
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "D"c
                        .TabIndex = 8
                        TmpFieldCollection.Add(Campo)
                    End With
                    '-----------------------------------------------------------------

                    'Documentación campo
                    '-----------------------------------------------------------------
                    Campo = New CLS_Template_Fields
                    With Campo
                        .Coord_X = 0
                        .Coord_Y = 0
                        .Description = "Documentacion_Campo"
                        .FieldName = "Documentacion_Campo"
                        .FieldType = "1"
                        .isMandatory = False
                        .Length = 500
                        .Letter = String.Empty
                        .Read_Only = False
                        .SectionType = "D"c
                        .TabIndex = 12
                        ' Width is set only on this detail field; all others keep the default
                        ' width.
                        .Width = 400
                        TmpFieldCollection.Add(Campo)
                    End With
                    '----------------------------------------------------------------
                End With
            Catch ex As Exception
                ' Logs under a label different from the method name and rethrows, so no partial
                ' collection is returned.
                Console.WriteLine("Set_LibrosInvitados_TemplateFieldsStruct: " + ex.Message)
                Throw ex
            End Try
            ' Reached only when construction succeeded, so the returned collection always holds
            ' all eight fields.
            Return TmpFieldCollection
        End Function

    End Class
End Namespace
