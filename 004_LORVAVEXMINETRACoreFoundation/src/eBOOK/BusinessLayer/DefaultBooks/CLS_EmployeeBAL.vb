' Defines the business layer for the "eEmployee" default book: employee lookups and saves, the
' book's fixed field template, and its default integrator and subset records. Reads and writes go
' to one CLS_EmployeeDAL instance, whose connection string this class exposes.
' GetEmployeeBookStructure wraps the shared EmployeeFieldCollection in a template and pairs it
' with the book's header information. GetOrCreateDefaultIntegrador looks up or creates the
' integrator record tied to the registered "eEmployee" book. It then calls
' GetOrCreateDefaultSubset and saves a link row that joins the two records by their Ids.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks


Namespace eBook.BusinessLayer.DefaultBooks
''' <summary>
''' Acts as the default-book handler for employees: it overrides Book_Name and VerifyHelpinFields
''' from CLS_BaseDefaultBook and passes data access to its own DAL instance.
''' </summary>
Public Class CLS_EmployeeBAL
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' Class-level book name. GetOrCreateDefaultSubset reads this constant. Book_Name,
    ''' GetEmployeeBookStructure and GetOrCreateDefaultIntegrador repeat the same text as literals,
    ''' so a rename has to change all of these places together.
    ''' </summary>
    Public Const BookName As String = "eEmployee"

    ''' <summary>
    ''' One DAL object per BAL instance. Every query and save made through this instance uses the
    ''' connection string set on it through the ConnectionString property.
    ''' </summary>
    Dim _DAL As New CLS_EmployeeDAL

    ''' <summary>
    ''' Lookup key for the default integrator. If it does not match the stored Clave,
    ''' GetOrCreateDefaultIntegrador finds no record and creates a new one under this code.
    ''' </summary>
    Public Const m_DefaultIntegradorCode As String = "eIntegradorEmployee"
    ''' <summary>
    ''' Lookup key for the default subset. A changed value makes GetOrCreateDefaultSubset miss the
    ''' existing subset and create a second one under the new code.
    ''' </summary>
    Public Const m_DefaultSubsetCode As String = "eSubconjuntoEmployee"
    ''' <summary>
    ''' GetEmployeeBookStructure assigns the same version text as a literal instead of reading this
    ''' constant, so the two are kept equal by hand.
    ''' </summary>
    Public Const TemplateVersion As String = "4.5.1.6"

    ''' <summary>
    ''' Returns the same text as the BookName constant. It is written as a literal here, so it does
    ''' not follow a change to the constant.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name() As String
        Get
            Return "eEmployee"
        End Get

    End Property

    ''' <summary>
    ''' Passes straight through to the DAL and holds no copy of its own. Set it before any lookup or
    ''' Save so that those calls reach the intended database.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _DAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            _DAL.ConnectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' Provides the member that the base class requires. For this book it performs no checks and
    ''' returns at once.
    ''' </summary>
    Public Overrides Sub VerifyHelpinFields()
    End Sub

    ''' <summary>
    ''' Overload chosen when a Long Id is passed. VB picks this one or the String RFC overload by
    ''' the argument's static type.
    ''' </summary>
    Public Function GetEmployee(ByVal Id As Long) As CLS_EmployeeInfo
        Return _DAL.GetEmployee(Id)
    End Function

    ''' <summary>
    ''' Looks up by RFC text. A numeric value passed as a String still resolves here and not to the
    ''' Id overload.
    ''' </summary>
    Public Function GetEmployee(ByVal RFC As String) As CLS_EmployeeInfo
        Return _DAL.GetEmployee(RFC)
    End Function

    ''' <summary>
    ''' Looks up by employee number rather than by RFC or Id. The result comes from the DAL
    ''' unchanged.
    ''' </summary>
    Public Function GetEmployeeByNumEmpleado(ByVal NumEmpleado As String) As CLS_EmployeeInfo
        Return _DAL.GetEmployeeByNumEmpleado(NumEmpleado)
    End Function


    ''' <summary>
    ''' Existence check by RFC only. It can serve as a guard before Save, because Save itself does
    ''' not check for duplicates.
    ''' </summary>
    Public Function EmployeeExists(ByVal RFC As String) As Boolean
        Return _DAL.EmployeeExists(RFC)
    End Function

    ''' <summary>
    ''' Chooses insert or update from the entity's Id and returns the DAL's integer result. Any
    ''' failure, including a null argument, comes back as a new System.Exception whose message wraps
    ''' the original one. The original exception type and stack trace are not kept.
    ''' </summary>
    Public Function Save(ByVal Employee As CLS_EmployeeInfo) As Integer
        Try
            If Not Employee Is Nothing Then
                ' An Id of 0 marks an employee that has not been stored, so it is inserted. Any
                ' other Id, negative ones included, goes to Update.
                If Employee.Id = 0 Then
                    Return _DAL.Insert(Employee)
                Else
                    Return _DAL.Update(Employee)
                End If
            Else
                ' This throw happens inside the Try, so the Catch below wraps it. The caller sees
                ' "No se pudo guardar el Empleado [La información del empleado a guardar no puede
                ' ser nula]".
                Throw New Exception("La información del empleado a guardar no puede ser nula")
            End If
        Catch ex As System.Exception
            ' Writes the message to the console and then rethrows it. Callers get the text but
            ' none of the inner exception details.
            Dim Message As String = String.Format("No se pudo guardar el Empleado [{0}]", ex.Message)
            Console.WriteLine(Message)
            Throw New System.Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the full description of the book: header information plus a template that holds the
    ''' field collection. The caller's assembly name is passed into CLS_BookStructure. Any error is
    ''' reported to the console and rethrown with a wrapping message.
    ''' </summary>
    Public Function GetEmployeeBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Try
            ' This local shadows the class constant BookName inside this method. Both hold
            ' "eEmployee", so the value passed to CLS_BookStructure is the same either way.
            Dim BookName As String = "eEmployee"
            Dim BookInfo As CLS_BookInfo = New CLS_BookInfo
            ' The book starts with both folio counters at 1.
            BookInfo.ActualFolio = 1
            BookInfo.InitialFolio = 1
            ' Reads the login from global user state, so this method depends on that state being
            ' set before it runs. An exception raised here is wrapped by the Catch like any other.
            BookInfo.LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
            BookInfo.Name = "eEmployee"
            BookInfo.Description = "eEmployee"
            BookInfo.HeaderTableName = "eEmployee"
            BookInfo.Status = CLS_BookInfo.eStatus.Active

            Dim TemplateInfo As CLS_Template = New CLS_Template
            TemplateInfo.Description = "eEmployee"
            ' Calls the shared builder, which returns a new collection on each call. Templates
            ' built separately therefore never share field objects.
            TemplateInfo.Fields = EmployeeFieldCollection()
            TemplateInfo.Version = "4.5.1.6"

            Return New CLS_BookStructure(AssemblyName, BookInfo, BookName, TemplateInfo)
        Catch ex As System.Exception
            Dim Message As String = String.Format("No se pudo generar la estructura del book [{0}]", ex.Message)
            Console.WriteLine(Message)
            Throw New System.Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Shared, so it needs no DAL or connection and can be called without an instance. Field
    ''' definitions are added in display order down a single column: Coord_X stays 0 and Coord_Y
    ''' goes up 20 per field. The one exception is a 40-point jump from Nivel (240) to Tipo de
    ''' Nomina (280). Width is 112 for short entries and 437 for long ones. Any error comes back
    ''' wrapped in the "No se pudo devolver la estructura…" message.
    ''' </summary>
    Public Shared Function EmployeeFieldCollection() As CLS_Template_Field_Collection
        Try
            Dim CollectionFields As New CLS_Template_Field_Collection
            Dim FieldItem As New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "RFC"
                .FieldName = "RFC"
                .FieldType = "Caracter"
                .isMandatory = True
                ' RFC is the only field that sets SpecialValidation, and it allows 20 characters
                ' shown in the narrow 112 width.
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .SpecialValidation = "RFC()"
                .TabIndex = 0
                .Width = 112
                ' Only this field and Nombre set Hide explicitly. Every later field keeps whatever
                ' default CLS_Template_Fields gives it.
                .Hide = False
            End With
            CollectionFields.Add(FieldItem)

            ' A new object is needed before each With block. Reusing the same instance would add
            ' one object several times, and every entry would end up with the last field's values.
            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 20
                .Description = "Nombre"
                .FieldName = "Nombre"
                .FieldType = "Caracter"
                ' Nombre, like RFC, sets no Documentation. Every field after it does.
                .isMandatory = True
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                ' Shares TabIndex 0 with RFC. From Apellido Paterno on, the indexes mostly rise in
                ' steps of 4.
                .TabIndex = 0
                .Width = 437
                .Hide = False
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 40
                .Description = "Apellido Paterno"
                .Documentation = "Apellido Paterno"
                .FieldName = "Apellido Paterno"
                .FieldType = "Caracter"
                .isMandatory = True
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                ' Uses the same TabIndex 4 as Apellido Materno, so these two share a tab position.
                .TabIndex = 4
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 60
                .Description = "Apellido Materno"
                .Documentation = "Apellido Materno"
                .FieldName = "Apellido Materno"
                .FieldType = "Caracter"
                .isMandatory = True
                ' Apellido Materno allows only 50 characters in the narrow width, while Apellido
                ' Paterno allows 300 in the wide width.
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                .Width = 112
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 80
                .Description = "Numero de Empleado"
                .Documentation = "No. de Empleado único por empresa"
                .FieldName = "Numero de Empleado"
                .FieldType = "Caracter"
                ' Fields from RFC through Área a la que pertenece are mandatory, seven in all.
                ' Posición o Puesto and every field after it are optional.
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                ' TabIndex 8 follows the shared 4 of the two surname fields. After that, each
                ' field adds 4: 12, 16, 20 and so on, up to 112 for Celular.
                .TabIndex = 8
                .Width = 112
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 100
                .Description = "Categoria de Nominas"
                .Documentation = "Categoria de Nominas"
                .FieldName = "Categoria de Nominas"
                .FieldType = "Caracter"
                .isMandatory = True
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 120
                .Description = "Área a la que pertenece"
                .Documentation = "Área a la que pertenece"
                .FieldName = "Área a la que pertenece"
                .FieldType = "Caracter"
                .isMandatory = True
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 140
                .Description = "Posición o Puesto"
                .Documentation = "Posición o Puesto"
                .FieldName = "Posición o Puesto"
                .FieldType = "Caracter"
                ' First optional field. From here on isMandatory is False for every remaining
                ' entry.
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 160
                .Description = "Lugar de Trabajo"
                .Documentation = "Lugar de Trabajo"
                .FieldName = "Lugar de Trabajo"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 180
                .Description = "Contable o Centro de Costo"
                .Documentation = "Contable o Centro de Costo"
                .FieldName = "Contable o Centro de Costo"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 200
                .Description = "Estatus"
                .Documentation = "Estatus"
                .FieldName = "Estatus"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 32
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 220
                .Description = "Division"
                .Documentation = "Division"
                .FieldName = "Division"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 36
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 240
                .Description = "Nivel"
                .Documentation = "Nivel"
                .FieldName = "Nivel"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                ' Coord_Y is 280 rather than 260, which leaves one empty 20-point row after Nivel.
                ' TabIndex still continues the step of 4, from 40 to 44.
                .Coord_Y = 280
                .Description = "Tipo de Nomina"
                .Documentation = "Tipo de Nomina"
                .FieldName = "Tipo de Nomina"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 44
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 300
                .Description = "Negocio"
                .Documentation = "Negocio"
                .FieldName = "Negocio"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 48
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 320
                .Description = "eProject"
                .Documentation = "eProject"
                .FieldName = "eProject"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 52
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 340
                .Description = "Fecha AntigÃ¼edad"
                .Documentation = "Fecha AntigÃ¼edad"
                .FieldName = "Fecha AntigÃ¼edad"
                ' The only field of type "Fecha". Its Length is still set to 300, as for the text
                ' fields.
                .FieldType = "Fecha"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 56
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 360
                .Description = "CURP"
                .Documentation = "CURP"
                .FieldName = "CURP"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 60
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)
            ' Each added field gets a new object here too. There is no blank line before it, but
            ' the pattern is the same as for the other fields.
            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 380
                .Description = "NSS"
                .Documentation = "NSS"
                .FieldName = "NSS"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 64
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 400
                .Description = "Email"
                .Documentation = "Email"
                .FieldName = "Email"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 68
                .Width = 437
            End With
            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 420
                .Description = "Calle"
                .Documentation = "Calle"
                .FieldName = "Calle"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 72
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 440
                .Description = "Colonia"
                .Documentation = "Colonia"
                .FieldName = "Colonia"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 76
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 460
                .Description = "Ciudad / Municipio"
                .Documentation = "Ciudad / Municipio"
                .FieldName = "Ciudad / Municipio"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 80
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 480
                .Description = "Estado"
                .Documentation = "Estado"
                .FieldName = "Estado"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 84
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 500
                .Description = "Pais"
                .Documentation = "Pais"
                .FieldName = "Pais"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 300
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 88
                .Width = 437
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 520
                ' Código Postal is the only field that sets DefaultValue. It is also the only
                ' field of type "Entero", and its Length of 5 matches the five digits stated in
                ' its Documentation.
                .DefaultValue = 0
                .Description = "Código Postal"
                .Documentation = "Codigo Postal:  Solo se aceptan cinco números"
                .FieldName = "Código Postal"
                .FieldType = "Entero"
                .isMandatory = False
                .Length = 5
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 92
                .Width = 112
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 540
                .Description = "Teléfono"
                .Documentation = "Teléfono"
                .FieldName = "Teléfono"
                .FieldType = "Caracter"
                .isMandatory = False
                ' The phone-style fields (Teléfono, Teléfono Oficina, Extensión, Móvil, Celular)
                ' all use Length 20 and the narrow 112 width.
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 96
                .Width = 112
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 560
                .Description = "Teléfono Oficina"
                .Documentation = "Teléfono Oficina"
                .FieldName = "Teléfono Oficina"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 100
                .Width = 112
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 580
                .Description = "Extensión"
                .Documentation = "Extensión"
                .FieldName = "Extensión"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 104
                .Width = 112
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 600
                .Description = "Móvil"
                .Documentation = "Móvil"
                .FieldName = "Móvil"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 108
                .Width = 112
            End With

            CollectionFields.Add(FieldItem)

            FieldItem = New CLS_Template_Fields
            With FieldItem
                .BaseField = 0
                .Coord_X = 0
                .Coord_Y = 620
                .Description = "Celular"
                .Documentation = "Celular"
                .FieldName = "Celular"
                .FieldType = "Caracter"
                .isMandatory = False
                .Length = 20
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 112
                .Width = 112
            End With

            CollectionFields.Add(FieldItem)

            ' The returned collection holds 30 field definitions, from RFC to Celular, in the
            ' order they were added.
            Return CollectionFields
        Catch ex As System.Exception
            Dim Message As String = String.Format("No se pudo devolver la estructura de los campos del book [{0}]", ex.Message)
            Console.WriteLine(Message)
            Throw New System.Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored integrator if one is found with a positive Id. Otherwise it creates one
    ''' for the registered "eEmployee" book and links it to the default subset. If the book is not
    ''' registered (GetId is 0 or less), nothing is saved. The method then returns what the lookup
    ''' gave, which may be Nothing or an entity whose Id is not positive.
    ''' </summary>
    Public Function GetOrCreateDefaultIntegrador() As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
        Dim BALIntegrador As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL

        Dim oIntegrador As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
        oIntegrador = BALIntegrador.GetEntityObject(m_DefaultIntegradorCode)

        If Not oIntegrador Is Nothing Then
            ' A record that comes back with Id 0 or less is not returned. Execution falls through
            ' to the create path, which fills in and saves that same object.
            If oIntegrador.Id > 0 Then
                Return oIntegrador
            End If
        End If

        Dim obook As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
        ' Uses the literal book name instead of the BookName constant, so the two must stay equal
        ' for this lookup to find the book.
        Dim idbook As Integer = obook.GetId("eEmployee")

        If idbook > 0 Then
            Dim omyAgenda As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ScheduleConfigBAL

            If oIntegrador Is Nothing Then oIntegrador = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo()

            oIntegrador.BookId = idbook
            oIntegrador.Clave = m_DefaultIntegradorCode
            oIntegrador.Descripcion = "eIntegradorEmployee"
            oIntegrador.Nombre = "eEmployee"
            ' Gets or installs the default schedule before the integrator is saved, so ScheduleId
            ' is set when UsarAgenda is turned on.
            oIntegrador.ScheduleId = omyAgenda.GetOrInstallDefaultSchedule()
            oIntegrador.UsarAgenda = True
            ' The Save result becomes the integrator's Id. This must happen before the link row
            ' below, because that row stores oIntegrador.Id.
            oIntegrador.Id = BALIntegrador.Save(oIntegrador)

            ' The subset is fetched or created only on this create path. When the integrator
            ' already exists, the early return skips it, so no second link row is written.
            Dim oSubConjunto = GetOrCreateDefaultSubset()

            Dim BALSubsets = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL

            ' Joins the new integrator to the subset by Id and also stores the subset's Title as
            ' its name. With a newly created subset, that name is "eEmployee".
            Dim oSubConjuntosIntegrador As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo() With {.IntegradorId = oIntegrador.Id, .SubconjuntoId = oSubConjunto.Id, .SubconjuntoName = oSubConjunto.Title}
            BALSubsets.Save(oSubConjuntosIntegrador)
        End If

        ' On the success path, the integrator is returned with the Id that Save assigned.
        Return oIntegrador
    End Function

    ''' <summary>
    ''' Looks up the subset by m_DefaultSubsetCode and creates it only when the lookup returns
    ''' Nothing. Unlike the integrator path, an existing subset is returned as it is, without
    ''' checking its Id.
    ''' </summary>
    Public Function GetOrCreateDefaultSubset() As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
        Dim BALSubSet As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
        Dim SubSet = BALSubSet.GetSubSetConfiguration(m_DefaultSubsetCode)

        If SubSet Is Nothing Then
            SubSet = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo

            ' The default subset cannot be edited, added to or deleted from, and shows only the
            ' Excel button.
            SubSet.AllowDelete = False
            SubSet.AllowEdit = False
            SubSet.AllowNew = False
            SubSet.Code = m_DefaultSubsetCode
            SubSet.Title = "eEmployee"
            SubSet.SourceType = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Book
            Dim BALBook As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
            ' Here BookName is the class constant, because no local shadows it in this method. If
            ' the book is not registered, whatever GetId returns is stored as SourceId without any
            ' check.
            SubSet.SourceId = BALBook.GetId(BookName)
            SubSet.DisplayEmailButton = False
            SubSet.DisplayExcelButton = True
            SubSet.DisplayPreviewButton = False

            ' Save's result becomes the Id of the subset that is returned.
            ' GetOrCreateDefaultIntegrador reads this Id when it writes the link row.
            SubSet.Id = BALSubSet.Save(SubSet)
        End If

        Return SubSet
    End Function

End Class
End Namespace
