' Describes the Position internal book through a fixed name, description, version and header-table
' flag. Its capture form has four fields: INTERNALCODE, CODE, NAME and DATE_INSERT.
' GetTemplateFieldStruct builds a new collection on each call and stacks the fields in section "E"
' at X 5. Every field is mandatory, read-only and 50 long. Errors during construction are written
' to the console and rethrown.
Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_Position
        Inherits CLS_InternalBook
        Implements IInternalBook          '' Implementa la intrefaz comun de los libros

#Region "CLS_InternalBook"

        'Declara que las tablas de captura del libro tiene un nombre fijo
        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return "Position"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return "Posiciones"
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return "5.2.0"
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns True for every instance, independently of the m_FixedTableName constant
                ' above.
                Return True
            End Get
        End Property


        ''' <summary>
        ''' For the n-th field, counting from 0, Y = 5 + 20 × n and TabIndex = 4 × n. For example,
        ''' DATE_INSERT at n = 3 lands at Y 65 with TabIndex 12.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements InternalBooks.IInternalBook.GetTemplateFieldStruct

            Try
                'Crea el arrego de campos que formara el formulario base de captura

                Dim a_fields As New BusinessLayer.CLS_Template_Field_Collection
                Dim o_fields As New BusinessLayer.CLS_Template_Fields

                ''INTERNALCODE
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 5
                ' Only this field has display text that differs from its column name; the other
                ' three use the column name for both.
                o_fields.Description = "Internal Code"
                o_fields.FieldName = "INTERNALCODE"
                ' Only the internal code uses Type_eBook_InternalCode; CODE, NAME and DATE_INSERT
                ' use Type_Ninguno.
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_eBook_InternalCode
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 0
                a_fields.Add(o_fields)

                ' A fresh instance for each field keeps the properties of the object already added
                ' from being overwritten.
                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 25
                o_fields.Description = "CODE"
                o_fields.FieldName = "CODE"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                ' No field in this book sets a Letter.
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 4
                a_fields.Add(o_fields)

                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 45
                o_fields.Description = "NAME"
                o_fields.FieldName = "NAME"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 8
                a_fields.Add(o_fields)

                o_fields = New BusinessLayer.CLS_Template_Fields
                o_fields.Coord_X = 5
                o_fields.Coord_Y = 65
                o_fields.Description = "DATE_INSERT"
                o_fields.FieldName = "DATE_INSERT"
                o_fields.FieldType = eBOOK.BusinessLayer.CLS_Template_Fields.Type_Ninguno
                o_fields.isMandatory = True
                o_fields.Length = 50
                o_fields.Letter = ""
                o_fields.Read_Only = True
                o_fields.SectionType = "E"c
                o_fields.TabIndex = 12
                a_fields.Add(o_fields)


                '' Resultado
                Return a_fields

            Catch ex As Exception

                Console.WriteLine("Ocurrio un error al crear la consulta de creación del libro " & ex.Message)
                Throw ex

            End Try

        End Function

#End Region

    End Class
End Namespace
