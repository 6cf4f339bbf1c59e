' Defines six books, each as a class that pairs a fixed book name with a shared routine that
' builds the list of entry fields for that book. A caller reads the name from either the shared
' getBookName function or the instance BookName property; both return the same constant. A caller
' gets the field layout by calling GetTemplateFieldStruct through the class name. Each call builds
' a new collection from literal values, so no state is shared between calls or classes and no call
' order is required. Fields come back in tab order, stacked in one column with fixed vertical
' spacing.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports LORVAVEX.MINETRA.CoreFoundation.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Namespace eBook.BusinessLayer

    ''' <summary>
    ''' Book with nine fields: a mandatory code and description, then seven optional entries. Only
    ''' the book name and field layout are defined in this class; anything else it offers comes from
    ''' CLS_InternalBook.
    ''' </summary>
    Public Class CLS_RH_EMP_PROFESOR

        Inherits CLS_InternalBook

        ''' <summary>
        ''' Public constant, so other code can read the name as CLS_RH_EMP_PROFESOR.m_BookName
        ''' without an instance. getBookName and BookName both return it, so editing this one value
        ''' changes every way of reading the book name.
        ''' </summary>
        Public Const m_BookName As String = "RH_EmpProf_Sist"

        ''' <summary>
        ''' Shared accessor for callers that have only the type, not an object of it.
        ''' </summary>
        Public Shared Function getBookName() As String
            ' Funcion que retorna el nombre en String
            Return m_BookName
        End Function

        ''' <summary>
        ''' Instance view of the same constant, for code that holds an object of this class rather
        ''' than the type.
        ''' </summary>
        Public ReadOnly Property BookName() As String
            Get
                ' Devolvemos el nombre del libro
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Shadows hides any base-class member with this name. Because the method is Shared, the
        ''' type named at the call decides which version runs, so a call made through
        ''' CLS_InternalBook would not reach this layout. On any exception the message is printed
        ''' and the exception is raised again, so a caller gets either the full collection or an
        ''' error.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim l_CLS_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
            Try

                ' A new collection is built on every call, so a caller may add to or change the
                ' result without affecting what later calls return.
                Dim l_Temp_param_coll As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                ' First entry. Every field in this file uses X = 5, so the fields form a single
                ' column ordered by Coord_Y, and TabIndex gives the same top-to-bottom order.
                Dim l_Temp_field As CLS_Template_Fields = New CLS_Template_Fields()

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 5
                l_Temp_field.Description = "Código"
                l_Temp_field.FieldName = "codigo"
                l_Temp_field.FieldType = "Char"
                ' The code and the description are the only mandatory entries in this book; all
                ' seven fields added after them set isMandatory to False.
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                ' Every field in all six layouts uses section type "E".
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 0
                l_Temp_param_coll.Add(l_Temp_field)

                ' Each entry gets its own new object before its properties are set, so filling in
                ' this field cannot overwrite the one already added. l_Temp_field is only
                ' repointed to the new object.
                Dim l_Temp_field1 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field1

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 25
                l_Temp_field.Description = "Descripción"
                l_Temp_field.FieldName = "Descripcion"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 4
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field2 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field2

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 45
                l_Temp_field.Description = "Observaciones"
                l_Temp_field.FieldName = "Observaciones"
                ' In this book the longer free-text fields use "Varchar" with length 250, while
                ' the code, description, marital status and position entries use "Char" with
                ' length 50.
                l_Temp_field.FieldType = "Varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 8
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field3 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field3

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 65
                l_Temp_field.Description = "Nivel de Experiencia"
                l_Temp_field.FieldName = "Nivel_de_Experiencia"
                l_Temp_field.FieldType = "Varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 12
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field4 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field4

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 85
                l_Temp_field.Description = "Proficiencia en Ingles"
                l_Temp_field.FieldName = "Proficiencia_Ingles"
                l_Temp_field.FieldType = "Varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 16
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field5 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field5

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 105
                l_Temp_field.Description = "Proficiencia en Español"
                ' FieldName keeps the ñ and the accent from the label, while other names in this
                ' file, such as Descripcion, drop the accent; each name is stored exactly as
                ' written.
                l_Temp_field.FieldName = "Proficiencia_Español"
                l_Temp_field.FieldType = "Varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 20
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field6 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field6

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 125
                l_Temp_field.Description = "Estado Civil"
                l_Temp_field.FieldName = "Estado_Civil"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 24
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field7 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field7

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 145
                l_Temp_field.Description = "Cargo"
                l_Temp_field.FieldName = "Cargo"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 28
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field8 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field8

                ' Positions follow Y = 5 + 20n and TabIndex = 4n, where n is the field's place
                ' counted from zero. This ninth field is n = 8, giving Y = 165 and TabIndex 32.
                ' Inserting a field in the middle means shifting both values for every field below
                ' it.
                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 165
                l_Temp_field.Description = "Fecha de Graduación"
                l_Temp_field.FieldName = "Fecha_de_Graduación"
                l_Temp_field.FieldType = "Varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 32
                l_Temp_param_coll.Add(l_Temp_field)


#Region "CAMBIOS"

                ' Normal exit: the completed collection, in insertion order, which is also
                ' ascending TabIndex and ascending Coord_Y.
                Return l_Temp_param_coll

#End Region

            Catch ex As Exception
                ' Prints the failure to the console and raises the same exception again, so the
                ' caller sees the error rather than an empty or partly built result.
                System.Console.WriteLine("GetTemplateFieldStruct-Error : " + ex.Message)
                Throw (ex)
            End Try
            Return l_CLS_Template_Field_Collection
        End Function

    End Class

    ''' <summary>
    ''' Book with three fields: a mandatory standard number followed by two optional descriptive
    ''' text fields of length 250.
    ''' </summary>
    Public Class CLS_RH_ESTREC

        Inherits CLS_InternalBook

        ''' <summary>
        ''' Book name constant; getBookName and BookName return it unchanged.
        ''' </summary>
        Public Const m_BookName As String = "RH_EstRec_Sist"

        Public Shared Function getBookName() As String
            ' Funcion que retorna el nombre en String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                ' Devolvemos el nombre del libro
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Builds this book's layout with the same pattern as the first class. Here there are three
        ''' entries, and the same rules for Shadows, Shared calls and exception handling apply.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim l_CLS_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
            Try

                Dim l_Temp_param_coll As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                Dim l_Temp_field As CLS_Template_Fields = New CLS_Template_Fields()

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 5
                l_Temp_field.Description = "Num. Estándar"
                ' The first, mandatory entry here is Num_Estándar rather than codigo, and it is
                ' the only required field in this book.
                l_Temp_field.FieldName = "Num_Estándar"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 0
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field1 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field1

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 25
                l_Temp_field.Description = "Descripcion"
                l_Temp_field.FieldName = "Descripcion"
                ' FieldType is written in lower case here ("varchar"), while the first book uses
                ' "Varchar"; the string is passed on exactly as given.
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 4
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field2 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field2

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 45
                l_Temp_field.Description = "Desc. Num Estándar"
                ' FieldName keeps the dot and the accent from the label and replaces the spaces
                ' with underscores.
                l_Temp_field.FieldName = "Desc._Num_Estándar"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 8
                l_Temp_param_coll.Add(l_Temp_field)

#Region "CAMBIOS"

                ' Returns three entries at Y = 5, 25 and 45 with TabIndex 0, 4 and 8.
                Return l_Temp_param_coll

#End Region

            Catch ex As Exception
                System.Console.WriteLine("GetTemplateFieldStruct-Error : " + ex.Message)
                Throw (ex)
            End Try
            Return l_CLS_Template_Field_Collection
        End Function

    End Class

    ''' <summary>
    ''' Book with seven fields: three mandatory character fields, three check-box fields, then an
    ''' optional modifying-user field.
    ''' </summary>
    Public Class CLS_RH_EXP_ACAD

        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Exp_Acad_Sist"

        Public Shared Function getBookName() As String
            ' Funcion que retorna el nombre en String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                ' Devolvemos el nombre del libro
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' The only layout in this file that includes check-box fields, and the only one with three
        ''' mandatory entries.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim l_CLS_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
            Try

                Dim l_Temp_param_coll As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                Dim l_Temp_field As CLS_Template_Fields = New CLS_Template_Fields()

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 5
                l_Temp_field.Description = "Código"
                l_Temp_field.FieldName = "codigo"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 0
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field1 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field1

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 25
                l_Temp_field.Description = "Nombre"
                l_Temp_field.FieldName = "Nombre"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 4
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field2 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field2

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 45
                l_Temp_field.Description = "Fecha Ultima Modificación"
                l_Temp_field.FieldName = "Fecha_Ultima_Modificacion"
                l_Temp_field.FieldType = "Char"
                ' Marked mandatory along with codigo and Nombre, so a record in this book needs
                ' all three of its first fields.
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 8
                l_Temp_param_coll.Add(l_Temp_field)


                Dim l_Temp_field3 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field3

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 65
                l_Temp_field.Description = "Activo"
                ' The field names here are kept exactly as written, including the space and
                ' question mark in "Activo ?" and the bare question mark in "Otro_Usuario?".
                l_Temp_field.FieldName = "Activo ?"
                ' BoolCheckBox entries are the only fields in the file that set Letter, and each
                ' sets it to "SI". Every other field leaves Letter as String.Empty.
                l_Temp_field.FieldType = "BoolCheckBox"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = "SI"
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 12
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field4 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field4

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 85
                l_Temp_field.Description = "Otro Usuario ?"
                l_Temp_field.FieldName = "Otro_Usuario?"
                l_Temp_field.FieldType = "BoolCheckBox"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = "SI"
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 16
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field5 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field5

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 105
                l_Temp_field.Description = "Tipo"
                l_Temp_field.FieldName = "Tipo"
                ' Tipo is also a check box, with the same length and Letter as the two entries
                ' above it.
                l_Temp_field.FieldType = "BoolCheckBox"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = "SI"
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 20
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field6 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field6

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 125
                l_Temp_field.Description = "Usuario Modificador"
                ' Last entry, n = 6 in the pattern: Y = 5 + 20·6 = 125 and TabIndex = 4·6 = 24.
                l_Temp_field.FieldName = "Usuario_Modificador"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 24
                l_Temp_param_coll.Add(l_Temp_field)

