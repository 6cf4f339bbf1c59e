' Defines the RH_Tabul_Sist book as a four-field entry form: a mandatory tab name, an optional
' legal norm and institution, then a mandatory question field. The same constant serves the shared
' getBookName and the instance BookName. GetTemplateFieldStruct is shared and creates a new
' collection on each call, adding rows top to bottom in tab order.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BoldVision

Namespace eBook.BusinessLayer

Public Class CLS_RH_TABUL
    Inherits CLS_InternalBook

    'Vision: Clase que corresponde al Libro de Tabuladores 
    Public Const m_BookName As String = "RH_Tabul_Sist"

    'Vision: Devuelve el nombre del Libro
    Public Shared Function getBookName() As String
        ' Reads the class constant, so it needs no instance.
        Return m_BookName
    End Function

    'Vision: Devuelve el nombre del Libro
    Public ReadOnly Property BookName() As String
        Get
            Return m_BookName
        End Get
    End Property

    ''' <summary>
    ''' Rows share Coord_X 5. For row i from 0, Coord_Y = 5 + 20·i and TabIndex = 4·i; the fourth
    ''' row (i = 3) therefore sits at Y 65 with index 12.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim mobj_Row As CLS_Template_Fields
        Dim mobj_Coll As CLS_Template_Field_Collection = Nothing
        Try
            Dim _returnColl As New CLS_Template_Field_Collection
            Dim mobj_Row_0 As New CLS_Template_Fields

            'Vision: Cabeceras

            'Nombre del Tabulador
            mobj_Row = mobj_Row_0
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 5
            mobj_Row.Description = "Nombre del Tabulador"
            mobj_Row.FieldName = "Nombre_Tabulador"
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
            ' Each row starts from a new instance, so its settings stay separate from the rows
            ' already in the collection.
            mobj_Row = row_row_1
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 25
            mobj_Row.Description = "Norma Legal"
            mobj_Row.FieldName = "Norma_Legal"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = False
            ' The optional rows (this one and the next) allow 250, while the two mandatory rows
            ' are limited to 50.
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

            'Alguna Pregunta
            Dim row_row_3 As New CLS_Template_Fields
            mobj_Row = row_row_3
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 65
            mobj_Row.Description = "Alguna Pregunta"
            mobj_Row.FieldName = "Alguna_Pregunta"
            mobj_Row.FieldType = "TX"
            ' This last row is mandatory again, so the form needs both the first and the last
            ' field filled.
            mobj_Row.isMandatory = True
            mobj_Row.Length = 50
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 12
            _returnColl.Add(mobj_Row)

            mobj_Coll = _returnColl

        Catch ex As Exception
            ' Logs to the console and rethrows; the Return below is reached only with all four
            ' rows in place.
            Console.WriteLine("Error en su configuraciones. " & ex.Message)
            Throw ex
        End Try
        Return mobj_Coll
    End Function

End Class

End Namespace
