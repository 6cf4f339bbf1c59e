' Defines the RH_Tipos_Cert_Sist book as a four-field entry form: a mandatory certificate type, an
' optional legal norm and institution, and a mandatory hours field. The book name constant is
' returned by both the shared getBookName and the BookName property. GetTemplateFieldStruct is
' shared and creates a fresh collection on every call, adding rows in tab order.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BoldVision

Namespace eBook.BusinessLayer

Public Class CLS_RH_TIPOS_CERT
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Implicitly Shared as a Const; referencing assemblies copy the value at compile time and need
    ''' rebuilding if it changes.
    ''' </summary>
    Public Const m_BookName As String = "RH_Tipos_Cert_Sist"

    'Vision: Devuelve el nombre del Libro
    Public Shared Function getBookName() As String
        Return m_BookName
    End Function

    'Vision: Devuelve el nombre del Libro
    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Rows are stacked at Coord_X 5. For row i from 0, Coord_Y = 5 + 20·i and TabIndex = 4·i, so
    ''' the hours row (i = 3) ends at Y 65 with index 12.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim mobj_Row As CLS_Template_Fields
        Dim mobj_Coll As CLS_Template_Field_Collection = Nothing
        Try
            Dim _returnColl As New CLS_Template_Field_Collection
            Dim mobj_Row_0 As New CLS_Template_Fields

            'Vision: Cabeceras

            'Tipo de Certificado
            mobj_Row = mobj_Row_0
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 5
            mobj_Row.Description = "Tipo de Certificado"
            mobj_Row.FieldName = "Tipo_Certificado"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = True
            mobj_Row.Length = 50
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 0
            _returnColl.Add(mobj_Row)

            'Norma Legal
            Dim row_row_1 As New CLS_Template_Fields
            ' A new instance here keeps this row's settings separate from the first row.
            mobj_Row = row_row_1
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 25
            mobj_Row.Description = "Norma Legal"
            mobj_Row.FieldName = "Norma_Legal"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = False
            ' The two optional middle rows allow 250, while both mandatory rows are limited to 50.
            mobj_Row.Length = 250
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 4
            _returnColl.Add(mobj_Row)

            'Institución
            Dim row_row_2 As New CLS_Template_Fields
            mobj_Row = row_row_2
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 45
            mobj_Row.Description = "Institución"
            mobj_Row.FieldName = "Institución"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = False
            mobj_Row.Length = 250
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 8
            _returnColl.Add(mobj_Row)

            'Cantidad de Horas
            Dim row_row_3 As New CLS_Template_Fields
            mobj_Row = row_row_3
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 65
            mobj_Row.Description = "Cantidad de Horas"
            mobj_Row.FieldName = "Cantidad_Horas"
            ' The hours row is typed "TX" like every other row, so it uses the same text field
            ' type.
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = True
            mobj_Row.Length = 50
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 12
            _returnColl.Add(mobj_Row)

            mobj_Coll = _returnColl

        Catch ex As Exception
            ' Writes the message to the console and rethrows, so callers get all four rows or the
            ' exception.
            Console.WriteLine("Error en su configuraciones. " & ex.Message)
            Throw ex
        End Try
        Return mobj_Coll
    End Function

End Class

End Namespace
