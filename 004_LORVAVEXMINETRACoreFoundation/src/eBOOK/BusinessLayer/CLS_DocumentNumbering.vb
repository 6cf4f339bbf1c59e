' Declares four internal book classes, each pairing a fixed book name with a template of
' data-entry fields. Each class exposes its name twice, through a shared getBookName function and
' an instance BookName property, and both return the same constant. The shared
' GetTemplateFieldStruct builds a new CLS_Template_Field_Collection on every call. It fills one
' CLS_Template_Fields entry at a time and adds the entries in screen order. The classes hold no
' mutable state and need no particular call order; a failure while building a template is written
' to the console and thrown again to the caller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
''' <summary>
''' Book registered as "RH_CatSecc_Sist"; its template lays out four fields in one column, and only
''' Cod_Sistema is mandatory.
''' </summary>
Public Class CLS_RH_CAT_SECCIONES : Inherits CLS_InternalBook
          ''' <summary>
          ''' A Const is implicitly shared, so every instance and the shared accessor read this one
          ''' value; renaming it changes the book name returned by both getBookName and BookName.
          ''' </summary>
          Public Const m_BookName As String = "RH_CatSecc_Sist"
          ''' <summary>
          ''' Lets callers get the book name from the type alone, before any instance exists.
          ''' </summary>
          Public Shared Function getBookName() As String
                    Return m_BookName
          End Function
          ''' <summary>
          ''' Instance view of the same constant, for code that holds an object rather than the
          ''' type.
          ''' </summary>
          Public ReadOnly Property BookName() As String
                    Get
                              Return m_BookName
                    End Get
          End Property
          ''' <summary>
          ''' Returns a freshly built collection on each call, so a caller that edits its copy does
          ''' not affect later calls. Fields are added top to bottom at Coord_X 5: Coord_Y starts at
          ''' 5 and grows by 20, and TabIndex starts at 0 and grows by 4. For example, the fourth
          ''' field, Empleado RH, sits at (5, 65) with TabIndex 12.
          ''' </summary>
          Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection

                    Try
                              ' Collection that receives each finished field definition; it is
                              ' returned only if every step succeeds.
                              Dim NewColl As New CLS_Template_Field_Collection
                              ' One variable is reused for every field, and it gets a new instance
                              ' before each block, so the next block's assignments never land on
                              ' an entry already added.
                              Dim TemplateColl As New CLS_Template_Fields()
                              With TemplateColl
                                        ' (5, 5) is the top-left starting position used by the
                                        ' first field of every template in this file.
                                        .Coord_X = 5
                                        .Coord_Y = 5
                                        .Description = "Código Sistema"
                                        .FieldName = "Cod_Sistema"
                                        .FieldType = "String"
                                        ' The only required field of this book; the other three
                                        ' are optional.
                                        .isMandatory = true
                                        ' Length 50 is used for codes and names, while the
                                        ' free-text fields below use 250.
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        ' Every field in this file uses section type "E".
                                        .SectionType = "E"
                                        ' TabIndex values step by 4 rather than 1, and they rise
                                        ' in the same order as the fields' vertical positions.
                                        .TabIndex = 0
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 25
                                        .Description = "Resumen del Expertise"
                                        .FieldName = "Resumen_Expertise"
                                        ' FieldType here is lower-case "string" while the first
                                        ' field uses "String"; each value is stored exactly as
                                        ' written.
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 4
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 45
                                        .Description = "Criterios sobre lo que se pretende medir (Observaciones)"
                                        ' FieldName is the full descriptive text, spaces and
                                        ' parentheses included, and is identical to Description,
                                        ' unlike compact names such as Cod_Sistema.
                                        .FieldName = "Criterios sobre lo que se pretende medir (Observaciones)"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 8
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 65
                                        .Description = "Empleado RH"
                                        .FieldName = "Empleado RH"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 12
                              End With
                              NewColl.Add(TemplateColl)
                              ' Reached only when all four Add calls succeed; the collection holds
                              ' the fields in the order they were added.
                              Return NewColl
                    Catch ex As Exception
                              ' Only the exception message is written to the console, and the
                              ' partly built collection is discarded.
                              Console.WriteLine(String.Format("Error al obtener Definición Libro Interno Tema: {0}", ex.Message))
                              ' Because of the rethrow, callers never receive a partial template
                              ' and must handle the exception themselves.
                              Throw ex
                    End Try
          End Function
End Class
''' <summary>
''' Book registered as "RH_Cert_Sist"; its template is the largest in this file, with thirteen
''' fields in two columns.
''' </summary>
Public Class CLS_RH_CERTIFICACIONES : Inherits CLS_InternalBook
          ''' <summary>
          ''' Same pattern as the other books: one constant feeds both the shared function and the
          ''' instance property.
          ''' </summary>
          Public Const m_BookName As String = "RH_Cert_Sist"
          ''' <summary>
          ''' Shared access to the name without an instance.
          ''' </summary>
          Public Shared Function getBookName() As String
                    Return m_BookName
          End Function
          ''' <summary>
          ''' Instance access to the same constant.
          ''' </summary>
          Public ReadOnly Property BookName() As String
                    Get
                              Return m_BookName
                    End Get
          End Property
          ''' <summary>
          ''' Builds thirteen fields in tab order. The left column (Coord_X 5) holds ten fields with
          ''' Coord_Y 5, 25 and so on up to 185, and the right column (Coord_X 305) holds three more
          ''' with Coord_Y 5, 25 and 45. TabIndex keeps rising by 4 across the column change, so the
          ''' eleventh field, at (305, 5), gets 40 and the last gets 48. Four fields are mandatory:
          ''' Cod_Cert, Nom_Cert, Resumen_Certificación and COD_ENT_CERT.
          ''' </summary>
          Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection

                    Try
                              Dim NewColl As New CLS_Template_Field_Collection
                              ' As in the other builders, this variable is reassigned to a new
                              ' instance before each field is filled.
                              Dim TemplateColl As New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 5
                                        .Description = "Código Certificación"
                                        .FieldName = "Cod_Cert"
                                        .FieldType = "String"
                                        .isMandatory = true
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 0
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 25
                                        .Description = "Nombre Certificación"
                                        .FieldName = "Nom_Cert"
                                        .FieldType = "String"
                                        .isMandatory = true
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 4
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 45
                                        .Description = "Resumen de la Certificación"
                                        ' This FieldName contains an accented character, unlike
                                        ' the plain names around it.
                                        .FieldName = "Resumen_Certificación"
                                        .FieldType = "String"
                                        .isMandatory = True
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 8
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 65
                                        .Description = "Fecha de Certificación"
                                        .FieldName = "Fecha_Cert"
                                        ' First field typed "DateTime"; its Length stays at 50, as
                                        ' for the short text fields.
                                        .FieldType = "DateTime"
                                        .isMandatory = False
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 12
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 85
                                        .Description = "Fecha de Expiración"
                                        .FieldName = "Fecha_Exp"
                                        ' Second date field, with the same settings as Fecha_Cert
                                        ' apart from position and tab order.
                                        .FieldType = "DateTime"
                                        .isMandatory = False
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 16
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 105
                                        .Description = "Sistema donde se usará la Certificación"
                                        .FieldName = "Nom_Sistema"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 20
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 125
                                        .Description = "Criterio de medida"
                                        .FieldName = "Criterio de medida"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 24
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 145
                                        .Description = "Código Entidad que Certifica"
                                        ' Mandatory code of the certifying entity; the entity name
                                        ' and description that follow are optional.
                                        .FieldName = "COD_ENT_CERT"
                                        .FieldType = "String"
                                        .isMandatory = True
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 28
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 165
                                        .Description = "Nombre Entidad que certifica"
                                        .FieldName = "NOM_ENT_CERT"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 32
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 185
                                        .Description = "Descripción de Entidad que certifica"
                                        .FieldName = "Descripción de Entidad que certifica"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 36
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        ' Coord_Y goes back to 5 because a second column starts at
                                        ' Coord_X 305, while TabIndex continues from 36 to 40
                                        ' instead of restarting.
                                        .Coord_X = 305
                                        .Coord_Y = 5
                                        .Description = "URL de la Certificación"
                                        .FieldName = "URL de la Certificación"
                                        .FieldType = "url"
                                        .isMandatory = False
                                        .Length = 250
                                        ' Letter is set only on the two "url" fields of this
                                        ' template, each time to the same text as Description;
                                        ' every other field leaves it empty.
                                        .Letter = "URL de la Certificación"
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 40
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 305
                                        .Coord_Y = 25
                                        .Description = "Nombre Titulación"
                                        .FieldName = "Nom_Titulacion"
                                        ' Also typed "url", but with a Length of 50 instead of the
                                        ' 250 of the previous URL field.
                                        .FieldType = "url"
                                        .isMandatory = False
                                        .Length = 50
                                        .Letter = "Nombre Titulación"
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 44
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 305
                                        .Coord_Y = 45
                                        .Description = "Institución que emitió la certificación"
                                        .FieldName = "Institucion"
                                        .FieldType = "string"
                                        .isMandatory = False
                                        .Length = 50
                                        ' Last field, and Letter is empty again.
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 48
                              End With
                              NewColl.Add(TemplateColl)

                              ' Returns all thirteen definitions, with the order of the Add calls
                              ' matching the TabIndex order.
                              Return NewColl
                    Catch ex As Exception
                              ' Logs only the message before rethrowing, so the caller still sees
                              ' the failure and gets no collection.
                              Console.WriteLine("Error al obtener Definición Libro Interno Certificación Sistema: " & ex.Message)
                              Throw ex
                    End Try
          End Function
