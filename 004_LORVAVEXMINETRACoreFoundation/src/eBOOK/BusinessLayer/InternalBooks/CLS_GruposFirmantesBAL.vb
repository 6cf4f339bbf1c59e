' Business-layer class for signer-group records. Lookups, saves, deletes and listings are
' forwarded to one data-access object, and the class also describes the record's edit form as a
' field-layout collection for the internal-book interface. ConnectionString reads and writes the
' value held on that same data-access instance. Save picks insert or update from the entity's Id.
' The interface properties return their own string and Boolean literals instead of reading the
' public constants, so each value has to be changed in both places to stay in step.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_GruposFirmantesBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' BookName returns this same text as a separate literal, so editing only this constant leaves
    ''' the interface value unchanged.
    ''' </summary>
    Public Const m_BookName As String = "iGruposFirmantes"
    Public Const m_BookDescription As String = "Configuracion de Grupos de firmantes."
    Public Const m_Version As String = "4.1.0.5"
    ''' <summary>
    ''' One data-access instance is created per business object and shared by ConnectionString and
    ''' every delegating method below.
    ''' </summary>
    Private m_GruposFirmantesDAL As New CLS_GruposFirmantesDAL
    ''' <summary>
    ''' FixedHeaderTable returns True directly rather than reading this constant.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' No copy is kept here: the getter and setter go straight to the shared data-access instance,
    ''' so a value set here is the one that instance reports back.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_GruposFirmantesDAL.ConnectionString
        End Get
        Set(value As String)
            m_GruposFirmantesDAL.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    '''     Obtiene una entidad de tipo Grupos Firmantes
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As CLS_GruposFirmantesInfo
        ' The data-access layer does the conversion from row to entity, and this method returns
        ' its result unchanged.
        Return m_GruposFirmantesDAL.GetEntityObject(Row)
    End Function

    ''' <summary>
    '''     Obtiene una tabla en blanco
    ''' </summary>
    Public Function GetEntityObject() As DataTable
        ' This overload shares its name with the entity getters but returns a DataTable from the
        ' data-access layer.
        Return m_GruposFirmantesDAL.GetEntityObject
    End Function

    ''' <summary>
    '''     Obtiene una entidad de tipo Grupos Firmantes
    ''' </summary>
    Public Function GetEntityObject(Id As Integer) As CLS_GruposFirmantesInfo
        ' Overload resolution picks this version for Integer arguments, while a String argument
        ' goes to the Code overload below. The data-access layer decides what comes back when no
        ' record matches.
        Return m_GruposFirmantesDAL.GetEntityObject(Id)
    End Function

    ''' <summary>
    '''     Obtiene una entidad de tipo Grupos Firmantes
    ''' </summary>
    Public Function GetEntityObject(Code As String) As CLS_GruposFirmantesInfo
        Return m_GruposFirmantesDAL.GetEntityObject(Code)
    End Function

    ''' <summary>
    ''' Graba una entidad de tipo Grupos Firmantes
    ''' </summary>
    Public Function Save(GruposFirmantesInfo As CLS_GruposFirmantesInfo) As Integer
        ' An Id of 0 marks a new record, which is inserted, and the caller receives whatever
        ' Integer the data-access Insert returns. A Nothing argument fails the first test and
        ' falls into the update branch.
        If GruposFirmantesInfo IsNot Nothing AndAlso GruposFirmantesInfo.Id = 0 Then
            Return m_GruposFirmantesDAL.Insert(GruposFirmantesInfo)
        Else
            m_GruposFirmantesDAL.Update(GruposFirmantesInfo)
            ' Any nonzero Id, negative included, is treated as an existing record. For example, an
            ' entity with Id 7 is updated and 7 is returned. Reading Id here requires a
            ' non-Nothing argument.
            Return GruposFirmantesInfo.Id
        End If
    End Function

    ''' <summary>
    ''' Borra un Grupos Firmantes
    ''' </summary>
    ''' <param name="Id">Llave principal de la tabla Grupos Firmantes</param>
    Public Function Delete(Id As Integer) As Integer
        ' The Integer from the data-access Delete is passed back as is; what it counts or signals
        ' is decided there.
        Return m_GruposFirmantesDAL.Delete(Id)
    End Function

    ''' <summary>
    ''' Recupera todos los objetos del periodo seleccionado
    ''' </summary>
    Public Function GetEntityObjects(CicloId As Integer) As DataTable
        ' The single-argument listing goes through the data-access member GetEntityOjects, which
        ' is a different member from the two-argument GetEntityObjects used below.
        Return m_GruposFirmantesDAL.GetEntityOjects(CicloId)
    End Function

    ''' <summary>
    ''' Recupera todos los objetos del periodo seleccionado
    ''' </summary>
    Public Function GetEntityObjects(CicloId As Integer, Iniciales As String) As DataTable
        ' CicloId and Iniciales are both passed on to the data-access overload, which decides how
        ' they filter the table.
        Return m_GruposFirmantesDAL.GetEntityObjects(CicloId, Iniciales)
    End Function

