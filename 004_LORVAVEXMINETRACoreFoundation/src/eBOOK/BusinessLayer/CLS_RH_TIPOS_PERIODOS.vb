' Defines the RH_Tipos_Per_Sist book as an entry form of three fields: a mandatory period type, a
' legal norm and an institution. The shared getBookName and the instance BookName both return the
' same constant. GetTemplateFieldStruct is shared and builds its rows into a new collection per
' call, so no state is kept between calls.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BoldVision

Namespace eBook.BusinessLayer

Public Class CLS_RH_TIPOS_PERIODOS
    Inherits CLS_InternalBook

    ''' <summary>
    ''' Being a Const, it is implicitly Shared and its value is compiled into referencing
    ''' assemblies.
    ''' </summary>
    Public Const m_BookName As String = "RH_Tipos_Per_Sist"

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
    ''' All rows use Coord_X 5, with Coord_Y 5, 25, 45 and TabIndex 0, 4, 8; a fourth row would
    ''' follow at Y 65 and index 12.
    ''' </summary>
    Public Overloads Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
        Dim mobj_Row As CLS_Template_Fields
        Dim mobj_Coll As CLS_Template_Field_Collection = Nothing
        Try
            Dim _returnColl As New CLS_Template_Field_Collection
            Dim mobj_Row_0 As New CLS_Template_Fields

            'Vision: Cabeceras

            'Tipo de Periodo
            mobj_Row = mobj_Row_0
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 5
            mobj_Row.Description = "Tipo de Periodo"
            mobj_Row.FieldName = "Tipo_Periodo"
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
            ' A fresh instance for this row leaves the already added first row unchanged.
            mobj_Row = row_row_1
            mobj_Row.Coord_X = 5
            mobj_Row.Coord_Y = 25
            mobj_Row.Description = "Norma Legal"
            mobj_Row.FieldName = "Norma_Legal"
            mobj_Row.FieldType = "TX"
            mobj_Row.isMandatory = False
            ' Only the first row is mandatory and limited to 50; the optional rows allow 250.
            mobj_Row.Length = 250
            mobj_Row.Letter = String.Empty
            mobj_Row.Read_Only = False
            mobj_Row.SectionType = "E"
            mobj_Row.TabIndex = 4
            _returnColl.Add(mobj_Row)

            'Institución
            Dim row_row_3 As New CLS_Template_Fields
            mobj_Row = row_row_3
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

            mobj_Coll = _returnColl

        Catch ex As Exception
            ' The error is logged and rethrown, so the Return below only runs once all three rows
            ' were added.
            Console.WriteLine("Error en su configuraciones. " & ex.Message)
            Throw ex
        End Try
        Return mobj_Coll
    End Function

End Class

End Namespace
