' Defines an internal book that holds the field configuration of an OLAP data cube. It reports
' fixed identity data through the IInternalBook members and builds the template layout of its
' seven header fields. Reads and searches go to the data-layer class of the same name. Save first
' runs Validate and then chooses Insert or Update from the entity's Id. Each failure is written to
' the console before being rethrown, and Save wraps Validate's message a second time, so callers
' see both texts nested.
Imports RalriRa
Imports MinetraCore
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_OLAPCubeFieldCfg
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Nombre del Libro
        ''' </summary>
        Public Const m_BookName = "eOLAPCubeField_Sist"
        Public Const m_BookDescription = "Campos del Cubo de Datos"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' BookName and BookDescription return the shared constants, so every instance reports the
        ''' same identity.
        ''' </summary>
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' The data-layer class has the same simple name as this business class, so the full
        ''' namespace path is required; an unqualified CLS_OLAPCubeFieldCfg here would resolve to
        ''' this class itself.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_OLAPCubeFieldsCfgInfo
            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the record's Id after saving. When FieldCfg is Nothing no Return is reached, so
        ''' the function yields the Integer default of 0.
        ''' </summary>
        Public Shared Function Save(ByVal FieldCfg As CLS_OLAPCubeFieldsCfgInfo) As Integer
            Try
                If (Not FieldCfg Is Nothing) Then
                    With FieldCfg
                        ' Validate either returns True or throws, so this branch runs whenever
                        ' validation does not raise.
                        If (Validate(FieldCfg)) Then
                            ' An Id of 0 marks a new record. Insert supplies the generated key,
                            ' which is written back into the entity, so the caller's object and
                            ' the return value both carry it. Any other Id, including a negative
                            ' one, goes to Update.
                            If (.Id = 0) Then
                                'Guardar
                                .Id = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.Insert(FieldCfg)
                            Else
                                'Actualizar
                                LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.Update(FieldCfg)
                            End If
                            Return .Id
                        End If
                    End With
                End If
            Catch ex As Exception
                ' Validation failures also land here, so the text nests with no separator, e.g.
                ' "Error al guardar el objeto en el libro de Configuración Error al validar el
                ' objeto El nombre del campo es requerido". The new Exception carries only this
                ' text, not the original exception.
                Dim ErrorMessage As String = String.Format("Error al guardar el objeto en el libro de Configuración {0}", ex.Message)
                System.Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try
        End Function

        ''' <summary>
        ''' The checks run in the order Caption, FieldName, OLAPCubeId, so only the first missing
        ''' value is reported. A Nothing argument skips every check and returns True.
        ''' </summary>
        Private Shared Function Validate(ByVal FieldCfg As CLS_OLAPCubeFieldsCfgInfo) As Boolean
            Try
                If Not FieldCfg Is Nothing Then
                    With FieldCfg
                        If (String.IsNullOrEmpty(FieldCfg.Caption)) Then
                            Throw New Exception("El caption del objeto es requerido")
                        End If

                        If (String.IsNullOrEmpty(FieldCfg.FieldName)) Then
                            Throw New Exception("El nombre del campo es requerido")
                        End If

                        ' Zero and negative cube ids are both rejected, so a saved field
                        ' configuration always holds a positive cube key.
                        If (FieldCfg.OLAPCubeId <= 0) Then
                            Throw New Exception("La descripccion del cubo debe estar definida")
                        End If


                    End With
                End If
                Return True
            Catch ex As Exception
                Dim ErrorMessage As String = String.Format("Error al validar el objeto {0}", ex.Message)
                System.Console.WriteLine(ErrorMessage)
                Throw New Exception(ErrorMessage)
            End Try
        End Function

        ''' <summary>
        ''' Unlike the other data operations, this is an instance method, so a book object is
        ''' needed; the matching is done entirely by the data layer.
        ''' </summary>
        Public Function FindBy(ByVal FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As System.Collections.Generic.List(Of CLS_OLAPCubeFieldsCfgInfo)
            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.FindBy(FieldCfgInfo)
        End Function

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "5.2.3.2"
            End Get
        End Property

        ''' <summary>
        ''' Returns a literal True on its own and does not read m_FixedTableName.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call, so callers may change it freely. All seven fields
        ''' are in the header section "E" and sit in one column at X = 5, stacked 20 units apart on
        ''' Y from 5 to 125, in the order they are added.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Try
                Dim TemplateFieldsCol As New BusinessLayer.CLS_Template_Field_Collection
                Dim TemplateFieldObj As New CLS_Template_Fields

                With TemplateFieldObj
                    '1) OLAPCubeId int, ref. Sist_OlapCube
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Descripción del Cubo"
                    .FieldName = "OLAPCubeId"
                    .FieldType = MinetraCore.GlobalConst.g_const_Texto
                    .isMandatory = True
                    .Letter = String.Empty
                    ' OLAPCubeId is the only editable field; the other six are set Read_Only.
                    .Read_Only = False
                    .SectionType = "E"c
                    ' The tab indexes run 0, 4, 12, 16, 20, 24, 28, so tab order follows the
                    ' vertical order of the fields.
                    .TabIndex = 0

                    TemplateFieldsCol.Add(TemplateFieldObj)
                End With

                Dim TemplateFieldObj1 As New CLS_Template_Fields

                With TemplateFieldObj1
                    '2) CubeName varchar(50)
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Descripción del Cubo Código"
                    .FieldName = "CubeName"
                    .FieldType = MinetraCore.GlobalConst.g_const_Texto
                    .isMandatory = True
                    ' OLAPCubeId leaves Length at its default, while this field and the ones after
                    ' it are capped at 50, matching the varchar(50) columns noted in the comments.
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4

                    TemplateFieldsCol.Add(TemplateFieldObj1)
                End With

                Dim TemplateFieldObj2 As New CLS_Template_Fields

                With TemplateFieldObj2
                    '3) FieldName varchar(50)
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Nombre Campo"
                    .FieldName = "FieldName"
                    ' Selection fields carry a Letter built by appending a suffix to
                    ' g_StrExp_Source_Book. This one uses "_Campo_Cat", while the caption, table
                    ' and group fields share "_Catalog".
                    .FieldType = MinetraCore.GlobalConst.g_const_Seleccion_1
                    ' This is the only header field not marked mandatory in the template, although
                    ' Validate still rejects an empty FieldName when saving.
                    .isMandatory = False
                    .Length = 50
                    .Letter = g_StrExp_Source_Book & "_Campo_Cat"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12

                    TemplateFieldsCol.Add(TemplateFieldObj2)
                End With

                Dim TemplateFieldObjCaption As New CLS_Template_Fields

                With TemplateFieldObjCaption
                    '4) FieldCaption varchar(50)
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Caption Campo"
                    .FieldName = "FieldCaption"
                    .FieldType = GlobalConst.g_const_Seleccion_1
                    .isMandatory = True
                    .Length = 50
                    .Letter = g_StrExp_Source_Book & "_Catalog"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 16

                    TemplateFieldsCol.Add(TemplateFieldObjCaption)
                End With
                Dim TemplateFieldObjOrigen As New CLS_Template_Fields

                With TemplateFieldObjOrigen
                    '5) Origen varchar(50) 
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Origen"
                    .FieldName = "Origen"
                    .FieldType = GlobalConst.g_const_Texto
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 20

                    TemplateFieldsCol.Add(TemplateFieldObjOrigen)
                End With
                Dim TemplateFieldObjTabla As New CLS_Template_Fields

                With TemplateFieldObjTabla
                    '6) TableName varchar(50)
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Tabla Origen"
                    .FieldName = "TableName"
                    .FieldType = GlobalConst.g_const_Seleccion_1
                    .isMandatory = True
                    .Length = 50
                    .Letter = g_StrExp_Source_Book & "_Catalog"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 24

                    TemplateFieldsCol.Add(TemplateFieldObjTabla)
                End With
                Dim TemplateFieldObjGrupo As New CLS_Template_Fields

                With TemplateFieldObjGrupo
                    '7) GrupoCatalog varchar(50)
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Grupo Origen"
                    .FieldName = "GrupoCatalog"
                    .FieldType = GlobalConst.g_const_Seleccion_1
                    .isMandatory = True
                    .Length = 50
                    .Letter = g_StrExp_Source_Book & "_Catalog"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 28

                    TemplateFieldsCol.Add(TemplateFieldObjGrupo)
                End With

                Return TemplateFieldsCol
            Catch ex As Exception
                Console.WriteLine(String.Format("Error al obtener la definicion principal del libro Campos de los Cubos de Datos {0}", ex.Message))
                ' The error is logged and the same exception object is rethrown rather than
                ' wrapped, unlike in Save and Validate.
                Throw ex
            End Try
        End Function
    End Class

End Namespace