#Region "Funciones Internal Book"

    ''' <summary>
    ''' The literal matches m_BookName.
    ''' </summary>
    Public ReadOnly Property BookName As String Implements IInternalBook.BookName
        Get
            Return "iGruposFirmantes"
        End Get
    End Property

    ''' <summary>
    ''' The literal matches m_BookDescription.
    ''' </summary>
    Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
        Get
            Return "Configuracion de Grupos de firmantes."
        End Get
    End Property

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return "4.1.0.5"
        End Get
    End Property

    ''' <summary>
    ''' Reports a fixed header table, the same value as m_FixedTableName.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds the form layout as a list of field descriptors in the order they are added. Each
    ''' block points TemplateInfo at a new CLS_Template_Fields before filling it, so no block's
    ''' settings overwrite a field already added.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim TemplateFields As New CLS_Template_Field_Collection
        Dim TemplateInfo As New CLS_Template_Fields

        With TemplateInfo
            ' BaseField is set to 1 through 6 on the named fields and to 0 on the generic Campo
            ' fields.
            .BaseField = 1
            .Coord_X = 5
            ' Every field sits at X = 5 and is stacked by Coord_Y, so moving a field means
            ' choosing a Y value that does not land on a neighbour.
            .Coord_Y = 5
            .Description = "Iniciales"
            .FieldName = "Iniciales"
            .FieldType = "TEXT"
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            ' Every field in this layout uses section type "E".
            .SectionType = "E"
            ' TabIndex rises in steps of 5 from 0 to 65 in Add order. A field added later can take
            ' a value in a gap, for example 7 to fall between Nombre (5) and Descripcion (10).
            .TabIndex = 0

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateNombre As New CLS_Template_Fields
        TemplateInfo = TemplateNombre

        With TemplateInfo
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Nombre"
            .FieldName = "Nombre"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .isMandatory = True
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 5

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateTabla As New CLS_Template_Fields
        TemplateInfo = TemplateTabla

        With TemplateInfo
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripcion"
            .FieldName = "Descripcion"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            ' Descripcion is the only multi-line field. It has a 500-character Length and a 400
            ' Width, and unlike Iniciales and Nombre it is optional.
            .MultiLine = True
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 10

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateCicloId As New CLS_Template_Fields
        TemplateInfo = TemplateCicloId

        With TemplateInfo
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Ciclo"
            ' The stored field name CicloDescripcion differs from the label Ciclo, so code that
            ' reads values back must use FieldName.
            .FieldName = "CicloDescripcion"
            .FieldType = CLS_Template_Fields.Tipo_Combo
            .isMandatory = True
            ' Letter holds a "COMBO:"-prefixed value here and on Usuario, while the Cargo and
            ' Campo3 combos leave it empty.
            .Letter = "COMBO:CICLOS"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateUsuario As New CLS_Template_Fields
        TemplateInfo = TemplateUsuario

        With TemplateInfo
            .BaseField = 5
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Usuario"
            .FieldName = "Usuario"
            .FieldType = CLS_Template_Fields.Tipo_Combo
            .isMandatory = True
            .Letter = "COMBO:USUARIOS"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 20

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateCiclo As New CLS_Template_Fields
        TemplateInfo = TemplateCiclo

        With TemplateInfo
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "Cargo"
            .FieldName = "Cargo"
            .FieldType = CLS_Template_Fields.Tipo_Combo
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 25

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateTipo As New CLS_Template_Fields
        TemplateInfo = TemplateTipo

        With TemplateInfo
            .BaseField = 6
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Campo3"
            .FieldName = "Campo3"
            .FieldType = CLS_Template_Fields.Tipo_Combo
            .isMandatory = True
            .Letter = String.Empty
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 30

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateObservaciones As New CLS_Template_Fields
        TemplateInfo = TemplateObservaciones

        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 130
            .Description = "Campo4"
            .FieldName = "Campo4"
            ' Campo4 is the one date-typed field. Like the later Campo fields it is optional, with
            ' Length 500 and Width 400.
            .FieldType = CLS_Template_Fields.Tipo_Fecha
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 35

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateCampo1 As New CLS_Template_Fields
        TemplateInfo = TemplateCampo1

        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 150
            .Description = "Campo5"
            .FieldName = "Campo5"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 40

            TemplateFields.Add(TemplateInfo)
        End With

        Dim TemplateCampo2 As New CLS_Template_Fields
        TemplateInfo = TemplateCampo2

        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 170
            .Description = "Campo6"
            .FieldName = "Campo6"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 45

            TemplateFields.Add(TemplateInfo)
        End With

        ' From here on, new instances are assigned straight to TemplateInfo without a named local,
        ' with the same effect as the earlier blocks.
        TemplateInfo = New CLS_Template_Fields

        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 190
            .Description = "Campo7"
            .FieldName = "Campo7"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 50
            TemplateFields.Add(TemplateInfo)
        End With

        TemplateInfo = New CLS_Template_Fields
        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 210
            .Description = "Campo8"
            .FieldName = "Campo8"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 55

            TemplateFields.Add(TemplateInfo)
        End With

        TemplateInfo = New CLS_Template_Fields
        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 220
            .Description = "Campo9"
            .FieldName = "Campo9"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 60
            TemplateFields.Add(TemplateInfo)
        End With

        TemplateInfo = New CLS_Template_Fields
        With TemplateInfo
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 230
            .Description = "Campo10"
            .FieldName = "Campo10"
            .FieldType = CLS_Template_Fields.Tipo_Texto
            .MultiLine = False
            .isMandatory = False
            .Letter = String.Empty
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 65
            TemplateFields.Add(TemplateInfo)
        End With

        ' The returned collection's order matches tab order, because every Add uses a higher
        ' TabIndex than the one before.
        Return TemplateFields
    End Function

#End Region

End Class

End Namespace
