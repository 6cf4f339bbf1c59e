' Defines four book classes on CLS_InternalBook, each pairing a constant book name with a shared
' method that builds that book's field layout. The name is available without an instance through
' getBookName and on an instance through BookName, and both return the same constant.
' GetTemplateFieldStruct creates a new collection on every call and fills it with field
' descriptors. Each descriptor sets a screen position, a type, a length, a mandatory flag and a
' tab order. No state is shared between calls, so callers may call it in any order and as often as
' they like.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer
    ''' <summary>
    ''' Book whose layout has a mandatory header text field plus two optional multi-line fields.
    ''' </summary>
    Public Class CLS_RH_TIPOS_PUBLICACION
        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_TiposPub_Sist"

        ''' <summary>
        ''' Shared, so callers can get the book name before they have an instance.
        ''' </summary>
        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        ''' <summary>
        ''' Instance route to the same constant, so shared and instance lookups cannot disagree.
        ''' </summary>
        Public ReadOnly Property BookName As String
            Get
                Return m_BookName 'consistant with table name
            End Get
        End Property

        ''' <summary>
        ''' Fields appear in the collection in the order they are added, which here is header,
        ''' Observaciones, Var_3. Positions share X = 5 and step Y by 20, giving 5, 25 and 45, so
        ''' the fields stack vertically. TabIndex values are 0, 4 and 8, and they rise in the same
        ''' order as the vertical layout.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Try
                Dim arrFieldType As New CLS_Template_Field_Collection
                ' One variable is reused for every field, but a new instance is assigned before
                ' each field is filled.
                Dim templateField As New CLS_Template_Fields

                'This is the main BookName Header
                templateField.Coord_X = 5
                templateField.Coord_Y = 5
                templateField.Description = "I1_TiposPub_Sist"
                templateField.FieldName = "I1"
                templateField.FieldType = "Texto"
                templateField.isMandatory = True
                templateField.Length = 50
                ' Every field in this file leaves Letter as an empty string rather than null.
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                ' SectionType is a Char literal, and every field built in this file uses 'E'.
                templateField.SectionType = "E"c
                templateField.TabIndex = 0
                arrFieldType.Add(templateField)

                ' Starts a new descriptor so the values below are not written onto the header
                ' already in the collection.
                templateField = New CLS_Template_Fields
                templateField.Coord_X = 5
                templateField.Coord_Y = 25
                templateField.Description = "Observaciones"
                templateField.FieldName = "I4"
                ' Multi-line fields here allow 250 characters, while the single-line Texto fields
                ' allow 50.
                templateField.FieldType = "MultiLinea"
                templateField.isMandatory = False
                templateField.Length = 250
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 4
                arrFieldType.Add(templateField)

                ' Var_3 uses the same string for Description and FieldName, unlike the header,
                ' whose FieldName is I1.
                templateField = New CLS_Template_Fields
                templateField.Coord_X = 5
                templateField.Coord_Y = 45
                templateField.Description = "Var_3"
                templateField.FieldName = "Var_3"
                templateField.FieldType = "MultiLinea"
                templateField.isMandatory = False
                templateField.Length = 250
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 8
                arrFieldType.Add(templateField)


                Return arrFieldType
            Catch ex As Exception
                Console.WriteLine("GetTemplateFieldStruct " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class
    ''' <summary>
    ''' Same three-field layout as the previous class. Only the book name and the header's
    ''' Description differ.
    ''' </summary>
    Public Class CLS_RH_Tipos_Email
        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Tipos_Email_Sist"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName As String
            Get
                Return m_BookName 'consistant with table name
            End Get
        End Property

        ''' <summary>
        ''' Produces fields with the same names, types, positions and tab order as the first class,
        ''' so code that reads I1, I4 or Var_3 treats both books alike.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Try
                Dim arrFieldType As New CLS_Template_Field_Collection
                Dim templateField As New CLS_Template_Fields

                'This is the main BookName Header
                templateField.Coord_X = 5
                templateField.Coord_Y = 5
                templateField.Description = "I1_Correo"
                templateField.FieldName = "I1"
                templateField.FieldType = "Texto"
                templateField.isMandatory = True
                templateField.Length = 50
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 0
                arrFieldType.Add(templateField)

                templateField = New CLS_Template_Fields
                templateField.Coord_X = 5
                templateField.Coord_Y = 25
                templateField.Description = "Observaciones"
                templateField.FieldName = "I4"
                templateField.FieldType = "MultiLinea"
                templateField.isMandatory = False
                templateField.Length = 250
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 4
                arrFieldType.Add(templateField)

                templateField = New CLS_Template_Fields
                templateField.Coord_X = 5
                templateField.Coord_Y = 45
                templateField.Description = "Var_3"
                templateField.FieldName = "Var_3"
                templateField.FieldType = "MultiLinea"
                templateField.isMandatory = False
                templateField.Length = 250
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 8
                arrFieldType.Add(templateField)
                Return arrFieldType
            Catch ex As Exception
                Console.WriteLine("GetTemplateFieldStruct " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class
    ''' <summary>
    ''' Book with two mandatory single-line fields, for a user and a campus.
    ''' </summary>
    Public Class CLS_RH_USER_CAMPUS
        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_UserCampus_Sist"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName As String
            Get
                Return m_BookName 'consistant with table name
            End Get
        End Property

        ''' <summary>
        ''' Only two fields are built here, at Y = 5 and Y = 25 with tab stops 0 and 4, so the
        ''' collection has two entries.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Try
                Dim arrFieldType As New CLS_Template_Field_Collection
                Dim templateField As New CLS_Template_Fields

                'This is the main BookName Header
                templateField.Coord_X = 5
                templateField.Coord_Y = 5
                templateField.Description = "Usuario"
                templateField.FieldName = "I1"
                templateField.FieldType = "Texto"
                templateField.isMandatory = True
                templateField.Length = 50
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 0
                arrFieldType.Add(templateField)

                templateField = New CLS_Template_Fields
                templateField.Coord_X = 5
                templateField.Coord_Y = 25
                templateField.Description = "Campus"
                ' I4 is reused here as a mandatory 50-character Campus text field. In the first
                ' two books, I4 is an optional 250-character multi-line Observaciones field, so
                ' what I4 holds depends on the book.
                templateField.FieldName = "I4"
                templateField.FieldType = "Texto"
                ' Both fields in this book are mandatory, so neither may be left empty when
                ' mandatory flags are enforced.
                templateField.isMandatory = True
                templateField.Length = 50
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 4
                arrFieldType.Add(templateField)

                Return arrFieldType
            Catch ex As Exception
                Console.WriteLine("GetTemplateFieldStruct " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class
    ''' <summary>
    ''' Book whose two mandatory text fields hold a section value and a campus.
    ''' </summary>
    Public Class CLS_RH_USER_SECC
        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_UserSecc_Sist"

        Public Shared Function getBookName() As String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName As String
            Get
                Return m_BookName 'consistant with table name
            End Get
        End Property

        ''' <summary>
        ''' Same two-field geometry as the user–campus book. The first field is keyed Secc_to
        ''' instead of I1.
        ''' </summary>
        Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Try
                Dim arrFieldType As New CLS_Template_Field_Collection
                Dim templateField As New CLS_Template_Fields

                'This is the main BookName Header
                templateField.Coord_X = 5
                templateField.Coord_Y = 5
                templateField.Description = "Secc_to"
                ' Secc_to is the only header FieldName in this file that is not I1, so lookups by
                ' the I1 key do not find this book's header.
                templateField.FieldName = "Secc_to"
                templateField.FieldType = "Texto"
                templateField.isMandatory = True
                templateField.Length = 50
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 0
                arrFieldType.Add(templateField)

                templateField = New CLS_Template_Fields
                templateField.Coord_X = 5
                templateField.Coord_Y = 25
                templateField.Description = "Campus"
                ' Same I4 Campus field as in the user–campus book: mandatory, single-line, 50
                ' characters.
                templateField.FieldName = "I4"
                templateField.FieldType = "Texto"
                templateField.isMandatory = True
                templateField.Length = 50
                templateField.Letter = String.Empty
                templateField.Read_Only = False
                templateField.SectionType = "E"c
                templateField.TabIndex = 4
                arrFieldType.Add(templateField)


                ' The returned collection holds two entries, the Secc_to header first and the
                ' Campus field second.
                Return arrFieldType
            Catch ex As Exception
                ' Logs the failure to the console and rethrows it to the caller.
                Console.WriteLine("GetTemplateFieldStruct " & ex.Message)
                Throw ex
            End Try
        End Function

    End Class
End Namespace
