' Treats the tree-structure field configuration as an internal book and sends its persistence
' through the data-layer type CLS_BookTreeStructFields. Save first validates a
' CLS_BookTreeStructFieldInfo with CheckEntity. It then inserts the record when Id is 0 and
' updates it otherwise. GetEntityObject and FindBy read through the same data-layer type with no
' validation. The IInternalBook members return a fixed name, description, version and header-table
' flag. GetTemplateFieldStruct describes the four header fields a form lays out for this book.
' Every business method is Shared, so calls share no instance state.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_BookTreeStructField
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Declared Shadows so that references through this class resolve to this value instead of
        ''' any inherited member with the same name; FixedHeaderTable reports it.
        ''' </summary>
        Public Shadows Const m_FixedTableName As Boolean = True

        '****************************************
        '*** Interface implementations
        '****************************************
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return "Estructura de Arbol de los Libros"
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Configuracion de Estructura de arboles"
            End Get
        End Property

        '***********************************
        '*** Custom business rules
        '***********************************
        Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_BookTreeStructFieldInfo
            ' The Id is passed to the data layer unchecked, so 0 or a negative id goes straight
            ' through and the data layer decides what to return.
            Return eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the id from Insert when Id is 0 and the data layer's Update result otherwise.
        ''' Returns 0 when FieldCfg is Nothing, because ret is never assigned. Validation failures
        ''' arrive as exceptions thrown from CheckEntity.
        ''' </summary>
        Public Shared Function Save(ByVal FieldCfg As EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo) As Integer
            Dim ret As Integer
            Try
                If Not FieldCfg Is Nothing Then
                    With FieldCfg
                        ' Validation runs before any data-layer call, so an entity with a blank
                        ' name, blank description or bad TreeCfgId never reaches Insert or Update.
                        If CheckEntity(FieldCfg) Then
                            'Insert
                            If .Id = 0 Then
                                ' An Id of 0 marks a new record, and the id assigned by Insert
                                ' becomes the return value.
                                Dim _id = DataLayer.InternalBooks.CLS_BookTreeStructFields.Insert(FieldCfg)
                                Return _id

                            Else
                                'Update
                                Dim _result = DataLayer.InternalBooks.CLS_BookTreeStructFields.Update(FieldCfg)
                                Return _result

                            End If
                        Else
                            ' Nothing converts to 0 for an Integer return, so callers see 0 on
                            ' this path.
                            Return Nothing
                        End If


                    End With
                End If
            Catch ex As Exception
                ' Every failure, including CheckEntity's prefixed validation message, is written
                ' to the console and rethrown as a new Exception that carries only the message
                ' text.
                Dim msg = String.Format("{0}",
                                       ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return ret

        End Function

        ''' <summary>
        ''' The rules are checked in order: name, then description, then TreeCfgId. For example, a
        ''' name and description that are both set with TreeCfgId = 0 fail the third check. A
        ''' Nothing entity skips every rule and returns True.
        ''' </summary>
        Private Shared Function CheckEntity(ByVal FieldCfg As EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo) As Boolean
            Try
                If Not FieldCfg Is Nothing Then
                    With FieldCfg
                        'Validate business rules
                        If String.IsNullOrEmpty(.FieldName) Then Throw New Exception("El Nombre del Parametro es invalido")
                        If String.IsNullOrEmpty(.FieldDescription) Then Throw New Exception("La descripcion del Parametro es invalido")
                        If .TreeCfgId <= 0 Then Throw New Exception("La configuracion del Arbol es invalida")



                    End With
                End If
                Return True

            Catch ex As Exception
                ' Each rule's message is wrapped in a common prefix, so the caller can tell the
                ' failure came from validating a tree field configuration.
                Dim msg = String.Format("Error al validar los datos de la configuracion del parametro de arbol - detalles: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' The sample object is forwarded unchanged to the data layer's FindBy, and its list is
        ''' returned as is.
        ''' </summary>
        Public Shared Function FindBy(ByVal FieldCfgInfo As CLS_BookTreeStructFieldInfo) As List(Of CLS_BookTreeStructFieldInfo)
            Return eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.FindBy(FieldCfgInfo)
        End Function

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return "1.0.0.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return CLS_BookTreeStructField.m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds the header-section layout as four fields stacked at X 5 and Y 5, 25, 45 and 65,
        ''' with tab indexes 0, 4, 8 and 12. Only ParFieldId is editable; the other three are
        ''' read-only.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Try
                Dim FieldCollection As New CLS_Template_Field_Collection
                Dim fld As New CLS_Template_Fields

                With fld
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id Parámetro"
                    .FieldName = "ParFieldId"
                    .FieldType = D_Field_Header_Type.D_Int
                    .isMandatory = True
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 0
                    FieldCollection.Add(fld)
                End With

                ' A new instance is created before each field is filled, so each Add receives its
                ' own object.
                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre"
                    .FieldName = "FieldName"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = True
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 4
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripcion"
                    .FieldName = "FieldDescription"
                    .FieldType = D_Field_Header_Type.D_String
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = True
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 8
                    FieldCollection.Add(fld)
                End With

                fld = New CLS_Template_Fields
                With fld
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Código de Parámetro"
                    .FieldName = "ParFieldCode"
                    .FieldType = D_Field_Header_Type.D_Int
                    .isMandatory = True
                    .Length = 50
                    .Letter = "M"
                    .Read_Only = True
                    .SectionType = eBOOK.Constants.D_Section_Types.D_Enc
                    .TabIndex = 12
                    FieldCollection.Add(fld)
                End With
                Return FieldCollection
            Catch ex As Exception
                ' The error is logged to the console, and the same exception object is then
                ' rethrown to the caller.
                Console.WriteLine(String.Format("Error en funcion GetTemplateFieldStruct - Detalle: {0}", ex.Message))
                Throw ex
            End Try
        End Function


    End Class
End Namespace