End Class
''' <summary>
''' Book registered as "RH_Expertise_Sist"; three single-column fields, and only Nom_Expertise is
''' mandatory.
''' </summary>
Public Class CLS_RH_Campos_Expertise : Inherits  CLS_InternalBook
        ''' <summary>
        ''' Shares the Const pattern of the other books, so getBookName and BookName always agree.
        ''' </summary>
        Public Const m_BookName As String = "RH_Expertise_Sist"
        ''' <summary>
        ''' Shared access to the name without an instance.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function
        ''' <summary>
        ''' Instance access to the same constant.
        ''' </summary>
        Public ReadOnly Property BookName As String
            Get
                Return m_BookName
            End Get
        End Property
        ''' <summary>
        ''' Builds three fields at Coord_X 5, with Coord_Y 5, 25 and 45 and TabIndex 0, 4 and 8. The
        ''' second and third definitions match the second and third of CLS_RH_CAT_SECCIONES field
        ''' for field, so a change meant for both templates has to be made in each builder.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Try
                Dim NewColl As New CLS_Template_Field_Collection
                Dim TemplateColl As New CLS_Template_Fields()
                With TemplateColl
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre del Expertise"
                    .FieldName = "Nom_Expertise"
                    .FieldType = "String"
                    .isMandatory = True
                    .Length = 50
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                NewColl.Add(TemplateColl)
                TemplateColl = New CLS_Template_Fields()
                With TemplateColl
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Resumen del Expertise"
                    .FieldName = "Resumen_Expertise"
                    .FieldType = "string"
                    .isMandatory = False
                    .Length = 250
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                NewColl.Add(TemplateColl)
                TemplateColl = New CLS_Template_Fields()
                With TemplateColl
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Criterios sobre lo que se pretende medir (Observaciones)"
                    .FieldName = "Criterios sobre lo que se pretende medir (Observaciones)"
                    .FieldType = "string"
                    .isMandatory = False
                    .Length = 250
                    .Letter = String.Empty
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                NewColl.Add(TemplateColl)
                ' Returns the three definitions in tab order.
                Return NewColl
            Catch ex As Exception
                ' The console message names this book, so the line shows which template failed
                ' before the exception is rethrown.
                Console.WriteLine("Error al obtener Definición Libro Interno Expertise Sist: " & ex.Message)
                Throw ex
            End Try
        End Function
