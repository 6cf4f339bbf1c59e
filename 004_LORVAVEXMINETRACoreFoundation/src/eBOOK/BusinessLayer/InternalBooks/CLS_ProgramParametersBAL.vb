Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Lógica de negocios para objetos CLS_ProgramParameters
    ''' </summary>
    Public Class CLS_ProgramParametersBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Constantes"
        ''' <summary>
        ''' These constants repeat the literals returned by BookName, BookDescription, Version and
        ''' FixedHeaderTable. Changing one side without the other makes the two disagree.
        ''' </summary>
        Public Const m_BookName As String = "ProgramParameters"
        Public Const m_BookDescription As String = "Parametros de los programas"
        Public Const m_Version As String = "4.0.4.6"
        Public Const m_FixedTableName As Boolean = True
#End Region

#Region "Variables miembro"
        ''' <summary>
        ''' Entidad de acceso a datos
        ''' </summary>
        Private ClsProgramParameters As New CLS_ProgramParametersDAL

        Private strProgramParameterTableName As String
#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Gets/sets la cadena de conexión de comunicación a la base de datos activa
        ''' </summary>
        Public Overloads Property ConnectionString() As String
            Get
                ' The connection string is kept only in the data layer object, not in this class.
                ' It must be set before any load, save or delete call.
                Return ClsProgramParameters.ConnectionString
            End Get
            Set(ByVal value As String)
                ' Declared Overloads with the same signature as a base member, so this hides that
                ' member. A call made through a CLS_InternalBook reference does not reach this
                ' setter or the data layer.
                ClsProgramParameters.ConnectionString = value
            End Set
        End Property


#End Region


#Region "Interfaces"

        ''' <summary>
        ''' Consulta las propiedades de un Row válido
        ''' </summary>
        ''' <param name="Row">Row válida</param>
        ''' <returns>Objeto con las propiedades cargadas o nothing si la row no es válida</returns>
        Public Function GetEntityObjects(ByVal Row As DataRow) As CLS_ProgramParametersInfo
            Return ClsProgramParameters.GetEntityObjects(Row)
        End Function

        ''' <summary>
        ''' Consulta las propiedades de un objeto con un Id especifico
        ''' </summary>
        ''' <param name="Id">Identificador único a cargar</param>
        ''' <returns>Objeto con las propiedades cargadas o nothing si el Id no se ha encontrado.</returns>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_ProgramParametersInfo
            Return ClsProgramParameters.GetEntityObjects(Id)
        End Function

        ''' <summary>
        ''' Consulta las propiedades de un objeto con el nombre especificado
        ''' </summary>
        ''' <param name="Name">Nombre del Parámetro</param>
        ''' <returns>Objeto con las propiedades cargadas o nothing si el Nombre no se ha encontrado</returns>
        Public Function GetEntityObjects(ByVal Name As String, ByVal ProcedureId As Integer) As CLS_ProgramParametersInfo
            ' The lookup is keyed on both the name and the procedure. The same name under another
            ' ProcedureId gives a different record or Nothing.
            Return ClsProgramParameters.GetEntityObjects(Name, ProcedureId)
        End Function

        ''' <summary>
        ''' Crea una colección de objetos cargados con todas las row en la tabla
        ''' </summary>
        ''' <returns>Colección con las row cargadas o Nothing si la tabla no contenía ninguna row</returns>
        Public Function GetEntityObjects() As List(Of CLS_ProgramParametersInfo)
            Return ClsProgramParameters.GetEntityObjects()
        End Function

        ''' <summary>
        ''' Crea una colección de objetos cargados para el Id especificado
        ''' </summary>
        ''' <param name="Id">Identificador a consultar</param>
        ''' <returns>Colección con las row cargadas</returns>
        Public Function GetEntityObjectsList(ByVal Id As Integer) As List(Of CLS_ProgramParametersInfo)
            Return ClsProgramParameters.GetEntityObjectsList(Id)
        End Function

        ''' <summary>
        ''' Graba en la base de datos el objeto
        ''' </summary>
        ''' <returns>Identificador único del objeto grabado</returns>
        Public Overloads Function Save(ByVal ProgramParameterInfo As CLS_ProgramParametersInfo) As Integer

            ' An Id of 0 marks a record that has not been stored yet. Any other Id takes the
            ' update path, so a caller must keep the Id it was given by Insert. A Nothing argument
            ' throws here, before the data layer is reached.
            If ProgramParameterInfo.Id = 0 Then
                ' For a new record, the caller gets the identifier produced by Insert, not the 0
                ' it passed in.
                Return ClsProgramParameters.Insert(ProgramParameterInfo)
            Else
                ClsProgramParameters.Update(ProgramParameterInfo)
                ' For an update, the Id passed in is returned as it stands. Whatever Update
                ' reports is not passed on.
                Return ProgramParameterInfo.Id
            End If


        End Function

        ''' <summary>
        ''' Elimina de la base de datos el objeto con el id especificado.
        ''' </summary>
        ''' <param name="Id">Identificador único del Objeto a eliminar</param>
        ''' <returns>Valor positivo si la eliminación se realizó sin problema.</returns>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return ClsProgramParameters.Delete(Id)
        End Function

        ''' <summary>
        ''' Consulta la tabla de ayuda
        ''' </summary>
        Public Function GetSimpleTableHelp() As DataTable
            Return ClsProgramParameters.GetSimpleTableHelp()
        End Function

        ''' <summary>
        ''' Nombre del Libro
        ''' </summary>
        ''' <returns>Nombre del Libro</returns>
        Public Overloads ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                ' Must stay equal to m_BookName.
                Return "ProgramParameters"
            End Get
        End Property

        ''' <summary>
        ''' Descripción del Libro
        ''' </summary>
        ''' <returns>Descripción del Libro</returns>
        Public Overloads ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                ' Must stay equal to m_BookDescription.
                Return "Parametros de los programas"
            End Get
        End Property

        ''' <summary>
        ''' Versión del Libro
        ''' </summary>
        ''' <returns>Versión del Libro</returns>
        Public Overloads ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                ' Must stay equal to m_Version.
                Return "4.0.4.6"
            End Get
        End Property

        ''' <summary>
        ''' Indica que los nombres de las tablas se crean a partir del nombre del modulo mas una constante
        ''' </summary>
        Public Overloads ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Must stay equal to m_FixedTableName.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Estructura de un template
        ''' </summary>
        Public Overloads Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Builds a new collection on every call, so callers can change the result without
            ' affecting later calls. Fields are added in screen order, top to bottom.
            Dim TemplateFields As New CLS_Template_Field_Collection

            ' No Length is set for the code field, so it keeps whatever default
            ' CLS_Template_Fields gives.
            Dim ObjField As New CLS_Template_Fields
            ' BaseField is 1 for the code, 2 for the name and 3 for every other field.
            ObjField.BaseField = 1
            ObjField.Coord_X = 5
            ' Rows are 20 units apart, starting at 5. The field at position n sits at Y = 5 + 20 *
            ' (n - 1); for example, the 12th field, Módulo, is at 5 + 20 * 11 = 225. A field
            ' inserted in the middle means shifting every Coord_Y below it.
            ObjField.Coord_Y = 5
            ObjField.Description = "Código"
            ' The record Id is the only mandatory field.
            ObjField.FieldName = cte_ProgramParameter_DB.Id
            ObjField.FieldType = cte_Template_Field_Type.TextBox
            ObjField.isMandatory = True
            ' An empty Letter gives the field no highlight marker. Compare the Value, Valores and
            ' check fields, which each set a cte_HighLightChars marker.
            ObjField.Letter = String.Empty
            ObjField.Read_Only = False
            ObjField.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ' Only the first two fields have distinct tab indexes, 0 and 5. All later fields share
            ' 15, so their tab order is not set by TabIndex alone.
            ObjField.TabIndex = 0
            TemplateFields.Add(ObjField)

            Dim ObjField2 As New CLS_Template_Fields
            ObjField2.BaseField = 2
            ObjField2.Coord_X = 5
            ObjField2.Coord_Y = 25
            ObjField2.Description = "Nombre"
            ObjField2.FieldName = cte_ProgramParameter_DB.Description
            ObjField2.FieldType = cte_Template_Field_Type.TextBox
            ObjField2.isMandatory = False
            ObjField2.Letter = String.Empty
            ObjField2.Length = 50
            ObjField2.Read_Only = False
            ObjField2.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField2.TabIndex = 5
            TemplateFields.Add(ObjField2)

            ' The variable numbers do not follow screen order. This field is third on screen,
            ' after ObjField2, and ObjField3 comes sixth.
            Dim ObjField9 As New CLS_Template_Fields
            ObjField9.BaseField = 3
            ObjField9.Coord_X = 5
            ObjField9.Coord_Y = 45
            ObjField9.Description = "Valor Comentario ED"
            ObjField9.FieldName = cte_ProgramParameter_DB.CommentED
            ObjField9.FieldType = cte_Template_Field_Type.TextBox
            ObjField9.isMandatory = False
            ObjField9.Letter = String.Empty
            ObjField9.Length = 50
            ObjField9.Read_Only = False
            ObjField9.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField9.TabIndex = 15
            TemplateFields.Add(ObjField9)

            Dim ObjField10 As New CLS_Template_Fields
            ObjField10.BaseField = 3
            ObjField10.Coord_X = 5
            ObjField10.Coord_Y = 65
            ObjField10.Description = "Valor Comentario EC"
            ObjField10.FieldName = cte_ProgramParameter_DB.CommentEC
            ObjField10.FieldType = cte_Template_Field_Type.TextBox
            ObjField10.isMandatory = False
            ObjField10.Letter = String.Empty
            ObjField10.Length = 50
            ObjField10.Read_Only = False
            ObjField10.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField10.TabIndex = 15
            TemplateFields.Add(ObjField10)

            Dim ObjField11 As New CLS_Template_Fields
            ObjField11.BaseField = 3
            ObjField11.Coord_X = 5
            ObjField11.Coord_Y = 85
            ObjField11.Description = "Valor Comentario LR"
            ObjField11.FieldName = cte_ProgramParameter_DB.CommentLR
            ObjField11.FieldType = cte_Template_Field_Type.TextBox
            ObjField11.isMandatory = False
            ObjField11.Letter = String.Empty
            ObjField11.Length = 50
            ObjField11.Read_Only = False
            ObjField11.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField11.TabIndex = 15
            TemplateFields.Add(ObjField11)

            Dim ObjField3 As New CLS_Template_Fields
            ObjField3.BaseField = 3
            ObjField3.Coord_X = 5
            ObjField3.Coord_Y = 105
            ObjField3.Description = "Valor"
            ObjField3.FieldName = cte_ProgramParameter_DB.Value
            ' HelpTextBox fields offer a help lookup. The Value field is also marked with the
            ' Warning highlight.
            ObjField3.FieldType = cte_Template_Field_Type.HelpTextBox
            ObjField3.isMandatory = False
            ObjField3.Letter = cte_HighLightChars.Warning
            ObjField3.Length = 50
            ObjField3.Read_Only = False
            ObjField3.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField3.TabIndex = 15
            TemplateFields.Add(ObjField3)

            Dim ObjField4 As New CLS_Template_Fields
            ObjField4.BaseField = 3
            ObjField4.Coord_X = 5
            ObjField4.Coord_Y = 125
            ObjField4.Description = "Tipo"
            ObjField4.FieldName = cte_ProgramParameter_DB.ValueType
            ObjField4.FieldType = cte_Template_Field_Type.TextBox
            ObjField4.isMandatory = False
            ObjField4.Letter = String.Empty
            ObjField4.Length = 50
            ObjField4.Read_Only = False
            ObjField4.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField4.TabIndex = 15
            TemplateFields.Add(ObjField4)

            Dim ObjField5 As New CLS_Template_Fields
            ObjField5.BaseField = 3
            ObjField5.Coord_X = 5
            ObjField5.Coord_Y = 145
            ObjField5.Description = "Valores"
            ObjField5.FieldName = cte_ProgramParameter_DB.FullParameterValue
            ObjField5.FieldType = cte_Template_Field_Type.HelpTextBox
            ObjField5.isMandatory = False
            ObjField5.Letter = cte_HighLightChars.Ayuda
            ObjField5.Length = 50
            ObjField5.Read_Only = False
            ObjField5.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField5.TabIndex = 15
            TemplateFields.Add(ObjField5)

            Dim ObjField6 As New CLS_Template_Fields
            ObjField6.BaseField = 3
            ObjField6.Coord_X = 5
            ObjField6.Coord_Y = 165
            ObjField6.Description = "Chequear Lista de Valores"
            ObjField6.FieldName = cte_ProgramParameter_DB.CheckList
            ObjField6.FieldType = cte_Template_Field_Type.HelpTextBox
            ObjField6.isMandatory = False
            ObjField6.Letter = cte_HighLightChars.Lista
            ObjField6.Length = 50
            ObjField6.Read_Only = False
            ObjField6.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField6.TabIndex = 15
            TemplateFields.Add(ObjField6)

            Dim ObjField7 As New CLS_Template_Fields
            ObjField7.BaseField = 3
            ObjField7.Coord_X = 5
            ObjField7.Coord_Y = 185
            ObjField7.Description = "Chequear Valor"
            ObjField7.FieldName = cte_ProgramParameter_DB.CheckValue
            ObjField7.FieldType = cte_Template_Field_Type.HelpTextBox
            ObjField7.isMandatory = False
            ObjField7.Letter = cte_HighLightChars.Existe
            ObjField7.Length = 50
            ObjField7.Read_Only = False
            ObjField7.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField7.TabIndex = 15
            TemplateFields.Add(ObjField7)

            Dim ObjField8 As New CLS_Template_Fields
            ObjField8.BaseField = 3
            ObjField8.Coord_X = 5
            ObjField8.Coord_Y = 205
            ObjField8.Description = "Chequear Valor en Lista"
            ObjField8.FieldName = cte_ProgramParameter_DB.ValueCheckList
            ObjField8.FieldType = cte_Template_Field_Type.HelpTextBox
            ObjField8.isMandatory = False
            ObjField8.Letter = cte_HighLightChars.N_Existe
            ObjField8.Length = 50
            ObjField8.Read_Only = False
            ObjField8.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField8.TabIndex = 15
            TemplateFields.Add(ObjField8)

            Dim ObjField12 As New CLS_Template_Fields
            ObjField12.BaseField = 3
            ObjField12.Coord_X = 5
            ObjField12.Coord_Y = 225
            ObjField12.Description = "Módulo"
            ObjField12.FieldName = cte_ProgramParameter_DB.Module
            ObjField12.FieldType = cte_Template_Field_Type.TextBox
            ObjField12.isMandatory = False
            ObjField12.Letter = cte_HighLightChars.N_Existe
            ' Módulo allows 500 characters. Every other field that sets Length uses 50.
            ObjField12.Length = 500
            ObjField12.Read_Only = False
            ObjField12.SectionType = CLS_Template_Fields.eSectionType.Encabezado
            ObjField12.TabIndex = 15
            TemplateFields.Add(ObjField12)

            Return TemplateFields

        End Function
#End Region
    End Class

End Namespace
