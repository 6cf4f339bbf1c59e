' Exposes the Integrador configuration as an internal book. Through IInternalBook it reports a
' fixed name, description, version and header mode, and it describes its entry form as a
' collection of template fields. Every read and write passes straight through to one
' CLS_IntegradorConfigDAL that the class creates for itself. ConnectionString is forwarded to that
' same instance rather than kept here. Save stores a record by inserting it when it has no Id yet
' and then updating it, and returns the resulting Id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports System.Data.SqlClient.SqlConnection

Namespace eBook.BusinessLayer.InternalBooks
''' <summary>
''' Shared book behaviour comes from CLS_InternalBook, while the members marked Implements
''' IInternalBook are supplied here with fixed values.
''' </summary>
Public Class CLS_IntegradorConfigBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' BookName and BookDescription return their own copies of these literals instead of reading
    ''' the constants, so renaming the book means changing both places.
    ''' </summary>
    Public Const m_BookName As String = "iIntegradorConfig"
    Public Const m_BookDescription As String = "Configuracion de Integrador"

    ''' <summary>
    ''' Created together with the BAL instance, so each BAL owns exactly one DAL, and all data
    ''' methods below delegate to this object.
    ''' </summary>
    Dim m_CLS_IntegradorConfigDAL As New CLS_IntegradorConfigDAL

    Public Const ProgramName As String = "Integrador"
    Public Const PrincipalSectionName As String = "IntegradorPrincipal"
    Public Const DetalleSectionName As String = "IntegradorDetalle"
    ''' <summary>
    ''' FixedHeaderTable returns its own True literal instead of this constant, so the two must be
    ''' kept in step by hand.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' Has no backing field of its own: both the getter and the setter go to the DAL's
    ''' ConnectionString, so reading it back returns whatever the DAL currently holds.
    ''' </summary>
    Public Property ConnectionString() As String
        Set(ByVal value As String)
            m_CLS_IntegradorConfigDAL.ConnectionString = value
        End Set
        Get
            Return m_CLS_IntegradorConfigDAL.ConnectionString
        End Get
    End Property

    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return "iIntegradorConfig"
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return "Configuracion de Integrador"
        End Get
    End Property

    ''' <summary>
    ''' Persists one configuration and returns its Id. A new record is inserted and then updated in
    ''' the same call, while an existing record is only updated. A Nothing argument, or any failure
    ''' from the DAL, reaches the caller as a plain Exception whose message starts with "Error
    ''' Grave: ".
    ''' </summary>
    Public Function Save(IntegradorConfigInfo As CLS_IntegradorConfigInfo) As Integer
        Try
            If (Not IntegradorConfigInfo Is Nothing) Then
                ' An Id of 0 marks a record that has never been stored. The Id returned by Insert
                ' is written back onto the caller's object, so both the following Update and the
                ' caller see the new key.
                If (IntegradorConfigInfo.Id = 0) Then
                    IntegradorConfigInfo.Id = m_CLS_IntegradorConfigDAL.Insert(IntegradorConfigInfo)
                End If
                ' The book reads a configuration by its Iden, which Update writes and Insert does not.
                m_CLS_IntegradorConfigDAL.Update(IntegradorConfigInfo)
                ' For a record that already existed this is the Id it came in with, and for a new
                ' one it is the value Insert returned.
                Return IntegradorConfigInfo.Id
            Else
                ' This exception is raised inside the Try, so it is caught below and rewrapped
                ' with the "Error Grave" prefix like any other failure.
                Throw New Exception("El objeto no puede estar vacio.")
            End If
        Catch ex As Exception
            ' For example, a DAL failure with message "timeout" becomes "Error Grave: timeout",
            ' which is both printed to the console and rethrown.
            Dim msg As String = String.Format("Error Grave: {0}", ex.Message)
            Console.WriteLine(msg)
            ' The new exception carries only the message text, with no inner exception attached,
            ' so callers can only catch it as Exception.
            Throw New Exception(msg)
        End Try
    End Function


    ''' <summary>
    ''' Two lookups exist, one by numeric Id and one by string Code, and both return whatever the
    ''' DAL returns without checking it.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer) As CLS_IntegradorConfigInfo
        Return m_CLS_IntegradorConfigDAL.GetEntityObject(Id)
    End Function

    Public Function GetEntityObject(Code As String) As CLS_IntegradorConfigInfo
        Return m_CLS_IntegradorConfigDAL.GetEntityObject(Code)
    End Function

    ''' <summary>
    ''' Resolves a Code to its Id through the DAL, so callers can turn a code into the key that
    ''' GetEntityObject(Id) and Save use.
    ''' </summary>
    Public Function GetId(Code As String) As Integer
        Return m_CLS_IntegradorConfigDAL.GetId(Code)
    End Function

    ''' <summary>
    ''' This report and the two below hand back the DAL's DataTable unchanged, with no filtering or
    ''' error handling at this layer.
    ''' </summary>
    Public Function GetSimpleReport() As DataTable
        Return m_CLS_IntegradorConfigDAL.GetSimpleReport()
    End Function

    Public Function GetViewTableIntegradorBook(IntegradorBookId As Integer) As DataTable
        Return m_CLS_IntegradorConfigDAL.GetViewTableIntegradorBook(IntegradorBookId)
    End Function

    Public Function GetSimpleIntegradorActualizarProyectobyBiblioteca() As DataTable
        Return m_CLS_IntegradorConfigDAL.GetSimpleIntegradorActualizarProyectobyBiblioteca()
    End Function

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "1.0.0"
        End Get
    End Property

    ''' <summary>
    ''' Answers True on every call, the same value as m_FixedTableName.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property


    ''' <summary>
    ''' Implementar la configuracion de los campos del libro
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        ' Builds a new collection on every call, so callers may change the result without
        ' affecting later calls. It holds 19 field descriptors, all with SectionType "E". The
        ' order of the Add calls is the order of the collection.
        Try

            Dim m_Template_Field_Collection As New CLS_Template_Field_Collection
            Dim m_Template_Field_Item As New CLS_Template_Fields
            ' Descripcion and ConnectionString are the only fields with isMandatory True. This
            ' first item is also the only one that sets no Width, and it is the only one with
            ' BaseField 1.
            With m_Template_Field_Item
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Descripcion"
                .Documentation = "Descripcion del Integrador"
                .FieldName = "Descripcion"
                .FieldType = "varchar"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            ' Placed 20 units below Descripcion at Coord_Y 45. The visible editable fields step
            ' down by 20 in this way: 25, 45, 65, 85, 105.
            Dim m_ConnectionStringItem As New CLS_Template_Fields
            With m_ConnectionStringItem
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "ConnectionString"
                .Documentation = "ConnectionString del Integrador"
                .FieldName = "ConnectionString"
                .FieldType = "varchar"
                .isMandatory = True
                .Length = 50
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
                .Width = 300
                m_Template_Field_Collection.Add(m_ConnectionStringItem)
            End With

            Dim m_Consulta As New CLS_Template_Fields
            With m_Consulta
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Consulta"
                .Documentation = "Consulta del Integrador"
                .FieldName = "Consulta"
                .FieldType = "varchar"
                .isMandatory = False
                ' Consulta allows 500 characters, ten times the Length of 50 that every other
                ' field uses.
                .Length = 500
                .Letter = String.Empty
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
                .Width = 300
                m_Template_Field_Collection.Add(m_Consulta)
            End With

            ' ActualizarProyecto is the last field users can edit. Every descriptor added after it
            ' sets Read_Only to True.
            Dim ActualizarProyecto As New CLS_Template_Fields
            With ActualizarProyecto
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Actualizar Proyecto"
                .Documentation = "Actualizar Proyecto"
                .FieldName = "ActualizarProyecto"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                ' ActualizarProyecto and Destino are the only descriptors with a non-empty Letter,
                ' and they use two different prefixes. Every other field sets it to String.Empty.
                .Letter = "CLS_Lookup_"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
                .Width = 112
                ' The only descriptor that sets DefaultValue, so an untouched ActualizarProyecto
                ' starts at 0.
                .DefaultValue = 0
                m_Template_Field_Collection.Add(ActualizarProyecto)
            End With

            Dim Destino As New CLS_Template_Fields
            With Destino
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Destino"
                .Documentation = "Destino"
                .FieldName = "Destino"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = "m_Lookup_"
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 25
                .Width = 112
                m_Template_Field_Collection.Add(Destino)
            End With


            ' The descriptor is known by its FieldName PadreId. The variable name BobinaId goes no
            ' further than this method.
            Dim BobinaId As New CLS_Template_Fields
            With BobinaId
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "PadreId"
                .Documentation = "PadreId"
                .FieldName = "PadreId"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 30
                .Width = 112
                m_Template_Field_Collection.Add(BobinaId)
            End With


            Dim id As New CLS_Template_Fields
            With id
                .Coord_X = 5
                ' From PadreId onward, every descriptor except the last one shares Coord_Y 125,
                ' and only their TabIndex tells them apart.
                .Coord_Y = 125
                .Description = "id"
                .Documentation = "id"
                .FieldName = "id"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 35
                .Width = 112
                m_Template_Field_Collection.Add(id)
            End With

            Dim Tabla As New CLS_Template_Fields
            With Tabla
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Tabla"
                .Documentation = "Tabla a insertar"
                .FieldName = "Tabla"
                .FieldType = "varchar"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 40
                .Width = 112
                m_Template_Field_Collection.Add(Tabla)
            End With

            Dim m_Activo As New CLS_Template_Fields
            With m_Activo
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Activo"
                .Documentation = "Activo"
                .FieldName = "Activo"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 45
                .Width = 112
                m_Template_Field_Collection.Add(m_Activo)
            End With


            ' A new instance is assigned before each reuse of this variable. That way the With
            ' block writes to a separate object instead of changing the one already passed to Add.
            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "BookName"
                .Documentation = "BookName"
                .FieldName = "BookName"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 50
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "InternalBookIdOrigen"
                .Documentation = "InternalBookIdOrigen"
                .FieldName = "InternalBookIdOrigen"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 55
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "UsuarioActualizacion"
                .Documentation = "UsuarioActualizacion"
                .FieldName = "UsuarioActualizacion"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 60
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Empresa"
                .Documentation = "Empresa"
                .FieldName = "Empresa"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 65
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Campus"
                .Documentation = "Campus"
                .FieldName = "Campus"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 70
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                ' The three text properties of this field come from ResourceStrings2 at run time
                ' rather than from literals, so its name in the collection depends on those
                ' lookups succeeding.
                .Description = ResourceStrings2.Lookup(889391619)
                .Documentation = ResourceStrings2.Lookup(889391655)
                .FieldName = ResourceStrings2.Lookup(889392002)
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 75
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Bodega"
                .Documentation = "Bodega"
                .FieldName = "Bodega"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                ' Bodega is given TabIndex 50 even though it is added after fields numbered up to
                ' 75, so its tab position does not follow its place in the collection.
                .TabIndex = 50
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "UsuarioCreacion"
                .Documentation = "UsuarioCreacion"
                .FieldName = "UsuarioCreacion"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 80
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "FechaCreacion"
                .Documentation = "FechaCreacion"
                .FieldName = "FechaCreacion"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 85
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            m_Template_Field_Item = New CLS_Template_Fields

            With m_Template_Field_Item
                .Coord_X = 5
                ' FechaActualizacion is the only descriptor placed at Coord_Y 145, one step of 20
                ' below the shared row at 125.
                .Coord_Y = 145
                .Description = "FechaActualizacion"
                .Documentation = "FechaActualizacion"
                .FieldName = "FechaActualizacion"
                .FieldType = "int"
                .isMandatory = False
                .Length = 50
                .Letter = String.Empty
                .Read_Only = True
                .SectionType = "E"
                .TabIndex = 90
                .Width = 112
                m_Template_Field_Collection.Add(m_Template_Field_Item)
            End With

            ' Reached only if all 19 descriptors were built. A failure in any of them, including
            ' the resource lookups, skips this and goes to the Catch.
            Return m_Template_Field_Collection
        Catch ex As Exception
            ' The message is written to the console first, and then the same exception object is
            ' thrown again, so callers still receive its original type.
            Console.WriteLine(String.Format("Error Grave en GetTemplateFieldStruct: {0}", ex.Message))
            Throw ex
        End Try
    End Function

End Class ' CLS_IntegradorConfigBAL
End Namespace ' LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