End Class
''' <summary>
''' Book registered as "RH_Ctrl01"; five single-column fields, and the first four are mandatory.
''' </summary>
Public Class CLS_RH_Ctrl01 : Inherits CLS_InternalBook
          Public Const m_BookName As String = "RH_Ctrl01"
          ''' <summary>
          ''' Shared access to the name without an instance.
          ''' </summary>
          Public Shared Function getBookName() As String
                    Return m_BookName
          End Function
          ''' <summary>
          ''' Instance access to the same constant.
          ''' </summary>
          Public ReadOnly Property BookName() As String
                    Get
                              Return m_BookName
                    End Get
          End Property
          ''' <summary>
          ''' Builds five fields at Coord_X 5, with Coord_Y from 5 to 85 in steps of 20 and TabIndex
          ''' from 0 to 16 in steps of 4. For instance, the fifth field, RES_Ctrl01, lands at (5,
          ''' 85) with TabIndex 16.
          ''' </summary>
          Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection

                    Try
                              Dim NewColl As New CLS_Template_Field_Collection
                              Dim TemplateColl As New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 5
                                        .Description = "Código Ctrl01"
                                        .FieldName = "Cod_Ctrrl01"
                                        .FieldType = "string"
                                        .isMandatory = True
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 0
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 25
                                        .Description = "Nombres Ctrl01"
                                        .FieldName = "Nom_Ctrl01"
                                        .FieldType = "string"
                                        .isMandatory = True
                                        .Length = 50
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 4
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 45
                                        .Description = "Descripcion del Ctrl01"
                                        .FieldName = "Des_Ctrrl01"
                                        .FieldType = "string"
                                        .isMandatory = True
                                        ' Description and specification fields take the longer
                                        ' Length of 250.
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 8
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 65
                                        .Description = "Especificaciones del Ctrl01"
                                        .FieldName = "Especificaciones_Ctrl01"
                                        .FieldType = "string"
                                        ' Last mandatory field of this template.
                                        .isMandatory = True
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 12
                              End With
                              NewColl.Add(TemplateColl)
                              TemplateColl =  New CLS_Template_Fields()
                              With TemplateColl
                                        .Coord_X = 5
                                        .Coord_Y = 85
                                        .Description = "Responsable de Ctrl01"
                                        .FieldName = "RES_Ctrl01"
                                        .FieldType = "string"
                                        ' The only optional field of this book, though its Length
                                        ' of 250 matches the free-text fields above.
                                        .isMandatory = False
                                        .Length = 250
                                        .Letter = String.Empty
                                        .Read_Only = False
                                        .SectionType = "E"
                                        .TabIndex = 16
                              End With
                              NewColl.Add(TemplateColl)
                              ' Returns all five definitions in the order they were added.
                              Return NewColl
                    Catch ex As Exception
                              ' Same log-and-rethrow handling as the other books; this message
                              ' text is the same as the one in CLS_RH_CAT_SECCIONES, so the
                              ' console line alone does not tell the two books apart.
                              Console.WriteLine("Error al obtener Definición Libro Interno Tema: " & ex.Message)
                              Throw ex
                    End Try
          End Function
End Class
End Namespace