#Region "CAMBIOS"

                ' Returns all seven entries in insertion order.
                Return l_Temp_param_coll

#End Region

            Catch ex As Exception
                System.Console.WriteLine("GetTemplateFieldStruct-Error : " + ex.Message)
                Throw (ex)
            End Try
            Return l_CLS_Template_Field_Collection
        End Function

    End Class

    ''' <summary>
    ''' Book with five fields, where only the code is mandatory.
    ''' </summary>
    Public Class CLS_RH_Empresa

        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Empresa_Sist"

        Public Shared Function getBookName() As String
            ' Funcion que retorna el nombre en String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                ' Devolvemos el nombre del libro
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Same construction and error handling as the other layouts, with five entries.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim l_CLS_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
            Try

                Dim l_Temp_param_coll As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                Dim l_Temp_field As CLS_Template_Fields = New CLS_Template_Fields()

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 5
                l_Temp_field.Description = "Codigo"
                ' Shares the FieldName "codigo" with the first and third books, while its label
                ' "Codigo" has no accent.
                l_Temp_field.FieldName = "codigo"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 0
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field1 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field1

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 25
                l_Temp_field.Description = "Razón Social"
                l_Temp_field.FieldName = "Razón_Social"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 4
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field2 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field2

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 45
                l_Temp_field.Description = "Dirección Tributaria"
                l_Temp_field.FieldName = "Dirección_Tributaria"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 8
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field3 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field3

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 65
                l_Temp_field.Description = "Teléfono"
                l_Temp_field.FieldName = "Teléfono"
                ' Teléfono is the only varchar field in the file with length 50 rather than 250.
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 12
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field4 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field4

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 85
                l_Temp_field.Description = "Descripción"
                ' This book stores Descripcion as Char length 50, as the first book does.
                ' CLS_RH_ESTREC, CLS_RH_Especialidades and CLS_RH_Estado_Civil use varchar length
                ' 250 for it.
                l_Temp_field.FieldName = "Descripcion"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 16
                l_Temp_param_coll.Add(l_Temp_field)


#Region "CAMBIOS"

                ' Returns five entries, TabIndex 0 to 16 and Y 5 to 85.
                Return l_Temp_param_coll

#End Region

            Catch ex As Exception
                System.Console.WriteLine("GetTemplateFieldStruct-Error : " + ex.Message)
                Throw (ex)
            End Try
            Return l_CLS_Template_Field_Collection
        End Function

    End Class

    ''' <summary>
    ''' Book with three fields: a mandatory specialty code, then an optional description and
    ''' observations, both varchar length 250.
    ''' </summary>
    Public Class CLS_RH_Especialidades

        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Esp_Sist"

        Public Shared Function getBookName() As String
            ' Funcion que retorna el nombre en String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                ' Devolvemos el nombre del libro
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Builds the three-entry layout with the same per-field pattern and exception handling as
        ''' the classes above.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim l_CLS_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
            Try

                Dim l_Temp_param_coll As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                Dim l_Temp_field As CLS_Template_Fields = New CLS_Template_Fields()

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 5
                l_Temp_field.Description = "Cod. Especialidad"
                ' The key FieldName is kept as written, with a lower-case prefix, a dot and an
                ' underscore; it is the only mandatory field in this book.
                l_Temp_field.FieldName = "cod._Especialidad"
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 0
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field1 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field1

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 25
                l_Temp_field.Description = "Descripcion"
                l_Temp_field.FieldName = "Descripcion"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 4
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field2 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field2

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 45
                l_Temp_field.Description = "Observaciones"
                l_Temp_field.FieldName = "Observaciones"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 8
                l_Temp_param_coll.Add(l_Temp_field)

                ' The result matches the other three-field books: Y = 5, 25, 45 and TabIndex 0, 4,
                ' 8.
                Return l_Temp_param_coll

            Catch ex As Exception
                ' Prints the message, then raises the same exception to the caller.
                System.Console.WriteLine("GetTemplateFieldStruct-Error : " + ex.Message)
                Throw (ex)
            End Try
            Return l_CLS_Template_Field_Collection
        End Function

    End Class

    ''' <summary>
    ''' Book with the same three-field shape as CLS_RH_Especialidades; only the book name and the
    ''' key field's label and name differ.
    ''' </summary>
    Public Class CLS_RH_Estado_Civil

        Inherits CLS_InternalBook

        Public Const m_BookName As String = "RH_Estado_Civil_Sist"

        Public Shared Function getBookName() As String
            ' Funcion que retorna el nombre en String
            Return m_BookName
        End Function

        Public ReadOnly Property BookName() As String
            Get
                ' Devolvemos el nombre del libro
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' Same construction pattern: a new collection, a new object per field, and fields returned
        ''' in tab order.
        ''' </summary>
        Public Shared Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
            Dim l_CLS_Template_Field_Collection As CLS_Template_Field_Collection = Nothing
            Try

                Dim l_Temp_param_coll As CLS_Template_Field_Collection = New CLS_Template_Field_Collection()
                Dim l_Temp_field As CLS_Template_Fields = New CLS_Template_Fields()

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 5
                l_Temp_field.Description = "Cod. Estado Civil"
                ' The key field's name is just "cod.", stored exactly as written; the longer label
                ' is held in Description.
                l_Temp_field.FieldName = "cod."
                l_Temp_field.FieldType = "Char"
                l_Temp_field.isMandatory = True
                l_Temp_field.Length = 50
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 0
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field1 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field1

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 25
                l_Temp_field.Description = "Descripcion"
                l_Temp_field.FieldName = "Descripcion"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 4
                l_Temp_param_coll.Add(l_Temp_field)

                Dim l_Temp_field2 As CLS_Template_Fields = New CLS_Template_Fields()
                l_Temp_field = l_Temp_field2

                l_Temp_field.Coord_X = 5
                l_Temp_field.Coord_Y = 45
                l_Temp_field.Description = "Observaciones"
                l_Temp_field.FieldName = "Observaciones"
                l_Temp_field.FieldType = "varchar"
                l_Temp_field.isMandatory = False
                l_Temp_field.Length = 250
                l_Temp_field.Letter = String.Empty
                l_Temp_field.Read_Only = False
                l_Temp_field.SectionType = "E"
                l_Temp_field.TabIndex = 8
                l_Temp_param_coll.Add(l_Temp_field)

                ' Returns the three entries in insertion order.
                Return l_Temp_param_coll

            Catch ex As Exception
                ' Prints the failure and raises it again, so no partial layout reaches the caller.
                System.Console.WriteLine("GetTemplateFieldStruct-Error : " + ex.Message)
                Throw (ex)
            End Try
            Return l_CLS_Template_Field_Collection
        End Function

    End Class

End Namespace
